' Keeps a local comma-separated file of card holds and runs each hold through the gWS web service:
' a card is turned into a token, an approval is requested against that token, and the hold is
' later either charged or released, with the token deleted in both cases. The grid dgv_J5Trans is
' the in-memory copy of the file. Load_J5File fills it, SaveJ5File writes every cell back and
' reloads it, and LoadRowsData copies the current row into the detail boxes. Editing starts in
' new-row mode from Button9 or edit mode from Button6, and the text of lbl_FixedRecType records
' which mode is active. While a mode is active the other buttons are locked and Timer22 or Timer11
' blinks the active button, until CancelChanges or a save restores them. A new row needs Button11
' (token), then Button12 (approval), then Button8 (save), because Button8 refuses to save without
' both a token and a UID.
Option Compare Text
Imports System.IO
Imports System.Text

Public Class frmManageJ5

    ''' <summary>
    ''' Set by the first Activated event so the animated show runs only once; frmManageJ5_Load
    ''' clears it.
    ''' </summary>
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' Single path used by both Load_J5File and SaveJ5File; as a field initializer it is built from
    ''' Work_Folder when the form instance is created, so a later change to Work_Folder does not
    ''' move it.
    ''' </summary>
    Dim J5fName As String = Work_Folder & "\GarbeRio_J5_Trans.CSV"

    ''' <summary>
    ''' Asks for confirmation, and only a zMsg return of 1 closes the form; detail-box changes not
    ''' yet saved with Button8 are dropped, because only SaveJ5File writes the file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim msg As String = ""
        msg = "שים לב" & vbCrLf &
         "האם זכרת לשמור את כל שינויי הנתונים שביצעת?" & vbCrLf &
         "אם לא שמרת ותצא שום עידכון לא ייקלט" & vbCrLf & vbCrLf &
         "האם לצאת?"
        If zMsg(msg, "כן", "לא") = 1 Then
            Call Form_ShowHide_Animated(Me, False, Form_Animation_Direction.Defaults)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Toggling Visible on each tick blinks Button6 while a row is being edited; CancelChanges,
    ''' Button8 and SaveJ5File stop the timer and set Visible back to True so the button is not left
    ''' hidden.
    ''' </summary>
    Private Sub Timer11_Tick(sender As Object, e As EventArgs) Handles Timer11.Tick
        Button6.Visible = Not Button6.Visible
    End Sub

    ''' <summary>
    ''' Enters edit mode for the current row and refuses on an empty grid, since the edit writes
    ''' back into CurrentRow.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep() : Exit Sub
        End If

        ' This caption doubles as the mode flag: AddNewRow and Button12_Click compare it with the
        ' caption set in Button9_Click, and any other text is treated as edit mode.
        lbl_FixedRecType.Text = "פרטי עסקה קיימת"

        dgv_J5Trans.Enabled = False

        ' Button11 is enabled only for a row that has no token yet; Button12 stays enabled so a
        ' new approval can be requested on the existing token.
        If txt_Token.Text = "" Then
            Button11.Enabled = True
        Else
            Button11.Enabled = False
        End If

        Button12.Enabled = True

        Timer11.Enabled = True

        Button4.Enabled = False
        Button7.Enabled = False
        Button1.Enabled = False
        Button6.Enabled = False
        Button9.Enabled = False

        panel_Fixed.Enabled = True
        Button8.Visible = True
        Button10.Visible = True

        ' Card number, approval code, CVV2 and sum are locked in edit mode, so an edit cannot
        ' change the values tied to the row's existing approval.
        txt_ApprovalCode.Enabled = False
        txt_PAN.Enabled = False

        txt_CVV2.Enabled = False
        txt_AuthSum.Enabled = False

        txt_FullName.Focus()
    End Sub


    ''' <summary>
    ''' Prepares the form hidden and fully transparent, fills both combos, then loads the file into
    ''' the grid.
    ''' </summary>
    Private Sub frmManageJ5_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The test-fill button appears only when a debugger is attached or a Debug.DBG file sits
        ' in AppPath.
        If System.Diagnostics.Debugger.IsAttached Or File.Exists(AppPath & "\Debug.DBG") Then
            btn_BridanexFill.Visible = True
        End If

        lbl_J5Hints.Text = ""

        Loaded = False

        ' The form stays hidden and transparent until the first Activated event runs
        ' Form_ShowHide_Animated.
        Me.Hide()

        Me.Opacity = 0

        ' Each item has the form "code : text"; Button12_Click, ReleaseJ5 and ExecuteJ5 split on
        ' ':' and send the code, while AddNewRow stores the full item text in the file and
        ' LoadRowsData writes it back into the combo.
        cmb_CreditType.Items.Clear()
        cmb_CreditType.Items.Add("1 : רגיל")
        cmb_CreditType.Items.Add("2 : ישראקרדיט")
        cmb_CreditType.Items.Add("3 : חיוב מיידי")
        cmb_CreditType.Items.Add("6 : קרדיט")
        cmb_CreditType.Items.Add("8 : תשלומים")
        cmb_CreditType.SelectedIndex = 0

        cmb_TransType.Items.Clear()
        cmb_TransType.Items.Add("1 : חיוב")
        cmb_TransType.Items.Add("2 : פריקה")
        cmb_TransType.Items.Add("3 : חיוב מאולצת")
        cmb_TransType.Items.Add("6 : CASHBACK")
        cmb_TransType.Items.Add("7 : מזומן")
        cmb_TransType.Items.Add("11 : עסקה עם הוראת קבע")
        cmb_TransType.Items.Add("30 : בירור יתרה")
        cmb_TransType.Items.Add("53 : זיכוי")
        cmb_TransType.Items.Add("55 : טעינה")
        cmb_TransType.SelectedIndex = 0


        Load_J5File()

    End Sub

    ''' <summary>
    ''' Clears every detail box and locks exactly the boxes that Button9_Click unlocks; PAN and CVV2
    ''' have no column in the file, so clearing them here keeps them from carrying over to another
    ''' row.
    ''' </summary>
    Private Sub ResetFields()
        txt_FullName.Text = ""
        txt_PAN.Text = ""
        txt_Expiry.Text = ""
        txt_CVV2.Text = ""
        txt_ID.Text = ""
        txt_Phone.Text = ""
        txt_Email.Text = ""
        txt_Last4Digits.Text = ""

        txt_AuthSum.Text = ""
        txt_Token.Text = ""
        txt_ApprovalCode.Text = ""
        txt_UID.Text = ""

        txt_PAN.Enabled = False
        txt_ApprovalCode.Enabled = False
        txt_ApprovalCode.Enabled = False

        txt_Expiry.Enabled = False
        txt_CVV2.Enabled = False
        txt_ID.Enabled = False
        txt_AuthSum.Enabled = False
    End Sub
    ''' <summary>
    ''' Enters new-row mode. It does not check for rows, so it works on an empty grid.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        lbl_FixedRecType.Text = "פרטי עסקה חדשה"

        ' The boxes are cleared before they are unlocked, so nothing from the selected row leaks
        ' into the new one.
        ResetFields()

        dgv_J5Trans.Enabled = False

        txt_PAN.Enabled = True
        txt_ApprovalCode.Enabled = True
        txt_ApprovalCode.Enabled = True

        txt_Expiry.Enabled = True
        txt_CVV2.Enabled = True
        txt_ID.Enabled = True
        txt_AuthSum.Enabled = True

        Timer22.Enabled = True

        Button4.Enabled = False
        Button7.Enabled = False
        Button1.Enabled = False
        Button6.Enabled = False
        Button9.Enabled = False

        panel_Fixed.Enabled = True
        Button8.Visible = True
        Button10.Visible = True

        ' Button12 stays off until Button11_Click creates a token and enables it.
        Button12.Enabled = False
        Button11.Enabled = True

        txt_FullName.Focus()
    End Sub

    ''' <summary>
    ''' Blinks Button9 during new-row mode, the same way Timer11 blinks Button6.
    ''' </summary>
    Private Sub Timer22_Tick(sender As Object, e As EventArgs) Handles Timer22.Tick
        Button9.Visible = Not Button9.Visible
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Call CancelChanges()
    End Sub

    ''' <summary>
    ''' Leaves either mode without touching the grid or the file; Button12_Click also calls it after
    ''' a failed approval.
    ''' </summary>
    Private Sub CancelChanges()
        ResetFields()
        Timer11.Enabled = False
        Timer22.Enabled = False
        Button4.Enabled = True
        Button7.Enabled = True
        Button1.Enabled = True
        Button6.Enabled = True
        Button6.Visible = True
        Button9.Enabled = True
        Button9.Visible = True
        dgv_J5Trans.Enabled = True
        panel_Fixed.Enabled = False
        lbl_FixedRecType.Text = "פרטי עסקה"

        ' Refilling from the current row undoes any unsaved changes in the detail boxes.
        Call LoadRowsData()
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order, focuses the first one that fails and returns
    ''' False; ID is not required. For example, an expiry of "427" fails the length check, while a
    ''' CVV2 of "4201" passes because only a minimum of 3 characters is checked.
    ''' </summary>
    Private Function ChkFields() As Boolean
        ChkFields = True

        If txt_FullName.Text = "" Then
            txt_FullName.Focus()
            Return False
        ElseIf txt_PAN.Text = "" Then
            txt_PAN.Focus()
            Return False
        ElseIf txt_Expiry.Text = "" Then
            txt_Expiry.Focus()
            Return False
        ElseIf txt_Expiry.Text.Length <> 4 Then
            txt_Expiry.Focus()
            Return False
        ElseIf txt_CVV2.Text = "" Then
            txt_CVV2.Focus()
            Return False
        ElseIf txt_CVV2.Text.Length < 3 Then
            txt_CVV2.Focus()
            Return False
        ElseIf txt_Phone.Text = "" Then
            txt_Phone.Focus()
            Return False
        ElseIf txt_Email.Text = "" Then
            txt_Email.Focus()
            Return False
        ElseIf txt_AuthSum.Text = "" Then
            txt_AuthSum.Focus()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Creates a token for the card number through TokenHandler with action code 1. Any non-empty
    ''' Token that comes back is stored and unlocks Button12.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim RetCode As Integer = 0
        Dim msg As String = ""
        Dim Token As String = ""

        If ChkFields() = False Then
            Exit Sub
        End If

        ' The whole form is disabled during the web call so no other button can start a second
        ' request.
        Me.Enabled = False

        RetCode = gWS.OBMENO_TokenHandler(lbl_TerminalNum.Text, lbl_Password.Text, 1, Token, txt_PAN.Text, "")

        If RetCode = 0 Then
            'Continue

        ElseIf Math.Abs(RetCode) = 923 Then
            ' Math.Abs sends both 923 and -923 here, where the call is repeated with action code
            ' 7; the retry's return code is not checked, only whether Token came back filled.
            RetCode = gWS.OBMENO_TokenHandler(lbl_TerminalNum.Text, lbl_Password.Text, 7, Token, txt_PAN.Text, "")
        Else
            Me.Enabled = True

            ' Turns the numeric code into readable text for the failure message.
            RetCode = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, RetCode, msg)
            zMsg("הפעולה נכשלה" & vbCrLf &
                     msg,
                     "OK", "", Color.Red, Color.Yellow)
            msg = ""
        End If

        Me.Enabled = True

        ' Token is read back after the call, and a non-empty value on either path locks the card
        ' number and moves the user on to Button12.
        If Token <> "" Then
            txt_Token.Text = Token
            txt_PAN.Enabled = False
            Call zMsg("טוקן נוצר בהצלחה" & vbCrLf &
                      "כעת יש לבקש אישור",
                      "OK", "")

            Button11.Enabled = False
            Button12.Enabled = True
        End If

        Dim RetRes As String()
    End Sub

    ''' <summary>
    ''' Fills sample values into the detail boxes for testing; frmManageJ5_Load shows this button
    ''' only in debug conditions.
    ''' </summary>
    Private Sub btn_BridanexFill_Click(sender As Object, e As EventArgs) Handles btn_BridanexFill.Click

        txt_FullName.Text = "ישראל ישראלי"

        txt_PAN.Text = "5326100350001008"
        txt_Expiry.Text = "0322"
        txt_CVV2.Text = "420"
        txt_ID.Text = ""
        txt_Phone.Text = "0700000000"
        txt_Email.Text = "info@demo.example"
        txt_Last4Digits.Text = ""
        txt_AuthSum.Text = "100"
        txt_Token.Text = ""
        txt_ApprovalCode.Text = ""

    End Sub

    ''' <summary>
    ''' Requests an approval against the token for the sum in txt_AuthSum. On success it shows Last4
    ''' and the UID; on failure it may delete the token and always cancels the edit.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim RetCode As Integer = 0
        Dim msg As String = ""
        Dim Token As String = ""
        Dim StrArr As String()
        Dim ActionType As Integer = 5
        Dim tranMode As Integer = 0
        Dim tranAmount As Double = 0
        Dim entryMode As String = "50"
        Dim currency As Integer = 376
        Dim tranCredit As Integer = 0
        Dim TranCode As String = ""
        Dim Last4 As String = ""
        Dim EmvData As String = ""
        Dim BrandName As String = ""
        Dim result As String = ""
        Dim DBdate As String = ""
        Dim xmlTerminalList As String = ""
        Dim J5Data As String = ""
        Dim Track2 As String = ""
        Dim ExpDate As String = ""
        Dim TranUID As String = ""

        Me.Enabled = False

        msg = cmb_CreditType.Text
        StrArr = msg.Split(":")
        ' "8 : ..." splits to "8 ", which the implicit conversion to Integer reads as 8.
        tranCredit = StrArr(0)

        msg = cmb_TransType.Text
        StrArr = msg.Split(":")
        ' Unlike tranCredit this stays a string, so "53 : ..." yields "53 " with its trailing
        ' space.
        TranCode = StrArr(0)

        ' Swaps the two-character halves of the 4-character expiry that ChkFields requires, so
        ' "0427" becomes "2704"; ReleaseJ5 and ExecuteJ5 apply the same swap to the stored value.
        ExpDate = Mid(txt_Expiry.Text, 3, 2) & Mid(txt_Expiry.Text, 1, 2)

        ' Cleared before the call, so the request carries an empty approval code and a failed call
        ' leaves no old code on screen.
        txt_ApprovalCode.Text = ""

        Token = txt_Token.Text
        msg = ""
        ' Each call gets its own ID, as elsewhere in the program (a reused ID is refused as a duplicate).
        TransID = Local_GenerateGUID(True)

        ' The card is identified by Token, not by the card number; Last4 and the result XML are
        ' read only when RetCode is 0.
        RetCode = gWS.OBMENO_AshEMV_CNP_Transaction(lbl_TerminalNum.Text, lbl_Password.Text, TransID, ActionType, Token, ExpDate, txt_AuthSum.Text,
                                           txt_CVV2.Text, txt_ID.Text, txt_ApprovalCode.Text,
                                           tranMode, tranAmount, entryMode, currency, tranCredit, TranCode,
                                           0, 0, 0, "", "",
                                           Track2, "", "", "",
                                           "", Last4, EmvData, BrandName, result,
                                           DBdate, xmlTerminalList, J5Data)

        Me.Enabled = True

        If RetCode = 0 Then
            ' The fields behind the approval are locked, so the row that Button8 saves matches
            ' what was approved.
            txt_Last4Digits.Text = Last4
            txt_ApprovalCode.Enabled = False
            txt_Expiry.Enabled = False
            txt_CVV2.Enabled = False
            txt_ID.Enabled = False
            txt_AuthSum.Enabled = False

            ' Button8 refuses to save without this UID, and ReleaseJ5 and ExecuteJ5 later send it
            ' back to the service.
            TranUID = XML_GetNodeValue("UID", result)
            txt_UID.Text = TranUID

            ' Both buttons are switched off so another token or approval cannot be requested
            ' before Button8 saves this one.
            Button11.Enabled = False
            Button12.Enabled = False
            Call zMsg("אישור התקבל בהצלחה" & vbCrLf &
                      "כעת עדכן ושמור את הנתונים",
                      "OK", "")
        Else
            RetCode = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, RetCode, msg)
            Call zMsg("פעולת האישור נכשלה" & vbCrLf &
                      msg,
                      "OK", "", Color.Red, Color.Yellow)

            ' When the hold fails, the token just created is deleted and the edit is cancelled.
            ' This way no new token is left without a saved row. A token already saved with the row is kept.
            If lbl_FixedRecType.Text = "פרטי עסקה חדשה" OrElse CStr(dgv_J5Trans.Item("Token", dgv_J5Trans.CurrentRow.Index).Value) <> Token Then
            RetCode = gWS.OBMENO_TokenHandler(lbl_TerminalNum.Text, lbl_Password.Text, 0, Token, txt_PAN.Text, "")

            If RetCode = 0 Then
                Call zMsg("טוקן נמחק בהצלחה",
                        "OK", "")
                txt_Token.Text = ""
            Else
                msg = ""
                RetCode = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, RetCode, msg)
                Call zMsg("מחיקת הטוקן נכשלה" & vbCrLf &
                            msg,
                            "OK", "")
            End If
            End If

            ' Runs on every failure, whether or not the token was deleted, so the form always
            ' returns to browsing with the boxes reloaded from the current row.
            CancelChanges()
        End If

        msg = ""

    End Sub

    ''' <summary>
    ''' Saves the detail boxes as a new or updated row, but only after both a token and a UID exist.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If txt_Token.Text = "" Then
            zMsg("יש ליצר טוקן", "OK", "")
            Exit Sub
        End If

        If txt_UID.Text = "" Then
            zMsg("יש לבקש אישור", "OK", "")
            Exit Sub
        End If


        Call AddNewRow()

        ' SaveJ5File stops the blinking only when its write succeeds; these lines stop it even
        ' after a failed write.
        Timer11.Enabled = False
        Timer22.Enabled = False
        Button6.Visible = True
        Button9.Visible = True
    End Sub

    ''' <summary>
    ''' Builds one grid row from the detail boxes, adds it or overwrites the current row depending
    ''' on the mode caption, then saves the file.
    ''' </summary>
    Private Sub AddNewRow()
        Dim s As String = ""
        Dim StrArr As String()
        Dim RetVal As String = ""

        ' Normalizes the sum to two decimals, so "100" becomes "100.00" and "12.5" becomes
        ' "12.50".
        RetVal = Format(CDbl(txt_AuthSum.Text), "#####0.00")

        ' The values are joined with commas and split again, so their order must match the grid's
        ' column order for Rows.Add; a comma inside any value would become an extra cell and shift
        ' every later value one column right.
        s = ""
        s &= txt_FullName.Text & ","
        s &= txt_Last4Digits.Text & ","
        s &= txt_Token.Text & ","
        s &= txt_Expiry.Text & ","
        s &= txt_ID.Text & ","
        s &= txt_Phone.Text & ","
        s &= txt_Email.Text & ","
        s &= RetVal & ","
        s &= txt_ApprovalCode.Text & ","
        s &= txt_UID.Text & ","
        s &= cmb_CreditType.Text & ","
        s &= cmb_TransType.Text

        StrArr = Split(s, ",")

        ' A new row is appended at the end; edit mode writes each column by name into the current
        ' row instead.
        If lbl_FixedRecType.Text = "פרטי עסקה חדשה" Then
            dgv_J5Trans.Rows.Add(StrArr)
        Else
            dgv_J5Trans.Item("FullName", dgv_J5Trans.CurrentRow.Index).Value = txt_FullName.Text
            dgv_J5Trans.Item("Last4Digits", dgv_J5Trans.CurrentRow.Index).Value = txt_Last4Digits.Text
            dgv_J5Trans.Item("Token", dgv_J5Trans.CurrentRow.Index).Value = txt_Token.Text
            dgv_J5Trans.Item("Expiry", dgv_J5Trans.CurrentRow.Index).Value = txt_Expiry.Text
            dgv_J5Trans.Item("ID", dgv_J5Trans.CurrentRow.Index).Value = txt_ID.Text
            dgv_J5Trans.Item("Phone", dgv_J5Trans.CurrentRow.Index).Value = txt_Phone.Text
            dgv_J5Trans.Item("eMail", dgv_J5Trans.CurrentRow.Index).Value = txt_Email.Text
            dgv_J5Trans.Item("ApprovalSum", dgv_J5Trans.CurrentRow.Index).Value = RetVal
            dgv_J5Trans.Item("ApprovalCode", dgv_J5Trans.CurrentRow.Index).Value = txt_ApprovalCode.Text
            dgv_J5Trans.Item("UID", dgv_J5Trans.CurrentRow.Index).Value = txt_UID.Text
            dgv_J5Trans.Item("CreditType", dgv_J5Trans.CurrentRow.Index).Value = cmb_CreditType.Text
            dgv_J5Trans.Item("TranType", dgv_J5Trans.CurrentRow.Index).Value = cmb_TransType.Text
        End If

        ' SaveJ5File rewrites the file and reloads the grid, which also restores the buttons and
        ' the neutral caption.
        Call SaveJ5File()

        panel_Fixed.Enabled = False
        dgv_J5Trans.Enabled = True

    End Sub
    ''' <summary>
    ''' Writes each grid row except the new-row placeholder as one line of its cell values in column
    ''' order, joined by commas without quoting, and overwrites the file. With zero rows the file
    ''' ends up with no lines, and Load_J5File then reports it as not found.
    ''' </summary>
    Private Sub SaveJ5File()
        Dim fName As String = J5fName
        Dim s As String = ""

        Try
            ' Empty cells are written as empty strings so every line keeps the same number of
            ' fields.
            Dim csvLines = From row In dgv_J5Trans.Rows.Cast(Of DataGridViewRow)()
                           Where Not row.IsNewRow
                           Select Array.ConvertAll(Of DataGridViewCell, String)(row.Cells.Cast(Of DataGridViewCell)().ToArray(), Function(c) If(c.Value IsNot Nothing, c.Value.ToString, ""))

            Using f As New StreamWriter(fName, False, Encoding.Default)
                For Each csv As String() In csvLines
                    f.WriteLine(String.Join(",", csv))
                Next
                f.Close()
            End Using

            ' These resets run only when the write succeeds; on an exception the message is shown
            ' and the form stays in its current mode.
            Timer1.Enabled = False
            Timer2.Enabled = False
            Timer11.Enabled = False
            Timer22.Enabled = False
            Button4.Enabled = True
            Button7.Enabled = True
            Button1.Enabled = True
            Button6.Enabled = True
            Button6.Visible = True
            Button9.Enabled = True
            Button9.Visible = True
            panel_Fixed.Enabled = False
            ' The reload replaces the grid with what was actually written and selects row 0, so
            ' after an edit the current row moves back to the top.
            Call Load_J5File()
            lbl_FixedRecType.Text = "פרטי עסקה"

        Catch ex As Exception
            s = ex.Message
            Call zMsg(s, "OK", "", Color.Red, Color.Yellow)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the file, one row per line, with each line split on commas and placed
    ''' into the columns by position.
    ''' </summary>
    Private Sub Load_J5File()
        Dim ln As String = ""
        Dim n As Integer = 0
        Dim fName As String = J5fName
        Dim s As String = ""
        Dim ss As String()


        ' Cleared first so a reload replaces the rows instead of appending to them.
        dgv_J5Trans.Rows.Clear()
        lbl_J5FileName.Text = fName
        lbl_J5RowsCounter.Text = 0

        ' An empty file is treated the same as a missing one, also when it holds only the byte-order
        ' mark that Encoding.Default writes under Mono (UTF-8).
        If File.Exists(fName) AndAlso (FileLen(fName) > Encoding.Default.GetPreamble().Length) Then
            ' The third argument lets a byte-order mark, if present, take precedence over
            ' Encoding.Default.
            Dim reader As New StreamReader(fName, System.Text.Encoding.Default, True)
            Do While reader.Peek() <> -1
                s = reader.ReadLine()
                ss = Split(s, ",")
                dgv_J5Trans.Rows.Add(ss)

            Loop
            reader.Close()

            ' Counted after loading, so the label shows the number of rows read from the file.
            lbl_J5RowsCounter.Text = dgv_J5Trans.Rows.Count
            dgv_J5Trans.FirstDisplayedScrollingRowIndex = 0
            ' Selecting the first row raises SelectionChanged, which fills the detail fields. Under
            ' Mono it does not fire here, so the current cell is set and the fields filled here.
            dgv_J5Trans.Rows(0).Selected = True
            dgv_J5Trans.CurrentCell = dgv_J5Trans.Rows(0).Cells(0)
            Call LoadRowsData()

            SetGridColumnsWidth()
        Else
            ' A missing or empty file clears the file name label as well as the counter.
            MsgBox("קובץ עסקאות מאושרות לא נמצא")
            lbl_J5RowsCounter.Text = 0
            lbl_J5FileName.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Rereads the file, replacing whatever the grid holds.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Call Load_J5File()

    End Sub

    ''' <summary>
    ''' Keeps the detail boxes in step with the selected row.
    ''' </summary>
    Private Sub dgv_J5Trans_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_J5Trans.SelectionChanged

        Call LoadRowsData()

    End Sub

    ''' <summary>
    ''' Copies the current row into the detail boxes by column name; on an empty grid it clears the
    ''' boxes and beeps instead.
    ''' </summary>
    Private Sub LoadRowsData()
        If dgv_J5Trans.Rows.Count = 0 Then
            ResetFields()
            Call Beep()
            Exit Sub
        End If

        txt_FullName.Text = dgv_J5Trans.Item("FullName", dgv_J5Trans.CurrentRow.Index).Value
        txt_Last4Digits.Text = dgv_J5Trans.Item("Last4Digits", dgv_J5Trans.CurrentRow.Index).Value
        txt_Expiry.Text = dgv_J5Trans.Item("Expiry", dgv_J5Trans.CurrentRow.Index).Value
        txt_Email.Text = dgv_J5Trans.Item("eMail", dgv_J5Trans.CurrentRow.Index).Value
        txt_Phone.Text = dgv_J5Trans.Item("Phone", dgv_J5Trans.CurrentRow.Index).Value
        txt_ID.Text = dgv_J5Trans.Item("ID", dgv_J5Trans.CurrentRow.Index).Value
        txt_Token.Text = dgv_J5Trans.Item("Token", dgv_J5Trans.CurrentRow.Index).Value
        txt_ID.Text = dgv_J5Trans.Item("ID", dgv_J5Trans.CurrentRow.Index).Value
        txt_AuthSum.Text = dgv_J5Trans.Item("ApprovalSum", dgv_J5Trans.CurrentRow.Index).Value
        txt_ApprovalCode.Text = dgv_J5Trans.Item("ApprovalCode", dgv_J5Trans.CurrentRow.Index).Value
        txt_UID.Text = dgv_J5Trans.Item("UID", dgv_J5Trans.CurrentRow.Index).Value
        cmb_CreditType.Text = CStr(dgv_J5Trans.Item("CreditType", dgv_J5Trans.CurrentRow.Index).Value)
        cmb_TransType.Text = CStr(dgv_J5Trans.Item("TranType", dgv_J5Trans.CurrentRow.Index).Value)

        ' The file has no columns for CVV2 or the card number, so these boxes are emptied rather
        ' than left with another row's values.
        txt_CVV2.Text = ""
        txt_PAN.Text = ""

    End Sub
    ''' <summary>
    ''' Switches the grid between sizing columns to their content and keeping fixed widths.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        SetGridColumnsWidth()

    End Sub

    ''' <summary>
    ''' AllCells fits each column to its content when CheckBox1 is checked; None otherwise leaves
    ''' the current widths in place.
    ''' </summary>
    Private Sub SetGridColumnsWidth()
        If CheckBox1.Checked = True Then
            dgv_J5Trans.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Exit Sub
        End If

        dgv_J5Trans.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

    End Sub

    ''' <summary>
    ''' Scrolls to the top and selects row 0; it beeps on an empty grid.
    ''' </summary>
    Private Sub imgUP_Click(sender As Object, e As EventArgs) Handles imgUP.Click
        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep()
            Exit Sub
        End If

        dgv_J5Trans.FirstDisplayedScrollingRowIndex = 0
        dgv_J5Trans.Rows(0).Selected = True
    End Sub

    ''' <summary>
    ''' Makes the last row current, selects it and scrolls to it; it beeps on an empty grid.
    ''' </summary>
    Private Sub imgDOWN_Click(sender As Object, e As EventArgs) Handles imgDOWN.Click
        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep()
            Exit Sub
        End If

        ' The row is made current and selected first, then scrolled to, so the last row is both
        ' current and visible.
        dgv_J5Trans.CurrentCell = dgv_J5Trans.Item("FullName", dgv_J5Trans.RowCount - 1)
        dgv_J5Trans.Rows(dgv_J5Trans.RowCount - 1).Selected = True
        dgv_J5Trans.FirstDisplayedScrollingRowIndex = dgv_J5Trans.RowCount - 1
    End Sub

    ''' <summary>
    ''' Only the first activation shows the form with the animation; later activations return at
    ''' once.
    ''' </summary>
    Private Sub frmManageJ5_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Loaded Then Exit Sub

        Loaded = True

        Call Form_ShowHide_Animated(Me, True, Form_Animation_Direction.Defaults)
    End Sub

    ''' <summary>
    ''' Releases the hold on the current row and deletes its token, after two confirmations.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim s As String = ""
        Dim RetCode As Integer = 0
        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep()
            Exit Sub
        End If

        Dim cName As String = dgv_J5Trans.Item("FullName", dgv_J5Trans.CurrentRow.Index).Value
        Dim ApprovalSum As String = dgv_J5Trans.Item("ApprovalSum", dgv_J5Trans.CurrentRow.Index).Value

        s = cName & " - " & ApprovalSum

        ' A zMsg return of 0 at either prompt stops before any web call is made.
        If zMsg(s & vbCrLf &
                "שיחרור תפיסת אובליגו וביטול אישור",
                "כן", "לא") = 0 Then
            Exit Sub
        End If

        If zMsg(s & vbCrLf &
                "שיחרור תפיסת אובליגו וביטול אישור" & vbCrLf &
                "לאחר האישור לא ניתן יהיה לבטל את הפעולה" & vbCrLf &
                "אישור נוסף",
                "כן", "לא") = 0 Then
            Exit Sub
        End If

        s = ""

        ' The form stays disabled until ReleaseJ5 returns, which blocks other actions during its
        ' web calls.
        Me.Enabled = False
        Call ReleaseJ5()
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Releases the hold for the current row, then deletes its token, and removes the row and
    ''' rewrites the file only after both calls succeed. If the release fails nothing else happens;
    ''' if only the token deletion fails, the row stays in the file. Any exception, such as a
    ''' missing cell value, is shown in a message.
    ''' </summary>
    Private Sub ReleaseJ5()
        Dim rr As String = ""
        Dim StrArr As String()
        Dim s As String = ""
        Dim ExpDate As String = ""
        Dim CardNumber As String = ""
        Dim CustID As String = ""
        Dim TranUID As String = ""
        Dim CardAuthSum As String = ""
        Dim TranType As String = ""
        Dim TranCredit As String = ""
        Dim E As Integer = 0
        Dim Token As String = ""
        Dim ActionType As Integer = 0
        Dim tranMode As Integer = 0
        Dim tranAmount As Double = 0
        Dim entryMode As String = "50"
        Dim currency As Integer = 376
        Dim Last4 As String = ""
        Dim EmvData As String = ""
        Dim BrandName As String = ""
        Dim result As String = ""
        Dim DBdate As String = ""
        Dim xmlTerminalList As String = ""
        Dim CardExpiration As String = ""
        Dim VoucherNum As String = ""
        Dim ApprovalCode As String = ""
        Dim RelTransID As String = ""

        Try
            Token = dgv_J5Trans.Item("Token", dgv_J5Trans.CurrentRow.Index).Value
            ApprovalCode = dgv_J5Trans.Item("ApprovalCode", dgv_J5Trans.CurrentRow.Index).Value
            CustID = dgv_J5Trans.Item("ID", dgv_J5Trans.CurrentRow.Index).Value
            TranUID = dgv_J5Trans.Item("UID", dgv_J5Trans.CurrentRow.Index).Value
            CardAuthSum = dgv_J5Trans.Item("ApprovalSum", dgv_J5Trans.CurrentRow.Index).Value

            rr = dgv_J5Trans.Item("Expiry", dgv_J5Trans.CurrentRow.Index).Value
            ' Applies the same half-swap as Button12_Click to the stored expiry, so "0427" becomes
            ' "2704".
            ExpDate = Mid(rr, 3, 2) & Mid(rr, 1, 2)

            rr = dgv_J5Trans.Item("CreditType", dgv_J5Trans.CurrentRow.Index).Value
            StrArr = rr.Split(":")
            ' Trim drops the space before ':', so "6 : ..." yields "6".
            TranCredit = StrArr(0).Trim

            rr = dgv_J5Trans.Item("TranType", dgv_J5Trans.CurrentRow.Index).Value
            StrArr = rr.Split(":")
            TranType = StrArr(0).Trim

            ' Sends the stored UID, token, sum and approval code of the row; RelTransID is passed
            ' as an empty string.
            E = gWS.OBMENO_AshEMV_ReleaseJ5(lbl_TerminalNum.Text, lbl_Password.Text, RelTransID, TranUID, Token, ExpDate, CardAuthSum,
                                         CustID, ApprovalCode, entryMode, TranCredit, TranType, EmvData, BrandName, result, CardExpiration)

            rr = XML_formatXML(result)

            ' On failure the error text is shown and the method returns, leaving both the row and
            ' the token in place.
            If E = 0 Then
                Call zMsg("פעולת שחרור האובליגו עברה בהצלחה" & vbCrLf &
                "כעת ישוחרר ויבוטל הטוקן",
                "OK", "")
            Else
                rr = ""
                E = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, E, rr)

                Call zMsg("פעולת שיחרור האובליגו נכשלה" & vbCrLf &
                    rr,
                        "OK", "", Color.Red, Color.Yellow)
                Exit Sub
            End If

            rr = ""
            ' Action code 0 is the same token deletion Button12_Click uses after a failed
            ' approval; txt_PAN was cleared by LoadRowsData when the row was shown.
            E = gWS.OBMENO_TokenHandler(lbl_TerminalNum.Text, lbl_Password.Text, 0, Token, txt_PAN.Text, "")

            If E = 0 Then
                ' The row is removed before SaveJ5File so the rewritten file no longer contains
                ' it.
                dgv_J5Trans.Rows.RemoveAt(dgv_J5Trans.CurrentRow.Index)
                Call SaveJ5File()
                Call zMsg("טוקן נמחק בהצלחה" & vbCrLf &
                "שורת העסקה נמחקה בהצלחה מקובץ האישורים",
                "OK", "")
            Else
                rr = ""
                E = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, E, rr)
                Call zMsg("מחיקת הטוקן נכשלה" & vbCrLf &
                            rr & vbCrLf &
                        "שורת העסקה לא נמחקה מקובץ האישורים",
                        "OK", "")
            End If

        Catch ex As Exception
            rr = ex.Message
            Call zMsg(rr, "OK", "", Color.Red, Color.Yellow)
        End Try


    End Sub

    ''' <summary>
    ''' Charges against the current row's approval after two confirmations, with the form disabled
    ''' while ExecuteJ5 runs.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim s As String = ""
        Dim RetCode As Integer = 0
        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep()
            Exit Sub
        End If

        Dim cName As String = dgv_J5Trans.Item("FullName", dgv_J5Trans.CurrentRow.Index).Value
        Dim ApprovalSum As String = dgv_J5Trans.Item("ApprovalSum", dgv_J5Trans.CurrentRow.Index).Value

        s = cName & " - " & ApprovalSum

        If zMsg(s & vbCrLf &
                "מימוש האישור וביצוע חיוב",
                "כן", "לא") = 0 Then
            Exit Sub
        End If

        If zMsg(s & vbCrLf &
                "מימוש האישור וביצוע חיוב" & vbCrLf &
                "אישור נוסף",
                "כן", "לא") = 0 Then
            Exit Sub
        End If

        s = ""

        Me.Enabled = False
        Call ExecuteJ5()
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Charges against the stored approval of the current row, then deletes the token in the same
    ''' way as ReleaseJ5, and removes the row only after both calls succeed.
    ''' </summary>
    Private Sub ExecuteJ5()
        Dim rr As String = ""
        Dim StrArr As String()
        Dim s As String = ""
        Dim ExpDate As String = ""
        Dim CardNumber As String = ""
        Dim CustID As String = ""
        Dim TranUID As String = ""
        Dim CardAuthSum As String = ""
        Dim TranType As String = ""
        Dim TranCredit As String = ""
        Dim E As Integer = 0
        Dim Token As String = ""
        Dim ActionType As Integer = 0
        Dim tranMode As Integer = 0
        Dim tranAmount As Double = 0
        Dim entryMode As String = "50"
        Dim currency As Integer = 376
        Dim Last4 As String = ""
        Dim EmvData As String = ""
        Dim BrandName As String = ""
        Dim result As String = ""
        Dim DBdate As String = ""
        Dim xmlTerminalList As String = ""
        Dim J5Amount As String = ""
        Dim XDTTrack2 As String = ""
        Dim ApprovalCode As String = ""

        Try
            Token = dgv_J5Trans.Item("Token", dgv_J5Trans.CurrentRow.Index).Value
            ApprovalCode = dgv_J5Trans.Item("ApprovalCode", dgv_J5Trans.CurrentRow.Index).Value
            CustID = dgv_J5Trans.Item("ID", dgv_J5Trans.CurrentRow.Index).Value
            TranUID = dgv_J5Trans.Item("UID", dgv_J5Trans.CurrentRow.Index).Value
            CardAuthSum = dgv_J5Trans.Item("ApprovalSum", dgv_J5Trans.CurrentRow.Index).Value

            rr = dgv_J5Trans.Item("Expiry", dgv_J5Trans.CurrentRow.Index).Value
            ExpDate = Mid(rr, 3, 2) & Mid(rr, 1, 2)

            rr = dgv_J5Trans.Item("CreditType", dgv_J5Trans.CurrentRow.Index).Value
            StrArr = rr.Split(":")
            TranCredit = StrArr(0).Trim

            rr = dgv_J5Trans.Item("TranType", dgv_J5Trans.CurrentRow.Index).Value
            StrArr = rr.Split(":")
            TranType = StrArr(0).Trim

            ' Passes the stored approval UID back to the service with the prefix "7,", so a UID of
            ' "abc" is sent as "7,abc".
            J5Amount = "7," & TranUID
            TransID = Local_GenerateGUID(True)

            ' CVV2 is sent empty because it is not kept in the file.
            E = gWS.OBMENO_AshEMV_CNP_Transaction(lbl_TerminalNum.Text, lbl_Password.Text, TransID, ActionType, Token, ExpDate, CardAuthSum, "", CustID, ApprovalCode,
                                               tranMode, tranAmount, entryMode, currency, TranCredit, TranType, 0, 0, 0, "", "",
                                               XDTTrack2, "", "", "", "", Last4, EmvData, BrandName, result, DBdate, xmlTerminalList, J5Amount)

            rr = XML_formatXML(result)

            If E = 0 Then
                Call zMsg("פעולת החיוב עברה בהצלחה" & vbCrLf &
                "כעת ישוחרר ויבוטל הטוקן",
                "OK", "")
            Else
                rr = ""
                E = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, E, rr)

                Call zMsg("פעולת החיוב נכשלה" & vbCrLf &
                    rr,
                        "OK", "", Color.Red, Color.Yellow)
                Exit Sub
            End If

            rr = ""
            E = gWS.OBMENO_TokenHandler(lbl_TerminalNum.Text, lbl_Password.Text, 0, Token, txt_PAN.Text, "")

            ' If the token deletion fails after a successful charge, the row stays in the file and
            ' the message says so.
            If E = 0 Then
                dgv_J5Trans.Rows.RemoveAt(dgv_J5Trans.CurrentRow.Index)
                Call SaveJ5File()
                Call zMsg("טוקן נמחק בהצלחה" & vbCrLf &
                "שורת העסקה נמחקה בהצלחה מקובץ האישורים",
                "OK", "")
            Else
                rr = ""
                E = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, E, rr)
                Call zMsg("מחיקת הטוקן נכשלה" & rr & vbCrLf &
                        "שורת העסקה לא נמחקה מקובץ האישורים",
                        "OK", "")
            End If

        Catch ex As Exception
            rr = ex.Message
            Call zMsg(rr, "OK", "", Color.Red, Color.Yellow)
        End Try


    End Sub

    ''' <summary>
    ''' Removes only the grid row and rewrites the file; no web call is made, so the token and hold
    ''' stay with the service. Any exception is caught and not shown.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim ename As String = ""

        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep()
            Exit Sub
        End If

        Try
            ename = dgv_J5Trans.Item("FullName", dgv_J5Trans.CurrentRow.Index).Value
            If zMsg("מחיקת שורה עבור" & vbCrLf &
                    ename, "כן", "לא") = 1 Then
                dgv_J5Trans.Rows.RemoveAt(dgv_J5Trans.CurrentRow.Index)
                Call SaveJ5File()
            End If

        Catch ex As Exception
            ename = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the file from the grid; it beeps and writes nothing when the grid is empty.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If dgv_J5Trans.Rows.Count = 0 Then
            Call Beep()
            Exit Sub
        End If

        Call SaveJ5File()

    End Sub

    ''' <summary>
    ''' Each MouseHover handler below puts a hint for its button into lbl_J5Hints, and the matching
    ''' MouseLeave handler clears it.
    ''' </summary>
    Private Sub Button4_MouseHover(sender As Object, e As EventArgs) Handles Button4.MouseHover
        lbl_J5Hints.Text = "טען מחדש את קובץ העסקאות המאושרות. אם לא שמרת את הקיים הוא יידרס"
    End Sub

    Private Sub Button4_MouseLeave(sender As Object, e As EventArgs) Handles Button4.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    Private Sub Button6_MouseHover(sender As Object, e As EventArgs) Handles Button6.MouseHover
        lbl_J5Hints.Text = "ערוך את נתוני העסקה (לא כל השדות ניתנים לעריכה לאחר אישור)"
    End Sub

    Private Sub Button6_MouseLeave(sender As Object, e As EventArgs) Handles Button6.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    Private Sub Button7_MouseHover(sender As Object, e As EventArgs) Handles Button7.MouseHover
        lbl_J5Hints.Text = "מחיקת השורה. שים לב - טוקן ואובליגו לא ישוחררו"
    End Sub

    Private Sub Button7_MouseLeave(sender As Object, e As EventArgs) Handles Button7.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    Private Sub Button9_MouseHover(sender As Object, e As EventArgs) Handles Button9.MouseHover
        lbl_J5Hints.Text = "הקמת לקוח ועסקה חדשים"
    End Sub

    Private Sub Button9_MouseLeave(sender As Object, e As EventArgs) Handles Button9.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    Private Sub Button5_MouseHover(sender As Object, e As EventArgs) Handles Button5.MouseHover
        lbl_J5Hints.Text = "שמירת קובץ העסקאות. ללא ביצוע שמירה השינויים לא יישמרו"
    End Sub

    Private Sub Button5_MouseLeave(sender As Object, e As EventArgs) Handles Button5.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    Private Sub Button15_MouseHover(sender As Object, e As EventArgs) Handles Button15.MouseHover
        lbl_J5Hints.Text = "מימוש העסקה והוצאתה לפועל. לאחר חיוב מוצלח הטוקן יימחק"
    End Sub

    Private Sub Button15_MouseLeave(sender As Object, e As EventArgs) Handles Button15.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    Private Sub Button16_MouseHover(sender As Object, e As EventArgs) Handles Button16.MouseHover
        lbl_J5Hints.Text = "ביטול ומחיקת השורה. טוקן ואובליגו ישוחררו"
    End Sub

    Private Sub Button16_MouseLeave(sender As Object, e As EventArgs) Handles Button16.MouseLeave
        lbl_J5Hints.Text = ""
    End Sub

    ''' <summary>
    ''' Sends the current token with action code 8 and, on success, shows the value returned in
    ''' Token in the card-number box.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim RetCode As Integer = 0
        Dim msg As String = ""
        Dim Token As String = txt_Token.Text

        If Token = "" Then
            Call Beep()
            Exit Sub
        End If

        ' Cleared first, so on failure the box stays empty instead of showing an earlier value.
        txt_PAN.Text = ""

        RetCode = gWS.OBMENO_TokenHandler(lbl_TerminalNum.Text, lbl_Password.Text, 8, Token, txt_PAN.Text, "")

        If RetCode = 0 Then
            txt_PAN.Text = Token
        Else
            RetCode = gWS.OBMENO_AshEMV_GetErrorDescription(lbl_TerminalNum.Text, lbl_Password.Text, RetCode, msg)
            Call zMsg("הפעולה נכשלה" & vbCrLf _
            & msg, "OK", "", Color.Red, Color.Yellow)
            msg = ""
        End If

    End Sub
End Class
