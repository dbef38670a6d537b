' Shows a terminal's server name and merchant details, fetched through the web-service object gWS
' using the terminal number, password and ID already held in labels. Load clears the output labels
' and disables the refresh button when any of those labels is empty. The first Activated or Shown
' event then runs LoadFlexInfo once, and the button runs it again. LoadFlexInfo calls the
' server-name query and then the merchant query, each returning 0 on success, and collects their
' error texts into one message box.
Option Compare Text
Public Class FlexInfo
    Dim _Loaded As Boolean = False

    Private Sub FlexInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ClearFields()

        'Disable Refresh Button
        If lbl_TerminalID.Text = "" Or lbl_TerminalNum.Text = "" Or lbl_TerminalPassword.Text = "" Then
            ' LoadFlexInfo exits at once while this button is disabled, so neither the first
            ' display nor a click queries the service.
            Button1.Enabled = False
            lbl_WaitMsg.Text = "לא ניתן לתחקר מסופון FLEX - חסרים פרטים"
            lbl_WaitMsg.Visible = True
        End If

    End Sub

    ' Mono raises no Activated for a shown dialog; Shown is its first display.
    Private Sub FlexInfo_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated, MyBase.Shown
        ' Both Activated and Shown reach here, and the flag lets only the first of them start the
        ' query.
        If _Loaded = True Then Exit Sub

        _Loaded = True

        Call LoadFlexInfo()

    End Sub


    ''' <summary>
    ''' Returns the service reply code. On any nonzero code both names come back empty, and an
    ''' exception gives -1 with its message passed out instead of the service text.
    ''' </summary>
    Private Function FLEX_Get_Merchant_Info(ByRef _FlexMerchantName As String,
                                            ByRef _FlexTerminalNumber As String,
                                            ByRef _FlexReturnMsg As String) As Integer


        _FlexTerminalNumber = ""
        _FlexMerchantName = ""
        _FlexReturnMsg = ""

        Dim sSQL As String = ""
        Dim iReply As Integer = -1


        Dim strReplyMsg As String = ""
        Dim strBrowserKey As String = ""
        Dim strTerminalNumber As String = ""
        Dim strMerchantName As String = ""
        Dim strReceipt As String = ""
        Dim strRefNum As String = ""

        Dim _ReadTimeout As Integer = 0

        Try

            ' The old timeout is saved so the Finally below restores it even if the call throws,
            ' which keeps the 10-second limit to this call.
            _ReadTimeout = gWS.Timeout
            'New 1000 = 1 sec
            gWS.Timeout = 10000
            Try
                iReply = gWS.OBMENO_mFlex_GetMerchantInfo(lbl_TerminalNum.Text, lbl_TerminalPassword.Text, lbl_TerminalID.Text, strTerminalNumber, strMerchantName, strReceipt, strRefNum, strBrowserKey, strReplyMsg)
            Finally
                gWS.Timeout = _ReadTimeout
            End Try

            If iReply = 0 Then
                _FlexTerminalNumber = strTerminalNumber
                _FlexMerchantName = strMerchantName
            Else
                _FlexTerminalNumber = ""
                _FlexMerchantName = ""
            End If

        Catch ex As Exception
            _FlexTerminalNumber = ""
            _FlexMerchantName = ""
            strReplyMsg = ex.Message
            iReply = -1
        End Try

        'Pass out of function
        _FlexReturnMsg = strReplyMsg


        Return iReply
    End Function

    ''' <summary>
    ''' Follows the same contract as the merchant query but leaves the timeout unchanged. The server
    ''' name arrives in the merchant-name output argument and is passed out only on reply 0.
    ''' </summary>
    Private Function FLEX_Get_Server_Name(ByRef _FlexServerName As String,
                                          ByRef _FlexReturnMsg As String) As Integer


        _FlexServerName = ""
        _FlexReturnMsg = ""

        Dim sSQL As String = ""
        Dim iReply As Integer = -1


        Dim strReplyMsg As String = ""
        Dim strBrowserKey As String = ""  'BrowserKey
        Dim strMerchantName As String = ""  'MerchantName
        Dim strReceipt As String = ""  'Receipt
        Dim strRefNum As String = ""  'RefNum

        Try

            iReply = gWS.OBMENO_mFlex_GetServerName(lbl_TerminalNum.Text, lbl_TerminalPassword.Text, lbl_TerminalID.Text, strMerchantName, strReceipt, strRefNum, strBrowserKey, strReplyMsg)

            If iReply = 0 Then
                _FlexServerName = strMerchantName
            End If

        Catch ex As Exception
            strReplyMsg = ex.Message
            iReply = -1
        End Try

        'Pass out of function
        _FlexReturnMsg = strReplyMsg


        Return iReply

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call LoadFlexInfo()
    End Sub

    Private Sub LoadFlexInfo()
        If Button1.Enabled = False Then Exit Sub

        Dim sMsg As String = ""
        Dim sErrMsg As String = ""
        Dim iReply As Integer = -1

        Dim BinSelected As Boolean = False

        Dim sServerName As String = ""
        Dim sMerchantName As String = ""
        Dim sMerchantNum As String = ""

        Dim sStartTime As DateTime = Now
        Dim sEndTime As DateTime = Now
        Dim sRunTime As TimeSpan

        ' The form is disabled and repainted before the blocking service calls, so the wait label
        ' shows and no input is taken meanwhile.
        Me.Enabled = False
        lbl_WaitMsg.Visible = True
        Me.Refresh()

        ClearFields()

        '------------------------ FLEX - Get Startup Info -------------------------------------------------------
        iReply = FLEX_Get_Server_Name(sServerName, sMsg)
        ' A failed server query does not stop the merchant query, and both messages end up on
        ' separate lines.
        If iReply = 0 Then lbl_Server.Text = sServerName Else sErrMsg = sMsg
        iReply = FLEX_Get_Merchant_Info(sMerchantName, sMerchantNum, sMsg)
        If iReply = 0 Then
            lbl_SHVA_TerminalName.Text = sMerchantName
            lbl_SHVA_TerminalNum.Text = sMerchantNum
        Else
            sErrMsg = If(sErrMsg = "", sMsg, sErrMsg & vbCrLf & sMsg)
        End If

        sEndTime = Now

        'Time.Subtract method returns an Interval object.
        sRunTime = sEndTime.Subtract(sStartTime)
        ' Hours are whole hours, while minutes and seconds wrap at 60, so 75.5 seconds shows as
        ' 00:01:15.
        sMsg = String.Format("Load Time : {0:00}:{1:00}:{2:00}", CInt(Int(sRunTime.TotalHours)),
              CInt(Int(sRunTime.TotalMinutes)) Mod 60,
              CInt(Int(sRunTime.TotalSeconds)) Mod 60)

        lbl_Time.Text = sMsg
        lbl_WaitMsg.Visible = False

        Me.Enabled = True

        If sErrMsg <> "" Then MsgBox(sErrMsg)
    End Sub

    Private Sub ClearFields()
        lbl_Server.Text = ""
        lbl_SHVA_TerminalName.Text = ""
        lbl_SHVA_TerminalNum.Text = ""

        lbl_Time.Text = "0:0:0"

        ' Repaints at once so the cleared labels show before the caller blocks on the service.
        Me.Refresh()
    End Sub
End Class
