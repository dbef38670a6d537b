' Runs batch card charging from a comma-separated request file, and filters the debugger grid of
' past transactions. Loading a file resets the batch fields and caps the line count. It can
' rewrite the rows of a retry file from the local client table before filling the preview grid.
' Sending enforces the licence line limit and an internet check, then either polls a server-side
' loop or runs DoExternalFile_HOK once. DoExternalFile_HOK builds a 20-field request file, zips
' and uploads it under a new GUID saved in a marker file, polls ChkEMVHokResults for the answer
' zip, and splits the answers into OK and FAIL reports. While the marker file exists, no new batch
' can start.
Option Compare Text
Option Explicit On
Imports System.Text
Imports System.IO
Imports System.Management
Imports System.Security.Permissions
Imports EmvNetLibrary
Imports EmvPinpadLibrary
Imports TransEMV
Imports TransStructures

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private n As DateTime
    Private r As DateTime

#Region "Debugger"

    ''' <summary>
    ''' Clearing sqlQuery first means that unchecking the box removes any filter. When checked, the
    ''' dialog may fill the shared sqlQuery. Every " where " in it is stripped because
    ''' DataView.RowFilter takes only the condition expression.
    ''' </summary>
    Private Sub chkFilterDBG_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterDBG.CheckedChanged

        sqlQuery = ""
        If chkFilterDBG.Checked Then
            QueryForm.ShowDialog()
            sqlQuery = sqlQuery.Replace(" where ", "").Trim
        End If
        ' FilterDBG applies the filter and then FormatDataGridView restyles the rebound grid. An
        ' empty sqlQuery shows all rows.
        FilterDBG()
        FormatDataGridView()
    End Sub

    Private Sub FilterDBG()
        Dim l As Integer = 0

        ' Returns early only when the grid is empty and DS holds no table named "Table" to filter.
        If DataGridView2.RowCount < 1 AndAlso (DS Is Nothing OrElse Not DS.Tables.Contains("Table")) Then Exit Sub

        DS.Tables("Table").DefaultView.RowFilter = sqlQuery
        DataGridView2.DataSource = DS.Tables("Table").DefaultView
        ' lblRecCounter holds the row count after filtering. btnRetrieveSlip_Click reads it to
        ' decide whether anything can be loaded.
        lblRecCounter.Text = DataGridView2.Rows.Count

        ' Jumps to the last row only when there are at least three rows. For example, with 5 rows
        ' l = 4, so row 4 is scrolled to, selected and made current. With one or two rows, the
        ' selection is left as it is.
        l = DataGridView2.Rows.Count - 1
        If l > 1 Then
            DataGridView2.FirstDisplayedScrollingRowIndex = l
            DataGridView2.Rows(l).Selected = True
            DataGridView2.CurrentCell = DataGridView2.Item(0, l)
        End If
    End Sub

    Private Sub btnRetrieveSlip_Click(sender As Object, e As EventArgs) Handles btnRetrieveSlip.Click
        Dim TransID As String = ""

        ' The text "0" comes from FilterDBG when the filtered view has no rows.
        If lblRecCounter.Text = "0" Then Exit Sub

        Try
            ' Reads the TransID column of the current row. If there is no current row, the
            ' exception is caught below and its message is shown.
            TransID = DataGridView2.Item("TransID", DataGridView2.CurrentRow.Index).Value
            ' The shared AccountIT_TransID is set before LoadLastSlip runs, so the slip and the
            ' shared ID refer to the same transaction.
            AccountIT_TransID = TransID
            LoadLastSlip(TransID)
            TabControl1.SelectTab("TransResults")
        Catch ex As Exception
            zMsg("שגיאה" & vbCrLf & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

#End Region

#Region "Execute External BIN File"

    ''' <summary>
    ''' ResetHokFields runs before the dialog opens, so earlier batch state is gone even if the user
    ''' cancels. That state includes the mode choices, the preview grid and the send button.
    ''' </summary>
    Private Sub btnExternalFileLoader_Click(sender As Object, e As EventArgs) Handles btnExternalFileLoader.Click
        Dim myStream As Stream = Nothing
        Dim OpenFileDialog1 As New OpenFileDialog()

        ResetHokFields()
        OpenFileDialog1.InitialDirectory = txt_DefaultFileFolder.Text
        OpenFileDialog1.Filter = "REQ Files (*.REQ)|*.REQ|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtExternalFile.Text = OpenFileDialog1.FileName
            If txtExternalFile.Text.Length = 0 Then Exit Sub

            Dim lineCount As Long = 0
            Dim MyMSG As String = ""

            lineCount = HowManyLines(txtExternalFile.Text)
            ' Files over 5000 lines are rejected. The path and counter are cleared and the send
            ' button stays disabled.
            If lineCount > 5000 Then
                btnExternalFile.Enabled = False
                txtExternalFile.Text = ""
                lblLineCounter.Text = 0
                zMsg("לא ניתן להעביר יותר מ 5000 שורות בקובץ" & vbCrLf & "נא פצל את הקובץ למקטעים קטנים יותר", "OK", "", Color.Red, Color.Yellow, True)
            Else
                lblLineCounter.Text = lineCount
                ' Shows the counted lines against the licensed limit, for example "120 / 500".
                lblLines_n_Limit.Text = lblLineCounter.Text & " / " & ExtendedFileLines.ToString.Trim

                '---------------------------------------------------------------------------------------------------------------------
                ' הטבלה המעודכנת לקליטת נסיונות חוזרים נמצאת תחת שם הקובץ GarbeRio_Fixed_Clients.CSV.DAT
                Dim S1 As String = ""
                Dim aObf() As String
                Dim aOrig() As String
                Dim Buf() As String
                Dim Buf1() As String
                Dim i As Integer = 0
                Dim ii As Integer = 0

                Dim Frequest As String = ""
                Dim FREQ_crd As String = ""
                Dim Frequest_Full As String = ""
                Dim FREQ_Name As String = ""
                Dim FREQ_ID As String = ""
                Dim FREQ_card4 As String = ""
                ' Client table in Work_Folder used to refresh the rows of a retry file.
                Dim FREQ_FILE_OBF As String = Work_Folder & "\GarbeRio_Fixed_Clients.CSV.DAT"

                Dim FREQ_NewID As String = ""
                Dim EMV_NUMX As String = ""
                Dim EMV_ADD1 As String = ""
                Dim EMV_ADD2 As String = ""
                Dim EMV_ADD3 As String = ""
                Dim FILE_OUT_TXT As String = ""

                ' Retry mode depends only on the marker text appearing in the chosen path. A
                ' return of 1 is the first (yes) button, as everywhere zMsg is used in this form.
                If txtExternalFile.Text.Contains("__$__Retry__$__") Then
                    S1 = ""
                    S1 &= "שים לב" & vbCrLf
                    S1 &= "זהו קובץ נסיון חוזר לחיוב" & vbCrLf
                    S1 &= "האם לבצע ריענון לעידכון נתוני אשראי?"
                    If zMsg(S1, "כן", "לא", Nothing, Nothing, True) = 1 Then
                        '------------------------------------------------------------
                        ' קריאת הנתונים הנוכחיים
                        '------------------------------------------------------------
                        Using reader As StreamReader = New StreamReader(txtExternalFile.Text, System.Text.Encoding.Default)
                            S1 = reader.ReadToEnd
                            reader.Close()
                        End Using
                        ' Line endings are normalised to LF so that a single-character split gives
                        ' one entry per line for both CRLF and LF files.
                        S1 = S1.Replace(vbCrLf, vbLf)
                        aOrig = S1.Split(vbLf)

                        '------------------------------------------------------------
                        ' קריאה לנתוני לקוחות מעודכנים
                        '------------------------------------------------------------
                        Using reader As StreamReader = New StreamReader(FREQ_FILE_OBF, System.Text.Encoding.Default)
                            S1 = reader.ReadToEnd
                            reader.Close()
                        End Using
                        S1 = S1.Replace(vbCrLf, vbLf)
                        aObf = S1.Split(vbLf)

                        S1 = ""
                        ' The loop stops at the first empty line. Any rows after a blank line are
                        ' left out of the rewritten file.
                        For i = 0 To aOrig.Length - 1
                            S1 = aOrig(i)
                            If S1 = "" Then
                                Exit For
                            End If

                            '------------------------------------------------------------
                            ' בניה מחדש של הנתונים
                            '------------------------------------------------------------
                            Buf1 = S1.Split(",")
                            ' Each retry row needs at least five comma fields. Field 4 must
                            ' contain a colon, and the text before the colon is the key looked up
                            ' in the client table.
                            Frequest = Buf1(0)
                            FREQ_ID = Buf1(1)
                            EMV_ADD1 = Buf1(2)
                            EMV_ADD2 = Buf1(3)
                            EMV_ADD3 = Buf1(4)

                            '------------------------------------------------------------
                            ' חיפוש אחר הלקוח בקובץ הלקוחות המצופן המעודכן
                            '------------------------------------------------------------
                            Buf = EMV_ADD3.Split(":")
                            FREQ_crd = Buf(0).Trim
                            FREQ_card4 = Buf(1).Trim
                            ' The row's own ID is kept unless a matching client row is found.
                            FREQ_NewID = FREQ_ID
                            ' Linear search, and the first table row whose column 0 equals the key
                            ' wins. Under Option Compare Text this = comparison ignores case. The
                            ' match replaces field 0 with the decrypted column 2 and the ID with
                            ' column 3. For example, row "A,17,x,y,K9:1234" with table row
                            ' "K9,…,<enc>,22" becomes "<decrypted>,22,x,y,K9:1234".
                            For ii = 0 To aObf.Length - 1
                                S1 = aObf(ii)
                                Buf1 = S1.Split(",")
                                If Buf1(0) = FREQ_crd Then
                                    EMV_NUMX = Buf1(2)
                                    Frequest = AES_Decrypt(EMV_NUMX, TELNERA_FakePassword)
                                    FREQ_NewID = Buf1(3)
                                    S1 = ""
                                    Exit For
                                End If
                            Next
                            ' Only fields 0–4 are written back, so any extra fields in a source
                            ' row are dropped. Every row ends with CRLF.
                            FILE_OUT_TXT &= Frequest & "," & FREQ_NewID & "," & EMV_ADD1 & "," & EMV_ADD2 & "," & EMV_ADD3 & vbCrLf
                            S1 = ""
                        Next

                        '------------------------------------------------------------
                        ' שמירת קובץ מעודכן
                        '------------------------------------------------------------
                        Using writer As New StreamWriter(txtExternalFile.Text, False, System.Text.Encoding.Default)
                            writer.Write(FILE_OUT_TXT)
                            writer.Close()
                        End Using

                        zMsg("קובץ חיובים עודכן מטבלת לקוחות", "OK", "", Nothing, Nothing, True)
                    End If
                End If

                DGV_HokLoadLines(txtExternalFile.Text)
            End If
        End If
    End Sub

#Region "Miscelaneous"

    Private Sub btnExternalFile_Click(sender As Object, e As EventArgs) Handles btnExternalFile.Click
        Dim S1 As String = ""

        ' Licence limits are skipped while the debugger-mode label is visible.
        If Not lblDebuggerMode.Visible Then
            ' An ExtendedFileLines of 0 means demo mode, which allows at most two lines.
            If ExtendedFileLines = 0 Then
                If Val(lblLineCounter.Text) > 2 Then
                    S1 = "מערכת העברת קבצים מחייבת רשיון מורחב" & vbCrLf & "במצב הדגמה ניתן להזין שתי רשומות לקוח בלבד" & vbCrLf & "לרכישת רשיון מורחב אנא פנה ללתמיכה"
                    zMsg(S1, "OK", "", Color.Red, Color.Yellow, True)
                    Exit Sub
                End If
            Else
                ' Otherwise the count must stay strictly below the licence. With a limit of 100,
                ' 99 lines pass and 100 are refused.
                If Val(lblLineCounter.Text) >= ExtendedFileLines Then
                    S1 = "מערכת העברת קבצים מחייבת רשיון מורחב" & vbCrLf & "היגעת למכסת הרשומות אשר רכשת" & vbCrLf & "לרכישה או הגדלת המכסה אנא פנה לתמיכה"
                    zMsg(S1, "OK", "", Color.Red, Color.Yellow, True)
                    Exit Sub
                End If
            End If
        End If

        If Not radioExecuteHOK.Checked And Not radioExecuteLoop.Checked Then
            S1 = "בחר תחילה איך לבצע את שיגור קובץ החיובים"
            zMsg(S1, "OK", "", Nothing, Nothing, True)
            Exit Sub
        End If

        If txtExternalFile.Text.Length = 0 Then Exit Sub

        lblExternalFile.Text = txtExternalFile.Text
        ' lblExternalFile keeps the path only for loop mode. It is blank for the one-shot run.
        If radioExecuteHOK.Checked Then lblExternalFile.Text = ""

        If Not CheckInternetConnection() Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" & vbCrLf & "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" & vbCrLf & "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow, True)
        Else

            ' Loop mode uploads once, waits 5 seconds, then polls every 5 seconds. Polling ends
            ' when the download reports True or when GlobalStopFLG is set outside this method. If
            ' the upload fails, control falls straight through to AfterCheck.
            If radioExecuteLoop.Checked Then
                '---------------------------------------------------------------------------------------------
                ' הריצה בלולאת שאילתא מחזור 5 שניות
                '---------------------------------------------------------------------------------------------
                If DoExternalFile_LOOP_Upload2WS() Then
                    ' The flag is reset before polling so that a stop from an earlier run cannot
                    ' end this one at once.
                    GlobalStopFLG = False
                    S1 = ""
                    S1 &= "נא להמתין לתוצאות עיבוד קובץ בשרת"
                    SetTabControl1(False, S1)
                    wait(5000)
chkFile:
                    If GlobalStopFLG Then GoTo AfterCheck


                    If DoExternalFile_LOOP_DownloadFromWS(False) Then
                        GoTo AfterCheck
                    End If
                    ' DoEvents lets the form repaint and lets the stop flag change between polls.
                    Application.DoEvents()
                    wait(5000)
                    GoTo chkFile
                End If
            Else
                DoExternalFile_HOK()
            End If
AfterCheck:
            ' Every path through the Else branch restores the tab control here.
            SetTabControl1(True, "")
        End If
    End Sub

    ''' <summary>
    ''' Both mode radios are unchecked and the send button is disabled, so a new file always needs a
    ''' fresh mode choice.
    ''' </summary>
    Private Sub ResetHokFields()
        lblHokStructure.Visible = False
        lbl_TransID.Text = ""
        txtExternalFile.Text = ""
        lbExternalFile.Items.Clear()
        lblLines_n_Limit.Text = ""
        lblHokStructure.Text = ""
        chkEMV_HokRelease.Checked = False
        chkEMV_HokRelease.Enabled = True
        btnExternalFile.Enabled = False
        radioExecuteLoop.Checked = False
        radioExecuteHOK.Checked = False
        DGV_EMV_HokLlines.DataSource = Nothing
        PanelHokindicator1.Visible = False
        PanelHokindicator2.Visible = False
        PanelHokindicator3.Visible = False
    End Sub

#End Region

#Region "Execute One Time"

    Private Sub DoExternalFile_HOK()
        Dim SW As New Stopwatch
        Dim RC As Integer = 0
        Dim REQ_Text As String = ""
        Dim ANS_Text As String = ""
        Dim FILE_ANS_HEB As String = ""
        Dim StartTime As DateTime = Now
        Dim ts As TimeSpan
        Dim ITEMS() As String
        Dim ITEMS1() As String
        Dim ANS_ITEMS() As String
        Dim ANS_ITEMS1() As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim lineinFile As String = ""
        Dim ind As Integer = 0
        Dim ANS_OK As Boolean = False
        Dim SuccessfullValue As String = ""
        Dim ANS_Code As String = ""
        Dim An As String = ""
        Dim FailedValue As String = ""
        Dim Multi_OK_LinesInfo As String = ""
        Dim Multi_Fail_LinesInfo As String = ""
        Dim Multi_Success_LinesInfo As String = ""
        Dim LastReadLineF As String = ""
        Dim FileInfo As String = ""
        Dim cnt_Success As Integer = 0
        Dim MultiTransOK As String = ""
        Dim MultiTrans_OK_FN As String = ""
        Dim TotalSuccessfull As Double = 0
        Dim cnt_Failed As Integer = 0
        Dim MultiTransFail As String = ""
        Dim MultiTrans_Fail_FN As String = ""
        Dim TotalFailed As Double = 0
        Dim MultiTrans_RAW_FN As String = ""
        Dim SpecialBlock As String = ""
        Dim LastMultiTransFN As String = ""
        Dim Multi_Failed_LinesInfo As String = ""
        Dim zipFN_REQ As String = ""
        Dim zipFN_ANS As String = ""
        Dim FN_REQ As String = ""
        Dim FN_ANS As String = ""
        Dim Line_EMV_ID As String = ""
        Dim Line_EMV_Amount As String = ""
        Dim Line_EMV_FullName As String = ""
        Dim Line_EMV_EquipProcsCode As String = ""
        Dim Line_EMV_Takaf As String = ""
        Dim Line_EMV_Tz As String = ""
        Dim Line_EMV_CVV As String = ""
        Dim ClearingScheme As String = ""
        Dim Line_EMV_Track2 As String = ""
        Dim Line_EMV_CardExpDate As String = ""
        Dim Line_EMV_CardAssoc As String = ""
        Dim CardExpDate As String = ""
        Dim ClearingCycle As String = ""
        Dim OP_Client As String = "1"
        Dim ClearingAmount As String = ""
        Dim ClearingReason As String = ""
        Dim ClearingCurrency As String = ""
        Dim ACI As String = ""
        Dim MUE_Exp As String = ""
        Dim Line_EMV_ServiceLocked As String = ""
        Dim FULL_Frequest As String = ""
        Dim PosNum As Integer = 100
        Dim DS_ID As String = ""
        ' Marker file. If it exists, a batch has been uploaded and is still waiting for results.
        ' It holds the request GUID and the text "HOK".
        Dim AccountIT_TransID_File As String = Work_Folder & "\FileTransID.dat"

        Dim MultiTransFN As String = ""
        Dim FILE_HOK_OK As String = ""
        Dim FILE_HOK_Fail As String = ""
        Dim elapsedTime As String
        Dim pass As String = ""
        Dim bankbranch As String = ""
        Dim Resp As String = ""

        Resp = ""
        ' Refuses a second batch while the previous one is still pending. The message sends the
        ' user to the resume action.
        If File.Exists(AccountIT_TransID_File) Then
            Resp &= "המערכת במצב המתנה לתוצאות העברת קובץ חיובים" & vbCrLf
            Resp &= "לא ניתן ליצר פעולת חיוב בקבצים נוספת לפני סיום התהליך הקודם" & vbCrLf
            Resp &= "נא היכנס ללשונית מורחב ובחר 'טען נתוני פעולה שהופסקה'"
            zMsg(Resp, "OK", "", Nothing, Nothing, True)
            Exit Sub
        End If

        ' A mismatch between the counted lines and lblCounter is taken to mean the file has blank
        ' lines. The user can agree to the automatic clean-up or cancel.
        If Val(lblLineCounter.Text) <> CDbl(lblCounter.Text) Then
            Resp = "שים לב" & vbCrLf & "הקובץ מכיל שורות ריקות ואינו תיקני" & vbCrLf & "יש לתקנו ולנסות שוב" & vbCrLf & "האם לנסות לתקן אוטומטית?"
            If zMsg(Resp, "כן", "לא", Color.Red, Color.Yellow, True) <> 1 Then Exit Sub
        End If

        ' Blank lines are stripped in place on every run, then the file is counted again. A file
        ' left with no lines is refused.
        If Not TextFile_Remove_EmptyLines(txtExternalFile.Text) Then
            Resp = "תקלה בניקוי שורות ריקות בקובץ הקלט"
            zMsg(Resp, "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If

        lblLineCounter.Text = HowManyLines(txtExternalFile.Text)
        lblLines_n_Limit.Text = lblLineCounter.Text & " / " & ExtendedFileLines.ToString.Trim

        If lblLineCounter.Text = 0 Then
            Resp = "קובץ הקלט ריק משורות"
            zMsg(Resp, "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If

        PosNum = CInt(txtPOSnum.Text)

        Resp = "מבוצעות " & lblLineCounter.Text & " שורות כל שורה כ 2-4 שניות"
        WaitForm.lblMyText.Text = Resp
        SetTabControl1(False, "נא להמתין לתוצאות עיבוד בשרת" & vbCrLf & vbCrLf & Resp)
        Try
            ' All request, answer and result file names are per terminal under
            ' Work_Folder\TerminalNum. Leftovers are deleted so stale files from an earlier run
            ' are never read as this run's answers.
            zipFN_REQ = Work_Folder & "\" & TerminalNum & "\HOK_REQ_" & TerminalNum & ".zip"
            zipFN_ANS = Work_Folder & "\" & TerminalNum & "\HOK_ANS_" & TerminalNum & ".zip"

            FN_REQ = Work_Folder & "\" & TerminalNum & "\HOK_REQ_" & TerminalNum & ".txt"
            FN_ANS = Work_Folder & "\" & TerminalNum & "\HOK_ANS_" & TerminalNum & ".txt"

            FILE_HOK_OK = Work_Folder & "\" & TerminalNum & "\HOK_REQ_" & TerminalNum & ".OK"
            FILE_HOK_Fail = Work_Folder & "\" & TerminalNum & "\HOK_REQ_" & TerminalNum & ".Fail"

            If File.Exists(zipFN_ANS) Then File.Delete(zipFN_ANS)
            If File.Exists(zipFN_REQ) Then File.Delete(zipFN_REQ)
            If File.Exists(FN_ANS) Then File.Delete(FN_ANS)
            If File.Exists(FN_REQ) Then File.Delete(FN_REQ)
            If File.Exists(FILE_HOK_OK) Then File.Delete(FILE_HOK_OK)
            If File.Exists(FILE_HOK_Fail) Then File.Delete(FILE_HOK_Fail)

            REQ_Text = ""
            ANS_Text = ""
            ' ANS_Text holds the whole input request file here, not an answer.
            Using reader As StreamReader = New StreamReader(txtExternalFile.Text, System.Text.Encoding.Default)
                ANS_Text = reader.ReadToEnd
                reader.Close()
            End Using

            LastMultiTransFN = Work_Folder & "\" & TerminalNum & "_LastMultiTrans.TXT"
            If File.Exists(LastMultiTransFN) Then File.Delete(LastMultiTransFN)
            MultiTransFN = Work_Folder & "\" & TerminalNum & "_MultiTrans"
            MultiTrans_OK_FN = MultiTransFN & ".OK"
            MultiTrans_Fail_FN = MultiTransFN & ".FAIL"
            MultiTrans_RAW_FN = MultiTransFN & ".ANS"
            If File.Exists(MultiTrans_OK_FN) Then File.Delete(MultiTrans_OK_FN)
            If File.Exists(MultiTrans_Fail_FN) Then File.Delete(MultiTrans_Fail_FN)
            If File.Exists(MultiTrans_RAW_FN) Then File.Delete(MultiTrans_RAW_FN)

            ' The input is renamed to ".OLD" so the same file cannot be sent twice. It is moved
            ' back if zipping fails or if an exception occurs before the marker exists.
            LastReadLineF = txtExternalFile.Text & ".OLD"
            If File.Exists(LastReadLineF) Then File.Delete(LastReadLineF)
            ' Kept for 'resume' (btn_ReloadFileTransResults), as the loop upload keeps it.
            File.Copy(txtExternalFile.Text, Work_Folder & "\" & TerminalNum & "_LastInputFile.old", True)
            File.Move(txtExternalFile.Text, LastReadLineF)

            ' The split is on CR and the LF is removed per entry, so blank entries are skipped.
            ' ITEMS keeps its indexes for later, because answer line i is paired with input entry
            ' i.
            ITEMS = ANS_Text.Split(vbCr)
            For i = 0 To ITEMS.Length - 1
                MultiTransFN = ITEMS(i).Replace(vbLf, "")
                If MultiTransFN <> "" Then
                    ITEMS1 = MultiTransFN.Split(",")

                    ' The old layout is chosen when the structure label contains the Hebrew word
                    ' for "old". Its five fields are ID, a four-character value, amount, expiry
                    ' and service flag. Card fields get fixed filler values. Tz, ClearingScheme,
                    ' ClearingCycle, ClearingAmount, ClearingReason, ClearingCurrency, ACI and
                    ' MUE_Exp are never set in this branch and stay empty.
                    If lblHokStructure.Text.Contains("ישן") Then
                        Line_EMV_EquipProcsCode = "376"
                        Line_EMV_Takaf = "999"
                        Line_EMV_Track2 = "99999999999999999999999"
                        Line_EMV_CardExpDate = "0101"
                        Line_EMV_CardAssoc = "000000"
                        OP_Client = "1"
                        Line_EMV_CVV = "999"

                        Line_EMV_ID = ITEMS1(0)
                        ' DS_ID is the last four characters of the ID. For "123456789" (length 9),
                        ' Mid starts at 6 and gives "6789".
                        DS_ID = Mid(Line_EMV_ID, Line_EMV_ID.Length - 3, 4)

                        FILE_ANS_HEB = ITEMS1(1)
                        ' Swaps the two 2-character halves, so "1224" becomes "2412".
                        Line_EMV_FullName = Mid(FILE_ANS_HEB, 3, 2) & Mid(FILE_ANS_HEB, 1, 2)

                        FILE_ANS_HEB = ITEMS1(2)
                        Line_EMV_Amount = FILE_ANS_HEB

                        CardExpDate = ITEMS1(3)
                        Line_EMV_ServiceLocked = ITEMS1(4)

                        MultiTransFN = ""

                    Else

                        ' The new layout has fields 0–19 in the same order as the output line.
                        ' New-layout rows therefore pass through with only fields beyond 19 and
                        ' line endings removed.
                        Line_EMV_ID = ITEMS1(0)
                        DS_ID = Mid(Line_EMV_ID, Line_EMV_ID.Length - 3, 4)

                        FILE_ANS_HEB = ITEMS1(1)
                        Line_EMV_Amount = FILE_ANS_HEB

                        Line_EMV_FullName = ITEMS1(2)

                        Line_EMV_EquipProcsCode = ITEMS1(3)

                        Line_EMV_Takaf = ITEMS1(4)

                        Line_EMV_CVV = ITEMS1(5)

                        Line_EMV_Tz = ITEMS1(6)
                        ClearingScheme = ITEMS1(7)
                        Line_EMV_Track2 = ITEMS1(8)

                        Line_EMV_CardExpDate = ITEMS1(9)
                        Line_EMV_CardAssoc = ITEMS1(10)

                        CardExpDate = ITEMS1(11)
                        ClearingCycle = ITEMS1(12)
                        OP_Client = ITEMS1(13)
                        ClearingAmount = ITEMS1(14)
                        ClearingReason = ITEMS1(15)
                        ClearingCurrency = ITEMS1(16)
                        ACI = ITEMS1(17)
                        MUE_Exp = ITEMS1(18)
                        Line_EMV_ServiceLocked = ITEMS1(19)

                        MultiTransFN = ""
                    End If

                    '-------------------------------------------------------------------------------------------------------
                    ' כתיבת שורה לקובץ חיובים להעברת קובץ
                    '-------------------------------------------------------------------------------------------------------
                    MultiTransFN = Line_EMV_ID & "," & Line_EMV_Amount & "," & Line_EMV_FullName & ","
                    MultiTransFN &= Line_EMV_EquipProcsCode & "," & Line_EMV_Takaf & ","
                    MultiTransFN &= Line_EMV_CVV & "," & Line_EMV_Tz & "," & ClearingScheme & ","
                    MultiTransFN &= Line_EMV_Track2 & "," & Line_EMV_CardExpDate & "," & Line_EMV_CardAssoc & ","
                    MultiTransFN &= CardExpDate & "," & ClearingCycle & "," & OP_Client & "," & ClearingAmount & ","
                    MultiTransFN &= ClearingReason & "," & ClearingCurrency & "," & ACI & "," & MUE_Exp & ","
                    MultiTransFN &= Line_EMV_ServiceLocked

                    REQ_Text &= MultiTransFN & vbCrLf
                End If
            Next

            MultiTransFN = ""

            ' WriteLine adds one more CRLF after the last line's own, so the request file ends
            ' with an empty line.
            Using writer As New StreamWriter(FN_REQ, False, System.Text.Encoding.Default)
                writer.WriteLine(REQ_Text)
                writer.Close()
            End Using


            If Not ZipFile(zipFN_REQ, FN_REQ, "") Then
                ' On zip failure the input is moved back from ".OLD", but only when the original
                ' name is free.
                If File.Exists(LastReadLineF) AndAlso Not File.Exists(txtExternalFile.Text) Then File.Move(LastReadLineF, txtExternalFile.Text)
                MultiTransFN = "המערכת לא הצליחה לייצר קובץ נתונים" & vbCrLf & "נסה שוב" & vbCrLf & "במידבה והתופעה ממשיכה נא פנה לתמיכה"
                zMsg(MultiTransFN, "OK", "", Color.Red, Color.Yellow, True)
                Exit Sub
            End If

            MultiTransFN = ""
            RC = -1

            Dim fileX As New System.IO.FileInfo(zipFN_REQ)
            Dim fs_len As Long = fileX.Length
            ' The size is in decimal megabytes. Archives of 5 MB or more skip the upload and the
            ' whole answer stage. The input then stays as ".OLD", and the method falls through to
            ' re-enable the form.
            Dim fs1 As Double = Convert.ToDouble(fileX.Length / 1000000)

            If fs1 < 5 Then
                SW.Start()

                Dim fs As System.IO.FileStream = New System.IO.FileStream(zipFN_REQ, System.IO.FileMode.Open, IO.FileAccess.Read)
                Dim br1 As IO.BinaryReader = New IO.BinaryReader(fs)
                Dim buf() As Byte

                ' The whole zip is read into memory to be sent as one byte array.
                buf = br1.ReadBytes(Convert.ToInt32(fs_len))
                br1.Close()
                fs.Close()
                fs.Close()
                fs.Dispose()

                ' A new GUID identifies this batch. It is written to the marker before the upload,
                ' so an interrupted run can be resumed with the same ID.
                FULL_Frequest = Local_GenerateGUID(True)
                MultiTransFN = ""
                Using writer As New StreamWriter(AccountIT_TransID_File, False, System.Text.Encoding.Default)
                    writer.WriteLine(FULL_Frequest)
                    writer.WriteLine("HOK")
                    writer.Close()
                End Using

                MultiTransFN = ""

                SW.Start()

                ' RC 0 means the server accepted the file. Any other code is turned into text
                ' through GetErrorDescription, which fills LastReadLineF. The marker is not
                ' deleted on this path, so later batches stay blocked until the pending one is
                ' resumed.
                RC = gWS.OBMENO_AshEMV_Put_HokRequestsZipFile(TerminalNum, TerminalPassword, FULL_Frequest, buf)

                MultiTransFN = ""
                If RC <> 0 Then
                    SW.Stop()
                    LastReadLineF = ""
                    RC = gWS.OBMENO_AshEMV_GetErrorDescription(TerminalNum, TerminalPassword, RC, LastReadLineF)
                    MultiTransFN = "המערכת לא הצליחה לשגר את קובץ החיובים לשרת" & vbCrLf & LastReadLineF & vbCrLf & "נסה שוב מאוחר יותר" & vbCrLf & "במידה והתופעה ממשיכה פנה לתמיכה"
                    zMsg(MultiTransFN, "OK", "", Color.Red, Color.Yellow, True)
                    Exit Sub
                End If

                RC = -1
                ANS_OK = False
                ind = 0
                ' Polls every 10 seconds for as long as ChkEMVHokResults returns False, and every
                ' third attempt the user may stop waiting. The marker file stays, so the batch is
                ' resumed later. DoEvents keeps the form painting between attempts.
                Do While ANS_OK = False
                    ANS_OK = ChkEMVHokResults(TerminalNum, TerminalPassword, FULL_Frequest, FN_ANS, zipFN_ANS)
                    If ANS_OK = False Then
                        ind += 1
                        If ind Mod 3 = 0 AndAlso zMsg("תוצאות עיבוד הקובץ לא התקבלו עדיין" & vbCrLf & "האם להמשיך להמתין?", "כן", "לא", Color.Red, Color.Yellow, True) <> 1 Then Exit Try
                        Application.DoEvents()
                        wait(10000)
                    End If
                Loop

                MultiTransFN = ""
                ' The answer is acknowledged to the server before it is parsed locally. The
                ' returned code is not checked.
                RC = gWS.OBMENO_AshEMV_Ack_HokAnswersZipFile(TerminalNum, TerminalPassword, FULL_Frequest)

                ' The answer text is read with byte-order-mark detection, then copied to the
                ' ".ANS" raw result file in the default encoding.
                Using reader As StreamReader = New StreamReader(FN_ANS, True)
                    MultiTransFN = reader.ReadToEnd
                    reader.Close()
                End Using
                Using writer As New StreamWriter(MultiTrans_RAW_FN, False, System.Text.Encoding.Default)
                    writer.WriteLine(MultiTransFN)
                    writer.Close()
                End Using

                LastReadLineF = ""
                MultiTransOK = ""
                MultiTransFail = ""
                ' Each answer line needs at least 12 fields. Field 0 is the result code, field 1
                ' the answer text and field 11 the service value shown in the report.
                ANS_ITEMS = MultiTransFN.Split(vbCr)
                For i = 0 To ANS_ITEMS.Length - 1
                    MultiTransFN = ANS_ITEMS(i)
                    MultiTransFN = MultiTransFN.Replace(vbLf, "")
                    If MultiTransFN <> "" Then
                        ANS_ITEMS1 = MultiTransFN.Split(",")
                        ANS_Code = ANS_ITEMS1(0)
                        An = ANS_ITEMS1(1)
                        Line_EMV_ServiceLocked = ANS_ITEMS1(11)

                        ' Answer line i is matched to request entry i, so the server must return
                        ' answers in the same order and count as the input entries.
                        LastReadLineF = ITEMS(i)
                        LastReadLineF = LastReadLineF.Replace(vbLf, "")
                        ANS_ITEMS1 = LastReadLineF.Split(",")

                        Line_EMV_ID = ANS_ITEMS1(0)
                        DS_ID = Mid(Line_EMV_ID, Line_EMV_ID.Length - 3, 4)

                        ' The amount comes from the input line: field 2 in the old layout, field 1
                        ' in the new. It is formatted to two decimals, so "150" becomes "150.00".
                        If lblHokStructure.Text.Contains("ישן") Then
                            bankbranch = ANS_ITEMS1(2)
                        Else
                            bankbranch = ANS_ITEMS1(1)
                        End If
                        bankbranch = CDbl(bankbranch).ToString("######0.00")

                        Line_EMV_Amount = bankbranch

                        ' Report line: the code padded to three digits ("5" becomes "005"), then
                        ' DS_ID in 6 characters, the amount in 10, and the service value.
                        pass = CInt(ANS_Code).ToString("000") & " "
                        pass &= StringFormat(DS_ID, 6, "L") & " "
                        pass &= StringFormat(Line_EMV_Amount, 10, "R") & " "
                        pass &= Line_EMV_ServiceLocked & vbCrLf

                        ' Only code "0" counts as success. Failed lines also carry the server text
                        ' and a 40-dash separator.
                        If ANS_Code = "0" Then
                            cnt_Success += 1
                            MultiTransOK &= pass
                            TotalSuccessfull += CDbl(Line_EMV_Amount)
                        Else
                            cnt_Failed += 1
                            MultiTransFail &= pass
                            MultiTransFail &= An & vbCrLf
                            MultiTransFail &= New String("-", 40) & vbCrLf
                            TotalFailed += CDbl(Line_EMV_Amount)
                        End If
                    End If
                Next
                MultiTransFN = ""

                ' Each report ends with its amount total between two 50-character "=" bars.
                MultiTransOK &= New String("=", 50) & vbCrLf & Format(TotalSuccessfull, "########0.00") & vbCrLf & New String("=", 50) & vbCrLf
                MultiTransFail &= New String("=", 50) & vbCrLf & Format(TotalFailed, "########0.00") & vbCrLf & New String("=", 50) & vbCrLf

                FileInfo = ""
                FileInfo &= New String("=", 50) & vbCrLf
                FileInfo &= cmbTerminalsList.Text & vbCrLf
                FileInfo &= New String("=", 50) & vbCrLf & vbCrLf

                Using writer As New StreamWriter(MultiTrans_OK_FN, False, System.Text.Encoding.Default)
                    writer.WriteLine(FileInfo)
                    writer.WriteLine(MultiTransOK)
                    writer.Close()
                End Using
                Using writer As New StreamWriter(MultiTrans_Fail_FN, False, System.Text.Encoding.Default)
                    writer.WriteLine(FileInfo)
                    writer.WriteLine(MultiTransFail)
                    writer.Close()
                End Using
                ' Records the paths of the raw, OK and FAIL result files, in that order.
                Using writer As New StreamWriter(LastMultiTransFN, False, System.Text.Encoding.Default)
                    writer.WriteLine(MultiTrans_RAW_FN)
                    writer.WriteLine(MultiTrans_OK_FN)
                    writer.WriteLine(MultiTrans_Fail_FN)
                    writer.Close()
                End Using

                MultiTransResultsForm.lbFAIL.Items.Clear()
                MultiTransResultsForm.lbOK.Items.Clear()
                MultiTransResultsForm.lbFAIL.SelectedIndex = -1
                MultiTransResultsForm.lbOK.SelectedIndex = -1

                ' Splitting on CRLF loads every report line into the result lists, trailing empty
                ' entries included.
                ITEMS = MultiTransOK.Split(New String() {vbCrLf}, StringSplitOptions.None)
                For i = 0 To ITEMS.Length - 1
                    LastReadLineF = ITEMS(i)
                    MultiTransResultsForm.lbOK.Items.Add(LastReadLineF)
                Next

                ITEMS = MultiTransFail.Split(New String() {vbCrLf}, StringSplitOptions.None)
                For i = 0 To ITEMS.Length - 1
                    LastReadLineF = ITEMS(i)
                    MultiTransResultsForm.lbFAIL.Items.Add(LastReadLineF)
                Next

                SW.Stop()
                ts = SW.Elapsed
                ' Milliseconds / 10 gives hundredths. For example, 1234 ms has Seconds 1 and
                ' Milliseconds 234, so the display is "00:00:01.23".
                elapsedTime = String.Format("{0:00}:{1:00}:{2:00}.{3:00}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds / 10)

                LastReadLineF = (cnt_Success + cnt_Failed).ToString & " שורות בוצעו ב " & elapsedTime
                FileInfo = LastReadLineF & vbCrLf

                LastReadLineF = cnt_Success.ToString & " עסקאות מוצלחות"
                FileInfo &= LastReadLineF & vbCrLf

                LastReadLineF = cnt_Failed.ToString & " עסקאות נכשלו"
                FileInfo &= LastReadLineF & vbCrLf

                zMsg(FileInfo, "OK", "", Color.Yellow, Color.Red, True)

                DGV_EMV_HokLlines.DataSource = Nothing
                WaitForm.Close()

                '--------------------------------------------------------------
                ' clean up
                File.Delete(AccountIT_TransID_File)
                File.Delete(Work_Folder & "\" & TerminalNum & "_LastInputFile.old")

                ShowLastHokRunResults()
            End If

        Catch ex As Exception
            ' The input is restored only while no marker exists. Once a batch has been uploaded,
            ' the input stays as ".OLD" because the server holds that batch.
            If Not File.Exists(AccountIT_TransID_File) AndAlso File.Exists(LastReadLineF) AndAlso Not File.Exists(txtExternalFile.Text) Then File.Move(LastReadLineF, txtExternalFile.Text)
            MultiTransFN = "שגיאת מערכת" & vbCrLf & ex.Message
            zMsg(MultiTransFN, "OK", "", Color.Red, Color.Yellow, True)
        End Try
        ' An Exit Try from the polling prompt also arrives here, so the form and tabs are
        ' re-enabled.
        Me.Enabled = True

        SetTabControl1(True, "")
        MultiTransFN = ""
    End Sub


    ''' <summary>
    ''' Returns True only when the server returns code 0 and the answer zip is saved and unpacked to
    ''' txtFN in the zip's folder. The old zip and text are deleted first, so a stale answer can
    ''' never satisfy the caller. A nonzero code returns False without a message, and the caller
    ''' takes that to mean the answer is not ready yet. Exceptions are shown and also return False,
    ''' so the caller keeps polling.
    ''' </summary>
    Private Function ChkEMVHokResults(ByVal tNUM As String, ByVal tPASS As String, ByVal tID As String, ByVal txtFN As String, ByVal zipFN As String) As Boolean
        Dim RC As Integer = -1
        Dim FileText As String = ""
        Dim ts As TimeSpan
        Dim mi As Integer = 0
        Dim BufferFromClientReader() As Byte = Nothing
        Dim xxx As String = ""
        Dim retVal As Boolean = False

        Try
            xxx = System.IO.Path.GetDirectoryName(zipFN)
            If File.Exists(zipFN) Then File.Delete(zipFN)
            If File.Exists(txtFN) Then File.Delete(txtFN)

            '-----------------------------------------------------
            ' קריאת התשובה מהשרת ובצוע UNPACK מקומית
            '-----------------------------------------------------

            RC = gWS.OBMENO_AshEMV_Get_HokAnswersZipFile(tNUM, tPASS, tID, BufferFromClientReader)

            If RC <> 0 Then
                Return False
            End If

            ' The returned bytes are written to zipFN as-is and then extracted.
            Dim MS As New MemoryStream(BufferFromClientReader)
            Dim fsZip As New FileStream(zipFN, FileMode.Create)
            MS.WriteTo(fsZip)
            MS.Flush()
            fsZip.Flush()
            MS.Close()
            fsZip.Close()
            fsZip.Dispose()
            MS.Dispose()

            If Not UnZipFile(zipFN, txtFN, xxx) Then
                zMsg("לא הצליח לפתוח קובץ מכווץ", "OK", "", Color.Red, Color.Yellow, True)
                Return False
            End If

            ' Only the extracted text answer is kept. The zip is removed after a successful
            ' unpack.
            If File.Exists(zipFN) Then File.Delete(zipFN)

            retVal = True

        Catch ex As Exception

            FileText = "שגיאת מערכת" & vbCrLf & ex.Message
            zMsg(FileText, "OK", "", Color.Red, Color.Yellow, True)
            retVal = False
        End Try

        Return retVal
    End Function

#End Region

#End Region

End Class
