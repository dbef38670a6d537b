Imports System.Reflection

''' <summary>Steps shared by the FLEX, SelfPay and invoice tests.</summary>
Public Module PayJobSteps
    Public Const TERMINAL As String = "0882549013"

    Public Function WorkFile(name As String) As String
        Return Global.GarbeRio.Module1.Work_Folder & "\" & name
    End Function

    ''' <summary>Starts a click that ends in a MsgBox (Mono's MessageBoxForm), answers it and returns its text.</summary>
    Public Function ClickToMsgBox(owner As Form, click As Action, Optional answer As DialogResult = DialogResult.OK) As String
        UI.Run(Sub() owner.BeginInvoke(click))
        Dim box As Form = Nothing
        Assert.True(UI.WaitFor(Function()
                                   box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = "MessageBoxForm")
                                   Return box IsNot Nothing
                               End Function, 30), "no MsgBox: " & UI.LastMessages())
        Dim text As String = UI.Run(Function()
                                        Dim s As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                        box.DialogResult = answer
                                        Return s
                                    End Function)
        UI.WaitFor(Function() Not Application.OpenForms.Cast(Of Form)().Contains(box), 10)
        Return text
    End Function

    ''' <summary>Selects the Service tab (its buttons click only when shown) and returns the main window.</summary>
    Public Function Service(f As Global.GarbeRio.Form1) As Global.GarbeRio.Form1
        f.TabControl1.SelectedTab = f.Service
        Return f
    End Function

    ''' <summary>The window comes to the front as under a window manager (bare Xvfb gives Mono's forms no Activated).</summary>
    Public Sub Activated(w As Form)
        Program.CallPrivate(w, "OnActivated", EventArgs.Empty)
    End Sub

    ''' <summary>Closes a modal form and waits until the main window is back (on the EMV tab).</summary>
    Public Sub CloseAndReturn(dlg As Form, f As Global.GarbeRio.Form1)
        UI.Run(Sub() dlg.Close())
        UI.Run(Sub() f.TabControl1.SelectedTab = f.EMV)
        Assert.True(UI.WaitFor(Function() f.Visible AndAlso Not dlg.Visible, 30), "main window did not come back: " & UI.LastMessages())
    End Sub
End Module

''' <summary>The FLEX pin pad - pairing, transactions full and simple, transmit, inquiry, reminder.</summary>
Public Class FlexTests
    Const PAD As String = "77"

    ''' <summary>Pairs the simulated pad through the pairing dialog; the code it shows is kept by the gateway's pad (flex.OTP).</summary>
    Private Shared Sub Pair(f As Global.GarbeRio.Form1)
        UI.Answer = DialogResult.OK
        Dim dlg As Global.GarbeRio.formModularityFlexPairAuthenticate = OpenForm(Of Global.GarbeRio.formModularityFlexPairAuthenticate)(f, Sub() Service(f).btn_FlexPair.PerformClick())
        UI.Run(Sub() dlg.txt_TerminalNum4Flex.Text = TERMINAL) ' an unpaired pad: error, then "pair anyway?" - yes
        Assert.True(UI.Run(Function() dlg.Panel1.Visible))
        UI.Run(Sub()
                   dlg.txt_TerminalID.Text = PAD
                   dlg.txt_PosName.Text = "POS1"
                   dlg.btn_Pair.PerformClick()
               End Sub)
        Dim otp As String = Sql("select OTP from flex where TerminalID='" & PAD & "'").Rows(0)(0).ToString
        ClearMessages()
        UI.Run(Sub()
                   dlg.txt_OTP.Text = otp
                   dlg.btn_Authenticate.PerformClick()
               End Sub)
        Assert.Contains("צימוד המסופון הסתיים בהצלחה", UI.LastMessages())
        CloseAndReturn(dlg, f)
    End Sub

    Private Shared Sub Restore(f As Global.GarbeRio.Form1)
        UI.Answer = DialogResult.OK
        UI.Run(Sub()
                   f.Show()
                   f.RadioEMV_Regular.Checked = True
                   f.chkFlexSimple.Checked = False
                   f.chkFlexPinPad.Checked = False
                   f.chkFlexPinPad.Enabled = True
                   f.TabControl1.SelectedTab = f.EMV
                   For Each x As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot f AndAlso o.Visible AndAlso TypeOf o IsNot Global.GarbeRio.FormQAQA).ToList()
                       x.Close()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Flex_PairThenFullAndSimpleSaleTransmitAndInquiry()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            UI.Run(Sub() f.chkFlexPinPad.Checked = True) ' Settings: the FLEX pin pad
            Pair(f)
            Assert.Equal(TERMINAL, File.ReadAllLines(WorkFile("PairedFlex.DAT"))(0).Trim(ChrW(&HFEFF)))
            ClearMessages()
            Program.CallPrivate(f, "CheckFLEX_ServerName") ' the start's check of the pad's server
            Assert.True(UI.Run(Function() f.chkFlexPinPad.Checked AndAlso f.chkFlexPinPad.Enabled), UI.LastMessages())

            ' The pin pad route from the EMV tab, with the reminder to close the pad's service.
            Activated(f)
            UI.Run(Sub()
                       f.TabControl1.SelectedTab = f.EMV
                       f.RadioEMV_Regular.Checked = True
                       f.RadioEMV_PinPad.Checked = True
                   End Sub)
            Assert.True(UI.WaitFor(Function() Application.OpenForms.OfType(Of Global.GarbeRio.FormFlexReminder)().Any(Function(x) x.Visible), 10), "no FLEX reminder")
            Dim sold As New List(Of String)
            For Each simple As Boolean In {False, True}
                ClearMessages()
                UI.Run(Sub()
                           f.TabControl1.SelectedTab = f.EMV
                           f.chkFlexSimple.Checked = simple
                           f.RadioEMV_PinPad.Checked = True
                           f.txtEMV_TransSum.Text = If(simple, "5", "12.50")
                           f.btnEMV_OK.PerformClick()
                       End Sub)
                Assert.Contains("הפעולה בוצעה בהצלחה", UI.LastMessages())
                sold.Add(UI.Run(Function() f.lblSavedPrevTransID.Text))
                Assert.Contains("****0000", File.ReadAllText(WorkFile("mNote.txt"))) ' the slip of the pad's card
            Next
            Dim rows As DataTable = Sql("select TransID, TransSUM, CardNum from transactions where TransID in ('" & String.Join("','", sold) & "') order by TransSUM")
            Assert.Equal({5.0, 12.5}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CDbl(r("TransSUM"))).ToArray())
            Assert.All(rows.Rows.Cast(Of DataRow)(), Sub(r) Assert.EndsWith("0000", r("CardNum").ToString))

            ' FLEX transmit: writes the pad's report, its picture and the day, so the close no longer asks for one.
            If File.Exists(WorkFile("FlexPP_LastTransmitDate.TXT")) Then File.Delete(WorkFile("FlexPP_LastTransmitDate.TXT"))
            Assert.True(CBool(Program.CallPrivate(f, "FLEX_isNeed2Transmit")))
            ClearMessages()
            UI.Run(Sub() Service(f).btn_FlexTransmit.PerformClick())
            Assert.DoesNotContain("נכשל", UI.LastMessages())
            Assert.False(CBool(Program.CallPrivate(f, "FLEX_isNeed2Transmit")))
            Assert.Contains(TERMINAL, File.ReadAllText(WorkFile("FlexPP_Dump.TXT")))
            Assert.True(New FileInfo(WorkFile("FlexPP_Dump.JPG").Replace("\", "/")).Length > 0)

            ' FLEX inquiry: the pad's server and the terminal it is bound to.
            Dim info As Global.GarbeRio.FlexInfo = OpenForm(Of Global.GarbeRio.FlexInfo)(f, Sub() Service(f).btn_FlexInquiry.PerformClick())
            Assert.True(UI.WaitFor(Function() info.lbl_Server.Text = "Telnera" AndAlso info.lbl_SHVA_TerminalNum.Text = TERMINAL, 20))
            UI.Run(Sub() info.Close())
        Finally
            Restore(f)
        End Try
        Assert.False(Application.OpenForms.OfType(Of Global.GarbeRio.FormFlexReminder)().Any(Function(x) x.Visible))
    End Sub

    <Fact>
    Public Sub Flex_PairingRefusesUnknownTerminalEmptyPosNameAndWrongCode_UnpairedPadIsTurnedOff()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            UI.Run(Sub() f.chkFlexPinPad.Checked = True)
            Dim dlg As Global.GarbeRio.formModularityFlexPairAuthenticate = OpenForm(Of Global.GarbeRio.formModularityFlexPairAuthenticate)(f, Sub() Service(f).btn_FlexPair.PerformClick())
            UI.Run(Sub() dlg.txt_TerminalNum4Flex.Text = "1111111111")
            Assert.Equal("Wrong Terminal Number, Please Try Again.", UI.Run(Function() dlg.lbl_TermnalNumErrorMsg.Text))
            Assert.False(UI.Run(Function() dlg.Panel1.Visible))

            UI.Run(Sub() dlg.txt_TerminalNum4Flex.Text = TERMINAL)
            ClearMessages()
            UI.Run(Sub()
                       dlg.txt_TerminalID.Text = "78"
                       dlg.txt_PosName.Text = ""
                       dlg.btn_Pair.PerformClick()
                   End Sub)
            Assert.Contains("שם המסופון אינו יכול להיות ריק", UI.LastMessages())
            Assert.Equal(0, Sql("select * from flex where TerminalID='78'").Rows.Count)

            UI.Run(Sub()
                       dlg.txt_PosName.Text = "POS2"
                       dlg.btn_Pair.PerformClick()
                   End Sub)
            ClearMessages()
            UI.Run(Sub()
                       dlg.txt_OTP.Text = "x"
                       dlg.btn_Authenticate.PerformClick()
                   End Sub)
            Assert.Contains("צימוד המסופון נכשל", UI.LastMessages())
            Assert.False(File.Exists(WorkFile("PairedFlex.DAT")))
            Assert.Equal(0L, CLng(Sql("select Paired from flex where TerminalID='78'").Rows(0)(0)))
            CloseAndReturn(dlg, f)
            ' An unpaired pad's server is not the FLEX server: the pad is turned off.
            ClearMessages()
            Program.CallPrivate(f, "CheckFLEX_ServerName")
            Assert.Contains("נתוני שרת במסופון לא תואמים לנדרש", UI.LastMessages())
            Assert.False(UI.Run(Function() f.chkFlexPinPad.Checked OrElse f.chkFlexPinPad.Enabled))
        Finally
            Restore(f)
        End Try
    End Sub
End Class
