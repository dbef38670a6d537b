Imports System.IO

Module UPD_Module
    ''' <summary>
    ''' Server folder for live updates, built from the UpdateServerURL setting and the executable's
    ''' base name. ApplicationUpdate sets it, and Check4Update sets it again the same way.
    ''' </summary>
    Private UpdPath As String = ""
    ''' <summary>
    ''' Full URL of the update zip. Only ApplicationUpdate sets it, and DownloadUpdate reads it, so
    ''' DownloadUpdate depends on ApplicationUpdate having run first.
    ''' </summary>
    Private DownloadZipFileName As String = ""
    ''' <summary>
    ''' Relative file name, so the downloaded server manifest lands in the current directory.
    ''' Check4Update deletes it on every path out of the version check.
    ''' </summary>
    Private AppUpdManifest As String = "_UpdManifest.TMP"
    ''' <summary>
    ''' The local manifest is also a bare file name, so Get_AppVersion is handed a path relative to
    ''' the current directory rather than to the executable's folder.
    ''' </summary>
    Private AppExeManifest As String = Path.GetFileName(Application.ExecutablePath) & ".manifest"
    Private _SysName As String = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
    Private _ExeName As String = Path.GetFileName(Application.ExecutablePath)
    Private _ZipName As String = _SysName & ".zip"
    Private UpdaterExeFN As String = "Updater.exe"
    ''' <summary>
    ''' Check4Update deletes this file on entry and rewrites it only when a newer version is found.
    ''' After a check, the file exists only if the server holds a newer version, and it then holds
    ''' that version string.
    ''' </summary>
    Public pNewVersionInfoFN As String = AppPath & "\_NewVersionInfo.txt"
    ' The update server's address is the setting UpdateServerURL (GarbeRio.exe.config).
    Private UpdaterDownloadFN As String = My.Settings.UpdateServerURL & "Updater/Updater.exe"

    ''' <summary>
    ''' Runs the whole update in order: check the version, confirm, download, confirm again, then
    ''' hand off to the updater program. Every Exit Sub before the Process.Start leaves the running
    ''' application untouched.
    ''' </summary>
    Public Sub ApplicationUpdate(ForceUPD As Boolean, QuietMode As Boolean)
        Dim msg As String = ""
        Dim Res As Boolean = False
        UpdPath = My.Settings.UpdateServerURL & _SysName & "_LiveUPD"
        DownloadZipFileName = UpdPath & "/" & _SysName & ".zip"

        ' QuietMode is passed to Check4Update as True whatever the caller asked for, so
        ' version-check errors never show a message here. They only make Res False.
        Res = Check4Update(ForceUPD, True)
        If Res Then
            If Not QuietMode Then
                msg = "נמצא עדכון מערכת זמין להורדה" & vbCrLf &
                      "המערכת תוריד ותתקין את העידכון כעת באופן אוטומטי"
                ' zMsg returning 1 means the first button was chosen and the update continues. Any
                ' other result exits.
                If zMsg(msg, "בסדר בצע", "ביטול", Color.Yellow, Color.Maroon, True) = 1 Then
                Else
                    Exit Sub
                End If
            End If
        Else
            If Not QuietMode Then
                msg = "לא נמצא עידכון זמין" & vbCrLf &
                      "המערכת שברשותך מעודכנת לגירסה העדכנית"
                zMsg(msg, "בסדר", "", Color.Maroon, Color.Yellow, True)
            End If
            ' With no update found, the method always stops here, whether or not a message was
            ' shown.
            Exit Sub
        End If

        '--- Download Update Files
        Res = DownloadUpdate(QuietMode)
        ' DownloadUpdate has already shown its own error message unless quiet, so the method just
        ' stops.
        If Not Res Then Exit Sub

        If Not QuietMode Then
            msg = "שים לב" & vbCrLf &
                  "עידכון מערכת יבוצע כעת" & vbCrLf &
                  "התוכנה תיסגר כעת ומערכת העידכון תופעל" & vbCrLf &
                      "נא המתן בסבלנות"
            If zMsg(msg, "בסדר בצע", "ביטול", Color.Yellow, Color.Maroon, True) = 2 Then Exit Sub
        End If

        msg = ""
        ' The updater receives a fixed leading name and then three quoted arguments. For an
        ' executable App.exe in C:\X, these are "App.exe" "C:\X\App.zip" "C:\X". Quoting keeps
        ' folders with spaces as single arguments.
        msg = "GarbeRio" & " " & Chr(34) & _ExeName & Chr(34) & " " & Chr(34) & AppPath & "\" & _ZipName & Chr(34) & " " & Chr(34) & AppPath & Chr(34)

        ' UpdaterExeFN and the zip were saved by DownloadUpdate under relative names in the
        ' current directory. The path passed for the zip, however, uses AppPath, so the two agree
        ' only when the current directory is AppPath.
        System.Diagnostics.Process.Start(UpdaterExeFN, msg)
        App_KillMe()
        msg = ""
    End Sub

    ''' <summary>
    ''' Returns True only when the server manifest's version is strictly greater than the local
    ''' manifest's. Whatever the outcome, Chk4Update.txt limits automatic checks to one per seven
    ''' days, and ForceUPD bypasses that limit.
    ''' </summary>
    Public Function Check4Update(ForceUPD As Boolean, Optional QuietMode As Boolean = False) As Boolean
        Dim wvi As String = ""
        Dim lvi As String = ""
        Dim exeFN As String = ""
        Dim manifestFN As String = ""
        Dim Res As Boolean = False
        Dim fileName As String = ""
        Dim AppName As String = ""
        Dim fStr As String = ""

        ' Deleting the stored check date makes the throttle below treat this as a first check, so
        ' the version check always runs.
        If ForceUPD Then
            If File.Exists(AppPath & "\Chk4Update.txt") Then
                File.Delete(AppPath & "\Chk4Update.txt")
            End If
        End If

        If File.Exists(pNewVersionInfoFN) Then File.Delete(pNewVersionInfoFN)
#Region "Check if it is time to check for update"
        Try
            Dim chkDate As Date = Today
            Dim nextCheckDate As Date = Today
            Dim addDays As Integer = 0

            ' With no stored date, addDays stays 0 and nextCheckDate equals Today, so the check
            ' proceeds.
            If File.Exists(AppPath & "\Chk4Update.txt") Then
                Using sr As New StreamReader(AppPath & "\Chk4Update.txt", System.Text.Encoding.Default, True)
                    fStr = sr.ReadLine()
                    sr.Close()
                End Using
                ' A first line that CDate cannot parse throws. The Catch then deletes the file, so
                ' the next call checks again.
                chkDate = CDate(fStr)
                addDays = 7
            End If

            ' If the stored date is day D, the next check is allowed from D+7 onward. A call on
            ' D+5 returns False without contacting the server.
            nextCheckDate = chkDate.AddDays(addDays)
            If Today < nextCheckDate Then
                Return False
            Else
                ' The date is recorded before the version is fetched, so a failed download still
                ' postpones the next unforced check by seven days.
                Using MyStr As New StreamWriter(AppPath & "\Chk4Update.txt", False, System.Text.Encoding.Default)
                    fStr = Today.ToString
                    MyStr.WriteLine(fStr)
                    MyStr.Close()
                End Using
            End If
        Catch ex As Exception
            ' Removing the date file on any error ensures the next call is not throttled by a bad
            ' or unreadable entry.
            If File.Exists(pNewVersionInfoFN) Then File.Delete(pNewVersionInfoFN)
            If File.Exists(AppPath & "\Chk4Update.txt") Then File.Delete(AppPath & "\Chk4Update.txt")
            fStr = ex.Message
            Return False
        End Try
#End Region

#Region "Check if we have a new version"
        Try
            exeFN = Path.GetFileName(Application.ExecutablePath)
            AppName = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
            manifestFN = exeFN & ".manifest"

            fileName = Path.GetFileName(Application.ExecutablePath)
            ' Clears a leftover file with the ___ prefix, the same prefix UpdateApplication uses
            ' for its download target.
            If File.Exists("___" & fileName) Then File.Delete("___" & fileName)
            If File.Exists(AppUpdManifest) Then File.Delete(AppUpdManifest)

            fStr = My.Settings.UpdateServerURL & AppName & "_LiveUPD"
            UpdPath = fStr

            fStr = UpdPath & "/" & manifestFN
            ' Fetches the server's copy of the executable's manifest. A failed download returns
            ' False silently, leaving the rewritten date file in place.
            Res = DownloadFile(fStr, AppUpdManifest, Nothing, Nothing)
            If Not Res Then Return False

            lvi = Get_AppVersion(AppUpdManifest)
            wvi = Get_AppVersion(AppExeManifest)

            ' Despite the names, lv is the local version and wv is the server version, because lvi
            ' came from the downloaded manifest. Version throws on malformed text, which the Catch
            ' turns into False.
            Dim lv As New Version(wvi)
            Dim wv As New Version(lvi)

            If Not wv > lv Then
                If File.Exists(AppUpdManifest) Then File.Delete(AppUpdManifest)
                Return False
            End If

            If File.Exists(AppUpdManifest) Then File.Delete(AppUpdManifest)
            Using MyStr As New StreamWriter(pNewVersionInfoFN, False, System.Text.Encoding.Default)
                MyStr.WriteLine(wv.ToString)
                MyStr.Close()
            End Using
            Return True
        Catch ex As Exception
            If File.Exists(pNewVersionInfoFN) Then File.Delete(pNewVersionInfoFN)
            If File.Exists(AppUpdManifest) Then File.Delete(AppUpdManifest)
            If Not QuietMode Then DisplayMSG("", "שגיאה בבדיקת קיום עידכון" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
#End Region
    End Function

    ''' <summary>
    ''' Downloads the updater program and then the update zip, with a waiting window shown on the UI
    ''' thread. It returns True only if both downloads succeed. The zip URL comes from
    ''' DownloadZipFileName, set by ApplicationUpdate.
    ''' </summary>
    Private Function DownloadUpdate(QuietMode As Boolean) As Boolean
        Dim Res As Boolean = False
        Dim msg As String = ""
        Dim DispForm As Form = Nothing
        Try
