''' <summary>
''' DosPOS: reads the card's track from the card reader, which types it into txtMSR and ends with
''' Enter. OK with a track, Cancel to give up (Form1.DosPOS then answers with the user-exit code).
''' </summary>
Public Class FormDosPOS

    Private Sub FormDosPOS_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtMSR.Focus()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtMSR.Text.Trim = "" Then
            Beep()
            txtMSR.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
