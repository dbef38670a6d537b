''' <summary>
''' Edits the addendum's remark. The caller puts the current remark in txt_PrivateRemark, shows
''' the dialog and takes txt_PrivateRemark back; on Cancel the text is returned unchanged.
''' </summary>
Public Class Form_PrivateRemark
    Private m_Original As String = ""

    Private Sub Form_PrivateRemark_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            m_Original = txt_PrivateRemark.Text
            txt_PrivateRemark.Focus()
        End If
    End Sub

    Private Sub Form_PrivateRemark_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.DialogResult <> DialogResult.OK Then txt_PrivateRemark.Text = m_Original
        txt_PrivateRemark.Text = txt_PrivateRemark.Text.Trim
    End Sub

End Class
