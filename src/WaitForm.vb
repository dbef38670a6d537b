''' <summary>
''' A form whose only behavior is repainting itself and its controls at once whenever it becomes the
''' active window.
''' </summary>
Public Class WaitForm

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
    End Sub

    Private Sub WaitForm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub WaitForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub WaitForm_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        ' Refresh invalidates the form and its child controls and paints them immediately, instead
        ' of waiting for queued paint messages.
        Me.Refresh()
    End Sub

    Private Sub lbl_Timer_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
