Option Compare Text

Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs when disposing the designer
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all three ByRef outputs first, so callers see empty strings on every exit path. When
    ''' the pin pad checkbox is off or FLEX_Checks_TimeOut is 0, it returns 0 without calling the
    ''' service. Any other outcome is either the service's return code or -1 for an exception, and
    ''' _FlexReturnMsg carries the service or exception message.
    ''' </summary>
    Private Function FLEX_Get_Merchant_Info(ByRef _FlexMerchantName As String, ByRef _FlexTerminalNumber As String, ByRef _FlexReturnMsg As String) As Integer
        _FlexTerminalNumber = ""
        _FlexMerchantName = ""
        _FlexReturnMsg = ""

        'Protection
        If chkFlexPinPad.Checked = False Then Return 0
        If FLEX_Checks_TimeOut = 0 Then Return 0

        Dim LocalMsg As String = ""
        Dim iRetCode As Integer = -1

        Dim WS_Error_Message As String = ""
        Dim WasTimeOut As Integer = 0

        Dim RetTerminalID As String = ""
        Dim RetMerchantName As String = ""
        Dim RetAddress As String = ""
        Dim RetMerchantPhone As String = ""
        Dim Ret_BranchSHVA_ID As String = ""

        Try
            'Load to Global Variables all kinds of Title information Of RashutPro
            LoadFlexPP_INI()

            'WS Reset Timeout
            WasTimeOut = gWS.Timeout
            ' Swaps the shared gWS timeout for the shorter FLEX check timeout for this one call.
            ' It is put back right after the call and again in Catch, so other service calls keep
            ' their usual timeout.
            gWS.Timeout = FLEX_Checks_TimeOut
            ' The service fills the Ret* variables through ByRef arguments. Only the terminal ID
            ' and merchant name are passed back to the caller; the address, phone and branch
            ' values are dropped.
            iRetCode = gWS.OBMENO_mFlex_GetMerchantInfo(ZG_Module.TerminalNum, ZG_Module.TerminalPassword, ZG_Module.FlexPP_TerminalID, RetTerminalID, RetMerchantName, RetAddress, RetMerchantPhone, Ret_BranchSHVA_ID, WS_Error_Message)

            'WS Return Timeout to it's previous Value
            gWS.Timeout = WasTimeOut


            ' Any nonzero code counts as a failure, and both outputs are then forced back to
            ' empty.
            If iRetCode = 0 Then
                _FlexTerminalNumber = RetTerminalID
                _FlexMerchantName = RetMerchantName
            Else
                _FlexTerminalNumber = ""
                _FlexMerchantName = ""

            End If

        Catch ex As Exception
            ' WasTimeOut is still 0 if the exception came before the timeout was saved, for
            ' example inside LoadFlexPP_INI, so the timeout is restored only after it was actually
            ' read.
            If WasTimeOut <> 0 Then gWS.Timeout = WasTimeOut
            _FlexTerminalNumber = ""
            _FlexMerchantName = ""
            WS_Error_Message = ex.Message

            ' Exceptions are turned into the same -1 failure code, and the exception text becomes
            ' the returned message.
            iRetCode = -1
        End Try
        _FlexReturnMsg = WS_Error_Message
        Return iRetCode

    End Function

    Private Sub btn_Bridanex_Click(sender As Object, e As EventArgs) Handles btn_Bridanex.Click
        Dim TheName As String = ""
        Dim FLEX_MerchantName As String = ""
        Dim FLEX_TerminalNumber As String = ""
        Dim FLEX_ConnectionIssue As String = ""
        Dim FLEX_TerminalNumber_Check As Boolean = False
        Dim WS_Error_Msg As String = ""


        ' Runs the merchant lookup and then the server-name check, which may disable the pin pad
        ' option if the server does not match.
        FLEX_TerminalNumber_Check = (FLEX_Get_Merchant_Info(FLEX_MerchantName, FLEX_TerminalNumber, WS_Error_Msg) <> 0)


        CheckFLEX_ServerName()
        WS_Error_Msg = ""
    End Sub

    Private Sub btn_Zeev_Click(sender As Object, e As EventArgs) Handles btn_Zeev.Click
        _zeev()
    End Sub

    ''' <summary>
    ''' Shows (with msg) or closes the wait message window, FormWaitMsg.
    ''' </summary>
    Private Sub ShowWaitForm(ByVal Show As Boolean, ByVal msg As String)
        ' Sets the text after Show and forces a Refresh, so the message is painted before the
        ' caller blocks on a synchronous web service call.
        If Show Then
            FormWaitMsg.Show()
            FormWaitMsg.lblMSG.Text = msg
            FormWaitMsg.Refresh()
        Else
            FormWaitMsg.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks that the pin pad reports the same terminal number as ZG_Module.TerminalNum. It
    ''' enables the EMV pin pad option on a match and falls back to regular EMV otherwise. It is
    ''' skipped when the terminal list holds exactly one item or when the check timeout is 0.
    ''' </summary>
    Private Sub CheckFLEX_MatchingData()
        'Protection
        If cmbTerminalsList.Items.Count = 1 Then Exit Sub
        If FLEX_Checks_TimeOut = 0 Then Exit Sub


        If chkFlexPinPad.Checked = True Then
            Dim LocalMsg As String = ""
            Dim FLEX_MerchantName As String = ""
            Dim FLEX_TerminalNumber As String = ""
            Dim FLEX_ConnectionIssue As String = ""
            Dim MerchantData As Integer = 0
            Dim WS_Error_Msg As String = ""

            ShowWaitForm(True, "בדיקת התאמת מסוף למסופון FLEX")

            MerchantData = FLEX_Get_Merchant_Info(FLEX_MerchantName, FLEX_TerminalNumber, WS_Error_Msg)

            ' A successful call still counts as a failure if the terminal numbers differ. For
            ' example, TerminalNum "1001" against a returned "1002" sets MerchantData to -1. A
            ' failed call leaves the returned number empty, so it also mismatches unless
            ' TerminalNum is empty.
            If ZG_Module.TerminalNum <> FLEX_TerminalNumber Then MerchantData = -1
            If MerchantData = 0 Then
                RadioEMV_PinPad.Enabled = True
                CheckDefaultCNP()
            Else
                Beep()
                zMsg("נתוני מסופון לא תואמים למסוף זה" & vbNewLine & "לא ניתן לבצע עסקאות באמצעות המסופון", "OK", "", Color.Red, Color.Yellow, True)
                RadioEMV_PinPad.Enabled = False
                ' Selecting the regular EMV radio moves the user off the pin pad option that was
                ' just disabled.
                RadioEMV_Regular.Checked = True
            End If
        End If

        ' This sits outside the If, so the wait form is closed even when the pin pad check never
        ' ran.
        ShowWaitForm(False, "")
        iRet = 0
    End Sub
    ''' <summary>
    ''' Follows the same pattern as FLEX_Get_Merchant_Info, with the same early returns, timeout
    ''' swap and -1 on exception. Only the server name is passed out; the port, user name and
    ''' password are dropped.
    ''' </summary>
    Private Function FLEX_Get_Server_Name(ByRef _FlexServerName As String, ByRef _FlexReturnMsg As String) As Integer
        _FlexServerName = ""
        _FlexReturnMsg = ""

        'Protection
        If chkFlexPinPad.Checked = False Then Return 0
        If FLEX_Checks_TimeOut = 0 Then Return 0

        Dim LocalMsg As String = ""
        Dim iRetCode As Integer = -1

        Dim WS_Error_Message As String = ""
        Dim WS_ServerName As String = ""
        Dim WS_Port As String = ""
        Dim WS_UserName As String = ""
        Dim WS_Password As String = ""
        Dim WasTimeOut As Integer = 0

        Try
            'Load to Global Variables all kinds of Title information Of RashutPro
            LoadFlexPP_INI()

            'WS Reset Timeout
            WasTimeOut = gWS.Timeout
            gWS.Timeout = FLEX_Checks_TimeOut
            iRetCode = gWS.OBMENO_mFlex_GetServerName(ZG_Module.TerminalNum, ZG_Module.TerminalPassword, ZG_Module.FlexPP_TerminalID, WS_ServerName, WS_Port, WS_UserName, WS_Password, WS_Error_Message)

            'WS Return Timeout to it's previous Value
            gWS.Timeout = WasTimeOut


            ' On failure _FlexServerName stays at the empty string set at the top.
            If iRetCode = 0 Then _FlexServerName = WS_ServerName

        Catch ex As Exception
            If WasTimeOut <> 0 Then gWS.Timeout = WasTimeOut
            WS_Error_Message = ex.Message

            iRetCode = -1
        End Try
        _FlexReturnMsg = WS_Error_Message
        Return iRetCode

    End Function

    ''' <summary>
    ''' Checks whether the pin pad is configured for the expected server. It runs only when the
    ''' check timeout is nonzero, FLEX_ChkServer is set and the pin pad checkbox is ticked.
    ''' </summary>
    Private Sub CheckFLEX_ServerName()
        'Protection
        If FLEX_Checks_TimeOut = 0 Then Exit Sub
        If FLEX_ChkServer = False Then Exit Sub

        If chkFlexPinPad.Checked = True Then
            Dim FLEX_ServerName As String = ""
            Dim ServerName As Integer = 0
            Dim WS_Error_Msg As String = ""

            ShowWaitForm(True, "בדיקת התאמת נתוני שרת FLEX")

            ServerName = FLEX_Get_Server_Name(FLEX_ServerName, WS_Error_Msg)
            ' A call that succeeded still fails if the returned name is empty or differs from the
            ' fixed expected name. ToUpper on both sides makes the comparison case-insensitive.
            If FLEX_ServerName = "" Or FLEX_ServerName.ToUpper <> "Telnera".ToUpper Then ServerName = -1


            ' On failure it also unchecks and disables chkFlexPinPad, which the merchant check
            ' does not do. Later FLEX checks then return early because the checkbox is off.
            If ServerName <> 0 Then
                Beep()
                zMsg("נתוני שרת במסופון לא תואמים לנדרש" & vbNewLine & "לא ניתן לבצע עסקאות באמצעות המסופון", "OK", "", Color.Red, Color.Yellow, True)
                RadioEMV_PinPad.Enabled = False
                RadioEMV_Regular.Checked = True
                chkFlexPinPad.Checked = False
                chkFlexPinPad.Enabled = False
            End If
        End If
        ShowWaitForm(False, "")
    End Sub

    ''' <summary>
    ''' Fills the FlexInfo dialog with the configured terminal values. The server and SHVA fields
    ''' show "?" because no service call is made here.
    ''' </summary>
    Private Sub btn_FlexInquiry_Click(sender As Object, e As EventArgs) Handles btn_FlexInquiry.Click
        FlexInfo.lbl_TerminalID.Text = FlexPP_TerminalID

        FlexInfo.lbl_TerminalNum.Text = TerminalNum
        FlexInfo.lbl_TerminalPassword.Text = TerminalPassword

        FlexInfo.lbl_Server.Text = "?"
        FlexInfo.lbl_SHVA_TerminalNum.Text = "?"
        FlexInfo.lbl_SHVA_TerminalName.Text = "?"

        FlexInfo.ShowDialog()
        FlexInfo.Close()
    End Sub


    ''' <summary>
    ''' Runs only if a QA.QA file exists in AppPath. Its first line replaces the live service URL
    ''' and both stored URLs, and the QA label and FormQAQA window show which URL is in use.
    ''' </summary>
    Private Sub SetWorkingURL()
        If System.IO.File.Exists(AppPath & "\QA.QA") Then
            Dim FileText As String = ""
            Using MySR As New StreamReader(AppPath & "\QA.QA", System.Text.Encoding.Default, True)
                FileText = MySR.ReadLine
                MySR.Close()
            End Using

            gWS.Url = FileText
            PCI_WS_URL = FileText
            Dev_WS_URL = FileText

            lblQA.Visible = True
            FormQAQA.lblURL.Text = gWS.Url
            FormQAQA.Show()
        End If
    End Sub

    ''' <summary>
    ''' Returns quietly if the list file is missing. Otherwise it fills the login form from lines of
    ''' the form "TerminalInfo = terminal, password, name" and "ManagerInfo = user, password". It
    ''' then shows the form modally and removes the admin tabs unless the manager user was entered.
    ''' </summary>
    Private Sub Check_UserLogin()
        Dim fName As String = ""
        Dim fContent As String = ""
        Dim i As Integer = 0
        Dim fLines() As String
        Dim f_SubLines() As String
        Dim iRet As Boolean = False

        fName = Work_Folder & "\$_GarbeRio_wList.txt"
        If Not File.Exists(fName) Then
            Exit Sub
        End If

        'Load and Define List and variables
        fContent = ""
        ' The Takziv panel is shown and cleared only when the list file exists.
        Pnl_Takziv.Visible = True
        lbl_TakzivName.Text = ""
        txt_TakzivNum.Text = ""


        Using MySR As New StreamReader(fName, True)
            fContent = MySR.ReadToEnd
            MySR.Close()
        End Using

        'Remove all Carriage Returns
        fContent = fContent.Replace(vbNewLine, vbLf)
        fLines = fContent.Split(vbLf)
        fContent = ""

        'Clear Form Fields
        Form_UserLogin.cmb_Terminals.Items.Clear()
        Form_UserLogin.cmb_Passwords.Items.Clear()
        Form_UserLogin.cmb_Names.Items.Clear()
        Form_UserLogin.lbl_ManagetUser.Text = ""
        Form_UserLogin.lblManagerPassword.Text = ""

        'Loop All Lines
        For i = 0 To fLines.Length - 1
            If fLines(i) <> "" Then
                If fLines(i).Contains("TerminalInfo") Then
                    fLines(i) = fLines(i).Replace("TerminalInfo = ", "").Trim
                    ' Each TerminalInfo line needs at least three comma-separated fields, or the
                    ' index access throws. For example, "TerminalInfo = 1001, pw, Shop" adds 1001,
                    ' pw and Shop to the three lists and "Shop ■ 1001" to the pick list.
                    f_SubLines = fLines(i).Split(",")
                    Form_UserLogin.cmb_Terminals.Items.Add(f_SubLines(0).Trim)
                    Form_UserLogin.cmb_Passwords.Items.Add(f_SubLines(1).Trim)
                    Form_UserLogin.cmb_Names.Items.Add(f_SubLines(2).Trim)
                    Form_UserLogin.cmb_PickList.Items.Add(f_SubLines(2).Trim & " ■ " & f_SubLines(0).Trim)
                End If

                ' When several ManagerInfo lines exist, the last one wins because each one
                ' overwrites the labels.
                If fLines(i).Contains("ManagerInfo") Then
                    fLines(i) = fLines(i).Replace("ManagerInfo = ", "").Trim
                    f_SubLines = fLines(i).Split(",")
                    Form_UserLogin.lbl_ManagetUser.Text = f_SubLines(0).Trim
                    Form_UserLogin.lblManagerPassword.Text = f_SubLines(1).Trim
                End If
            End If
        Next

        ' Only the pick list is sorted. The terminal, password and name lists keep file order, so
        ' their indexes stay aligned with each other.
        Form_UserLogin.cmb_PickList.Sorted = True

        Form_UserLogin.cmb_Terminals.SelectedIndex = -1
        Form_UserLogin.cmb_Passwords.SelectedIndex = -1
        Form_UserLogin.cmb_Names.SelectedIndex = -1
        Form_UserLogin.cmb_PickList.SelectedIndex = -1
        Form_UserLogin.lbl_Msg.Text = ""
        Form_UserLogin.txt_TerminalNumber.Text = ""
        Form_UserLogin.txt_TerminalPassword.Text = ""
        Form_UserLogin.TopMost = True
        Form_UserLogin.ShowDialog()

        Form_ShowHide_Animated(Form_UserLogin, True, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)

        ' Option Compare Text makes this comparison case-insensitive. Any other entry, including
        ' an empty manager user matched against empty input, goes the other way only when the
        ' texts differ.
        If (Form_UserLogin.txt_TerminalNumber.Text = Form_UserLogin.lbl_ManagetUser.Text) Then
            zMsg("שים לב" & vbCrLf & "הנך נכנס כמנהל למערכת", "OK", "", Nothing, Nothing, True)
        Else
            'Close pages to Client
            TabControl1.Controls.Remove(TabControl1.TabPages("Settings"))
            TabControl1.Controls.Remove(TabControl1.TabPages("Extended"))
            TabControl1.Controls.Remove(TabControl1.TabPages("Service"))

        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed account number in the fixed clients file. The columns are account, name,
    ''' encrypted PAN, expiry key, encrypted CVV2 and ID. On a match it fills the EMV card fields;
    ''' otherwise it shows a message and clears the input.
    ''' </summary>
    Private Sub btn_TakzivOK_Click(sender As Object, e As EventArgs) Handles btn_TakzivOK.Click
        Dim c_FileName As String = ""
        Dim c_FileText As String = ""
        Dim c_iLine As Integer = 0
        Dim c_iCells As Integer = 0

        Dim c_Lines() As String
        Dim c_Cells() As String

        Dim f_Pan As String = ""
        Dim f_Name As String = ""
        Dim f_Month As String = ""
        Dim f_Year As String = ""
        Dim f_Cvv2 As String = ""
        Dim f_Key As String = ""
        Dim f_ID As String = ""

        Dim f_FoundRow As Boolean = False

        'Protection
        If txt_TakzivNum.Text = "" Then
            Beep()
            Exit Sub
        End If

        'Check if Valid File
        c_FileName = Work_Folder & "\GarbeRio_Fixed_Clients.CSV.DAT"
        If Not File.Exists(c_FileName) Then Exit Sub

        'LoadText
        Using MySR As New StreamReader(c_FileName, System.Text.Encoding.Default, True)
            c_FileText = MySR.ReadToEnd
            MySR.Close()
        End Using

        c_FileText = c_FileText.Replace(vbNewLine, vbLf)
        c_Lines = c_FileText.Split(vbLf)

        For c_iLine = 0 To c_Lines.Length - 1
            ' Every row is split without checking its field count. The match below reads up to
            ' index 5, so a matching row must have at least six fields.
            c_Cells = c_Lines(c_iLine).Split(",")

            ' The first matching row is used, because the loop exits right after filling the
            ' fields.
            If c_Cells(0).Trim = txt_TakzivNum.Text.Trim Then
                'Sort Cells
                f_Name = c_Cells(1)
                f_Pan = AES_Decrypt(c_Cells(2), TELNERA_FakePassword)
                f_Cvv2 = AES_Decrypt(c_Cells(4), TELNERA_FakePassword)

                f_Key = c_Cells(3)
                f_ID = c_Cells(5)
                ' The expiry key is read as MMYY. For example, "1234" gives month "12" and year
                ' "2034", which are then looked up in the two combo boxes.
                f_Month = Mid(f_Key, 1, 2)
                f_Year = "20" & Mid(f_Key, 3, 2)

                lbl_TakzivName.Text = f_Name
                txtEMV_PAN.Text = f_Pan
                txtEMV_CVV2.Text = f_Cvv2
                txtEMV_ID.Text = f_ID

                'cmbEMV_ExpiryMonth
                For c_iCells = 0 To cmbEMV_ExpiryMonth.Items.Count - 1
                    ' If no item matches, the combo keeps its previous selection.
                    If cmbEMV_ExpiryMonth.Items(c_iCells) = f_Month Then
                        cmbEMV_ExpiryMonth.SelectedIndex = c_iCells
                        Exit For
                    End If
                Next

                'cmbEMV_ExpiryYear
                For c_iCells = 0 To cmbEMV_ExpiryYear.Items.Count - 1
                    If cmbEMV_ExpiryYear.Items(c_iCells) = f_Year Then
                        cmbEMV_ExpiryYear.SelectedIndex = c_iCells
                        Exit For
                    End If
                Next

                ' The PAN box is masked after it is filled, so the decrypted number is not shown
                ' in plain text.
                txtEMV_PAN.PasswordChar = "*"c
                txtEMV_TransSum.Focus()
                f_FoundRow = True

                Exit For
            End If
        Next

        'Account Number not Found
        If f_FoundRow = False Then
            zMsg("מספר חשבון זה לא נמצא", "OK", "", Color.Red, Color.Yellow, True)
            txt_TakzivNum.Text = ""
            txt_TakzivNum.Focus()
        End If

        c_FileText = ""
    End Sub

    ''' <summary>
    ''' Copies the current remark into the dialog and writes back whatever text the dialog holds
    ''' after it closes, however it was closed.
    ''' </summary>
    Private Sub btn_Addendum_Click(sender As Object, e As EventArgs) Handles btn_Addendum.Click
        Dim f_PrivateRemark As String = ""
        Dim i As Integer = 0

        Form_PrivateRemark.txt_PrivateRemark.Text = lbl_PrivateRemark.Text
        Form_PrivateRemark.ShowDialog()
        f_PrivateRemark = Form_PrivateRemark.txt_PrivateRemark.Text

        lbl_PrivateRemark.Text = f_PrivateRemark

        i = 0

    End Sub

    Private Sub btnEMV_ChangeDirection_Click(sender As Object, e As EventArgs) Handles btnEMV_ChangeDirection.Click
        ' Toggles the reading direction of the private reference box between right-to-left and
        ' left-to-right, then returns focus to it.
        If txtEMV_PrivRef.RightToLeft = Windows.Forms.RightToLeft.Yes Then
            'Set Left to Right
            txtEMV_PrivRef.RightToLeft = Windows.Forms.RightToLeft.No
        Else
            'Set Right to Left
            txtEMV_PrivRef.RightToLeft = Windows.Forms.RightToLeft.Yes
        End If

        txtEMV_PrivRef.Focus()
    End Sub

    Private Sub txtEMV_PAN_LostFocus(sender As Object, e As EventArgs) Handles txtEMV_PAN.LostFocus
        'Use the PAN to get CardName
        Get_CardName_by_PAN()

    End Sub
    ''' <summary>
    ''' Calls the card-name service only for the PAN lengths listed. The label always gets
    ''' Ret_CardName, so any other length, such as a 10-digit entry, clears it to an empty string.
    ''' The service's return code is not checked.
    ''' </summary>
    Private Sub Get_CardName_by_PAN()
        Dim LocalMsg As String = ""
        Dim RetCode As Integer = -1
        Dim Ret_CardName As String = ""

        Dim PAN As String = ""
        Dim PAN_Len As Integer = 0

        PAN = txtEMV_PAN.Text.Trim
        PAN_Len = PAN.Length

        Select Case PAN_Len
            Case 8, 9, 11, 13, 14, 15, 16
                gWS.OBMENO_EMV_GetCardNameByPAN(TerminalNum, TerminalPassword, PAN, Ret_CardName)
        End Select

        lbl_CardName.Text = Ret_CardName
    End Sub

End Class
