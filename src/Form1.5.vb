Option Compare Text

Imports System.IO                   ' define a Stream Reader
Imports System.IO.StreamReader
Imports System.Data.OleDb
Imports System.Text
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports Ionic.Zip
Imports Microsoft.VisualBasic.FileIO
Imports VB = Microsoft.VisualBasic
Imports SF = Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure the work folder exists and seeds the last-terminal file with the value 0, so that
    ''' LoadLastTerminal has a number to read on a first run. Nothing is done in the priority or
    ''' AutoPOS modes, and any file-system error is silently ignored.
    ''' </summary>
    Private Sub ChkPrivateFolder()
        Dim LastTerminalF As String = Work_Folder + LastTerminalFN
        Dim LastTerminalIdx As Integer = 0
        If PriorityFLG Then Exit Sub
        If AutoPOS_Flg Then Exit Sub
        Try
            ' The shared index is reset before the file check, so it is 0 whether or not the file
            ' already existed.
            LastTerminalIndex = 0
            If Not IO.Directory.Exists(Work_Folder) Then
                IO.Directory.CreateDirectory(Work_Folder)
            End If
            If Not IO.File.Exists(LastTerminalF) Then
                ' The file is only created when missing, so an index saved by SaveLastTerminal is
                ' never overwritten here.
                Using sw As New StreamWriter(LastTerminalF, False, System.Text.Encoding.Default)
                    sw.WriteLine(LastTerminalIndex)
                    sw.Close()
                End Using
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Restores the shared LastTerminalIndex from the single line written by SaveLastTerminal or
    ''' ChkPrivateFolder. It is skipped in the autopilot, AutoPOS and priority modes.
    ''' </summary>
    Private Sub LoadLastTerminal()
        Dim LastTerminalF As String = Work_Folder + LastTerminalFN
        Dim LastTerminalIdx As Integer = 0
        If AutoPilot Then Exit Sub
        If AutoPOS_Flg Then Exit Sub
        If PriorityFLG Then Exit Sub
        Try
            Using sr As New StreamReader(LastTerminalF, System.Text.Encoding.Default, True)
                ' CInt throws on an empty, non-numeric or missing line, and a missing file throws
                ' when it is opened; both cases go to the Catch block.
                LastTerminalIdx = CInt(sr.ReadLine())
                sr.Close()
            End Using
            ' Assigned only after a successful read, so a failed read never leaves a partial
            ' value; the Catch block sets the index to 0.
            LastTerminalIndex = LastTerminalIdx
        Catch ex As Exception
            zMsg("שגיאת מערכת" + vbCrLf + "לא הצליח לטעון נתוני מסוף אחרון" + vbCrLf + ex.Message, "OK", "", Color.Red, Color.Yellow, True)
            LastTerminalIndex = 0
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the last-terminal file with index i as its only line, in the format
    ''' LoadLastTerminal parses. A write failure is ignored, so choosing a terminal is never blocked
    ''' by the file.
    ''' </summary>
    Private Sub SaveLastTerminal(i As Integer)
        Dim LastTerminalF As String = Work_Folder + LastTerminalFN
        If AutoPilot Then Exit Sub
        If AutoPOS_Flg Then Exit Sub
        If PriorityFLG Then Exit Sub
        Try
            Using sw As New StreamWriter(LastTerminalF, False, System.Text.Encoding.Default)
                sw.WriteLine(i)
                sw.Close()
            End Using
        Catch ex As Exception
            ' just ignore
        End Try

    End Sub

    Private Sub cmbTerminalsList_DropDownClosed(sender As Object, e As System.EventArgs) Handles cmbTerminalsList.DropDownClosed
        ' Re-locking disables the combo through chkLockTerminals_CheckedChanged, so the terminal
        ' cannot be changed again without unlocking first.
        chkLockTerminals.Checked = True
    End Sub

    Private Sub cmbTerminalsList_LostFocus(sender As Object, e As System.EventArgs) Handles cmbTerminalsList.LostFocus
        chkLockTerminals.Checked = True
    End Sub

    ''' <summary>
    ''' Switches the whole form to the chosen terminal: it sets the terminal number, name and
    ''' password, saves the choice, reloads the database grid, resets the transaction and EMV state,
    ''' and adapts the controls to a demo or real terminal.
    ''' </summary>
    Private Sub cmbTerminalsList_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbTerminalsList.SelectedIndexChanged
        Dim idx As Integer = 0
        Dim iTerminal As String = ""
        Dim sArr As String()
        ' CheckDefaultCNP runs before the mode checks, so it also runs in the autopilot, AutoPOS
        ' and priority modes, where the rest of the handler is skipped.
        CheckDefaultCNP()
        If AutoPilot Then Exit Sub
        If AutoPOS_Flg Then Exit Sub
        If PriorityFLG Then Exit Sub
        chkLockTerminals.Checked = True
        idx = cmbTerminalsList.SelectedIndex
        iTerminal = cmbTerminalsList.Text
        ' The item text is split at spaces: the first token is the terminal number and the trimmed
        ' remainder is the name. For example, "1234 Main Store" gives the number "1234" and the
        ' name "Main Store".
        sArr = iTerminal.Split(New Char() {" "c})
        ZG_Module.TerminalNum = sArr(0)
        TerminalName = Mid(iTerminal, Len(sArr(0)) + 1).Trim
        ' cmbTerminalsPasswords must hold the passwords in the same order as cmbTerminalsList.
        ' This also needs a selected item, because an index of -1 would throw here.
        ZG_Module.TerminalPassword = CStr(cmbTerminalsPasswords.Items(idx))
        ' With a single terminal, the view is forced to by-terminal and both radio buttons are
        ' hidden, because there is nothing to choose between.
        If cmbTerminalsList.Items.Count = 1 Then ' only one terminal - no choice
            radio_ByTerminal.Checked = True
            radio_ByAccount.Enabled = False
            radio_ByTerminal.Visible = False
            radio_ByAccount.Visible = False
        End If
        SaveLastTerminal(idx)

        ' Clearing sqlQuery stops LoadServerDbTable from reapplying the previous terminal's filter
        ' through FilterDBG, and the record limit returns to its first option.
        sqlQuery = "" : cmbDbMaxRecords.SelectedIndex = 0 : LoadServerDbTable()
        StartNewTransaction()
        EMV_ResetFields()
        ResetHokFields()
        ResetHokInitFields(True)
        ChkTerminalInfoOBMENO(ZG_Module.TerminalNum)
        ChkRealTerminal(ZG_Module.TerminalNum)
        chkPinPad_Init(ZG_Module.TerminalNum, False, "")

        ' A terminal number starting with "0" is handled as a demo terminal.
        If Mid(ZG_Module.TerminalNum, 1, 1) = "0" Then ' demo terminal
            btnEMV_CleanOldTokens.Enabled = False
            btnSelfTransmit.Enabled = False
            chkEmvOpenDump.Enabled = False
            chkEmvPrintDump.Enabled = False
            DemoTimer.Enabled = True
            lblDemoWarning.Visible = True
            ' The form height is scaled by the current auto-scale height relative to 13, so at 13
            ' the demo form is 670 units high and a real terminal's form is 610. The extra 60
            ' units are left for the demo warning label.
            Me.Height = 670 * CurrentAutoScaleDimensions.Height / 13
            btnSelfPayModule.Enabled = True
        Else ' real terminal
            btnEMV_CleanOldTokens.Enabled = True
            DemoTimer.Enabled = False
            lblDemoWarning.Visible = False
            Me.Height = 610 * CurrentAutoScaleDimensions.Height / 13
            btnSelfPayModule.Enabled = SelfPayModule
        End If

        ' This comes after the demo/real branch so that debugger mode can re-enable self-transmit
        ' even on a demo terminal.
        If DebuggerMode Then btnSelfTransmit.Enabled = True

        TabControl2.Enabled = Not IsVirtualTerminal(ZG_Module.TerminalNum)

        CheckDefaultCNP()
        CheckFLEX_MatchingData()
    End Sub

    Private Sub chkLockTerminals_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkLockTerminals.CheckedChanged
        ' The combo is editable only while the lock box is unchecked. Focus moves to the combo so
        ' that a later LostFocus can re-lock it.
        cmbTerminalsList.Enabled = Not chkLockTerminals.Checked
        cmbTerminalsList.Focus()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        ' When a master password is set, the settings panel is locked again before saving.
        ' Reloading straight after SaveINI refreshes the form from the file it just wrote.
        If MasterPassword <> "" Then SettingsPanel.Enabled = False
        SaveINI()
        LoadINI()
    End Sub

    Private Sub btnReLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnReLoad.Click
        If MasterPassword <> "" Then SettingsPanel.Enabled = False
        LoadINI()
    End Sub

    Private Sub btnRetrieveLastSlip_Click(sender As System.Object, e As System.EventArgs) Handles btnRetrieveLastSlip.Click
        ' An empty ID tells LoadLastSlip to read the transaction ID from the per-terminal
        ' last-transaction file.
        LoadLastSlip("")
    End Sub

    ''' <summary>
    ''' Fetches the merchant and customer slips for one transaction from the web service, wraps them
    ''' with FixNotes, shows them and saves copies in the work folder. An empty LastID2Retrieve
    ''' reads the ID from the last-transaction file; any other value, such as an ID from the
    ''' database grid, is used as is.
    ''' </summary>
    Private Sub LoadLastSlip(LastID2Retrieve As String)
        Dim LastTranF As String = Work_Folder + LastTranFN
        Dim LastID As String = ""
        Dim result As Integer = 0
        ' The file name holds a terminal-number mask, so each terminal keeps its own
        ' last-transaction file.
        LastTranF = LastTranF.Replace(TerminalNumMASK, ZG_Module.TerminalNum)
        Try
            If LastID2Retrieve = "" Then
                If Not IO.File.Exists(LastTranF) Then
                    zMsg("לא נמצא קובץ נתוני עסקה אחרונה", "OK", "", Color.Red, Color.Yellow, True)
                    txtMNote.Text = ""
                    txtCNote.Text = ""
                    lblTransResult.Text = "איחזור שובר עסקה אחרונה נכשל"
                    lblTransResult.ForeColor = Color.OrangeRed
                    Exit Sub
                End If
                Using sr As New StreamReader(LastTranF, System.Text.Encoding.Default, True)
                    LastID = sr.ReadLine()
                    sr.Close()
                End Using
            Else
                LastID = LastID2Retrieve
            End If
            ' Both notes and text boxes are cleared before the call, so a failed call never leaves
            ' slips from an earlier transaction on screen.
            mNote = ""
            cNote = ""
            txtMNote.Text = ""
            txtCNote.Text = ""
            result = gWS.OBMENO_GetTransactionNotes(ZG_Module.TerminalNum, ZG_Module.TerminalPassword, LastID, mNote, cNote)
            ' Success needs both a zero result and a non-empty merchant note. SlipsTransID and the
            ' saved copies are updated only in that case.
            If result = 0 And mNote <> "" Then
                FixNotes(mNote, cNote)
                txtMNote.Text = mNote
                txtCNote.Text = cNote
                SlipsTransID = LastID
                Using swm As New StreamWriter(Work_Folder + "\mNote.txt", False, System.Text.Encoding.Default)
                    swm.WriteLine(mNote)
                    swm.Close()
                End Using
                Using swc As New StreamWriter(Work_Folder + "\cNote.txt", False, System.Text.Encoding.Default)
                    swc.WriteLine(cNote)
                    swc.Close()
                End Using
                If LastID2Retrieve = "" Then
                    lblTransResult.Text = "איחזור שוברי עסקה אחרונה"
                Else
                    lblTransResult.Text = "איחזור שוברי עסקה מבסיס הנתונים"
                End If
                lblTransResult.ForeColor = Color.SteelBlue

            Else
                If LastID2Retrieve = "" Then
                    lblTransResult.Text = "איחזור שוברי עסקה אחרונה נכשל"
                Else
                    lblTransResult.Text = "איחזור שוברי עסקה מבסיס הנתונים נכשל"
                End If
                lblTransResult.ForeColor = Color.OrangeRed
            End If
        Catch ex As Exception
            zMsg("שגיאת מערכת" + vbCrLf + ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fits both slips to the slip width: every line break becomes CRLF, and a line longer than
    ''' NoteLineWidth is wrapped at its last space within the width (or cut, without one). A second
    ''' run changes nothing.
    ''' </summary>
    Private Sub FixNotes(ByRef mNote As String, ByRef cNote As String)
        mNote = FixNote(mNote)
        cNote = FixNote(cNote)
    End Sub

    Private Function FixNote(ByVal sNote As String) As String
        Dim sb As New StringBuilder
        Dim sLine As String = ""
        Dim iCut As Integer = 0

        If sNote Is Nothing OrElse sNote = "" Then Return ""
        ' CRLF is replaced before lone CR; in the other order, every CRLF would become two LFs and
        ' add an empty line after each line.
        Dim lines() As String = sNote.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
        For i As Integer = 0 To lines.Length - 1
            sLine = lines(i)
            Do While sLine.Length > NoteLineWidth
                ' The search runs backwards from index NoteLineWidth, so a space exactly at the
                ' width still counts. With a width of 10, "abcde fghij klm" is cut at the space at
                ' index 5: "abcde" is emitted and "fghij klm" stays.
                iCut = sLine.LastIndexOf(" "c, NoteLineWidth)
                ' A cut at 0, from a leading space, would emit an empty line, so that case falls
                ' back to a hard cut at the full width, the same as a line with no space.
                If iCut <= 0 Then
                    sb.Append(sLine.Substring(0, NoteLineWidth)).Append(vbCrLf)
                    sLine = sLine.Substring(NoteLineWidth)
                Else
                    sb.Append(sLine.Substring(0, iCut)).Append(vbCrLf)
                    ' The space at the cut is dropped, so the next line does not start with it.
                    sLine = sLine.Substring(iCut + 1)
                End If
            Loop
            sb.Append(sLine)
            ' No CRLF is added after the last line, so the result has as many original line breaks
            ' as the input.
            If i < lines.Length - 1 Then sb.Append(vbCrLf)
        Next
        Return sb.ToString
    End Function


    ''' <summary>
    ''' The check box works like a button: it enables password entry and then unchecks itself. That
    ''' reset raises this handler once more, which repeats the same steps and then stops, because
    ''' the value no longer changes.
    ''' </summary>
    Private Sub chkReleaseSettingsLock_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReleaseSettingsLock.CheckedChanged
        txtSettingsPassword.Enabled = True
        txtSettingsPassword.Text = ""
        btnReleaseSettingsLock.Enabled = True
        chkReleaseSettingsLock.Checked = False
        txtSettingsPassword.Focus()
    End Sub

    Private Sub btnReleaseSettingsLock_Click(sender As Object, e As System.EventArgs) Handles btnReleaseSettingsLock.Click
        ' The text is read before the field is cleared. The controls are locked again whatever is
        ' typed, so each unlock attempt needs a new click on the check box.
        Dim str2test As String = txtSettingsPassword.Text
        chkReleaseSettingsLock.Checked = False
        btnReleaseSettingsLock.Enabled = False
        txtSettingsPassword.Enabled = False
        txtSettingsPassword.Text = ""
        If str2test = "" Then Exit Sub
        ' Because of Option Compare Text, this comparison ignores case. Empty input was rejected
        ' above, so an empty entry never unlocks the panel.
        If str2test = MasterPassword Then
            SettingsPanel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every tab switch. It clears the Hok fields, then acts on the new tab's caption, so
    ''' renaming a tab caption changes which branch runs.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim s As String = ""
        ResetHokFields()
        ResetHokInitFields(True)
        Try
            Me.Focus()
            s = TabControl1.SelectedTab.Text
            Select Case s.ToUpper
                Case "ביצוע עיסקאות"
                    SetTransactionCurrencies()
                Case "בסיס נתונים"
                    chkFilterDBG.Checked = False
                    chkSetColumns.Checked = False
                    ' The database tab reloads the grid only when auto-refresh is checked,
                    ' starting from the first record-limit option.
                    If chkServerDbRefresh.Checked Then
                        cmbDbMaxRecords.SelectedIndex = 0
                        LoadServerDbTable()
                    End If
                Case "ביצוע עסקה"
                    txtEMV_TransSum.Focus()
                    CheckDefaultCNP()
                Case "מורחב"
                    ' When FileTransID.dat exists, an earlier file-based operation did not finish.
                    ' Its results can be reloaded, or the user can delete the marker to cancel it.
                    Dim transRunningFile As String = Work_Folder & "\FileTransID.dat"
                    If IO.File.Exists(transRunningFile) Then
                        btn_ReloadFileTransResults.Enabled = True
                        s = ""
                        s &= "שים לב" & vbCrLf
                        s &= "לא יהיה ניתן ליצר פעולה לפני משיכת ועיבוד הפעולה שהופסקה"
                        zMsg(s, "OK", "", Nothing, Nothing, True)
                        s = "האם לבטל פעולה שהחלה ולא הסתיימה?" & vbCrLf
                        s &= "במידה וארעה תקלה והפעולה לא הושלמה ניתן לבטל" & vbCrLf
                        s &= "במידה והמערכת ממתינה לתוצאות פעולה אין לבצע ביטול" & vbCrLf
                        s &= "יש לאפשר לפעולה להסתיים באופן מסודר" & vbCrLf
                        s &= "אם לא בטוח - אל תבטל ופנה לתמיכה"
                        ' zMsg returns 1 for its first button, so only the "yes" answer deletes
                        ' the marker file.
                        If zMsg(s, "כן", "לא", Nothing, Nothing, True) = 1 Then
                            IO.File.Delete(transRunningFile)
                            s = "הפעולה בוטלה בהצלחה"
                            zMsg(s, "OK", "", Nothing, Nothing, True)
                        End If
                    Else
                        btn_ReloadFileTransResults.Enabled = False
                    End If
            End Select
            ' When a master password is set, every tab switch locks the settings panel again.
            If MasterPassword = "" Then Exit Sub
            SettingsPanel.Enabled = False
        Catch ex As Exception
            ' Errors during the tab switch are caught and discarded, so switching tabs never
            ' raises an error dialog.
            s = ex.Message
        End Try
        s = ""
    End Sub

    ''' <summary>
    ''' Reads the auto-print flag and print mode for the priority mode, first from the work folder
    ''' and then from the application folder. When both files exist, the values from the application
    ''' folder win, because they are read last.
    ''' </summary>
    Private Sub LoadPriorityINI()
        Dim WF_iniFile As String = Work_Folder & "\Priority.ini"
        Dim AP_iniFile As String = AppPath & "\Priority.ini"
        Dim BO As String = ""
        Dim PriorityINI As New IniFile()
        If IO.File.Exists(WF_iniFile) Then
            Try
                PriorityINI.Load(WF_iniFile, False)
                BO = PriorityINI.GetKeyValue("Priority", "AutoPrintSlips").Trim.ToUpper
                ' Only the text TRUE, after trimming and in any case, gives True; any other value
                ' gives False.
                PriorityAutoPrintSlips = CBool(IIf(BO = "TRUE", True, False))
                BO = ""
                PriorityPrintSlipsMode = PriorityINI.GetKeyValue("Priority", "PrintSlipsMode").Trim
                BO = ""
            Catch ex As Exception
                DisplayMSG("טעינת הגדרות", "טעינת ההגדרות לפריוריטי נכשלה" & vbCrLf & WF_iniFile & vbCrLf & ex.Message, vbCritical)
            End Try
        End If
        If IO.File.Exists(AP_iniFile) Then
            Try
                PriorityINI.Load(AP_iniFile, False)
                BO = PriorityINI.GetKeyValue("Priority", "AutoPrintSlips").Trim.ToUpper
                PriorityAutoPrintSlips = CBool(IIf(BO = "TRUE", True, False))
                BO = ""
                PriorityPrintSlipsMode = PriorityINI.GetKeyValue("Priority", "PrintSlipsMode").Trim
                BO = ""
            Catch ex As Exception
                DisplayMSG("טעינת הגדרות", "טעינת ההגדרות לפריוריטי נכשלה" & vbCrLf & AP_iniFile & vbCrLf & ex.Message, vbCritical)
            End Try
        End If
        BO = ""
    End Sub

    ''' <summary>
    ''' Sets alignment and number formats on the bound grid, puts in Hebrew headers or English
    ''' button captions depending on SysLanguage, and removes internal columns.
    ''' </summary>
    Private Sub FormatDataGridView()
        Dim xd As Integer = 0
        Dim xdMAX As Integer = 0
        Try
            DataGridView2.RowHeadersVisible = False
            xdMAX = DataGridView2.Columns.Count
            For xd = 0 To xdMAX - 1
                DataGridView2.Columns(xd).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView2.Columns(xd).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            ' These format strings take effect only on numeric cell values; string cells are shown
            ' unchanged.
            DataGridView2.Columns("CardNum").DefaultCellStyle.Format = "####"
            DataGridView2.Columns("CardExpiry").DefaultCellStyle.Format = "####"
            DataGridView2.Columns("TransSUM").DefaultCellStyle.Format = "#####0.00"
            DataGridView2.Columns("NumOfPayments").DefaultCellStyle.Format = "##"
            DataGridView2.Columns("FirstPayment").DefaultCellStyle.Format = "#####0.00"
            DataGridView2.Columns("FixedPayment").DefaultCellStyle.Format = "#####0.00"
            '**** translations (hebrew) ****
            If SysLanguage = "H" Then
                DataGridView2.Columns("TerminalNum").HeaderText = "מספר מסוף"
                DataGridView2.Columns("CardNum").HeaderText = "מספר כרטיס"
                DataGridView2.Columns("CardExpiry").HeaderText = "תוקף"
                DataGridView2.Columns("Brand").HeaderText = "מותג"
                DataGridView2.Columns("TransSUM").HeaderText = "סכום עסקה"
                DataGridView2.Columns("ApprovalCode").HeaderText = "קוד אישור"
                DataGridView2.Columns("NumOfPayments").HeaderText = "מספר תשלומים"
                DataGridView2.Columns("FirstPayment").HeaderText = "תשלום ראשון"
                DataGridView2.Columns("FixedPayment").HeaderText = "תשלום קבוע"
                DataGridView2.Columns("SlipNum").HeaderText = "מספר שובר"
                DataGridView2.Columns("TransDate").HeaderText = "תאריך ושעת עסקה"
                DataGridView2.Columns("TransType").HeaderText = "סוג עסקה"
                DataGridView2.Columns("CreditType").HeaderText = "סוג אשראי"
                DataGridView2.Columns("TransCode").HeaderText = "קוד עסקה"
                DataGridView2.Columns("TouristCard").HeaderText = "כרטיס תייר"
                DataGridView2.Columns("TransRef").HeaderText = "אסמכתא פרטית"
                DataGridView2.Columns("SettlementRef").HeaderText = "אסמכתא שידור"
                DataGridView2.Columns("CardName").HeaderText = "שם כרטיס"
                DataGridView2.Columns("TransID").HeaderText = "מזהה עסקה"
                DataGridView2.Columns("Acquirer").HeaderText = "סולק"
                DataGridView2.Columns("Issuer").HeaderText = "מנפיק"
                DataGridView2.Columns("vTerminalNum").HeaderText = "מסוף מבצע"
                DataGridView2.Columns("CurrencyType").HeaderText = "מטבע"
                DataGridView2.Columns("ExtraInfo").HeaderText = "מזהה UID"
                DataGridView2.Columns("Status").HeaderText = "סטטוס"
            Else
                btnLoadTablefromDB.Text = "Refresh"
                btnPrintServerTable.Text = "Print"
                btnExportServerTable2XL.Text = "Excel"
                btnRetrieveSlip.Text = "Retrieve Slip"
                chkFilterDBG.Text = "FilterDB"
                lblLoading.Text = "Load"
            End If
            ' trying to remove some un-necessary columns
            Try
                DataGridView2.Columns.Remove("LineNum")
                DataGridView2.Columns.Remove("XML")
                DataGridView2.Columns.Remove("J_Prm")
                DataGridView2.Columns.Remove("IDresponse")
                DataGridView2.Columns.Remove("CVVresponse")
                DataGridView2.Columns.Remove("TransPoints")
                DataGridView2.Columns.Remove("ClubCode")
                DataGridView2.Columns.Remove("CallReason")
                DataGridView2.Columns.Remove("ApprovalSource")
                ' In the by-terminal view every row has the same terminal number, so that column
                ' is dropped.
                If radio_ByTerminal.Checked Then
                    DataGridView2.Columns.Remove("TerminalNum")
                End If
            Catch ex As Exception
                Dim BO As String = ex.Message
                ' do nothing
            End Try
        Catch ex As Exception
            ' When any formatting step above throws, for example on a missing named column, the
            ' grid falls back to auto-sized columns.
            DataGridView2.AutoResizeColumns()
        Finally
        End Try
        xd = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the transactions grid from the server. It checks the form state and the date range,
    ''' builds one of eight SQL queries, runs it through the web service into DS, then binds,
    ''' formats, scrolls to the last row and reapplies any active filter.
    ''' </summary>
    Private Sub LoadServerDbTable()
        Dim Status As Integer = 0
        Dim ATerminalNum As String = ""
        Dim idx As Integer = 0
        Dim myTableName As String = "transactions"
        Dim prevLC As Long = 0
        Dim startTime As DateTime = Now()
        Dim endTime As DateTime = Now()
        Dim deltaTime As System.TimeSpan
        Dim ts As Integer = 0
        Dim JSON4Q As String = ""
        Dim ERR_Msg As String = ""
        Dim idLastCheck As Long = 0
        Dim dbQuery As String = ""
        Dim queryCurrentDate As DateTime = Today()
        Dim queryDateFromStr_YY_MM_DD As String = ""
        Dim queryDateToStr_YY_MM_DD As String = ""
        Dim terminalsListStr As String = ""
        If Not SystemLoaded Then
            Exit Sub
        End If
        If Not CheckInternetConnection() Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" + vbCrLf + _
                 "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" + vbCrLf + _
                 "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If
        If DateTimePicker2.Value < DateTimePicker1.Value Then
            zMsg("בחירת תאריכים שגויה" & vbCrLf & _
                 "תאריך 'עד' לא יכול להיות קודם לתאריך 'מ'" & vbCrLf & _
                 "נא לבחור טווח תאריכים חוקי", "OK", "", Color.Red, Color.Yellow, True)
            DateTimePicker2.Value = Today() ' first: a new 'from' date reloads the table
            DateTimePicker1.Value = Today()
            Exit Sub
        End If
        ' The auto-refresh label is updated even when the database tab is not showing and the load
        ' is skipped.
        SetDB_AutoRefreshLabel()
        If TabControl1.SelectedTab.Text <> "בסיס נתונים" Then
            Exit Sub
        End If
        lblLoading.Visible = True
        DS.Clear()
        lblRecCounter.Text = 0
        DataGridView2.DataSource = Nothing
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        Me.Refresh()
        Try
            startTime = Now()

            queryCurrentDate = DateTimePicker1.Value
            queryDateFromStr_YY_MM_DD = Format(queryCurrentDate, "yyyy-MM-dd")
            ' One day is added to the "to" date and compared with a strict "<", so the whole final
            ' day is included. Picking the same day in both pickers gives a window from that day's
            ' midnight to the next.
            queryCurrentDate = DateTimePicker2.Value.AddDays(1)
            queryDateToStr_YY_MM_DD = Format(queryCurrentDate, "yyyy-MM-dd")

            ' An empty reference becomes "0" in the text box itself. Single quotes are doubled so
            ' that the value stays inside its SQL string literal.
            If txtAsmachta2Query.Text = "" Then txtAsmachta2Query.Text = "0"
            Dim asmachtaStr As String = txtAsmachta2Query.Text.Replace("'", "''")
            Dim tn As String = lbl_AccountNum.Text ' single account number part of all terminals
            Dim vTerminal As String = ""
            For idx = 0 To cmbTerminalsList.Items.Count - 1
                ATerminalNum = CStr(cmbTerminalsList.Items(idx))
                ' Only the first 10 characters of each item are taken as the number, so numbers
                ' must sit in that width. The list is joined into "(a,b,c)" for an unquoted IN
                ' clause.
                ATerminalNum = Mid(ATerminalNum, 1, 10).Trim
                terminalsListStr &= ATerminalNum & ","
            Next
            If terminalsListStr.EndsWith(",") Then
                terminalsListStr = Mid(terminalsListStr, 1, terminalsListStr.Length - 1)
            End If
            terminalsListStr = "(" & terminalsListStr & ")"

            ATerminalNum = ""
            vTerminal = ZG_Module.TerminalNum
            ' A virtual terminal is queried under its real terminal number, which ChkRealTerminal
            ' stores in REAL_TerminalNum.
            If IsVirtualTerminal(vTerminal) Then
                ChkRealTerminal(vTerminal)
                vTerminal = REAL_TerminalNum
            End If

            ' This is the default: queries by TerminalNum. In the other branch, a virtual terminal
            ' without "can see" rights gets only rows whose vTerminalNum matches, although the
            ' by-account query stays the same in both branches. A visible reference box searches
            ' one SettlementRef instead of a date range.
            If chkVirtualCanSee.Checked Or ZG_Module.TerminalNum = REAL_TerminalNum Then ' default
                If txtAsmachta2Query.Visible Then ' just single asmachta (settlement reference)
                    If radio_ByTerminal.Checked Then
                        dbQuery = "select * from transactions where TerminalNum='" & vTerminal & "' and SettlementRef='" & asmachtaStr & "' order by TransDate"
                    Else
                        dbQuery = "select * from transactions where TerminalNum in " & terminalsListStr & " and SettlementRef='" & asmachtaStr & "' order by TerminalNum,TransDate"
                    End If
                Else ' time frame
                    If radio_ByTerminal.Checked Then
                        dbQuery = "select * from transactions where TerminalNum='" & vTerminal & "' and TransDate>='" & queryDateFromStr_YY_MM_DD & "' and TransDate<'" & queryDateToStr_YY_MM_DD & "' order by TransDate"
                    Else
                        dbQuery = "select * from transactions where terminalNum in " & terminalsListStr & " and TransDate>='" & queryDateFromStr_YY_MM_DD & "' and TransDate<'" & queryDateToStr_YY_MM_DD & "' order by TerminalNum,TransDate"
                    End If
                End If
            Else ' only dedicated vTerminal data seen
                If txtAsmachta2Query.Visible Then
                    If radio_ByTerminal.Checked Then
                        dbQuery = "select * from transactions where vTerminalNum='" & VIRTUAL_TerminalNum & "' and SettlementRef='" & asmachtaStr & "' order by TransDate"
                    Else
                        dbQuery = "select * from transactions where TerminalNum in " & terminalsListStr & " and SettlementRef='" & asmachtaStr & "' order by TerminalNum,TransDate"
                    End If
                Else
                    If radio_ByTerminal.Checked Then
                        dbQuery = "select * from transactions where vTerminalNum='" & VIRTUAL_TerminalNum & "' and TransDate>='" & queryDateFromStr_YY_MM_DD & "' and TransDate<'" & queryDateToStr_YY_MM_DD & "' order by TransDate"
                    Else
                        dbQuery = "select * from transactions where TerminalNum in " & terminalsListStr & " and TransDate>='" & queryDateFromStr_YY_MM_DD & "' and TransDate<'" & queryDateToStr_YY_MM_DD & "' order by TerminalNum,TransDate"
                    End If
                End If
            End If

            ' The query is sent wrapped in braces, and the service fills DS. A non-zero status
            ' shows the code and message, then leaves before the grid is bound.
            Status = gWS._ZG_ODQ("YOUR_SERVICE_USER", "YOUR_SERVICE_PASSWORD", "{" & dbQuery & "}", DS, prevLC, ERR_Msg)
            If Status <> 0 Then
                zMsg(Status.ToString & vbCrLf & ERR_Msg, "OK", "", Color.Red, Color.Yellow, True)
                Exit Sub
            End If
            DataGridView2.DataSource = DS.Tables("Table")
            lblRecCounter.Text = DataGridView2.Rows.Count

            FormatDataGridView()

            ' ts is the last row index. Scrolling and selection happen only when ts is above 1, so
            ' a grid of 3 rows selects row 2, while 2 rows or fewer keep the default position.
            ts = DataGridView2.Rows.Count - 1
            If ts > 1 Then
                DataGridView2.FirstDisplayedScrollingRowIndex = ts
                DataGridView2.Rows(ts).Selected = True
                DataGridView2.CurrentCell = DataGridView2(0, ts)
            End If

            ChkIfCanCancelTransaction()

            endTime = Now()
            deltaTime = endTime.Subtract(startTime)
            ' Each unit is truncated and the minutes and seconds wrap at 60, so 75 seconds shows
            ' as 00:01:15.
            lblTotalTS.Text = String.Format("Load Time : {0:00}:{1:00}:{2:00}", _
                                            CInt(Fix(deltaTime.TotalHours)), _
                                            CInt(Fix(deltaTime.TotalMinutes)) Mod 60, _
                                            CInt(Fix(deltaTime.TotalSeconds)) Mod 60)

            ' A filter left in sqlQuery is reapplied to the fresh data; a terminal change clears
            ' it beforehand.
            If sqlQuery <> "" Then FilterDBG()

        Catch ex As Exception
            ShowWaitForm(False, "")
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow, True)
            lblRecCounter.Text = 0
        Finally
        End Try
        ' These steps run after both a successful load and a caught error.
        lblLoading.Visible = False
        SetDBcolumns()
        DataGridView2.Focus()
    End Sub

    Private Sub btnLoadTablefromDB_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadTablefromDB.Click
        LoadServerDbTable()
    End Sub

    Private Sub btnPrintServerTable_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintServerTable.Click
        ' Prints the grid as currently shown, including any filtering, column removals and headers
        ' set above.
        PrintDGV.Print_DataGridView(DataGridView2, "דוח עסקאות", True)
    End Sub

    Private Sub btnExportServerTable2XL_Click(sender As System.Object, e As System.EventArgs) Handles btnExportServerTable2XL.Click
        Dim AddHearders As Boolean = False
        Dim rowsCount As Long = DataGridView2.Rows.Count
        Dim AddionalReportText As String = ""
        Dim fName As String = ""
        ' Nothing is exported from an empty grid. The user must confirm the row count first.
        If rowsCount < 1 Then
            Exit Sub
        End If
        If zMsg("שים לב" & vbCrLf & _
                "בחרת לייצא " & rowsCount.ToString & " רשומות" & vbCrLf & _
                AddionalReportText & vbCrLf & _
                "האם ברצונך להמשיך?", "כן", "לא", Nothing, Nothing, True) <> 1 Then
            Exit Sub
        End If
        ' The form is disabled while the export runs, so the grid cannot change during it.
        Me.Enabled = False
        ShowWaitForm(True, "מייצא לאקסל, נא להמתין...")
        ' The file name includes the terminal number, so each terminal has its own export file in
        ' the work folder.
        fName = Work_Folder & "\GarbeRio_" & ZG_Module.TerminalNum & ".XLSX"
        zExport2Excel.Export2Excel(DataGridView2, fName, "GarbeRio", "", "")
        ShowWaitForm(False, "")
        Me.Enabled = True
        ' Opening the file is offered only when the file exists and Excel is installed. The path
        ' is quoted so that spaces in it survive the command line.
        If IO.File.Exists(fName) Then
            If zExport2Excel.MSAppsisInstalled(MSApplications.EXCEL) Then
                If zMsg("הקובץ יוצא ונשמר בהצלחה" & vbCrLf & fName & vbCrLf & _
                         vbCrLf & _
                         "האם ברצונך לפתוח אותו באמצעות אקסל?", "כן", "לא", Nothing, Nothing, True) = 1 Then
                    Process.Start("Excel.exe", Chr(34) & fName & Chr(34))
                End If
            Else
                zMsg("הקובץ יוצא ונשמר בהצלחה" & vbCrLf & fName, "OK", "", Nothing, Nothing, True)
            End If
        End If
    End Sub

End Class
