''' <summary>
''' Shows a form whose only behaviour is closing when its Close button is clicked.
''' </summary>
Public Class Form_WhatsNew

    Private Sub Form_WhatsNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
