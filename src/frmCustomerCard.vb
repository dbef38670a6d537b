' Drives the customer card dialog, which creates or edits one customer record. Fields are cleared
' or copied from the current row of Form1's customer grid, checked by chkFormValidity, and card
' data can be swapped between card number and token or sent for an approval code through gWS using
' the global TerminalNum and TerminalPassword. A leading "^" in KtxtPAN marks a token, and
' together with chkToken it decides whether the field is editable and whether the payment method
' may change. Form1 is hidden while the card is open and shown again on cancel, and deleting needs
' a checkbox that arms the delete button for one timer interval.
Option Compare Text

Public Class frmCustomerCard
    ''' <summary>
    ''' OR-ed into the window class style by CreateParams; the class style bit with this value turns
    ''' off the close command, so the dialog can only be left through its own buttons.
    ''' </summary>
    Const CP_NOCLOSE_BUTTON As Integer = &H200
    ''' <summary>
    ''' Puts every input back to its empty state, and is the first step of LoadCustomerFields so
    ''' that values from a previous row never survive into the next one.
    ''' </summary>
    Private Sub ResetFields()
        Dim ctr As Integer = 0
        Dim msg As String = ""
        Dim tmpAry() As String

        'populate terminal number combo
        cmbTerminalNum.Items.Clear()
        ' The terminal items are copied in the same order as Form1.cmbTerminalsList, so an index
        ' found in that list in LoadCustomerFields selects the same terminal here.
        For ctr = 0 To Form1.cmbTerminalsList.Items.Count - 1
            cmbTerminalNum.Items.Add(Form1.cmbTerminalsList.Items(ctr))
        Next
        cmbTerminalNum.SelectedIndex = 0

        KtxtTelneraCustomerID.Text = ""
        cmbPaymentMethod.SelectedIndex = 0
        ' Setting True and then False makes sure CheckedChanged fires at least once whatever the
        ' box held before; the card always ends up marked inactive until a loaded row says
        ' otherwise.
        chkActive.Checked = True

        'trigger checked change event to set active color first time
        chkActive.Checked = False

        KtxtCustomerName.Text = ""
        KtxtCustomerID.Text = ""
        KtxtID.Text = ""
        KtxtEmail.Text = ""
        KtxtLandLine.Text = ""
        KtxtMobile.Text = ""
        KtxtAddress.Text = ""
        KtxtJAN.Text = ""
        KtxtFEB.Text = ""
        KtxtMAR.Text = ""
        KtxtAPR.Text = ""
        KtxtMAY.Text = ""
        KtxtJUN.Text = ""
        KtxtJUL.Text = ""
        KtxtAUG.Text = ""
        KtxtSEP.Text = ""
        KtxtOCT.Text = ""
        KtxtNOV.Text = ""
        KtxtDEC.Text = ""
        KtxtPAN.Text = ""
        KtxtExpiry.Text = ""
        KtxtApprovalCode.Text = ""
        KtxtFreeText.Text = ""

        KtxtLastProcessingDate.Text = ""
        KtxtLastExecMonth.Text = ""

        KtxtCardHolderName.Text = ""
        KtxtCardHolderID.Text = ""

        ' An empty field holds no token, so the card number is editable again.
        KtxtPAN.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the card from Form1.DGVCustomers.CurrentRow, so a current row must exist, and then
    ''' picks the terminal and decides whether the card number may be edited. Setting
    ''' cmbPaymentMethod.Text here raises its change handler while the card fields are still empty
    ''' from ResetFields, so the token warning cannot fire at that point; the card fields are filled
    ''' from the row only afterwards.
    ''' </summary>
    Private Sub LoadCustomerFields()
        Dim tmpTerminalNum As String = ""
        Dim ctr As Integer = 0

        ResetFields()

        KtxtTelneraCustomerID.Text = Form1.DGVCustomers.CurrentRow.Cells("CustCode").Value
        cmbPaymentMethod.Text = Form1.DGVCustomers.CurrentRow.Cells("PaymentMethod").Value
        chkActive.Checked = Form1.DGVCustomers.CurrentRow.Cells("Active").Value
        KtxtCustomerName.Text = Form1.DGVCustomers.CurrentRow.Cells("CustName").Value
        KtxtCustomerID.Text = Form1.DGVCustomers.CurrentRow.Cells("PrivCustCode").Value
        KtxtID.Text = Form1.DGVCustomers.CurrentRow.Cells("ID").Value
        KtxtEmail.Text = Form1.DGVCustomers.CurrentRow.Cells("Email").Value
        KtxtLandLine.Text = Form1.DGVCustomers.CurrentRow.Cells("Phone").Value
        KtxtMobile.Text = Form1.DGVCustomers.CurrentRow.Cells("MobilePhone").Value
        KtxtAddress.Text = Form1.DGVCustomers.CurrentRow.Cells("Address").Value
        KtxtJAN.Text = Form1.DGVCustomers.CurrentRow.Cells("SumJAN").Value
        KtxtFEB.Text = Form1.DGVCustomers.CurrentRow.Cells("SumFEB").Value
        KtxtMAR.Text = Form1.DGVCustomers.CurrentRow.Cells("SumMAR").Value
        KtxtAPR.Text = Form1.DGVCustomers.CurrentRow.Cells("SumAPR").Value
        KtxtMAY.Text = Form1.DGVCustomers.CurrentRow.Cells("SumMAY").Value
        KtxtJUN.Text = Form1.DGVCustomers.CurrentRow.Cells("SumJUN").Value
        KtxtJUL.Text = Form1.DGVCustomers.CurrentRow.Cells("SumJUL").Value
        KtxtAUG.Text = Form1.DGVCustomers.CurrentRow.Cells("SumAUG").Value
        KtxtSEP.Text = Form1.DGVCustomers.CurrentRow.Cells("SumSEP").Value
        KtxtOCT.Text = Form1.DGVCustomers.CurrentRow.Cells("SumOCT").Value
        KtxtNOV.Text = Form1.DGVCustomers.CurrentRow.Cells("SumNOV").Value
        KtxtDEC.Text = Form1.DGVCustomers.CurrentRow.Cells("SumDEC").Value
        KtxtPAN.Text = Form1.DGVCustomers.CurrentRow.Cells("CardNum").Value
        KtxtExpiry.Text = Form1.DGVCustomers.CurrentRow.Cells("Expiry").Value
        KtxtApprovalCode.Text = Form1.DGVCustomers.CurrentRow.Cells("ApprovalCode").Value
        KtxtFreeText.Text = Form1.DGVCustomers.CurrentRow.Cells("FreeText").Value

        KtxtCardHolderName.Text = Form1.DGVCustomers.CurrentRow.Cells("CardHolderName").Value
        KtxtCardHolderID.Text = Form1.DGVCustomers.CurrentRow.Cells("CardHolderID").Value

        ' These two columns go through ToString, so an empty or null cell becomes a blank field
        ' rather than a conversion.
        KtxtLastProcessingDate.Text = Form1.DGVCustomers.CurrentRow.Cells("LastProcessingDate").Value.ToString
        KtxtLastExecMonth.Text = Form1.DGVCustomers.CurrentRow.Cells("LastProcessedMonth").Value.ToString

        ' The stored terminal is matched by substring: the first list item whose text contains it
        ' is selected. For example a stored "12" selects item "1234" if that item comes first.
        ' Clearing tmpTerminalNum on a match is the only sign that a match was found.
        tmpTerminalNum = Form1.DGVCustomers.CurrentRow.Cells("TerminalNum").Value.ToString
        If tmpTerminalNum <> "" Then
            For ctr = 0 To Form1.cmbTerminalsList.Items.Count - 1
                If Form1.cmbTerminalsList.Items(ctr).ToString.Contains(tmpTerminalNum) Then
                    cmbTerminalNum.SelectedIndex = ctr
                    tmpTerminalNum = ""
                    Exit For
                End If
            Next
        End If
        ' A non-empty stored terminal with no matching item is reported and the selection is
        ' cleared, so chkFormValidity will reject the card until a terminal is chosen. An empty
        ' stored terminal skips both steps and keeps index 0 from ResetFields.
        If tmpTerminalNum <> "" Then
            MsgBox("המסוף המשוייך אינו פעיל עוד")
            cmbTerminalNum.SelectedIndex = -1
        End If

        ' Later steps override earlier ones: a token value locks the field, token mode locks it
        ' too, and an empty value always unlocks it. So "^AB" with chkToken off ends disabled, ""
        ' with chkToken on ends enabled.
        If Mid(KtxtPAN.Text, 1, 1) = "^" Then
            KtxtPAN.Enabled = False
        Else
            KtxtPAN.Enabled = True
        End If

        If chkToken.Checked Then
            KtxtPAN.Enabled = False
        End If

        If KtxtPAN.Text = "" Then
            KtxtPAN.Enabled = True
        End If
    End Sub

    Private Sub frmCustomerCard_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        KtxtCustomerName.Focus()
    End Sub

    ''' <summary>
    ''' The caption in lblOpDesc picks the mode. The new-customer caption clears the fields and
    ''' hides the delete controls. The update caption loads the grid row and shows them, with the
    ''' button still disabled until the checkbox arms it. Any other caption runs neither branch.
    ''' Because of Option Compare Text these caption checks ignore case.
    ''' </summary>
    Private Sub frmCustomerCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '20110222 force application reference
        Form1.Hide()

        ' The sample-data fill button is shown only while a debugger is attached.
        If Debugger.IsAttached Then
            btnBridanexFillCard.Visible = True
        End If

        lblToolTip.Text = ""
        btnDeleteCustomer.Enabled = False
        btnDeleteCustomer.BackColor = Color.Gray
        chkDeleteCustomer.Checked = False

        If lblOpDesc.Text = "הקמת לקוח חדש" Then
            ResetFields()
            chkDeleteCustomer.Visible = False
            btnDeleteCustomer.Visible = False
        End If

        If lblOpDesc.Text = "עידכון רשומת לקוח קיים" Then
            LoadCustomerFields()
            chkDeleteCustomer.Visible = True
            btnDeleteCustomer.Visible = True
            chkDeleteCustomer.Enabled = True
            btnDeleteCustomer.Enabled = False
        End If

        KtxtCustomerName.Focus()
    End Sub

    ''' <summary>
    ''' Each hover handler writes a short description of its button into lblToolTip, and the
    ''' matching MouseLeave handler clears it.
    ''' </summary>
    Private Sub btnPAN_MouseHover(sender As Object, e As EventArgs) Handles btnPAN.MouseHover
        lblToolTip.Text = "איחזור מספר כרטיס לפי האסימון"
    End Sub

    Private Sub btnPAN_MouseLeave(sender As Object, e As EventArgs) Handles btnPAN.MouseLeave
        lblToolTip.Text = ""
    End Sub

    Private Sub btnToken_MouseHover(sender As Object, e As EventArgs) Handles btnToken.MouseHover
        lblToolTip.Text = "איחזור האסימון לפי מספר הכרטיס"
    End Sub

    Private Sub btnToken_MouseLeave(sender As Object, e As EventArgs) Handles btnToken.MouseLeave
        lblToolTip.Text = ""
    End Sub

    Private Sub btnOK_MouseHover(sender As Object, e As EventArgs) Handles btnOK.MouseHover
        lblToolTip.Text = "אישור ושמירת נתוני לקוח"
    End Sub

    Private Sub btnOK_MouseLeave(sender As Object, e As EventArgs) Handles btnOK.MouseLeave
        lblToolTip.Text = ""
    End Sub

    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        lblToolTip.Text = "ביטול כל השינויים וחזרה"
    End Sub

    Private Sub btnCancel_MouseLeave(sender As Object, e As EventArgs) Handles btnCancel.MouseLeave
        lblToolTip.Text = ""
    End Sub

    Private Sub btnJ5_MouseHover(sender As Object, e As EventArgs) Handles btnJ5.MouseHover
        lblToolTip.Text = "קבלת קוד אישור מחברת האשראי"
    End Sub

    Private Sub btnJ5_MouseLeave(sender As Object, e As EventArgs) Handles btnJ5.MouseLeave
        lblToolTip.Text = ""
    End Sub

    Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged
        'checked= active 
        'green and yellow
        'unchecked= inactive 
        'red and yellow

        If chkActive.Checked Then
            lblActiveWarning.Text = "לקוח פעיל"
            lblActiveWarning.BackColor = System.Drawing.Color.Green
            lblActiveWarning.ForeColor = System.Drawing.Color.Yellow
        Else
            lblActiveWarning.Text = "לקוח לא פעיל"
            lblActiveWarning.BackColor = System.Drawing.Color.Red
            lblActiveWarning.ForeColor = System.Drawing.Color.Yellow
        End If

    End Sub

    ''' <summary>
    ''' Choosing credit card shows the card panel. Any other method clears the card fields and hides
    ''' the panel, unless a token is held or token mode is on; then the choice is refused. Writing
    ''' the credit-card text back raises this handler again if it matches an item, and that pass
    ''' shows the panel.
    ''' </summary>
    Private Sub cmbPaymentMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaymentMethod.SelectedIndexChanged
        If cmbPaymentMethod.Text = "כרטיס אשראי" Then
            pnlCC.Visible = True
        Else
            If KtxtPAN.Text <> "" And (Mid(KtxtPAN.Text, 1, 1) = "^" Or chkToken.Checked) Then
                'there is a record expired token OR
                'system is configured to work with tokens -> do not clear card data
                MsgBox("אמצעי התשלום המוגדר הוא אסימון לכרטיס אשראי" & vbNewLine &
                        "לפני שינוי יש למחוק את האסימון", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")
                cmbPaymentMethod.Text = "כרטיס אשראי"
            Else
                KtxtPAN.Text = ""
                KtxtExpiry.Text = ""
                KtxtApprovalCode.Text = ""
                KtxtCardHolderName.Text = ""
                KtxtCardHolderID.Text = ""
                pnlCC.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs every check without stopping at the first failure, and each failing check moves focus.
    ''' The last failing field in this order keeps focus: if both name and email are empty, focus
    ''' ends on the email field. Returns False if any check failed.
    ''' </summary>
    Private Function chkFormValidity() As Boolean

        Dim retval As Boolean = True

        If (cmbTerminalNum.SelectedIndex = -1) Or (cmbTerminalNum.Text = "") Then
            cmbTerminalNum.Focus()
            retval = False
        End If

        If KtxtCustomerName.Text = "" Then
            KtxtCustomerName.Focus()
            retval = False
        End If

        If KtxtCustomerID.Text = "" Then
            KtxtCustomerID.Focus()
            retval = False
        End If

        If KtxtID.Text = "" Then
            KtxtID.Focus()
            retval = False
        End If

        If KtxtEmail.Text = "" Then
            KtxtEmail.Focus()
            retval = False
        End If

        ' Besides being non-empty, the email must pass the control's own IsValidated state.
        If (KtxtEmail.IsValidated = False) Then
            KtxtEmail.Focus()
            retval = False
        End If

        If KtxtLandLine.Text = "" Then
            KtxtLandLine.Focus()
            retval = False
        End If

        If KtxtMobile.Text = "" Then
            KtxtMobile.Focus()
            retval = False
        End If

        If KtxtAddress.Text = "" Then
            KtxtAddress.Focus()
            retval = False
        End If

        If KtxtJAN.Text = "" Then
            KtxtJAN.Focus()
            retval = False
        End If

        If KtxtFEB.Text = "" Then
            KtxtFEB.Focus()
            retval = False
        End If

        If KtxtMAR.Text = "" Then
            KtxtMAR.Focus()
            retval = False
        End If

        If KtxtAPR.Text = "" Then
            KtxtAPR.Focus()
            retval = False
        End If

        If KtxtMAY.Text = "" Then
            KtxtMAY.Focus()
            retval = False
        End If

        If KtxtJUN.Text = "" Then
            KtxtJUN.Focus()
            retval = False
        End If

        If KtxtJUL.Text = "" Then
            KtxtJUL.Focus()
            retval = False
        End If

        If KtxtAUG.Text = "" Then
            KtxtAUG.Focus()
            retval = False
        End If

        If KtxtSEP.Text = "" Then
            KtxtSEP.Focus()
            retval = False
        End If

        If KtxtOCT.Text = "" Then
            KtxtOCT.Focus()
            retval = False
        End If

        If KtxtNOV.Text = "" Then
            KtxtNOV.Focus()
            retval = False
        End If

        If KtxtDEC.Text = "" Then
            KtxtDEC.Focus()
            retval = False
        End If

        ' Card fields are required only for the credit-card method; approval code and free text
        ' are never required.
        If cmbPaymentMethod.Text = "כרטיס אשראי" Then

            If KtxtPAN.Text = "" Then
                KtxtPAN.Focus()
                retval = False
            End If

            If KtxtExpiry.Text = "" Then
                KtxtExpiry.Focus()
                retval = False
            End If

            If KtxtCardHolderName.Text = "" Then
                KtxtCardHolderName.Focus()
                retval = False
            End If

            If KtxtCardHolderID.Text = "" Then
                KtxtCardHolderID.Focus()
                retval = False
            End If

            If KtxtPAN.Text <> "" Then
                ' In token mode a plain card number is refused with a message; the value must
                ' first be turned into a token with the token button.
                If chkToken.Checked And Mid(KtxtPAN.Text, 1, 1) <> "^" Then
                    MsgBox("המערכת מסומנת לעבודה עם אסימונים בלבד" & vbNewLine &
                            "עליך להפוך את מספר הכרטיס לאסימון לפני אישור", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")
                    retval = False
                End If
            End If

        End If

        Return retval
    End Function

    ''' <summary>
    ''' Checking the box arms deletion: the timer starts, the delete button turns orange-red and is
    ''' enabled, and the box is locked so it cannot be toggled during the window. DoEvents lets the
    ''' new colours paint at once.
    ''' </summary>
    Private Sub chkDeleteCustomer_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeleteCustomer.CheckedChanged

        If Not chkDeleteCustomer.Checked Then
            Exit Sub
        End If
        timerDeleteCustomer.Enabled = True
        btnDeleteCustomer.Enabled = True
        btnDeleteCustomer.BackColor = Color.OrangeRed
        chkDeleteCustomer.Enabled = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ends the delete window after one interval and puts everything back. Unchecking the box
    ''' raises CheckedChanged again, and the early exit there keeps it from re-arming.
    ''' </summary>
    Private Sub timerDeleteCustomer_Tick(sender As Object, e As EventArgs) Handles timerDeleteCustomer.Tick
        timerDeleteCustomer.Enabled = False
        btnDeleteCustomer.Enabled = False
        btnDeleteCustomer.BackColor = Color.Gray
        chkDeleteCustomer.Enabled = True
        chkDeleteCustomer.Checked = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills every field that chkFormValidity checks with fixed sample values so a card can pass
    ''' validation quickly. The card number has no leading "^", so it is treated as a plain number
    ''' and not a token.
    ''' </summary>
    Private Sub btnBridanexFillCard_Click(sender As Object, e As EventArgs) Handles btnBridanexFillCard.Click
        KtxtCustomerName.Text = "ישראל ישראלי"
        KtxtCustomerID.Text = "123456"
        KtxtID.Text = "123456782"
        KtxtEmail.Text = "customer@mail.example"
        KtxtLandLine.Text = "030000000"
        KtxtMobile.Text = "0500000000"
        KtxtAddress.Text = "רחוב הדוגמה 1"
        KtxtJAN.Text = "59.00"
        KtxtFEB.Text = "59.00"
        KtxtMAR.Text = "59.00"
        KtxtAPR.Text = "59.00"
        KtxtMAY.Text = "59.00"
        KtxtJUN.Text = "59.00"
        KtxtJUL.Text = "59.00"
        KtxtAUG.Text = "59.00"
        KtxtSEP.Text = "59.00"
        KtxtOCT.Text = "59.00"
        KtxtNOV.Text = "59.00"
        KtxtDEC.Text = "59.00"
        KtxtPAN.Text = "24927627"
        KtxtExpiry.Text = "1215"
        KtxtApprovalCode.Text = "12345678"
        KtxtFreeText.Text = "קוקוריקו תרנגול"

        KtxtCardHolderName.Text = "ישראל ישראלי"
        KtxtCardHolderID.Text = "123456782"

    End Sub

    ''' <summary>
    ''' Only a Yes answer leaves. Setting DialogResult closes the dialog when it is shown modally
    ''' and returns Cancel, after Form1 is shown again.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If MsgBox("ביטול כל השינויים שנעשו וחזרה", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "אישור ביצוע") = vbNo Then
            Exit Sub
        End If
        Form1.Show()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Turns the plain card number into a token. Empty values and values already starting with "^"
    ''' are ignored. On status 0 the field takes whatever tmpToken holds after the call and is
    ''' locked. Status 923 leads to a second call with action 7, and any other failure shows the
    ''' error text from the service.
    ''' </summary>
    Private Sub btnToken_Click(sender As Object, e As EventArgs) Handles btnToken.Click
        Dim tmpPAN As String = ""
        Dim tmpToken As String = ""
        Dim tmpDesc As String = ""
        Dim s As Integer = 0
        ' The transaction ID is used here only to look up error descriptions.
        Dim t As String = WS_GenerateGUID(True) 'generate transaction ID
        tmpPAN = KtxtPAN.Text

        If tmpPAN = "" Then
            Exit Sub
        End If

        If Mid(tmpPAN, 1, 1) = "^" Then
            Exit Sub
        End If

        s = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 1, tmpToken, tmpPAN, "")

        If s = 0 Then
            KtxtPAN.Text = tmpToken
            KtxtPAN.Enabled = False
        Else
            Select Case s
                Case 923
                    s = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 7, tmpToken, KtxtPAN.Text, "")
                    If s = 0 Then
                        KtxtPAN.Text = tmpToken
                        KtxtPAN.Enabled = False
                    Else
                        s = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, t, s.ToString, tmpDesc)
                        MsgBox("הפעולה נכשלה" & vbNewLine & tmpDesc, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")
                    End If

                Case Else
                    s = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, t, s.ToString, tmpDesc)
                    MsgBox("הפעולה נכשלה" & vbNewLine & tmpDesc, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")
            End Select
        End If
        KtxtPAN.Focus()

    End Sub

    ''' <summary>
    ''' Reverses the token: only a value starting with "^" is sent, with action 8. On status 0 the
    ''' field takes whatever tmpToken holds after the call. It stays locked in token mode and is
    ''' editable otherwise.
    ''' </summary>
    Private Sub btnPAN_Click(sender As Object, e As EventArgs) Handles btnPAN.Click
        Dim tmpENC As String = ""
        Dim tmpToken As String = ""
        Dim tmpDesc As String = ""
        Dim s As Integer = 0
        Dim t As String = WS_GenerateGUID(True) 'generate transaction ID
        tmpToken = KtxtPAN.Text

        If tmpToken = "" Then
            Exit Sub
        End If

        If Mid(tmpToken, 1, 1) <> "^" Then
            Exit Sub
        End If

        s = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 8, tmpToken, tmpENC, "")
        If s = 0 Then
            KtxtPAN.Text = tmpToken
            If chkToken.Checked Then
                KtxtPAN.Enabled = False
            Else
                KtxtPAN.Enabled = True
            End If
        Else
            s = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, t, s.ToString, tmpDesc)
            MsgBox("הפעולה נכשלה" & vbNewLine & tmpDesc, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")
        End If
        KtxtPAN.Focus()
    End Sub

    ''' <summary>
    ''' Requests an approval code for the card in KtxtPAN and KtxtExpiry. The approval field is
    ''' cleared first, so any failure leaves it empty and never reuses an old code.
    ''' </summary>
    Private Sub btnJ5_Click(sender As Object, e As EventArgs) Handles btnJ5.Click
        Dim s As Integer
        Dim t As String
        Dim r As String
        Dim p As String
        Dim er As String
        Dim tmpCode As String
        Dim tmpDesc As String
        Dim tmpApprovalCode As String
        '=============================================================
        'STEP 1 - LOAD CARD DATA
        'load card number from control if => cc data was not loaded from GarbeRio
        '=============================================================
        If KtxtPAN.Text = "" Then
            KtxtPAN.Focus()
            Exit Sub
        End If

        ' Val reads leading digits only, so "" or "abc" gives 0 and stops here, while "1225"
        ' passes.
        If Val(KtxtExpiry.Text) = 0 Then
            KtxtExpiry.Focus()
            Exit Sub
        End If

        '=============================================================
        'STEP 2 - PERFORM J5 TRANSACTION
        'perform J5 transaction to get approval number
        'DO NOT SEND DEFAULT APPROVAL CODE FROM CONTROL - RISK->SUSPECTED FRAUD
        '=============================================================
        t = WS_GenerateGUID(True)
        r = ""
        p = ""
        er = ""
        tmpDesc = ""
        tmpApprovalCode = ""
        KtxtApprovalCode.Text = ""

        s = gWS.OBMENO_CC_Transaction( _
                                    TerminalNum, _
                                    TerminalPassword, _
                                    t, _
                                    KtxtPAN.Text, _
                                    KtxtExpiry.Text, _
                                    0, _
                                    0, _
                                    "", _
                                    "", _
                                    "", _
                                    "1", _
                                    "0", _
                                    1, _
                                    "", _
                                    0, _
                                    0, _
                                    0, _
                                    "", _
                                    5, _
                                    "", _
                                    "", _
                                    "", _
                                    r, _
                                    p, _
                                    er)

        If s = 0 Then
            ' A call status of 0 only means the call returned. The first three characters of r
            ' hold the result code, and only "000" counts as success.
            tmpCode = Mid(r, 1, 3)
            If tmpCode = "000" Then
                '=====================================================
                'transaction completed successfully
                'retrieve J5 value from garbeRio response string
                '=====================================================
                tmpApprovalCode = Mid(r, 71, 7)
                KtxtApprovalCode.Text = tmpApprovalCode

            Else

                ' On a declined result the three-character code from r is looked up. On a failed
                ' call, the numeric status is looked up instead.
                s = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, t, tmpCode, tmpDesc)
                MsgBox("הפעולה נכשלה" & vbNewLine & tmpDesc, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")

            End If
        Else
            s = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, t, s.ToString, tmpDesc)
            MsgBox("הפעולה נכשלה" & vbNewLine & tmpDesc, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "")

        End If

        'acknowledge CC transaction so it will not return in GarbeRio SendReceiveData function
        gWS.OBMENO_PutTransactionAcknowledge(TerminalNum, TerminalPassword, t)

    End Sub

    ''' <summary>
    ''' Describes the button that removes the token and its linked card from the server.
    ''' </summary>
    Private Sub btnDelete_MouseHover(sender As Object, e As EventArgs) Handles btnDelete.MouseHover
        lblToolTip.Text = "מחק את האסימון ואת הכרטיס המקושר אליו מהשרת"
    End Sub

    Private Sub btnDelete_MouseLeave(sender As Object, e As EventArgs) Handles btnDelete.MouseLeave
        lblToolTip.Text = ""
    End Sub

    ''' <summary>
    ''' Overide <see cref="CreateParams"/> and disable X button on control-box
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' The style is added when the window handle is created, so the close button is
            ' disabled from the moment the form first appears.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return cp
        End Get
    End Property
End Class
