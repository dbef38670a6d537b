''' <summary>
''' Shows Form1's FLEX reminder (lbl_FlexReminder) in a window of its own: Form1 opens it when the
''' FLEX pin pad is chosen and chk_FLEX_Reminder allows.
''' </summary>
Public Class FormFlexReminder

    Private Sub FormFlexReminder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMsg.Text = Form1.lbl_FlexReminder.Text
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
