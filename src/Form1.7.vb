' Sends a batch of card charges from a comma-separated text file to the gWS web service one line
' at a time, and sorts the answers into approved and declined results. DoExternalFile_LOOP renames
' the input to .OLD and writes three files under Work_Folder, named by TerminalNum with the
' extensions ANS, OK and FAIL. It also writes a _LastMultiTrans.TXT pointer file naming those
' three files, then calls ShowLastHokRunResults. ShowLastHokRunResults reloads the OK and FAIL
' files into MultiTransResultsForm and can build a retry input from the failed lines.
' Check4MultiANS fills the same files and form from results fetched by TransID, then sends an
' acknowledgement. Option Compare Text makes the string comparisons and Like patterns here
' case-insensitive.
Option Compare Text

Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "External File Loop & Results"


    ''' <summary>
    ''' Charges every non-blank line of the file named in txtExternalFile and collects three texts:
    ''' all results, approved results and declined results. Each result line is the code, the card
    ''' suffix, the amount and the second parameter. Approved and declined totals are kept apart.
    ''' The files are written only after the loop ends, so an exception outside the per-line Try
    ''' leaves no pointer file and no results.
    ''' </summary>
    Private Sub DoExternalFile_LOOP()
        Dim sw As New Stopwatch()
        Dim answer As Integer = 0
        Dim sMsg As String = ""
        Dim BalanceTime As Date = Now
        Dim tSpan As TimeSpan
        Dim sAll As String
        Dim sLine() As String
        Dim aStr() As String
        Dim i As Integer = 0
        Dim u As Integer = 0
        Dim EX_Card_number As String = ""
        Dim EX_expirationDate As String = ""
        Dim EX_Trans_Amount As Double = 0

        Dim EX_Param1 As String = ""
        Dim EX_Param2 As String = ""

        Dim ORG_Param1 As String = ""
        Dim ORG_Param2 As String = ""

        ' Passed on every call as the transaction limit; nothing in this method changes it.
        Dim TransLimit As Integer = 100

        Dim OffLineApprovalCode As String = ""
        Dim FailReason As String = ""
        Dim ValueDate As String = ""
        Dim TRNcode As String = ""
        Dim EachHokAmount As String = ""

        Dim Confirmation As String = ""

        Dim LastMultiTrans As String = ""
        Dim SimplifiedResultsTitle As String = ""
        Dim Simplifi As String = ""
        Dim MultiGUID As String = ""
        Dim hok_Counter As Integer = 0

        Dim Indicator As String = "00"

        Dim TransPos As Integer = 0
        Dim OldExtFN As String = ""

        Dim RefId As String = ""

        Dim RestoreResults As String = ""
        Dim RestoreOKResults As String = ""
        Dim RestoreFailResults As String = ""
        Dim RestoreOKTotal As Double = 0
        Dim RestoreFailTotal As Double = 0
        Dim RestoreOKFile As String = ""
        Dim RestoreFailFile As String = ""
        Dim RestoreANSFile As String = ""
        Dim OK_Rows_Counter As Integer = 0
        Dim FAIL_Rows_Counter As Integer = 0
        Dim WholeSimplifiedResults As String = ""

        Dim RestoreRowTotal As Double = 0
        Dim RestoreRowType As String = "50"
        Dim RestoreRowKodMatbea As Integer = 376

        Dim FailReasonNo As Integer = 0
        Dim UID_Param_5 As String = ""
        Dim UID_Value As String = ""

        Try
            ' When the counted lines differ from lblCounter, the user picks between two buttons,
            ' and only button 1 lets the run go on.
            If Val(lblLineCounter.Text) <> lblCounter.Text Then
                sMsg = "שים לב" & vbCrLf & "הקובץ מכיל שורות ריקות ואינו תיקני" & vbCrLf & "יש לתקנו ולנסות שוב" & vbCrLf & "האם לנסות לתקן אוטומטית?"
                If zMsg(sMsg, "כן", "לא", Color.Red, Color.Yellow, True) = 1 Then
                Else
                    Exit Sub
                End If
            End If

            ' A False result stops the run before any line is sent or any file is touched.
            If TextFile_Remove_EmptyLines(txtExternalFile.Text) = False Then
                sMsg = "תקלה בניקוי שורות ריקות בקובץ הקלט"
                zMsg(sMsg, "OK", "", Color.Red, Color.Yellow, True)
                Exit Sub
            End If

            ' The count is taken again after the cleanup, and a zero count stops the run here,
            ' before the wait form is shown.
            lblLineCounter.Text = HowManyLines(txtExternalFile.Text)
            lblLines_n_Limit.Text = lblLineCounter.Text & " / " & ExtendedFileLines.ToString.Trim
            If lblLineCounter.Text = 0 Then
                sMsg = "קובץ הקלט ריק משורות"
                zMsg(sMsg, "OK", "", Color.Red, Color.Yellow, True)
                Exit Sub
            End If

            sMsg = "מבוצעות " & lblCounter.Text & " שורות כל שורה כ 2-4 שניות"
            WaitForm.lblMyText.Text = sMsg
            WaitForm.Show()
            WaitForm.Refresh()

            ' lbExternalFile is emptied here, but the loop below writes nothing to it;
            ' lbExternalUPD fills it during Check4MultiANS.
            lbExternalFile.Items.Clear()

            sAll = ""

            ' The whole file is read into memory at once, with the same Encoding.Default that
            ' every reader and writer in this code uses, so the bytes round-trip unchanged.
            Using sr As New IO.StreamReader(txtExternalFile.Text, System.Text.Encoding.Default)
                sAll = sr.ReadToEnd()
                sr.Close()
            End Using

            ' Nothing in this method turns the button back on, even on a normal finish, so it
            ' stays disabled after a run.
            btnExternalFile.Enabled = False

            ' The pointer file is deleted before any charging starts. If the run then fails
            ' outside the per-line handler, ShowLastHokRunResults finds no pointer file rather
            ' than stale names.
            LastMultiTrans = Work_Folder & "\" & TerminalNum & "_LastMultiTrans.TXT"
            If File.Exists(LastMultiTrans) Then
                File.Delete(LastMultiTrans)
            End If

            sMsg = Work_Folder & "\" & TerminalNum & "_MultiTrans"

            ' The three result names share one stem, for example Work_Folder\1234_MultiTrans.OK,
            ' .FAIL and .ANS. Each run overwrites the previous set.
            RestoreOKFile = sMsg & ".OK"
            RestoreFailFile = sMsg & ".FAIL"
            RestoreANSFile = sMsg & ".ANS"

            If File.Exists(RestoreOKFile) Then
                File.Delete(RestoreOKFile)
            End If

            If File.Exists(RestoreFailFile) Then
                File.Delete(RestoreFailFile)
            End If

            If File.Exists(RestoreANSFile) Then
                File.Delete(RestoreANSFile)
            End If

            OldExtFN = txtExternalFile.Text & ".OLD"
            If File.Exists(OldExtFN) Then
                File.Delete(OldExtFN)
            End If

            ' The input is renamed to its own name plus .OLD, so its original path no longer
            ' exists. The retry step in ShowLastHokRunResults later reads this .OLD copy to
            ' rebuild the failed lines.
            File.Move(txtExternalFile.Text, OldExtFN)

            txtExternalFile.Text = ""

            'A file is an array terminated by CrLf characters

            ' Brake it into separate strings
            sAll = sAll.Replace(vbCrLf, Chr(10))
            ' After CrLf is folded to LF, a file ending in CrLf gives one extra empty element at
            ' the end. The blank-line check skips that element, and the elapsed-time message later
            ' subtracts it from the count.
            sLine = sAll.Split(Chr(10))

            sAll = ""

            sw.Start()
            For i = 0 To sLine.Length - 1
                If sLine(i).Trim = "" Then
                    Continue For
                End If
                EX_Card_number = ""
                EX_expirationDate = ""
                EX_Trans_Amount = 0

                EX_Param1 = ""
                EX_Param2 = ""

                ORG_Param1 = ""
                ORG_Param2 = ""

                FailReasonNo = 0

                ' The counter cycles 1, 2, 3, 1, so exactly one of the three indicator panels is
                ' visible for each line.
                hok_Counter = hok_Counter + 1
                ' Rotate hok indicator 1-2-3
                If hok_Counter > 3 Then
                    hok_Counter = 1
                End If
                Select Case hok_Counter
                    Case 1
                        PanelHokindicator1.Visible = True
                        PanelHokindicator2.Visible = False
                        PanelHokindicator3.Visible = False
                    Case 2
                        PanelHokindicator1.Visible = False
                        PanelHokindicator2.Visible = True
                        PanelHokindicator3.Visible = False
                    Case 3
                        PanelHokindicator1.Visible = False
                        PanelHokindicator2.Visible = False
                        PanelHokindicator3.Visible = True
                End Select

                sLine(i) = sLine(i).Replace(Chr(10), "")
                If sLine(i) = "" Then
                    Continue For
                End If

                Try
                    ' transaction parameters
                    aStr = sLine(i).Split(",")

                    ' Field order is card, expiry, amount, first parameter and second parameter.
                    ' The optional fields that follow are a number, two original parameters and a
                    ' UID. A line with fewer than five fields throws on the index and is recorded
                    ' as a failure.
                    EX_Card_number = aStr(0).Trim

                    ' Mid is 1-based, so this takes the last four characters. A 16-digit card gives
                    ' Mid(card, 13, 4). A card number shorter than four characters makes the start
                    ' position less than 1, so Mid throws and the line goes to the FAIL list.
                    Dim CardSuffix As String = Mid(EX_Card_number, EX_Card_number.Length - 3, 4)

                    EX_expirationDate = Mid(aStr(1).Trim, 3, 2) & Mid(aStr(1).Trim, 1, 2)   ' Convert "1118" to "1811"
                    ' The implicit string-to-Double conversion uses the current culture. A non-numeric
                    ' amount throws, and the line goes to the FAIL list.
                    EX_Trans_Amount = aStr(2).Trim
                    EX_Param1 = aStr(3).Trim
                    EX_Param2 = aStr(4).Trim

                    ' Every line needs at least five fields. Once a sixth field is present, the
                    ' seventh and eighth must be present too, or the index throws and the line goes
                    ' to the FAIL list.
                    If aStr.Length > 5 Then

                        sMsg = aStr(5).Trim
                        If sMsg = "" Then
                            FailReasonNo = 0
                        Else
                            ' A non-empty sixth field must be a whole number, or the conversion
                            ' throws and the line is recorded as a failure.
                            FailReasonNo = aStr(5).Trim
                        End If

                        ORG_Param1 = aStr(6).Trim
                        ORG_Param2 = aStr(7).Trim
                    End If
                    UID_Value = ""
                    If aStr.Length > 8 Then
                        UID_Value = aStr(8).Trim
                    End If

                    ' The fifth UID parameter is derived from two fields. An empty first parameter
                    ' gives "". A first parameter with no UID gives "5". A first parameter with
                    ' UID "A9" gives "7,A9".
                    If EX_Param1 = "" Then
                        UID_Param_5 = ""
                    Else
                        If UID_Value = "" Then
                            UID_Param_5 = "5"
                        Else
                            UID_Param_5 = "7," + UID_Value
                        End If
                    End If

                    sMsg = ""
                    ' A new GUID is created for every line, so each call to the service carries
                    ' its own identifier.
                    MultiGUID = Local_GenerateGUID(True)

                    ' Zero and positive amounts are sent with "01" and negative amounts with "53".
                    If EX_Trans_Amount >= 0 Then
                        Indicator = "01"
                    Else
                        Indicator = "53"
                    End If

                    ' These four values are reset before each call, so each line starts from the
                    ' same position, total, type and currency code whatever the previous line
                    ' left.
                    TransPos = 1
                    RestoreRowTotal = 0
                    RestoreRowType = "50"
                    RestoreRowKodMatbea = 376

                    sMsg = ""

                    ' After the call, the code reads answer, RefId and FailReason to decide the
                    ' outcome. RefId feeds both the printed three-digit code and the approval
                    ' test.
                    answer = gWS.OBMENO_AshEMV_CNP_Transaction(TerminalNum, TerminalPassword,
                                                     MultiGUID, 0, EX_Card_number, EX_expirationDate, EX_Trans_Amount,
                                                     ORG_Param1, ORG_Param2,
                                                     EX_Param1,
                                                     TransLimit, RestoreRowTotal, RestoreRowType, RestoreRowKodMatbea, TransPos, Indicator, 0, 0, 0,
                                                     "", "", EX_Param2, "", "", "", "",
                                                     OffLineApprovalCode, RefId, FailReason,
                                                     ValueDate, TRNcode, Confirmation, UID_Param_5)

                    sMsg = ""

                    ' For example, 12.5 formats as "12.50" and -3 as "-3.00", so declined refunds
                    ' keep their sign in the result line.
                    EachHokAmount = Format(EX_Trans_Amount, "#####0.00")

                    sMsg = ""
                    ' RefId must be numeric or CInt throws and the line goes to the FAIL list. It is
                    ' padded to three digits, for example 7 gives "007", so every result line starts
                    ' with a three-digit code and approved lines start with "000".
                    sMsg = sMsg & CInt(RefId).ToString("000") & " "
                    ' The card suffix and the amount are padded to widths 4 and 9 so the columns
                    ' line up in the OK and FAIL lists.
                    sMsg = sMsg & StringFormat(CardSuffix, 4, "L") & " "
                    sMsg = sMsg & StringFormat(EachHokAmount, 9, "R") & " "
                    sMsg = sMsg & EX_Param2 + vbCrLf
                    WholeSimplifiedResults = WholeSimplifiedResults & sMsg

                    ' A line is approved only when both the service answer and RefId are zero. An
                    ' answer of 0 with a non-zero RefId is still counted as declined.
                    If (answer = 0 And RefId = 0) Then
                        ' OK Transaction
                        RestoreOKResults = RestoreOKResults & sMsg
                        RestoreOKTotal = RestoreOKTotal + EX_Trans_Amount
                        OK_Rows_Counter = OK_Rows_Counter + 1

                    Else
                        ' Transaction declined
                        RestoreFailResults = RestoreFailResults & sMsg

                        ' Declined amounts are summed here. Lines that threw in the handler below
                        ' add nothing to either total, because their amount may never have been
                        ' read.
                        RestoreFailTotal = RestoreFailTotal + EX_Trans_Amount
                        FAIL_Rows_Counter = FAIL_Rows_Counter + 1
                        ' Each declined result is followed by its reason and a 40-dash separator,
                        ' so the FAIL file has three lines per declined transaction.
                        RestoreFailResults = RestoreFailResults & FailReason & vbCrLf
                        RestoreFailResults = RestoreFailResults & (New String("-"c, 40)) & vbCrLf

                    End If
                Catch ex As Exception
                    ' A line that can't be read, or whose answer can't be read, goes to the FAIL list
                    ' as it stands, with the reason, and the run goes on, so the lines already charged
                    ' keep their results.
                    sMsg = sLine(i) & vbCrLf
                    ' The raw input line goes into the ANS text. It does not start with "000", so
                    ' the retry step in ShowLastHokRunResults treats it as a failed line.
                    WholeSimplifiedResults = WholeSimplifiedResults & sMsg
                    RestoreFailResults = RestoreFailResults & sMsg & ex.Message & vbCrLf & (New String("-"c, 40)) & vbCrLf
                    FAIL_Rows_Counter = FAIL_Rows_Counter + 1
                End Try

            Next

            MultiGUID = ""

            PanelHokindicator1.Visible = False
            PanelHokindicator2.Visible = False
            PanelHokindicator3.Visible = False

            ' Writes the INFO file pointers, that will be read by "ShowLastHokRunResults()" 
            ' Routine when we need to read an existing multi restults file
            Using sw1 As New StreamWriter(LastMultiTrans, False, System.Text.Encoding.Default)
                ' The three names are written in the order ANS, OK, FAIL, which is the order
                ' ShowLastHokRunResults reads them back with ReadLine.
                sw1.WriteLine(RestoreANSFile)  'The name of the recently created ANS file
                sw1.WriteLine(RestoreOKFile)   'The name of the recently created OK file
                sw1.WriteLine(RestoreFailFile)     'The name of the recently created FAIL file
                sw1.Close()
            End Using

            Using sw2 As New StreamWriter(RestoreANSFile, False, System.Text.Encoding.Default)
                ' WholeSimplifiedResults already ends with CrLf, and WriteLine adds one more, so
                ' the ANS file ends in an empty line. The retry step's count of non-empty lines
                ' ignores it.
                sw2.WriteLine(WholeSimplifiedResults)
                sw2.Close()
            End Using

            ' Each list gets a closing block: a line of 50 "=" signs, the total, then another line
            ' of 50 "=" signs. For example, a total of 1234.5 prints as "1234.50".
            RestoreOKResults = RestoreOKResults & (New String("="c, 50)) & vbCrLf & Format(RestoreOKTotal, "########0.00") & vbCrLf & (New String("="c, 50)) & vbCrLf

            RestoreFailResults = RestoreFailResults & (New String("="c, 50)) & vbCrLf & Format(RestoreFailTotal, "########0.00") & vbCrLf & (New String("="c, 50)) & vbCrLf

            ' The header holds the selected terminal's text between two rules of "=" signs. When
            ' the files are reloaded it does not match the result-line pattern, so it is not
            ' counted.
            SimplifiedResultsTitle = ""
            SimplifiedResultsTitle = SimplifiedResultsTitle & (New String("="c, 50)) & vbCrLf
            SimplifiedResultsTitle = SimplifiedResultsTitle & cmbTerminalsList.Text & vbCrLf
            SimplifiedResultsTitle = SimplifiedResultsTitle & (New String("="c, 50)) & vbCrLf + vbCrLf

            Using sw1 As New StreamWriter(RestoreOKFile, False, System.Text.Encoding.Default)
                sw1.WriteLine(SimplifiedResultsTitle)
                sw1.WriteLine(RestoreOKResults)
                sw1.Close()
            End Using

            Using sw1 As New StreamWriter(RestoreFailFile, False, System.Text.Encoding.Default)
                sw1.WriteLine(SimplifiedResultsTitle)
                sw1.WriteLine(RestoreFailResults)
                sw1.Close()
            End Using

            sMsg = "מהלך ביצוע חיובים הסתיים"
            Simplifi = Simplifi & sMsg & vbCrLf + vbCrLf

            sw.Stop()
            tSpan = sw.Elapsed

            ' The milliseconds divided by 10 give hundredths. For example, 1 min 5 s 340 ms prints
            ' as "00:01:05.34". Whole days are not shown.
            Dim Elaps_ID As String = String.Format("{0:00}:{1:00}:{2:00}.{3:00}",
            tSpan.Hours, tSpan.Minutes, tSpan.Seconds, tSpan.Milliseconds / 10)

            ' The split array length minus one is the number of lines when the input ended in
            ' CrLf. For example, "a" CrLf "b" CrLf splits into 3 elements and shows 2.
            sMsg = lblCounter.Text & "/" & (sLine.Length - 1).ToString & " שורות בוצעו ב " & Elaps_ID
            Simplifi = Simplifi & sMsg & vbCrLf

            sMsg = OK_Rows_Counter.ToString & " עסקאות מוצלחות"
            Simplifi = Simplifi & sMsg & vbCrLf

            sMsg = FAIL_Rows_Counter.ToString & " עסקאות נכשלו"
            Simplifi = Simplifi & sMsg & vbCrLf

            ' The result lists are filled here from memory. ShowLastHokRunResults, called below,
            ' clears them and reloads them from the OK and FAIL files just written.
            MultiTransResultsForm.lbFAIL.Items.Clear()
            MultiTransResultsForm.lbOK.Items.Clear()
            MultiTransResultsForm.lbFAIL.SelectedIndex = -1
            MultiTransResultsForm.lbOK.SelectedIndex = -1

            sLine = RestoreOKResults.Split(New String() {vbCrLf}, StringSplitOptions.None)
            For i = 0 To sLine.Length - 1
                sMsg = sLine(i)
                MultiTransResultsForm.lbOK.Items.Add(sMsg)
            Next

            sLine = RestoreFailResults.Split(New String() {vbCrLf}, StringSplitOptions.None)
            For i = 0 To sLine.Length - 1
                sMsg = sLine(i)
                MultiTransResultsForm.lbFAIL.Items.Add(sMsg)
            Next

            zMsg(Simplifi, "OK", "", Color.Yellow, Color.Red, True)

            DGV_EMV_HokLlines.DataSource = Nothing
            Me.Enabled = True
            WaitForm.Close()
            ' The call comes after all three result files and the pointer file are written,
            ' because it reads them. lblExternalFile decides whether a retry file is offered.
            ShowLastHokRunResults()

            sMsg = ""

        Catch ex As Exception
            ' Only the wait form is closed here. The form's Enabled state and the charge button
            ' are left as they were when the error happened.
            WaitForm.Close()
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try


    End Sub

    ''' <summary>
    ''' Adds a status line, selects it so the list scrolls to the end, and repaints at once. Callers
    ''' run on the UI thread during long web calls, so the text would otherwise not appear until
    ''' they finish.
    ''' </summary>
    Private Sub lbExternalUPD(ByVal s As String)
        lbExternalFile.Items.Add(s)
        lbExternalFile.SelectedIndex = lbExternalFile.Items.Count - 1
        lbExternalFile.Refresh()
    End Sub

    Private Sub btnExternalFileANS_Click(sender As Object, e As EventArgs) Handles btnExternalFileANS.Click
        ' The whole form is disabled while results are fetched. Check4MultiANS catches its own
        ' exceptions, so the form is always enabled again.
        Me.Enabled = False
        Check4MultiANS()
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Fetches the results of the server-side batch named by TransID and parses each fixed-width
    ''' line into approved or declined. It writes the ANS, OK and FAIL files, shows
    ''' MultiTransResultsForm modally, then acknowledges receipt to the server. On a non-zero answer
    ''' it only reports the server's error text.
    ''' </summary>
    Private Sub Check4MultiANS()
        Dim answer As Integer = 0 ' Return value
        Dim sMsg As String = ""
        Dim sResult As String = ""
        Dim results() As String
        Dim i As Integer = 0

        Dim SD_FileName As String = ""
        Dim RestoreANSFile As String = ""
        Dim RestoreOKFile As String = ""
        Dim RestoreFailFile As String = ""

        ' Static keeps these values between calls, but both are set again before each use, so only
        ' the current call's timing is shown.
        Static tPost As Date
        Static tPre As Date
        Dim tDif As TimeSpan

        Dim OKTotal As Double = 0
        Dim FailTotal As Double = 0

        Try
            ' The same stem as in DoExternalFile_LOOP, so this fetch replaces that run's ANS, OK
            ' and FAIL files.
            SD_FileName = Work_Folder & "\" & TerminalNum & "_MultiTrans"

            RestoreANSFile = SD_FileName & ".ANS"
            RestoreOKFile = SD_FileName & ".OK"
            RestoreFailFile = SD_FileName & ".FAIL"

            If File.Exists(RestoreANSFile) Then
                File.Delete(RestoreANSFile)
            End If

            If File.Exists(RestoreOKFile) Then
                File.Delete(RestoreOKFile)
            End If

            If File.Exists(RestoreFailFile) Then
                File.Delete(RestoreFailFile)
            End If

            ' The pointer file is written in the same ANS, OK, FAIL order before the fetch, so it
            ' names the files even if the fetch then fails.
            Using sw As New StreamWriter(INIfolder & "\" & TerminalNum & "_LastMultiTrans.TXT", False, System.Text.Encoding.Default)
                sw.WriteLine(RestoreANSFile)
                sw.WriteLine(RestoreOKFile)
                sw.WriteLine(RestoreFailFile)
                sw.Close()
            End Using


            lbExternalUPD("מבקש קובץ תוצאות מהשרת, נא להתאזר בסבלנות...")
            lbExternalUPD("...")

            tPre = Now
            answer = gWS.OBMENO_GetMultiTransactionResults(TerminalNum, TerminalPassword, TransID, sResult)

            tPost = Now
            tDif = tPost.Subtract(tPre)
            lbExternalUPD("זמן פעולה " + tDif.TotalSeconds.ToString("##0.00") + " שניות")

            If (answer = 0) Then
                lbExternalUPD("קובץ תשובה התקבל בהצלחה")

                ' Splitting on LF keeps any CR at the end of each piece; both are stripped inside
                ' the loop.
                results = Split(sResult, Chr(10), -1, CompareMethod.Text)

                btnExternalReview.Enabled = False
                btnExternalFileANS.Enabled = False
                btnExternalFile.Enabled = False
                btnExternalFileLoader.Enabled = False

                Dim sOK_PosNo As String = ""
                Dim sOK_CardNum As String = ""
                Dim sReason As String = ""
                Dim sExpDate As String = ""
                Dim sAmount As String = ""
                Dim dAmount As Double = 0.0

                MultiTransResultsForm.lbFAIL.Items.Clear()
                MultiTransResultsForm.lbOK.Items.Clear()
                MultiTransResultsForm.lbFAIL.SelectedIndex = -1
                MultiTransResultsForm.lbOK.SelectedIndex = -1

                ' The three writers are opened together and closed together after the totals are
                ' written.
                Dim ans As New StreamWriter(RestoreANSFile, False, System.Text.Encoding.Default)
                Dim ok As New StreamWriter(RestoreOKFile, False, System.Text.Encoding.Default)
                Dim fail As New StreamWriter(RestoreFailFile, False, System.Text.Encoding.Default)

                ' The loop stops one element short of the end, so text after the final line feed
                ' is never parsed or saved.
                For i = 0 To UBound(results) - 1
                    results(i) = results(i).Replace(vbCr, "")
                    results(i) = results(i).Replace(Chr(10), "")

                    ' Fixed columns: 1-3 hold the result code, 5-23 the card, 30-33 the expiry,
                    ' 36-43 the amount in cents, and 120-138 the reason. For example, "00012345"
                    ' in the amount field gives 123.45.
                    sOK_PosNo = Mid(results(i), 1, 3)
                    ' The card keeps only its last four digits after leading zeros are stripped.
                    ' An all-zero or blank field becomes "0000".
                    sOK_CardNum = StripLeadingZeros(Mid(results(i), 5, 19))
                    If sOK_CardNum.Length > 4 Then
                        sOK_CardNum = Mid(sOK_CardNum, sOK_CardNum.Length - 3, 4)
                    End If
                    If sOK_CardNum = "" Then
                        sOK_CardNum = "0000"
                    End If
                    sExpDate = Mid(results(i), 30, 4)
                    SD_FileName = Mid(results(i), 36, 8)
                    dAmount = Val(SD_FileName) / 100.0
                    sAmount = Format(dAmount, "#######0.00")
                    sReason = Trim(Mid(results(i), 120, 19))
                    ' The amount is right-aligned to 10 characters; "123.45" gets four leading
                    ' spaces. An amount longer than 10 characters makes Space throw, and the outer
                    ' handler reports the message.
                    sAmount = Space(10 - sAmount.Length) & sAmount

                    ans.WriteLine(results(i))

                    ' Approved lines omit the "000" code and start with the card suffix, while
                    ' declined lines keep their code. ShowLastHokRunResults counts both shapes for
                    ' that reason.
                    If sOK_PosNo = "000" Then
                        OKTotal = OKTotal + dAmount
                        SD_FileName = sOK_CardNum & " " & sExpDate & " " & sAmount & " " & sReason
                        MultiTransResultsForm.lbOK.Items.Add(SD_FileName)

                        ok.WriteLine(SD_FileName)

                    Else
                        FailTotal = FailTotal + dAmount
                        SD_FileName = sOK_PosNo & " " & sOK_CardNum & " " & sExpDate & " " & sAmount & " " & sReason
                        MultiTransResultsForm.lbFAIL.Items.Add(SD_FileName)

                        fail.WriteLine(SD_FileName)
                    End If

                Next

                ' The variable is reused here as the width of the 50-character separator.
                dAmount = 50
                MultiTransResultsForm.lbOK.Items.Add(New String("="c, CInt(dAmount)))
                MultiTransResultsForm.lbOK.Items.Add(Format(OKTotal, "######0.00"))
                MultiTransResultsForm.lbFAIL.Items.Add(New String("="c, CInt(dAmount)))
                MultiTransResultsForm.lbFAIL.Items.Add(Format(FailTotal, "######0.00"))


                SD_FileName = New String("="c, CInt(dAmount)) & vbCrLf & Format(OKTotal, "######0.00") & vbCrLf
                ok.Write(SD_FileName)

                SD_FileName = New String("="c, CInt(dAmount)) & vbCrLf & Format(FailTotal, "######0.00") & vbCrLf
                fail.Write(SD_FileName)

                ok.Close()
                fail.Close()
                ans.Close()


                If File.Exists(MultiRestoreFN) Then
                    File.Delete(MultiRestoreFN)
                End If

                ' Two is subtracted for the separator and total items added just above, leaving
                ' the number of transactions.
                MultiTransResultsForm.lblFAIL.Text = (MultiTransResultsForm.lbFAIL.Items.Count - 2).ToString
                MultiTransResultsForm.lblOK.Text = (MultiTransResultsForm.lbOK.Items.Count - 2).ToString

                MultiTransResultsForm.lblOKfn.Text = RestoreOKFile
                MultiTransResultsForm.lblFAILfn.Text = RestoreFailFile
                MultiTransResultsForm.lblANSfn.Text = RestoreANSFile

                WaitForm.Hide()
                ' ShowDialog blocks until the results form is closed, so the acknowledgement below
                ' is sent only afterwards.
                MultiTransResultsForm.ShowDialog()

                ' Here we acknowledge the termianl that the transaction has been received
                answer = gWS.OBMENO_PutTransactionAcknowledge(TerminalNum, TerminalPassword, TransID)

                ' A failed acknowledgement is only reported; the files and lists already written
                ' are kept.
                If answer = 0 Then
                    lbExternalUPD("הועבר חיווי לשרת בהצלחה")
                Else
                    lbExternalUPD("חיווי לשרת נכשל")
                End If

                lbExternalFile.Items.Clear()
                txtExternalFile.Text = ""
                lblLineCounter.Text = 0

                ' After a fetch only loading a new file and reviewing are allowed. Sending and
                ' fetching stay off until a new file is loaded.
                btnExternalReview.Enabled = True
                btnExternalFileANS.Enabled = False
                btnExternalFile.Enabled = False
                btnExternalFileLoader.Enabled = True

            Else
                ' The Transaction have manifested a run time error, fetch the error description
                answer = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, TransID, answer.ToString, sMsg)
                If (answer = 0) Then
                    lbExternalUPD(sMsg)
                Else
                    ' Even the error could not be fetched (hard error)
                    lbExternalUPD("Error " + answer.ToString)
                End If

            End If
        Catch ex As Exception
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try

    End Sub

    Private Sub btnExternalReview_Click(sender As Object, e As EventArgs) Handles btnExternalReview.Click
        ShowLastHokRunResults()
    End Sub

    ''' <summary>
    ''' Reloads the last run's OK and FAIL files into MultiTransResultsForm through the pointer file
    ''' and counts the result lines. When lblExternalFile held a name, it offers to write a retry
    ''' input built from the failed lines, then shows the form modally.
    ''' </summary>
    Private Sub ShowLastHokRunResults()
        Dim ANSfn As String = ""
        Dim OKfn As String = ""
        Dim FAILfn As String = ""
        Dim tmp As String = ""
        Dim LastMulti As String = Work_Folder & "\" & TerminalNum & "_LastMultiTrans.TXT"
        Dim i As Integer = 0
        Dim OutputFN As String = ""

        ' The label is read and cleared at once, so the retry offer appears only on the first call
        ' after it was set.
        OutputFN = lblExternalFile.Text
        lblExternalFile.Text = ""

        tmp = ""

        Try
            If Not File.Exists(LastMulti) Then
                tmp = "קובץ נתוני הפעלה אחרונה לא נמצא"
                zMsg(tmp, "OK", "", Nothing, Nothing, True)
                Exit Sub
            End If

            Using sr As New StreamReader(LastMulti, System.Text.Encoding.Default, True)
                ANSfn = sr.ReadLine
                OKfn = sr.ReadLine
                FAILfn = sr.ReadLine
                sr.Close()
            End Using

            ' The method stops only when both the OK and FAIL files are missing; if one exists,
            ' the form is still shown.
            If Not (File.Exists(OKfn)) And (Not File.Exists(FAILfn)) Then
                tmp = "לא נמצאו נתונים לתצוגה"
                zMsg(tmp, "OK", "", Nothing, Nothing, True)
                Exit Sub
            End If

            MultiTransResultsForm.lbOK.Items.Clear()
            MultiTransResultsForm.lbFAIL.Items.Clear()

            If File.Exists(OKfn) Then
                Using sr As New StreamReader(OKfn, System.Text.Encoding.Default, True)
                    Do While Not sr.EndOfStream
                        tmp = sr.ReadLine
                        MultiTransResultsForm.lbOK.Items.Add(tmp)
                    Loop
                    sr.Close()
                End Using
            End If

            If File.Exists(FAILfn) Then
                Using sr As New StreamReader(FAILfn, System.Text.Encoding.Default, True)
                    Do While Not sr.EndOfStream
                        tmp = sr.ReadLine
                        MultiTransResultsForm.lbFAIL.Items.Add(tmp)
                    Loop
                    sr.Close()
                End Using
            End If

            ' Each transaction has one result line, starting with its 3-digit code (or, after a resume,
            ' the 4-digit card suffix) and a space; headers, reasons and totals do not.
            Dim IsResultLine As Func(Of String, Boolean) = Function(l) l Like "### *" Or l Like "#### *"
            MultiTransResultsForm.lblFAIL.Text = MultiTransResultsForm.lbFAIL.Items.Cast(Of String).Count(IsResultLine).ToString
            MultiTransResultsForm.lblOK.Text = MultiTransResultsForm.lbOK.Items.Cast(Of String).Count(IsResultLine).ToString

            MultiTransResultsForm.lblOKfn.Text = OKfn
            MultiTransResultsForm.lblFAILfn.Text = FAILfn
            MultiTransResultsForm.lblANSfn.Text = ANSfn


            If Not OutputFN = "" Then
                Dim sResult As String = ""
                Dim IniA() As String
                Dim iCtr As Integer = 0
                Dim ansA() As String
                Dim iCtr2 As Integer = 0
                Dim x As Integer = 0
                Dim iCtr3 As Integer = 0
                Dim tmp1 As String = ""
                Dim tmp2 As String = ""

                If File.Exists(ANSfn) Then
                    Using sr As New StreamReader(ANSfn, System.Text.Encoding.Default, True)
                        tmp = sr.ReadToEnd
                        sr.Close()
                    End Using
                    tmp = tmp.Replace(vbCrLf, Chr(10))
                    IniA = tmp.Split(Chr(10))
                    iCtr = 0

                    ' Every ANS line that DoExternalFile_LOOP writes is non-empty, so empty
                    ' entries appear only at the end. This makes the first iCtr entries exactly
                    ' the result lines.
                    For i = 0 To IniA.Length - 1
                        If Not (IniA(i) = "") Then
                            iCtr = iCtr + 1
                        End If
                    Next
                    If iCtr > 0 Then
                        For x = 0 To iCtr - 1
                            sResult = IniA(x)
                            If Not (sResult = "") Then
                                ' Any result not starting with "000" counts as failed, including
                                ' raw input lines written when a line could not be charged.
                                If Not sResult.StartsWith("000") Then
                                    iCtr3 = iCtr3 + 1
                                End If
                            End If
                        Next
                        If iCtr3 > 0 Then

                            tmp = ""
                            tmp = tmp & "בקובץ התוצאות נמצאו עסקאות שלא עברו בהצלחה" & vbCrLf
                            tmp = tmp & "האם ליצר עבור שורות אלה קובץ קלט להעברה מחדש?"

                            If zMsg(tmp, "כן", "לא", Nothing, Nothing, True) = 1 Then

                                ' The input kept as .OLD beside OutputFN supplies the original
                                ' text of each failed line.
                                Using sr As New StreamReader(OutputFN & ".OLD", System.Text.Encoding.Default, True)
                                    tmp = sr.ReadToEnd
                                    sr.Close()
                                End Using
                                tmp = tmp.Replace(vbCrLf, Chr(10))
                                ansA = tmp.Split(Chr(10))
                                iCtr2 = 0

                                For i = 0 To ansA.Length - 1
                                    If Not (ansA(i) = "") Then
                                        iCtr2 = iCtr2 + 1
                                    End If
                                Next
                                ' Result line i must come from input line i, so differing
                                ' non-empty counts mean the lines cannot be paired and no file is
                                ' written.
                                If Not (iCtr = iCtr2) Then
                                    tmp = ""
                                    tmp = tmp & "קובץ עסקאות מקור אינו תואם לקובץ תוצאות" & vbCrLf
                                    tmp = tmp & "קובץ קלט לא ניתן ליצור"
                                    zMsg(tmp, "OK", "", Nothing, Nothing, True)
                                Else
                                    ' The pairing is by position: when ANS line i is not approved,
                                    ' input line i is copied unchanged into the retry text.
                                    For i = 0 To iCtr - 1
                                        tmp = IniA(i)
                                        If Not (tmp = "") Then
                                            If Not tmp.StartsWith("000") Then
                                                tmp1 = tmp1 & ansA(i) & vbCrLf
                                            End If
                                        End If
                                    Next


                                    tmp = ""


                                    tmp2 = OutputFN

                                    ' The last four characters are cut and a marker is appended.
                                    ' For example, C:\in\charges.TXT becomes
                                    ' C:\in\charges__$__Retry__$__.REQ, which is overwritten if it
                                    ' already exists.
                                    tmp2 = Mid$(tmp2, 1, Len(tmp2) - 4)
                                    tmp2 = tmp2 & "__$__Retry__$__" & ".REQ"

                                    tmp = ""

                                    Using sw As New StreamWriter(tmp2, False, System.Text.Encoding.Default)
                                        sw.Write(tmp1)
                                        sw.Close()
                                    End Using

                                    tmp = ""
                                    tmp = tmp & "קובץ חיובים חדש נוצר בהצלחה" & vbCrLf
                                    tmp = tmp & tmp2
                                    zMsg(tmp, "OK", "", Nothing, Nothing, True)

                                End If
                            End If
                        End If
                    End If

                End If


            End If

            ' The results form is shown after any retry prompt, whether or not a retry file was
            ' made.
            MultiTransResultsForm.ShowDialog()

        Catch ex As Exception
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try

    End Sub

#End Region

#Region "Hover (when mouse enters a button)"

    ''' <summary>
    ''' Each hover handler shows that button's step description in lblHover, and each MouseLeave
    ''' handler puts sHoverReset back. The three steps are loading a file, sending it and fetching
    ''' its results; the fourth button re-shows the last results without running anything again.
    ''' </summary>
    Private Sub btnExternalFileLoader_MouseHover(sender As Object, e As EventArgs) Handles btnExternalFileLoader.MouseHover
        lblHover.Text = "שלב ראשון בביצוע פעולות מקובץ מרובה עסקאות" & vbCrLf & "בחירת קובץ חיובים מרובה שורות להעברה לביצוע בשרת"
    End Sub

    Private Sub btnExternalFileLoader_MouseLeave(sender As Object, e As EventArgs) Handles btnExternalFileLoader.MouseLeave
        lblHover.Text = sHoverReset
    End Sub

    Private Sub btnExternalFile_MouseHover(sender As Object, e As EventArgs) Handles btnExternalFile.MouseHover
        lblHover.Text = "שלב שני בביצוע פעולות מקובץ מרובה עסקאות" & vbCrLf & "שיגור הקובץ לביצוע בשרת"
    End Sub

    Private Sub btnExternalFile_MouseLeave(sender As Object, e As EventArgs) Handles btnExternalFile.MouseLeave
        lblHover.Text = sHoverReset
    End Sub

    Private Sub btnExternalFileANS_MouseHover(sender As Object, e As EventArgs) Handles btnExternalFileANS.MouseHover
        lblHover.Text = "שלב שלישי בביצוע פעולות מקובץ מרובה עסקאות" & vbCrLf & "בדיקה בשרת האם ביצוע הקובץ הסתיים ומשיכת תוצאות הביצוע"
    End Sub

    Private Sub btnExternalFileANS_MouseLeave(sender As Object, e As EventArgs) Handles btnExternalFileANS.MouseLeave
        lblHover.Text = sHoverReset
    End Sub

    Private Sub btnExternalReview_MouseHover(sender As Object, e As EventArgs) Handles btnExternalReview.MouseHover
        lblHover.Text = "הצג שוב את תוצאות הפעולה האחרונה עם קובץ פעולות מרובה עסקאות" & vbCrLf & "פעולה זו לא מבצעת שוב את הפעולה אלא רק מקרינה את תוצאותיה"
    End Sub

    Private Sub btnExternalReview_MouseLeave(sender As Object, e As EventArgs) Handles btnExternalReview.MouseLeave
        lblHover.Text = sHoverReset
    End Sub


#End Region


End Class
