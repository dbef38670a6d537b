' Shows one line of a comma-separated charge file, named by lblFileName and the 1-based
' lblLineNumber, and lets the user rewrite or delete that line in place. The fields open locked,
' and Edit unlocks them together with Save. Save and Delete both read the whole file, turn CRLF
' breaks into single CR separators, change one array entry and then rewrite the entire file from
' the array before closing the form.
Option Compare Text
Public Class formHokLine


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub formHokLine_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Runs every time the form gains focus, so the editable fields and Save are locked again then;
    ''' only Edit unlocks them.
    ''' </summary>
    Private Sub formHokLine_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        btnSave.Enabled = False
        txtExpiry.Enabled = False
        txtTransSum.Enabled = False
        txtPrivRef.Enabled = False
        btnCancel.Focus()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        btnSave.Enabled = True
        txtExpiry.Enabled = True
        txtTransSum.Enabled = True
        txtPrivRef.Enabled = True
        txtExpiry.Focus()
    End Sub

    Private Sub btnDelLine_Click(sender As Object, e As EventArgs) Handles btnDelLine.Click
        Dim intFileLineNumber As Integer = 0
        Dim strMsg As String = ""
        Dim strTmpReadFromFile As String
        Dim aryTmpReadFromFile() As String

        strMsg = "שים לב," & vbCrLf & "מחיקת שורה לא ניתנת לביטול או שיחזור" & vbCrLf & "השורה נמחקת מקובץ המקור" & vbCrLf & "מומלץ לגבות את קובץ המקור לפני ביצוע מחיקות"
        ' This first dialog is a warning only and its result is ignored; each of the two
        ' confirmations after it must return nonzero or nothing is touched.
        Call ZG_Module.zMsg(strMsg, "OK", "", Nothing, Nothing, True)
        If ZG_Module.zMsg("השורה תימחק מקובץ החיובים" & vbCrLf & "לא ניתן יהיה לשחזר אותה" & vbCrLf & "נא לאשר", "אשר", "בטל", Nothing, Nothing, True) = 0 Then Exit Sub
        If ZG_Module.zMsg("השורה תימחק מקובץ החיובים" & vbCrLf & "לא ניתן יהיה לשחזר אותה" & vbCrLf & "אישור נוסף", "אשר", "בטל", Color.Red, Color.Yellow, True) = 0 Then Exit Sub
        txtCardNum.Text = ""
        txtExpiry.Text = ""
        txtPrivRef.Text = ""
        txtTransSum.Text = ""

        Using sr As New System.IO.StreamReader(lblFileName.Text, System.Text.Encoding.Default, True)
            strTmpReadFromFile = sr.ReadToEnd
            sr.Close()
        End Using
        ' Removing LF leaves CR as the lone separator, so the split on the first character of
        ' vbCrLf gives one entry per line, plus a trailing empty entry when the file ends with a
        ' break.
        strTmpReadFromFile = strTmpReadFromFile.Replace(vbLf, "")
        aryTmpReadFromFile = strTmpReadFromFile.Split(Microsoft.VisualBasic.vbCrLf)
        intFileLineNumber = CInt(lblLineNumber.Text) - 1 ' arrays count from 0
        aryTmpReadFromFile(intFileLineNumber) = ""

        'now write the file replacing its content
        Using wr As New System.IO.StreamWriter(lblFileName.Text, False, System.Text.Encoding.Default)
            wr.NewLine = vbCrLf ' the lines are read back split on CR (Mono's own NewLine is LF)
            For intFileLineNumber = 0 To aryTmpReadFromFile.Length - 1
                ' Every empty entry is dropped, so blank lines already in the file vanish too and
                ' later lines shift up in numbering.
                If aryTmpReadFromFile(intFileLineNumber) <> "" Then wr.WriteLine(aryTmpReadFromFile(intFileLineNumber))
            Next
            wr.Close()
        End Using

        Me.Close()

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim intFileLineNumber As Integer = 0
        Dim ix As Integer = 0
        Dim strTmpReadFromFile As String = ""
        Dim aryTmpReadFromFile() As String
        Dim aryTmpLine() As String
        Dim strTmpLine As String = ""
        Dim strTmp As String = ""
        ' On False nothing is read or written and focus returns to the expiry box.
        If ChkExpiry(txtExpiry.Text) = False Then
            txtExpiry.Focus()
            Exit Sub
        End If
        Using sr As New System.IO.StreamReader(lblFileName.Text, System.Text.Encoding.Default, True)
            strTmpReadFromFile = sr.ReadToEnd
            sr.Close()
        End Using
        strTmpReadFromFile = strTmpReadFromFile.Replace(vbLf, "")
        aryTmpReadFromFile = strTmpReadFromFile.Split(Microsoft.VisualBasic.vbCrLf)
        intFileLineNumber = CInt(lblLineNumber.Text) - 1 ' arrays count from 0

        'now write the file replacing its content
        Using wr As New System.IO.StreamWriter(lblFileName.Text, False, System.Text.Encoding.Default)
            wr.NewLine = vbCrLf ' the lines are read back split on CR (Mono's own NewLine is LF)
            For intFileLineNumber = 0 To aryTmpReadFromFile.Length - 1
                ' Only the target line is split and rebuilt; all other entries, empty ones
                ' included, are written back as read.
                If intFileLineNumber = CInt(lblLineNumber.Text) - 1 Then
                    aryTmpLine = aryTmpReadFromFile(intFileLineNumber).Split(",")
                    ' The newer layout is chosen when Form1's structure label contains the marker
                    ' text; it needs at least 20 comma fields or index 19 throws.
                    If Form1.lblHokStructure.Text.Contains("חדש") Then
                        ' CDbl throws on a non-numeric sum and normalizes the text, e.g. 12.50
                        ' becomes 12.5.
                        aryTmpLine(1) = CStr(CDbl(txtTransSum.Text))
                        ' Swaps the two halves of the typed expiry: 1225 becomes 2512.
                        strTmp = Mid(txtExpiry.Text, 3, 2) & Mid(txtExpiry.Text, 1, 2)
                        aryTmpLine(2) = strTmp
                        aryTmpLine(19) = txtPrivRef.Text
                    Else
                        ' The older layout holds the expiry as MMYY (column 1) and the private
                        ' reference in column 4, where the grid reads them.
                        aryTmpLine(1) = txtExpiry.Text
                        aryTmpLine(2) = CStr(CDbl(txtTransSum.Text))
                        aryTmpLine(4) = txtPrivRef.Text
                    End If
                    strTmp = ""
                    ' Rejoins the fields with commas, keeping the same field count as the line had
                    ' before.
                    For ix = 0 To aryTmpLine.Length - 1
                        strTmp = strTmp & aryTmpLine(ix)
                        If ix < aryTmpLine.Length - 1 Then strTmp = strTmp & ","
                    Next
                    aryTmpReadFromFile(intFileLineNumber) = strTmp
                End If
                wr.WriteLine(aryTmpReadFromFile(intFileLineNumber))
            Next
            wr.Close()
        End Using
        Me.Close()
    End Sub
End Class
