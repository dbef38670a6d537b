Imports System.IO

''' <summary>Shared steps of the Extended tab's tests.</summary>
Public Module ExtendedSteps

    ''' <summary>Selects the Extended tab and one of its pages.</summary>
    Public Sub ShowExtended(f As Global.GarbeRio.Form1, page As TabPage)
        ' The outer tab is selected before the inner page, so the page changes while the Extended
        ' tab is showing.
        UI.Run(Sub()
                   f.TabControl1.SelectedTab = f.Extended
                   f.TabControl2.SelectedTab = page
               End Sub)
    End Sub

    ''' <summary>
    ''' Each test's Finally calls this to leave the main form on the EMV tab.
    ''' </summary>
    Public Sub BackToEmv(f As Global.GarbeRio.Form1)
        UI.Answer = DialogResult.OK
        UI.Run(Sub() f.TabControl1.SelectedTab = f.EMV)
    End Sub

    ''' <summary>Clicks a button of the main window and waits for one more form of type T.</summary>
    Public Function OpenFormAnsweringMsgBoxes(Of T As Form)(f As Form, click As Action) As T
        ' BeginInvoke queues the click instead of running it, so a modal dialog the click opens
        ' cannot block this call.
        UI.Run(Sub() f.BeginInvoke(click))
        Dim found As T = Nothing
        ' Message boxes are answered on every check, because one may come before the form does; on
        ' timeout the failure text carries the last messages seen.
        Assert.True(UI.WaitFor(Function()
                                   CloseMsgBoxes()
                                   ' Only visible forms count, so a hidden instance of T still in
                                   ' OpenForms does not end the wait.
                                   found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   Return found IsNot Nothing
                               End Function, 30), GetType(T).Name & " did not open: " & UI.LastMessages())
        ' Its Load may still show a MsgBox.
        UI.WaitFor(Function()
                       ' The predicate never returns True, so this wait only keeps closing boxes
                       ' until its two seconds pass.
                       CloseMsgBoxes()
                       Return False
                   End Function, 2)
        Return found
    End Function

    ''' <summary>Answers the plain MsgBox boxes (Mono's MessageBoxForm) with OK, keeping their texts.</summary>
    Public Sub CloseMsgBoxes()
        ' ToList copies OpenForms first, because setting DialogResult closes a box and changes the
        ' collection during the loop.
        For Each m As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The box is recognised by its type name only.
            If m.GetType().Name = "MessageBoxForm" AndAlso m.Visible Then
                SyncLock UI.Messages
                    ' The text is read from the private msgbox_text field by reflection and added
                    ' to UI.Messages before the box closes; if the field were missing, GetValue
                    ' would be called on Nothing and throw.
                    UI.Messages.Add(CStr(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                End SyncLock
                ' Setting DialogResult on a form shown with ShowDialog closes it with that result,
                ' here always OK.
                m.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>Starts a click that opens an OpenFileDialog and picks the file in it, as a user types its name.</summary>
    Public Sub PickFile(f As Form, click As Action, fileName As String)
        ' The click is queued with BeginInvoke, because the file dialog it opens is modal.
        UI.Run(Sub() f.BeginInvoke(click))
        Dim dlg As Form = Nothing
        Assert.True(UI.WaitFor(Function()
                                   ' The file dialog is found by a type full name containing
                                   ' CommonDialog; the failure text lists every open form's type
                                   ' and visibility.
                                   dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().FullName.Contains("CommonDialog"))
                                   Return dlg IsNot Nothing
                               End Function, 20), "no file dialog: " & UI.Run(Function() String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(x) x.GetType().FullName & ":" & x.Visible))))
        UI.Run(Sub()
                   Dim all As New List(Of Control)
                   ' walk adds a control and then recurses into its children, so all ends up
                   ' holding the dialog's whole control tree in depth-first order.
                   Dim walk As Action(Of Control) = Sub(c)
                                                        all.Add(c)
                                                        For Each k As Control In c.Controls
                                                            walk(k)
                                                        Next
                                                    End Sub
                   walk(dlg)
                   ' The first control of exactly type ComboBox with DropDown style takes the file
                   ' name; the exact type check skips subclasses, and First throws if nothing
                   ' matches.
                   all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   ' The button labelled Open or Save confirms the typed name, so the same helper
                   ' serves both kinds of dialog.
                   all.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub)
    End Sub

End Module

''' <summary>Tokens on the Extended tab, and the cleaning of old tokens.</summary>
Public Class TokenTests
    ''' <summary>
    ''' A card number with a valid check digit; NEWPAN replaces it in the update step.
    ''' </summary>
    Const PAN As String = "4580458045804580"
    Const NEWPAN As String = "4111111111111111"

    <Fact>
    Public Sub Token_CreateUpdateRetrieveDelete()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ShowExtended(f, f.TabToken)
        Try
            ClearMessages()
            ' Creation fills txtToken from KtxtCardNumToken; tokens start with a caret.
            Dim tok As String = UI.Run(Function()
                                           f.KtxtCardNumToken.Text = PAN
                                           f.btnTokenCreate.PerformClick()
                                           Return f.txtToken.Text
                                       End Function)
            Assert.StartsWith("^", tok)
            ' Creating again gives the same token (923, then token of PAN).
            Assert.Equal(tok, UI.Run(Function()
                                         f.btnTokenCreate.PerformClick()
                                         Return f.txtToken.Text
                                     End Function))
            UI.Run(Sub()
                       f.txtToken.Text = ""
                       f.KtxtTokenAltPAN.Text = NEWPAN
                       f.btnTokenUpdPAN.PerformClick()
                       ' Token to PAN: the card number comes back in the card field.
                       f.txtToken.Text = tok
                       f.btnRetrievePanToken.PerformClick()
                   End Sub)
            Assert.Equal(NEWPAN, UI.Run(Function() f.KtxtCardNumToken.Text))
            ' The card field is emptied before the delete, so only the token is left to identify
            ' the row.
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = ""
                       f.btnTokenDelByToken.PerformClick()
                   End Sub)
            ' The token's row must be gone from the tokens table.
            Assert.Equal(0, Sql("select * from tokens where Token='" & tok & "'").Rows.Count)
        Finally
            BackToEmv(f)
        End Try
    End Sub

    <Fact>
    Public Sub Token_MistakesAreRefused()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ShowExtended(f, f.TabToken)
        Try
            ClearMessages()
            ' Empty card field: nothing is asked of the gateway.
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = ""
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            ' No message at all means the click returned before any call or error box.
            Assert.Empty(UI.Messages)
            ' A card number with a wrong check digit.
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = "4580000000000001"
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            Assert.Contains("ספרת ביקורת", UI.LastMessages())
            ' The refused card leaves the token field empty.
            Assert.Equal("", UI.Run(Function() f.txtToken.Text))
            ' Delete by a card that has no token (one no other test uses).
            ClearMessages()
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = "4580000000000059"
                       f.btnTokenDelByPAN.PerformClick()
                   End Sub)
            Assert.Contains("האסימון לא נמצא", UI.LastMessages())
            ' Saying no to the confirmation leaves the token.
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = PAN
                       ' This create fills txtToken with PAN's token, which the cancelled delete
                       ' below then uses.
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            UI.Answer = DialogResult.Cancel
            UI.Run(Sub() f.btnTokenDelByToken.PerformClick())
            UI.Answer = DialogResult.OK
            ' Exactly one token row for PAN remains after the cancelled delete.
            Assert.Equal(1, Sql("select * from tokens where PAN='" & PAN & "'").Rows.Count)
        Finally
            BackToEmv(f)
        End Try
    End Sub

    <Fact>
    Public Sub Token_QueryKillAllAndCleanOld()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ShowExtended(f, f.TabToken)
        Try
            ' Kill-all is called first through reflection, so the table starts empty and the
            ' counts below are exact.
            Program.CallPrivate(f, "btnTokenKillALL_Click", Nothing, EventArgs.Empty)
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = PAN
                       f.btnTokenCreate.PerformClick()
                       f.KtxtCardNumToken.Text = NEWPAN
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            ' The token is made old on the stand-in's own file (its _ZG_ODQ only reads).
            Assert.Equal(1, StandInExec("update tokens set Created='2000-01-01 00:00:00' where PAN=@p0", NEWPAN))
            ' From here NEWPAN's token is the only old one, which the clean step below relies on.
            ClearMessages()
            UI.Run(Sub() f.btnTokenQuery.PerformClick())
            Assert.Contains("1000,2,998", UI.LastMessages())

            ' Clean old tokens: the button is off on the demo terminal; the form behind it.
            Assert.False(UI.Run(Function() f.btnEMV_CleanOldTokens.Enabled))
            ' The button is disabled on the demo terminal, so its private click handler is called
            ' directly and the form is waited for.
            Dim c As Global.GarbeRio.frmCleanOldTokens = OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.frmCleanOldTokens)(f, Sub() Program.CallPrivate(f, "btnEMV_CleanOldTokens_Click", Nothing, EventArgs.Empty))
            ' lblUsedTokens shows both tokens made above before OK is pressed.
            Assert.True(UI.WaitFor(Function() c.lblUsedTokens.Text = "2"))
            ClearMessages()
            UI.Run(Sub() c.btnOK.PerformClick())
            Assert.True(UI.WaitFor(Function() Not c.Visible))
            Assert.Contains("הפעולה בוצעה בהצלחה", UI.LastMessages())
            ' After cleaning, one token of the demo terminal remains: PAN's, whose creation time
            ' was left alone.
            Assert.Equal(1, Sql("select * from tokens where TerminalNum='0882549013'").Rows.Count)

            ' Kill all (hidden button): two confirmations, then the table is empty.
            UI.Answer = DialogResult.Cancel
            ' With Cancel, kill-all stops and the remaining token stays; the second call, with OK,
            ' empties the table.
            Program.CallPrivate(f, "btnTokenKillALL_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, Sql("select * from tokens").Rows.Count)
            UI.Answer = DialogResult.OK
            Program.CallPrivate(f, "btnTokenKillALL_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, Sql("select * from tokens").Rows.Count)
        Finally
            BackToEmv(f)
        End Try
    End Sub
End Class

''' <summary>J5 holds (frmManageJ5): token, hold, save, reload, full number, capture, release.</summary>
Public Class J5Tests
    ''' <summary>
    ''' The J5 list is a CSV file in the work folder under HOME; each test deletes it first, so line
    ''' counts start from zero.
    ''' </summary>
    Private ReadOnly J5File As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio", "GarbeRio_J5_Trans.CSV")

    Private Function OpenJ5(f As Global.GarbeRio.Form1) As Global.GarbeRio.frmManageJ5
        ' btn_ManageJ5 sits on the Service tab, which is selected before the click.
        UI.Run(Sub() f.TabControl1.SelectedTab = f.Service)
        Return OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.frmManageJ5)(f, Sub() f.btn_ManageJ5.PerformClick())
    End Function

    Private Sub CloseJ5(f As Global.GarbeRio.Form1, j As Global.GarbeRio.frmManageJ5)
        UI.Answer = DialogResult.OK
        ' CancelChanges is called through reflection before Button1 is clicked; the wait then
        ' needs both the J5 form hidden and the main form visible again.
        Program.CallPrivate(j, "CancelChanges")
        UI.Run(Sub() j.Button1.PerformClick())
        Assert.True(UI.WaitFor(Function() Not j.Visible AndAlso f.Visible), "J5 still open: " & UI.LastMessages())
        BackToEmv(f)
    End Sub

    ''' <summary>New row: token, hold, save. Returns the messages seen.</summary>
    Private Function NewHold(j As Global.GarbeRio.frmManageJ5, name As String, pan As String, expiry As String) As String
        ' Messages are cleared first, so the return value holds only what this hold produced.
        ClearMessages()
        UI.Run(Sub()
                   j.Button9.PerformClick()
                   j.txt_FullName.Text = name
                   j.txt_PAN.Text = pan
                   j.txt_Expiry.Text = expiry
                   j.txt_CVV2.Text = "123"
                   j.txt_Phone.Text = "0501234567"
                   j.txt_Email.Text = "a@b.example"
                   j.txt_AuthSum.Text = "150"
                   j.Button11.PerformClick()
                   j.Button12.PerformClick()
                   ' Button8 is clicked only when it is visible and enabled, so a refused hold
                   ' never reaches the save.
                   If j.Button8.Visible AndAlso j.Button8.Enabled Then j.Button8.PerformClick()
               End Sub)
        Return UI.LastMessages()
    End Function

    <Fact>
    Public Sub J5_HoldSaveReloadCaptureRelease()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        File.Delete(J5File)
        Dim j As Global.GarbeRio.frmManageJ5 = OpenJ5(f)
        Try
            ' Two holds in a row, each expected to report its approval.
            Assert.Contains("אישור התקבל בהצלחה", NewHold(j, "Israel Cohen", "4580458045804580", "1230"))
            Assert.Contains("אישור התקבל בהצלחה", NewHold(j, "Dana Levi", "4111111111111111", "1229"))
            Dim lines As String() = File.ReadAllLines(J5File)
            Assert.Equal(2, lines.Length)
            ' Fields by position: 0 the name, 1 four digits of the card, 2 the token, 7 the sum, 9
            ' the value stored as the transaction's ExtraInfo.
            Dim c As String() = lines(0).Split(","c)
            Assert.Equal({"Israel Cohen", "4580"}, c.Take(2).ToArray())
            Assert.StartsWith("^", c(2))
            ' The sum typed as 150 is saved with two decimals, as 150.00.
            Assert.Equal("150.00", c(7))
            ' The saved row must match exactly one J5 transaction (J_Prm=5) in the database.
            Assert.Equal(1, Sql("select * from transactions where ExtraInfo='" & c(9) & "' and J_Prm=5").Rows.Count)

            ' Reload: the first row fills the details; in edit mode the full number comes back.
            UI.Run(Sub()
                       j.Button4.PerformClick()
                       j.Button6.PerformClick()
                       j.Button2.PerformClick()
                   End Sub)
            ' Reloading fills in the first row's name and token, and the full card number comes
            ' back in txt_PAN.
            Assert.Equal("Israel Cohen", UI.Run(Function() j.txt_FullName.Text))
            Assert.Equal(c(2), UI.Run(Function() j.txt_Token.Text))
            Assert.Equal("4580458045804580", UI.Run(Function() j.txt_PAN.Text))
            UI.Run(Sub() j.Button10.PerformClick())

            ' Capture the first row, release the second: each row and its token go.
            ClearMessages()
            ' Button15 captures the first row; afterwards the file keeps only the second line, and
            ' the captured token is gone from the database.
            UI.Run(Sub() j.Button15.PerformClick())
            Assert.Contains("פעולת החיוב עברה בהצלחה", UI.LastMessages())
            Assert.Single(File.ReadAllLines(J5File))
            Assert.Equal(0, Sql("select * from tokens where Token='" & c(2) & "'").Rows.Count)
            ' The release empties the file; its reload then says the list is empty (a MsgBox).
            ClearMessages()
            ' Button16 is queued with BeginInvoke because the reload after the release shows a
            ' message box, which the wait below answers.
            UI.Run(Sub() j.BeginInvoke(Sub() j.Button16.PerformClick()))
            Assert.True(UI.WaitFor(Function()
                                       CloseMsgBoxes()
                                       Return UI.LastMessages().Contains("קובץ עסקאות מאושרות לא נמצא")
                                   End Function, 20), UI.LastMessages())
            ' The deletion and release messages are checked only after the box, since they may
            ' arrive later.
            Assert.True(UI.WaitFor(Function() UI.LastMessages().Contains("שורת העסקה נמחקה בהצלחה")))
            Assert.Contains("פעולת שחרור האובליגו עברה בהצלחה", UI.LastMessages())
            ' The file still exists but holds no lines.
            Assert.Empty(File.ReadAllLines(J5File))
            Assert.Equal(0, Sql("select * from tokens where PAN='4111111111111111'").Rows.Count)
        Finally
            CloseJ5(f, j)
        End Try
    End Sub

    <Fact>
    Public Sub J5_MistakesAndLicenceGate()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        File.Delete(J5File)
        Dim j As Global.GarbeRio.frmManageJ5 = OpenJ5(f)
        Try
            Assert.Contains("קובץ עסקאות מאושרות לא נמצא", UI.LastMessages())
            ' A missing phone: no token is asked for.
            UI.Run(Sub()
                       j.Button9.PerformClick()
                       j.txt_FullName.Text = "Israel Cohen"
                       j.txt_PAN.Text = "4580458045804580"
                       j.txt_Expiry.Text = "1230"
                       j.txt_CVV2.Text = "123"
                       j.txt_Email.Text = "a@b.example"
                       j.txt_AuthSum.Text = "150"
                       j.Button11.PerformClick()
                   End Sub)
            ' Without a phone number Button11 makes no token, so txt_Token stays empty.
            Assert.Equal("", UI.Run(Function() j.txt_Token.Text))
            ClearMessages()
            UI.Run(Sub() j.Button8.PerformClick())
            ' Saving without a token brings the message asking for one.
            Assert.Contains("יש ליצר טוקן", UI.LastMessages())
            UI.Run(Sub() j.Button10.PerformClick())
            ' An expired card: the hold is refused and the new token deleted; nothing is saved.
            Dim m As String = NewHold(j, "Israel Cohen", "4580458045804580", "0120")
            Assert.Contains("פעולת האישור נכשלה", m)
            Assert.Contains("טוקן נמחק בהצלחה", m)
            ' The refused hold creates no file, and PAN keeps no token row.
            Assert.False(File.Exists(J5File))
            Assert.Equal(0, Sql("select * from tokens where PAN='4580458045804580'").Rows.Count)
        Finally
            CloseJ5(f, j)
        End Try
        ' Outside the demo terminal the form needs the extended licence (ExtendedClients).
        Dim tn As String = Global.GarbeRio.ZG_Module.TerminalNum
        ' ZG_Module.TerminalNum is saved first and put back in Finally, because the other tests
        ' run on the demo terminal.
        Try
            ' With a non-demo terminal number the click is refused for lack of the extended
            ' licence instead of opening the J5 form.
            Global.GarbeRio.ZG_Module.TerminalNum = "1234567"
            UI.Run(Sub() f.TabControl1.SelectedTab = f.Service)
            ClearMessages()
            UI.Run(Sub() f.btn_ManageJ5.PerformClick())
            Assert.Contains("דרוש רישיון נפרד", UI.LastMessages())
        Finally
            Global.GarbeRio.ZG_Module.TerminalNum = tn
            BackToEmv(f)
        End Try
    End Sub
End Class

''' <summary>The multi-transaction file: load, edit a line, send (loop and HOK), results, retry file.</summary>
Public Class MultiFileTests
    ''' <summary>
    ''' Request files go in files24 under HOME.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "files24")

    Private Function MakeReq(name As String, ParamArray lines As String()) As String
        Directory.CreateDirectory(Dir)
        Dim fn As String = Path.Combine(Dir, name)
        ' Lines are joined by CRLF, with a trailing CRLF after the last one.
        File.WriteAllText(fn, String.Join(vbCrLf, lines) & vbCrLf)
        Return fn
    End Function

    Private Function Load(f As Global.GarbeRio.Form1, fn As String) As Integer
        ShowExtended(f, f.TabTransFile)
        PickFile(f, Sub() f.btnExternalFileLoader.PerformClick(), fn)
        ' The load counts as done once the file name is shown and the grid has rows; the row count
        ' is returned.
        Assert.True(UI.WaitFor(Function() f.txtExternalFile.Text = fn AndAlso f.DGV_EMV_HokLlines.Rows.Count > 0), UI.LastMessages())
        Return UI.Run(Function() f.DGV_EMV_HokLlines.Rows.Count)
    End Function

    Private Function Send(f As Global.GarbeRio.Form1, hok As Boolean) As Global.GarbeRio.MultiTransResultsForm
        ClearMessages()
        UI.Run(Sub()
                   ' hok chooses between HOK and loop execution.
                   If hok Then f.radioExecuteHOK.Checked = True Else f.radioExecuteLoop.Checked = True
                   ' chkEMV_HokRelease is checked before every send.
                   f.chkEMV_HokRelease.Checked = True
               End Sub)
        ' The results form is waited for while message boxes are answered.
        Return OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.MultiTransResultsForm)(f, Sub() f.btnExternalFile.PerformClick())
    End Function

    Private Sub CloseResults(f As Global.GarbeRio.Form1, r As Global.GarbeRio.MultiTransResultsForm)
        UI.Run(Sub() r.btnClose.PerformClick())
        Assert.True(UI.WaitFor(Function() Not r.Visible AndAlso f.TabControl1.Visible))
    End Sub

    <Fact>
    Public Sub MultiFile_LoopSendResultsAndRetryFile()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ' One good card and one with a wrong check digit.
        Dim fn As String = MakeReq("loop.REQ", "4580458045804580,1230,100,,REF1", "4580000000000001,1230,50,,REF2")
        Try
            Assert.Equal(2, Load(f, fn))
            ' A five-field line is read as the old layout, and loop execution is checked for it on
            ' load.
            Assert.True(UI.Run(Function() f.lblHokStructure.Text.Contains("ישן") AndAlso f.radioExecuteLoop.Checked))
            Dim r As Global.GarbeRio.MultiTransResultsForm = Send(f, False)
            Assert.Contains("קובץ החיובים הועבר לשרת בהצלחה", UI.LastMessages())
            Assert.Contains("1 עסקאות מוצלחות", UI.LastMessages())
            Dim okLines As String() = UI.Run(Function() r.lbOK.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray())
            Dim failLines As String() = UI.Run(Function() r.lbFAIL.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray())
            ' The good line comes back with 000, its sum 100 and REF1; the bad line comes back
            ' with 039 and REF2.
            Assert.Contains(okLines, Function(l) l.StartsWith("000") AndAlso l.Contains("100") AndAlso l.EndsWith("REF1"))
            Assert.Contains(failLines, Function(l) l.StartsWith("039") AndAlso l.EndsWith("REF2"))
            ' lblOK and lblFAIL count transactions: one each here.
            Assert.Equal("1 1", UI.Run(Function() r.lblOK.Text & " " & r.lblFAIL.Text)) ' transactions, not lines
            ' After closing, loop.REQ has a retry file, loop__$__Retry__$__.REQ, in the same
            ' folder, holding only the failed input line and its CRLF.
            CloseResults(f, r)
            ' The failed line is offered again as a retry file beside the input.
            Assert.Equal("4580000000000001,1230,50,,REF2" & vbCrLf, File.ReadAllText(Path.Combine(Dir, "loop__$__Retry__$__.REQ")))
            ' A finished loop run leaves no FileTransID.dat, the file the interrupted-run test
            ' relies on.
            Assert.False(File.Exists(Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio", "FileTransID.dat")))
            ' The failed line is also stored in the files table as an acknowledged TXT request.
            Assert.Equal(1, Sql("select * from files where Kind='TXT' and Acked=1 and Request like '%REF2%'").Rows.Count)
        Finally
            BackToEmv(f)
        End Try
    End Sub

    <Fact>
    Public Sub MultiFile_HokModeSendsZipAndShowsResults()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ' The second line's expiry is already past, so one of the two fails.
        Dim fn As String = MakeReq("hok.REQ", "4580458045804580,1230,70,,H1", "4111111111111111,0120,30,,H2")
        Dim pending As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio", "FileTransID.dat")
        Try
            Load(f, fn)
            Dim r As Global.GarbeRio.MultiTransResultsForm = Send(f, True)
            Assert.Contains("1 עסקאות נכשלו", UI.LastMessages())
            ' In HOK mode the success line shows the sum with two decimals: 70 becomes 70.00.
            Assert.Contains(UI.Run(Function() r.lbOK.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray()), Function(l) l.StartsWith("000") AndAlso l.Contains("70.00"))
            CloseResults(f, r)
            Assert.Equal(1, Sql("select * from files where Kind='HOK' and Acked=1 and Request like '%H2%'").Rows.Count)
            ' After the send, an .OLD copy of hok.REQ exists beside it.
            Assert.True(File.Exists(fn & ".OLD"))

            ' The server never answers a batch: every third poll the user may stop waiting, and the batch stays pending.
            StandInExec("create trigger NoAnswer after insert on files begin update files set Acked = 1 where rowid = new.rowid; end")
            ' The trigger stays in place until the Finally block drops it, so it affects only this
            ' later batch.
            Load(f, MakeReq("wait.REQ", "4580458045804580,1230,70,,W1"))
            ClearMessages()
            UI.Answer = DialogResult.Cancel
            ' Cancel answers the question about waiting, so the program stops polling and goes
            ' back to the tab.
            UI.Run(Sub()
                       f.radioExecuteHOK.Checked = True
                       f.chkEMV_HokRelease.Checked = True
                       f.BeginInvoke(Sub() f.btnExternalFile.PerformClick())
                   End Sub)
            ' Up to 60 seconds are allowed for the still-waiting message to appear and for the
            ' main tabs to be visible again.
            Assert.True(UI.WaitFor(Function() UI.LastMessages().Contains("תוצאות עיבוד הקובץ לא התקבלו עדיין") AndAlso f.TabControl1.Visible, 60), UI.LastMessages())
            ' The pending FileTransID.dat remains, so the batch can still be picked up.
            Assert.True(File.Exists(pending))
        Finally
            UI.Answer = DialogResult.OK
            ' Finally puts back OK, drops the trigger if it exists and removes the pending file,
            ' whatever failed above.
            StandInExec("drop trigger if exists NoAnswer")
            File.Delete(pending)
            BackToEmv(f)
        End Try
    End Sub

    <Fact>
    Public Sub MultiFile_InterruptedRunIsResumed()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim pending As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio", "FileTransID.dat")
        Dim copy As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio", "0882549013_LastInputFile.old")
        Try
            Load(f, MakeReq("resume.REQ", "4580458045804580,1230,40,,R1", "4111111111111111,1230,20,,R2"))
            ' The upload only, as when the program stops while waiting for the answers.
            UI.Run(Sub() f.radioExecuteLoop.Checked = True)
            ' Only the upload step runs, through reflection; it must return True and leave both
            ' the pending ID file and the copy of the input named after the terminal.
            Assert.True(CBool(Program.CallPrivate(f, "DoExternalFile_LOOP_Upload2WS")))
            Assert.True(File.Exists(pending) AndAlso File.Exists(copy))
            ' Coming back to the tab: keep the pending run (answer "no" to cancelling it).
            UI.Answer = DialogResult.Cancel
            ' Leaving the Extended tab and showing it again raises the question about the pending
            ' run, answered here with Cancel.
            UI.Run(Sub() f.TabControl1.SelectedTab = f.EMV)
            ShowExtended(f, f.TabTransFile)
            UI.Answer = DialogResult.OK
            Assert.True(File.Exists(pending))
            ClearMessages()
            ' Reloading the results finishes the pending run: two successes, with R1's line
            ' carrying its sum of 40.
            Dim r As Global.GarbeRio.MultiTransResultsForm = OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.MultiTransResultsForm)(f, Sub() f.btn_ReloadFileTransResults.PerformClick())
            Assert.Contains("2 עסקאות מוצלחות", UI.LastMessages())
            Assert.Contains(UI.Run(Function() r.lbOK.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray()), Function(l) l.Contains("40") AndAlso l.EndsWith("R1"))
            CloseResults(f, r)
            ' Closing the results removes both the pending file and the copy.
            Assert.False(File.Exists(pending) OrElse File.Exists(copy))
            ' Nothing pending now.
            ClearMessages()
            ' A second reload, called directly, finds no run waiting.
            Program.CallPrivate(f, "btn_ReloadFileTransResults_Click", Nothing, EventArgs.Empty)
            Assert.Contains("המערכת לא במצב המתנה", UI.LastMessages())
        Finally
            BackToEmv(f)
        End Try
    End Sub

    <Fact>
    Public Sub MultiFile_EditLineAndItsMistakes()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim fn As String = MakeReq("edit.REQ", "4580458045804580,1230,100,,REF1", "4580000000000001,1230,50,,REF2")
        Try
            Load(f, fn)
            ' Row 1 is edited before row 0; each pass opens the line form by calling the grid's
            ' double-click handler on the current cell.
            For Each row As Integer In {1, 0}
                UI.Run(Sub() f.DGV_EMV_HokLlines.CurrentCell = f.DGV_EMV_HokLlines.Rows(row).Cells(0))
                Dim h As Global.GarbeRio.formHokLine = OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.formHokLine)(f, Sub() Program.CallPrivate(f, "DGV_EMV_HokLlines_DoubleClick", f.DGV_EMV_HokLlines, EventArgs.Empty))
                ' The form shows the line's expiry as it was loaded.
                Assert.Equal("1230", UI.Run(Function() h.txtExpiry.Text))
                ' An expiry in the past is refused: the form stays open.
                UI.Run(Sub()
                           h.btnEdit.PerformClick()
                           h.txtExpiry.Text = "0120"
                           h.btnSave.PerformClick()
                       End Sub)
                ' After the refused save the form must still be visible.
                Assert.True(UI.Run(Function() h.Visible))
                UI.Run(Sub()
                           h.txtExpiry.Text = "1229"
                           h.txtTransSum.Text = "60"
                           ' NEW plus the row index: row 0 gets NEW0 and row 1 gets NEW1.
                           h.txtPrivRef.Text = "NEW" & row
                           h.btnSave.PerformClick()
                       End Sub)
                ' Once the save succeeds, the form is hidden and no longer modal.
                Assert.True(UI.WaitFor(Function() Not h.Visible AndAlso Not h.Modal))
            Next
            ' The old layout keeps MMYY and the reference in its own column; lines stay CRLF.
            Dim lines As String() = File.ReadAllText(fn).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            ' The file is split on CRLF and a leading byte order mark is trimmed; both lines now
            ' carry expiry 1229, sum 60 and their new references, in their original order.
            Assert.Equal({"4580458045804580,1229,60,,NEW0", "4580000000000001,1229,60,,NEW1"}, lines.Select(Function(l) l.TrimStart(ChrW(&HFEFF))).ToArray())
            ' Three lines are over the demo quota; with no way chosen nothing is sent.
            Load(f, MakeReq("three.REQ", "4580458045804580,1230,1,,A", "4580458045804580,1230,2,,B", "4580458045804580,1230,3,,C"))
            ' No execution mode is set for the three-line file before the send.
            ClearMessages()
            UI.Run(Sub()
                       f.chkEMV_HokRelease.Checked = True
                       f.btnExternalFile.PerformClick()
                   End Sub)
            ' Three lines exceed the demo quota, so the send stops with the extended-licence
            ' message.
            Assert.Contains("מערכת העברת קבצים מחייבת רשיון מורחב", UI.LastMessages())
            Load(f, MakeReq("two.REQ", "4580458045804580,1230,1,,A", "4580458045804580,1230,2,,B"))
            ClearMessages()
            UI.Run(Sub()
                       ' Loading an old-layout file checks loop execution, so it is unchecked here
                       ' to leave no mode chosen.
                       f.radioExecuteLoop.Checked = False
                       f.chkEMV_HokRelease.Checked = True
                       f.btnExternalFile.PerformClick()
                   End Sub)
            Assert.Contains("בחר תחילה איך לבצע", UI.LastMessages())
        Finally
            BackToEmv(f)
        End Try
    End Sub
