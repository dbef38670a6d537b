' Downloads a file over HTTP GET and uploads one with HTTP PUT, copying in 1 KB blocks, with an
' optional centered progress window. Both transfers share one module-level form, label and
' progress bar: BuildUI sets them up before the copy loop and HideUI hides them afterwards.
' Application.DoEvents in the loops keeps that window painting during the blocking transfer.
' Exceptions caught during a transfer are stored in __HTTP_ErrorMessage and make the function
' return False, so callers should read the message only after a False result and run one transfer
' at a time.
Option Compare Text

Imports System.IO
Imports System.Net

Module HTTP_Module

    ''' <summary>
    ''' Cleared at the start of each transfer, so it only describes the most recent failed call.
    ''' </summary>
    Public __HTTP_ErrorMessage As String = ""

    ''' <summary>
    ''' The upload loop checks this flag before each block and stops with a False result when it is
    ''' set; each transfer resets it to False first.
    ''' </summary>
    Private bStopTrnsfer As Boolean = False

    Private pFRM As New Form
    Private lLbl As New Label
    Private pBar As New ProgressBar

    ''' <summary>
    ''' The window is hidden rather than disposed, so a later BuildUI call can reuse the same form.
    ''' </summary>
    Private Sub HideUI()

        pFRM.Hide()
        Cursor.Current = Cursors.Default
        Cursor.Hide()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Empty colors fall back to the module defaults. For a 1920x1080 screen the window is 640 wide
    ''' and 75 high, at left 640 and top about 502. The label is 630 wide at left 5. The bar is 590
    ''' wide, at left 25 and top 30 (75-15-30). Maximum is reset to 100 on every call.
    ''' </summary>
    Private Sub BuildUI(ByVal PNL_Color As Color, ByVal BTN_Color As Color, ByVal FormTitle As String)

        If PNL_Color.IsEmpty Then PNL_Color = __Default_Text_Color
        If BTN_Color.IsEmpty Then BTN_Color = __Default_Back_Color

        pFRM.Text = FormTitle
        pFRM.ControlBox = False
        pFRM.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        pFRM.Size = New Size(Screen.PrimaryScreen.Bounds.Width, 75)
        pFRM.BackColor = PNL_Color
        pFRM.Location = New Point(0, 0)
        pFRM.TopMost = True
        pFRM.Width = Screen.PrimaryScreen.Bounds.Width / 3
        pFRM.Top = ((Screen.PrimaryScreen.Bounds.Height / 2) - (pFRM.Height / 2))
        pFRM.Left = ((Screen.PrimaryScreen.Bounds.Width / 2) - (pFRM.Width / 2))

        lLbl.Location = New Point(-1, -1)
        lLbl.Anchor = AnchorStyles.None
        lLbl.Size = New Size(pFRM.Width - 10, 30)
        lLbl.Text = ""
        lLbl.TextAlign = ContentAlignment.TopCenter
        lLbl.Font = New Font("Tahoma", 10, FontStyle.Bold)
        lLbl.Top = 10
        lLbl.Left = pFRM.Width / 2 - lLbl.Width / 2
        lLbl.BackColor = PNL_Color
        lLbl.ForeColor = BTN_Color
        pFRM.Controls.Add(lLbl)
        lLbl.BringToFront()

        pBar.Location = New Point(-1, -1)
        pBar.Size = New Size(pFRM.Width - 20, 15)
        pBar.Top = pFRM.Height - pBar.Height - 30
        pBar.Width = pFRM.Width - 50
        pBar.Left = pFRM.Width / 2 - pBar.Width / 2
        pBar.Minimum = 0
        pBar.Maximum = 100
        pBar.Value = 0
        pFRM.Controls.Add(pBar)
        pBar.BringToFront()

        pFRM.Show()
        ' Centering is repeated after Show, using the size the form has once it is displayed.
        pFRM.Top = ((Screen.PrimaryScreen.Bounds.Height / 2) - (pFRM.Height / 2))
        pFRM.Left = ((Screen.PrimaryScreen.Bounds.Width / 2) - (pFRM.Width / 2))
        Cursor.Current = Cursors.WaitCursor
        Cursor.Show()
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Credentials are attached only when both username and password are non-empty. If the server
    ''' reports a length outside 0..Integer.MaxValue, such as -1 for unknown, the bar keeps the
    ''' maximum of 100 that BuildUI set.
    ''' </summary>
    Public Function HTTP_DownloadFile(ByVal RemoteFilePath As String, ByVal LocalFilePath As String, ByVal Username As String, ByVal Password As String, ByVal ShowUI As Boolean, ByVal Msg As String, ByVal BackGroundColor As Color, ByVal ButtonColor As Color) As Boolean

        Dim response As Net.WebResponse = Nothing
        Dim request As Net.WebRequest
        Dim reader As Stream = Nothing
        Dim writer As Stream = Nothing

        Dim n As Long, size As Long
        Dim bytesBuffer(1023) As Byte
        Dim retval As Boolean = True

        If ShowUI = True Then
            BuildUI(BackGroundColor, ButtonColor, "Download")
            lLbl.Text = Msg
            Application.DoEvents()
        End If

        bStopTrnsfer = False : __HTTP_ErrorMessage = "" 'do download

        Try
            request = Net.HttpWebRequest.Create(RemoteFilePath)
            If Username <> "" And Password <> "" Then request.Credentials = New NetworkCredential(Username, Password)
            response = request.GetResponse()
            size = 0
            If ShowUI = True Then
                If response.ContentLength >= 0 AndAlso response.ContentLength <= Integer.MaxValue Then pBar.Maximum = response.ContentLength
                Application.DoEvents()
            End If

            ' The old file is deleted before the response body is read. A failure during the copy
            ' can therefore leave a partial local file.
            If File.Exists(LocalFilePath) = True Then File.Delete(LocalFilePath)

            reader = response.GetResponseStream
            writer = File.Create(LocalFilePath)

            Do
                n = reader.Read(bytesBuffer, 0, 1024) 'blockbytes
                If n <= 0 Then Exit Do
                writer.Write(bytesBuffer, 0, n)
                ' The counter adds 1024 per block whatever n is. For a 3000-byte file it reaches
                ' 1024, 2048 and then 3072, which is not below Maximum, so the bar stays at 2048.
                size = size + 1024
                If ShowUI = True Then
                    If size < pBar.Maximum Then pBar.Value = size
                    Application.DoEvents()
                End If
            Loop

        Catch WEXP As System.Net.WebException
            __HTTP_ErrorMessage = WEXP.Message
            retval = False
        Catch ex As Exception
            __HTTP_ErrorMessage = ex.Message
            retval = False
        Finally
            ' This runs on success and on failure, closing the streams in reverse order of
            ' opening.
            If writer IsNot Nothing Then writer.Close()
            If reader IsNot Nothing Then reader.Close()
            If response IsNot Nothing Then response.Close()
        End Try


        If ShowUI = True Then HideUI()

        Return retval

    End Function
    ''' <summary>
    ''' The request stream is opened before the local file, and it is closed before the error is
    ''' rethrown when the file cannot be opened. That error, and any from GetRequestStream, reach
    ''' the caller as exceptions rather than as a False result.
    ''' </summary>
    Public Function HTTP_UploadFile(ByVal RemoteFilePath As String, ByVal LocalFilePath As String, ByVal Username As String, ByVal Password As String, ByVal ShowUI As Boolean, ByVal Msg As String, ByVal BackGroundColor As Color, ByVal ButtonColor As Color) As Boolean

        Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create(RemoteFilePath), Net.HttpWebRequest)
        request.Method = "PUT"
        If Username <> "" And Password <> "" Then request.Credentials = New NetworkCredential(Username, Password)
        ' With write buffering on, the request body is held in memory until the request is sent.
        request.AllowWriteStreamBuffering = True
        Dim reader As Stream = request.GetRequestStream()
        Dim writer As FileStream = Nothing
        Try
            writer = New FileStream(LocalFilePath, FileMode.Open, FileAccess.Read)
        Catch
            reader.Close()
            Throw
        End Try
        Dim bytesBuffer(1023) As Byte, bytesRead As Integer
        ' The first block is read before the loop, so the loop condition sees its size. Each pass
        ' writes the current block and then reads the next.
        bytesRead = writer.Read(bytesBuffer, 0, bytesBuffer.Length) 'blockbytes
        Dim retval As Boolean = True
        Dim size As Long = 0
        Dim filesize As Long
        Dim fileNFO As New FileInfo(LocalFilePath)
        filesize = fileNFO.Length

        If ShowUI = True Then
            BuildUI(BackGroundColor, ButtonColor, "Upload")
            lLbl.Text = Msg
            Application.DoEvents()
        End If

        bStopTrnsfer = False : __HTTP_ErrorMessage = ""

        Try
            If ShowUI = True Then
                pBar.Maximum = filesize
                Application.DoEvents()
            End If

            While bytesRead > 0
                If bStopTrnsfer = True Then
                    retval = False
                    Exit While
                End If
                reader.Write(bytesBuffer, 0, bytesRead)
                bytesRead = writer.Read(bytesBuffer, 0, bytesBuffer.Length)
                size = size + 1024
                If ShowUI = True Then
                    If size < pBar.Maximum Then pBar.Value = size
                    Application.DoEvents()
                End If
            End While
            ' The body must be finished before GetResponse sends it and waits for the reply. An
            ' HTTP error status then raises a WebException, which the Catch turns into False.
            writer.Close()
            reader.Close()
            request.GetResponse().Close()
        Catch WEXP As System.Net.WebException
            __HTTP_ErrorMessage = WEXP.Message
            retval = False
        Catch ex As Exception
            __HTTP_ErrorMessage = ex.Message
            retval = False
        End Try
        ' These run on both paths, after the streams may already have been closed inside the Try.
        writer.Dispose()
        reader.Dispose()

        If ShowUI = True Then HideUI()

        Return retval

    End Function

End Module
