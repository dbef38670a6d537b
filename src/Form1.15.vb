Option Compare Text
Option Explicit On
#Const PRODUCTION = 1
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Login credentials"

    ''' <summary>
    ''' Returns True without asking when the credentials checkbox is off, or when no credentials
    ''' file exists (after a warning). Otherwise it reads two encrypted lines (user name, then
    ''' password), decrypts both with the shared key constant, and puts them on
    ''' Form_UsernamePassword as the values to match. It then hides this form and shows that form
    ''' modally. The dialog reports success by setting lbl_UsernamePasswordResults to "1"; any other
    ''' text counts as cancel.
    ''' </summary>
    Private Function Check_UsernamePassword() As Boolean
        Dim UsernamePasswordOK As Boolean = False
        Dim Username As String = ""
        Dim Password As String = ""

        If Not chkUsernamePassword.Checked Then 'אם לא מסומנת קבלת סיסמא אין צורך בה
            Return True
        End If

        'Check if we have stored username&password
        If Not IO.File.Exists(UsernamePasswordFN) Then
            ' zMsg returns here and the method still returns True, so a checked box with no stored
            ' credentials lets the user in.
            zMsg("שים לב" & vbNewLine &
                 "המערכת מסומנת לקליטת שם משתמש וסיסמא" & vbNewLine &
                 "אך נתונים אלה לא הוגדרו" & vbNewLine &
                 "נא להגדיר באמצעות לשונית שירות", "OK", "", Nothing, Nothing, True)
            Return True
        End If

        If IO.File.Exists(UsernamePasswordFN) Then
            ' The file is written by Set_UsernamePassword: line one is the encrypted user name and
            ' line two the encrypted password, both in the system default encoding.
            Using objReader As New IO.StreamReader(UsernamePasswordFN, System.Text.Encoding.Default, True)
                Username = objReader.ReadLine
                Password = objReader.ReadLine
                objReader.Close()
            End Using
        End If

        ' AES_Decrypt must use the same key constant as AES_Encrypt in Set_UsernamePassword, or
        ' the stored values will not round-trip.
        Username = AES_Decrypt(Username, TELNERA_FakePassword)
        Password = AES_Decrypt(Password, TELNERA_FakePassword)


        Form_UsernamePassword.lbl_uName.Text = Username
        Form_UsernamePassword.lbl_uPassword.Text = Password
        Form_UsernamePassword.lbl_Title.Text = "נא להזין שם משתמש וסיסמא"

        ' On a cancelled login the main form stays hidden and only the False result tells the
        ' caller what happened.
        Me.Hide()
        Form_UsernamePassword.ShowDialog()
        Dim done As DialogResult = IIf(Form_UsernamePassword.lbl_UsernamePasswordResults.Text = "1", DialogResult.OK, DialogResult.Cancel)

        If done = DialogResult.OK Then
            Me.Show()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Shows the same credentials dialog in set mode, with empty expected values, and on OK saves
    ''' the entered user name and password, encrypted, as the two lines that Check_UsernamePassword
    ''' reads. Cancelling writes nothing and still returns True. False is returned only when an
    ''' exception is caught. The Try is compiled in because PRODUCTION is defined as 1 above.
    ''' </summary>
    Private Function Set_UsernamePassword() As Boolean
        Dim UsernamePasswordOK As Boolean = False
        Dim Username As String = ""
        Dim Password As String = ""


#If PRODUCTION Then
        Try
#End If
            ' Empty expected values are passed so the dialog has nothing stored to compare against
            ' while new credentials are entered.
            Form_UsernamePassword.lbl_uName.Text = Username
            Form_UsernamePassword.lbl_uPassword.Text = Password
            Form_UsernamePassword.lbl_Title.Text = "נא להזין שם משתמש וסיסמא" & vbNewLine & "נתונים אלה ישמשו כזיהוי לכניסה למערכת"

            Form_UsernamePassword.ShowDialog()

            ' The dialog signals its result through the label text: "1" means OK and anything else
            ' means Cancel.
            Dim done As DialogResult = IIf(Form_UsernamePassword.lbl_UsernamePasswordResults.Text = "1", DialogResult.OK, DialogResult.Cancel)

            If done = DialogResult.OK Then
                Username = Form_UsernamePassword.txt_Username.Text
                Password = Form_UsernamePassword.txt_Password.Text

                Username = AES_Encrypt(Username, TELNERA_FakePassword)
                Password = AES_Encrypt(Password, TELNERA_FakePassword)

                'Store in INI File
                Using objWriter As New IO.StreamWriter(UsernamePasswordFN, False, System.Text.Encoding.Default)
                    ' The StreamWriter was opened with append False, so the file is replaced. The
                    ' result is exactly two lines in the order that Check_UsernamePassword reads
                    ' them.
                    objWriter.WriteLine(Username)
                    objWriter.WriteLine(Password)
                    objWriter.Close()
                End Using
            End If
            Return True