End Class

''' <summary>Standing order setup (HOK_Init) into a new or an existing 20-field HOK file.</summary>
Public Class HokSetupTests
    ''' <summary>
    ''' Fills the J5 tab's card, expiry, CVV2, sum and reference fields, clicks btnDoitJ5, and
    ''' returns only the messages from that click.
    ''' </summary>
    Private Function AddLine(f As Global.GarbeRio.Form1, pan As String, expiry As String, sum As String, ref As String) As String
        ClearMessages()
        UI.Run(Sub()
                   f.txtCardNumJ5.Text = pan
                   f.txtExpiryJ5.Text = expiry
                   f.txtCvv2J5.Text = "123"
                   f.txtTransSumJ5.Text = sum
                   f.txtPrivRefJ5.Text = ref
                   f.btnDoitJ5.PerformClick()
               End Sub)
        Return UI.LastMessages()
    End Function

    <Fact>
    Public Sub Hok_NewFileThenExistingFileThenSent()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ShowExtended(f, f.TabJ5)
        Try
            ' A new HOK file is started; its full path is built from the work-folder and file-name
            ' labels.
            UI.Run(Sub() f.btnNewHokFile.PerformClick())
            ' The file the open file/folder buttons name (they start explorer or the file's program).
            Dim fn As String = UI.Run(Function() f.lblWorkFolder.Text & "/" & f.lblFileName.Text)
            ' The name holds the demo terminal followed by digit groups of 8 and 6.
            Assert.Matches("NewHOK_0882549013_\d{8}_\d{6}\.REQ$", fn)
            Assert.Contains("הפעולה בוצעה בהצלחה", AddLine(f, "4580458045804580", "1230", "12.5", "P1"))
            ' The first line, with any leading byte order mark removed, is split on commas.
            Dim c As String() = File.ReadAllLines(fn)(0).TrimStart(ChrW(&HFEFF)).Split(","c)
            ' A new-layout line has 20 fields.
            Assert.Equal(20, c.Length)
            ' Field 0 is the card's token as kept in the tokens table, not the card number.
            Assert.Equal(c(0), Sql("select Token from tokens where PAN='4580458045804580'").Rows(0)(0).ToString)
            ' Fields 1 to 3: the sum 12.5 written as 12.50, the expiry typed as 1230 stored as
            ' 3012 (MMYY turned into YYMM), and currency 376.
            Assert.Equal({"12.50", "3012", "376"}, c.Skip(1).Take(3).ToArray())
            Assert.Equal("P1", c(19))
            Assert.NotEqual("", c(8))

            ' The same file as an existing one: one more line.
            UI.Run(Sub() f.btnCleanJ5.PerformClick())
            ' After btnCleanJ5 the same file is opened as an existing one; the wait needs a line
            ' count of 1 and the entry panel enabled.
            PickFile(f, Sub() f.btnExistingHokFile.PerformClick(), fn)
            Assert.True(UI.WaitFor(Function() f.lblHokLinesInFile.Text = "1" AndAlso f.panelHOKinit.Enabled))
            Assert.Contains("הפעולה בוצעה בהצלחה", AddLine(f, "4111111111111111", "1229", "30", "P2"))
            Assert.Equal("2", UI.Run(Function() f.lblHokLinesInFile.Text))

            ' The new layout goes in HOK mode only; both lines are charged.
            ShowExtended(f, f.TabTransFile)
            PickFile(f, Sub() f.btnExternalFileLoader.PerformClick(), fn)
            Assert.True(UI.WaitFor(Function() f.DGV_EMV_HokLlines.Rows.Count = 2))
            ' The loader recognises the new layout, checks HOK execution and disables that radio
            ' button.
            Assert.True(UI.Run(Function() f.lblHokStructure.Text.Contains("חדש") AndAlso f.radioExecuteHOK.Checked AndAlso Not f.radioExecuteHOK.Enabled))
            ' The grid shows the expiry as MMYY again: 1230.
            Assert.Equal("1230", UI.Run(Function() f.DGV_EMV_HokLlines.Rows(0).Cells(2).Value.ToString))
            ClearMessages()
            UI.Run(Sub() f.chkEMV_HokRelease.Checked = True)
            Dim r As Global.GarbeRio.MultiTransResultsForm = OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.MultiTransResultsForm)(f, Sub() f.btnExternalFile.PerformClick())
            ' Both lines succeed.
            Assert.Contains("2 עסקאות מוצלחות", UI.LastMessages())
            UI.Run(Sub() r.btnClose.PerformClick())
            Assert.True(UI.WaitFor(Function() Not r.Visible))
        Finally
            BackToEmv(f)
        End Try
    End Sub

    <Fact>
    Public Sub Hok_MistakesAddNoLine()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ShowExtended(f, f.TabJ5)
        Try
            UI.Run(Sub() f.btnNewHokFile.PerformClick())
            Dim fn As String = UI.Run(Function() f.lblWorkFolder.Text & "/" & f.lblFileName.Text)
            ' A short card number and a past expiry stop before the gateway; a bad check digit there.
            Assert.Equal("", AddLine(f, "4580", "1230", "10", "X"))
            ' A short card number and a past expiry produce no message at all.
            Assert.Equal("", AddLine(f, "4580458045804580", "0120", "10", "X"))
            ' A wrong check digit is reported as a failure.
            Assert.Contains("הפעולה נכשלה", AddLine(f, "4580000000000001", "1230", "10", "X"))
            ' No line was added, so the new file was never written.
            Assert.False(File.Exists(fn))
        Finally
            ' Finally clears the J5 tab.
            UI.Run(Sub() f.btnCleanJ5.PerformClick())
            BackToEmv(f)
        End Try
    End Sub
End Class

''' <summary>Fixed clients (encrypted card data), a charge file matched to them, its .REQ, Excel out and in.</summary>
Public Class ExternalFileTests
    Private ReadOnly Work As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "My GarbeRio")

    ''' <summary>
    ''' Button9 starts a new client and Button8 saves it once the fields are filled; every client
    ''' gets the same expiry, CVV2, ID, phone and email.
    ''' </summary>
    Private Sub NewClient(g As Global.GarbeRio.frmExternalfileGrid, acc As String, name As String, pan As String)
        UI.Run(Sub()
                   g.Button9.PerformClick()
                   g.txt_AccountNum.Text = acc
                   g.txt_FullName.Text = name
                   g.txt_PAN.Text = pan
                   g.txt_Expiry.Text = "1230"
                   g.txt_CVV2.Text = "123"
                   g.txt_ID.Text = "000000018"
                   g.txt_Phone.Text = "0501234567"
                   g.txt_Email.Text = "a@b.example"
                   g.Button8.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub External_ClientsChargeFileReqAndExcel()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ' The clients file and its XLSX export are deleted first, so the form opens with no
        ' clients.
        Dim dat As String = Path.Combine(Work, "GarbeRio_Fixed_Clients.CSV.DAT")
        File.Delete(dat)
        File.Delete(dat & ".XLSX")
        UI.Run(Sub() f.TabControl1.SelectedTab = f.Service)
        Dim g As Global.GarbeRio.frmExternalfileGrid = OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.frmExternalfileGrid)(f, Sub() f.btn_ShowExternalTransFile.PerformClick())
        Try
            ' Opening with no clients file shows the missing-file message.
            Assert.Contains("קובץ נתוני לקוחות לא נמצא", UI.LastMessages())
            ' No clients yet: a charge file is refused.
            ClearMessages()
            ' With no clients, Button2 refuses the charge file before any file dialog opens.
            UI.Run(Sub() g.Button2.PerformClick())
            Assert.Contains("יש להקים לקוחות קודם", UI.LastMessages())

            UI.Run(Sub() g.TabControl1.SelectTab("FixedClients"))
            NewClient(g, "1001", "Israel Cohen", "4580458045804580")
            NewClient(g, "1002", "Dana Levi", "4111111111111111")
            ' A second client with the same account, and one without a card number, are not added.
            ClearMessages()
            ' Account 1001 already exists, so this client is refused; Button10 is clicked after
            ' each refused entry.
            NewClient(g, "1001", "Someone", "4580000000000000")
            Assert.Contains("מספר חשבון זה כבר קיים", UI.LastMessages())
            UI.Run(Sub() g.Button10.PerformClick())
            NewClient(g, "1003", "No Card", "")
            UI.Run(Sub() g.Button10.PerformClick())
            ' Only the two valid clients are counted.
            Assert.Equal("2", UI.Run(Function() g.lbl_FixedClientsNum.Text))
            ' Card number and CVV2 are kept encrypted in the file, shown plain in the grid.
            Dim text As String = File.ReadAllText(dat)
            Assert.Contains("1001,Israel Cohen,", text)
            ' The plain card number never appears in the file, yet the grid shows it.
            Assert.DoesNotContain("4580458045804580", text)
            Assert.Equal("4580458045804580", UI.Run(Function() g.dgv_FixedClients("PAN", 0).Value.ToString))

            ' Excel out, a row deleted, Excel in: the grid comes back from the file.
            ClearMessages()
            Program.CallPrivate(g, "picExport2XL_Click", Nothing, EventArgs.Empty)
            Assert.Contains("הקובץ יוצא ונשמר בהצלחה", UI.LastMessages())
            ' An XLSX file is a ZIP archive, and a ZIP archive's first byte is the letter P.
            Assert.Equal(AscW("P"c), File.ReadAllBytes(dat & ".XLSX")(0))
            ' Button7 deletes a row; importing the XLSX brings back both clients, with the second
            ' row's card number intact.
            UI.Run(Sub() g.Button7.PerformClick())
            Program.CallPrivate(g, "picImportFromXL_Click", Nothing, EventArgs.Empty)
            Assert.Equal("2", UI.Run(Function() g.lbl_FixedClientsNum.Text))
            Assert.Equal("4111111111111111", UI.Run(Function() g.dgv_FixedClients("PAN", 1).Value.ToString))

            ' A charge file: date, terminal, account, sum; account 9999 is unknown.
            Dim dir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "files25")
            Directory.CreateDirectory(dir)
            Dim csv As String = Path.Combine(dir, "charges.csv")
            ' Three records: two known accounts and the unknown 9999.
            File.WriteAllText(csv, "20240101,0882549013,1001,100" & vbCrLf & "20240101,0882549013,1002,50" & vbCrLf & "20240101,0882549013,9999,10" & vbCrLf)
            UI.Run(Sub() g.TabControl1.SelectTab("ChargeFile"))
            PickFile(g, Sub() g.Button2.PerformClick(), csv)
            ' The charge file is loaded with three input records.
            Assert.True(UI.WaitFor(Function() g.lbl_InputRecords.Text = "3"))
            ClearMessages()
            ' Button14 is queued because it shows message boxes; the wait answers them until one
            ' names account 9999.
            UI.Run(Sub() g.BeginInvoke(Sub() g.Button14.PerformClick()))
            Assert.True(UI.WaitFor(Function()
                                       CloseMsgBoxes()
                                       Return UI.LastMessages().Contains("9999")
                                   End Function, 10), UI.LastMessages())
            ' The count-mismatch message also appears, because only two of the three records match
            ' a client.
            Assert.Contains("אינו תואם למספר הרשומות", UI.LastMessages())
            ' Button13 writes charges.csv.REQ with one line per matched client; the unknown
            ' account is left out.
            UI.Run(Sub() g.Button13.PerformClick())
            ' Each line holds the card number, expiry, sum, an empty field, account:name, an empty
            ' field, CVV2 and ID, all taken from the client table.
            Assert.Equal({"4580458045804580,1230,100,,1001:Israel Cohen,,123,000000018", "4111111111111111,1230,50,,1002:Dana Levi,,123,000000018"},
                         File.ReadAllLines(csv & ".REQ").Select(Function(l) l.TrimStart(ChrW(&HFEFF))).ToArray())
            ' The input file is kept as charges.csv.OLD.
            Assert.True(File.Exists(csv & ".OLD"))

            ' A right click on a client fills the charge screen and closes the form.
            UI.Run(Sub() g.TabControl1.SelectTab("FixedClients"))
            ' The right-click handler is called directly with column 0, row 0 event arguments,
            ' queued so the form can close.
            UI.Run(Sub() g.BeginInvoke(Sub() Program.CallPrivate(g, "dgv_FixedClients_MouseDown", g.dgv_FixedClients, New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))))
            Assert.True(UI.WaitFor(Function() Not g.Visible AndAlso f.Visible))
            ' The first client's card number and reference fill the main form; the reference is
            ' the account, a dash, then the name.
            Assert.Equal("4580458045804580", UI.Run(Function() f.txtEMV_PAN.Text))
            Assert.Equal("1001 - Israel Cohen", UI.Run(Function() f.txtEMV_PrivRef.Text))

            ' A retry file is refreshed from the clients' current card data when it is loaded.
            Dim retry As String = Path.Combine(dir, "charges__$__Retry__$__.REQ")
            ' A stale line for account 1001: a wrong card number and an old expiry.
            File.WriteAllText(retry, "4580000000000000,0125,100,,1001:Israel Cohen" & vbCrLf)
            ShowExtended(f, f.TabTransFile)
            ClearMessages()
            PickFile(f, Sub() f.btnExternalFileLoader.PerformClick(), retry)
            Assert.True(UI.WaitFor(Function() f.DGV_EMV_HokLlines.Rows.Count = 1))
            Assert.Contains("קובץ חיובים עודכן מטבלת לקוחות", UI.LastMessages())
            ' Loading rewrote the retry file with the client's current card number and expiry
            ' 1230.
            Assert.Equal("4580458045804580,1230,100,,1001:Israel Cohen" & vbCrLf, File.ReadAllText(retry).TrimStart(ChrW(&HFEFF)))
        Finally
            ' If the grid form is still open, Button1 closes it; EMV_ResetFields then clears what
            ' the right-click filled in.
            If UI.Run(Function() g.Visible) Then
                UI.Run(Sub() g.Button1.PerformClick())
                UI.WaitFor(Function() Not g.Visible AndAlso f.Visible)
            End If
            Program.CallPrivate(f, "EMV_ResetFields")
            BackToEmv(f)
        End Try
    End Sub
