''' <summary>The start reaches the main window, every tab whole, with the terminal list, against the gateway stand-in.</summary>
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
                   ' Every tab shows whole: Mono's wider font scales the controls, the tab control with them.
                   Assert.True(f.ClientRectangle.Contains(f.TabControl1.Bounds), "tab control outside the window")
                   Assert.True(f.TabControl1.TabPages("Settings").ClientRectangle.Contains(f.SettingsPanel.Bounds), "settings cut off")
                   Assert.True(f.TabControl1.TabPages("Service").ClientRectangle.Contains(f.btnUsernamePassword.Bounds), "service cut off")
                   Assert.True(f.TabControl1.TabPages("About").ClientRectangle.Contains(f.btn_Bridanex_WhatsNew.Bounds), "about cut off")
               End Sub)
    End Sub
End Class
