''' <summary>
''' A wait window for local work: the caller shows it, puts its text in lblMSG, refreshes it and
''' closes it when done (Form1.ShowWaitForm does the same). WaitForm is the one that waits for the
''' server's answer.
''' </summary>
Public Class FormWaitMsg

    Private Sub FormWaitMsg_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        ' Repaints at once, as WaitForm does, since the UI thread stays busy afterwards.
        Me.Refresh()
    End Sub

End Class
