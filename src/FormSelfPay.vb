Option Compare Text
Imports System.ComponentModel
Imports EmvInterface
Imports System.Management
Imports System.IO
Imports System.Text
Imports System.Threading
Imports TransEMV
Imports TransStructures
Imports EmvPinpad

''' <summary>
''' Windows Forms screen for a payment web service, reached through the shared gWS client. LogIN
''' checks the terminal credentials and picks the service address. btnOK_Click sends one payment
''' request, and btn_LoadFile_Click with btn_ProcessFile_Click send a batch read from an Excel
''' sheet. ManageVouchers fetches or deletes stored vouchers as CSV text and shows them in a grid.
''' Every request reuses txtTerminalNum and txtPassword, which are locked after a successful login.
''' The order of items in cmbOpCodes, set in FormSelfPay_Load, decides the operation code that
''' ManageVouchers sends.
''' </summary>
Public Class FormSelfPay

    ''' <summary>
    ''' LogIN switches gWS to this address when the terminal number starts with "0", and to
    ''' PCI_WS_URL for any other number, unless gWS already points at Dev_WS_URL.
    ''' </summary>
    Dim TEST_WS_URL As String = "https://secure.payments.example/wsdev/OBMENO_WebService.asmx"
    Dim PCI_WS_URL As String = "https://cc.payments.example/OBMENO_WebService.asmx"

    Dim DBG_WS_URL As String = "http://localhost:18703/OBMENO_WebService.asmx"
    ''' <summary>
    ''' These two values are the first two arguments of the terminal lookup in LogIN, in place of
    ''' the merchant's own terminal and password.
    ''' </summary>
    Dim TELNERA_FakeTerminal As String = "<FAKE_TERMINAL>"
    Dim TELNERA_FakePassword As String = "<FAKE_PASSWORD>"
    ''' <summary>
    ''' Form1_Activated sets this on the first activation, so its body runs only once. No other
    ''' shown code reads it.
    ''' </summary>
    Dim SystemLoaded As Boolean = False

    ''' <summary>
    ''' Resets the single-voucher tab to defaults: one installment, payment limit 0, the first
    ''' credit type and currency, refund unchecked. It is called after login, after a successful
    ''' send and by btnClear.
    ''' </summary>
    Private Overloads Sub ClearVoucherFields()
        txtTransID.Text = ""
        txtTransSum.Text = ""
        txtTashlumim.Text = "1"
        txtPrmX.Text = ""
        txtCustomerEmail.Text = ""
        txtCustomerName.Text = ""
        txtPaymentLimit.Text = "0"
        txtMerchantMsg.Text = ""
        cmbCreditType.SelectedIndex = 0
        cmbCurrency.SelectedIndex = 0
        chkZikuy.Checked = False
        pnlZikuyWarning.Visible = False
        ' Index 2 is the third item added in FormSelfPay_Load, which ManageVouchers turns into op
        ' 4. If this changes the index, cmbOpCodes_SelectedIndexChanged also shows panelAlert.
        cmbOpCodes.SelectedIndex = 2 'שליפת כל העסקאות במערכת.
        txtTransSum.Focus()
    End Sub
    ''' <summary>
    ''' Checks the entered terminal number and password against the terminals table through
    ''' gWS._ZG_ODQ. On a match it locks both boxes, shows the merchant name and email, and enables
    ''' the tabs. On no match it clears the credentials. Nothing is sent when either box is empty.
    ''' </summary>
    Private Sub LogIN()
        Dim WS_Answer As Integer = -1
        Dim WS_ErrMsg As String = ""
        Dim dst As New DataSet
        Dim ResultsCount As Integer = -1
        Dim errCode As String = ""
        Dim LineNo As Integer = 0
        Dim SQL As String = ""

        If txtTerminalNum.Text = "" Or txtPassword.Text = "" Then Exit Sub

        ' Chooses the endpoint before the lookup, so the check runs against the service the
        ' terminal belongs to. For example, "0123" goes to TEST_WS_URL and "5678" to PCI_WS_URL. A
        ' Dev_WS_URL address already set is left untouched.
        If gWS.Url = Dev_WS_URL Then
            ' The program's own QA/dev address (QA.QA) stays in force.
        ElseIf txtTerminalNum.Text.StartsWith("0") Then
            gWS.Url = TEST_WS_URL
        Else
            gWS.Url = PCI_WS_URL
        End If

        dst.Clear()
        errCode = ""
        ResultsCount = -1
        WS_Answer = -1

        ' Doubling each single quote keeps it inside the SQL string literal, so O'Hara becomes
        ' O''Hara. The query is wrapped in braces before it is passed to _ZG_ODQ.
        SQL = "select * from terminals where TerminalNum='" & txtTerminalNum.Text.Replace("'", "''") & "' and Password='" & txtPassword.Text.Replace("'", "''") & "'"
        WS_Answer = gWS._ZG_ODQ(TELNERA_FakeTerminal, TELNERA_FakePassword, "{" & SQL & "}", dst, ResultsCount, errCode)
        ' Login needs both a zero answer and at least one result row. Only the first row of the
        ' table named "Table" is read.
        If WS_Answer = 0 And ResultsCount > 0 Then
            lblMerchantName.Text = dst.Tables("Table").Rows(0)("TerminalNAME").ToString.Trim
            lblMerchantEmail.Text = dst.Tables("Table").Rows(0)("Email").ToString.Trim
            txtTerminalNum.Enabled = False
            txtPassword.Enabled = False
            ' The demo warning appears for test terminals, and for any address containing "wsdev"
            ' in any letter case, because of ToLower.
            If txtTerminalNum.Text.StartsWith("0") Or gWS.Url.ToLower.Contains("wsdev") Then
                lblDemoWarning.Visible = True
            Else
                lblDemoWarning.Visible = False
            End If
            ' Selecting tab 0 raises TabControl1_SelectedIndexChanged. That tab has no case there,
            ' so the handler only hides lbl_Warning before the tabs are enabled.
            TabControl1.SelectedIndex = 0
            TabControl1.Enabled = True
            ClearVoucherFields()
        Else
            ' A failed login wipes both credentials and leaves the tabs as they were, so the user
            ' must type them again.
            txtTerminalNum.Text = ""
            txtPassword.Text = ""
            lblMerchantName.Text = ""
            MsgBox("נתוני התחברות שגויים", MsgBoxStyle.OkOnly, "שגיאה")
            txtTerminalNum.Focus()
        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearVoucherFields()
    End Sub

    ''' <summary>
    ''' The refund state is shown through the warning panel and a red amount. btnOK_Click reads the
    ''' same checkbox to negate the amount it sends.
    ''' </summary>
    Private Sub chkZikuy_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkZikuy.CheckedChanged
        If chkZikuy.Checked Then
            pnlZikuyWarning.Visible = True
            txtTransSum.ForeColor = Color.Red
        Else
            pnlZikuyWarning.Visible = False
            txtTransSum.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Builds one payment request from the voucher tab and sends it through gWS.SelfPay with
    ''' operation type 0. A zero answer counts as success and anything else as failure with
    ''' WS_ErrMsg.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim WS_Answer As Integer = -1
        Dim WS_ErrMsg As String = ""
        Dim zClient As Integer = 0
        Dim zCreditType As Integer = -1
        Dim errCode As String = ""
        Dim zMsg As String = ""
        Dim FixedValue As String = ""
        Dim ResultsCount As Integer = -1
        Dim dst As New DataSet
        Dim TerminalsXMLsDir As String = ""
        Dim TestMode As String = ""
        Dim CustomIPNType As Integer = -1
        Dim CurrencyCode As Integer = -1
        Dim SelectedCurrency As Integer = 0
        Dim TransactionUniqueID As String = ""
        Dim CustomIPN As String = ""
        Dim TransSum As Double = 0

        WS_ErrMsg = ""
        CustomIPNType = 0

        ' The text converts implicitly to Double. Empty or non-numeric text raises an exception
        ' here, and nothing in this handler catches it.
        TransSum = txtTransSum.Text
        ' A refund is sent as a negative sum, so 100 becomes -100.
        If chkZikuy.Checked = True Then TransSum = TransSum * -1

        ' The service receives the combo index plus one, so the first credit type is sent as 1.
        zCreditType = (cmbCreditType.SelectedIndex + 1)

        ' Maps the selected currency to its ISO 4217 numeric code: 376 for shekel, 978 for euro,
        ' 840 for US dollar, 826 for pound sterling. An index outside 0 to 3 leaves the code at
        ' -1.
        SelectedCurrency = cmbCurrency.SelectedIndex '0 = ₪, 1 = EUR, 2 = $, 3 = UK Pound
        Select Case SelectedCurrency
            Case 0 'שקל
                CurrencyCode = 376
            Case 1 'אירו
                CurrencyCode = 978
            Case 2 'דולר אמריקאי
                CurrencyCode = 840
            Case 3 'לירה שטרלינג
                CurrencyCode = 826
        End Select

        ' CustomIPN carries this marker only while the checkbox is unchecked. When it is checked,
        ' an empty string is sent.
        If chk_SendClientVoucherCopy.Checked = False Then
            CustomIPN = "*NoCustomerVoucher2Merchant*"
        End If

        ' TransactionUniqueID goes in empty and is read back after the call as the new
        ' transaction's ID. WS_ErrMsg receives the failure text. Installments and the payment
        ' limit are passed as the raw box text.
        WS_Answer = gWS.SelfPay(txtTerminalNum.Text, txtPassword.Text, TransactionUniqueID, TransSum, txtCustomerEmail.Text, txtCustomerName.Text, txtMerchantMsg.Text, txtPrmX.Text, CurrencyCode, txtTashlumim.Text, zCreditType, txtPaymentLimit.Text, WS_ErrMsg, CustomIPN, CustomIPNType)

        If WS_Answer = 0 Then
            zMsg = "הפעולה בוצעה בהצלחה"
            txtTransID.Text = TransactionUniqueID
            ClearVoucherFields()
        Else
            zMsg = "הפעולה נכשלה: " & WS_ErrMsg
        End If

        MsgBox(zMsg, MsgBoxStyle.OkOnly, "")

    End Sub

    ''' <summary>
    ''' Fills the voucher tab with sample values. FormSelfPay_Load shows this button only under a
    ''' debugger or when a SelfPay.DBG file exists. The refund checkbox is left as it is.
    ''' </summary>
    Private Sub btnBridanex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBridanex.Click
        txtTransID.Text = ""
        txtTransSum.Text = "123.45"
        txtTashlumim.Text = "3"
        txtPrmX.Text = "חשבונית 123456 עבור שירותי גירוד"
        txtCustomerEmail.Text = "tester@shop.example"
        txtCustomerName.Text = "ישראל ישראלי"
        txtPaymentLimit.Text = "3"
        txtMerchantMsg.Text = "תודה שקנית אצלנו, נשמח לראותך שוב"
        cmbCreditType.SelectedIndex = 0
        cmbCurrency.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Re-runs the operation currently chosen in cmbOpCodes against the voucher grid.
    ''' </summary>
    Private Sub btnSelfPayDGV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelfPayDGV.Click
        ManageVouchers()
    End Sub
    ''' <summary>
    ''' Swaps the first two slash-separated parts of a date string, unless gWS points at Dev_WS_URL.
    ''' For example, a/b/c becomes b/a/c. An empty string comes back unchanged. A string with fewer
    ''' than three parts raises an index error at the swap.
    ''' </summary>
    Private Function FixDateByWS(orgDate As String) As String
        Dim fixedDate As String = ""
        Dim pCount As Integer = 0
        Dim Arr() As String
        If orgDate = "" Then Return orgDate

        '1. if WS is DBG... then skip the fix
        If gWS.Url = Dev_WS_URL Then
        Else
            Arr = orgDate.Split("/")
            orgDate = Arr(1) & "/" & Arr(0) & "/" & Arr(2)
        End If
        Return orgDate
    End Function

    ''' <summary>
    ''' Sends a voucher fetch or delete operation and loads the returned CSV into dgvSelfPay. Sums,
    ''' dates, credit types and currencies are reformatted for display and the headers are
    ''' relabelled.
    ''' </summary>
    Private Overloads Sub ManageVouchers()
        Dim WS_Answer As Integer = 0
        Dim Op As Integer = -1
        Dim TransID As String = ""
        Dim XMLout As String = ""
        Dim fixedXML As String = ""
        Dim sign As Integer = 0
        Dim TransSum As Double = 0
        Dim zDate As Date
        Dim TashlumimNum As Integer = 0
        Dim SavesString As String = ""
        Dim ColorsArr() As String

        ' The op code is the combo index plus 2. The seven items added in FormSelfPay_Load,
        ' indices 0 to 6, map to ops 2 to 8, so fetch-all at index 2 is op 4 and "delete marked"
        ' at index 6 is op 8.
        Op = (cmbOpCodes.SelectedIndex) + 2
        panelAlert.Visible = False
        ' Delete items are recognised by the delete verb in their text. They need a loaded grid
        ' and a Yes answer. Other items record their op in lblSavedOP, so a later delete can
        ' refetch the same list.
        If cmbOpCodes.Text.Contains("מחק") Then
            If dgvSelfPay.RowCount = 0 Then
                MsgBox("לפני מחיקה יש לבצע שליפת נתוני עסקאות", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            If MsgBox("האם בטוח שברצונך" & vbCrLf & "לבצע פעולת" & vbCrLf & cmbOpCodes.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "אישור פעולה") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        Else
            lblSavedOP.Text = Op.ToString
        End If

        ' The first selected row supplies the transaction ID, which is the target for the
        ' single-voucher delete. When the grid is empty, TransID stays empty.
        If dgvSelfPay.RowCount > 0 Then TransID = dgvSelfPay.SelectedRows.Item(0).Cells("TransID").Value.ToString

        'clean the datagridview
        dgvSelfPay.DataSource = Nothing
        ' DataSource is cleared first because Rows.Clear throws on a data-bound DataGridView.
        dgvSelfPay.Rows.Clear()
        dgvSelfPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        ' The positional fields this operation does not use are filled with "0". XMLout receives
        ' the CSV text on success, or the error text shown at the failure branch.
        WS_Answer = gWS.SelfPay(txtTerminalNum.Text, txtPassword.Text, TransID, "0", "0", "0", "0", "0", "0", "0", "0", "0", XMLout, "0", Op)

        If WS_Answer = 0 Then

            '1. recount the Op code in case of DELETE
            If cmbOpCodes.Text.Contains("מחק") Then
                ' After a delete, the list is fetched again with the last fetch op saved in
                ' lblSavedOP, so the grid shows the state after the delete. The answer of this
                ' second call is not checked before XMLout is parsed.
                Op = lblSavedOP.Text
                WS_Answer = gWS.SelfPay(txtTerminalNum.Text, txtPassword.Text, TransID, "0", "0", "0", "0", "0", "0", "0", "0", "0", XMLout, "0", Op)
            End If

            'Now, begin working with the data
            If XMLout <> "" Then
                Try
                    ' Removes a leftover file from an earlier run. Errors, including a missing
                    ' file, are ignored.
                    File.Delete("_SelfPay.csv")
                Catch

                End Try
                ' Line feeds become CRLF so that ReadLine splits the records. Every double quote
                ' is removed, so no field may contain a comma, or it would spill into the next
                ' cell.
                fixedXML = XMLout.Replace(vbLf, vbCrLf).Replace("""", "")
                'Save to DGV
                'First, write the results to CSV file
                Using sw As New StreamWriter("_SelfPay.csv", False, Encoding.Default)
                    sw.WriteLine(fixedXML)
                    sw.Close()
                End Using

                'then read the lines from CSV file and populate the gridview in the real time
                Dim Line As String = ""
                Dim ReadCSVFile As New StreamReader("_SelfPay.csv", System.Text.Encoding.Default, True)
                Dim table As New DataTable
                'special for DGV
                Line = ReadCSVFile.ReadLine()
                If Line.EndsWith(",") Then
                    Line = Mid(Line, 1, Line.Length - 1)
                End If

                Dim columns() As String = Line.Split(",")
                For n As Integer = 0 To columns.Length - 1
                    Line = columns(n)
                    If Line = "" Then Continue For
                    table.Columns.Add(New DataColumn(Line))
                Next

                'And now populate the datagridview.
                While Not ReadCSVFile.EndOfStream
                    ' Blank lines are skipped and a trailing comma is trimmed. A line with more
                    ' values than header columns makes Rows.Add throw.
                    Line = ReadCSVFile.ReadLine()
                    If Line = "" Then Continue While
                    If Line.EndsWith(",") Then
                        Line = Mid(Line, 1, Line.Length - 1)
                    End If

                    columns = Line.Split(",")
                    table.Rows.Add(columns)
                End While

                'Now, Put the TABLE into the dgvSelfPay
                dgvSelfPay.DataSource = table
                ReadCSVFile.Close()

                ' Each row is rewritten for display. Sums get two decimals with the sign moved to
                ' the end, so "-12.5" becomes "12.50-" and "7" becomes "7.00".
                For Each dgvRow As DataGridViewRow In dgvSelfPay.Rows
                    Line = dgvRow.Cells("TransSum").Value
                    TransSum = CDbl(Line)
                    sign = IIf(TransSum < 0, -1, 1)
                    TransSum = Math.Abs(TransSum)
                    Line = Format(TransSum, "#####0.00")
                    If sign = -1 Then Line = Line & "-"
                    dgvRow.Cells("TransSum").Value = Line

                    'Fix Date format according to the WS URL
                    Line = dgvRow.Cells("Date").Value
                    ColorsArr = Line.Split(" ")
                    Line = ColorsArr(0).Trim
                    Line = FixDateByWS(Line)
                    Try
                        zDate = System.Convert.ToDateTime(Line)
                    Catch ex As Exception
                        ' The fallback rebuilds the string by fixed character positions.
                        ' Characters 4-5, 1-2 and 7-10 are joined with dashes, so "ab/cd/efgh"
                        ' becomes "cd-ab-efgh". If that also fails to parse, the exception leaves
                        ' the method.
                        Line = Mid(Line, 4, 2) & "-" & Mid(Line, 1, 2) & "-" & Mid(Line, 7, 4)
                        zDate = System.Convert.ToDateTime(Line)
                    End Try
                    dgvRow.Cells("Date").Value = zDate

                    ' Unpaid vouchers come back with an empty payment date, which is kept empty.
                    ' btnShowTransNote_Click relies on that empty value to refuse unpaid vouchers.
                    Line = dgvRow.Cells("PaymentDate").Value.ToString
                    ColorsArr = Line.Split(" ")
                    Line = ColorsArr(0).Trim
                    Line = FixDateByWS(Line)
                    If Line = "" Then
                        dgvRow.Cells("PaymentDate").Value = Line
                    Else
                        Try
                            zDate = System.Convert.ToDateTime(Line)
                        Catch ex As Exception
                            Line = Mid(Line, 4, 2) & "-" & Mid(Line, 1, 2) & "-" & Mid(Line, 7, 4)
                            zDate = System.Convert.ToDateTime(Line)
                        End Try
                        dgvRow.Cells("PaymentDate").Value = zDate
                    End If

                    ' Credit type codes "0" to "2" become readable labels, and any other value is
                    ' left as it came.
                    Line = dgvRow.Cells("CreditType").Value
                    Select Case Line
                        Case "0" : dgvRow.Cells("CreditType").Value = "תשלום אחד רגיל"
                        Case "1" : dgvRow.Cells("CreditType").Value = "תשלומים רגילים"
                        Case "2" : dgvRow.Cells("CreditType").Value = "תשלומי קרדיט"
                    End Select
                    ' Reverses the currency mapping of btnOK_Click into symbols. Unknown codes are
                    ' shown as they came.
                    Line = dgvRow.Cells("TransCurrency").Value
                    Select Case Line
                        Case "376" : dgvRow.Cells("TransCurrency").Value = "₪"
                        Case "978" : dgvRow.Cells("TransCurrency").Value = "€"
                        Case "840" : dgvRow.Cells("TransCurrency").Value = "$"
                        Case "826" : dgvRow.Cells("TransCurrency").Value = "£"
                    End Select
                Next
                ' TashlumimNum holds the column count here, and the loop centres every header.
                TashlumimNum = dgvSelfPay.Columns.Count
                For a As Integer = 0 To TashlumimNum - 1
                    dgvSelfPay.Columns(a).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next

                ' Each name used here must appear in the CSV header line. If one is missing,
                ' Columns(name) returns Nothing and the assignment throws.
                dgvSelfPay.Columns("TransID").HeaderText = "מזהה עסקה"
                dgvSelfPay.Columns("Date").HeaderText = "תאריך יצירה"
                dgvSelfPay.Columns("TransSum").HeaderText = "סכום העסקה"
                dgvSelfPay.Columns("CustomerEmail").HeaderText = "מייל הלקוח"
                dgvSelfPay.Columns("CustomerName").HeaderText = "שם הלקוח"
                dgvSelfPay.Columns("TransRef").HeaderText = "אסמכתא פרטית"
                dgvSelfPay.Columns("TransCurrency").HeaderText = "מטבע"
                dgvSelfPay.Columns("TransTashlumim").HeaderText = "מס' תשלומים"
                dgvSelfPay.Columns("CreditType").HeaderText = "סוג אשראי"
                dgvSelfPay.Columns("DueDays").HeaderText = "מספר ימים לתשלום"
                dgvSelfPay.Columns("PaymentDate").HeaderText = "מועד ביצוע התשלום"
                dgvSelfPay.RowHeadersVisible = False
                dgvSelfPay.Columns("TerminalNum").Visible = False
                dgvSelfPay.Columns("MerchantName").Visible = False
                dgvSelfPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                lblRecordsCount.Text = dgvSelfPay.RowCount

                Try
                    File.Delete("_SelfPay.csv")
                Catch

                End Try
            End If

        Else
            ' On failure the grid stays empty, because it was cleared before the call, and XMLout
            ' supplies the error text.
            MsgBox("הפעולה נכשלה" & vbCrLf & XMLout, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "שגיאה")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Tab 1, the batch tab, shows lbl_Warning. Tab 2 selects fetch-all and loads the voucher list
    ''' straight away. The panelAlert that the index change raises is hidden again by
    ''' ManageVouchers.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        lbl_Warning.Visible = False
        Me.Refresh()

        Select Case TabControl1.SelectedIndex
            Case 1 'multi SelfPayes
                lbl_Warning.Visible = True
            Case 2 'focus on the Voucher Management and fetch the unpaid vouchers
                cmbOpCodes.SelectedIndex = 2 '(get all vouchers)
                ManageVouchers()
        End Select

    End Sub
    ''' <summary>
    ''' Motion choices for Form_ShowHide_Animated. Defaults is replaced by Vertical_U2D when showing
    ''' and by Horizontal_L2R when hiding.
    ''' </summary>
    Public Enum Form_Animation_Direction
        None = 0
        Defaults = 1
        Horizontal_L2R = 2
        Horizontal_R2L = 3
        Vertical_U2D = 4
        Vertical_D2U = 5
    End Enum
    ''' <summary>
    ''' Sets the opacity step per frame: 10, 5 or 1 percent. Each frame sleeps 10 ms, so Fast takes
    ''' about 11 frames and Slow about 101.
    ''' </summary>
    Public Enum Form_Animation_Speed
        Fast = 0
        Normal = 1
        Slow = 2
    End Enum
    ''' <summary>
    ''' Animates a form by stepping count between 0 and 100. Opacity is count/100, and the position
    ''' is the form's starting Left or Top divided into 100 steps. With Left 500, L2R_step is 5, so
    ''' count 50 puts Left at 250. Each frame sleeps on the calling thread, so the UI is blocked
    ''' until the animation ends.
    ''' </summary>
    Public Sub Form_ShowHide_Animated(ByVal frm As Form, ByVal Show As Boolean, ByVal Direction As Form_Animation_Direction, ByVal OpacityChange As Boolean, ByVal Speed As Form_Animation_Speed)
        Dim count As Integer = 0, _animStep As Integer = 10, _sleepLength As Integer = 10
        Dim frmL As Integer = frm.Left, frmT As Integer = frm.Top
        Dim L2R_step As Integer = frmL / 100, U2D_step As Integer = frmT / 100, L As Integer = 0, T As Integer = 0, R2L_step As Integer = 0, D2U_step As Integer = 0, _curOpcity As Integer = 0

        Select Case Speed
            Case Form_Animation_Speed.Fast
                _animStep = 10
            Case Form_Animation_Speed.Normal
                _animStep = 5
            Case Form_Animation_Speed.Slow
                _animStep = 1
        End Select

        ' With no fade and no motion there is nothing to animate, and the method returns before
        ' touching the form.
        If OpacityChange = False And Direction = Form_Animation_Direction.None Then Exit Sub

        If Direction = Form_Animation_Direction.Defaults Then
            If Show = True Then
                Direction = Form_Animation_Direction.Vertical_U2D
            Else
                Direction = Form_Animation_Direction.Horizontal_L2R
            End If
        End If

        ' Only the fade-only path calls Show. The directional paths move and fade the form without
        ' showing it.
        If Direction = Form_Animation_Direction.None Then
            frm.Show()
        End If

        frm.Refresh()

        Select Case Direction
            ' Reaching this case means OpacityChange is True, because None without a fade returned
            ' earlier, so the fade here ignores that flag.
            Case Form_Animation_Direction.None
                'SHOW/HIDE
                If Show = True Then
                    'fade in
                    For count = 0 To 100 Step _animStep
                        frm.Opacity = count / 100
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                Else
                    'fade out
                    For count = 100 To 0 Step -_animStep
                        frm.Opacity = count / 100
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                End If
            Case Form_Animation_Direction.Horizontal_L2R
                'SHOW
                If Show = True Then
                    'fade in + Left to the Right
                    If Direction <> Form_Animation_Direction.None Then frm.Left = 0
                    For count = 0 To 100 Step _animStep
                        If OpacityChange = True Then frm.Opacity = count / 100
                        If Direction <> Form_Animation_Direction.None Then
                            L = L2R_step * count
                            ' Left grows from 0 with count and is only set while it stays below
                            ' the starting coordinate.
                            If L < frmL Then frm.Left = L
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                Else
                    'fade out + Left to the Right
                    For count = 100 To 0 Step -_animStep
                        If OpacityChange = True Then frm.Opacity = count / 100
                        If Direction <> Form_Animation_Direction.None Then
                            ' As count falls, Left shrinks toward 0, so the form slides to the
                            ' screen's left edge.
                            L = L2R_step * count
                            If L <= frmL Then frm.Left = L
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                End If

            Case Form_Animation_Direction.Vertical_U2D
                'SHOW
                If Show = True Then
                    'fade in + Top to the Bottom
                    If Direction <> Form_Animation_Direction.None Then frm.Top = 0
                    For count = 0 To 100 Step _animStep
                        If OpacityChange = True Then frm.Opacity = count / 100
                        If Direction <> Form_Animation_Direction.None Then
                            T = U2D_step * count
                            If T < frmT Then frm.Top = T
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                Else
                    'fade out + Top to the Bottom
                    For count = 100 To 0 Step -_animStep
                        If OpacityChange = True Then frm.Opacity = count / 100
                        If Direction <> Form_Animation_Direction.None Then
                            T = U2D_step * count
                            If T <= frmT Then frm.Top = T
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                End If

            Case Form_Animation_Direction.Horizontal_R2L
                'SHOW
                If Show = True Then
                    'fade in + Right to the Left
                    If Direction <> Form_Animation_Direction.None Then frm.Left = Screen.PrimaryScreen.Bounds.Width
                    For count = 100 To 0 Step -_animStep
                        If OpacityChange = True Then frm.Opacity = (100 - count) / 100
                        If Direction <> Form_Animation_Direction.None Then
                            L = L2R_step * count : L += frmL
                            If L >= frmL Then frm.Left = L
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                Else
                    'fade out
                    For count = 0 To 100 Step _animStep
                        If OpacityChange = True Then frm.Opacity = count / 100
                        If Direction <> Form_Animation_Direction.None Then
                            ' Left rises from the starting coordinate to about twice it, moving
                            ' the form right.
                            L = L2R_step * count : L += frmL
                            If L >= frmL Then frm.Left = L
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                End If
            Case Form_Animation_Direction.Vertical_D2U
                'SHOW
                If Show = True Then
                    'fade in + Bottom to the Top
                    If Direction <> Form_Animation_Direction.None Then frm.Top = Screen.PrimaryScreen.Bounds.Height
                    For count = 100 To 0 Step -_animStep
                        If OpacityChange = True Then frm.Opacity = (100 - count) / 100
                        If Direction <> Form_Animation_Direction.None Then
                            T = U2D_step * count : T += frmT
                            If T >= frmT Then frm.Top = T
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                Else
                    'fade out
                    For count = 0 To 100 Step _animStep
                        If OpacityChange = True Then frm.Opacity = count / 100
                        If Direction <> Form_Animation_Direction.None Then
                            ' Top rises from the start to about twice it, moving the form down.
                            T = U2D_step * count : T += frmT
                            If T >= frmT Then frm.Top = T
                        End If
                        Threading.Thread.Sleep(_sleepLength)
                    Next
                End If
        End Select

    End Sub

    Private Sub Form1_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Activated fires on every activation, and the flag limits what follows to the first one.
        If SystemLoaded Then Exit Sub
        SystemLoaded = True

    End Sub

    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

    End Sub

    ''' <summary>
    ''' The op-code items are added in a fixed order, and ManageVouchers maps each index to op index
    ''' + 2, so inserting or reordering items changes which operation is sent. The batch tab is
    ''' reset. The address is shown before LogIN, which may switch gWS.Url afterwards.
    ''' </summary>
    Private Sub FormSelfPay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbOpCodes.Items.Clear()
        cmbOpCodes.Items.Add("שלוף את כל העסקאות המשולמות")
        cmbOpCodes.Items.Add("שלוף את כל העסקאות הפתוחות")
        cmbOpCodes.Items.Add("שלוף את כל העסקאות")
        cmbOpCodes.Items.Add("מחק את כל העסקאות הפתוחות")
        cmbOpCodes.Items.Add("מחק את כל העסקאות ששולמו")
        cmbOpCodes.Items.Add("מחק את כל העסקאות")
        cmbOpCodes.Items.Add("מחק עסקה מסומנת")
        cmbOpCodes.SelectedIndex = 2 'שליפת כל העסקאות במערכת.
        If Debugger.IsAttached Or File.Exists("SelfPay.DBG") Then
            btnBridanex.Visible = True
        Else
            btnBridanex.Visible = False
        End If

        ProgressBar1.Visible = False
        btn_ProcessFile.Enabled = False
        chk_FileOK.Checked = False
        lbl_RecordsCounter.Text = "0"
        lbl_InputFileName.Text = ""
        chk_FileOK.Enabled = False
        lbl_Warning.Visible = False

        lblWS_URL.Text = gWS.Url
        LogIN()
    End Sub

    Private Sub cmbOpCodes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOpCodes.SelectedIndexChanged
        ' Any op-code choice shows panelAlert, and it stays visible until ManageVouchers runs and
        ' hides it.
        panelAlert.Visible = True
    End Sub

    ''' <summary>
    ''' Fetches both notes of the selected voucher and writes them to mNote.txt and cNote.txt in
    ''' Work_Folder, overwriting earlier copies. Each file is opened with its default program only
    ''' if its checkbox is ticked. A voucher with no payment date is refused, and a non-zero answer
    ''' shows nothing.
    ''' </summary>
    Private Sub btnShowTransNote_Click(sender As Object, e As EventArgs) Handles btnShowTransNote.Click
        Dim ErrCode As Integer = -1
        Dim TransID As String = ""
        Dim PaymentDate As String = ""
        Dim mNote As String = ""
        Dim cNote As String = ""

        If (dgvSelfPay.RowCount = 0) Then Exit Sub
        TransID = dgvSelfPay.SelectedRows.Item(0).Cells("TransID").Value.ToString
        PaymentDate = dgvSelfPay.SelectedRows.Item(0).Cells("PaymentDate").Value.ToString
        If PaymentDate = "" Then
            zMsg("שובר זה טרם שולם - אין מה להציג", "OK", "", Nothing, Nothing, True)
            Exit Sub
        End If


        ErrCode = gWS.OBMENO_GetTransactionNotes(txtTerminalNum.Text, txtPassword.Text, TransID, mNote, cNote)

        If ErrCode = 0 Then
            'StoreNotes as a Files
            Using sw As New StreamWriter(Work_Folder & "\mNote.txt", False, Encoding.Default)
                sw.WriteLine(mNote)
                sw.Close()
            End Using
            Using sw As New StreamWriter(Work_Folder & "\cNote.txt", False, Encoding.Default)
                sw.WriteLine(cNote)
                sw.Close()
            End Using

            If chkShowMnote.Checked Then
                System.Diagnostics.Process.Start(Work_Folder & "\mNote.txt")
            End If
            If chkShowCnote.Checked Then
                System.Diagnostics.Process.Start(Work_Folder & "\cNote.txt")
            End If
        End If

    End Sub

    Private Sub chk_FileOK_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FileOK.CheckedChanged
        ' The process button can be used only while the review checkbox is ticked.
        ' Load_Multi_SelfPay_Lines enables that checkbox after a successful load.
        btn_ProcessFile.Enabled = chk_FileOK.Checked
    End Sub

    ''' <summary>
    ''' Resets the batch tab before the dialog opens, so a cancelled or failed load leaves the grid
    ''' empty and processing disabled.
    ''' </summary>
    Private Sub btn_LoadFile_Click(sender As Object, e As EventArgs) Handles btn_LoadFile.Click
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        Dim ErrCode As String = ""
        chk_FileOK.Checked = False
        chk_FileOK.Enabled = False
        lbl_InputFileName.Text = ""
        lbl_RecordsCounter.Text = "0"
        dgv_MultiSelfPay.Rows.Clear()
        Me.Refresh()

        openFileDialog1.InitialDirectory = Work_Folder
        openFileDialog1.Filter = "XLSX Files (*.XLSX)|*.XLSX"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        lbl_InputFileName.Text = openFileDialog1.FileName
        If lbl_InputFileName.Text.Length = 0 Then Exit Sub


        Dim LinesNum As Long = 0
        Dim ErrMsg As String = ""
        LinesNum = HowManyLines(lbl_InputFileName.Text) - 1
        Load_Multi_SelfPay_Lines(lbl_InputFileName.Text)

    End Sub

    ''' <summary>
    ''' Reads the worksheet at index 1 of an .xlsx file and adds one grid row per sheet row,
    ''' starting from row 2, so row 1 is treated as headers. Each row is prefixed with its running
    ''' number, so the first data row gets 1. Any read error clears the grid and reports the
    ''' message.
    ''' </summary>
    Private Sub Load_Multi_SelfPay_Lines(xlFN As String)
        Dim ErrTXT As String = ""
        Dim Visible As Boolean = False
        Dim line As String = ""
        Dim Arr() As String
        Dim r, c As Integer
        Dim xlFInfo As New FileInfo(xlFN)

        'First, Check if the file exists 
        If Not File.Exists(xlFN) Then
            zMsg("קובץ לקוחות במבנה אקסל" & vbCrLf & xlFN & vbCrLf & vbCrLf & "לא נמצא", "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If

        'CleanDATAGRID
        dgv_MultiSelfPay.Rows.Clear()
        Me.Refresh()

        ErrTXT = ""
        Try
            Using xlPkg As New OfficeOpenXml.ExcelPackage(xlFInfo)
                Dim xlWS As OfficeOpenXml.ExcelWorksheet = xlPkg.Workbook.Worksheets(1)
                Dim lastCol As Integer = xlWS.Dimension.End.Column
                Dim LastRow As Integer = xlWS.Dimension.End.Row

                'Fill the Datagrid

                For r = 2 To LastRow
                    ' For a row with cells A and B this builds "1,A,B,". Splitting it gives four
                    ' items, the last one empty.
                    ErrTXT = CStr(r - 1) & ","
                    For c = 1 To lastCol
                        ' An empty cell has no value, so ToString throws, and the Catch below
                        ' reports it with the hint about empty rows. A comma inside a cell splits
                        ' it into two grid cells.
                        ErrTXT = ErrTXT & xlWS.Cells(r, c).Value.ToString.Trim & ","
                    Next
                    Arr = ErrTXT.Split(",")
                    ' Mono's Rows.Add refuses values beyond the columns (the line's last comma gives one); .NET drops them.
                    If Arr.Length > dgv_MultiSelfPay.Columns.Count Then ReDim Preserve Arr(dgv_MultiSelfPay.Columns.Count - 1)
                    dgv_MultiSelfPay.Rows.Add(Arr)
                Next

            End Using
            ' After a full load the counter shows the row count and the review checkbox is
            ' enabled. The message says the grid is for checking only, and any correction must be
            ' made in the sheet and the sheet loaded again.
            dgv_MultiSelfPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            lbl_RecordsCounter.Text = dgv_MultiSelfPay.Rows.Count
            chk_FileOK.Enabled = True
            ErrTXT = "שים לב" & vbCrLf & "בדוק היטב את הנתונים שבטבלה" & vbCrLf & "במידה ונמצאה טעות יש לתקנה בגיליון ולייבא אותו שוב" & vbCrLf & "הטבלה משמשת לביקורת בלבד ולא ניתן לתקן נתונים בטבלה עצמה"
            zMsg(ErrTXT, "OK", "", Nothing, Nothing, True)
        Catch ex As Exception
            ' Any exception empties the grid. The review checkbox was disabled by
            ' btn_LoadFile_Click, so processing stays off.
            dgv_MultiSelfPay.Rows.Clear()
            Me.Refresh()
            ErrTXT = ex.Message & vbCrLf & "יש לוודא שאין שורות ריקות"
            zMsg("שגיאה בטעינת קובץ נתונים" & vbCrLf & ErrTXT, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one payment request per grid row after two confirmations, in each of which a zero
    ''' answer from zMsg aborts. It writes a CSV log next to the input file, opens the log in Excel
    ''' and resets the batch tab.
    ''' </summary>
    Private Sub btn_ProcessFile_Click(sender As Object, e As EventArgs) Handles btn_ProcessFile.Click
        Dim ErrTXT As String = ""
        Dim Answer As Integer = 0
        Dim WS_Answer As Integer = -1
        Dim errCode As String = ""
        Dim PaymentsType As Integer = -1
        Dim XMLout As String = ""
        Dim CustomIPNType As Integer = -1
        Dim CurrencyNum As Integer = -1
        Dim TransactionUniqueID As String = ""
        Dim CustomIPN As String = ""
        Dim TransSum As Double = 0
        Dim FullEmail As String = ""
        Dim CustomerNAME As String = ""
        Dim MerchantMessage As String = ""
        Dim PrivRef As String = ""
        Dim NumOfPayments As Integer = 0
        Dim PaymentDaysLimit As Integer = 0
        Dim LogName As String = ""
        Dim LogError As String = ""
        Dim LineNum As Integer = 0


        ' Uses the same rule as btnOK_Click, with this tab's own checkbox controlling the marker.
        If chk_MultiNoCustomerVoucher2Merchant.Checked = False Then
            CustomIPN = "*NoCustomerVoucher2Merchant*"
        End If


        ErrTXT = "שים לב" & vbCrLf & "הנך עומד לשגר קובץ הוראות לתשלום בשירות עצמי" & vbCrLf & vbCrLf & "האם לאשר ולבצע?"
        Answer = zMsg(ErrTXT, "כן", "לא", Nothing, Nothing, True)
        If Answer = 0 Then Exit Sub

        ErrTXT = "שים לב" & vbCrLf & "הנך עומד לשגר קובץ הוראות לתשלום בשירות עצמי" & vbCrLf & vbCrLf & "האם לאשר ולבצע?" & vbCrLf & "אישור נוסף"
        Answer = zMsg(ErrTXT, "כן", "לא", Nothing, Nothing, True)
        If Answer = 0 Then Exit Sub

        'Now start with the process of multi lines
        'first, prepare the log file name with the same folder of the src file
        LogName = ""
        ' An input of dir\list.xlsx gives a log at dir\list.Log.CSV, which is overwritten on every
        ' run.
        LogName = LogName & Path.GetDirectoryName(lbl_InputFileName.Text)
        LogName = LogName & "\" & Path.GetFileNameWithoutExtension(lbl_InputFileName.Text) & ".Log.CSV"
        ProgressBar1.Visible = True
        ' The record count is read back from the label text. Maximum is count - 1, so the last row
        ' index fills the bar.
        ProgressBar1.Maximum = lbl_RecordsCounter.Text - 1
        ProgressBar1.Step = 1
        ProgressBar1.Value = 0



        For Line As Integer = 0 To lbl_RecordsCounter.Text - 1
            ProgressBar1.Value = Line
            ProgressBar1.Refresh()
            ' Each row is selected and made current, so that SelectedRows(0) below reads this row.
            dgv_MultiSelfPay.Rows(Line).Selected = True
            dgv_MultiSelfPay.CurrentCell = dgv_MultiSelfPay.Rows(Line).Cells(0)
            Me.Refresh()
            errCode = ""
            CustomIPNType = 0
            ' The values convert implicitly from the cell contents. A non-numeric sum, type,
            ' currency, count or limit throws, and this handler has no Try to catch it.
            TransSum = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("TransSum").Value
            PaymentsType = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("PaymentsType").Value
            CurrencyNum = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("Currency").Value
            NumOfPayments = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("NumOfPayments").Value
            PaymentDaysLimit = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("PaymentDaysLimit").Value
            FullEmail = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("ClientEmail").Value.ToString.Trim
            CustomerNAME = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("ClientName").Value.ToString.Trim
            MerchantMessage = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("MerchantMessage").Value.ToString.Trim
            PrivRef = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("PrivRef").Value.ToString.Trim
            LineNum = dgv_MultiSelfPay.SelectedRows.Item(0).Cells("LineNum").Value
            ErrTXT = ""

            ' The arguments follow the same order as in btnOK_Click, but here they come from the
            ' named grid columns instead of the voucher tab.
            WS_Answer = gWS.SelfPay(txtTerminalNum.Text, txtPassword.Text, TransactionUniqueID, TransSum, FullEmail, CustomerNAME, MerchantMessage, PrivRef, CurrencyNum, NumOfPayments, PaymentsType, PaymentDaysLimit, errCode, CustomIPN, CustomIPNType)

            'Deal With the Issue
            If WS_Answer = 0 Then
                ErrTXT = "הפעולה בוצעה בהצלחה"
                txtTransID.Text = TransactionUniqueID
            Else
                ErrTXT = "הפעולה נכשלה: " & errCode
            End If
            ' Adds one CSV line per row with the sheet's running number, name, email, sum, ID and
            ' result text. Names or messages containing commas shift the later fields into other
            ' columns.
            LogError = LogError & LineNum.ToString & "," & CustomerNAME & "," & FullEmail & "," & TransSum.ToString & "," & TransactionUniqueID & "," & ErrTXT & vbCrLf
        Next

        'Save the log file to the disk
        ErrTXT = "שורה,שם הלקוח,מייל הלקוח,סכום הפעולה,מזהה עסקה"
        Using sw As New StreamWriter(LogName, False, Encoding.Default)
            sw.WriteLine(ErrTXT)
            sw.WriteLine(LogError)
            sw.Close()
        End Using

        ' The log path is wrapped in quotes so that a path with spaces reaches Excel as a single
        ' argument.
        System.Diagnostics.Process.Start("Excel.exe", """" & LogName & """")

        'Clearing the datagridview
        dgv_MultiSelfPay.Rows.Clear()
        chk_FileOK.Checked = False
        chk_FileOK.Enabled = False
        lbl_InputFileName.Text = ""
        lbl_RecordsCounter.Text = ""
        btn_ProcessFile.Enabled = False

        ProgressBar1.Visible = False
        Me.Refresh()
    End Sub
End Class