#If PRODUCTION Then
        Catch ex As Exception
            zMsg("ארעה שגיאת מערכת" & vbNewLine & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
            Return False
        End Try
#End If

    End Function

#End Region ' Login credentials


#Region "Form1"

    ''' <summary>
    ''' Sends the selected external charge file to the web service as one batch and, on success,
    ''' leaves FileTransID.dat in place. That file marks a pending batch whose answers
    ''' DoExternalFile_LOOP_DownloadFromWS fetches later. Before sending, the input file is cleaned
    ''' of empty lines, copied to &lt;TerminalNum&gt;_LastInputFile.old for that later download, and
    ''' renamed to &lt;name&gt;.OLD. The result files of the previous run are deleted. If an
    ''' exception is caught, the Catch has no Return, so the function returns the Boolean default,
    ''' False.
    ''' </summary>
    Private Function DoExternalFile_LOOP_Upload2WS() As Boolean
        Dim Proceed As Boolean = False
        Dim sWatch = New System.Diagnostics.Stopwatch()
        Dim WSfuncResult As Integer = 0
        Dim InputTXT As String = ""
        Dim Msg As String = ""
        Dim TransID As String = ""
        Dim start As DateTime = Now
        Dim span As System.TimeSpan
        Dim lines() As String
        Dim args() As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim TransactionString As String = ""
        Dim TransactionRefNum As String = ""
        Dim TransAmount As Double = 0
        Dim TerminalNumber As String = ""
        Dim TerminalPwd As String = ""
        Dim CardNumber As String = ""
        Dim CardExpiry As String = ""
        Dim BatchRef As String = ""
        Dim RocImServer As Boolean
        Dim POSnum As Integer = 100
        Dim cycleNum As Integer = 0
        Dim cycleCount As String = "00"
        Dim TransOKCounter As Integer = 0
        Dim TransFAILCounter As Integer = 0
        Dim TransactionResult As String = ""
        Dim TransOKStr As String = ""
        Dim TransFAILStr As String = ""
        Dim TransANSWERS_FN_Data As String = ""
        Dim TransOKStr_hdr As String = ""
        Dim TransFAILStr_hdr As String = ""
        Dim Summary As String = ""
        Dim InputFileName As String = ""
        Dim InputData As String = ""
        Dim OK_Counter As Integer = 0
        Dim OK_str As String = ""
        Dim TransOK_FN As String = ""
        Dim OK_Total As Double = 0
        Dim FAIL_Counter As Integer = 0
        Dim FAIL_str As String = ""
        Dim TransFAIL_FN As String = ""
        Dim FAIL_Total As Double = 0
        Dim TransANSWERS_FN As String = ""
        Dim PrivRef As String = ""
        Dim OutputTXT_FN As String = ""
        Dim OutputTXT_FN_Err As String = ""
        Dim TransSum As Double = 0
        Dim OutputData As String = ""
        Dim TransProcessCounter As Integer = 0
        Dim HOk_FN As String = ""
        Dim HUk_FN As String = ""
        Dim PrivRefNumber As String
        Dim InputTXTrowsCount As Integer
        Dim WS_CallResult As String
        Dim FileTransID_FN As String = Work_Folder & "\FileTransID.dat"

        ' CInt throws if the POS number box is not numeric. This line is outside the Try, so that
        ' exception reaches the caller.
        POSnum = CInt(txtPOSnum.Text)
        Msg = ""
        ' While FileTransID.dat exists, a batch is waiting for answers and no new batch may start.
        ' The marker is removed only after answers are processed, or when the upload itself fails.
        If File.Exists(FileTransID_FN) Then
            Msg &= "המערכת במצב המתנה לתוצאות העברת קובץ חיובים" & vbCrLf
            Msg &= "לא ניתן ליצר פעולת חיוב בקבצים נוספת לפני סיום התהליך הקודם" & vbCrLf
            Msg &= "נא היכנס ללשונית מורחב ובחר 'טען נתוני פעולה שהופסקה'"
            zMsg(Msg, "OK", "", Nothing, Nothing, True)
            Return False
        End If


        Try
            'assume text2process exists
            If Val(lblLineCounter.Text) <> lblCounter.Text Then
                Msg = "שים לב" & vbNewLine & _
                "הקובץ מכיל שורות ריקות ואינו תיקני" & vbNewLine & _
                "יש לתקנו ולנסות שוב" & vbNewLine & _
                "האם לנסות לתקן אוטומטית?"
                If zMsg(Msg, "כן", "לא", Color.Red, Color.Yellow, True) <> 1 Then
                    Return False
                End If
            End If

            If Not TextFile_Remove_EmptyLines(txtExternalFile.Text) Then
                Msg = "תקלה בניקוי שורות ריקות בקובץ הקלט"
                zMsg(Msg, "OK", "", Color.Red, Color.Yellow, True)
                Return False
            End If

            ' The count is taken again after cleanup, so the displayed "lines / limit" reflects
            ' the cleaned file.
            lblLineCounter.Text = HowManyLines(txtExternalFile.Text)
            lblLines_n_Limit.Text = lblLineCounter.Text & " / " & ExtendedFileLines.ToString.Trim

            If lblLineCounter.Text = 0 Then
                Msg = "קובץ הקלט ריק משורות"
                zMsg(Msg, "OK", "", Color.Red, Color.Yellow, True)
                Return False
            End If

            ' This copy is what DoExternalFile_LOOP_DownloadFromWS loads into the grid when
            ' txtExternalFile is empty. The answer lines are matched to its rows by index, so it
            ' must keep the same line order as the upload.
            File.Copy(txtExternalFile.Text, Work_Folder & "\" & TerminalNum & "_LastInputFile.old", True)

            lbExternalFile.Items.Clear()

            InputTXT = ""
            'ReadInputTXT
            Using objReader As New StreamReader(txtExternalFile.Text, System.Text.Encoding.Default)
                InputTXT = objReader.ReadToEnd()
                objReader.Close()
            End Using

            ' The file button stays disabled from here. None of the later return paths in this
            ' method enable it again.
            btnExternalFile.Enabled = False

            'clear temp results from lastHokRun
            OutputTXT_FN = Work_Folder & "\" & TerminalNum & _
            "_LastMultiTrans.TXT"

            ' Output files from the previous run are removed now, so old results cannot be
            ' mistaken for this batch's results. The download step writes them again.
            If File.Exists(OutputTXT_FN) Then
                File.Delete(OutputTXT_FN)
            End If

            Msg = Work_Folder & "\" & TerminalNum & _
            "_MultiTrans"
            TransOK_FN = Msg & ".OK"
            TransFAIL_FN = Msg & ".FAIL"
            TransANSWERS_FN = Msg & ".ANS"

            If File.Exists(TransOK_FN) Then
                File.Delete(TransOK_FN)
            End If

            If File.Exists(TransFAIL_FN) Then
                File.Delete(TransFAIL_FN)
            End If

            If File.Exists(TransANSWERS_FN) Then
                File.Delete(TransANSWERS_FN)
            End If

            ' The input file is moved aside to <name>.OLD, replacing any earlier .OLD, so the same
            ' file cannot be selected and sent twice by accident.
            InputFileName = txtExternalFile.Text & ".OLD"
            If File.Exists(InputFileName) Then
                File.Delete(InputFileName)
            End If
            File.Move(txtExternalFile.Text, (InputFileName))
            txtExternalFile.Text = ""

            ' Line endings are normalised to LF before splitting. A lone CR would survive inside a
            ' line.
            InputTXT = InputTXT.Replace(vbNewLine, vbLf)
            lines = InputTXT.Split(CChar(vbLf))

            InputTXT = ""
            For i = 0 To lines.Length - 1
                If lines(i).Trim = "" Then
                    Continue For
                End If
                lines(i) = lines(i).Replace(vbLf, "")
                ' Each non-blank line is made to end with a comma and rejoined with CRLF. For
                ' example, "5,120.00" becomes "5,120.00,". Blank lines are dropped a second time
                ' here.
                If Not lines(i).EndsWith(",") Then
                    lines(i) &= ","
                End If
                InputTXT &= lines(i) & vbNewLine
            Next i

            'generate TransID
            Msg = ""
            ' The TransID goes into the first line of the marker, and "BATCH" goes into the
            ' second. The download step reads that second line to choose between the Hok and Batch
            ' answer calls.
            TransID = Local_GenerateGUID(True)
            lbl_TransID.Text = TransID

            Using objWriter As New StreamWriter(FileTransID_FN, False, System.Text.Encoding.Default)
                objWriter.WriteLine(TransID)
                objWriter.WriteLine("BATCH")
                objWriter.Close()
            End Using

            'Execute Webservice
            Msg = ""

            ' A result of 0 means the web service accepted the batch. The marker is then kept,
            ' because the answers are fetched later.
            WSfuncResult = gWS.OBMENO_AshEMV_Put_BatchRequestsTXT(TerminalNum, TerminalPassword, TransID, InputTXT)

            Msg = ""
            If WSfuncResult = 0 Then
                Msg = "קובץ החיובים הועבר לשרת בהצלחה"
                zMsg(Msg, "OK", "", Nothing, Nothing, True)
                Return True
            End If

            ' On any non-zero result the marker is removed at once, so the terminal is not left in
            ' the waiting state for a batch the server did not take. Msg is then passed to
            ' GetErrorDescription and shown after the fixed prefix.
            File.Delete(FileTransID_FN)
            WSfuncResult = gWS.OBMENO_AshEMV_GetErrorDescription(TerminalNum, TerminalPassword, WSfuncResult, Msg)
            Msg = "קובץ החיובים לא הועלה לשרת" & vbNewLine & Msg
            zMsg(Msg, "OK", "", Color.Red, Color.Yellow, True)
            Return False

        Catch ex As Exception
            ' An exception after the marker was written also clears it, for the same reason as the
            ' failure path.
            If File.Exists(FileTransID_FN) Then
                File.Delete(FileTransID_FN)
            End If
            WaitForm.Close()
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Function
    ''' <summary>
    ''' Lets the user fetch the answers of a pending batch by hand, with error messages shown when
    ''' the answers are not ready.
    ''' </summary>
    Private Sub btn_ReloadFileTransResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReloadFileTransResults.Click
        DoExternalFile_LOOP_DownloadFromWS(True)
    End Sub
    ''' <summary>
    ''' Collects the answers for the batch named in FileTransID.dat, acknowledges them to the
    ''' server, splits them into OK and FAIL lists, and writes the .ANS, .OK, .FAIL and
    ''' _LastMultiTrans.TXT files. It then deletes the marker and the input copy, which ends the
    ''' waiting state. It returns True when nothing is pending and after a full run. It returns
    ''' False when answers are not ready yet or on an exception; in both cases the marker stays, so
    ''' the call can be repeated.
    ''' </summary>
    Private Function DoExternalFile_LOOP_DownloadFromWS(ByVal showErrorMsg As Boolean) As Boolean
        Dim UpdateResults As Boolean = False
        Dim FileTransID_FN As String = Work_Folder & "\FileTransID.dat"
        Dim WSfuncResult As Integer = 0
        Dim i As Integer = 0
        Dim InputTXT As String = ""
        Dim TransID As String = ""
        Dim ANSfields() As String
        Dim args() As String
        Dim TransactionRefNum As String = ""
        Dim TransactionResult As String = ""
        Dim TransAmount As String = ""
        Dim PrivRefNumber As String = ""
        Dim Msg As String = ""
        Dim TotalAmount As Double = 0
        Dim OK_Counter As Integer = 0
        Dim OK_str As String = ""
        Dim TransOK_FN As String = ""
        Dim OK_Total As Double = 0
        Dim FAIL_Counter As Integer = 0
        Dim FAIL_str As String = ""
        Dim TransFAIL_FN As String = ""
        Dim FAIL_Total As Double = 0
        Dim OutputTXT_FN As String = ""
        Dim TransANSWERS_FN As String = ""
        Dim ALLSum As String = ""
        Dim Summary As String = ""
        Dim OutputData As String
        Dim OutputTotalsWithcount As String

        If Not File.Exists(FileTransID_FN) Then
            WaitForm.Close()
            Msg = ""
            Msg &= "המערכת לא במצב המתנה לתוצאות עיבוד קובץ חיובים"
            zMsg(Msg, "OK", "", Nothing, Nothing, True)
            Return True
        End If


        Try
            ' The loop below reads column 2 of DGV_EMV_HokLlines by answer line index. After the
            ' upload cleared txtExternalFile, the grid is refilled from the saved input copy
            ' first.
            If txtExternalFile.Text = "" Then
                Msg = Work_Folder & "\" & TerminalNum & "_LastInputFile.old"
                DGV_HokLoadLines(Msg)
            End If

            lbl_TransID.Text = ""

            'ReadInputTXT
            Using objReader As New StreamReader(FileTransID_FN, System.Text.Encoding.Default, True)
                TransID = objReader.ReadLine
                Summary = objReader.ReadLine()
                objReader.Close()
            End Using
            TransID = TransID.Trim
            lbl_TransID.Text = TransID

            Msg = ""
            ' The second marker line selects the service call. "HOK" uses the Hok answers call,
            ' and any other value, such as the "BATCH" written by the upload, uses the Batch
            ' answers call.
            If (Summary.ToUpper = "HOK") Then
                WSfuncResult = gWS.OBMENO_AshEMV_Get_HokAnswersTXT(TerminalNum, TerminalPassword, TransID, OutputData)
            Else
                WSfuncResult = gWS.OBMENO_AshEMV_Get_BatchAnswersTXT(TerminalNum, TerminalPassword, TransID, OutputData)
            End If

            Msg = ""
            If WSfuncResult = 0 Then
                ' Answers are acknowledged to the server before they are parsed or saved here. If
                ' a later step throws, the marker stays, but the server has already been told that
                ' the answers were received.
                WSfuncResult = gWS.OBMENO_AshEMV_Ack_BatchAnswersTXT(TerminalNum, TerminalPassword, TransID)
                Msg = "קובץ תוצאות התקבל בהצלחה"
                zMsg(Msg, "OK", "", Nothing, Nothing, True)
            Else
                If showErrorMsg Then
                    WSfuncResult = gWS.OBMENO_AshEMV_GetErrorDescription(TerminalNum, TerminalPassword, WSfuncResult, Msg)
                    Msg = "קובץ תוצאות לא נמצא" & vbNewLine & "יתכן שהטיפול בו לא הסתיים עדיין" & vbNewLine & Msg
                    zMsg(Msg, "OK", "", Color.Red, Color.Yellow, True)
                End If
                ' Without showErrorMsg a missing answer is silent, so callers can poll without
                ' showing a message.
                Return False
            End If

            'clear temp results from lastHokRun
            OutputTXT_FN = Work_Folder & "\" & TerminalNum & "_LastMultiTrans.TXT"
            If File.Exists(OutputTXT_FN) Then
                File.Delete(OutputTXT_FN)
            End If

            Msg = Work_Folder & "\" & TerminalNum & "_MultiTrans"
            TransOK_FN = Msg & ".OK"
            TransFAIL_FN = Msg & ".FAIL"
            TransANSWERS_FN = Msg & ".ANS"

            If File.Exists(TransOK_FN) Then
                File.Delete(TransOK_FN)
            End If

            If File.Exists(TransFAIL_FN) Then
                File.Delete(TransFAIL_FN)
            End If

            If File.Exists(TransANSWERS_FN) Then
                File.Delete(TransANSWERS_FN)
            End If

            'Fill DataGridView
            OutputData = OutputData.Replace(vbCr, "")
            ' Removing CR and splitting on LF handles both CRLF and LF answers. Blank entries are
            ' skipped, but they still advance i.
            ANSfields = OutputData.Split(CChar(vbLf))
            InputTXT = ""
            OutputData = ""

            For i = 0 To ANSfields.Length - 1
                If ANSfields(i).Trim = "" Then
                    Continue For
                End If

                ' Each answer line must have at least 12 comma-separated fields, because field 11
                ' is read. A shorter line throws IndexOutOfRange, which the Catch reports.
                args = ANSfields(i).Split(CChar(","))
                TransactionRefNum = args(0)
                TransactionResult = args(1)
                TransAmount = args(4)
                ' The reference comes from grid row i, not from the answer. This assumes answer
                ' line i belongs to input row i, so a skipped blank answer line must also match a
                ' grid row.
                PrivRefNumber = DGV_EMV_HokLlines.Rows(i).Cells(2).Value.ToString.Trim
                Msg = args(11)
                ' The report line is built as: the reference number as three digits, then the
                ' amount through StringFormat with width 4 and "L", then the grid value with width
                ' 9 and "R", then the message in field 11. For example, field 0 "7" becomes "007".
                InputTXT &= CInt(TransactionRefNum).ToString("000") & " "
                InputTXT &= StringFormat(TransAmount, 4, "L") & " "
                InputTXT &= StringFormat(PrivRefNumber, 9, "R") & " "
                InputTXT &= Msg & vbNewLine
                TransAmount = ""

                ' With Option Strict off, field 0 is compared as a number. A value of 0 classes
                ' the line as OK, and any other value classes it as FAIL.
                If TransactionRefNum = 0 Then
                    'OK Transaction
                    OK_str &= InputTXT
                    ' Both totals add up the grid column 2 value, not the amount field of the
                    ' answer. CDbl throws if that cell is not numeric.
                    OK_Total += CDbl(PrivRefNumber)
                    OK_Counter += 1
                Else
                    'FAIL Transaction
                    FAIL_str &= InputTXT
                    FAIL_Total += CDbl(PrivRefNumber)
                    FAIL_Counter += 1
                    ' A failed entry gets its field 1 text on its own line, followed by a 40-dash
                    ' separator, so that entry spans three lines in the FAIL list.
                    FAIL_str &= TransactionResult & vbNewLine
                    FAIL_str &= New String("-"c, 40) & vbNewLine
                End If

                OutputData &= InputTXT

                InputTXT = ""
            Next i

            'Update User results
            WaitForm.Close()

            ' Length - 1 assumes that the answer text ends with a newline. For example, "a" LF "b"
            ' LF splits into 3 elements and reports 2 lines.
            InputTXT = (ANSfields.Length - 1).ToString & " שורות בוצעו" & vbNewLine
            ALLSum &= InputTXT & vbNewLine

            InputTXT = OK_Counter.ToString & " עסקאות מוצלחות"
            ALLSum &= InputTXT & vbNewLine
            InputTXT = FAIL_Counter.ToString & " עסקאות נכשלו"
            ALLSum &= InputTXT & vbNewLine

            MultiTransResultsForm.lbFAIL.Items.Clear()
            MultiTransResultsForm.lbOK.Items.Clear()
            MultiTransResultsForm.lbFAIL.SelectedIndex = -1
            MultiTransResultsForm.lbOK.SelectedIndex = -1

            ' OK_str and FAIL_str end with CRLF, so each split has an empty last element, which is
            ' added as an empty list item.
            ANSfields = OK_str.Split(New String() {vbCrLf}, StringSplitOptions.None)
            For i = 0 To ANSfields.Length - 1
                InputTXT = ANSfields(i)
                MultiTransResultsForm.lbOK.Items.Add(InputTXT)
            Next i

            ANSfields = FAIL_str.Split(New String() {vbCrLf}, StringSplitOptions.None)
            For i = 0 To ANSfields.Length - 1
                InputTXT = ANSfields(i)
                MultiTransResultsForm.lbFAIL.Items.Add(InputTXT)
            Next i

            zMsg(ALLSum, "OK", "", Color.Yellow, Color.Red, True)
            ' ResetHokFields and re-enabling the form come after the summary box, so the user sees
            ' the totals before the screen is reset.
            ResetHokFields()

            Me.Enabled = True
            WaitForm.Close()

            'Store New Results for historic data
            Using objWriter As New StreamWriter(OutputTXT_FN, False, System.Text.Encoding.Default)
                ' This index file holds the paths of the answers, OK and FAIL files, in that
                ' order, for later viewing of the last run.
                objWriter.WriteLine(TransANSWERS_FN)
                objWriter.WriteLine(TransOK_FN)
                objWriter.WriteLine(TransFAIL_FN)
                objWriter.Close()
            End Using

            'Write Answers from WebService
            Using objWriter As New StreamWriter(TransANSWERS_FN, False, System.Text.Encoding.Default)
                objWriter.WriteLine(OutputData)
                objWriter.Close()
            End Using

            'Add Totals of OK and FAIL files:
            OK_str &= New String("="c, 50) & vbNewLine & _
                    Format(OK_Total, "########0.00") & vbNewLine & _
                    New String("="c, 50) & vbNewLine

            FAIL_str &= New String("="c, 50) & vbNewLine & _
                    Format(FAIL_Total, "########0.00") & vbNewLine & _
                    New String("="c, 50) & vbNewLine


            OutputTotalsWithcount = ""


            ' The header names the selected terminal between "=" lines and is written at the top
            ' of both the OK and the FAIL file.
            OutputTotalsWithcount &= New String("="c, 50) & vbNewLine
            OutputTotalsWithcount &= cmbTerminalsList.Text & vbNewLine
            OutputTotalsWithcount &= New String("="c, 50) & vbNewLine & vbNewLine
            'Save to files
            Using objWriter As New StreamWriter(TransOK_FN, False, System.Text.Encoding.Default)
                objWriter.WriteLine(OutputTotalsWithcount)
                objWriter.WriteLine(OK_str)
                objWriter.Close()
            End Using

            Using objWriter As New StreamWriter(TransFAIL_FN, False, System.Text.Encoding.Default)
                objWriter.WriteLine(OutputTotalsWithcount)
                objWriter.WriteLine(FAIL_str)
                objWriter.Close()
            End Using

            ' Deleting the marker and the saved input copy ends the waiting state, so a new batch
            ' upload is allowed again.
            File.Delete(FileTransID_FN)
            File.Delete((Work_Folder & "\" & TerminalNum & "_LastInputFile.old"))

            ShowLastHokRunResults()

            Return True
        Catch ex As Exception
            WaitForm.Close()
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Chooses between the PIN pad and regular entry modes. With the default-CNP box checked, or
    ''' with the PIN pad option disabled and no Flex pad, it shows the regular panel and focuses the
    ''' amount box. Both radios are set, with Regular last. chkFlexOK runs at the end and can still
    ''' disable the PIN pad choice for an unpaired Flex pad.
    ''' </summary>
    Private Sub CheckDefaultCNP()
        If chkDefaultCNP.Checked Then
            RadioEMV_PinPad.Checked = True
            RadioEMV_Regular.Checked = True
            PanelEMV_Regular.Visible = True
            PanelEMV_Regular.Enabled = True
            txtEMV_TransSum.Focus()
        Else
            If RadioEMV_PinPad.Enabled Then
                ' The PIN pad is preselected only when it is enabled and a Flex or attached pad is
                ' checked. Otherwise the current choice is kept.
                If chkFlexPinPad.Checked Or chkPinPadAttached.Checked Then
                    RadioEMV_PinPad.Checked = True
                End If
            End If

            If Not RadioEMV_PinPad.Enabled And Not chkFlexPinPad.Checked Then
                RadioEMV_PinPad.Checked = True
                RadioEMV_Regular.Checked = True
                PanelEMV_Regular.Visible = True
                PanelEMV_Regular.Enabled = True
                txtEMV_TransSum.Focus()
            End If
        End If
        chkFlexOK()
    End Sub
    Private Sub btn_DefaultFileFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DefaultFileFolder.Click
        Dim FileFolder As String = ""
        ' ShowNewFolderButton is assigned twice and the last value, False, is the one the dialog
        ' uses. Starting at the current text box path opens the dialog at the folder already
        ' chosen.
        Dim fbd As New FolderBrowserDialog
        fbd.Description = "בחר מחיצת ברירת מחדל לקבצים"
        fbd.ShowNewFolderButton = True
        fbd.ShowNewFolderButton = False
        fbd.SelectedPath = txt_DefaultFileFolder.Text


        If fbd.ShowDialog = DialogResult.OK Then
            txt_DefaultFileFolder.Text = fbd.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Shows the tab control at fixed designer coordinates, or hides it and shows SysMsg in its
    ''' place. Positions are given in units of a 6 x 13 AutoScaleDimensions and multiplied by the
    ''' ratio of the current dimensions. For example, a current width of 12 gives sx = 2, so Left
    ''' becomes 24.
    ''' </summary>
    Private Sub SetTabControl1(ByVal Show As Boolean, ByVal SysMsg As String)
        If Show Then
            ' Designer units (AutoScaleDimensions 6 x 13), scaled as the form scaled its controls.
            Dim sx As Single = CurrentAutoScaleDimensions.Width / 6
            Dim sy As Single = CurrentAutoScaleDimensions.Height / 13
            ' Single values are converted to the Integer pixel properties implicitly, which rounds
            ' them.
            TabControl1.Left = 12 * sx
            TabControl1.Top = 49 * sy
            TabControl1.Width = 814 * sx
            TabControl1.Height = 492 * sy

            TabControl1.BringToFront()
            TabControl1.Visible = True
            ' The demo and debugger labels are brought forward after the tab control so they stay
            ' visible on top of it.
            lblDemoWarning.BringToFront()
            lblDebuggerMode.BringToFront()
        Else
            TabControl1.Visible = False
            lblSystemMessage.Text = SysMsg
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Applies only when the pad is described as "Flex Pinpad". The pad counts as paired when the
    ''' first line of PairedFlex.DAT equals TerminalNum. Because Option Compare Text is set, that
    ''' comparison ignores case. An unpaired pad forces regular entry and disables the PIN pad
    ''' option.
    ''' </summary>
    Private Sub chkFlexOK()
        Dim FN As String = ""
        Dim PairedTerminalNumber As String = ""
        Dim PairedOK As Boolean = False

        If lblPinPadDesc.Text <> "Flex Pinpad" Then Exit Sub

        FN = Work_Folder & "\PairedFlex.DAT"
        If File.Exists(FN) Then
            Using objReader As New StreamReader(FN, System.Text.Encoding.Default, True)
                PairedTerminalNumber = objReader.ReadLine
                objReader.Close()
            End Using

            If TerminalNum = PairedTerminalNumber Then
                PairedOK = True
            End If
        End If

        If PairedOK Then
            RadioEMV_PinPad.Enabled = True
        Else
            RadioEMV_Regular.Checked = True
            RadioEMV_PinPad.Enabled = False
            txtEMV_TransSum.Focus()
        End If
    End Sub
    Private Sub SetTranTypeOptions()
        Dim AutoZikuy As Boolean = False
        chkEMV_Zikuy.Enabled = chkZikuy.Checked
        cmbCurrency.Enabled = chkCurrency.Checked
        txtEMV_PrivRef.Enabled = chkPrivRef.Checked
        btnEMV_ChangeDirection.Enabled = chkPrivRef.Checked
        chkEMV_Zikuy.Enabled = False

        cmbTranType.Items.Clear()

        cmbTranType.Items.Add("01 - חיוב") ' Type = "01"
        cmbTranType.Items.Add("03 - חיוב מאולצת") ' Type = "03" COMP_CHARGE
        cmbTranType.Items.Add("06 - CASHBACK") ' Type = "06"
        cmbTranType.Items.Add("07 - מזומן") ' Type = "07"

        If chkZikuy.Checked Or lblSystemType.Text = "P" Or lblSystemType.Text = "A" Then
            cmbTranType.Items.Add("53 - זיכוי") ' Type = "53"
            chkEMV_Zikuy.Enabled = True
        End If

        If lblSystemType.Text = "P" Then
            cmbTranType.Enabled = False
            chkEMV_Zikuy.Enabled = False
        End If

        If lblSystemType.Text = "A" Then
            cmbTranType.Enabled = False
            chkEMV_Zikuy.Enabled = False
        End If

        ' If any of the three refund flags is set, the refund box is checked and, further below,
        ' all three flags are set to True together.
        If NormalZikuy Or AutoPOS_Zikuy Or PriorityZikuy Then
            chkEMV_Zikuy.Checked = True
            AutoZikuy = True
        End If

        ' The first entry, type 01, is selected every time the list is rebuilt, so the previous
        ' selection is not kept.
        cmbTranType.SelectedIndex = 0

        If AutoZikuy Then
            chkEMV_Zikuy.Checked = True
            PriorityZikuy = True
            AutoPOS_Zikuy = True
            NormalZikuy = True
        End If
    End Sub

    Private Sub btn_DeletePinPadINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeletePinPadINI.Click
        ' The relative name "PinPad.ini" resolves against the process working directory, which is
        ' the same place LocateMasofon writes it.
        If File.Exists("PinPad.ini") Then
            File.Delete("PinPad.ini")
            zMsg("קובץ נתוני מסופון נמחק בהצלחה", "OK", "", Nothing, Nothing, True)
        Else
            zMsg("לא נמצא קובץ נתוני מסופון למחיקה", "OK", "", Nothing, Nothing, True)
        End If
        If zMsg("האם לאתר ולזהות מסופון?", "כן", "לא", Nothing, Nothing, True) <> 1 Then Exit Sub
        LocateMasofon()
    End Sub
    Private Sub btn_LocateIdentifyPinPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LocateIdentifyPinPad.Click
        LocateMasofon()
    End Sub
    ''' <summary>
    ''' Asks AshEMV_GetPinPadInfo to detect the pad and shows the type and COM port it reports in
    ''' the label and the window title. If the user answers 1 (yes), it writes those values, with
    ''' the manufacturer and signature, as quoted keys under an [EMV_Pinpad] section in PinPad.ini.
    ''' The return value says only whether a pad was found, not whether the file was saved.
    ''' </summary>
    Private Function LocateMasofon() As Boolean
        Dim Pinpadfound As Boolean = False
        Dim Msg As String

        If AshEMV_GetPinPadInfo() Then
            lblPinPadID.Text = EMV_PinPad_Type & vbNewLine & _
                EMV_PinPad_ComPort

            Me.Text = AppTitle & " - " & EMV_PinPad_Type & " @ " & EMV_PinPad_ComPort
            Pinpadfound = True
        Else
            Pinpadfound = False
            zMsg("מסופון לא אותר", "OK", "", Color.Red, Color.Yellow, True)
        End If


        If Pinpadfound Then
            Msg = "מסופון אותר וזוהה בהצלחה" & vbNewLine & _
            "האם לשמור קובץ נתוני מסופון?"
            If zMsg(Msg, "כן", "לא", Nothing, Nothing, True) = 1 Then
                Using objWriter As New StreamWriter("PinPad.ini", False, System.Text.Encoding.Default)
                    objWriter.WriteLine()
                    objWriter.WriteLine("[EMV_Pinpad]")
                    objWriter.WriteLine()
                    objWriter.WriteLine("EMV_PinPad_ComPort = """ & EMV_PinPad_ComPort & """")
                    objWriter.WriteLine()
                    objWriter.WriteLine("EMV_PinPad_Type = """ & EMV_PinPad_Type & """")
                    objWriter.WriteLine("EMV_PinPad_Manufacturer = """ & EMV_PinPad_Manufacturer & """")
                    objWriter.WriteLine("EMV_PinPad_Signature = """ & EMV_PinPad_Signature & """")
                    objWriter.WriteLine()
                    objWriter.Close()
                End Using
                zMsg("נתוני מסופון נשמרו בהצלחה", "OK", "", Nothing, Nothing, True)
            End If
        End If

        Return Pinpadfound
    End Function

    ''' <summary>
    ''' Returns the input with every "&amp;", "&lt;" and "&gt;" removed. For example,
    ''' "a&lt;b&gt;&amp;c" gives "abc". If the loop throws, for example for a Nothing input, the
    ''' Catch returns an empty string.
    ''' </summary>
    Private Function BlackListSanitate(ByVal String2Test As String) As String
        Dim NotAllowed As String = "&<>"
        Dim i As Integer = 0
        Dim j As String = ""
        Dim Sanitated As String = ""
        Try
            For Each j In String2Test
                If Not NotAllowed.Contains(j) Then
                    Sanitated &= j
                End If
            Next
        Catch ex As Exception
            Sanitated = ""
        End Try
        Return Sanitated
    End Function

    ''' <summary>
    ''' The reference warning label is visible only while the reference box has focus, because
    ''' GotFocus shows it and LostFocus hides it.
    ''' </summary>
    Private Sub txtEMV_PrivRef_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMV_PrivRef.LostFocus
        lbl_PrivRefWarn.Visible = False
    End Sub
    Private Sub txtEMV_PrivRef_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMV_PrivRef.GotFocus
        lbl_PrivRefWarn.Visible = True
    End Sub
#End Region ' Form1

#Region "Flex"

    ''' <summary>
    ''' Decides whether the Flex pad should transmit again. It returns True when the last-transmit
    ''' file is missing, when its first line cannot be parsed by CDate, or when the gap is 3 days or
    ''' more.
    ''' </summary>
    Private Function FLEX_isNeed2Transmit() As Boolean
        Dim FN As String = Work_Folder & "\FlexPP_LastTransmitDate.TXT"
        Dim LastTransmitDate As String = ""
        Dim LastTransmitDate_dt As Date
        Dim NewerTransmitDate_dt As Date
        Dim GapDays As Long = 0

        Try
            If File.Exists(FN) Then
                Using objReader As New StreamReader(FN, System.Text.Encoding.Default, True)
                    LastTransmitDate = objReader.ReadLine
                    objReader.Close()
                End Using

                LastTransmitDate_dt = CDate(LastTransmitDate)
                ' DateDiff with DateInterval.Day counts calendar date boundaries, not full 24-hour
                ' periods. For example, from 23:00 on the 1st to 00:10 on the 4th gives 3, so the
                ' result is True. CDate parses using the current culture.
                GapDays = DateDiff(DateInterval.Day, LastTransmitDate_dt, Now)

                If GapDays >= 3 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try

    End Function


#End Region

End Class
