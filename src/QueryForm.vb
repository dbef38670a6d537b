' Turns the filter fields of a hidden query dialog into a WHERE clause held in sqlQuery, or an
' empty string when nothing is chosen or the dialog is cancelled. OK builds the clause and Cancel
' clears it. Both may reset the fields and then hide the form instead of closing it. Validating
' handlers reject bad sums, card numbers and transaction IDs before focus can leave those boxes.
' Option Compare Text makes the string tests below, such as the trailing " and " check, ignore
' case.
Option Compare Text

Imports System.ComponentModel

Public Class QueryForm

    Private Sub ClearFields()
        ' The form is hidden rather than disposed, so when the Form1 option is off the previous
        ' values are still there on the next opening. txtUID and txtVirtualTerminalNUM are never
        ' reset here.
        If Form1.chkClearQueryFields.Checked = False Then Exit Sub
        txtCardNum.Text = ""
        txtPrivRef.Text = ""
        dpStart.Value = Now
        dpEnd.Value = Now
        chkStart.Checked = False
        chkEnd.Checked = False
        txtSumStart.Text = ""
        txtSumEnd.Text = ""
        txtTransID.Text = ""
    End Sub

    Private Function SqlText(ByVal value As String) As String
        ' Doubling each single quote lets the typed text sit inside the quoted SQL literals built
        ' below.
        Return Replace(value, "'", "''")
    End Function

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim dateTo As DateTime
        dateTo = Now
        ' Each chosen filter appends "condition and ", and the last " and " is trimmed afterwards.
        sqlQuery = " where "

        'Chosen Options must be added ...

        If txtVirtualTerminalNUM.Text.Length > 0 Then
            sqlQuery = sqlQuery & "vTerminalNum='" & SqlText(txtVirtualTerminalNUM.Text) & "' and "
        End If

        If txtTransID.Text.Length > 0 Then
            sqlQuery = sqlQuery & "TransID='" & SqlText(txtTransID.Text) & "' and "
        End If

        If txtUID.Text.Length > 0 Then
            sqlQuery = sqlQuery & "ExtraInfo='" & SqlText(txtUID.Text) & "' and "
        End If

        If txtCardNum.Text.Length > 0 Then
            sqlQuery = sqlQuery & "CardNUM='" & SqlText(txtCardNum.Text) & "' and "
        End If

        If txtPrivRef.Text.Length > 0 Then
            sqlQuery = sqlQuery & "TransRef LIKE '%" & SqlText(txtPrivRef.Text) & "%' and "
        End If

        If chkStart.Checked = True Then
            sqlQuery = sqlQuery & "TransDate>='" & Format(dpStart.Value.Date, "yyyy-MM-dd") & "' and "
        End If
        If chkEnd.Checked = True Then
            ' Adding a day and comparing against that date's midnight includes transactions at any
            ' time on the chosen end day.
            dateTo = dpEnd.Value
            dateTo = dateTo.AddDays(1)
            sqlQuery = sqlQuery & "TransDate<='" & Format(dateTo.Date, "yyyy-MM-dd") & "' and "
        End If

        If txtSumStart.Text.Length > 0 Then
            ' Parsing with the current culture and writing with the invariant culture gives a dot
            ' decimal separator, so "1,234.50" in an en-US setting becomes 1234.50. The Validating
            ' handler refuses any text this parse would reject.
            sqlQuery = sqlQuery & "TransSum>='" & Decimal.Parse(txtSumStart.Text, Globalization.NumberStyles.Currency).ToString(Globalization.CultureInfo.InvariantCulture) & "' and "
        End If

        If txtSumEnd.Text.Length > 0 Then
            sqlQuery = sqlQuery & "TransSum<='" & Decimal.Parse(txtSumEnd.Text, Globalization.NumberStyles.Currency).ToString(Globalization.CultureInfo.InvariantCulture) & "' and "
        End If


        ' Mid is 1-based, so Mid(s, Len-4, 5) is the last five characters. Keeping Len-4
        ' characters drops " and" but keeps one space. With no filters, " where " (7 characters)
        ' ends in "here ", so it stays unchanged and the next line empties it.
        If Mid(sqlQuery, sqlQuery.Length - 4, 5) = " and " Then sqlQuery = Mid(sqlQuery, 1, sqlQuery.Length - 4) ' Remove last 'and'
        If Trim(sqlQuery) = "where" Then sqlQuery = "" 'No criteria set = do not search

        ' Clearing happens after the clause is built, because the clause reads the field values.
        ClearFields()
        ' Hiding keeps the instance so the caller can still read sqlQuery. DialogResult ends
        ' ShowDialog (under Mono hiding alone leaves the main window disabled).
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel gives the same empty string as a form with no criteria, so only DialogResult
        ' tells the two apart.
        sqlQuery = "" 'Mark no query
        ClearFields()
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub QueryForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ClearFields()
        ' The date pickers are synced directly because CheckedChanged does not fire when a box is
        ' already unchecked.
        dpStart.Enabled = chkStart.Checked
        dpEnd.Enabled = chkEnd.Checked
        txtCardNum.Focus()
    End Sub


    Private Sub chkEnd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnd.CheckedChanged
        dpEnd.Enabled = chkEnd.Checked
    End Sub

    Private Sub chkStart_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkStart.CheckedChanged
        dpStart.Enabled = chkStart.Checked
    End Sub

    Private Sub txtSumStart_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtSumStart.Validating
        Dim numVal As Decimal

        If txtSumStart.Text = "" Then Exit Sub

        ' Passing Nothing as the provider uses the current culture, which matches the later
        ' Decimal.Parse.
        If Decimal.TryParse(txtSumStart.Text, Globalization.NumberStyles.Currency, Nothing, numVal) = False Then
            With txtSumStart
                ' Turning HideSelection off keeps the selected bad text visible while the message
                ' box holds focus.
                .HideSelection = False
                .SelectAll()
                DisplayMSG("שגיאה", "נא להזין ערך כספי תקין", MsgBoxStyle.Critical)
                .HideSelection = True
            End With
            ' Cancelling validation keeps focus in the box until the value is fixed or cleared.
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSumEnd_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtSumEnd.Validating
        Dim numVal As Decimal

        If txtSumEnd.Text = "" Then Exit Sub

        If Decimal.TryParse(txtSumEnd.Text, Globalization.NumberStyles.Currency, Nothing, numVal) = False Then
            With txtSumEnd
                .HideSelection = False
                .SelectAll()
                DisplayMSG("שגיאה", "נא להזין ערך כספי תקין", MsgBoxStyle.Critical)
                .HideSelection = True
            End With
            e.Cancel = True
        End If
    End Sub

    Private Sub txtCardNum_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtCardNum.Validating
        Dim numVal As Decimal

        If txtCardNum.Text = "" Then Exit Sub

        ' A non-empty card number must be exactly four characters that also parse as an integer.
        ' The parsed value itself is discarded.
        If txtCardNum.Text.Length <> 4 Then
            DisplayMSG("שגיאה", "נא להזין מספר כרטיס תקין - 4 ספרות", MsgBoxStyle.Critical)
            e.Cancel = True
        Else
            If Decimal.TryParse(txtCardNum.Text, Globalization.NumberStyles.Integer, Nothing, numVal) = False Then
                With txtCardNum
                    .HideSelection = False
                    .SelectAll()
                    DisplayMSG("שגיאה", "נא להזין מספר כרטיס תקין - 4 ספרות", MsgBoxStyle.Critical)
                    .HideSelection = True
                End With
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub txtTransID_Validating(sender As Object, e As CancelEventArgs) Handles txtTransID.Validating
        Dim errMsg As String = ""
        If txtTransID.Text = "" Then Exit Sub

        ' Only the length of 36 characters is checked, not the content.
        If txtTransID.Text.Length <> 36 Then
            DisplayMSG("שגיאה", "נא להזין מזהה עסקה תקין בן 36 סימנים", MsgBoxStyle.Critical)
            e.Cancel = True
        End If
    End Sub
End Class
