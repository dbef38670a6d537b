Imports System.IO

''' <summary>Shared steps of the Extended tab's tests (jobs 21-26).</summary>
Public Module ExtendedSteps
    ''' <summary>Runs SQL on the gateway stand-in through the program's own client (_ZG_ODQ).</summary>
    Public Function Sql(q As String) As DataTable
        Dim ds As New DataSet
        Dim n As Long = 0
        Dim err As String = ""
        Assert.Equal(0, Global.GarbeRio.Module1.gWS._ZG_ODQ("", "", "{" & q & "}", ds, n, err))
        Return ds.Tables("Table")
    End Function

    ''' <summary>Selects the Extended tab and one of its pages.</summary>
    Public Sub ShowExtended(f As Global.GarbeRio.Form1, page As TabPage)
        UI.Run(Sub()
                   f.TabControl1.SelectedTab = f.Extended
                   f.TabControl2.SelectedTab = page
               End Sub)
    End Sub

    Public Sub BackToEmv(f As Global.GarbeRio.Form1)
        UI.Answer = DialogResult.OK
        UI.Run(Sub() f.TabControl1.SelectedTab = f.EMV)
    End Sub

    ''' <summary>Clicks a button of the main window and waits for one more form of type T.</summary>
    Public Function OpenForm(Of T As Form)(f As Form, click As Action) As T
        UI.Run(Sub() f.BeginInvoke(click))
        Dim found As T = Nothing
        Assert.True(UI.WaitFor(Function()
                                   found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   Return found IsNot Nothing
                               End Function, 30), GetType(T).Name & " did not open: " & UI.LastMessages())
        Return found
    End Function

    Public Sub ClearMessages()
        SyncLock UI.Messages
            UI.Messages.Clear()
        End SyncLock
    End Sub
End Module

''' <summary>Job 21: tokens on the Extended tab, and the cleaning of old tokens.</summary>
Public Class TokenTests
    Const PAN As String = "4580458045804580"
    Const NEWPAN As String = "4111111111111111"

    <Fact>
    Public Sub Token_CreateUpdateRetrieveDelete()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ShowExtended(f, f.TabToken)
        Try
            ClearMessages()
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
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = ""
                       f.btnTokenDelByToken.PerformClick()
                   End Sub)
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
            Assert.Empty(UI.Messages)
            ' A card number with a wrong check digit.
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = "4580000000000001"
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            Assert.Contains("ספרת ביקורת", UI.LastMessages())
            Assert.Equal("", UI.Run(Function() f.txtToken.Text))
            ' Delete by a card that has no token.
            ClearMessages()
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = "4580000000000000"
                       f.btnTokenDelByPAN.PerformClick()
                   End Sub)
            Assert.Contains("האסימון לא נמצא", UI.LastMessages())
            ' Saying no to the confirmation leaves the token.
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = PAN
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            UI.Answer = DialogResult.Cancel
            UI.Run(Sub() f.btnTokenDelByToken.PerformClick())
            UI.Answer = DialogResult.OK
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
            Program.CallPrivate(f, "btnTokenKillALL_Click", Nothing, EventArgs.Empty)
            UI.Run(Sub()
                       f.KtxtCardNumToken.Text = PAN
                       f.btnTokenCreate.PerformClick()
                       f.KtxtCardNumToken.Text = NEWPAN
                       f.btnTokenCreate.PerformClick()
                   End Sub)
            Sql("update tokens set Created='2000-01-01 00:00:00' where PAN='" & NEWPAN & "'")
            ClearMessages()
            UI.Run(Sub() f.btnTokenQuery.PerformClick())
            Assert.Contains("1000,2,998", UI.LastMessages())

            ' Clean old tokens: the button is off on the demo terminal; the form behind it.
            Assert.False(UI.Run(Function() f.btnEMV_CleanOldTokens.Enabled))
            Dim c As Global.GarbeRio.frmCleanOldTokens = OpenForm(Of Global.GarbeRio.frmCleanOldTokens)(f, Sub() Program.CallPrivate(f, "btnEMV_CleanOldTokens_Click", Nothing, EventArgs.Empty))
            Assert.True(UI.WaitFor(Function() c.lblUsedTokens.Text = "2"))
            ClearMessages()
            UI.Run(Sub() c.btnOK.PerformClick())
            Assert.True(UI.WaitFor(Function() Not c.Visible))
            Assert.Contains("הפעולה בוצעה בהצלחה", UI.LastMessages())
            Assert.Equal(1, Sql("select * from tokens where TerminalNum='0882549013'").Rows.Count)

            ' Kill all (hidden button): two confirmations, then the table is empty.
            UI.Answer = DialogResult.Cancel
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
