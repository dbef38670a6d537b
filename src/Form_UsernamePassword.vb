' Checks typed credentials against values held in two labels and writes "1" (match) or "0" into a
' result label. Loading centres the form over Form1 and resets everything, and the second button
' sets "0".
Option Compare Text
Public Class Form_UsernamePassword

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        ' When both expected values are empty, no check is required, so any input passes.
        If lbl_uName.Text = "" And lbl_uPassword.Text = "" Then
            lbl_UsernamePasswordResults.Text = "1"
            'Use this Line below to Turn this Username/Password requirement On/Off
            Exit Sub
        End If

        ' Username matching ignores case, but the password must match exactly, using an ordinal,
        ' case-sensitive comparison.
        If txt_Username.Text.ToUpper = lbl_uName.Text.ToUpper And String.Equals(txt_Password.Text, lbl_uPassword.Text, StringComparison.Ordinal) Then
            lbl_UsernamePasswordResults.Text = "1"
        Else
            lbl_UsernamePasswordResults.Text = "0"
        End If


    End Sub

    Private Sub Form_UsernamePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' For example, Form1.Left 100, Width 800 and own Width 300 give 100 + 400 - 150 = 350.
        Me.Left = CInt((Form1.Left + (Form1.Width / 2)) - (Me.Width / 2))
        Me.Top = CInt((Form1.Top + (Form1.Height / 2)) - (Me.Height / 2))

        lbl_UsernamePasswordResults.Text = "0"
        txt_Password.Text = ""
        txt_Username.Text = ""
        txt_Username.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        lbl_UsernamePasswordResults.Text = "0"
    End Sub

    Private Sub Form_UsernamePassword_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txt_Username.Focus()
    End Sub

End Class
