''' <summary>
''' Shown while the pin pad is initialised (Form1.DoPinpadInit); closed when the init succeeds.
''' After a failed init the user closes it.
''' </summary>
Public Class frmEMV_WaitPP_Init

    Private Sub frmEMV_WaitPP_Init_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        Me.Refresh()
    End Sub

End Class
