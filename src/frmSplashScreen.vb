''' <summary>
''' Form that hides itself and turns fully transparent as it loads.
''' </summary>
Public Class frmSplashScreen

    Private Sub frmSplashScreen_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Me.Opacity = 0.0
    End Sub
End Class