#Region "Add Download Message Screen"
            DispForm = New Form
            DispForm.TopMost = True
            DispForm.Size = New Size(500, 250)
            DispForm.StartPosition = FormStartPosition.CenterScreen
            DispForm.FormBorderStyle = FormBorderStyle.FixedDialog
            DispForm.Text = ""
            DispForm.RightToLeft = RightToLeft.Yes
            DispForm.RightToLeftLayout = True
            DispForm.BackColor = Color.Yellow
            DispForm.ControlBox = False
            DispForm.KeyPreview = True
            '
            ' -- Add opening Message
            '
            Dim Label1 As New Label
            Dim loadingFont As System.Drawing.FontStyle
            Label1.Location = New Point(25, 25)
            Label1.Name = "Label1"
            Label1.Size = New System.Drawing.Size(450, 125)
            Label1.TextAlign = ContentAlignment.TopCenter
            loadingFont = FontStyle.Regular
            loadingFont = loadingFont Or FontStyle.Bold
            Dim mFont As System.Drawing.Font = New Font("Arial", 25, loadingFont)
            Label1.ForeColor = Color.Black
            Label1.Font = mFont
            Label1.Text = vbCrLf & vbCrLf & "מוריד עידכון, נא להמתין..."
            Label1.Show()
            DispForm.Controls.Add(Label1)
            DispForm.FormBorderStyle = FormBorderStyle.FixedToolWindow

            DispForm.ShowIcon = False
            DispForm.ShowInTaskbar = False
            DispForm.TopMost = True
            ' Show, Refresh and DoEvents make the window paint before the downloads block the UI
            ' thread.
            DispForm.Show()
            DispForm.Refresh()
            Application.DoEvents()
