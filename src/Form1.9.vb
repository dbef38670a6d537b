' Handles the main payment form's UI events: printer selection, totals for the transactions grid,
' card-number/token lookup through the web service, a forced application update, and the EMV
' card-entry panel. Most handlers read or write shared state, such as the printer names, the
' terminal number and password, the refund flags NormalZikuy, AutoPOS_Zikuy and PriorityZikuy,
' SystemLoaded and SystemActivated. EMV_ResetFields gives each new entry a dated transaction ID,
' and Form1_Resize later checks that ID through chkTransID and GrabTransID_NumericDate, replacing
' it once its date is too old. The pinpad and manual-entry radio handlers reconfigure the controls
' according to lblSystemType ("A", "P" or "N"). Option Compare Text makes the = and <> comparisons
' and Select Case here case-insensitive.
Option Compare Text

Imports GarbeRio.wsOBMENO
Imports EmvInterface
Imports EmvPinpad
Imports System.Drawing.Printing

Imports System.IO
Imports Ionic.Zip
Imports TransEMV.EMV_Transaction
Imports TransEMV
Imports TransEMV.ACX_WorkStationData
Imports TransEMV.ACX_Terminals
Imports TransStructures

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub txtSelectedReportPrinter_TextChanged(sender As Object, e As EventArgs) Handles txtSelectedReportPrinter.TextChanged
        ' The printer names live in shared fields. Clearing these boxes, as chkUsePrinters does
        ' when unchecked, therefore also empties the names through these handlers.
        GarbeRio_ReportPrinterName = txtSelectedReportPrinter.Text
    End Sub

    Private Sub txtSelectedSlipPrinter_TextChanged(sender As Object, e As EventArgs) Handles txtSelectedSlipPrinter.TextChanged
        GarbeRio_SlipPrinterName = txtSelectedSlipPrinter.Text
    End Sub

    Private Sub lblInvSys_MouseHover(sender As Object, e As EventArgs) Handles lblInvSys.MouseHover
        Dim sTip As String = ""
        ' The tooltip shows the two IDs on separate lines, and SetToolTip replaces the text on
        ' every hover.
        sTip = ezCountUserID & vbCrLf & ezCountAPIID
        ' One ToolTip owned by components is kept between hovers, so it is disposed with the
        ' form's container.
        Static toolTip1 As New ToolTip(components)
        toolTip1.SetToolTip(lblInvSys, sTip)
    End Sub

    Private Sub btnCalcSums_Click(sender As Object, e As EventArgs) Handles btnCalcSums.Click
        Dim iDebitQty As Long = 0
        Dim iDebitSum As Double = 0
        Dim iCreditQty As Long = 0
        Dim iCreditSum As Double = 0


        Dim iNetCount As Long = 0
        Dim iNetSum As Double = 0

        Dim X As Long = 0
        Dim sTransType As String = ""
        ' An empty grid is reported before the form is disabled, so nothing has to be re-enabled
        ' on this path.
        If DataGridView2.Rows.Count = 0 Then
            zMsg("לא נמצאו רשומות לסיכום", "OK", "", Nothing, Nothing, True)
            Exit Sub
        End If

        Me.Enabled = False
        Try
            For X = 0 To DataGridView2.Rows.Count - 1
                With DataGridView2.Rows(X)
                    ' A row whose TransType cell is empty (Nothing) throws here, and the error
                    ' goes to the Catch message.
                    sTransType = .Cells("TransType").Value.ToString.Trim
                    ' A row is a credit when its type contains either of the two credit words;
                    ' every other row is a debit. String.Contains is ordinal and is not affected
                    ' by Option Compare Text. Example: one debit of 100 and one credit of 30 give
                    ' a net of 70 and a count of 2.
                    If sTransType.Contains("זכות") Or sTransType.Contains("זיכוי") Then
                        iCreditQty += 1
                        ' The cell value is converted implicitly to Double, so a non-numeric sum
                        ' throws and is reported by the Catch.
                        iCreditSum += DataGridView2.Rows(X).Cells("TransSum").Value
                        iNetSum -= DataGridView2.Rows(X).Cells("TransSum").Value
                        iNetCount += 1
                    Else
                        iDebitQty += 1
                        iDebitSum += DataGridView2.Rows(X).Cells("TransSum").Value
                        iNetSum += DataGridView2.Rows(X).Cells("TransSum").Value
                        iNetCount += 1
                    End If
                End With
            Next

            ' The "##,###,##0.00" format adds thousands separators and two decimals, e.g. 1234.5
            ' shows as 1,234.50. A net below zero shows with a minus sign.
            sTransType = "סיכום" & vbCrLf & " חיוב: " & iDebitQty.ToString & " עסקאות - " & Format(iDebitSum, "##,###,##0.00") & " ש'ח" & vbCrLf &
                " זיכוי: " & iCreditQty.ToString & " עסקאות - " & Format(iCreditSum, "##,###,##0.00") & " ש'ח" & vbCrLf &
                " סך הכל " & iNetCount.ToString & " עסקאות - " & Format(iNetSum, "##,###,##0.00") & " ש'ח"
            zMsg(sTransType, "OK", "", Nothing, Nothing, True)
        Catch ex As Exception
            zMsg("ארעה תקלה" & vbCrLf & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try
        Me.Enabled = True
        Exit Sub
    End Sub

    Private Sub btnRetrievePanToken_Click(sender As Object, e As EventArgs) Handles btnRetrievePanToken.Click
        Dim sErr As String = ""
        Dim iReply As Integer = 0

        ' Exactly one of the two boxes must be filled. With both empty or both filled, the handler
        ' does nothing.
        If KtxtCardNumToken.Text = "" And txtToken.Text = "" Then Exit Sub
        If KtxtCardNumToken.Text <> "" And txtToken.Text <> "" Then Exit Sub

        Try
            If KtxtCardNumToken.Text <> "" Then
                ' Action 7 is used when a card number is given; action 8 is used when only a token
                ' is given.
                iReply = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 7, txtToken.Text, KtxtCardNumToken.Text, "")
            Else
                ' The token is passed in through sErr. On reply 0, whatever sErr holds after the
                ' call becomes the card number shown.
                sErr = txtToken.Text
                iReply = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 8, sErr, KtxtCardNumToken.Text, "")
                If iReply = 0 Then KtxtCardNumToken.Text = sErr
            End If

            If iReply <> 0 Then
                ' On a nonzero reply, a fresh ID in sErr is passed to the error-description call,
                ' and sErr is shown afterwards. iReply is overwritten by that call's result.
                sErr = Local_GenerateGUID(True)
                iReply = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, sErr, iReply.ToString, sErr)
                zMsg(sErr, "OK", "", Color.Red, Color.Yellow, True)
            End If
        Catch ex As Exception
            sErr = ex.Message
            zMsg("ארעה תקלה" & vbCrLf & sErr, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

    Private Sub btnTestUnZip_Click(sender As Object, e As EventArgs) Handles btnTestUnZip.Click
        Dim sMsg As String = ""
        ' The update is offered only when CheckInternetConnection succeeds.
        If Not CheckInternetConnection() Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" & vbCrLf & "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" & vbCrLf &
                 "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If
        sMsg = "שים לב" & vbCrLf & "פעולה זו מיועדת למקרים מיוחדים ובהכוונת התמיכה" & vbCrLf & "במהלך עידכון כזה יתכן ותתקבלנה שגיאות מהמערכת" & vbCrLf &
            "הפעלה נכונה היא בטעינה ולפני כל פעולה אחרת" & vbCrLf & "בצורה זו המערכת תבצע את העידכון ללא שגיאות"
        ' zMsg returning 1 means the first button ("OK, do it") was chosen; any other answer
        ' cancels.
        If zMsg(sMsg, "בסדר בצע", "ביטול", Color.Yellow, Color.Red, True) <> 1 Then Exit Sub

        Me.Enabled = False
        ' The stunnel for this terminal's folder is turned off before UpdateApplication(True)
        ' runs.
        Stunnel_OnOff(OnOff_Mode.TurnOFF, False, TerminalNum, Work_Folder & "\" & TerminalNum, AppPath & "\stunnel", sMsg)
        UpdateApplication(True)

        Me.Enabled = True
        Exit Sub

    End Sub

    Private Sub btnShowINI_Click(sender As Object, e As EventArgs)
        Dim FileName As String = PrivateINI
        ' The settings file is decrypted to a sibling ".DEC" file. Shell with Wait True blocks
        ' until Notepad closes, and only then is the plain copy deleted.
        CryptoStuff.DecryptFile(INIpassword, FileName, FileName & ".DEC")
        If File.Exists(FileName & ".DEC") Then Shell("Notepad.exe " & FileName & ".DEC", AppWinStyle.NormalNoFocus, True)
        File.Delete(FileName & ".DEC")
    End Sub


    Private Sub chkUsePrinters_CheckedChanged(sender As Object, e As EventArgs) Handles chkUsePrinters.CheckedChanged
        ' Checking enables the printer controls. Unchecking disables them and clears the lists,
        ' the selected names and the shown list.
        If chkUsePrinters.Checked Then
            btnLoadPrinters.Enabled = True
            cmbReportPrinters.Enabled = True
            cmbSlipPrinters.Enabled = True
            btnPrintServerTable.Enabled = True
            btnPrintSlips.Enabled = True
            btnCustomersPrint.Enabled = True
            lblShowPrinters.Visible = True
        Else
            btnCustomersPrint.Enabled = False
            btnPrintSlips.Enabled = False
            btnPrintServerTable.Enabled = False
            btnLoadPrinters.Enabled = False
            cmbReportPrinters.Enabled = False
            cmbSlipPrinters.Enabled = False
            cmbReportPrinters.Items.Clear()
            cmbSlipPrinters.Items.Clear()
            txtSelectedReportPrinter.Text = ""
            txtSelectedSlipPrinter.Text = ""
            lblShowPrinters.Visible = False
            txtPrintersList.Text = ""
        End If
    End Sub

    Private Sub btnLoadPrinters_Click(sender As Object, e As EventArgs) Handles btnLoadPrinters.Click
        LoadPrinters(False)
    End Sub

    Private Sub lblShowPrinters_MouseHover(sender As Object, e As EventArgs) Handles lblShowPrinters.MouseHover
        txtPrintersList.Visible = True
        ' R is the report printer and S is the slip printer, both read from the shared names.
        txtPrintersList.Text = "R - " & GarbeRio_ReportPrinterName & vbCrLf & "S - " & GarbeRio_SlipPrinterName
    End Sub

    Private Sub lblShowPrinters_MouseLeave(sender As Object, e As EventArgs) Handles lblShowPrinters.MouseLeave
        txtPrintersList.Visible = False
        txtPrintersList.Text = ""
    End Sub

    Private Sub Wait4CCrOBMENO2Load()
        Dim sErr As String = ""

        sErr = ""

        sErr = ""

    End Sub

    Private Sub btnClearFields_Click(sender As Object, e As EventArgs)
        Dim hElement As HtmlElement
        Dim sErr As String = ""

        sErr = ""
        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Function Confirm_HOK_FileStructure() As Boolean
        Confirm_HOK_FileStructure = False

        ' The dialog shows the external file's name. Only DialogResult.OK confirms the structure;
        ' Cancel or closing the dialog returns False.
        frmConfirmHokFileStructure.lblHokFileName.Text = txtExternalFile.Text
        Dim iReply As DialogResult = frmConfirmHokFileStructure.ShowDialog()
        If iReply = DialogResult.OK Then
            Confirm_HOK_FileStructure = True
        Else
            Confirm_HOK_FileStructure = False
        End If

    End Function

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim sTransID As String = ""

        ' Restoring a minimized window also raises Resize, so the ID check runs again when the
        ' window comes back.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' The placeholder "TransID" means no ID has been issued yet, so there is nothing to check.
        If lblTransID.Text = "TransID" Then Exit Sub

        sTransID = lblTransID.Text
        ' A stale ID is discarded with a message, and a new one is issued through
        ' StartNewTransaction.
        If Not chkTransID(sTransID) Then
            sTransID = ""
            zMsg("מזהה עסקה ייחודי אינו תקף עוד" & vbCrLf & "יש צורך לאתחל את התהליך", "בסדר", "", Color.Yellow, Color.Red, True)
            StartNewTransaction()
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Gives the next transaction a fresh transaction ID (the dated local form that chkTransID
    ''' checks), whether or not the system has finished loading.
    ''' </summary>
    Private Sub StartNewTransaction()
        lblTransID.Text = Local_GenerateGUID(True)
    End Sub

    Private Function chkTransID(ByVal tID As String) As Boolean
        Dim testDate As Long = 0
        Dim sDate As String = ""
        Dim SystemDate As Long = 0
        Dim sDiff As String = ""

        ' The result is False only when both dates are numeric and the system value exceeds the ID
        ' value by more than 1. Example: an ID value of 45000 with a system value of 45002 gives a
        ' difference of 2 and returns False; 45001 would return True. An empty date, or
        ' Date2Numeric returning -1, returns True.
        sDate = GrabTransID_NumericDate(tID)
        If sDate <> "" Then
            ' The digit string is converted implicitly to Long; GrabTransID_NumericDate has
            ' already ensured it is numeric.
            testDate = sDate
            SystemDate = Date2Numeric(Now)
            If SystemDate <> -1 Then
                If SystemDate - testDate > 1 Then
                    Return False
                End If
            End If
            sDiff = ""
        End If

        Return True

    End Function

    Private Function GrabTransID_NumericDate(ByVal tID As String) As String
        Dim Result As String = ""

        Dim i As Integer = 0
        Dim sLoc As Integer = 0
        Dim sDate As String = ""
        Try
            ' An ID containing "-" yields "", which chkTransID treats as valid.
            If tID.Contains("-") Then Exit Try
            ' The scan starts at the second character and stops at the first non-digit; the
            ' characters before it form the date. Example: "123456AB" stops at position 7 and
            ' gives "123456". An ID made only of digits never stops, so the result stays "".
            For i = 2 To tID.Length
                If IsNumeric(Mid(tID, i, 1)) = False Then
                    sLoc = i
                    sDate = Mid(tID, 1, sLoc - 1)
                    Exit For
                End If
            Next
            If sDate = "" Then Exit Try
            If Not IsNumeric(sDate) Then Exit Try
            ' Fewer than five digits is rejected, e.g. "1234X" gives "1234" and the result is "".
            If sDate.Length < 5 Then Exit Try
            Result = sDate
        Catch ex As Exception
            Result = ""
        End Try

        Return Result
    End Function

    Private Sub chkEMV_Zikuy_CheckedChanged(sender As Object, e As EventArgs) Handles chkEMV_Zikuy.CheckedChanged
        ' The refund type's index is looked up on every change. If FindString finds nothing it
        ' returns -1, and setting SelectedIndex to -1 clears the selection.
        cmbTranTypeZikuyIndex = cmbTranType.FindString("53 - זיכוי")
        ' Checking sets the refund flag, paints the amount red, starts the blinking warning and
        ' selects the refund type. Unchecking reverses all of these and selects the first type.
        If chkEMV_Zikuy.Checked Then
            NormalZikuy = True
            txtEMV_TransSum.ForeColor = Color.Red
            lblEMV_ZikuyWarning.Visible = True
            TimerEMV_Zikuy.Enabled = True
            cmbTranType.SelectedIndex = cmbTranTypeZikuyIndex
        Else
            NormalZikuy = False
            txtEMV_TransSum.ForeColor = Color.Black
            lblEMV_ZikuyWarning.Visible = False
            TimerEMV_Zikuy.Enabled = False
            cmbTranType.SelectedIndex = 0
        End If

    End Sub

    Private Sub TimerEMV_Zikuy_Tick(sender As Object, e As EventArgs) Handles TimerEMV_Zikuy.Tick
        ' The Static flag persists across ticks, so the warning's colours swap on every tick.
        Static sw As Boolean = False
        sw = Not sw
        If sw Then
            lblEMV_ZikuyWarning.BackColor = Color.Red
            lblEMV_ZikuyWarning.ForeColor = Color.Yellow
        Else
            lblEMV_ZikuyWarning.BackColor = Color.Yellow
            lblEMV_ZikuyWarning.ForeColor = Color.Red
        End If

    End Sub


    Private Sub btnEMV_Cancel_Click(sender As Object, e As EventArgs) Handles btnEMV_Cancel.Click
        Dim strANS As String = ""
        Dim iTmp As Integer = 0

        ' For system type "P", the user confirms exit first. An answer record is then built from
        ' "010", 116 "X" characters and pXprm, and handed to DoPriority_AnswerFile.
        If lblSystemType.Text = "P" Then
            If zMsg("סגירה ויציאה מהמערכת", "כן", "לא", Color.Tomato, Color.White, True) <> 1 Then Exit Sub

            strANS = ""
            strANS &= "010"
            strANS &= New String("X"c, 116)
            iTmp = pXprm.Length
            strANS &= pXprm

            DoPriority_AnswerFile(False, strANS, "", "")
        End If

        ' Every type other than "N", including "P" after its answer file, ends the application.
        ' Only "N" resets the panel, reinitialises the pinpad and restores the default CNP choice.
        If lblSystemType.Text <> "N" Then
            EndAppNow()
            Exit Sub

        End If

        EMV_ResetFields()
        chkPinPad_Init(TerminalNum, False, "")
        CheckDefaultCNP()

        Exit Sub

    End Sub

    Private Sub SetFlexSimpleMode(ByVal Mode As Boolean)
        ' System type "P" keeps its layout regardless of Mode.
        If lblSystemType.Text = "P" Then Exit Sub

        ' In simple mode, the credit type shows "managed at the terminal" and the credit, payment,
        ' approval-code and transaction-type controls are hidden.
        If Mode Then
            cmbCreditType.SelectedIndex = -1
            cmbCreditType.Text = "מתנהל במסופון"
            cmbCreditType.Enabled = False
            cmbCreditType.Visible = False
            cmbTranType.Enabled = False
            lblFlexCreditMsg.Visible = True
            PanelEMV_Tashlumim.Visible = False
            Label35.Visible = False
            txtEMV_ApprovalCode.Visible = False
            Label48.Visible = False
            cmbTranType.Visible = False
        Else
            cmbCreditType.SelectedIndex = 0
            ' In normal mode, the credit type is editable only when installments are allowed by
            ' chkTashlumim.
            cmbCreditType.Enabled = chkTashlumim.Checked
            cmbCreditType.Visible = True
            cmbTranType.Enabled = True
            lblFlexCreditMsg.Visible = False
            PanelEMV_Tashlumim.Visible = True
            Label35.Visible = True
            txtEMV_ApprovalCode.Visible = True
            Label48.Visible = True
            cmbTranType.Visible = True
        End If

    End Sub

    Private Sub EMV_ResetFields()
        ' The password label is cleared even before loading finishes. Everything else waits for
        ' SystemLoaded.
        lbl_tPassword.Text = ""
        If Not SystemLoaded Then
            Exit Sub
        End If
        Try

            RadioCVV2_NotPrinted.Checked = False
            RadioCVV2_NotReadable.Checked = False
            PanelEMV_Regular.Visible = False
            PanelEMV_Tashlumim.Enabled = False
            cmbTranType.SelectedIndex = 0
            If chkFlexSimple.Checked Then
                SetFlexSimpleMode(True)
            Else
                SetFlexSimpleMode(False)
            End If

            ' Every reset issues a new dated transaction ID, which Form1_Resize later checks.
            lblTransID.Text = Local_GenerateGUID(True)
            lbl_CardName.Text = ""

            SetTransactionCurrencies()
            PriorityZikuy = False
            AutoPOS_Zikuy = False
            NormalZikuy = False
            txt_TakzivNum.Text = ""
            lbl_TakzivName.Text = ""

            ' Unchecking refund fires its handler, which stops the warning timer and selects the
            ' first transaction type. The refund flags were already cleared above.
            chkEMV_Zikuy.Checked = False
            txtEMV_CVV2.Text = ""
            txtEMV_ID.Text = ""
            txtEMV_PAN.Text = ""
            txtEMV_PAN.PasswordChar = Nothing
            txtEMV_TransSum.Text = ""
            txtEMV_Tashlumim.Text = ""
            txtEMV_Tashlum1.Text = ""
            txtEMV_TashlumX.Text = ""
            txtEMV_PrivRef.Text = ""
            txtEMV_ApprovalCode.Text = ""
            txtEMV_ApprovalCode.Enabled = False

            RadioCVV2_NotPrinted.Checked = False
            RadioCVV2_NotReadable.Checked = False

            txtEMV_PrivRef.RightToLeft = RightToLeft.Yes
            btnEMV_ChangeDirection.Text = "<"

            ' Field availability follows the configuration checkboxes: ID, CVV2, refund, currency
            ' and private reference.
            txtEMV_ID.Enabled = chkID.Checked
            txtEMV_CVV2.Enabled = chkCVV2.Checked
            RadioCVV2_NotPrinted.Enabled = chkCVV2.Checked
            RadioCVV2_NotReadable.Enabled = chkCVV2.Checked
            chkEMV_Zikuy.Enabled = chkZikuy.Checked
            cmbCurrency.Enabled = chkCurrency.Checked
            txtEMV_PrivRef.Enabled = chkPrivRef.Checked
            btnEMV_ChangeDirection.Enabled = chkPrivRef.Checked
            lbl_PrivateRemark.Text = ""

            SetTranTypeOptions()
            txtCashBack.Enabled = False
            txtCashBack.Text = ""

            ChkEMV_PinPad(True)

            txtEMV_TransSum.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lblBrandEmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblBrandEmail.LinkClicked
        ' The address is opened through the default mail handler using a mailto: URI.
        System.Diagnostics.Process.Start("mailto:" & lblBrandEmail.Text)
    End Sub

    Private Sub cmbCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCurrency.SelectedIndexChanged
        Dim sCurr As String = ""
        Dim bCurr As Boolean

    End Sub

    Private Sub cmbCreditType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCreditType.SelectedIndexChanged
        Dim s As String = ""
        s = cmbCreditType.Text
        ' The case labels are compared as text under Option Compare Text. Regular or immediate
        ' debit fixes the payment count at 1. Installments opens all three payment fields. Credit
        ' opens only the count. The two remaining kinds disable and clear the panel.
        Select Case s
            Case "רגיל", "חיוב מיידי"
                PanelEMV_Tashlumim.Enabled = False
                txtEMV_Tashlumim.Text = "1"
                txtEMV_Tashlum1.Text = ""
                txtEMV_TashlumX.Text = ""

            Case "תשלומים"
                PanelEMV_Tashlumim.Enabled = True
                txtEMV_Tashlumim.Enabled = True
                txtEMV_Tashlum1.Enabled = True
                txtEMV_TashlumX.Enabled = True
                txtEMV_Tashlumim.Text = ""
                txtEMV_Tashlum1.Text = ""
                txtEMV_TashlumX.Text = ""

            Case "קרדיט"
                PanelEMV_Tashlumim.Enabled = True
                txtEMV_Tashlumim.Text = ""
                txtEMV_Tashlum1.Text = ""
                txtEMV_TashlumX.Text = ""
                txtEMV_Tashlumim.Enabled = True
                txtEMV_Tashlum1.Enabled = False
                txtEMV_TashlumX.Enabled = False

            Case "ישראקרדיט/אמקסקרדיט/עדיף", "אשראי +30"
                PanelEMV_Tashlumim.Enabled = False
                txtEMV_Tashlumim.Text = ""
                txtEMV_Tashlum1.Text = ""
                txtEMV_TashlumX.Text = ""

        End Select

    End Sub

    Private Sub TimerEMV_ErrorMSG_Tick(sender As Object, e As EventArgs) Handles TimerEMV_ErrorMSG.Tick
        ' Works as a one-shot: the timer is stopped before the message is cleared, so it clears
        ' only once per start.
        TimerEMV_ErrorMSG.Enabled = False
        lblEMV_ErrorMSG.Text = ""
    End Sub

    Private Sub ErrorMsgTimer_Tick(sender As Object, e As EventArgs) Handles ErrorMsgTimer.Tick
        ' Same one-shot clear of the error label, driven by ErrorMsgTimer.
        ErrorMsgTimer.Enabled = False
        lblEMV_ErrorMSG.Text = ""
    End Sub

    ' One shot: brings the transaction results tab up once the answer is in.
    Private Sub TransAnsTimer_Tick(sender As Object, e As EventArgs) Handles TransAnsTimer.Tick
        TransAnsTimer.Enabled = False
        ' If no tab has the key "TransResults", nothing is selected.
        If TabControl1.TabPages.ContainsKey("TransResults") Then TabControl1.SelectTab("TransResults")
    End Sub

    Private Sub SetTransactionCurrencies()
        ' The list is rebuilt on every call. The codes are ISO 4217 numeric currency codes: 376
        ' shekel, 840 US dollar, 978 euro, 826 pound sterling, 124 Canadian dollar and 036
        ' Australian dollar.
        cmbCurrency.Items.Clear()
        cmbCurrency.SelectedIndex = -1
        cmbCurrency.Items.Add("376 - ₪")
        cmbCurrency.Items.Add("840 - " & "דולר ארה`ב")
        cmbCurrency.SelectedIndex = 0
        ' With a flex pinpad, only shekel and dollar are offered; the first item is selected on
        ' either path.
        If RadioEMV_PinPad.Checked Then If chkFlexPinPad.Checked Then Exit Sub
        cmbCurrency.Items.Add("978 - " & "יורו")
        cmbCurrency.Items.Add("826 - " & "ליש`ט")
        cmbCurrency.Items.Add("124 - " & "דולר קנדי")
        cmbCurrency.Items.Add("036 - " & "דולר אוסטראלי")
        cmbCurrency.SelectedIndex = 0
    End Sub

    Private Sub RadioEMV_PinPad_CheckedChanged(sender As Object, e As EventArgs) Handles RadioEMV_PinPad.CheckedChanged
        ' The handler also runs on uncheck, so the currency and type rebuild below happens
        ' whenever either radio changes.
        If RadioEMV_PinPad.Checked Then
            PanelEMV_Regular.Visible = False
            ChkCNP_Signature.Enabled = False
            ChkCNP_Telephone.Checked = False
            ChkCNP_Signature.Checked = False
            ChkCNP_Telephone.Enabled = False
            If chkFlexSimple.Checked Then
                SetFlexSimpleMode(True)
            End If

            ' The reminder form appears only when the system is activated, the flex pinpad is in
            ' use and FLEX_Terminal_Reminder is set. Focus then returns to this form.
            If SystemActivated Then
                If chkFlexPinPad.Checked Then
                    lbl_FlexReminder.Visible = True
                    If FLEX_Terminal_Reminder Then
                        FormFlexReminder.Show()
                        Form_ShowHide_Animated(FormFlexReminder, True, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
                        Me.Focus()
                    End If
                End If
            End If

        End If

        SetTransactionCurrencies()
        SetTranTypeOptions()

        ' Restoring the box from NormalZikuy runs the refund handler, which keeps the flag and the
        ' warning in step.
        chkEMV_Zikuy.Checked = NormalZikuy
        ' For types "A" and "P", the amount, refund, transaction type, reference and currency are
        ' locked. The refund box is forced on when either external refund flag is set.
        If lblSystemType.Text = "A" Or lblSystemType.Text = "P" Then
            txtEMV_TransSum.Enabled = False
            chkEMV_Zikuy.Enabled = False
            cmbTranType.Enabled = False
            txtEMV_PrivRef.Enabled = False
            cmbCurrency.Enabled = False
            If AutoPOS_Zikuy Or PriorityZikuy Then chkEMV_Zikuy.Checked = True
            If PanelEMV_Regular.Enabled Then txtEMV_PAN.Focus()
        End If

    End Sub

    Private Sub RadioEMV_Regular_CheckedChanged(sender As Object, e As EventArgs) Handles RadioEMV_Regular.CheckedChanged
        If RadioEMV_Regular.Checked Then
            ' Leaving pinpad mode closes the flex reminder form.
            FormFlexReminder.Close()
            lbl_FlexReminder.Visible = False

            SetFlexSimpleMode(False)

            SetTransactionCurrencies()
            SetTranTypeOptions()

            ' Type "P" cannot change the card-not-present choice. Every type starts with Telephone
            ' checked and Signature unchecked.
            If lblSystemType.Text = "P" Then
                ChkCNP_Signature.Enabled = False
                ChkCNP_Telephone.Enabled = False
            Else
                ChkCNP_Signature.Enabled = True
                ChkCNP_Telephone.Enabled = True
            End If
            ChkCNP_Signature.Checked = False
            ChkCNP_Telephone.Checked = True

            PanelEMV_Regular.Visible = True

            ' For types other than "P", the expiry selection is cleared and refund is restored
            ' from NormalZikuy.
            If lblSystemType.Text <> "P" Then
                cmbEMV_ExpiryYear.SelectedIndex = -1
                cmbEMV_ExpiryMonth.SelectedIndex = -1
                chkEMV_Zikuy.Checked = NormalZikuy
            End If

            If lblSystemType.Text = "A" Or lblSystemType.Text = "P" Then
                txtEMV_TransSum.Enabled = False
                chkEMV_Zikuy.Enabled = False
                cmbTranType.Enabled = False
                txtEMV_PrivRef.Enabled = False
                cmbCurrency.Enabled = False
                If AutoPOS_Zikuy Or PriorityZikuy Then chkEMV_Zikuy.Checked = True
                If PanelEMV_Regular.Enabled Then txtEMV_PAN.Focus()
            End If
        End If
    End Sub

    Private Sub btnEMV_OK_Click(sender As Object, e As EventArgs) Handles btnEMV_OK.Click
        Execute_EMV_Transaction(TerminalNum)
        ' After the transaction, the default CNP choice is restored unless the approval-code field
        ' was left enabled.
        If txtEMV_ApprovalCode.Enabled Then
        Else
            CheckDefaultCNP()
        End If

        Me.Refresh()
    End Sub

    Private Sub EMV_ErrorMSG(ByVal sMsg As String)
        lblEMV_ErrorMSG.Text = sMsg
        ' The message is cleared 2.5 seconds later by the one-shot TimerEMV_ErrorMSG.
        TimerEMV_ErrorMSG.Interval = 2500
        TimerEMV_ErrorMSG.Enabled = True
    End Sub

End Class
