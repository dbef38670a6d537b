Imports System.Reflection
Imports System.Threading
Imports GarbeRio

''' <summary>Start and system on the shared running program; what ends the program runs in a child process.</summary>
Public Class SystemTests
    ''' <summary>
    ''' Program.Main gives each test instance the one running window. Tests that change it undo
    ''' their changes in Finally blocks so that later tests start from the EMV tab and default
    ''' settings.
    ''' </summary>
    Private ReadOnly f As Form1 = Program.Main()

    Private Function Page(name As String) As TabPage
        ' Returns Nothing when no page has that name, which the login test relies on to prove that
        ' pages were removed.
        Return f.TabControl1.TabPages(name)
    End Function

    ''' <summary>Runs a on the UI thread, its zMsg boxes answered with ans; returns their texts.</summary>
    Private Function Says(a As Action, Optional ans As DialogResult = DialogResult.OK) As String
        ' Clears the collected messages so that the return value holds only the boxes this action
        ' shows.
        SyncLock UI.Messages
            UI.Messages.Clear()
        End SyncLock
        UI.Answer = ans
        Try
            UI.Run(a)
        Finally
            ' Resets the answer to OK even when the action throws, so later tests are not left
            ' answering Cancel.
            UI.Answer = DialogResult.OK
        End Try
        Return UI.LastMessages()
    End Function

    Private Function Ini() As String
        ' The settings file lives under HOME, so each child process, started with its own HOME,
        ' has its own settings.
        Return Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio", "GarbeRio-EMV.ini")
    End Function

    <Fact>
    Public Sub Licence_DownloadRefusedKeepsDemoAndKeyFileHoldsThisMachine()
        Dim lic As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lic.txt")
        ' Calls the private click handler directly; refused downloads must leave no Lic.txt and
        ' keep the single demo terminal.
        Dim said As String = Says(Sub() Program.CallPrivate(f, "btnGetLicense_Click", Nothing, EventArgs.Empty))
        Assert.Contains("הורדת רישיון נכשלה", said)
        Assert.False(File.Exists(lic))
        UI.Run(Sub()
                   Assert.Equal(1, f.cmbTerminalsList.Items.Count)
                   Assert.StartsWith("0", ZG_Module.TerminalNum)
                   ' The key file written at the first start holds this machine's id, not in plain text.
                   Dim uuid As String = ZG_Module.MachineUUID.Replace("-", "")
                   Assert.Contains(uuid, f.txtMachineID.Text)
                   ' The machine id without dashes is shown on the form but must not appear as
                   ' plain text in the key file.
                   Assert.DoesNotContain(uuid, File.ReadAllText("GarbeRio_EMV.dat"))
               End Sub)
        ' Declining the reset keeps the key file.
        said = Says(Sub()
                        ' The reset button sits on the Settings tab, so that tab is selected first
                        ' and EMV is selected again afterwards in the same UI step.
                        f.TabControl1.SelectedTab = Page("Settings")
                        f.btnResetLicense.PerformClick()
                        f.TabControl1.SelectedTab = Page("EMV")
                    End Sub, DialogResult.Cancel)
        Assert.Contains("האם להמשיך בביצוע?", said)
        Assert.True(File.Exists("GarbeRio_EMV.dat"))
    End Sub

    <Fact>
    Public Sub Licence_KeyFileOfAnotherMachineIsDeletedAtStart()
        Dim dir As String = Children.TempDir()
        ' Any text that was not written for this machine serves as a foreign key file inside a
        ' fresh HOME and working folder.
        File.WriteAllText(Path.Combine(dir, "GarbeRio_EMV.dat"), "not a key of this machine")
        Dim p As Process = Children.StartExe(dir)
        Try
            ' Waits up to 60 seconds for the started program to delete the file, then 2 more
            ' seconds to be sure that it did not go on to write LastTerminal.txt.
            Assert.True(Children.Until(Function() Not File.Exists(Path.Combine(dir, "GarbeRio_EMV.dat")), 60), "key file kept")
            Thread.Sleep(2000)
            Assert.False(File.Exists(Path.Combine(dir, "My GarbeRio", "LastTerminal.txt")), "start went on")
        Finally
            ' Kills the child only while it is still running, so the temporary process never
            ' outlives the test.
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Licence_ResetDeletesKeyFileAndEndsProgram()
        Dim r As Children.Result = Children.RunTest("ResetLicense")
        ' Reached proves the child got as far as the reset. A missing xunit summary line proves
        ' that the process ended before the runner could print one.
        Assert.True(r.Reached, r.Output)
        Assert.DoesNotContain("Finished:", r.Output)
        Assert.False(File.Exists(Path.Combine(r.Dir, "GarbeRio_EMV.dat")))
    End Sub

    <Fact>
    Public Sub Settings_SaveWritesIniReloadReadsItBackAndBadValueIsReported()
        ' Keeps the current settings file, or Nothing when there is none, so the Finally block can
        ' restore it or delete it.
        Dim before As String = If(File.Exists(Ini()), File.ReadAllText(Ini()), Nothing)
        Try
            UI.Run(Sub()
                       f.TabControl1.SelectedTab = Page("Settings")
                       f.txtMerchantName.Text = "Test Shop"
                       f.chkCVV2.Checked = False
                       f.chkKiosk.Checked = True
                       f.btnSave.PerformClick()
                   End Sub)
            Dim text As String = File.ReadAllText(Ini())
            Assert.Contains("MerchantName=Test Shop", text)
            Assert.Contains("CVV2=False", text)
            UI.Run(Sub()
                       f.txtMerchantName.Text = "changed"
                       f.chkCVV2.Checked = True
                       f.chkKiosk.Checked = False
                       ' Reload must bring back the saved values over the changed ones, including
                       ' the kiosk flag that the asserts on the written text do not check.
                       f.btnReLoad.PerformClick()
                       Assert.Equal("Test Shop", f.txtMerchantName.Text)
                       Assert.False(f.chkCVV2.Checked)
                       Assert.True(f.chkKiosk.Checked)
                   End Sub)
            ' A value that is not a boolean must make reload report a failure.
            File.WriteAllText(Ini(), text.Replace("CVV2=False", "CVV2=maybe"))
            Assert.Contains("טעינת ההגדרות נכשלה", Says(Sub() f.btnReLoad.PerformClick()))
        Finally
            If before Is Nothing Then File.Delete(Ini()) Else File.WriteAllText(Ini(), before)
            UI.Run(Sub()
                       f.txtMerchantName.Text = ""
                       f.chkCVV2.Checked = True
                       f.chkKiosk.Checked = False
                       f.TabControl1.SelectedTab = Page("EMV")
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Settings_PrintersTerminalLockAndSettingsLock()
        ' Loading with printers turned on must raise no printer error.
        Dim said As String = Says(Sub()
                                      f.TabControl1.SelectedTab = Page("Settings")
                                      f.chkUsePrinters.Checked = True
                                      f.btnLoadPrinters.PerformClick()
                                  End Sub)
        Assert.DoesNotContain("תקלה בטעינת נתוני מדפסת", said)
        UI.Run(Sub()
                   ' Both lists hold exactly the installed printers, and turning printers off
                   ' empties them again.
                   Assert.Equal(Drawing.Printing.PrinterSettings.InstalledPrinters.Count, f.cmbReportPrinters.Items.Count)
                   Assert.Equal(f.cmbReportPrinters.Items.Count, f.cmbSlipPrinters.Items.Count)
                   f.chkUsePrinters.Checked = False
                   Assert.Equal(0, f.cmbReportPrinters.Items.Count)
                   ' Terminal choice lock.
                   f.chkLockTerminals.Checked = False
                   Assert.True(f.cmbTerminalsList.Enabled)
                   f.chkLockTerminals.Checked = True
                   Assert.False(f.cmbTerminalsList.Enabled)
                   ' Settings lock: a wrong password releases nothing and closes the password box again.
                   f.chkReleaseSettingsLock.Checked = True
                   Assert.True(f.txtSettingsPassword.Enabled)
                   f.txtSettingsPassword.Text = "wrong"
                   f.btnReleaseSettingsLock.PerformClick()
                   Assert.False(f.txtSettingsPassword.Enabled)
                   Assert.False(f.btnReleaseSettingsLock.Enabled)
                   Assert.True(f.SettingsPanel.Enabled)
                   f.TabControl1.SelectedTab = Page("EMV")
               End Sub)
    End Sub

    <Fact>
    Public Sub UsernamePassword_SetLockAndCheckAtStart()
        Dim fn As String = ZG_Module.UsernamePasswordFN
        Dim before As String = If(File.Exists(Ini()), File.ReadAllText(Ini()), Nothing)
        Dim child As String = Children.TempDir()
        ' Asked for before any is set: the program says so and goes on.
        Dim said As String = Says(Sub()
                                      f.TabControl1.SelectedTab = Page("Settings")
                                      f.chkUsernamePassword.Checked = True
                                      Assert.True(f.pic_LockSys.Visible)
                                      Program.CallPrivate(f, "pic_LockSys_Click", Nothing, EventArgs.Empty)
                                  End Sub)
        Assert.Contains("אך נתונים אלה לא הוגדרו", said)
        Try
            UI.Run(Sub()
                       ' Saving puts the username-password option into the settings file that is
                       ' copied for the child run below.
                       f.btnSave.PerformClick()
                       f.TabControl1.SelectedTab = Page("Service")
                   End Sub)
            ' Later is used because the button opens a modal dialog that UI.Run would wait on;
            ' Answer then fills in and confirms that dialog.
            Children.Later(f, Sub() f.btnUsernamePassword.PerformClick())
            Children.Answer("kupa", "Pw1")
            ' The credentials file holds two lines, and the password does not appear in them as
            ' plain text.
            Dim lines() As String = File.ReadAllLines(fn)
            Assert.Equal(2, lines.Length)
            Assert.DoesNotContain("Pw1", String.Join("", lines))
            ' The lock asks for them again; the user name is matched whatever its case.
            Children.Later(f, Sub() Program.CallPrivate(f, "pic_LockSys_Click", Nothing, EventArgs.Empty))
            ' The lock hides the main window until the right answer is given, and shows it again
            ' after.
            Assert.True(UI.WaitFor(Function() Not f.Visible, 10))
            Children.Answer("KUPA", "Pw1")
            Assert.True(UI.WaitFor(Function() f.Visible, 10))
            ' The next start with these settings asks at start; a wrong password ends the program.
            Directory.CreateDirectory(Path.Combine(child, "My GarbeRio"))
            File.Copy(Ini(), Path.Combine(child, "My GarbeRio", "GarbeRio-EMV.ini"))
            File.Copy(fn, Path.Combine(child, "My GarbeRio", Path.GetFileName(fn)))
        Finally
            ' Runs in Finally so the credentials are removed even when an earlier assert fails;
            ' the deletion message and file are checked only after cleanup.
            said = Says(Sub()
                            f.chkUsernamePassword.Checked = False
                            f.TabControl1.SelectedTab = Page("EMV")
                        End Sub)
            If before Is Nothing Then File.Delete(Ini()) Else File.WriteAllText(Ini(), before)
        End Try
        Assert.Contains("נתוני כניסה למערכת נמחקו", said)
        Assert.False(File.Exists(fn))
        ' The child answers with a lowercase password, so the password, unlike the user name, must
        ' match case.
        Dim r As Children.Result = Children.RunTest("WrongPasswordAtStart", child)
        Assert.True(r.Reached, r.Output)
        Assert.DoesNotContain("Finished:", r.Output)
    End Sub

    <Fact>
    Public Sub UserList_LoginRefusesWrongPasswordThenShowsTerminalTabsOnly()
        Dim list As String = Path.Combine(Module1.Work_Folder, "$_GarbeRio_wList.txt")
        ' One terminal line with its password and name, and one manager line, written into the
        ' work folder where the login reads the user list.
        File.WriteAllText(list, "TerminalInfo = 0882549013, 1111, Cashier One" & vbCrLf & "ManagerInfo = admin, 9999" & vbCrLf)
        ' A snapshot of every page taken before login removes some of them, so the Finally block
        ' can put them back.
        Dim pages As List(Of TabPage) = UI.Run(Function() f.TabControl1.TabPages.Cast(Of TabPage).ToList())
        Try
            Children.Later(f, Sub() Program.CallPrivate(f, "Check_UserLogin"))
            Dim lf As Form_UserLogin = Children.Open(Of Form_UserLogin)()
            Dim said As String = Says(Sub()
                                          lf.txt_TerminalNumber.Text = "0882549013"
                                          lf.txt_TerminalPassword.Text = "1234"
                                          lf.btn_OK.PerformClick()
                                      End Sub)
            Assert.Contains("סיסמא לא נכונה או לא נמצא מסוף מתאים", said)
            UI.Run(Sub()
                       Assert.Equal("4", lf.lbl_Counter.Text)
                       lf.txt_TerminalNumber.Text = "0882549013"
                       lf.txt_TerminalPassword.Text = "1111"
                       lf.btn_OK.PerformClick()
                   End Sub)
            ' A correct terminal login closes the login window and leaves four tabs, with Settings
            ' and Service gone.
            Assert.True(UI.WaitFor(Function() Not lf.Visible AndAlso f.TabControl1.TabPages.Count = 4, 10))
            UI.Run(Sub()
                       Assert.Null(Page("Settings"))
                       Assert.Null(Page("Service"))
                       Assert.Equal("EMV", f.TabControl1.SelectedTab.Name)
                       Assert.False(f.chkLockTerminals.Enabled)
                   End Sub)
        Finally
            File.Delete(list)
            UI.Run(Sub()
                       ' Reinserts the missing pages at their old indexes in ascending order, so
                       ' each index is valid when it is used. For example, with pages 0 to 5 and
                       ' pages 2 and 3 removed, page 2 goes in at 2 and then page 3 at 3.
                       For i As Integer = 0 To pages.Count - 1
                           If Not f.TabControl1.TabPages.Contains(pages(i)) Then f.TabControl1.TabPages.Insert(i, pages(i))
                       Next
                       f.TabControl1.SelectedTab = Page("EMV")
                       f.chkLockTerminals.Enabled = True
                       f.Pnl_Takziv.Visible = False
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheck_ReadsServerManifestFromSetting()
        Dim server As String = Children.TempDir()
        Dim exe As String = Path.GetFileName(Application.ExecutablePath)
        ' The update check looks in a folder named after the running exe without its extension
        ' plus _LiveUPD, under the server URL.
        Dim upd As String = Path.Combine(server, Path.GetFileNameWithoutExtension(exe) & "_LiveUPD")
        Directory.CreateDirectory(upd)
        Dim mine As String = File.ReadAllText("GarbeRio.exe.manifest")
        ' Places the program's manifest beside the running exe's name in the working folder, as
        ' the current version that the check compares against; it is deleted in Finally.
        File.WriteAllText(exe & ".manifest", mine)
        Dim s As Global.GarbeRio.My.MySettings = Global.GarbeRio.My.MySettings.Default
        Dim url As Object = s("UpdateServerURL")
        Try
            ' A file URI of the temporary folder with a trailing slash, so that names appended to
            ' it land inside the folder.
            s("UpdateServerURL") = New Uri(server).AbsoluteUri & "/"
            File.WriteAllText(Path.Combine(upd, exe & ".manifest"), mine)
            Assert.Contains("לא נמצא עידכון חדש", Says(Sub() Program.CallPrivate(f, "btnChkUpd_Click", Nothing, EventArgs.Empty)))
            ' A newer version is offered; installing it stops where the setup download fails (no setup here).
            File.WriteAllText(Path.Combine(upd, exe & ".manifest"), mine.Replace("version=""1.0.0.0""", "version=""1.0.0.1"""))
            Assert.Contains("הורדת עידכון נכשלה", Says(Sub() Program.CallPrivate(f, "btnChkUpd_Click", Nothing, EventArgs.Empty)))
            ' The offered version is written to the new-version file before the download fails.
            Assert.Equal("1.0.0.1", File.ReadAllText(UPD_Module.pNewVersionInfoFN).Trim())
            Dim said As String = Says(Sub()
                                          f.TabControl1.SelectedTab = Page("Service")
                                          f.btnTestUnZip.PerformClick()
                                      End Sub)
            Assert.Contains("פעולה זו מיועדת למקרים מיוחדים", said)
            Assert.Contains("הורדת עידכון נכשלה", said)
        Finally
            ' Puts the original server URL back, since the settings object is shared by the whole
            ' run.
            s("UpdateServerURL") = url
            File.Delete(exe & ".manifest")
            UI.Run(Sub() f.TabControl1.SelectedTab = Page("EMV"))
        End Try
    End Sub

    <Fact>
    Public Sub Registration_ChecksEmailThenGatewayKeepsIt()
        Dim before As String = If(File.Exists(Ini()), File.ReadAllText(Ini()), Nothing)
        Try
            Dim said As String = Says(Sub()
                                          f.TabControl1.SelectedTab = Page("Settings")
                                          f.txtMerchantName.Text = "Reg Shop"
                                          f.txtMyMail.Text = "reg@"
                                          f.txtMyPhone.Text = "031234567"
                                          f.btnSendRegistration.PerformClick()
                                      End Sub)
            Assert.Contains("דואר אלקטרוני לא תקין", said)
            said = Says(Sub()
                            f.txtMyMail.Text = "reg@example.com"
                            f.btnSendRegistration.PerformClick()
                        End Sub)
            Assert.Contains("שליחת נתוני רישום בוצעה בהצלחה", said)
            Dim ds As New DataSet
            Dim n As Long = 0
            Dim err As String = ""
            ' Asks the gateway directly. A return of 0 and exactly one matching row show that the
            ' refused address sent nothing and that the accepted one was stored once.
            Assert.Equal(0, Module1.gWS._ZG_ODQ("", "", "{select ClientNote, ClientEmail from sent_notes where ClientNote like '%reg@%'}", ds, n, err))
            Assert.Equal(1L, n)
            Dim row As DataRow = ds.Tables("Table").Rows(0)
            Assert.Contains("Reg Shop", row("ClientNote").ToString())
            Assert.Contains("reg@example.com", row("ClientNote").ToString())
        Finally
            If before Is Nothing Then File.Delete(Ini()) Else File.WriteAllText(Ini(), before)
            UI.Run(Sub()
                       f.txtMerchantName.Text = ""
                       f.txtMyMail.Text = ""
                       f.txtMyPhone.Text = ""
                       f.TabControl1.SelectedTab = Page("EMV")
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub WhatsNew_ShownFromAboutAndAtFirstActivationUntilTurnedOff()
        ' The program reads WhatsNew.RTF from its working folder (README: src/WhatsNew.RTF beside the exe).
        File.WriteAllText("WhatsNew.RTF", "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0 Version notes\par}")
        Try
            UI.Run(Sub() f.TabControl1.SelectedTab = Page("About"))
            Children.Later(f, Sub() f.btn_Bridanex_WhatsNew.PerformClick())
            Dim w As Form_WhatsNew = Children.Open(Of Form_WhatsNew)()
            UI.Run(Sub()
                       Assert.Equal("מה חדש ?", w.lbl_Header.Text)
                       Assert.Equal("Version notes", w.rtb_TextBox.Text.Trim())
                       w.btn_Close.PerformClick()
                   End Sub)
            ' Hidden is not enough: Mono refuses a second ShowDialog until the first one's loop has returned.
            Assert.True(UI.WaitFor(Function() Not w.Visible AndAlso Not w.Modal, 10))
            ' Closing without ticking the box keeps the file.
            Assert.True(File.Exists("WhatsNew.RTF"))
            ' The first activation shows it too; "don't show again" removes the file.
            ' The flag is cleared in the same UI step as the activation, so a real Activated event in between cannot use it up.
            UI.Run(Sub() f.chkNoWhatsNew.Checked = True)
            ' Clearing SystemActivated makes the activation handler act as on the first
            ' activation, which opens the dialog modally; that is why it is queued with Later.
            Children.Later(f, Sub()
                                  ZG_Module.SystemActivated = False
                                  Program.CallPrivate(f, "Form1_Activated", Nothing, EventArgs.Empty)
                              End Sub)
            w = Children.Open(Of Form_WhatsNew)()
            UI.Run(Sub()
                       w.chk_DontShowAgain.Checked = True
                       w.btn_Close.PerformClick()
                   End Sub)
            Assert.True(UI.WaitFor(Function() Not File.Exists("WhatsNew.RTF"), 10))
            UI.Run(Sub() f.btn_Bridanex_WhatsNew.PerformClick())
            ' With the file gone, the About button must not show the dialog at all.
            Assert.False(UI.Run(Function() Application.OpenForms.OfType(Of Form_WhatsNew).Any(Function(x) x.Visible)))
        Finally
            File.Delete("WhatsNew.RTF")
            UI.Run(Sub() f.TabControl1.SelectedTab = Page("EMV"))
        End Try
    End Sub

    <Fact>
    Public Sub Close_AsksAndStaysOnNo()
        ' Answering Cancel to the close question must leave the window open and undisposed.
        Dim said As String = Says(Sub() f.Close(), DialogResult.Cancel)
        Assert.Contains("סגירה ויציאה מהמערכת", said)
        UI.Run(Sub()
                   Assert.False(f.IsDisposed)
                   Assert.True(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Close_OnYesClosesMainAndOtherWindows()
        Dim r As Children.Result = Children.RunTest("CloseOnYes")
        Assert.True(r.Reached, r.Output)
        ' The runner's summary shows one test and no failures, so this child ended normally after
        ' closing everything.
        Assert.Contains("Failed: 0", r.Output)
        Assert.Contains("Total: 1,", r.Output)
    End Sub

    <Fact>
    Public Sub QAMode_ShowsServiceUrlFromQaFile()
        ' The first line of QA.QA is the service URL that QA mode must use.
        Dim url As String = File.ReadAllLines(Path.Combine(ZG_Module.AppPath, "QA.QA"))(0)
        ' The start's own QA step again: another job may have closed the window the start opened.
        Program.CallPrivate(f, "SetWorkingURL")
        UI.Run(Sub()
                   Assert.Equal(url, Module1.gWS.Url)
                   Assert.True(f.lblQA.Visible)
                   Dim q As FormQAQA = Global.GarbeRio.My.MyProject.Forms.FormQAQA
                   Assert.Equal(url, q.lblURL.Text)
                   q.btnClose.PerformClick()
                   Assert.False(q.Visible)
               End Sub)
    End Sub
End Class

''' <summary>Runs only in a child test run (Children.RunTest): it ends the program.</summary>
Public Class ChildFactAttribute
    Inherits FactAttribute
    Public Sub New()
        ' Start sets GARBERIO_CHILD only for child test runs, so in an ordinary run these tests
        ' are skipped and never end the shared program.
        If Environment.GetEnvironmentVariable("GARBERIO_CHILD") Is Nothing Then Skip = "runs in a child process"
    End Sub
