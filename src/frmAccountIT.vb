' Collects one customer and one item line and creates an invoice document through the gWS service,
' then asks the service to mark it as issued. Load only resets the fields and shows the wait
' panel. The first Activated or Shown event fetches the customer and item lists into combo boxes.
' Choosing an entry splits it on "|" into the text fields, and price or quantity edits recompute
' the line total through CalcInv. btnOK is enabled only while the confirm box is checked, and it
' runs ChkFields before DoAccountIT_Inv. Option Compare Text makes the string comparisons below,
' such as the ClearFields mode names, case-insensitive.
Option Compare Text

#Region "Imports"

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinTabControl
Imports Ionic.Zip
Imports ModelData
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Data.SqlClient
Imports System.Web.Services
Imports TashType
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports ZUIStructures
Imports Infragistics.Documents.Excel

#End Region

Public Class frmAccountIT

    ''' <summary>
    ''' Load resets this flag and the first Activated or Shown event sets it, so the server lists
    ''' are fetched at most once per showing.
    ''' </summary>
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' Shown in lblMSG while the document is being created; WarnMSG below is placed there on load.
    ''' </summary>
    Dim WaitMSG As String = "סבלנות... השרת מטפל בנתונים. נא להמתין..."
    Dim WarnMSG As String = "למניעת טעויות ותקלות - בדוק היטב את כל הטופס וודא כי הפרטים נכונים לפני אישור והפקת החשבונית"
    '================================================================================================
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    '================================================================================================
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' ChkFields may write default values into fields as it checks them, so a failed press can
        ' leave the form ready for the next press.
        If ChkFields() Then
            '-קלוט את החשבונית
            DoAccountIT_Inv()
        Else
            ' Unchecking raises chk_ConfirmINV_CheckedChanged, which disables btnOK, so the user
            ' must confirm again after correcting the field.
            chk_ConfirmINV.Checked = False
        End If
    End Sub
    '================================================================================================
    '   טיפול באישור פרטי החשבונית - וידוא כי כל הפרטים מלאים 
    Private Function ChkFields() As Boolean

        '  חובה - שדה שם לקוח - בכל מקרה !
        If txtCustomerName.Text = "" Then
            ' The checks run in order and stop at the first failure, focusing the field to fix.
            txtCustomerName.Focus()
            Return False
        End If

        '-אם לא נרשמה ת.ז. אז יש להשלים זאת - יש להימנע מהפקת חשבוניות ללקוחות שאינם זוהו
        If txtCustomerCode.Text = "" And txtCustomerName.Text <> "" Then
            ' With "0" written, the next press passes this check, so an empty customer code takes
            ' two presses of OK.
            txtCustomerCode.Text = "0"
            txtCustomerCode.Focus()
            Return False
        End If

        '-אם לא נרשם כמות - זה טעות בהקלדה
        '   אם לא נרשמה מחיר - אז זה או שמדובר בלקוח כללי (בשלילי) או שטעו בהקלדה
        If txtItemCode.Text = "" Then txtItemCode.Text = "0"

        ' Val of non-numeric text such as "abc" is 0, so that case is also replaced by 1 and fails
        ' once; the new text raises TextChanged, which recomputes the line total.
        If txtItemQTY.Text = "" Or Val(txtItemQTY.Text) = 0 Then
            txtItemQTY.Text = "1"
            Me.Refresh()
            Return False
        End If

        ' Clearing the price raises TextChanged, and CalcInv then writes "0" back into the empty
        ' price field, so the field shows 0 after this check fails.
        If txtItemPrice.Text = "" Or Val(txtItemPrice.Text) = 0 Then
            txtItemPrice.Text = ""
            txtItemPrice.Focus()
            Return False
        End If

        '   אם לא נרשם תיאור - זה טעות שלא תקין
        If txtItemDesc.Text = "" Then
            txtItemDesc.Focus()
            Return False
        End If

        Return True

    End Function

    '================================================================================================
    ' Mono raises no Activated for a shown dialog; Shown is its first display.
    Private Sub frmAccountIT_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated, MyBase.Shown
        ' Load only shows the wait panel. The server lists are fetched here, once the form is on
        ' screen, on the first activation only and only while a list is still empty.
        If Loaded Then Exit Sub
        Loaded = True
        ' Paints the wait panel from Load before the blocking service calls start.
        Me.Refresh()
        ' GetCustomers inserts a placeholder at index 0 and selects it, and selecting index 0
        ' clears the customer fields.
        If cmb_CustomersList.Items.Count = 0 Then GetCustomers()
        If cmb_CustomersList.Items.Count > 0 Then cmb_CustomersList.SelectedIndex = 0

        If cmb_ItemsList.Items.Count = 0 Then GetItems()
        If cmb_ItemsList.Items.Count > 0 Then cmb_ItemsList.SelectedIndex = 0

        PanelWait(False)
        ' This runs on the first activation only, so returning to this form from another window
        ' keeps the entered customer and item fields.
        ClearFields("All")
    End Sub
    '================================================================================================
    Private Sub frmAccountIT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each showing of the dialog loads again: the lists are fetched on its first activation.
        Loaded = False
        ' Each set of Text raises the TextChanged handlers, so CalcInv backfills "0" into the
        ' emptied quantity and price, while the line total stays empty because it is cleared last.
        ClearFields("All")
        Me.Refresh()
        lblMSG.Text = WarnMSG
        chk_ConfirmINV.Checked = False
        ' The panel stays up until the first activation finishes loading the lists.
        PanelWait(True)
        Me.Refresh()
    End Sub
    '================================================================================================
    Private Sub PanelWait(Mode As Boolean)

        If Mode = True Then
            ' Centers the panel on the form: a form 800 wide with a panel 300 wide gives Left =
            ' 400 - 150 = 250.
            pnlWait.Left = (Me.Width / 2) - (pnlWait.Width / 2)
            pnlWait.Top = (Me.Height / 2) - (pnlWait.Height / 2)
            pnlWait.BringToFront()
            pnlWait.Visible = True
        Else
            pnlWait.Visible = False
        End If

    End Sub
    '================================================================================================
    '   טעינת לקוחות כולל פרטים
    Private Sub GetCustomers()

        ' Stays -1 if the service call throws, so only a returned 0 is treated as success.
        Dim RC As Integer = -1
        Dim CustList As String = ""
        Dim ResMsg As String = ""

        Dim AllCust() As String

        Dim idx As Integer
        Dim msg As String = ""

        ' Blocks input during the synchronous call; the Try/Catch ensures the form is enabled
        ' again after a failure.
        Me.Enabled = False
        Try
            ' On a 0 result, the code reads CustList as a line-feed separated list of "|"
            ' separated entries.
            RC = gWS.AccountIT_GetCustomersList(txtTerminalNum.Text, txtPassword.Text, txtCompanyNumber.Text, CustList, ResMsg)
            msg = ""

            If RC = 0 Then
                cmb_CustomersList.Items.Clear()
                '------------------------------
                AllCust = CustList.Split(vbLf)
                For idx = 0 To AllCust.Length - 1
                    If AllCust(idx) <> "" Then cmb_CustomersList.Items.Add(AllCust(idx))
                Next
                ' The placeholder at index 0 shifts real entries to index 1 and up; the selection
                ' handler treats index 0 as no selection.
                cmb_CustomersList.Items.Insert(0, "בחר לקוח מהרשימה")
                cmb_CustomersList.SelectedIndex = 0

            Else
                ' On a nonzero result, the list is left unchanged and the code and service message
                ' are shown.
                MsgBox(RC.ToString & vbCrLf & ResMsg)
            End If

        Catch ex As Exception
            MsgBox("תקלה בטעינת לקוחות" & vbCrLf & ex.Message)
        End Try

        Me.Enabled = True

    End Sub
    '================================================================================================
    Private Sub cmb_CustomersList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_CustomersList.SelectedIndexChanged
        Dim Arr() As String
        Dim CustCode As String = ""
        Dim CustName As String = ""
        Dim CustID As String = ""
        Dim CustEmail As String = ""
        Dim XCust As String = ""
        Dim Idx As Integer = 0

        ' Index 0 is the placeholder added by GetCustomers, so choosing it empties the customer
        ' fields.
        Idx = cmb_CustomersList.SelectedIndex

        If Idx = 0 Then
            ClearFields("Customers")

        Else
            '-קח את הרשומה
            XCust = cmb_CustomersList.Items(Idx)
            If XCust = "" Then Exit Sub

            ' Entries are read as Code|Name|ID|Email. Each entry needs at least four fields for
            ' these indexes to exist, and each part is trimmed.
            Arr = XCust.Split("|")
            CustCode = Arr(0).Trim
            CustName = Arr(1).Trim
            CustID = Arr(2).Trim
            CustEmail = Arr(3).Trim

            '-הפץ את הנתונים
            txtCustomerCode.Text = CustCode
            txtCustomerName.Text = CustName
            txtCustomerID.Text = CustID
            txtCustomerEmail.Text = CustEmail

        End If

    End Sub
    '================================================================================================
    '   טעינת פריטים מקוד וכולל פרטים
    Private Sub GetItems()

        Dim RC As Integer = -1
        Dim ItemList As String = ""
        Dim ResMsg As String = ""

        Dim AllItems() As String

        Dim idx As Integer
        Dim msg As String = ""

        Me.Enabled = False
        Try
            ' Same protocol as GetCustomers: 0 means ItemList holds line-feed separated entries.
            RC = gWS.AccountIT_GetItemsList(txtTerminalNum.Text, txtPassword.Text, txtCompanyNumber.Text, ItemList, ResMsg)
            msg = ""

            If RC = 0 Then
                cmb_ItemsList.Items.Clear()
                '------------------------------
                AllItems = ItemList.Split(vbLf)
                For idx = 0 To AllItems.Length - 1
                    If AllItems(idx) <> "" Then cmb_ItemsList.Items.Add(AllItems(idx))
                Next
                ' Index 0 is a placeholder, and selecting it clears the item fields.
                cmb_ItemsList.Items.Insert(0, "בחר פריט מהרשימה")
                cmb_ItemsList.SelectedIndex = 0

            Else
                MsgBox(RC.ToString & vbCrLf & ResMsg)
            End If
        Catch ex As Exception
            MsgBox("תקלה בטעינת פריטים" & vbCrLf & ex.Message)
        End Try
        Me.Enabled = True

    End Sub
    '================================================================================================
    '   קליטת פריט ונתונים
    Private Sub cmb_ItemsList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ItemsList.SelectedIndexChanged
        Dim Arr() As String
        Dim ItemCode As String = ""
        Dim ItemDesc As String = ""
        Dim ItemPrice As String = ""
        Dim XCust As String = ""
        Dim Idx As Integer = 0

        Idx = cmb_ItemsList.SelectedIndex

        If Idx = 0 Then
            ClearFields("Items")

        Else
            '-קח את הרשומה
            XCust = cmb_ItemsList.Items(Idx)
            If XCust = "" Then Exit Sub

            ' Entries are read as Code|Description|Price and need at least three fields.
            Arr = XCust.Split("|")
            ItemCode = Arr(0).Trim
            ItemDesc = Arr(1).Trim
            ItemPrice = Arr(2).Trim

            '-הפץ את הנתונים
            txtItemCode.Text = ItemCode
            txtItemDesc.Text = ItemDesc
            ' Setting the price raises TextChanged, which reruns CalcInv with the current
            ' quantity.
            txtItemPrice.Text = ItemPrice

        End If

    End Sub
    '================================================================================================
    '   חישוב החשבונית
    Public Sub CalcInv()
        Dim LineTotal As Double = 0
        If txtItemPrice.Text = "" Then txtItemPrice.Text = "0"
        If txtItemQTY.Text = "" Then txtItemQTY.Text = "0"

        ' For example, quantity 2 at price 12.50 gives 25. Text that is not numeric counts as
        ' its leading number, or 0.
        LineTotal = Val(txtItemPrice.Text) * Val(txtItemQTY.Text)
        ' The Double is converted to text implicitly, so 25 shows as "25" and 12.5 shows as
        ' "12.5".
        txtLineTotal.Text = LineTotal

    End Sub
    '================================================================================================
    Private Sub txtItemQTY_TextChanged(sender As Object, e As EventArgs) Handles txtItemQTY.TextChanged
        CalcInv()
    End Sub

    Private Sub txtItemPrice_TextChanged(sender As Object, e As EventArgs) Handles txtItemPrice.TextChanged
        CalcInv()
    End Sub
    '================================================================================================
    '   איפוס שדות
    Private Sub ClearFields(ClearMode As String)
        ' A mode other than Customers, Items or All clears nothing.
        If ClearMode = "Customers" Or ClearMode = "All" Then
            txtCustomerCode.Text = ""
            txtCustomerName.Text = ""
            txtCustomerEmail.Text = ""
            txtCustomerID.Text = ""
        End If

        If ClearMode = "Items" Or ClearMode = "All" Then
            txtItemCode.Text = ""
            txtItemQTY.Text = ""
            txtItemPrice.Text = ""
            txtLineTotal.Text = ""
            txtItemDesc.Text = ""
        End If
    End Sub
    '================================================================================================
    Private Sub chk_ConfirmINV_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ConfirmINV.CheckedChanged
        ' Keeps OK usable only while the user has confirmed the form.
        btnOK.Enabled = chk_ConfirmINV.Checked
    End Sub
    '================================================================================================
    '   הפקת החשבונית
    Private Sub DoAccountIT_Inv()
        Dim Msg As String = ""
        Dim IDX As Integer = -1
        Dim Prm As String = ""
        ' The transaction ID is sent as the transaction code and is also the first part of
        ' OrderDescription.
        Dim XTransCode As String = txt_TransID.Text
        Dim OrderDescription As String = ""

        lblMSG.Text = WaitMSG
        Me.Refresh()
        ' The checkbox meaning is inverted here: checked sends 0 and unchecked sends 1. The two
        ' flags below send 1 for checked or present.
        Dim ManageTax As Integer = IIf(chk_ManageTax.Checked, 0, 1) '-קוד מס מע"מ הפועל ביחידה
        Dim NotifyOwner As Integer = IIf(chk_NotifyOwner.Checked, 1, 0) '-שלח עותק למפעיל
        Dim CustEmail As Integer = IIf(txtCustomerEmail.Text <> "", 1, 0) '-אם יש מייל לקוח - שלח לו עותק חשבונית

        Dim InvoiceItems As String = ""
        ' Builds a single line of code, description, quantity, price and total, joined by commas
        ' as typed and ending in CRLF.
        InvoiceItems &= txtItemCode.Text & "," & txtItemDesc.Text & "," & txtItemQTY.Text & "," & txtItemPrice.Text & "," & txtLineTotal.Text & vbCrLf

        OrderDescription = txt_TransID.Text & " • " & txt_UID.Text

        ' A result of 1 or more is treated as the new document number; any other value is an error
        ' code, with Prm carrying the service's text back.
        IDX = gWS.AccountIT_CreateDocument(txtTerminalNum.Text, txtPassword.Text, XTransCode, txtCompanyNumber.Text, CustEmail, ManageTax, txtCustomerCode.Text, txtCustomerEmail.Text, txtCustomerName.Text, txtCustomerID.Text, 9, InvoiceItems, txtCurrency.Text, txtTotalSum.Text, txtCCLast4Digits.Text, OrderDescription, NotifyOwner, Prm)
        If IDX >= 1 Then
            Msg &= "החשבונית הופקה בהצלחה" & vbCrLf
            Msg &= "מספר החשבונית " & IDX.ToString
            zMsg(Msg, "OK", "", Nothing, Nothing, True)
            '-עדכן החשבונית כהופקה בשרת
            IDX = gWS.AccountIT_UpdInvoiceIssued(txtTerminalNum.Text, txtPassword.Text, XTransCode, Prm)
            If IDX = 0 Then

            Else
                zMsg("סימון החשבונית כהופקה בשרת - נכשל" & vbCrLf & Prm, "OK", "", Color.Red, Color.Yellow, True)
            End If

        Else
            Msg &= "שגיאה בהפקת החשבונית" & vbCrLf
            Msg &= "קוד שגיאה " & IDX.ToString & vbCrLf
            Msg &= Prm
            zMsg(Msg, "OK", "", Color.Red, Color.Yellow, True)
        End If


        ' The form closes whether creation succeeded or failed, so a retry means opening it again.
        Me.Close()

    End Sub

    Private Sub btnLoadEmailFromNote_Click(sender As Object, e As EventArgs) Handles btnLoadEmailFromNote.Click
        ' Copies the email from the txtClientEmail field of Form1 into the customer email field.
        txtCustomerEmail.Text = Form1.txtClientEmail.Text
    End Sub

    Private Sub btn_ReloadCustomers_Click(sender As Object, e As EventArgs) Handles btn_ReloadCustomers.Click
        ' GetCustomers reselects the placeholder, so reloading also clears the customer fields.
        PanelWait(True)
        GetCustomers()
        PanelWait(False)
    End Sub

    Private Sub btn_ReloadItems_Click(sender As Object, e As EventArgs) Handles btn_ReloadItems.Click
        ' GetItems reselects the placeholder, so reloading also clears the item fields and line
        ' total.
        PanelWait(True)
        GetItems()
        PanelWait(False)
    End Sub
End Class
