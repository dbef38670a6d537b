Option Compare Text

Public Class Form_UserLogin
    ''' <summary>
    ''' When False, closing this form ends the whole application; it is set to True just before each
    ''' successful close so that only this form closes.
    ''' </summary>
    Dim bStayAliveAfterExit As Boolean = False
    Private Sub Form_UserLogin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Resetting on every load means a reopened form again ends the program if it is closed
        ' without a login.
        bStayAliveAfterExit = False
    End Sub

    Private Sub Form_UserLogin_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing by any route other than a successful login, such as the window's close box,
        ' terminates the program with End.
        If bStayAliveAfterExit = False Then
            End
        End If
    End Sub
    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        Dim sTerminalName As String = ""
        Dim sTerminalNumber As String = ""
        Dim iTerminalIndex As Int32 = -1
        Dim i As Int32 = 0
        Dim bLoginPassed As Boolean = False

        ' An empty field only beeps and moves focus, so it does not use up an attempt from
        ' lbl_Counter.
        If txt_TerminalNumber.Text = "" Then
            Beep()
            txt_TerminalNumber.Focus()
            Exit Sub
        End If
        If txt_TerminalPassword.Text = "" Then
            Beep()
            txt_TerminalPassword.Focus()
            Exit Sub
        End If

        ' Under Option Compare Text these comparisons ignore case. The manager entry closes the
        ' form without selecting any terminal in Form1.
        If txt_TerminalNumber.Text = lbl_ManagetUser.Text And txt_TerminalPassword.Text = lblManagerPassword.Text Then
            bStayAliveAfterExit = True
            Me.Close()
            Exit Sub
        End If

        ' cmb_Terminals, cmb_Passwords and cmb_Names are read as parallel lists, where one index
        ' describes one terminal, so a match selects that row in all three and the first match
        ' wins.
        For i = 0 To cmb_Terminals.Items.Count - 1
            If cmb_Terminals.Items(i) = txt_TerminalNumber.Text Then
                iTerminalIndex = i
                cmb_Terminals.SelectedIndex = iTerminalIndex
                cmb_Passwords.SelectedIndex = iTerminalIndex
                cmb_Names.SelectedIndex = iTerminalIndex
                Exit For
            End If
        Next
        ' For example, a name found at index 2 of cmb_Names has its password checked against index
        ' 2 of cmb_Passwords.
        If iTerminalIndex = -1 Then 'Terminal number not found, try check name
            For i = 0 To cmb_Names.Items.Count - 1
                If cmb_Names.Items(i) = txt_TerminalNumber.Text Then
                    iTerminalIndex = i
                    cmb_Terminals.SelectedIndex = iTerminalIndex
                    cmb_Passwords.SelectedIndex = iTerminalIndex
                    cmb_Names.SelectedIndex = iTerminalIndex
                    Exit For
                End If
            Next
        End If
        If iTerminalIndex >= 0 Then
            If txt_TerminalPassword.Text = cmb_Passwords.Items(iTerminalIndex) Then
                bLoginPassed = True
            End If
        End If

        If bLoginPassed Then
            ' Form1's list is searched for the first entry whose text contains this trimmed number
            ' as a substring.
            sTerminalNumber = cmb_Terminals.Items(iTerminalIndex).trim
            Form1.chkLockTerminals.Enabled = False
            For i = 0 To Form1.cmbTerminalsList.Items.Count - 1
                sTerminalName = Form1.cmbTerminalsList.Items(i)
                If sTerminalName.Contains(sTerminalNumber) Then
                    Form1.cmbTerminalsList.SelectedIndex = i
                    bStayAliveAfterExit = True
                    Me.Close()
                    Exit For
                End If
            Next
        Else
            ' The remaining attempts are kept as label text and converted implicitly; once they
            ' reach 0 the program ends.
            lbl_Counter.Text = lbl_Counter.Text - 1
            Beep()
            zMsg("סיסמא לא נכונה או לא נמצא מסוף מתאים", "OK", "", Color.Red, Color.Yellow, True)
            cmb_PickList.SelectedIndex = -1
            txt_TerminalNumber.Text = ""
            txt_TerminalPassword.Text = ""
            If lbl_Counter.Text = 0 Then
                End
            End If
            txt_TerminalNumber.Focus()
        End If
    End Sub

    Private Sub cmb_PickList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_PickList.SelectedIndexChanged
        Dim sTerminalCredentials As String = ""
        Dim iIndex As Int32 = 0
        Dim sNames() As String

        iIndex = cmb_PickList.SelectedIndex
        sTerminalCredentials = cmb_PickList.Text
        ' Only the part before the first "■" goes into the number box, and the password is left
        ' for the user to type.
        sNames = sTerminalCredentials.Split("■")
        txt_TerminalNumber.Text = sNames(0).Trim
        txt_TerminalPassword.Text = ""
        lbl_Msg.Text = ""
        txt_TerminalPassword.Focus()
    End Sub
End Class
