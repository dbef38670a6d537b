''' <summary>
''' Shows token counts from gWS.OBMENO_TokenHandler (operation code 3) and lets the user clean
''' tokens by age (operation code 9). The load reply is split on commas into T, which fills the
''' total, used and remaining labels. OK needs two confirmations before the clean call, then
''' refreshes the counts on success and closes the form whether or not the call succeeded.
''' </summary>
Public Class frmCleanOldTokens
    Dim T() As String

    Dim tNum As String = ""

    Private Sub frmCleanOldTokens_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = ""
        lblTotalTokens.Text = "0"
        lblUsedTokens.Text = "0"
        lblRemainingTokens.Text = "0"
        ' Picks the second entry, so the combo box must hold at least two items.
        cmbDays2Clean.SelectedIndex = 1
        LoadTokensInfo()
    End Sub
    Private Sub LoadTokensInfo()
        Dim sErr As String = ""
        Dim ErrNum As Int32 = -1

        ErrNum = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 3, sErr, "", "")
        If ErrNum = 0 Then
            ' A reply such as "100, 40, 60" gives labels 100, 40 and 60; fewer than three parts
            ' would throw.
            T = sErr.Split(","c)
            lblTotalTokens.Text = T(0).Trim
            lblUsedTokens.Text = T(1).Trim
            lblRemainingTokens.Text = T(2).Trim

        Else
            ErrNum = gWS.OBMENO_AshEMV_GetErrorDescription(TerminalNum, TerminalPassword, ErrNum, sErr)
            sErr = "שגיאה בגישה למערכת" & vbCrLf & sErr
            zMsg(sErr, "OK", "", Color.Red, Color.Yellow, True)
            ' Without readable counts, cleaning is blocked.
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim R As Integer = 0
        Dim sMsg As String = ""
        Dim ErrNum As Integer = 0


        sMsg = "ניקוי אסימונים לפי ימים" & vbCrLf & cmbDays2Clean.Text & " ימים "
        R = zMsg(sMsg, "כן", "לא", Nothing, Nothing, True)
        ' A result of 0 from either prompt stops before anything is sent.
        If R = 0 Then Exit Sub

        sMsg = "ניקוי אסימונים לפי ימים" & vbCrLf & cmbDays2Clean.Text & " ימים " & vbCrLf & vbCrLf & "אישור נוסף"
        R = zMsg(sMsg, "כן", "לא", Nothing, Nothing, True)
        If R = 0 Then Exit Sub

        Dim sRes As String = ""
        Dim Err As Integer = 0
        ' The combo text is sent unchanged as the day count.
        Err = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 9, cmbDays2Clean.Text, "", "")

        If Err = 0 Then
            ZG_Module.zMsg("הפעולה בוצעה בהצלחה", "OK", "", Nothing, Nothing, True)
            LoadTokensInfo()
        Else
            Err = gWS.OBMENO_AshEMV_GetErrorDescription(TerminalNum, TerminalPassword, Err, sRes)
            MsgBox(sRes)
        End If


        Me.Close()

    End Sub
End Class
