''' <summary>Job 1: the start reaches the main window with the terminal list, against the gateway stand-in.</summary>
Public Class StartTests
    <Fact>
    Public Sub Start_ShowsMainWindowOnEmvTabWithDemoTerminal()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        UI.Run(Sub()
                   Assert.True(f.Visible)
                   Assert.Equal("EMV", f.TabControl1.SelectedTab.Name)
                   Assert.Equal(1, f.cmbTerminalsList.Items.Count)
                   Assert.StartsWith("0882549013", f.cmbTerminalsList.Text)
                   Assert.Equal("0882549013", Global.GarbeRio.ZG_Module.TerminalNum)
                   Assert.True(f.DemoTimer.Enabled)
               End Sub)
    End Sub
End Class
