' Handles a group of Form1 events and helpers. btnDoitJ5_Click sends a card to the web service and
' appends one comma-separated line to the work file, and the grid double-click edits such lines.
' Terminal numbers of seven characters beginning "00" count as virtual. ChkRealTerminal maps a
' virtual number to a real one through combo lists that LoadRealTerminalNums keeps index-aligned,
' so that loader must run first; the result lives in the shared REAL_/VIRTUAL_ globals that
' chkPinPad_Init and doViewTermData read. Option Compare Text makes every = and <> string
' comparison here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text
Imports TransEMV
Imports EmvInterface.CardReadingData
Imports System.Web.Services
Imports System.Windows.Forms
Imports EmvPinpad
Imports System.Data.SqlClient


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' If the file named in lblFileName exists in the work folder, Explorer is started with
    ''' "/select," so the file is highlighted. Otherwise only the folder is opened. An empty
    ''' work-folder label does nothing.
    ''' </summary>
    Private Sub btnOpenContainerFolder_Click(sender As Object, e As EventArgs) Handles btnOpenContainerFolder.Click
        If lblWorkFolder.Text = "" Then Exit Sub
        If File.Exists(lblWorkFolder.Text & "\" & lblFileName.Text) Then
            System.Diagnostics.Process.Start("explorer.exe", "/select, " & lblWorkFolder.Text & "\" & lblFileName.Text)
        Else
            System.Diagnostics.Process.Start(lblWorkFolder.Text)
        End If
    End Sub
    ''' <summary>
    ''' Opens the work file with whatever program Windows associates with it. There is no existence
    ''' check, so a missing file makes Process.Start throw, and nothing here catches it.
    ''' </summary>
    Private Sub btnOpenHokFile_Click(sender As Object, e As EventArgs) Handles btnOpenHokFile.Click
        If lblWorkFolder.Text = "" Then Exit Sub
        System.Diagnostics.Process.Start(lblWorkFolder.Text & "\" & lblFileName.Text)
    End Sub
    ''' <summary>
    ''' Validates the J5 card fields and calls the web service. On success it appends one
    ''' comma-separated line to the work file; that line is built from the variables below as they
    ''' stand after the call.
    ''' </summary>
    Private Sub btnDoitJ5_Click(sender As Object, e As EventArgs) Handles btnDoitJ5.Click
        Dim RES As Int32 = 0


        Dim MyGUID As String = ""
        Dim HokLine As String = ""
        Dim filePath As String = ""
        Dim ResMsg As String = ""
        Dim customer_numA As String = ""
        Dim CUSTOMER_NUM As String = ""
        Dim customer_numB As String = ""
        Dim zdate As String = ""
        Dim month As String = ""
        Dim year As String = ""
        Dim CURRENCY_CODE As String = ""
        Dim CUST_TERM As String = ""
        Dim ACQUIRER_NUM As String = ""
        Dim DEAL_NUM As String = ""
        Dim AUTH_NUM As String = ""
        Dim DEBIT_TYPE As String = ""
        Dim RESERVED_CGR As String = ""
        Dim RESERVED_CGR2 As String = ""
        Dim FULL_CUSTOMER_NUM As String = ""
        Dim CUSTOMER_NUM_FORMAT As String = ""
        Dim EXTRA_DATA1 As String = ""

        ' TRANSMISSION_TYPE 4 and TRANSACTION_CODE 999 are fixed values passed to the service; 999
        ' also appears literally in the written line.
        Dim TRANSMISSION_TYPE As Integer = 4

        Dim TRANSACTION_CODE As Integer = 999
        Dim DOLLAR As String = ""

        Dim TOKEN_FLAG As Integer = 0

        Dim ExpiryMonth As String = ""
        Dim ExpiryYear As String = ""
        Dim ExpiryMMYY As String = ""

        Dim TransAmount As String = ""

        ' The check order decides which field gets focus. The card number needs at least 8
        ' characters, the expiry exactly 4, the CVV must not be empty and the amount must be
        ' numeric. Each failure beeps and stops.
        If txtCardNumJ5.Text.Length < 8 Then
            txtCardNumJ5.Focus()
            Beep()
            Exit Sub
        End If
        If txtExpiryJ5.Text.Length <> 4 Then
            txtExpiryJ5.Focus()
            Beep()
            Exit Sub
        End If
        If txtCvv2J5.Text.Length = 0 Then
            txtCvv2J5.Focus()
            Beep()
            Exit Sub
        End If
        If txtTransSumJ5.Text.Length = 0 OrElse Not IsNumeric(txtTransSumJ5.Text) Then
            txtTransSumJ5.Focus()
            Beep()
            Exit Sub
        End If

        ' The outer test always holds after the check above, so in effect a 1- or 2-character CVV
        ' is cleared and rejected, while 3 or more passes.
        If txtCvv2J5.Text.Length > 0 Then
            If txtCvv2J5.Text.Length < 3 Then
                txtCvv2J5.Text = ""
                txtCvv2J5.Focus()
                Beep()
                Exit Sub
            End If
        End If

        ' The ID is optional, but when entered it must be exactly 9 characters or it is cleared
        ' and rejected.
        If txtIDj5.Text.Length > 0 Then
            If txtIDj5.Text.Length <> 9 Then
                txtIDj5.Text = ""
                txtIDj5.Focus()
                Beep()
                Exit Sub
            End If
        End If

        ' On failure only the focus moves here; there is no beep from this handler.
        If Not ChkExpiry(txtExpiryJ5.Text) Then
            txtExpiryJ5.Focus()
            Exit Sub
        End If

        ' Input is month then year, but ExpiryMMYY is built year first. For example, "1226" gives
        ' month "12", year "26" and ExpiryMMYY "2612". That value goes both to the service and
        ' into the file line.
        ExpiryMonth = Mid(txtExpiryJ5.Text, 1, 2)
        ExpiryYear = Mid(txtExpiryJ5.Text, 3, 2)
        ExpiryMMYY = ExpiryYear & ExpiryMonth

        ' A new GUID is made for each call. TOKEN_FLAG is 1 when chkHokInitTOKEN is ticked, and it
        ' also decides below which card value is written.
        MyGUID = Local_GenerateGUID(True)
        TOKEN_FLAG = IIf(chkHokInitTOKEN.Checked, 1, 0)
        ' WaitForm is shown and repainted before the blocking service call so its text is visible
        ' while the UI thread waits.
        WaitForm.Show()
        WaitForm.lblMyText.Text = ""
        WaitForm.Refresh()
        RES = gWS.OBMENO_AshEMV_HOK_Init(TerminalNum, TerminalPassword, MyGUID, TRANSMISSION_TYPE, TRANSACTION_CODE, txtCardNumJ5.Text, ExpiryMMYY, txtCvv2J5.Text, txtIDj5.Text, CUSTOMER_NUM, customer_numB, zdate, month, DOLLAR, EXTRA_DATA1, CUST_TERM, ACQUIRER_NUM, DEAL_NUM, CURRENCY_CODE, AUTH_NUM, TOKEN_FLAG, FULL_CUSTOMER_NUM, DEBIT_TYPE, CUSTOMER_NUM_FORMAT)
        WaitForm.Hide()

        ResMsg = ""

        ' Only RES 0 counts as success. Any other value shows ACQUIRER_NUM and DEAL_NUM, resets
        ' the fields and writes nothing to the file. The success message appears before the line
        ' is written.
        If RES = 0 Then
            zMsg("הפעולה בוצעה בהצלחה", "OK")
        Else
            ResMsg = "הפעולה נכשלה" & vbCrLf & ACQUIRER_NUM & " - " & DEAL_NUM
            zMsg(ResMsg, "OK", "", Color.Red, Color.Yellow)
            ResetHokInitFields(0)
            WaitForm.Close()
            Exit Sub
        End If

        ' With tokens on, the file gets FULL_CUSTOMER_NUM rather than the typed card number.
        If TOKEN_FLAG = 1 Then
            customer_numA = FULL_CUSTOMER_NUM

        Else
            customer_numA = txtCardNumJ5.Text
        End If

        ' CDbl parses with the current culture, then the format forces two decimals and at least
        ' one integer digit: "12.5" becomes "12.50" and ".5" becomes "0.50".
        TransAmount = Format(CDbl(txtTransSumJ5.Text), "#####0.00").Trim

        ' Builds 20 comma-separated fields: card value, amount and expiry, then the literals 376,
        ' 1 and 999, two empty fields, the service outputs, and txtPrivRefJ5 last at index 19.
        ' These are the indexes 0, 1, 2 and 19 that the grid double-click reads for the layout
        ' labelled "חדש". No field is quoted, so a comma inside any value shifts every later
        ' field.
        ResMsg = customer_numA & "," & TransAmount & "," & ExpiryMMYY & ",376,1,999," & "," & "," & EXTRA_DATA1 & "," & DEBIT_TYPE & "," & CUSTOMER_NUM_FORMAT & "," & CUSTOMER_NUM & "," & zdate & "," & customer_numB & "," & month & "," & "," & "," & DOLLAR & "," & "," & txtPrivRefJ5.Text

        filePath = lblWorkFolder.Text & "\" & lblFileName.Text

        ' The file is opened in append mode with the system default ANSI encoding and is created
        ' if it does not exist.
        Using writer As StreamWriter = New StreamWriter(filePath, True, System.Text.Encoding.Default)
            writer.WriteLine(ResMsg)
            writer.Close()
        End Using
        ' The line-count label is recomputed from the file after each append.
        lblHokLinesInFile.Text = HowManyLines(filePath)

        WaitForm.Close()

        ResetHokInitFields(0)

        txtCardNumJ5.Focus()
        ResMsg = ""
    End Sub
    ''' <summary>
    ''' Loads the chosen grid row into formHokLine for modal editing, then reloads the grid from the
    ''' same file and reselects the row.
    ''' </summary>
    Private Sub DGV_EMV_HokLlines_DoubleClick(sender As Object, e As EventArgs) Handles DGV_EMV_HokLlines.DoubleClick
        Dim emvFilePath As String = ""

        Dim RowID As Integer = 0
        Dim RecCardNum As String = ""

        Dim RecExpiry As String = ""
        Dim sTransSum As String = ""
        Dim sPrivRef As String = ""

        If (DGV_EMV_HokLlines.Rows.Count < 1) Then Exit Sub
        RowID = DGV_EMV_HokLlines.CurrentCell.RowIndex
        RecCardNum = DGV_EMV_HokLlines.Rows(RowID).Cells(0).Value.ToString.Trim
        ' Column positions depend on the file layout. When lblHokStructure contains "חדש", amount
        ' and expiry are columns 1 and 2 and the reference is column 19, matching what
        ' btnDoitJ5_Click writes. Otherwise expiry is column 1, amount column 2 and the reference
        ' column 4.
        If lblHokStructure.Text.Contains("חדש") Then
            sTransSum = DGV_EMV_HokLlines.Rows(RowID).Cells(1).Value.ToString.Trim
            RecExpiry = DGV_EMV_HokLlines.Rows(RowID).Cells(2).Value.ToString.Trim
            sPrivRef = DGV_EMV_HokLlines.Rows(RowID).Cells(19).Value.ToString.Trim
        Else
            RecExpiry = DGV_EMV_HokLlines.Rows(RowID).Cells(1).Value.ToString.Trim
            sTransSum = DGV_EMV_HokLlines.Rows(RowID).Cells(2).Value.ToString.Trim
            sPrivRef = DGV_EMV_HokLlines.Rows(RowID).Cells(4).Value.ToString.Trim
        End If
        formHokLine.txtCardNum.Text = RecCardNum
        formHokLine.txtExpiry.Text = RecExpiry
        formHokLine.txtTransSum.Text = sTransSum
        formHokLine.txtPrivRef.Text = sPrivRef
        ' RowIndex is zero-based, so adding one shows the 1-based line number.
        formHokLine.lblLineNumber.Text = RowID + 1
        formHokLine.lblFileName.Text = txtExternalFile.Text

        formHokLine.ShowDialog()
        ' The path is saved before ResetHokFields and put back afterwards, so DGV_HokLoadLines
        ' reloads the same file.
        emvFilePath = txtExternalFile.Text
        ResetHokFields()
        txtExternalFile.Text = emvFilePath
        DGV_HokLoadLines(txtExternalFile.Text)
        ' If the reloaded grid no longer has row RowID, selecting it throws; the error is ignored
        ' and the default selection stays.
        Try
            DGV_EMV_HokLlines.Rows(RowID).Selected = True
            DGV_EMV_HokLlines.CurrentCell = DGV_EMV_HokLlines.Rows(RowID).Cells(0)
        Catch ex As Exception

        End Try

        emvFilePath = ""


    End Sub
    Private Sub btnEMV_CleanOldTokens_Click(sender As Object, e As EventArgs) Handles btnEMV_CleanOldTokens.Click
        Dim gComment As String = ""

        gComment = cmbTerminalsList.Text

        ' The current terminal combo text is handed to the dialog's label before it is shown
        ' modally.
        frmCleanOldTokens.lblTerminalInfo.Text = gComment
        frmCleanOldTokens.ShowDialog()

    End Sub
    ''' <summary>
    ''' Disables Form1 and shows frmEMV_WaitPP_Init with msg, or with a default notice when msg is
    ''' empty. It then runs AshEMV_Init_PinPad on the terminal's folder under Work_Folder,
    ''' re-enables the form and returns that call's result.
    ''' </summary>
    Private Function DoPinpadInit(tNum As String, msg As String) As Boolean
        Dim RC As Boolean = False

        Dim Msgx As String = ""
        Dim MyFolder As String = ""
        MyFolder = Work_Folder & "\" & tNum

        Me.Enabled = False

        If msg = "" Then
            Msgx = "נידרש איתחול מסופון PinPad" & vbCrLf & vbCrLf & "הפעלה ראשונה או" & vbCrLf & "המערכת זיהתה שינוי סביבה פעילה" & vbCrLf & "המערכת נדרשת לבצע איתחול למסופון" & vbCrLf & vbCrLf & "נא להמתין, הפעולה תארך כדקה"
        Else
            Msgx = msg
        End If

        frmEMV_WaitPP_Init.lblMsg.Text = Msgx
        frmEMV_WaitPP_Init.Show()
        frmEMV_WaitPP_Init.Refresh()
        Me.Enabled = False

        RC = AshEMV_Init_PinPad(MyFolder)
        frmEMV_WaitPP_Init.Close()
        Me.Enabled = True
        Return RC
    End Function
    Private Sub chkPinPad_Init(TerminalNum As String, Optional Force As Boolean = False, Optional Msg As String = "")
        Const INI_File As String = "PinPad_InitInfo.DAT"

        Dim INI_FilePath As String = AppPath & "\" & INI_File

        Dim MyWorkFolder As String = ""
        Dim FilePath As String = ""
        Dim Lines() As String = {}

        Dim cLastTermNum As String = ""
        Dim cTermNum As Integer = -1

        Dim DoReInit As Boolean = False
        Dim DoRegular As Boolean = False

        Dim a_Config_TXT As String = ""
        Dim f_Config_TXT As String = ""

        Dim a_BinTable As String = ""
        Dim f_BinTable As String = ""

        Dim a_CaKey_TXT As String = ""
        Dim f_CaKey_TXT As String = ""

        Dim a_PPname_TXT As String = ""
        Dim f_PPname_TXT As String = ""

        Dim a_Signature As String = ""
        Dim f_Signature As String = ""

        If SystemLoaded = False Then Exit Sub

        ' With Flex PinPad ticked, only LoadFlexPP_INI runs. If it fails, the PinPad radio is
        ' disabled and regular mode is selected; none of the file comparison below applies.
        If chkFlexPinPad.Checked Then
            lblPinPadDesc.Text = "Flex Pinpad"
            RadioEMV_PinPad.Enabled = True
            If Not LoadFlexPP_INI() Then
                lblPinPadDesc.Text = ""
                RadioEMV_PinPad.Checked = False
                RadioEMV_PinPad.Enabled = False
                RadioEMV_Regular.Checked = True
            End If
        Else
            If Not chkPinPadAttached.Checked Then Exit Sub
            If lblPinPadID.Text.ToLower = "NO PinPad".ToLower Then Exit Sub
            ' Deleting the INI file empties every stored value, which alone would force a reinit;
            ' Force also forces one directly below.
            If Force Then
                If File.Exists(INI_FilePath) Then File.Delete(INI_FilePath)
            End If

            ' A virtual number is replaced by the real one, so the folder and the stored number
            ' below refer to the real terminal.
            If IsVirtualTerminal(TerminalNum) Then
                ChkRealTerminal(TerminalNum)
                TerminalNum = REAL_TerminalNum
            End If

            MyWorkFolder = Work_Folder & "\" & TerminalNum
            a_Signature = AshEMV_Module.EMV_PinPad_Signature

            ' Only the first line of lblPinPadID, trimmed, is compared as the PinPad name.
            Lines = lblPinPadID.Text.Split(vbCrLf)
            a_PPname_TXT = Lines(0).Trim

            Try
                ' Each data file is represented only by its first line, trimmed, so a change on a
                ' later line is not detected. An empty file makes ReadLine return Nothing and
                ' .Trim throw, which the Catch below reports.
                FilePath = MyWorkFolder & "\config.txt"
                If File.Exists(FilePath) Then
                    Using sr As StreamReader = New StreamReader(FilePath, System.Text.Encoding.Default, True)
                        a_Config_TXT = sr.ReadLine.Trim
                        sr.Close()
                    End Using
                Else
                    ' When config.txt is missing, DoSettlement runs for REAL_TerminalNum with
                    ' Form1 disabled. The file is not reread in this pass, so a_Config_TXT stays
                    ' empty and DoReInit is set below.
                    zMsg("קובץ נתונים חיוני לא נמצא" & vbCrLf & FilePath & vbCrLf & vbCrLf & "לאחר אישור הקובץ יורד למערכת", "OK", "", Color.Red, Color.Yellow)

                    Me.Enabled = False
                    FilePath = "עידכון פרמטרים מקומיים" & vbCrLf & "למסוף " & TerminalNum & vbCrLf & vbCrLf & "עידכון פרמטרים מקומיים מתבצע" & vbCrLf & "נא להמתין בסבלנות"
                    FormWaitMsg.Show()
                    FormWaitMsg.lblMSG.Text = FilePath
                    FormWaitMsg.Refresh()
                    DoSettlement(REAL_TerminalNum)
                    FormWaitMsg.Close()
                    Me.Enabled = True

                End If

                FilePath = MyWorkFolder & "\bintable.txt"
                If File.Exists(FilePath) Then
                    Using sr As StreamReader = New StreamReader(FilePath, System.Text.Encoding.Default, True)
                        a_BinTable = sr.ReadLine.Trim
                        sr.Close()
                    End Using
                Else
                    ' A missing bintable.txt or cakey.txt ends the whole application through End
                    ' once the message is closed.
                    zMsg("קובץ נתונים חיוני לא נמצא" & vbCrLf & FilePath, "OK", "", Color.Red, Color.Yellow)
                    End
                End If

                FilePath = MyWorkFolder & "\cakey.txt"
                If File.Exists(FilePath) Then
                    Using sr As StreamReader = New StreamReader(FilePath, System.Text.Encoding.Default, True)
                        a_CaKey_TXT = sr.ReadLine.Trim
                        sr.Close()
                    End Using
                Else
                    zMsg("קובץ נתונים חיוני לא נמצא" & vbCrLf & FilePath, "OK", "", Color.Red, Color.Yellow)
                    End
                End If

                'Reading INI File
                If File.Exists(INI_FilePath) Then
                    ' The INI file must hold its six key lines in this fixed order, and each
                    ' prefix is stripped with Replace. A file with fewer lines makes ReadLine
                    ' return Nothing; the resulting exception is reported by the Catch, and no
                    ' reinit happens in that pass.
                    Using sr As StreamReader = New StreamReader(INI_FilePath, System.Text.Encoding.Default, True)
                        cLastTermNum = sr.ReadLine.Replace("LastTerminalNUM=", "").Trim
                        f_Config_TXT = sr.ReadLine.Replace("Config_TXT=", "").Trim
                        f_BinTable = sr.ReadLine.Replace("BinTable=", "").Trim
                        f_CaKey_TXT = sr.ReadLine.Replace("CaKey_TXT=", "").Trim
                        f_PPname_TXT = sr.ReadLine.Replace("PPname_TXT=", "").Trim
                        f_Signature = sr.ReadLine.Replace("Signature=", "").Trim
                        sr.Close()
                    End Using
                End If

                ' Any empty or differing stored value sets DoReInit, and these <> tests ignore
                ' case. For example, a terminal change from 1234567 to 7654321 forces a reinit on
                ' its own.
                If cLastTermNum = "" Or cLastTermNum <> TerminalNum Then DoReInit = True
                If f_PPname_TXT = "" Or f_PPname_TXT <> a_PPname_TXT Then DoReInit = True
                If f_Config_TXT = "" Or f_Config_TXT <> a_Config_TXT Then DoReInit = True
                If f_BinTable = "" Or f_BinTable <> a_BinTable Then DoReInit = True
                If f_CaKey_TXT = "" Or f_CaKey_TXT <> a_CaKey_TXT Then DoReInit = True
                If f_Signature = "" Or f_Signature <> a_Signature Then DoReInit = True

                ' The INI file is rewritten only after a successful init, so a failed attempt
                ' keeps the old values and the next call tries again. The trailing timestamp line
                ' is never read back here.
                If DoReInit = True Or Force = True Then
                    DoRegular = DoPinpadInit(TerminalNum, Msg)
                    If DoRegular Then
                        Using sw As StreamWriter = New StreamWriter(INI_FilePath, False, System.Text.Encoding.Default)
                            sw.WriteLine("LastTerminalNUM=" & TerminalNum)
                            sw.WriteLine("Config_TXT=" & a_Config_TXT)
                            sw.WriteLine("BinTable=" & a_BinTable)
                            sw.WriteLine("CaKey_TXT=" & a_CaKey_TXT)
                            sw.WriteLine("PPname_TXT=" & a_PPname_TXT)
                            sw.WriteLine("Signature=" & a_Signature)
                            sw.WriteLine(Now.ToString)
                            sw.Close()
                        End Using
                    Else
                        ' On failure the PinPad is treated as absent. The label text "NO PinPad"
                        ' makes later calls of this method and of btnInitPP_Click exit early.
                        zMsg("איתחול מסופון PinPad נכשל", "OK", "", Color.Red, Color.Yellow)

                        lblPinPadID.Text = "NO PinPad"
                        RadioEMV_PinPad.Enabled = False
                        RadioEMV_Regular.Checked = True
                        Me.Text = AppTitle & " - " & "NO PinPad"
                    End If
                End If

            Catch ex As Exception
                FilePath = ex.Message

                zMsg("איתחול מסופון PinPad נכשל" & vbCrLf & FilePath, "OK", "", Color.Red, Color.Yellow)
            End Try
            FilePath = ""
        End If

    End Sub

    ''' <summary>
    ''' Resolves a virtual terminal to its real number, makes sure that terminal's work folder
    ''' exists and runs TermDataView.exe, waiting until it exits. Any exception message is dropped,
    ''' so failures show nothing.
    ''' </summary>
    Private Sub doViewTermData(tNum As String)
        Dim ff As New Process
        Dim rezString As String = ""
        Dim Myres As Integer = 0
        Dim ShowStdout As Boolean = False

        Dim MyWorkFolder As String = ""

        rezString = ""

        If IsVirtualTerminal(tNum) Then
            ChkRealTerminal(tNum)
            tNum = REAL_TerminalNum
        End If

        MyWorkFolder = Work_Folder & "\" & tNum

        Try
            IO.Directory.CreateDirectory(MyWorkFolder)
            Shell(AppPath & "\TermDataView.exe", AppWinStyle.NormalFocus, True)
            IO.Directory.CreateDirectory(AppPath)
        Catch ex As Exception
            rezString = ex.Message
        End Try

        rezString = ""
    End Sub
    Private Sub btnTermData_Click(sender As Object, e As EventArgs) Handles btnTermData.Click
        doViewTermData(TerminalNum)
    End Sub
    ''' <summary>
    ''' Sets the refund flag when the selected text contains "זיכוי" and shows the cashback box only
    ''' for text containing "CASHBACK". The cashback text is cleared either way. Contains is
    ''' case-sensitive regardless of Option Compare Text.
    ''' </summary>
    Private Sub cmbTranType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTranType.SelectedIndexChanged
        Dim cmbSel As Integer = cmbTranType.SelectedIndex
        If cmbTranType.Text.Contains("זיכוי") Then
            chkEMV_Zikuy.Checked = True
            NormalZikuy = True
        Else
            chkEMV_Zikuy.Checked = False
            NormalZikuy = False
        End If

        If cmbTranType.Text.Contains("CASHBACK") Then
            lblCashBack.Visible = True
            txtCashBack.Visible = True
            txtCashBack.Enabled = True
            txtCashBack.Text = ""
        Else
            lblCashBack.Visible = False
            txtCashBack.Visible = False
            txtCashBack.Enabled = False
            txtCashBack.Text = ""
        End If
        cmbTranType.SelectedIndex = cmbSel
    End Sub
    ''' <summary>
    ''' Runs only when zDebugWS is set and points gWS at the endpoint for the chosen environment
    ''' name. Any other name leaves URL empty, and that empty value is still assigned.
    ''' </summary>
    Private Sub cmbZws_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbZws.SelectedIndexChanged
        Dim URL As String = ""
        If Not zDebugWS Then Exit Sub
        Select Case cmbZws.Text
            Case "PCI"
                URL = "https://cc.payserver.example/OBMENO_WebService.asmx"
            Case "Dev"
                URL = "https://secure.payserver.example/wsdev/OBMENO_WebService.asmx"
            Case "Dev2"
                URL = "https://secure.payserver.example/wsdev2/OBMENO_WebService.asmx"
            Case "Local-Debug"
                URL = "http://localhost:18703/OBMENO_WebService.asmx"
        End Select
        gWS.Url = URL
        lblWsURL.Text = URL
    End Sub

    ''' <summary>
    ''' Virtual means exactly seven characters starting with "00": "0012345" is virtual, while
    ''' "1234567" and "00123" are not. A Nothing argument throws on Length and is caught, giving
    ''' False.
    ''' </summary>
    Private Function IsVirtualTerminal(tNum As String) As Boolean
        Dim RC As Boolean = False

        Try
            If tNum.Length = 7 Then
                If Mid(tNum, 1, 2) = "00" Then
                    RC = True
                End If
            End If
        Catch ex As Exception
            RC = False
        End Try

        Return RC
    End Function
    ''' <summary>
    ''' Fills cmbRealTerminalNum parallel to cmbTerminalsList. Item X holds the real terminal for a
    ''' virtual item X, or an empty string for a real terminal or a failed lookup, so
    ''' ChkRealTerminal can use one index in both lists.
    ''' </summary>
    Private Sub LoadRealTerminalNums()
        Dim sItem As String = ""
        Dim X As Integer = 0
        Dim retVal As Integer = 0

        Dim FullItems() As String = {}

        Dim TNUM As String = ""
        Dim VirtT As String = ""

        Dim qx As String = ""

        Me.Enabled = False

        cmbRealTerminalNum.Items.Clear()

        For X = 0 To cmbTerminalsList.Items.Count - 1
            sItem = cmbTerminalsList.Items(X)
            ' Each combo item is expected to start with the terminal number followed by a space,
            ' and only that first token is used.
            FullItems = sItem.Split(" ")
            TNUM = FullItems(0)
            VirtT = ""
            If IsVirtualTerminal(TNUM) Then
                'חיפוש מספר מסופון אמיתי
                qx = "select * from terminals where TerminalNum='" & TNUM.Replace("'", "''") & "'"
                Dim DS_NewT As New DataSet
                Dim mNumrecs As Integer = 0
                Dim mResponse As String = ""

                retVal = gWS._ZG_ODQ("YOUR_TERMINAL_ID", "YOUR_TERMINAL_PASSWORD", "{" & qx & "}", DS_NewT, mNumrecs, mResponse)
                ' Only the first returned row's OBMENO_Terminal is used. An error code, zero
                ' records or a missing table leaves VirtT empty.
                If retVal = 0 AndAlso mNumrecs > 0 AndAlso DS_NewT.Tables("Table") IsNot Nothing AndAlso DS_NewT.Tables("Table").Rows.Count > 0 Then
                    sItem = DS_NewT.Tables("Table").Rows(0).Item("OBMENO_Terminal").ToString.Trim
                    VirtT = sItem
                End If
                DS_NewT = Nothing
            End If
            cmbRealTerminalNum.Items.Add(VirtT)
        Next


        ' Closes FormWaitMsg and re-enables the form that was disabled at the start.
        FormWaitMsg.Close()
        Me.Enabled = True

        sItem = ""
    End Sub
    Private Sub chkHokSetColsWidth_CheckedChanged(sender As Object, e As EventArgs) Handles chkHokSetColsWidth.CheckedChanged
        If chkHokSetColsWidth.Checked = True Then
            DGV_EMV_HokLlines.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Else
            DGV_EMV_HokLlines.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        End If
    End Sub
    ''' <summary>
    ''' Sets the shared REAL_/VIRTUAL_ number and password globals and the two labels for
    ''' TerminalNum. RI is the index of the first cmbTerminalsList item containing the number, or 0
    ''' if none matches. The shown callers discard the return value.
    ''' </summary>
    Private Function ChkRealTerminal(TerminalNum) As String
        Dim rez As String

        Dim X As Integer
        Dim Y As Integer
        Dim cmb_Value As String = ""
        Dim RI As Integer = 0

        For X = 0 To cmbTerminalsList.Items.Count - 1
            cmb_Value = cmbTerminalsList.Items(X)
            If cmb_Value.Contains(CStr(TerminalNum)) Then
                RI = X
                Exit For
            End If
        Next

        cmb_Value = ""

        ' For a virtual number, the real one comes from cmbRealTerminalNum at the same index. Its
        ' password is taken from cmbTerminalsPasswords at the index of the first list item
        ' containing the real number, so all three lists must stay aligned.
        If IsVirtualTerminal(TerminalNum) Then
            X = cmbTerminalsList.SelectedIndex
            cmb_Value = cmbRealTerminalNum.Items(RI)
            VIRTUAL_TerminalNum = TerminalNum
            REAL_TerminalNum = cmb_Value

            cmb_Value = TerminalNum
            For Y = 0 To cmbTerminalsPasswords.Items.Count - 1
                cmb_Value = cmbTerminalsList.Items(Y)
                If cmb_Value.Contains(REAL_TerminalNum) Then
                    RI = Y
                    Exit For
                End If
            Next

            REAL_TerminalPassword = cmbTerminalsPasswords.Items(RI)
            VIRTUAL_TerminalPassword = TerminalPassword
        Else
            ' A real terminal maps to itself with the current TerminalPassword, and the label
            ' reads, for example, "1234567 - NoVirtual".
            VIRTUAL_TerminalNum = ""
            REAL_TerminalNum = TerminalNum

            cmb_Value = "NoVirtual"

            REAL_TerminalPassword = TerminalPassword
            VIRTUAL_TerminalPassword = ""

        End If

        lblRealTerminalNum.Text = REAL_TerminalNum
        lblTerminalsNums.Text = REAL_TerminalNum & " - " & cmb_Value

        cmb_Value = ""
        Return rez
    End Function
    ''' <summary>
    ''' Runs only on the first activation because SystemActivated blocks later ones. What's New
    ''' appears only when no command-line arguments were given, and CheckDefaultCNP runs after it.
    ''' </summary>
    Private Sub Form1_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If SystemActivated = True Then Exit Sub
        Form_ShowHide_Animated(Me, True, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
        SystemActivated = True
        If CommandLineArgs.Count = 0 Then
            Call ShowWhatsNew(False)
        End If

        Me.Focus()
        Me.Refresh()
        CheckDefaultCNP()
    End Sub
    ''' <summary>
    ''' More than 33 characters disables both expiry combos and clears them. Get_CardName_by_PAN
    ''' runs on every change.
    ''' </summary>
    Private Sub txtEMV_PAN_TextChanged(sender As Object, e As EventArgs) Handles txtEMV_PAN.TextChanged
        If txtEMV_PAN.Text.Length > 33 Then
            cmbEMV_ExpiryMonth.Enabled = False
            cmbEMV_ExpiryYear.Enabled = False
            cmbEMV_ExpiryMonth.SelectedIndex = -1
            cmbEMV_ExpiryYear.SelectedIndex = -1
        Else
            cmbEMV_ExpiryMonth.Enabled = True
            cmbEMV_ExpiryYear.Enabled = True
        End If

        Get_CardName_by_PAN()

    End Sub
    Private Sub btnInitPP_Click(sender As Object, e As EventArgs) Handles btnInitPP.Click
        Const INI_File As String = "PinPad_InitInfo.DAT"

        Dim INI_FilePath As String = AppPath & "\" & INI_File

        Dim Msg As String = ""
        Dim ResMsg As String = ""

        If Not SystemLoaded Then Exit Sub
        If lblPinPadID.Text.ToLower = "NO PinPad".ToLower Then Exit Sub

        ' A zMsg result of 0 cancels. Otherwise a forced init runs with its own wait message.
        If zMsg("ביצוע איתחול יזום למסופון PinPad", "אישור", "ביטול") = 0 Then Exit Sub

        ResMsg = "איתחול יזום למסופון PinPad" & vbCrLf & "נא להמתין - הפעולה עשויה לארוך כדקה"

        chkPinPad_Init(TerminalNum, True, ResMsg)
    End Sub
    ''' <summary>
    ''' Returns True without checking any file when no PinPad is attached, and False when
    ''' LocalTransmit.dat is missing. Otherwise the file's first line is parsed as a date: a
    ''' difference of 3 days passes and 4 fails. An unparsable line makes CDate throw out of this
    ''' function.
    ''' </summary>
    Private Function ChkLastLocalTransmit() As Boolean
        Dim ResData As String = ""
        If chkPinPadAttached.Checked = False Then
            ChkLastLocalTransmit = True
            Exit Function
        End If

        Const DayLimit As Int32 = 3 'Set here Days Limit
        Dim FilePath As String = ""
        Dim LastTransmitDateTime As Date
        Dim DateDif As Int64

        FilePath = AppPath & "\LocalTransmit.dat"

        If File.Exists(FilePath) = False Then
            ChkLastLocalTransmit = False
            Exit Function
        End If


        Using sr As StreamReader = New StreamReader(FilePath, System.Text.Encoding.Default, True)
            ResData = sr.ReadLine
            sr.Close()
        End Using

        LastTransmitDateTime = CDate(ResData)
        DateDif = DateAndTime.DateDiff(DateInterval.Day, LastTransmitDateTime,
                                       Now())
        If DateDif > DayLimit Then
            ChkLastLocalTransmit = False
        Else
            ChkLastLocalTransmit = True
        End If
    End Function

    ''' <summary>
    ''' The two CNP boxes are kept opposite. Setting one raises the other's handler, which assigns a
    ''' value the first box already has, so no further event fires and the loop stops.
    ''' </summary>
    Private Sub ChkCNP_Telephone_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCNP_Telephone.CheckedChanged
        ChkCNP_Signature.Checked = Not (ChkCNP_Telephone.Checked)
    End Sub
    Private Sub ChkCNP_Signature_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCNP_Signature.CheckedChanged
        ChkCNP_Telephone.Checked = Not (ChkCNP_Signature.Checked)
    End Sub
    ''' <summary>
    ''' Each radio puts fixed marker text into the CVV2 box. The TextChanged handler then sees the
    ''' marker and leaves the radio checked.
    ''' </summary>
    Private Sub RadioCVV2_NotReadable_CheckedChanged(sender As Object, e As EventArgs) Handles RadioCVV2_NotReadable.CheckedChanged
        If RadioCVV2_NotReadable.Checked Then txtEMV_CVV2.Text = "AAAA"
    End Sub
    Private Sub RadioCVV2_NotPrinted_CheckedChanged(sender As Object, e As EventArgs) Handles RadioCVV2_NotPrinted.CheckedChanged
        If RadioCVV2_NotPrinted.Checked Then txtEMV_CVV2.Text = "BBBB"
    End Sub
    ''' <summary>
    ''' Any other text unchecks both radios, including the empty text set when the box gets focus or
    ''' is clicked.
    ''' </summary>
    Private Sub txtEMV_CVV2_TextChanged(sender As Object, e As EventArgs) Handles txtEMV_CVV2.TextChanged
        If txtEMV_CVV2.Text <> "AAAA" And txtEMV_CVV2.Text <> "BBBB" Then
            RadioCVV2_NotPrinted.Checked = False
            RadioCVV2_NotReadable.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Scrolls to the first row and selects it.
    ''' </summary>
    Private Sub imgUP_Click(sender As Object, e As EventArgs) Handles imgUP.Click
        If DataGridView2.RowCount = 0 Then Exit Sub
        DataGridView2.FirstDisplayedScrollingRowIndex = 0
        DataGridView2.Rows(0).Selected = True
    End Sub
    Private Sub imgDOWN_Click(sender As Object, e As EventArgs) Handles imgDOWN.Click
        If DataGridView2.RowCount = 0 Then Exit Sub
        ' Moves the current cell to the last row before selecting it and scrolling it into view.
        DataGridView2.CurrentCell = DataGridView2.Item(0, DataGridView2.RowCount - 1)
        DataGridView2.Rows(DataGridView2.RowCount - 1).Selected = True
        DataGridView2.FirstDisplayedScrollingRowIndex = DataGridView2.RowCount - 1
    End Sub

    ''' <summary>
    ''' Clearing the marker on focus or mouse down lets the user type a real CVV2, and TextChanged
    ''' then unchecks the radios. Because comparisons ignore case, "aaaa" also counts as a marker.
    ''' </summary>
    Private Sub txtEMV_CVV2_GotFocus(sender As Object, e As EventArgs) Handles txtEMV_CVV2.GotFocus
        If txtEMV_CVV2.Text = "AAAA" Or txtEMV_CVV2.Text = "BBBB" Then
            txtEMV_CVV2.Text = ""
        End If
    End Sub
    Private Sub txtEMV_CVV2_MouseDown(sender As Object, e As MouseEventArgs) Handles txtEMV_CVV2.MouseDown
        If txtEMV_CVV2.Text = "AAAA" Or txtEMV_CVV2.Text = "BBBB" Then
            txtEMV_CVV2.Text = ""
        End If
    End Sub
End Class