End Class

''' <summary>The customer card (debug mode's customers tab): token and J5 approval.</summary>
Public Class CustomerCardTests
    <Fact>
    Public Sub Customer_TokenAndJ5Approval()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ' Without AppPath\Debug.DBG the customers tab is not there; the card opens from its New button.
        Assert.False(UI.Run(Function() f.TabControl2.TabPages.ContainsKey("TabClients")))
        ' Without the Debug.DBG flag file TabClients is absent, so the customer card is opened
        ' through the private btnNew_Click handler.
        Dim c As Global.GarbeRio.frmCustomerCard = OpenFormAnsweringMsgBoxes(Of Global.GarbeRio.frmCustomerCard)(f, Sub() Program.CallPrivate(f, "btnNew_Click", Nothing, EventArgs.Empty))
        Try
            ' The main form is hidden while the card is open.
            Assert.False(UI.Run(Function() f.Visible))
            Dim tok As String = UI.Run(Function()
                                           ' btnToken replaces the card number in KtxtPAN with its
                                           ' token; btnPAN turns it back into the number.
                                           c.KtxtPAN.Text = "4580458045804580"
                                           c.btnToken.PerformClick()
                                           Return c.KtxtPAN.Text
                                       End Function)
            Assert.StartsWith("^", tok)
            Assert.Equal("4580458045804580", UI.Run(Function()
                                                        c.btnPAN.PerformClick()
                                                        Return c.KtxtPAN.Text
                                                    End Function))
            ' No expiry: no approval is asked for.
            UI.Run(Sub()
                       c.KtxtExpiry.Text = ""
                       c.btnJ5.PerformClick()
                   End Sub)
            ' With no expiry, no zero-sum J5 transaction is recorded.
            Assert.Equal(0, Sql("select * from transactions where J_Prm=5 and TransSUM=0").Rows.Count)
            ' With the token in the card field and an expiry, btnJ5 returns a seven-digit approval
            ' code, and exactly one J5 transaction with that code is stored.
            Dim code As String = UI.Run(Function()
                                            c.KtxtPAN.Text = tok
                                            c.KtxtExpiry.Text = "1230"
                                            c.btnJ5.PerformClick()
                                            Return c.KtxtApprovalCode.Text
                                        End Function)
            Assert.Matches("^\d{7}$", code)
            Assert.Equal(1, Sql("select * from transactions where J_Prm=5 and ApprovalCode='" & code & "'").Rows.Count)
            ' A card number with a wrong check digit: the token is refused.
            ClearMessages()
            UI.Run(Sub()
                       ' KtxtPAN is enabled again before typing, and btnToken is queued because
                       ' the refusal shows a message box.
                       c.KtxtPAN.Enabled = True
                       c.KtxtPAN.Text = "4580000000000001"
                       c.BeginInvoke(Sub() c.btnToken.PerformClick())
                   End Sub)
            Assert.True(UI.WaitFor(Function()
                                       CloseMsgBoxes()
                                       Return UI.LastMessages().Contains("ספרת ביקורת")
                                   End Function, 10), UI.LastMessages())
        Finally
            ' Cancel is queued and boxes are answered until the card is closed and the main form
            ' is back.
            UI.Run(Sub() c.BeginInvoke(Sub() c.btnCancel.PerformClick()))
            UI.WaitFor(Function()
                           CloseMsgBoxes()
                           Return Not c.Visible AndAlso f.Visible
                       End Function, 10)
            BackToEmv(f)
        End Try
    End Sub
End Class