#End Region

            ' Deleting first means a failed download cannot leave an older updater behind to be
            ' launched.
            If File.Exists(UpdaterExeFN) Then File.Delete(UpdaterExeFN)
            ' The updater is fetched before the zip, so failing here skips the larger download
            ' entirely.
            Res = DownloadFile(UpdaterDownloadFN, UpdaterExeFN, Nothing, Nothing)
            If Not Res Then
                DispForm.Close()
                If Not QuietMode Then
                    msg = "שגיאה בהורדת תכנית פריסת העידכון" & vbCrLf &
                      "לא ניתן לבצע עידכון"
                    zMsg(msg, "בסדר", "", Color.Maroon, Color.Yellow, True)
                End If
                Return False
            End If

            If File.Exists(_ZipName) Then File.Delete(_ZipName)
            Res = DownloadFile(DownloadZipFileName, _ZipName, Nothing, Nothing)

            ' The window is closed whether the zip download succeeded or not, and Res is returned
            ' as is.
            DispForm.Close()

            If Not Res Then
                If Not QuietMode Then
                    msg = "שגיאה בהורדת עידכון"
                    zMsg(msg, "בסדר", "", Color.Maroon, Color.Yellow, True)
                End If
            End If
        Catch ex As Exception
            Res = False
            ' The check guards against an exception thrown before the form existed or after it was
            ' already closed.
            If DispForm IsNot Nothing AndAlso Not DispForm.IsDisposed Then DispForm.Close()
            If Not QuietMode Then
                msg = "שגיאה בהורדת עידכון" & vbCrLf &
                      ex.Message
                zMsg(msg, "בסדר", "", Color.Maroon, Color.Yellow, True)
            End If
        End Try
        Return Res
    End Function

    ''' <summary>
    ''' Separate path from ApplicationUpdate. It downloads a full setup executable from the
    ''' ProductName_Setup server folder, then copies AppUpdater.EXE into a UPD subfolder and starts
    ''' it there with the quoted product name. It has no exception handling, so a failing copy or
    ''' Shell call propagates to the caller.
    ''' </summary>
    Public Sub UpdateApplication(ForceUPD As Boolean)
        Dim msg As String = ""
        Dim Res As Boolean = False
        Dim setupPath As String = ""
        Dim zipFileName As String = ""
        Dim downloadPath As String = ""
        Dim exeFileName As String = ""
        Dim updaterFile As String = ""
        Dim updaterArgs As String = ""
        Dim UpdateInstallPath As String = ""

        setupPath = My.Settings.UpdateServerURL & Application.ProductName & "_Setup"
        zipFileName = Application.ProductName & "_setup.EXE"
        downloadPath = setupPath & "/" & zipFileName
        UpdateInstallPath = Application.StartupPath & "\UPD"
        ' The setup file is saved under a relative ___ name in the current directory, and any
        ' older copy is deleted first.
        exeFileName = "___" & Application.ProductName & ".EXE"
        updaterFile = "AppUpdater.EXE"
        updaterArgs = updaterFile & " " & Chr(34) & Application.ProductName & Chr(34)

        msg = ""
        If File.Exists(exeFileName) Then File.Delete(exeFileName)

