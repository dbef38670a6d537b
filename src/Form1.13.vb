' Handles several payment-terminal form actions and a batch path that turns a multi-transaction
' input file into fixed-width legacy answer records. ProcessPriorityMultiLines reads
' Priority_InputFN and builds comma-separated batch lines, which it sends through the gWS web
' service. It then polls for the answers and converts each answer line with HOK2OldIntOT96, paired
' by position with its input line, before writing Priority_OutputFN and calling EndAppNow.
' DoPriority_AnswerFile writes a single answer file with optional note files, and
' DoPriorityMultiLines submits a multi-transaction request and then polls. The other handlers open
' a dump file, re-pair a FLEX device, open the external file grid and enable or disable the cancel
' and slip buttons. Option Compare Text makes the =, <> and Select Case string tests in this file
' case-insensitive.
Option Compare Text
Imports System.IO
Imports EmvPinpad
Imports System.Text
Imports System.Security
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fetches the last transmit results from the web service and opens them in Notepad; a non-zero
    ''' return code ends the handler without any message.
    ''' </summary>
    Private Sub btnRetrieveLastDUMP_Click(sender As Object, e As EventArgs) Handles btnRetrieveLastDUMP.Click
        Dim iRet As Integer = 0
        Dim sRet As String = ""
        Dim dRet As String = ""
        Dim DumpFN As String = ""
        Dim DumpLine As String = ""
        Dim LastTRMID As String = ""

        ' The web service call below needs the network, so the handler stops here with a warning
        ' when no connection is found.
        If Not CheckInternetConnection() Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" & vbCrLf &
                 "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" & vbCrLf &
                 "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If

        iRet = gWS.OBMENO_AshEMV_GetLastTransmitResults(TerminalNum, TerminalPassword, dRet, sRet, "")
        If iRet = 0 Then
            ' Each LF in the results is replaced by CRLF so that Notepad shows every line on its
            ' own row.
            dRet = dRet.Replace(vbLf, vbCrLf)
            ' LastTRMID is set only for a virtual terminal, from REAL_TerminalNum after
            ' ChkRealTerminal runs, and the dump is written to that subfolder of Work_Folder.
            If IsVirtualTerminal(TerminalNum) Then
                ChkRealTerminal(TerminalNum)
                LastTRMID = REAL_TerminalNum
            End If
            DumpFN = Work_Folder & "\" & LastTRMID & "\" & "Dump.txt"
            ' Append is False, so any earlier Dump.txt is overwritten, using the system default
            ' ANSI code page.
            Using STRM1 As New StreamWriter(DumpFN, False, System.Text.Encoding.Default)
                STRM1.WriteLine(dRet)
                STRM1.Close()
            End Using
            If IO.File.Exists(DumpFN) Then
                ' Notepad is started with focus and Wait set to False, so the handler returns
                ' without waiting for it to close.
                Shell("Notepad.exe """ & DumpFN & """", AppWinStyle.NormalFocus, False, -1)
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes the answer file at Priority_OutputFN for one transaction, plus optional merchant and
    ''' client notes as text and JPG in the same folder; errors are shown to the user and not passed
    ''' on.
    ''' </summary>
    Private Sub DoPriority_AnswerFile(ByVal ParseXML As Boolean, ByVal IntOTxml As String, ByVal mNote As String, ByVal cNote As String)
        Dim sRet As String = ""
        Dim iRet As Integer = 0
        Dim IntOT As String = ""
        Dim mPath As String = ""
        Dim MERCHANTNoteFN As String = ""
        Dim CLIENTNoteFN As String = ""
        Dim MERCHANTNoteFN_JPG As String = ""
        Dim CLIENTNoteFN_JPG As String = ""
        Dim ChkStr As String = ""

        Try
            ' Stunnel is turned off for the real terminal's folder before any file work, and its
            ' result text in sRet is not checked.
            Call Stunnel_OnOff(OnOff_Mode.TurnOFF, False, REAL_TerminalNum, Work_Folder & "\" & REAL_TerminalNum, AppPath & "\stunnel", sRet)
            mPath = IO.Path.GetDirectoryName(Priority_OutputFN)
            MERCHANTNoteFN = mPath & "\mNote.txt"
            CLIENTNoteFN = mPath & "\cNote.txt"
            MERCHANTNoteFN_JPG = mPath & "\mNote.JPG"
            CLIENTNoteFN_JPG = mPath & "\cNote.JPG"
            ' All five output files are deleted first so that no file from a previous run survives
            ' when a note is empty or a later write fails.
            If IO.File.Exists(Priority_OutputFN) Then IO.File.Delete(Priority_OutputFN)
            If IO.File.Exists(MERCHANTNoteFN) Then IO.File.Delete(MERCHANTNoteFN)
            If IO.File.Exists(CLIENTNoteFN) Then IO.File.Delete(CLIENTNoteFN)
            If IO.File.Exists(MERCHANTNoteFN_JPG) Then IO.File.Delete(MERCHANTNoteFN_JPG)
            If IO.File.Exists(CLIENTNoteFN_JPG) Then IO.File.Delete(CLIENTNoteFN_JPG)

            If ParseXML Then
                ' With ParseXML the XML answer becomes a legacy IntOT string; if its first three
                ' characters are not 000 it is replaced by a failure record of 004, 116 X
                ' characters and Xprm passed through StringFormat with width 19 and R.
                IntOT = AshEMV_IntOT_2_OLD_IntOT(Priority_TerminalNum, "", IntOTxml)
                ChkStr = Mid$(IntOT, 1, 3)
                If ChkStr <> "000" Then
                    IntOT = "004" & New String("X", 116) & StringFormat(pXprm, 19, "R")
                End If
            Else
                IntOT = IntOTxml
            End If

            'הבטחת קידם הוספת טוקן פריוריטי
            Using SW As New StreamWriter(Priority_OutputFN, False, System.Text.Encoding.Default)
                ' Exactly one line is written: the IntOT text followed directly by Priority_Token
                ' with no separator.
                SW.WriteLine(IntOT & Priority_Token)
                SW.Close()
            End Using

            If mNote <> "" Then
                Using SW As New StreamWriter(MERCHANTNoteFN, False, System.Text.Encoding.Default)
                    SW.WriteLine(mNote)
                    SW.Close()
                End Using
                ' Each non-empty note is saved twice, as plain text and as a JPG rendered by
                ' Note2JPG.
                Call Note2JPG(mNote, MERCHANTNoteFN_JPG, False, False)
            End If
            If cNote <> "" Then
                Using SW As New StreamWriter(CLIENTNoteFN, False, System.Text.Encoding.Default)
                    SW.WriteLine(cNote)
                    SW.Close()
                End Using
                Call Note2JPG(cNote, CLIENTNoteFN_JPG, False, False)
            End If
            ' When lblPriorityJ shows 2 or 5 the note files just written are deleted again, so for
            ' those values only the answer file remains.
            If lblPriorityJ.Text = "2" Or lblPriorityJ.Text = "5" Then
                If IO.File.Exists(MERCHANTNoteFN) Then IO.File.Delete(MERCHANTNoteFN)
                If IO.File.Exists(CLIENTNoteFN) Then IO.File.Delete(CLIENTNoteFN)
                If IO.File.Exists(MERCHANTNoteFN_JPG) Then IO.File.Delete(MERCHANTNoteFN_JPG)
                If IO.File.Exists(CLIENTNoteFN_JPG) Then IO.File.Delete(CLIENTNoteFN_JPG)
            End If

        Catch ex As Exception
            sRet = ex.Message
            Call zMsg("שגיאת מערכת" & vbCrLf & sRet, "OK", "", Color.Red, Color.Yellow, True)
        End Try
        sRet = ""

    End Sub

    ''' <summary>
    ''' Sends the whole Priority_IntIN file as one multi-transaction request and then keeps polling
    ''' for answers.
    ''' </summary>
    Private Sub DoPriorityMultiLines()
        Dim sRet As String = ""
        Dim iRet As Integer = 0

        MultiAnsMode = True
        ' The reader detects a byte order mark and otherwise decodes with the default ANSI code
        ' page.
        Using Sr As New StreamReader(Priority_IntIN, System.Text.Encoding.Default, True)
            sRet = Sr.ReadToEnd()
            Sr.Close()
        End Using
        ' String.Replace is ordinal, so Option Compare Text does not make this removal of Ja4
        ' case-insensitive.
        sRet = sRet.Replace("Ja4", "")
        iRet = gWS.OBMENO_PutMultiTransactionRequest_INTIN(TerminalNum, TerminalPassword, lblTransID.Text, sRet)

        If iRet = 0 Then
        Else
            Answer = iRet.ToString
            ' The description is written into the form-level Me.sRet, not the local sRet above,
            ' and iRet is overwritten with the lookup's own result code.
            iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, lblTransID.Text, iRet.ToString, Me.sRet)
            If iRet = 0 Then
                MsgBox(Me.sRet, MsgBoxStyle.MsgBoxRight + MsgBoxStyle.Critical, "")
            Else
                MsgBox("שגיאה לא מוכרת", MsgBoxStyle.MsgBoxRight + MsgBoxStyle.Critical, "")
            End If
            ' Answer holds the request's error code, kept before the description lookup.
            Call DoPriorityIntOT(Answer)
            ' On a failed request the error code is passed to DoPriorityIntOT and EndAppNow is
            ' called before the polling loop is reached.
            Call EndAppNow()
        End If

        ' Do Until False has no exit condition of its own; it calls Check4MultiANS every second
        ' and lets the form process messages between checks.
        Do Until False
            Call Check4MultiANS()
            Application.DoEvents()
            Sleep(1000)
        Loop

    End Sub

    ''' <summary>
    ''' Runs an unattended batch: converts each input line to a batch request line, submits the
    ''' batch, waits for the answers, writes the legacy answer file and ends the application whether
    ''' it succeeded or not.
    ''' </summary>
    Private Sub ProcessPriorityMultiLines()
        Dim sRet As String = ""
        Dim iRet As Integer = 0
        Dim MultiLines As String()
        Dim OneLine As String()
        Dim iMaxLines As Integer = 0
        Dim Batchfile As String = ""
        Dim BatchAnswerfile As String = ""
        Dim tmpIntOTfile As String = ""
        Dim ShekelCoinUnit As String = "376" 'Israel Shekel
        Dim DollarCoinUnit As String = "840" 'United States Dollar
        Dim CoinUnit As String = ""
        Dim t_TransSum As Double = 0.0
        Dim DprmPart As String = ""
        Dim IsReturnTransaction As Boolean = False
        Dim ftIsSuccess As Boolean = False
        Dim BatchRet As Integer = -1
        Dim tmpLine As String = ""

        ' The batch always runs under the real terminal number and password, overwriting the
        ' shared TerminalNum and TerminalPassword.
        TerminalNum = REAL_TerminalNum
        TerminalPassword = REAL_TerminalPassword
        PanelEMV_TransMsg.BringToFront()
        PanelEMV_TransMsg.Visible = True
        lblEMV_TransMsg.Text = "Auto Pilot" & vbNewLine & vbNewLine &
                               "מבצע פעולת רקע עם קובץ מרובה עסקאות" & vbNewLine &
                               "נא להמתין לסיום הפעולה"
        ' The init timer is stopped and the form repainted so the waiting message stays visible
        ' during the blocking work below.
        Timer_InitApp.Enabled = False
        Me.Refresh()
        Application.DoEvents()
        Try
            Using Sr As New StreamReader(Priority_InputFN)
                sRet = Sr.ReadToEnd()
                Sr.Close()
            End Using
            ' CR is removed and the text split on LF with empty entries dropped, so MultiLines
            ' holds only the non-empty input lines, in their original order.
            sRet = sRet.Replace(vbCr, "")
            MultiLines = sRet.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            iMaxLines = MultiLines.Length - 1

            Batchfile = ""
            For iRet = 0 To iMaxLines
                sRet = MultiLines(iRet)
                sRet = sRet.Replace(vbCrLf, "")
                sRet = sRet.Replace(vbCr, "")
                sRet = sRet.Replace(vbLf, "")
                If sRet = "" Then Continue For

                ' The card number is removed from the line together with its B prefix before the
                ' other fields are parsed, and Xprm is removed the same way once it is read.
                pPAN = ParseIntIN("PAN", sRet)
                sRet = sRet.Replace("B" & pPAN, "")

                pXprm = ParseIntIN("Xprm", sRet)
                sRet = sRet.Replace("X" & pXprm, "")

                pExpiry = ParseIntIN("Expiry", sRet)

                pEprm = ParseIntIN("Eprm", sRet)

                pTransSUM = ParseIntIN("TransSum", sRet)
                ' TransSum arrives in hundredths, so 1250 gives 12.5 and is formatted as 12.50;
                ' CDbl throws on non-numeric text, which leads to the Catch and the failure
                ' record.
                t_TransSum = CDbl(pTransSUM) / 100
                pTransSUM = Format$(t_TransSum, "#####0.00")

                pDprm = ParseIntIN("Dprm", sRet)
                ' A Dprm starting with 51 marks a return, and the sum gets a leading minus, so
                ' 12.50 becomes -12.50.
                DprmPart = Mid$(pDprm, 1, 2)
                If DprmPart = "51" Then
                    IsReturnTransaction = True
                    pTransSUM = "-" & pTransSUM
                Else
                    IsReturnTransaction = False
                End If

                ' The 4th Dprm character selects the currency. CoinUnit is reset for each
                ' line, so 0, 4, 8 or any other digit leaves it empty.
                DprmPart = Mid(pDprm, 4, 1)
                CoinUnit = ""
                Select Case DprmPart
                    Case "0"
                    Case "1" 'ISR
                        CoinUnit = ShekelCoinUnit
                    Case "2" 'US$
                        CoinUnit = DollarCoinUnit
                    Case "4", "8"
                End Select

                ' Each batch line holds PAN, expiry, sum, Eprm, Xprm and currency code separated
                ' by commas and ends with CRLF; a shekel line ends with ,376 and an unmatched
                ' currency digit leaves the last field empty.
                tmpLine = pPAN & "," & pExpiry & "," & pTransSUM & "," & pEprm & "," & pXprm & "," & CoinUnit & vbCrLf
                Batchfile = Batchfile & tmpLine
                sRet = ""
            Next

            ' A new GUID from Local_GenerateGUID identifies this batch for the put, get and
            ' acknowledge calls.
            TransID = Local_GenerateGUID(True)
            BatchRet = gWS.OBMENO_AshEMV_Put_BatchRequestsTXT(TerminalNum, TerminalPassword, TransID, Batchfile)
            If BatchRet = 0 Then
                BatchAnswerfile = ""
                Application.DoEvents()
                ' After a successful put the code waits 10 seconds, then asks for answers every 10
                ' seconds until the service returns 0; there is no retry limit, and DoEvents keeps
                ' the form responsive between tries.
                Sleep(10000)

                Do While True
                    BatchRet = gWS.OBMENO_AshEMV_Get_BatchAnswersTXT(TerminalNum, TerminalPassword, TransID, BatchAnswerfile)
                    If BatchRet = 0 Then
                        Exit Do
                    Else
                        Application.DoEvents()
                        Sleep(10000)
                    End If
                Loop

                ' The answers are acknowledged once they are received, and the result of the
                ' acknowledge call is not checked.
                BatchRet = gWS.OBMENO_AshEMV_Ack_BatchAnswersTXT(TerminalNum, TerminalPassword, TransID)
            Else
                ' If the put fails, its code is turned into a description, or a generic message
                ' when that lookup also fails; the jump to EndBatch leaves ftIsSuccess False.
                BatchRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, TransID, CStr(BatchRet), ErrMSG)
                If BatchRet <> 0 Then ErrMSG = "שגיאה לא מזוהה"
                zMsg(ErrMSG, "OK", "", Color.Red, Color.Yellow, True)
                ftIsSuccess = False
                GoTo EndBatch
            End If

            'Working On Result....
            sRet = BatchAnswerfile.Replace(vbCr, "")
            OneLine = sRet.Split(vbLf)
            iMaxLines = OneLine.Length - 1
            tmpIntOTfile = ""
            For iRet = 0 To iMaxLines
                sRet = OneLine(iRet)
                If sRet = "" Then Continue For
                ' Answer line i is paired with MultiLines(i), so the answers must come back in the
                ' same order as the non-empty input lines.
                sRet = HOK2OldIntOT96(sRet, MultiLines(iRet))
                tmpIntOTfile = tmpIntOTfile & sRet & vbNewLine
            Next
            ' The converted records replace any earlier output file in a single write.
            If File.Exists(Priority_OutputFN) Then File.Delete(Priority_OutputFN)
            Using Swt As New IO.StreamWriter(Priority_OutputFN, False, System.Text.Encoding.Default)
                Swt.Write(tmpIntOTfile)
                Swt.Close()
            End Using

            ftIsSuccess = True


        Catch ex As Exception
            ftIsSuccess = False
            sRet = ex.Message
            Call zMsg("שגיאת מערכת" & vbCrLf & sRet, "OK", "", Color.Red, Color.Yellow, True)
        End Try


EndBatch:
        sRet = ""

        If ftIsSuccess Then
        Else
            ' On any failure the output file holds one line of 139 x characters in place of all
            ' answers.
            tmpIntOTfile = New String("x", 139) & vbNewLine
            If File.Exists(Priority_OutputFN) Then File.Delete(Priority_OutputFN)
            Using Sw As New StreamWriter(Priority_OutputFN)
                Sw.WriteLine(tmpIntOTfile)
                Sw.Close()
            End Using
        End If
        ' Whether the batch succeeded or failed, the method ends with a beep and EndAppNow.
        Beep()
        Call EndAppNow()
    End Sub

    ''' <summary>
    ''' Builds one fixed-width legacy answer record from a comma-separated batch answer line and its
    ''' matching input line. Any exception is passed on to the caller.
    ''' </summary>
    Public Function HOK2OldIntOT96(ByVal otLine As String, ByVal inLine As String) As String
        Dim RetLine As String = ""
        Dim tmpLine As String = ""
        Dim EmptyPlaces As Integer = 0
        ' Answer codes 447 and 120 produce a short failure record instead of the full layout.
        Dim BadAnswerCode() As String = {"447", "120"}
        Dim ErrorMSG As String = ""
        Dim AllFields() As String
        Dim tmpFprm As String = ""
        Dim tmpGprm As String = ""
        'otLine Fields >>
        Dim Ans As String = ""
        Dim Msg As String = ""
        Dim TransType As String = ""
        Dim TerminalNum As String = ""
        Dim TransSum As String = ""
        Dim Tashloumim As String = ""
        Dim Ashrai As String = ""
        Dim SuccessRecordNumber As String = ""
        Dim IsraCardAns As String = ""
        Dim TransID As String = ""
        Dim TransOrEmvData As String = ""
        Dim TransactionUniqueNumber As String = ""

        Try
            'take data from HOKPUS IntOT line...
            AllFields = otLine.Split(",")
            Ans = AllFields(0)
            Msg = AllFields(1)
            TransType = AllFields(2)
            TerminalNum = AllFields(3)
            TransSum = AllFields(4)
            Tashloumim = AllFields(5)
            IsraCardAns = AllFields(6)
            TransID = AllFields(7)
            Ashrai = AllFields(8)
            SuccessRecordNumber = AllFields(9)
            TransOrEmvData = AllFields(10)
            TransactionUniqueNumber = AllFields(11)
            '
            tmpLine = inLine
            '
            Dim CARD_PAN As String = ParseIntIN("PAN", tmpLine)
            ' Every occurrence of the PAN digits is removed from the copy of the input line before
            ' the remaining fields are parsed.
            tmpLine = tmpLine.Replace(CARD_PAN, "")

            Dim CARD_EXP As String = ParseIntIN("Expiry", tmpLine)

            Dim TrnsSUM As String = ParseIntIN("TransSum", tmpLine)

            Dim TRJprm As String = ParseIntIN("Jprm", tmpLine)

            Dim DPRM As String = ParseIntIN("Dprm", tmpLine)

            Dim IPRM As String = ParseIntIN("Iprm", tmpLine)
            Dim GPRM As String = ParseIntIN("Gprm", tmpLine)
            Dim HPRM As String = ParseIntIN("Hprm", tmpLine)
            Dim FPRM As String = ParseIntIN("Fprm", tmpLine)

            ' Dprm is split by position into characters 1-2, 3, 4 and 5-6; for example 510203
            ' gives 51, 0, 2 and 03.
            Dim dTrnsType As String = Mid$(DPRM, 1, 2)
            Dim dTerminalType As String = Mid$(DPRM, 3, 1)
            Dim CurrencyType As String = Mid$(DPRM, 4, 1)
            Dim dTashlumim As String = Mid$(DPRM, 5, 2)

            Dim tmpSelect As String = ""
            Dim numRecs As Integer = 0
            Dim dtDBG As New DataSet
            Dim tmpDBGAns As String = ""
            Dim tmpTouristCard As String = ""

            dtDBG.Clear()
            ' ZG_Module.TerminalNum is qualified because the local TerminalNum holds answer field
            ' 3, which is matched against ExtraInfo; single quotes are doubled inside both SQL
            ' literals.
            tmpSelect = "select * from transactions " &
                        "where TerminalNum='" & Replace(ZG_Module.TerminalNum, "'", "''") & "' and ExtraInfo='" & Replace(TerminalNum, "'", "''") & "'"
            ' iRet and sRet are not declared in this function, so this call overwrites the shared
            ' class-level values.
            iRet = gWS._ZG_ODQ("USER_PLACEHOLDER", "PASSWORD_PLACEHOLDER", "{" & tmpSelect & "}", dtDBG, numRecs, sRet)
            ' Only the first matching row is used; with no match or a failed query the card name
            ' becomes 15 x characters and the tourist flag becomes 0.
            If iRet = 0 And numRecs > 0 Then
                tmpDBGAns = dtDBG.Tables("Table").Rows(0).Item("CardName").ToString.Trim
                ' Right-aligns the card name in 15 characters. A name longer than 15 gives a
                ' negative count, which throws out of the function.
                tmpLine = New String(" ", 15 - tmpDBGAns.Length) & tmpDBGAns
                tmpDBGAns = tmpLine
                EmptyPlaces = tmpDBGAns.Length
                tmpTouristCard = dtDBG.Tables("Table").Rows(0).Item("TouristCard").ToString.Trim
            Else
                tmpDBGAns = New String("x", 15)
                tmpTouristCard = "0"
            End If
            dtDBG.Dispose()
            '
            tmpLine = ""

            tmpLine = Ans
            ' Contains compares the code exactly, so 447 returns 447 followed by 138 X characters,
            ' 141 characters in all, and nothing else is appended.
            If BadAnswerCode.Contains(tmpLine) Then
                'Bad Answer Code
                RetLine = tmpLine & New String("X", 138)
                Return RetLine
            End If

            ' Code 777 is reported as 0, which the padding turns into 000; any other code is
            ' left-padded with zeros, so 5 becomes 005.
            If tmpLine = "777" Then tmpLine = "0"

            tmpLine = New String("0", 3 - Len(tmpLine)) & tmpLine
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            RetLine = RetLine & "0"

            tmpLine = TransSum
            If tmpLine <> "" Then
                ' Only the last four characters of the answer's sum are kept, behind 15 zeros,
                ' giving 19 characters: 123456 becomes fifteen zeros followed by 3456.
                tmpLine = Mid$(tmpLine, Len(tmpLine) - 3, 4)
                tmpLine = New String("0", 15) & tmpLine
            Else
                tmpLine = New String("x", 19)
            End If
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            ' An empty Ashrai or IsraCardAns field is written as a single x so that its position
            ' is still filled.
            If Ashrai = "" Then Ashrai = "x"
            RetLine = RetLine & Ashrai

            If IsraCardAns = "" Then IsraCardAns = "x"
            RetLine = RetLine & IsraCardAns

            RetLine = RetLine & "000"
            RetLine = RetLine & TRJprm

            tmpLine = CARD_EXP
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            RetLine = RetLine & "0"
            RetLine = RetLine & "0"

            tmpLine = TrnsSUM
            ' The input line's TransSum is left-padded with zeros to 8 characters, so 1500 gives
            ' 00001500.
            tmpLine = New String("0", 8 - Len(tmpLine)) & tmpLine
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length
            '
            RetLine = RetLine & "00000000"
            RetLine = RetLine & "00000000"
            '
            tmpLine = Ashrai
            ' Ashrai is written a second time here, already with x in place of an empty value.
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            tmpLine = dTrnsType
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            tmpLine = dTerminalType
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            RetLine = RetLine & "0"

            tmpLine = CurrencyType
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            RetLine = RetLine & dTashlumim
            EmptyPlaces = tmpLine.Length
            RetLine = RetLine & "0"
            RetLine = RetLine & " "

            ' A flag from the answer's TransType is written first: 0 when empty, 1 when it starts
            ' with 000, otherwise 2. TransType itself follows, zero-padded to 7 characters.
            If TransType = "" Then
                tmpLine = "0"
            ElseIf TransType.StartsWith("000") Then
                tmpLine = "1"
            Else
                tmpLine = "2"
            End If
            RetLine = RetLine & tmpLine

            tmpLine = TransType
            If tmpLine.Trim = "" Then tmpLine = "0"
            tmpLine = New String("0", 7 - tmpLine.Length) & tmpLine
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            tmpFprm = FPRM  '{8 X}
            ' Fprm and Gprm are left-padded with zeros to 8 characters each, and Hprm below to 2.
            tmpFprm = New String("0", 8 - tmpFprm.Length) & tmpFprm
            RetLine = RetLine & tmpFprm
            EmptyPlaces = tmpFprm.Length

            tmpGprm = GPRM  '{8 X}
            tmpGprm = New String("0", 8 - tmpGprm.Length) & tmpGprm
            RetLine = RetLine & tmpGprm
            EmptyPlaces = tmpGprm.Length
            '
            tmpLine = HPRM  '{2 X}
            tmpLine = New String("0", 2 - tmpLine.Length) & tmpLine
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            ' The answer's Tashloumim field is appended exactly as received, without padding.
            RetLine = RetLine & Tashloumim
            EmptyPlaces = Tashloumim.Length

            'Actual Credit Card Name
            tmpLine = tmpDBGAns '{15 X}
            ' The card name takes 15 characters here, right-aligned from the lookup or 15 x when
            ' no row was found.
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            'Tourist 0/1
            RetLine = RetLine & tmpTouristCard
            '
            tmpLine = TransactionUniqueNumber.Trim
            ' The unique number is trimmed, then cut to its first 19 characters or left-padded
            ' with spaces to 19, so 12345 gets 14 leading spaces.
            If tmpLine.Length > 19 Then tmpLine = Mid$(tmpLine, 1, 19)
            If tmpLine.Length < 19 Then tmpLine = New String(" ", 19 - tmpLine.Length) & tmpLine
            RetLine = RetLine & tmpLine
            EmptyPlaces = tmpLine.Length

            'End Of Line

        Catch ex As Exception
            ErrorMSG = ex.Message
            ' Throw without an argument rethrows with the original stack trace, and the message
            ' saved in ErrorMSG is not used further.
            Throw
        End Try
        tmpLine = ""
        Return RetLine

    End Function

    ''' <summary>
    ''' Optionally deletes the stored FLEX terminal data after confirmation, then runs the pairing
    ''' dialog and reloads the data from FlexPP_IniFN.
    ''' </summary>
    Private Sub btn_FlexPair_Click(sender As Object, e As EventArgs) Handles btn_FlexPair.Click
        If File.Exists(FlexPP_IniFN) Then
            ' Deletion needs confirmation; any zMsg result other than 1 keeps the existing file.
            If zMsg("מחיקת קובץ נתוני מסופון קיים?" & vbCrLf &
                "לאחר מחיקה לא יהיה ניתן להשתמש במסופון ללא צימוד", "כן", "לא", Nothing, Nothing, True) = 1 Then
                File.Delete(FlexPP_IniFN)
            End If
        End If

        ' The form is hidden while the pairing dialog runs modally and is shown again afterwards;
        ' the data is reloaded whether or not the file was deleted.
        Me.Hide()
        Call My.Forms.formModularityFlexPairAuthenticate.ShowDialog()
        MyBase.Show()
        ' A failed reload only shows a message, and the form stays open.
        If LoadFlexPP_INI() Then
        Else
            zMsg("טעינת נתוני מסופון FLEX נכשלה", "OK", "", Color.Red, Color.Yellow, True)
        End If

    End Sub

    ''' <summary>
    ''' Terminal numbers starting with 0 skip the license check; any other terminal needs a non-zero
    ''' ExtendedClients value to open the external file grid.
    ''' </summary>
    Private Sub btn_ShowExternalTransFile_Click(sender As Object, e As EventArgs) Handles btn_ShowExternalTransFile.Click
        If TerminalNum.StartsWith("0") Then
        Else
            If ExtendedClients = 0 Then
                Beep()
                zMsg("להפעלת תכונה זו דרוש רישיון נפרד" & vbCrLf &
                     "נא פנה למפיץ", "OK", "", Nothing, Nothing, True)
                Exit Sub
            End If
        End If

        ' EMV fields are cleared first, and focus moves to the sum field afterwards only when the
        ' PAN field is not empty.
        Call EMV_ResetFields()
        Form_ShowHide_Animated(Me, False, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
        Me.Hide()
        Call My.Forms.frmExternalfileGrid.ShowDialog()
        MyBase.Show()
        ' After the dialog the form returns to the saved Xpos and Ypos and starts fully
        ' transparent before the animated show brings it back.
        Me.Top = Ypos
        Me.Left = Xpos
        Me.Opacity = 0.0
        Call Form_ShowHide_Animated(Me, True, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
        If txtEMV_PAN.Text = "" Then Exit Sub
        txtEMV_TransSum.Focus()
    End Sub

    ''' <summary>
    ''' Re-evaluates the cancel and slip buttons each time the grid's selection changes.
    ''' </summary>
    Private Sub DataGridView2_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView2.SelectionChanged
        ChkIfCanCancelTransaction()
    End Sub

    Private Sub chkFlexSimple_CheckedChanged(sender As Object, e As EventArgs) Handles chkFlexSimple.CheckedChanged
        If chkFlexSimple.Checked Then
            SetFlexSimpleMode(True)
        Else
            SetFlexSimpleMode(False)
        End If
    End Sub

    ''' <summary>
    ''' Enables Cancel only for a row whose settlement reference is 0 or empty and whose status is
    ''' not the cancelled status text, and enables Retrieve Slip for any row that is not cancelled.
    ''' </summary>
    Private Sub ChkIfCanCancelTransaction()
        Dim sResultCode As String = ""
        Dim sSttlRef As String = ""
        ' With no records or no rows nothing is changed, so both buttons keep their previous
        ' state.
        If lblRecCounter.Text = "0" Or DataGridView2.Rows.Count = 0 Then Exit Sub
        Try
            sSttlRef = DataGridView2.Item("SettlementRef", DataGridView2.CurrentRow.Index).Value
            sResultCode = DataGridView2.Item("Status", DataGridView2.CurrentRow.Index).Value

            If (sSttlRef = "0" Or sSttlRef = "") And sResultCode <> "מבוטלת" Then
                btnCancelTransaction.Enabled = True
            Else
                btnCancelTransaction.Enabled = False
            End If

            If sResultCode <> "מבוטלת" Then
                btnRetrieveSlip.Enabled = True
            Else
                btnRetrieveSlip.Enabled = False
            End If

        Catch ex As Exception
            ' If reading the current row fails, for example with no current row or a cell value
            ' that cannot become a string, both buttons are disabled.
            btnCancelTransaction.Enabled = False
            btnRetrieveSlip.Enabled = False
        End Try
    End Sub


End Class
