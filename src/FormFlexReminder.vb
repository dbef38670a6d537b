''' <summary>
''' Reminds the user to close the FLEX terminal's Windows service before card-present FLEX
''' transactions (Form1 shows it when the FLEX pin pad is chosen and chk_FLEX_Reminder allows).
''' </summary>
Public Class FormFlexReminder

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