#Region "Add Download Message Screen"
        Dim DispForm As New Form
        DispForm.TopMost = False
        DispForm.Size = New Size(500, 250)
        DispForm.StartPosition = FormStartPosition.CenterScreen
        DispForm.FormBorderStyle = FormBorderStyle.FixedDialog
        DispForm.Text = ""
        DispForm.RightToLeft = RightToLeft.Yes
        DispForm.RightToLeftLayout = True
        DispForm.BackColor = Color.Yellow
        DispForm.ControlBox = False
        DispForm.KeyPreview = True
        '
        ' -- Add opening Message
        '
        Dim Label1 As New Label
        Dim loadingFont As System.Drawing.FontStyle
        Label1.Location = New Point(25, 25)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(450, 125)
        Label1.TextAlign = ContentAlignment.TopCenter
        loadingFont = FontStyle.Regular
        loadingFont = loadingFont Or FontStyle.Bold
        Dim mFont As System.Drawing.Font = New Font("Arial", 25, loadingFont)
        Label1.ForeColor = Color.Black
        Label1.Font = mFont
        Label1.Text = vbCrLf & vbCrLf & "מוריד עידכון, נא להמתין..."
        Label1.Show()
        DispForm.Controls.Add(Label1)
        DispForm.FormBorderStyle = FormBorderStyle.FixedToolWindow

        DispForm.ShowIcon = False
        DispForm.ShowInTaskbar = False
        DispForm.TopMost = True
        DispForm.Show()
        DispForm.Refresh()
        Application.DoEvents()
#End Region


        ' The download runs on the UI thread while the window is shown, and the window is closed
        ' right after, whatever the result.
        Res = DownloadFile(downloadPath, exeFileName, Nothing, Nothing)
        DispForm.Close()

        msg = ""
        If Res = False Then
            zMsg("הורדת עידכון נכשלה" & vbCrLf & "נסה שוב מאוחר יותר", "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        Else
            zMsg("הורדת העידכון בוצעה בהצלחה" & vbCrLf & "לאחר האישור העידכון יבוצע אוטומטית", "OK", "", Nothing, Nothing, True)
            msg = ""
            If Not Directory.Exists(UpdateInstallPath) Then Directory.CreateDirectory(UpdateInstallPath)
            ' AppUpdater.EXE must already exist in the current directory, or File.Copy throws.
            ' Overwrite is True, so an older copy in UPD is replaced.
            File.Copy(updaterFile, UpdateInstallPath & "\" & updaterFile, True)
            ' The updater runs from the UPD folder rather than the application folder.
            Shell(UpdateInstallPath & "\" & updaterArgs, AppWinStyle.NormalNoFocus)

            msg = ""
        End If
    End Sub

End Module
