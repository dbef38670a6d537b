Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports GarbeRio.ZG_Module
Imports GarbeRio.TelneraWF
Imports GarbeRio.clsTelneraEmvTerminalData
Imports GarbeRio.EMV_Module
Imports GarbeRio.Stunnel_Module
Imports GarbeRio.SendMail_Module

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancels the transaction in the grid's current row. Only TransID is taken from the grid for
    ''' the cancel call; the other amounts and codes are reloaded from the server row matched by
    ''' terminal and ExtraInfo.
    ''' </summary>
    Private Sub btnCancelTransaction_Click(sender As Object, e As EventArgs) Handles btnCancelTransaction.Click

        Dim CreditType As Integer = 0
        Dim TransType As Integer = 0
        Dim strTransType As String
        Dim TransSum As Double = 0
        Dim NumOfPayments As Integer = 0
        Dim FirstPayment As Double = 0
        Dim FixedPayment As Double = 0

        Dim strCreditType As String = ""
        Dim sTerminalNum As String = REAL_TerminalNum
        Dim sTerminalPassword As String = REAL_TerminalPassword
        Dim sTable As String
        Dim MaxRecords As Long = 0
        Dim sErrMessage As String = ""
        Dim dsDataset As New DataSet

        Dim TransID As String = DataGridView2.Item("TransID", DataGridView2.CurrentRow.Index).Value
        Dim sExtraInfo As String = DataGridView2.Item("ExtraInfo", DataGridView2.CurrentRow.Index).Value
        Dim sTransCode As String = DataGridView2.Item("TransCode", DataGridView2.CurrentRow.Index).Value
        Dim sStatus As String = DataGridView2.Item("Status", DataGridView2.CurrentRow.Index).Value

        Dim iUnitProtoID As Integer = 0
        Dim sTransCurrency As String = ""

        ' A standing-order transaction only gets a warning that the server will return an error;
        ' the cancel still goes ahead.
        If (sTransCode = "הוראות קבע") Then
            Beep()
            zMsg("שים לב" & vbCrLf &
                 "העסקה מסומנת כעסקת קובץ או הוראת קבע" & vbCrLf &
                 "בשל באג בשבא לא ניתן לבטל חיובי הוראת קבע" & vbCrLf &
                 "במקרה כזה תוחזר שגיאה מהשרת", "OK")
        End If

        ' A row already marked as cancelled stops here, before either confirmation prompt is
        ' shown.
        If (sStatus = "מבוטלת") Then
            Beep()
            zMsg("שים לב" & vbCrLf &
                 "העסקה מסומנת כעסקה מבוטלת" & vbCrLf &
                 "לא ניתן לבטל עסקה מבוטלת", "OK")
            Exit Sub
        End If

        ' Two prompts in a row; a 0 result from either one aborts, so a cancel needs two separate
        ' confirmations.
        If (zMsg("ביטול עסקה" & vbCrLf &
                 "לאחר ביטול העסקה אין דרך לשחזר או לבטל את הפעולה" & vbCrLf &
                 "האם לבטל עסקה?", "כן", "לא") = 0) Then Exit Sub

        If (zMsg("ביטול עסקה" & vbCrLf &
                 "לאחר ביטול העסקה אין דרך לשחזר או לבטל את הפעולה" & vbCrLf &
                 "האם לבטל עסקה?" & vbCrLf &
                 vbCrLf &
                 "אישור נוסף", "כן", "לא") = 0) Then Exit Sub

        Try

            ' The REAL credentials are used when chkVirtualCanSee is checked or the current
            ' terminal already is the real one; otherwise the current terminal's number and
            ' password are used.
            If (chkVirtualCanSee.Checked = True Or TerminalNum = REAL_TerminalNum) Then
                sTerminalNum = REAL_TerminalNum
                sTerminalPassword = REAL_TerminalPassword
            Else
                sTerminalNum = TerminalNum
                sTerminalPassword = TerminalPassword
            End If

            ' Apostrophes are doubled so that values containing quotes keep the SQL literal
            ' intact.
            sTable = "select * " &
                        "from transactions " &
                        "where TerminalNum='" & Replace(sTerminalNum, "'", "''") & "' and " &
                        "ExtraInfo='" & Replace(sExtraInfo, "'", "''") & "'"
            ' _ZG_ODQ fills dsDataset and MaxRecords. Any nonzero return shows the code with its
            ' message and ends the handler.
            iRet = gWS._ZG_ODQ("<service-user>", "<service-password>", "{" & sTable & "}", dsDataset, MaxRecords, sErrMessage)
            If (iRet <> 0) Then
                zMsg(iRet.ToString & vbCrLf & sErrMessage, "OK", "", Color.Red, Color.Yellow, True)
                Exit Sub
            Else

                ' Only the first returned row is used; ExtraInfo is overwritten with the server's
                ' trimmed copy.
                sExtraInfo = dsDataset.Tables("Table").Rows(0).Item("ExtraInfo").ToString.Trim
                strCreditType = dsDataset.Tables("Table").Rows(0).Item("CreditType").ToString.Trim
                ' Turns the stored credit-type text into the numeric code the cancel call takes.
                ' Text that matches no case leaves CreditType at 0.
                Select Case strCreditType
                    Case "רגיל" : CreditType = 1
                    Case "ישראקרדיט" : CreditType = 2
                    Case "חיוב מיידי" : CreditType = 3
                    Case "קרדיט" : CreditType = 6
                    Case "תשלומים" : CreditType = 8
                End Select

                strTransType = dsDataset.Tables("Table").Rows(0).Item("TransType").ToString.Trim
                ' Both spellings of the refund text map to 53; any unmatched text gives 0.
                Select Case strTransType
                    Case "חיוב" : TransType = 1
                    Case "פריקה" : TransType = 2
                    Case "חיוב מאולצת" : TransType = 3 'Forced Transaction
                    Case "CASHBACK" : TransType = 6
                    Case "מזומן" : TransType = 7
                    Case "עסקה עם הוראת קבע" : TransType = 11
                    Case "בירור יתרה" : TransType = 30
                    Case "זכוי", "זיכוי" : TransType = 53 'Refund
                    Case "טעינה" : TransType = 55 'Pre-Paid Charge
                    Case Else : TransType = 0
                End Select

                ' These strings are converted to Double or Integer implicitly. An empty or
                ' non-numeric value throws, and the Catch below reports it as a failed operation.
                TransSum = dsDataset.Tables("Table").Rows(0).Item("TransSum").ToString.Trim
                NumOfPayments = dsDataset.Tables("Table").Rows(0).Item("NumOfPayments").ToString.Trim
                FirstPayment = dsDataset.Tables("Table").Rows(0).Item("FirstPayment").ToString.Trim
                FixedPayment = dsDataset.Tables("Table").Rows(0).Item("FixedPayment").ToString.Trim
                ' Unlike the fields above, the currency text is passed on without trimming.
                sTransCurrency = dsDataset.Tables("Table").Rows(0).Item("CurrencyType").ToString

                iRet = gWS.OBMENO_AshEMV_Cancel_Transaction(
                            sTerminalNum,
                            sTerminalPassword,
                            TransID,
                            sExtraInfo,
                            CreditType,
                            TransType,
                            TransSum,
                            NumOfPayments,
                            FirstPayment,
                            FixedPayment,
                            sTransCurrency,
                            sErrMessage)

                If (iRet = 0) Then
                    zMsg("הפעולה הסתיימה בהצלחה" & vbCrLf &
                         "העסקה המבוקשת סומנה כמבוטלת", "OK")
                    ' The server table is reloaded only when chkServerDbRefresh is checked, so the
                    ' grid can still show the old status.
                    If (chkServerDbRefresh.Checked = True) Then LoadServerDbTable()
                Else
                    zMsg("הפעולה נכשלה" & vbCrLf &
                        sErrMessage, "OK", "", Color.Red, Color.Yellow, True)
                End If

            End If

        Catch ex As Exception
            Dim ErrMessage As String
            ErrMessage = ex.Message
            zMsg("הפעולה נכשלה" & vbCrLf &
                    ErrMessage, "OK", "", Color.Red, Color.Yellow, True)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the J5 management dialog with the current terminal's credentials. Terminals whose
    ''' number starts with "0" skip the ExtendedClients license check.
    ''' </summary>
    Private Sub btn_ManageJ5_Click(sender As Object, e As EventArgs) Handles btn_ManageJ5.Click

        If (TerminalNum.StartsWith("0")) Then
            GoTo ExtendedClientsProceed
        End If

        If (ExtendedClients = 0) Then
            Beep()
            zMsg("להפעלת תכונה זו דרוש רישיון נפרד" & vbCrLf &
                    "נא פנה למפיץ",
                    "OK")
            Exit Sub
        End If

ExtendedClientsProceed:

        ' The EMV fields are cleared before the dialog opens, so nothing typed here carries over.
        EMV_ResetFields()

        ' The main form fades out and hides while the modal dialog runs. Afterwards it comes back
        ' at Xpos/Ypos, starting at opacity 0 so the fade-in starts from invisible.
        Form_ShowHide_Animated(Me, False)
        Me.Hide()

        frmManageJ5.lbl_TerminalNum.Text = TerminalNum
        frmManageJ5.lbl_Password.Text = TerminalPassword

        frmManageJ5.ShowDialog()

        Me.Show()
        Me.Opacity = 0
        Me.Top = Ypos
        Me.Left = Xpos
        Form_ShowHide_Animated(Me, True)

        ' When a card number was filled in during the dialog, focus moves straight to the sum
        ' field.
        If (txtEMV_PAN.Text <> "") Then
            txtEMV_TransSum.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The machine ID boxes are visible only while the pointer is over Label9; MouseLeave hides
    ''' them again.
    ''' </summary>
    Private Sub Label9_MouseHover(sender As Object, e As EventArgs) Handles Label9.MouseHover
        txtMachineID.Visible = True
        txtMachineUniqueID.Visible = True
    End Sub

    Private Sub Label9_MouseLeave(sender As Object, e As EventArgs) Handles Label9.MouseLeave
        txtMachineID.Visible = False
        txtMachineUniqueID.Visible = False
    End Sub

    ''' <summary>
    ''' Only a result of 1 (the first button) continues. The key file is deleted, and End then stops
    ''' the process at once, so the license must be requested again on the next start.
    ''' </summary>
    Private Sub btnResetLicense_Click(sender As Object, e As EventArgs) Handles btnResetLicense.Click
        If (zMsg("הפעולה תמחק את נתוני הרישיון" & vbCrLf &
        "יהיה צורך לבקש רישיון מחדש" & vbCrLf &
        vbCrLf &
        "האם להמשיך בביצוע?", "כן", "לא") <> 1) Then Exit Sub

        txtMachineID.Text = ""
        txtMachineUniqueID.Text = ""
        If (File.Exists(GarbeRio_KeyFN) = True) Then File.Delete(GarbeRio_KeyFN)

        zMsg("נתוני רישיון אופסו בהצלחה" & vbCrLf &
             "המערכת תיסגר ויש להפעילה מחדש" & vbCrLf &
             "לאחר ההפעלה יש לבקש רישיון מחדש", "OK")
        End
    End Sub

    ''' <summary>
    ''' USB pinpad and Flex pinpad exclude each other. Unchecking chkFlexPinPad here runs
    ''' chkFlexPinPad_CheckedChanged, which disables the Flex controls.
    ''' </summary>
    Private Sub chkPinPadAttached_CheckedChanged(sender As Object, e As EventArgs) Handles chkPinPadAttached.CheckedChanged

        If (chkPinPadAttached.Checked = True) Then
            lblPinPadDesc.Text = "USB Pinpad"
            If (chkFlexPinPad.Checked = True) Then chkFlexPinPad.Checked = False
            chkFlexSimple.Checked = False
            btn_FlexTransmit.Enabled = False
        End If

        ' Stunnel_OnOff is switched to match the USB pinpad checkbox, along with the two buttons
        ' that need the tunnel. Its result string goes into sRet.
        If (chkPinPadAttached.Checked = True) Then
            Call Stunnel_OnOff(OnOff_Mode.TurnON, False, TerminalNum, Work_Folder & "\" & TerminalNum, AppPath & "\stunnel", sRet)
            btnInitPP.Enabled = True
            btnEMV_LocalTransmit.Enabled = True
        Else
            Call Stunnel_OnOff(OnOff_Mode.TurnOFF, False, TerminalNum, Work_Folder & "\" & TerminalNum, AppPath & "\stunnel", sRet)
            btnInitPP.Enabled = False
            btnEMV_LocalTransmit.Enabled = False
        End If

        ' With neither pinpad selected, the pinpad radio is disabled and the regular EMV mode is
        ' forced on.
        If (chkPinPadAttached.Checked = False And chkFlexPinPad.Checked = False) Then
            lblPinPadDesc.Text = ""
            RadioEMV_PinPad.Checked = False
            RadioEMV_PinPad.Enabled = False
            RadioEMV_Regular.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Checking Flex unchecks the USB pinpad. That runs its handler, which turns the tunnel off;
    ''' Flex is already checked at that point, so that handler leaves the pinpad radio alone.
    ''' </summary>
    Private Sub chkFlexPinPad_CheckedChanged(sender As Object, e As EventArgs) Handles chkFlexPinPad.CheckedChanged
        If (chkFlexPinPad.Checked = True) Then
            If (chkPinPadAttached.Checked = True) Then chkPinPadAttached.Checked = False
            lblPinPadDesc.Text = "Flex Pinpad"

            RadioEMV_PinPad.Enabled = True
            btn_FlexTransmit.Enabled = True
            chkFlexSimple.Enabled = True
        Else
            chkFlexSimple.Enabled = False
            chkFlexSimple.Checked = False
            btn_FlexTransmit.Enabled = False
        End If

        If (chkPinPadAttached.Checked = False And chkFlexPinPad.Checked = False) Then
            lblPinPadDesc.Text = ""
            RadioEMV_PinPad.Checked = False
            RadioEMV_PinPad.Enabled = False
            RadioEMV_Regular.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Returns False when the Flex INI file is missing or fails to load, after telling the user. On
    ''' success it sets the FlexPP_ globals that DoFlexTransmit sends to the server.
    ''' </summary>
    Private Function LoadFlexPP_INI() As Boolean

        Dim sErrorMessage As String = ""
        Dim MyIniFile As New IniFile

        Try

            If (File.Exists(FlexPP_IniFN) = False) Then
                Beep()
                zMsg("נתוני מסופון FLEX לא נמצאו" & vbCrLf &
                     "יש לבצע צימוד למסופון ממסך שירות", "OK", "", Color.Red, Color.Yellow, True)
                LoadFlexPP_INI = False
                Exit Function
            End If

            MyIniFile.Load(FlexPP_IniFN, False)

            FlexPP_TerminalNum = TerminalNum
            ' The client ID is a fixed value; only TerminalID and PosName come from the [FlexPP]
            ' section of the file.
            FlexPP_ClientID = "<flex-client-id>"
            FlexPP_TerminalID = MyIniFile.GetKeyValue("FlexPP", "TerminalID")
            FlexPP_PosName = MyIniFile.GetKeyValue("FlexPP", "PosName")

        Catch ex As Exception
            MsgBox("Loading FlexPP_INI Failed" & vbCrLf &
                   ex.Message, vbOKCancel + vbCritical)
            LoadFlexPP_INI = False
            Exit Function
        Finally

        End Try

        LoadFlexPP_INI = True

    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The program is looked up by a relative path, so it is found only in the current working
        ' directory.
        If (File.Exists("AnyDesk.exe")) Then
            Shell("anyDesk.exe", AppWinStyle.NormalFocus, False)
        Else
            zMsg("תכנת שליטה מרחוק לא נמצאה", "OK", "", Color.Red, Color.Yellow, True)
        End If
    End Sub

    Private Sub btn_FlexTransmit_Click(sender As Object, e As EventArgs) Handles btn_FlexTransmit.Click
        DoFlexTransmit(True)
    End Sub

    ''' <summary>
    ''' Asks the server to push parameters to the Flex pad. On success it saves the returned report
    ''' as text and as a picture, and records the transmit date. bConfirm False skips the yes/no
    ''' prompt.
    ''' </summary>
    Private Sub DoFlexTransmit(ByVal bConfirm As Boolean)
        Dim OrgTimeOut As Integer = 0

        If (LoadFlexPP_INI() = False) Then
            Beep()
            Exit Sub
        End If

        If (bConfirm) Then
            If (zMsg("הנך עומד לבצע עידכון פרמטרים למסופון Flex" & vbCrLf &
                    "האם להמשיך?", "כן", "לא") <> 1) Then
                Exit Sub
            End If
        End If


        Dim TID As String = ""
        Dim TotalSum As String = ""
        Dim MessageNo As String = ""
        Dim CardNumber As String = ""
        Dim CardType As String = ""
        Dim FN_Dump As String = Work_Folder & "\FlexPP_Dump.TXT"
        Dim FN_Picture As String = Work_Folder & "\FlexPP_Dump.JPG"
        '20190309
        Dim FN_LastTransmitDate As String = Work_Folder & "\FlexPP_LastTransmitDate.TXT"

        ' Old dump files are removed first, so a failed transmit cannot leave an earlier report
        ' looking current.
        If (File.Exists(FN_Dump)) Then File.Delete(FN_Dump)
        If (File.Exists(FN_Picture)) Then File.Delete(FN_Picture)

        Me.Refresh()

        Call ShowWaitForm(True, "נא להמתין לתוצאות עדכון פרמטרים במסופון FLEX")

        Try
            ' The service timeout is raised to 10000 for this one call and restored right after,
            ' so other calls keep their usual limit.
            OrgTimeOut = gWS.Timeout
            gWS.Timeout = 10000


            ' CardNumber is passed in empty and comes back holding the pad's report text; the
            ' other ByRef values are not used afterwards.
            Dim iRet As Integer = gWS.OBMENO_mFlex_Transmit(
                        TerminalNum, TerminalPassword,
                        FlexPP_TerminalID,
                        CardNumber, TID, CardType, TotalSum, MessageNo,
                        sRet)

            gWS.Timeout = OrgTimeOut
            Call ShowWaitForm(False, "")

            If (iRet = 0) Then
                ' The pad's report, its picture and the day of this transmit (FLEX_isNeed2Transmit reads it at close).
                Using sw As New StreamWriter(FN_Dump, False, System.Text.Encoding.Default)
                    ' Bare LF line breaks are converted to CRLF before writing.
                    sw.WriteLine(CardNumber.Replace(vbLf, vbCrLf))
                End Using
                Using sw As New StreamWriter(FN_LastTransmitDate, False, System.Text.Encoding.Default)
                    sw.WriteLine(Format(Now, "yyyy-MM-dd"))
                End Using
                ' The same report text is rendered into the JPG file.
                SaveText2JPG(CardNumber, FN_Picture)
            Else

                zMsg("עידכון פרמטרים למסופון נכשל" & vbCrLf &
                 sRet, "OK", "", Color.Red, Color.Yellow, True)

            End If

        Catch ex As Exception
            sRet = ex.Message
            ' OrgTimeOut is still 0 if reading the timeout was what failed, so the timeout is
            ' restored only when it was actually captured.
            If (OrgTimeOut <> 0) Then gWS.Timeout = OrgTimeOut
            Call ShowWaitForm(False, "")

            zMsg("עידכון פרמטרים למסופון נכשל" & vbCrLf &
                 sRet, "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End Try


    End Sub

    Private Sub btnSelfPayModule_Click(sender As Object, e As EventArgs) Handles btnSelfPayModule.Click

        FormSelfPay.txtTerminalNum.Text = TerminalNum
        FormSelfPay.txtPassword.Text = TerminalPassword
        FormSelfPay.lblMerchantName.Text = TerminalName

        ' The one chkSelfPaySendVoucherCopies setting drives both voucher options of the self-pay
        ' form.
        FormSelfPay.chk_SendClientVoucherCopy.Checked = chkSelfPaySendVoucherCopies.Checked
        FormSelfPay.chk_MultiNoCustomerVoucher2Merchant.Checked = chkSelfPaySendVoucherCopies.Checked

        Me.Hide()

        FormSelfPay.ShowDialog()

        Me.Show()
    End Sub

    ''' <summary>
    ''' When it is not forced, the RTF is shown only while chkNoWhatsNew is checked. The file is
    ''' read from the working directory.
    ''' </summary>
    Private Sub ShowWhatsNew(ByVal ForceShow As Boolean)

        Dim RtfFN As String = "WhatsNew.RTF"

        If (ForceShow = False) Then
            If (chkNoWhatsNew.Checked = False) Then
                Exit Sub
            End If
        End If

        If (File.Exists(RtfFN)) Then

            Form_WhatsNew.lbl_Header.Text = "מה חדש ?"
            Form_WhatsNew.rtb_TextBox.LoadFile("WhatsNew.RTF")
            Form_WhatsNew.chk_DontShowAgain.Checked = False
            Beep()
            Form_WhatsNew.ShowDialog()

            ' Ticking "don't show again" deletes the RTF, so every later call, forced or not,
            ' finds no file and shows nothing.
            If (Form_WhatsNew.chk_DontShowAgain.Checked) Then File.Delete(RtfFN)

        End If

        Me.Focus() : Me.Refresh()
    End Sub

    Private Sub btn_Bridanex_WhatsNew_Click(sender As Object, e As EventArgs) Handles btn_Bridanex_WhatsNew.Click
        ShowWhatsNew(True)
    End Sub

    ''' <summary>
    ''' Unchecking deletes the stored login file and says so, which removes the login requirement at
    ''' startup.
    ''' </summary>
    Private Sub chkUsernamePassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkUsernamePassword.CheckedChanged
        If (chkUsernamePassword.Checked = True) Then
            btnUsernamePassword.Enabled = True
            pic_LockSys.Visible = True
        Else
            btnUsernamePassword.Enabled = False
            pic_LockSys.Visible = False
            If (File.Exists(UsernamePasswordFN) = True) Then
                File.Delete(UsernamePasswordFN)
                zMsg("נתוני כניסה למערכת נמחקו" & vbCrLf &
                     "המערכת לא תדרוש עוד זיהוי משתמש בכניסה", "OK")
            End If
        End If
    End Sub

    Private Sub LinkLabel_PAX_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_PAX.LinkClicked
        Process.Start("https://download.pinpad-drivers.example/PP_Driver/PAX_USBDriver_V2.00_201709012.rar")
    End Sub

    Private Sub LinkLabel_UIC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_UIC.LinkClicked
        Process.Start("https://download.pinpad-drivers.example/PP_Driver/UIC791.zip")
    End Sub

    Private Sub btnUsernamePassword_Click(sender As Object, e As EventArgs) Handles btnUsernamePassword.Click
        Set_UsernamePassword()
    End Sub

    ''' <summary>
    ''' A failed username/password check shows an error and then ends the application through
    ''' App_KillMe.
    ''' </summary>
    Private Sub pic_LockSys_Click(sender As Object, e As EventArgs) Handles pic_LockSys.Click
        If (Check_UsernamePassword() = False) Then
            zMsg("שם משתמש או סיסמא שגויים" & vbCrLf &
                "המערכת לא תפעל", "OK", "", Color.Red, Color.Yellow, True)
            App_KillMe()
        End If
    End Sub

    Private Sub LinkLabel_VERIFONE_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_VERIFONE.LinkClicked
        Process.Start("https://download.pinpad-drivers.example/PP_Driver/VeriFoneUSBUARTDriver_Vx_1.0.0.52_B5.zip")
    End Sub

    ''' <summary>
    ''' Terminals whose number starts with "0" are sent to the test site, and all others to the live
    ''' site.
    ''' </summary>
    Private Sub btn_AccountIT_Click(sender As Object, e As EventArgs) Handles btn_AccountIT.Click

        Dim aitUrl_Test As String = "http://mytest.accountit.co.il/"
        Dim aitUrl As String = "http://my.accountit.co.il/"
        Dim aitLink As String = ""

        If (TerminalNum.StartsWith("0")) Then
            aitLink = aitUrl_Test
        Else
            aitLink = aitUrl
        End If

        Process.Start(aitLink)

    End Sub

    Private Sub btn_InvoiceReciept_Click(sender As Object, e As EventArgs) Handles btn_InvoiceReciept.Click
        AccountIT_DoInvoice()
    End Sub

    ''' <summary>
    ''' Both radio handlers set the same label: lblHokStructure shows only while the HOK option is
    ''' selected.
    ''' </summary>
    Private Sub radioExecuteLoop_CheckedChanged(sender As Object, e As EventArgs) Handles radioExecuteLoop.CheckedChanged
        lblHokStructure.Visible = Not radioExecuteLoop.Checked
    End Sub

    Private Sub radioExecuteHOK_CheckedChanged(sender As Object, e As EventArgs) Handles radioExecuteHOK.CheckedChanged
        lblHokStructure.Visible = radioExecuteHOK.Checked
    End Sub

    ''' <summary>
    ''' Each click toggles whether the terminal password is shown in lbl_tPassword; lblDemoWarning
    ''' below does the same.
    ''' </summary>
    Private Sub lblDebuggerMode_Click(sender As Object, e As EventArgs) Handles lblDebuggerMode.Click
        If (lbl_tPassword.Text = "") Then
            lbl_tPassword.Text = TerminalPassword
        Else
            lbl_tPassword.Text = ""
        End If
    End Sub

    Private Sub lblDemoWarning_Click(sender As Object, e As EventArgs) Handles lblDemoWarning.Click
        If (lbl_tPassword.Text = "") Then
            lbl_tPassword.Text = TerminalPassword
        Else
            lbl_tPassword.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the invoice form for the transaction in AccountIT_TransID. The steps run in order:
    ''' license check, already-issued check, company number, then transaction data. The helpers show
    ''' their own messages, but a missing value from LoadTransData aborts silently.
    ''' </summary>
    Private Sub AccountIT_DoInvoice()

        Dim CompanyNumber As String = ""
        Dim CCLast4Digits As String = ""
        Dim TotalSum As String = ""
        Dim Currency As String = ""
        Dim UID As String = ""

        If (ChkAccountIT_License() = False) Then Exit Sub
        If (OBMENO_ChkAccountIT_InvoiceIssued(AccountIT_TransID) = True) Then Exit Sub

        CompanyNumber = OBMENO_ChkAccountIT(TerminalNum)

        LoadTransData(TerminalNum, AccountIT_TransID, CCLast4Digits, TotalSum, UID, Currency)

        If (CompanyNumber = "" Or CCLast4Digits = "" Or TotalSum = "" Or UID = "" Or Currency = "") Then
            Exit Sub
        End If

        frmAccountIT.txtCompanyNumber.Text = CompanyNumber
        frmAccountIT.txtCCLast4Digits.Text = CCLast4Digits
        frmAccountIT.txtTerminalNum.Text = TerminalNum
        frmAccountIT.txtPassword.Text = TerminalPassword
        frmAccountIT.txt_TransID.Text = AccountIT_TransID
        frmAccountIT.txt_UID.Text = UID
        frmAccountIT.txtCurrency.Text = Currency
        frmAccountIT.txtTotalSum.Text = TotalSum

        Me.Hide()

        frmAccountIT.ShowDialog()

        Me.Show()

    End Sub

    ''' <summary>
    ''' Loads the last four card digits, the sum, ExtraInfo (as UID) and the currency for one
    ''' transaction. When no row comes back, the ByRef outputs are left as the caller passed them.
    ''' </summary>
    Private Sub LoadTransData(ByVal tNum As String, tID As String,
                               ByRef PAN As String,
                               ByRef TransSum As String,
                               ByRef UID As String,
                               ByRef Currency As String)

        Dim sTable As String = ""
        Dim iRet As Integer = -1
        Dim dsDataset As DataSet
        Dim MaxRecords As Integer = -1
        Dim sErrMessage As String = ""

        Dim tSum As Double = 0 'Temp variable

        sTable = "select * " &
                        "from transactions " &
                        "where TerminalNum='" & Replace(tNum, "'", "''") & "' and " &
                        "TransID='" & Replace(tID, "'", "''") & "'"
        iRet = gWS._ZG_ODQ("<service-user>", "<service-password>", "{" & sTable & "}", dsDataset, MaxRecords, sRet)

        sErrMessage = ""
        ' AndAlso ensures that Rows is touched only after the query succeeded and reported
        ' records.
        If (iRet = 0 AndAlso MaxRecords > 0 AndAlso dsDataset.Tables("Table").Rows.Count > 0) Then
            PAN = dsDataset.Tables("Table").Rows(0).Item("CardNum").ToString.Trim
            TransSum = dsDataset.Tables("Table").Rows(0).Item("TransSUM").ToString.Trim
            UID = dsDataset.Tables("Table").Rows(0).Item("ExtraInfo").ToString.Trim
            Currency = dsDataset.Tables("Table").Rows(0).Item("CurrencyType").ToString.Trim

            ' Keeps the last four characters; for a 16-digit number, Mid(PAN, 13, 4) returns
            ' digits 13 to 16.
            If (PAN.Length > 4) Then PAN = Mid(PAN, PAN.Length - 3, 4)
            ' Both the shekel word and the ₪ sign are normalised to the same short currency text.
            If (Currency = "שקל" Or
                Currency = "₪") Then Currency = "שח"

            ' Passing through a Double fixes the decimals: "12.5" becomes "12.50" and "1234"
            ' becomes "1234.00". A non-numeric sum throws here.
            tSum = TransSum

            TransSum = Format(tSum, "#####0.00")
        End If
        sErrMessage = ""

    End Sub

    ''' <summary>
    ''' Returns the invoicing customer number stored in the "Trans" column of the terminal's row.
    ''' Terminals starting with "0" get a fixed test number. An empty result is returned after a
    ''' message telling the user no invoicing license was found.
    ''' </summary>
    Private Function OBMENO_ChkAccountIT(ByVal tNum As String) As String

        Dim sTable As String = ""
        Dim iRet As Integer = -1
        Dim dsDataset As DataSet
        Dim MaxRecords As Integer = -1
        Dim sErrMessage As String = ""

        Dim AIT_CustomerNumber As String = ""

        If tNum.StartsWith("0") Then Return ("012345678")

        sTable = "select * " &
                        "from terminals " &
                        "where TerminalNum='" & Replace(tNum, "'", "''") & "'"
        iRet = gWS._ZG_ODQ("<service-user>", "<service-password>", "{" & sTable & "}", dsDataset, MaxRecords, sRet)

        sErrMessage = ""
        If (iRet = 0 And MaxRecords > 0 And dsDataset.Tables("Table").Rows.Count > 0) Then
            AIT_CustomerNumber = dsDataset.Tables("Table").Rows(0).Item("Trans").ToString.Trim
        End If
        If (AIT_CustomerNumber = "") Then zMsg("לא נמצא רישיון הפעלה להפקת חשבוניות" & vbCrLf &
                                                "נא פנה לתמיכה להסדרת רשיון הפעלה מתאים")
        Return (AIT_CustomerNumber)

    End Function

    ''' <summary>
    ''' Looks up a value in fixed-width note text. In each line, characters 1–27 are the value and
    ''' character 27 onward is the label, so both share character 27. For example, a 26-character
    ''' padded "1234.50", a space, then "Total" returns "1234.50" for Element "Total". The first
    ''' matching line wins; no match returns "". Under Option Compare Text, the label comparison
    ''' ignores case.
    ''' </summary>
    Private Function GetNoteElement(ByVal Note As String, ByVal Element As String) As String

        Dim iRet As Integer = 0
        Dim sString As String = ""
        Dim Lines() As String
        Dim F1 As String = ""
        Dim F2 As String = ""

        If (Note = "") Then Return ("")
        If (Element = "") Then Return ("")

        Element = Element.Trim

        ' CRLF is reduced to LF first, so splitting on LF leaves no stray CR at the end of a
        ' label.
        sString = Note.Replace(vbCrLf, vbLf)

        Lines = sString.Split(vbLf)

        sString = ""
        F1 = ""
        F2 = ""

        For Each sLine As String In Lines

            F2 = Mid(sLine, 1, 27)
            F2 = F2.Trim

            F1 = Mid(sLine, 27)
            F1 = F1.Trim

            If (F1 = Element) Then
                sString = F2
                Exit For
            End If

        Next

        Return sString

    End Function

    ''' <summary>
    ''' License 1 allows invoicing and any other value is refused with a message. A server error is
    ''' shown but still returns True, so the invoice flow goes on. Terminals starting with "0"
    ''' always pass.
    ''' </summary>
    Private Function ChkAccountIT_License() As Boolean
        If TerminalNum.StartsWith("0") Then Return (True)

        Dim License As Integer = -1
        Dim sErrorMessage As String = ""

        iRet = gWS.AccountIT_ChkLicense(TerminalNum, TerminalPassword, License, sErrorMessage)

        If (iRet = 0) Then
            If (License = 1) Then
                Return (True)
            Else
                Beep()
                zMsg("למסוף זה אין הרשאה להפקת חשבוניות" & vbCrLf &
                     "נא פנה לתמיכה",
                     "OK")
                Return (False)
            End If
        Else
            Beep()
            zMsg("ארעה שגיאה בפעולה בשרת" & vbCrLf &
                 sErrorMessage,
                 "OK", "", System.Drawing.Color.Red, System.Drawing.Color.Yellow, True)
            Return (True)
        End If
    End Function

    ''' <summary>
    ''' Returns True, which blocks the invoice, when the server reports an invoice already issued or
    ''' when the check itself fails. Terminals starting with "0" are never blocked.
    ''' </summary>
    Private Function OBMENO_ChkAccountIT_InvoiceIssued(ByVal tID As String) As Boolean

        Dim AIT_LicenseResult As Integer = -1
        Dim sErrorMessage As String = ""

        If TerminalNum.StartsWith("0") Then Return (False)

        Dim InvoiceIssued As Integer = -1
        AIT_LicenseResult = gWS.AccountIT_ChkInvoiceIssued(TerminalNum, TerminalPassword, tID, InvoiceIssued, sErrorMessage)
        If (AIT_LicenseResult = 0) Then
            If (InvoiceIssued = "1") Then
                Beep()
                zMsg("לעסקה זו כבר הופקה חשבונית" & vbCrLf &
                     "לא ניתן להפיק כפל חשבוניות",
                     "OK")
                Return (True)
            Else
                Return (False)
            End If
        Else
            Beep()
            zMsg("ארעה שגיאה בפעולה בשרת" & vbCrLf &
                 sErrorMessage,
                 "OK", "", System.Drawing.Color.Red, System.Drawing.Color.Yellow, True)
            Return (True)
        End If


    End Function


End Class