End Class

''' <summary>The child runs: each starts the program in its own process (own HOME and working folder).</summary>
Public Class SystemChildRuns
    ''' <summary>Marks that the child reached the action that should end it.</summary>
    Private Shared Sub Reached()
        ' Written into the current folder, which the constructor made the child's HOME; RunTest
        ' looks for it there.
        File.WriteAllText("reached", "")
    End Sub

    ''' <summary>The child works in its HOME (the runner moves to its own folder).</summary>
    Public Sub New()
        ' Relative paths such as the key file and the reached marker then resolve in the child's
        ' own folder.
        Directory.SetCurrentDirectory(Environment.GetEnvironmentVariable("HOME"))
    End Sub

    <ChildFact>
    Public Sub ResetLicense()
        Dim f As Form1 = Program.Main()
        Assert.True(File.Exists("GarbeRio_EMV.dat"))
        Reached()
        UI.Run(Sub()
                   f.TabControl1.SelectedTab = f.TabControl1.TabPages("Settings")
                   f.btnResetLicense.PerformClick()
               End Sub)
        ' Reached only if the reset returns instead of ending the process.
        Assert.Fail("the program did not end")
    End Sub

    <ChildFact>
    Public Sub WrongPasswordAtStart()
        UI.Run(Sub() Application.DoEvents())
        ' At start the program waits on the username-password dialog, so Main runs on a background
        ' thread that does not keep the process alive.
        Dim t As New Thread(Sub() Program.Main()) With {.IsBackground = True}
        t.Start()
        Children.Open(Of Form_UsernamePassword)()
        Reached()
        Children.Answer("kupa", "pw1")
        ' Gives the program 20 seconds to end the process after the wrong password; the failure
        ' runs only if it does not.
        Thread.Sleep(20000)
        Assert.Fail("the program did not end")
    End Sub

    <ChildFact>
    Public Sub CloseOnYes()
        Dim f As Form1 = Program.Main()
        ' Started from another folder, the title still shows the program's version.
        Assert.StartsWith("GarbeRio-EMV (1.0.0.0)", UI.Run(Function() f.Text))
        Dim q As FormQAQA = UI.Run(Function() Global.GarbeRio.My.MyProject.Forms.FormQAQA)
        Assert.True(UI.Run(Function() q.Visible))
        ' An attached pin pad starts the tunnel (its stand-in keeps stunnel.pid while it runs).
        Dim pid As String = Path.Combine(ZG_Module.AppPath, "stunnel", "stunnel.pid")
        UI.Run(Sub() f.chkPinPadAttached.Checked = True)
        ' Waits up to 20 seconds for the tunnel's pid file, which must be gone again after the
        ' close.
        Assert.True(Children.Until(Function() File.Exists(pid), 20), "tunnel not started")
        Reached()
        UI.Run(Sub() f.Close())
        ' Messages were not cleared first, so the close question is looked for among everything
        ' the child has shown.
        Assert.Contains("סגירה ויציאה מהמערכת", UI.LastMessages())
        UI.Run(Sub()
                   Assert.True(f.IsDisposed OrElse Not f.Visible)
                   Assert.False(q.Visible)
               End Sub)
        Assert.False(File.Exists(pid), "tunnel left on")
    End Sub
End Class

''' <summary>Child processes and the program's other windows.</summary>
Public Module Children
    Public Class Result
        ''' <summary>
        ''' Output is the child's standard output, Reached tells whether the reached marker was
        ''' written, and Dir is the child's HOME and working folder.
        ''' </summary>
        Public Output As String
        Public Reached As Boolean
        Public Dir As String
    End Class

    Public Function TempDir() As String
        ' A new folder named with a GUID in N format, 32 hex digits without dashes, so parallel
        ' runs never share one.
        Dim d As String = Path.Combine(Path.GetTempPath(), "garberio-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Private Function Start(file As String, args As String, dir As String, child As Boolean) As Process
        ' Runs the file under mono, with its path quoted because it may contain spaces.
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file) & """ " & args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.WorkingDirectory = dir
        ' HOME and the working folder are both dir, so settings and relative files stay inside it;
        ' MONO_IOMAP=all makes Mono ignore case and map backslashes in file names.
        psi.EnvironmentVariables("HOME") = dir
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        If child Then psi.EnvironmentVariables("GARBERIO_CHILD") = "1"
        Return Process.Start(psi)
    End Function

    ''' <summary>Starts GarbeRio.exe with no arguments in dir (its HOME and working folder).</summary>
    Public Function StartExe(dir As String) As Process
        Return Start("GarbeRio.exe", "", dir, False)
    End Function

    ''' <summary>Runs SystemChildRuns.name in a child test run and returns what it printed.</summary>
    Public Function RunTest(name As String, Optional dir As String = Nothing) As Result
        Dim r As New Result With {.Dir = If(dir, TempDir())}
        Dim asm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GarbeRio.Tests.dll")
        ' Runs only the named method through the xunit console, with shadow copying off so that
        ' the child loads the DLL from the build folder.
        Dim p As Process = Start("xunit.console.exe", """" & asm & """ -noshadow -method GarbeRio.Tests.SystemChildRuns." & name, r.Dir, True)
        ' Read while waiting, so that a child that hangs while Mono exits is still ended after its time.
        Dim output As Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
        Try
            ' Allows the child at most 120 seconds, then kills it.
            p.WaitForExit(120000)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
        ' Waits up to 10 more seconds for the output and returns an empty string if the read has
        ' not finished.
        r.Output = If(output.Wait(10000), output.Result, "")
        r.Reached = File.Exists(Path.Combine(r.Dir, "reached"))
        Return r
    End Function

    ''' <summary>
    ''' Checks cond at least once, even for 0 seconds, then every 200 ms; a 60-second limit gives
    ''' about 300 checks.
    ''' </summary>
    Public Function Until(cond As Func(Of Boolean), seconds As Integer) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            If cond() Then Return True
            Thread.Sleep(200)
        Loop While sw.Elapsed.TotalSeconds < seconds
        Return False
    End Function

    ''' <summary>Starts a on the UI thread without waiting (for what opens a modal window).</summary>
    Public Sub Later(f As Form, a As Action)
        ' UI.Run returns as soon as BeginInvoke has queued a, so the caller can go on to work with
        ' the modal window that a opens.
        UI.Run(Sub() f.BeginInvoke(a))
    End Sub

    ''' <summary>Waits for the program's window of type T to be shown and returns it.</summary>
    Public Function Open(Of T As Form)() As T
        Dim w As T = Nothing
        Assert.True(UI.WaitFor(Function()
                                   ' Takes the first visible window of type T, so a hidden one
                                   ' left from an earlier dialog is never returned.
                                   w = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   Return w IsNot Nothing
                               End Function, 20), GetType(T).Name & " not shown")
        Return w
    End Function

    ''' <summary>Types a user name and password into Form_UsernamePassword and confirms.</summary>
    Public Sub Answer(user As String, pwd As String)
        Dim w As Form_UsernamePassword = Open(Of Form_UsernamePassword)()
        UI.Run(Sub()
                   w.txt_Username.Text = user
                   w.txt_Password.Text = pwd
                   w.Button1.PerformClick()
               End Sub)
        ' The dialog hiding shows that the answer was taken before the caller goes on.
        Assert.True(UI.WaitFor(Function() Not w.Visible, 10))
    End Sub
End Module
