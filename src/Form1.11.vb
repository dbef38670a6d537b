Option Compare Text

Imports System.IO
Imports System.IO.Ports  ' לצורך שירותי יציאה טוריאלית
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Drawing.Printing
Imports System.Management
Imports System.Xml
Imports EmvPinpad.Ashkelon
Imports EmvPinpad.Ashkelon.Enums
Imports EmvPinpad.Ashkelon.Common
Imports EmvPinpad.Ashkelon.EmvPinpad.PinPad
Imports EmvPinpad.Ashkelon.EmvPinpad.Delegates
Imports EmvPinpad.Ashkelon.EmvPinpad.Delegates.EmvEvents
Imports EmvPinpad.EmvPinpad.Common.Events
Imports System.Threading.Thread
Imports TransEMV
Imports EmvPinpad


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether an EMV pinpad can be used and sets the mode radios, the pinpad label, the
    ''' window title and bPinPad to match. The four module pinpad fields are cleared first, so a
    ''' failed or skipped check never leaves identity data from an earlier run. Flex mode takes
    ''' priority over the "attached" checkbox, and an existing PinPad.ini takes priority over
    ''' probing the device. bSilent only suppresses the final warning dialog; the UI changes happen
    ''' either way.
    ''' </summary>
    Private Function ChkEMV_PinPad(bSilent As Boolean) As Boolean
        Dim sMsg As String = ""
        Dim iMsg As Integer = 0
        Dim bRet As Boolean = False

        AshEMV_Module.EMV_PinPad_Type = ""
        AshEMV_Module.EMV_PinPad_Manufacturer = ""
        AshEMV_Module.EMV_PinPad_Signature = ""
        AshEMV_Module.EMV_PinPad_ComPort = ""
        lblPinPadID.Text = ""

        ' Until SystemLoaded is set, the check returns False with the fields already cleared and
        ' without touching the radios.
        If SystemLoaded = False Then Return False

        ' On the Flex path, success depends only on LoadFlexPP_INI. Both returns on this path
        ' happen before bPinPad is assigned, so bPinPad keeps its previous value.
        If chkFlexPinPad.Checked Then
            lblPinPadDesc.Text = "Flex Pinpad"
            RadioEMV_PinPad.Checked = True
            RadioEMV_PinPad.Enabled = True

            bRet = LoadFlexPP_INI()
            If bRet = False Then
                lblPinPadDesc.Text = ""
                RadioEMV_PinPad.Checked = False
                RadioEMV_PinPad.Enabled = False
                RadioEMV_Regular.Checked = True
                Return False
            End If

            Return True
        End If

        ' With no pinpad attached, the form is forced into regular (manual) mode. The method then
        ' returns before bPinPad is assigned.
        If Not chkPinPadAttached.Checked Then
            lblPinPadID.Text = "NO PinPad"
            RadioEMV_PinPad.Enabled = False
            RadioEMV_Regular.Checked = True
            Text = AppTitle & " - NO PinPad"

            Return False
        End If

        Try
            ' When PinPad.ini exists, its values are taken as they are (quotes stripped, trimmed)
            ' and the device is not probed.
            If System.IO.File.Exists("PinPad.ini") Then
                Dim gIniFile1 As New IniFile
                Try
                    gIniFile1.Load("Pinpad.ini", False)
                    AshEMV_Module.EMV_PinPad_ComPort = gIniFile1.GetKeyValue("EMV_Pinpad", "EMV_PinPad_ComPort").Replace("""", "").Trim
                    AshEMV_Module.EMV_PinPad_Type = gIniFile1.GetKeyValue("EMV_Pinpad", "EMV_PinPad_Type").Replace("""", "").Trim
                    AshEMV_Module.EMV_PinPad_Manufacturer = gIniFile1.GetKeyValue("EMV_Pinpad", "EMV_PinPad_Manufacturer").Replace("""", "").Trim
                    ' The signature gets the COM port appended, e.g. signature "ABC" with port
                    ' "COM3" gives "ABC (COM3)". The port must therefore be read before this line.
                    AshEMV_Module.EMV_PinPad_Signature = gIniFile1.GetKeyValue("EMV_Pinpad", "EMV_PinPad_Signature").Replace("""", "").Trim & " (" & AshEMV_Module.EMV_PinPad_ComPort & ")"
                    sMsg = ""
                    lblPinPadID.Text = AshEMV_Module.EMV_PinPad_Type & vbCrLf & AshEMV_Module.EMV_PinPad_ComPort
                    Me.Text = AppTitle & " - " & AshEMV_Module.EMV_PinPad_Type & " @ " & AshEMV_Module.EMV_PinPad_ComPort
                    bRet = True

                Catch ex As Exception
                    sMsg = ex.Message
                    bRet = False

                End Try
                sMsg = ""

            Else
                ' Without an ini file the module probes for the device. The label and title are
                ' built from the module's type and port fields after the call returns True.
                If AshEMV_Module.AshEMV_GetPinPadInfo() Then
                    lblPinPadID.Text = AshEMV_Module.EMV_PinPad_Type & vbCrLf & AshEMV_Module.EMV_PinPad_ComPort
                    Me.Text = AppTitle & " - " & AshEMV_Module.EMV_PinPad_Type & " @ " & AshEMV_Module.EMV_PinPad_ComPort
                    bRet = True
                Else
                    bRet = False
                End If
            End If

        Catch ex As Exception
            sMsg = ex.Message
            bRet = False
        End Try
        sMsg = ""

        ' bPinPad mirrors the result only for the ini and device paths; the Flex and not-attached
        ' returns above leave it unchanged.
        bPinPad = bRet

        If bRet Then
            RadioEMV_PinPad.Enabled = True
        Else
            lblPinPadID.Text = "NO PinPad"
            RadioEMV_PinPad.Enabled = False
            RadioEMV_Regular.Checked = True
            Text = AppTitle & " - NO PinPad"

            ' The warning says no pinpad was detected and only manual transactions are possible. A
            ' caller running at startup can pass True to skip it.
            If Not bSilent Then
                sMsg = "המערכת לא זיהתה מסופון PinPad" & vbCrLf &
                       "ניתן לבצע עסקה ידנית בלבד"
                iMsg = zMsg(sMsg, "OK", "", Color.Yellow, Color.Red, True)
                sMsg = ""
            End If
        End If

        Return bRet
    End Function


    ''' <summary>
    ''' Makes sure each non-virtual terminal in the combo list has its working folder, creating it
    ''' from the template when missing. If any terminal cannot be set up, an error is shown and End
    ''' terminates the whole application immediately. Afterwards the wait form is closed and the
    ''' form re-enabled, undoing what ChkEMV_TerminalFolder did for each terminal.
    ''' </summary>
    Private Sub ChkEMV_Terminals()
        Dim tNum As String = ""
        Dim i As Integer = 0
        Dim outarr() As String
        Dim msg As String = ""


        For i = 0 To cmbTerminalsList.Items.Count - 1
            tNum = cmbTerminalsList.Items(i)
            ' Combo items hold the terminal number followed by a space and a description; only the
            ' text before the first space is used.
            outarr = tNum.Split(" ")
            tNum = outarr(0)

            If IsVirtualTerminal(tNum) Then GoTo NEXT_TNUM

            If Not ChkEMV_TerminalFolder(tNum) Then
                msg = "תהליך בדיקת מסופים נכשל" & vbCrLf &
                      "מספר מסוף " & tNum & vbCrLf &
                      "המערכת לא תפעל" & vbCrLf &
                      "נא לפנות לתמיכה"
                zMsg(msg, "יציאה", "", Color.Red, Color.Yellow, True)
                End
            End If
NEXT_TNUM:
        Next

        ' ChkEMV_TerminalFolder shows FormWaitMsg and disables the form on every call, even when
        ' the folder already exists, so both are restored only here after the loop.
        FormWaitMsg.Close()
        Me.Refresh()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Creates Work_Folder\tNum by copying the ten-zero template folder under AppPath, then
    ''' personalises its start.xml. Returns True at once if the folder already exists, and False if
    ''' the template is missing. In every case the form stays disabled and the wait form stays
    ''' shown; the caller restores both.
    ''' </summary>
    Private Function ChkEMV_TerminalFolder(ByVal tNum As String) As Boolean
        Dim sMsg As String = ""
        Dim basicFolder As String = AppPath & "\" & "0000000000"
        Dim PP20000_IP As String = "203.0.113.62"
        Dim Pinpad_IP As String = "203.0.113.150"
        Dim COD_PASS As String = "334"
        Dim COD_PASS_PP As String = "9001"
        Dim txt As String = ""
        Dim iLine As Integer = -1
        Dim TextLine As String = ""
        Dim AllowDuplicateDeal As Boolean = False
        Dim bRet As Boolean = False
        Dim destFolder As String = ""

        ' A virtual terminal number is swapped for its real number through REAL_TerminalNum, so a
        ' virtual terminal shares the real terminal's folder.
        If IsVirtualTerminal(tNum) Then
            ChkRealTerminal(tNum)
            tNum = REAL_TerminalNum
        End If

        destFolder = Work_Folder & "\" & tNum

        Me.Enabled = False

        txt = "הקמת מסוף " & tNum & vbCrLf & vbCrLf &
              "המסוף הנ'ל יוקם במערכת" & vbCrLf &
              "זהו תהליך חד פעמי" & vbCrLf & vbCrLf &
              "נא להמתין בסבלנות" & vbCrLf &
              "הפעולה עשויה לארוך מספר דקות"
        FormWaitMsg.Show()
        FormWaitMsg.lblMSG.Text = txt
        FormWaitMsg.Refresh()

        ' A missing template returns False while the wait message is still on screen.
        If Not Directory.Exists(basicFolder) Then Return False

        If Directory.Exists(destFolder) Then Return True

        Beep()
        Try
            ' The overwrite flag is True, but destFolder does not exist at this point because of
            ' the check above.
            My.Computer.FileSystem.CopyDirectory(basicFolder, destFolder, True)

            'עדכון מספר המסוף בתוך הקבצים
            Using sr As New StreamReader(destFolder & "\start.xml", System.Text.Encoding.Default, True)
                ' The file is read with the system default encoding and BOM detection, and written
                ' back below with the default encoding.
                txt = sr.ReadToEnd
                sr.Close()
            End Using

            'עדכון המספר המסוף
            txt = txt.Replace("0000000000", tNum)

            'עדכון האם מתירין עסקאות כפולות
            txt = txt.Replace("AllowDuplicateDeal", AllowDuplicateDeal)

            ' Only for terminal numbers not starting with "0", each "334" becomes "9001".
            ' String.Replace matches substrings, so any "334" anywhere in the text is changed.
            If Not Mid(tNum, 1, 1) = "0" Then txt = txt.Replace(COD_PASS, COD_PASS_PP)

            'עדכון היעד והמקור
            Using sw As New IO.StreamWriter(destFolder & "\start.xml", False, System.Text.Encoding.Default)
                sw.WriteLine(txt)
                sw.Close()
            End Using

            ' Removes transaction files copied from the template so the new terminal starts
            ' without them. The pattern also matches names like Tran.txt.
            For Each sTranFile As String In Directory.GetFiles(destFolder, "tran*.*")
                System.IO.File.Delete(sTranFile)
            Next

            bRet = True

        Catch ex As Exception
            txt = ex.Message
            Try
                If Directory.Exists(destFolder) Then Directory.Delete(destFolder, True)
            Catch
            End Try
            bRet = False
        End Try
        txt = ""

        Return bRet
    End Function

    ''' <summary>
    ''' Runs AshEMV_Transmit on the terminal folder. On return code 0 it writes sIn to Dump.txt
    ''' there, replacing any earlier dump. Any other code returns False and leaves the previous
    ''' Dump.txt untouched.
    ''' </summary>
    Private Function DoSettlement(ByVal tNum As String) As Boolean
        Dim sIn As String = ""
        Dim sOut As String = ""
        Dim ret As Integer = -1
        Dim bRet As Boolean = False

        Dim sMsg As String = ""

        ' Any leftover Tran.txt is removed before transmitting, so the folder holds no transaction
        ' file from an earlier run.
        If System.IO.File.Exists(Work_Folder & "\" & tNum & "\Tran.txt") Then System.IO.File.Delete(Work_Folder & "\" & tNum & "\Tran.txt")

        ret = AshEMV_Transmit(Work_Folder & "\" & tNum, sIn, sOut, True)
        If ret = 0 Then
            Using sw As New StreamWriter(Work_Folder & "\" & tNum & "\Dump.txt", False, System.Text.Encoding.Default)
                sw.WriteLine(sIn)
                sw.Close()
            End Using
            bRet = True
        Else
            bRet = False
        End If

        sIn = ""

        Return bRet
    End Function

    ''' <summary>
    ''' Fills the manual EMV fields with fixed test values. In pinpad mode it only beeps. Sum and
    ''' PAN are filled only when empty; expiry and CVV2 are always overwritten.
    ''' </summary>
    Private Sub btnBridanexEMV_Click(sender As Object, e As EventArgs) Handles btnBridanexEMV.Click
        If RadioEMV_PinPad.Checked Then
            Beep()
        Else
            If txtEMV_TransSum.Text = "" Then txtEMV_TransSum.Text = "1"
            If txtEMV_PAN.Text = "" Then txtEMV_PAN.Text = "375510391000473"
            cmbEMV_ExpiryMonth.SelectedIndex = 2
            ' The index is 2022 minus the current year, clamped at 0. In any year after 2022 the
            ' difference is negative, so index 0 is selected.
            cmbEMV_ExpiryYear.SelectedIndex = Math.Max(0, 2022 - Year(Today))
            txtEMV_CVV2.Text = "712"

            ' For system type "P", only the card fields are set. Currency, credit type,
            ' installments, ID, reference and e-mail keep their values, and focus does not move.
            If Not lblSystemType.Text = "P" Then
                cmbCurrency.SelectedIndex = 0
                cmbCreditType.SelectedIndex = 0
                txtEMV_Tashlumim.Text = "1"
                txtEMV_ID.Text = ""
                txtEMV_PrivRef.Text = "עסקת בדיקה לדוגמא - ישראל"
                txtClientEmail.Text = "tester@mail.example"

                txtEMV_TransSum.Focus()
            End If
        End If
    End Sub

    Private Sub btnEMV_LocalTransmit_Click(sender As Object, e As EventArgs) Handles btnEMV_LocalTransmit.Click
        DoLocalTransmit()
    End Sub

    ''' <summary>
    ''' For each non-virtual terminal in the list, deletes its tran*.* files and runs DoSettlement.
    ''' Then it records the current time in LocalTransmit.dat under AppPath. Settlement results are
    ''' not reported, and the timestamp file is rewritten even when every terminal failed. The form
    ''' is disabled for the whole run.
    ''' </summary>
    Private Sub DoLocalTransmit()
        Dim tNum As String = ""
        Dim i As Integer = 0
        Dim outarr() As String
        Dim msg As String = ""

        Dim gSysParams As String = ""
        Dim gTerminalNum As String = ""

        Dim gTerminalFolder As String = ""
        Dim LOCAL_TRANSMIT_FILE As String = AppPath & "\LocalTransmit.dat"

        Me.Enabled = False

        For i = 0 To cmbTerminalsList.Items.Count - 1
            tNum = cmbTerminalsList.Items(i)
            outarr = tNum.Split(" ")
            gTerminalNum = outarr(0)
            ' Virtual terminals are skipped here and not mapped to their real numbers.
            If IsVirtualTerminal(gTerminalNum) Then GoTo NEXT_TNUM

            gTerminalFolder = Work_Folder & "\" & gTerminalNum

            msg = "עידכון פרמטרים מקומיים" & vbCrLf &
                  "למסוף " & gTerminalNum & vbCrLf & vbCrLf &
                  "עידכון פרמטרים מקומיים מתבצע" & vbCrLf &
                  "נא להמתין בסבלנות"
            FormWaitMsg.Show()
            FormWaitMsg.lblMSG.Text = msg
            FormWaitMsg.Refresh()

            ' tran*.* also covers Tran.txt, which DoSettlement deletes again before transmitting.
            If Directory.Exists(gTerminalFolder) Then
                For Each sTranFile As String In Directory.GetFiles(gTerminalFolder, "tran*.*")
                    System.IO.File.Delete(sTranFile)
                Next
            End If

            If DoSettlement(gTerminalNum) Then
                msg = ""
            End If
NEXT_TNUM:
        Next
        ' Now is written in its default string form and overwrites the previous timestamp.
        Using sw As New IO.StreamWriter(LOCAL_TRANSMIT_FILE, False, System.Text.Encoding.Default)
            sw.WriteLine(Now)
            sw.Close()
        End Using

        FormWaitMsg.Close()
        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' Fills the standing-order initialisation fields with fixed test values and moves focus to the
    ''' card number.
    ''' </summary>
    Private Sub btnBridanexFillJ5_Click(sender As Object, e As EventArgs) Handles btnBridanexFillJ5.Click
        txtTransSumJ5.Text = "12.34"
        txtCardNumJ5.Text = "130002089"
        txtExpiryJ5.Text = "1220"
        txtCvv2J5.Text = "408"
        txtIDj5.Text = ""
        txtPrivRefJ5.Text = "הקמת הוראת קבע טסט - ישראל"

        txtCardNumJ5.Focus()
    End Sub

    ''' <summary>
    ''' Sets the self-transmit and dump controls and the token option from the terminal's row in the
    ''' terminals table. Debugger mode enables the controls first, and terminal numbers starting
    ''' with "0" disable them first. Otherwise they keep their previous state. If the query fails or
    ''' returns no row, that initial state stays.
    ''' </summary>
    Private Sub ChkTerminalInfoOBMENO(tNum As Object)
        'הצגת פרטי מסוף
        Dim iResult As Integer = -1
        Dim sMsg As String = ""
        Dim sCmd As String = ""
        Dim ds As New DataSet
        Dim tCount As Integer = 0
        Dim err1 As String = ""

        If DebuggerMode Then
            btnSelfTransmit.Enabled = True
            chkEmvOpenDump.Enabled = True
            chkEmvPrintDump.Enabled = True
            chkEmvPrintDump.Checked = False
        ElseIf Mid(tNum, 1, 1) = "0" Then
            btnSelfTransmit.Enabled = False
            chkEmvPrintDump.Enabled = False
            chkEmvOpenDump.Enabled = False
        End If


        ' Single quotes in the number are doubled so the value stays inside the SQL string
        ' literal. The statement is wrapped in braces before being sent.
        sCmd = "select * from terminals where TerminalNum='" & Replace(CStr(tNum), "'", "''") & "'"
        ' iRet is not declared in this method, so this assigns a member that other code of the
        ' form also sees.
        iRet = gWS._ZG_ODQ("YOUR_USER_ID", "YOUR_PASSWORD", "{" & sCmd & "}", ds, tCount, err1)
        ' Requires return code 0, a positive count and a table named "Table" with at least one
        ' row. Only the first row is read.
        If iRet = 0 AndAlso tCount > 0 AndAlso ds.Tables("Table") IsNot Nothing AndAlso ds.Tables("Table").Rows.Count > 0 Then
            sMsg = ds.Tables("Table").Rows(0)("SelfTransmit").ToString.Trim
            ' Exactly "1" enables all three controls; any other value, including empty, disables
            ' them.
            btnSelfTransmit.Enabled = IIf(sMsg = "1", True, False)
            chkEmvOpenDump.Enabled = IIf(sMsg = "1", True, False)
            chkEmvPrintDump.Enabled = IIf(sMsg = "1", True, False)

            'מפעיל/מבטל את האפשרות לאתחול הוראת קבע ע"י טוקן
            sMsg = ds.Tables("Table").Rows(0)("Token").ToString.Trim
            ' An empty or "0" token value turns off token-based initialisation and the old-token
            ' cleanup button. Any other value turns both on.
            If sMsg = "" Or sMsg = "0" Then
                chkHokInitTOKEN.Checked = False
                btnEMV_CleanOldTokens.Enabled = False
            Else
                chkHokInitTOKEN.Checked = True
                btnEMV_CleanOldTokens.Enabled = True
            End If
            lblTerminalsNums.Text = ""
        End If
        ds = Nothing
        sMsg = ""
    End Sub


    ''' <summary>
    ''' Loads a standing-order CSV into the grid and recognises its layout by column count alone. It
    ''' sets the column headers and execution-mode radios, normalises amounts, strips apostrophes
    ''' and numbers the rows. Layouts with 5, 6, 8 or 9 columns leave the mode user-selectable with
    ''' loop mode preselected; 20 columns force HOK mode; anything else unbinds the grid. An
    ''' exception outside the inner Try blocks unbinds the grid and shows the error.
    ''' </summary>
    Public Sub DGV_HokLoadLines(ByVal CSVfn As String)
        Dim sMsg As String = ""
        Dim iAmount As Double = 0
        Dim rows As DataTable
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim TextWidthTransNum As Integer = 350
        Dim TextWidthEXPDate As Integer = 60
        Dim TextWidthAmount As Integer = 80
        Dim TextRowHeight As Integer = 500

        ' Unbinding and clearing first means a failed load never leaves the previous file's rows
        ' on screen.
        DGV_EMV_HokLlines.DataSource = Nothing
        DGV_EMV_HokLlines.Rows.Clear()
        chkHokSetColsWidth.Checked = False

        Try
            rows = ZG_Module.ReadCSV(CSVfn, True)

            DGV_EMV_HokLlines.Font = New Font("Arial", 12, FontStyle.Regular)
            DGV_EMV_HokLlines.DataSource = rows                            ' Bind data to DataGridView

            Select Case DGV_EMV_HokLlines.Columns.Count
                Case 5, 6, 8, 9
                    lblHokStructure.Text = "הוראת קבע במבנה ישן"
                    chkEMV_HokRelease.Enabled = True
                    radioExecuteHOK.Checked = False
                    radioExecuteLoop.Checked = True
                    radioExecuteHOK.Enabled = True
                    radioExecuteLoop.Enabled = True

                    ' Failures here are swallowed. A non-numeric amount stops formatting at that
                    ' row, and the remaining rows keep their raw text, but the grid stays bound.
                    Try
                        DGV_EMV_HokLlines.Columns(0).HeaderText = "מספר כרטיס / טוקן"
                        DGV_EMV_HokLlines.Columns(1).HeaderText = "תוקף"
                        DGV_EMV_HokLlines.Columns(2).HeaderText = "סכום"
                        DGV_EMV_HokLlines.Columns(3).HeaderText = "קוד אישור"
                        DGV_EMV_HokLlines.Columns(4).HeaderText = "אסמכתא פרטית"
                        If DGV_EMV_HokLlines.Columns.Count > 5 Then DGV_EMV_HokLlines.Columns(5).HeaderText = "פרמטר J"
                        If DGV_EMV_HokLlines.Columns.Count > 6 Then DGV_EMV_HokLlines.Columns(6).HeaderText = "קוד אימות"
                        If DGV_EMV_HokLlines.Columns.Count > 7 Then DGV_EMV_HokLlines.Columns(7).HeaderText = "תעודת זהות"
                        If DGV_EMV_HokLlines.Columns.Count > 8 Then DGV_EMV_HokLlines.Columns(8).HeaderText = "מזהה שבא"

                        For i = 0 To DGV_EMV_HokLlines.Rows.Count - 1
                            sMsg = DGV_EMV_HokLlines.Rows(i).Cells(2).Value.ToString.Trim
                            ' e.g. "12.5" becomes "12.50" and "7" becomes "7.00". CDbl parses
                            ' using the current culture.
                            sMsg = Format(CDbl(sMsg), "######0.00")
                            DGV_EMV_HokLlines.Rows(i).Cells(2).Value = sMsg

                        Next

                    Catch ex As Exception

                    End Try

                Case 20
                    lblHokStructure.Text = "הוראת קבע במבנה חדש"
                    chkEMV_HokRelease.Enabled = True
                    radioExecuteHOK.Checked = True
                    radioExecuteLoop.Checked = False
                    radioExecuteHOK.Enabled = False
                    radioExecuteLoop.Enabled = False

                    Try
                        DGV_EMV_HokLlines.Columns(0).HeaderText = "מספר כרטיס / טוקן"
                        DGV_EMV_HokLlines.Columns(1).HeaderText = "סכום"
                        DGV_EMV_HokLlines.Columns(2).HeaderText = "תוקף"
                        DGV_EMV_HokLlines.Columns(3).HeaderText = "מטבע"
                        DGV_EMV_HokLlines.Columns(4).HeaderText = "תשלום תורן"
                        DGV_EMV_HokLlines.Columns(5).HeaderText = "מספר תשלומים"
                        DGV_EMV_HokLlines.Columns(6).HeaderText = "סכום תשלומים"
                        DGV_EMV_HokLlines.Columns(7).HeaderText = "אסמכתא פנימית"
                        DGV_EMV_HokLlines.Columns(8).HeaderText = "מזהה איתחול"
                        DGV_EMV_HokLlines.Columns(9).HeaderText = "תאריך איתחול"
                        DGV_EMV_HokLlines.Columns(10).HeaderText = "שעת איתחול"
                        DGV_EMV_HokLlines.Columns(11).HeaderText = "אישור מנפיק"
                        DGV_EMV_HokLlines.Columns(12).HeaderText = "מקור אישור סולק"
                        DGV_EMV_HokLlines.Columns(13).HeaderText = "מקור אישור מנפיק"
                        DGV_EMV_HokLlines.Columns(14).HeaderText = "אישור סולק"

                        DGV_EMV_HokLlines.Columns(15).HeaderText = "רב ספק/מוטב"
                        DGV_EMV_HokLlines.Columns(16).HeaderText = "נתונים נוספים"
                        DGV_EMV_HokLlines.Columns(17).HeaderText = "חופשי-1"
                        DGV_EMV_HokLlines.Columns(18).HeaderText = "חופשי-2"
                        DGV_EMV_HokLlines.Columns(19).HeaderText = "אסמכתא פרטית"

                        For i = 0 To DGV_EMV_HokLlines.Rows.Count - 1
                            sMsg = DGV_EMV_HokLlines.Rows(i).Cells(1).Value.ToString.Trim
                            sMsg = Format(CDbl(sMsg), "######0.00")
                            DGV_EMV_HokLlines.Rows(i).Cells(1).Value = sMsg
                            sMsg = DGV_EMV_HokLlines.Rows(i).Cells(2).Value.ToString.Trim
                            ' Swaps the first and second character pairs, e.g. "2512" becomes
                            ' "1225".
                            sMsg = Mid(sMsg, 3, 2) & Mid(sMsg, 1, 2)
                            DGV_EMV_HokLlines.Rows(i).Cells(2).Value = sMsg
                        Next

                    Catch ex As Exception

                    End Try

                ' With release disabled, btnExternalFile cannot be enabled through
                ' chkEMV_HokRelease for an unrecognised file.
                Case Else
                    lblHokStructure.Text = "מבנה לא מוכר"
                    chkEMV_HokRelease.Enabled = False
                    DGV_EMV_HokLlines.DataSource = Nothing
                    chkEMV_HokRelease.Enabled = False
                    radioExecuteHOK.Enabled = False
                    radioExecuteLoop.Enabled = False

            End Select


            ' Programmatic sort mode stops header clicks from reordering rows, so row order and
            ' the row numbers set below stay as in the file.
            For j = 0 To DGV_EMV_HokLlines.Columns.Count - 1
                DGV_EMV_HokLlines.Columns(j).SortMode = DataGridViewColumnSortMode.Programmatic
            Next

            For i = 0 To DGV_EMV_HokLlines.Rows.Count - 1
                For j = 0 To DGV_EMV_HokLlines.Columns.Count - 1
                    ' Every cell is trimmed and loses its apostrophes, including the amounts
                    ' formatted above. An exception here reaches the outer handler, which unbinds
                    ' the grid.
                    sMsg = DGV_EMV_HokLlines.Rows(i).Cells(j).Value.ToString.Trim
                    sMsg = sMsg.Replace("'", "")                    'הסרת גרשיים
                    DGV_EMV_HokLlines.Rows(i).Cells(j).Value = sMsg

                Next
                ' Row headers show 1-based line numbers, e.g. the first data row is labelled "1".
                sMsg = (i + 1).ToString
                DGV_EMV_HokLlines.Rows(i).HeaderCell.Value = sMsg
            Next

            DGV_EMV_HokLlines.RowHeadersWidth = 80

            DGV_EMV_HokLlines.Refresh()

            lblCounter.Text = DGV_EMV_HokLlines.Rows.Count

        Catch ex As Exception
            DGV_EMV_HokLlines.DataSource = Nothing
            chkEMV_HokRelease.Enabled = False

            sMsg = ex.Message
            zMsg("שגיאה ארעה בקריאת הנתונים" & vbCrLf & sMsg, "בסדר", "", Color.Yellow, Color.Red, True)
        End Try
    End Sub

    ''' <summary>
    ''' The external-file button is usable only while release is checked. Release itself is enabled
    ''' only for recognised layouts.
    ''' </summary>
    Private Sub chkEMV_HokRelease_CheckedChanged(sender As Object, e As EventArgs) Handles chkEMV_HokRelease.CheckedChanged
        If chkEMV_HokRelease.Checked Then
            btnExternalFile.Enabled = True
            btnExternalFile.Focus()
        Else
            btnExternalFile.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Asks the server to transmit the current terminal, then polls for the results. The results
    ''' are written to Dump.txt in the real terminal's folder and can then be opened in Notepad or
    ''' printed. The operation needs an Internet connection and user confirmation, and the form
    ''' stays disabled while waiting.
    ''' </summary>
    Private Sub btnSelfTransmit_Click(sender As Object, e As EventArgs) Handles btnSelfTransmit.Click
        Dim iRet As Integer = 0
        Dim sErr As String = ""
        Dim sMsg As String = ""
        Dim sResult As String = ""
        Dim sCmd As String = ""
        Dim sResultsFN As String = ""
        Dim sRetBarCode As String = ""
        Dim sRetCode As String = ""
        Dim tNum As String = ""
        Dim Attempts As Integer = 0

        Try
            tNum = TerminalNum

            If Not CheckInternetConnection() Then
                zMsg("נראה כי אין חיבור לרשת האינטרנט" & vbCrLf &
                     "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" & vbCrLf &
                     "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow, True)
                Exit Sub
            End If

            sMsg = "שים לב" & vbCrLf &
                   "הנך עומד לבצע שידור תנועות יזום לחברות האשראי" & vbCrLf &
                   "הפעולה אפשרית רק למי שהיא פתוחה לו בהגדרות המערכת בנטקום" & vbCrLf &
                   "האם לאשר?"
            iRet = zMsg(sMsg, "כן", "לא", Nothing, Nothing, True)
            ' This confirmation treats 0 as refusal. At the waiting prompt below, anything other
            ' than 1 stops polling.
            If iRet = 0 Then Exit Sub

            WaitForm.Show()
            WaitForm.lblMyText.Text = ""
            WaitForm.Refresh()

            Me.Enabled = False
            ' The server call uses TerminalNum as is, even if it is virtual. Only the dump path
            ' below uses the mapped real number.
            iRet = gWS.OBMENO_AshEMV_TerminalTransmit(tNum, TerminalPassword, sResultsFN)
            Me.Enabled = True
            WaitForm.Close()

            If iRet = 0 Then
                zMsg("פעולת שידור הועברה בהצלחה לשרת", "OK", "", Nothing, Nothing, True)
            Else
                zMsg("פעולת שידור נכשלה" & vbCrLf & sResultsFN, "OK", "", Color.Red, Color.Yellow, True)
                Exit Sub
            End If

            WaitForm.Show()
            WaitForm.lblMyText.Text = ""
            WaitForm.Refresh()

            Me.Enabled = False
            iRet = -1
            ' The loop ends only on a zero return or when the user declines to keep waiting; there
            ' is no fixed limit.
            Do While iRet <> 0
                'קבלת תוצאות השידור
                iRet = gWS.OBMENO_AshEMV_GetLastTransmitResults(tNum, TerminalPassword, sResult, sRetBarCode, sRetCode)
                If iRet <> 0 Then
                    ' Attempts are 1 s apart, and every 30 of them the user may stop waiting. The
                    ' server keeps the results, and the last dump can be retrieved later.
                    Attempts += 1
                    If Attempts Mod 30 = 0 AndAlso zMsg("תוצאות השידור לא התקבלו עדיין" & vbCrLf & "האם להמשיך להמתין?", "כן", "לא", Color.Red, Color.Yellow, True) <> 1 Then
                        WaitForm.Close()
                        Me.Enabled = True
                        Exit Sub
                    End If
                    wait(1000)
                End If
            Loop
            ' Bare LF breaks become CRLF so Notepad and the printing routine show separate lines.
            sResult = sResult.Replace(vbLf, vbCrLf)

            If IsVirtualTerminal(TerminalNum) Then
                ChkRealTerminal(TerminalNum)
                tNum = REAL_TerminalNum
            End If

            ' This is the same Dump.txt that DoSettlement writes, so each operation overwrites the
            ' other's dump.
            sResultsFN = Work_Folder & "\" & tNum & "\" & "Dump.txt"

            Using sw As New StreamWriter(sResultsFN, False, System.Text.Encoding.Default)
                sw.WriteLine(sResult)
                sw.Close()
            End Using

            WaitForm.Close()
            Me.Enabled = True

            If chkEmvOpenDump.Checked Then
                If System.IO.File.Exists(sResultsFN) Then
                    ' The path is quoted so folders containing spaces still open. Window style 1
                    ' shows Notepad normally with focus.
                    Call Shell("Notepad.exe """ & sResultsFN & """", 1)
                End If
            End If

            If chkEmvPrintDump.Checked Then
                If chkEmvPrintDump.Checked Then
                    ' Courier New is fixed-width, so text columns in the dump keep their alignment
                    ' on paper.
                    If System.IO.File.Exists(sResultsFN) Then DumpTextFILE2Printer(sResultsFN, GarbeRio_ReportPrinterName, "Courier New", 10, False, False)
                End If
            End If

            Exit Sub


        Catch ex As Exception
            ' Any exception, including one from writing the dump, closes the wait form and
            ' re-enables the form before the error is shown.
            sErr = ex.Message
            WaitForm.Close()
            Me.Enabled = True
            zMsg("פעולת שידור נכשלה" & vbCrLf & sErr, "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears the standing-order entry fields. With FullReset it also clears the file labels and
    ''' disables the entry panel, returning to the state where a new or existing file must be
    ''' chosen. The ID field's enabled state then follows chkID.
    ''' </summary>
    Private Sub ResetHokInitFields(Optional FullReset As Boolean = True)
        txtCardNumJ5.Text = ""
        txtExpiryJ5.Text = ""
        txtCvv2J5.Text = ""
        txtIDj5.Text = ""
        txtTransSumJ5.Text = ""
        txtPrivRefJ5.Text = ""

        ' A partial reset keeps the chosen file and the panel enabled, so more entries can be
        ' typed for the same file.
        If Not FullReset Then Exit Sub

        lblWorkFolder.Text = ""
        lblFileName.Text = ""
        lblHokFileType.Text = ""

        panelHOKinit.Enabled = False
        btnNewHokFile.Enabled = True
        btnExistingHokFile.Enabled = True
        txtIDj5.Enabled = chkID.Checked
    End Sub

    ''' <summary>
    ''' Switching tabs discards both the loaded standing-order grid state and any chosen
    ''' initialisation file.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        ResetHokFields()
        ResetHokInitFields(True)
    End Sub

    Private Sub btnNewHokFile_Click(sender As Object, e As EventArgs) Handles btnNewHokFile.Click
        btnNewHokFile.Enabled = False
        btnExistingHokFile.Enabled = False
        lblWorkFolder.Text = Work_Folder
        ' The name has the form NewHOK_<terminal>_<yyyyMMdd>_<HHmmss>.REQ. Only the name is set
        ' here; nothing is created on disk.
        lblFileName.Text = "NewHOK_" & TerminalNum & "_" & Format(Now, "yyyyMMdd") & "_" & Format(Now, "HHmmss") & ".REQ"
        panelHOKinit.Enabled = True
        lblHokFileType.Text = "קובץ חדש"
        txtCardNumJ5.Focus()
    End Sub

    Private Sub btnExistingHokFile_Click(sender As Object, e As EventArgs) Handles btnExistingHokFile.Click
        ' Set Stream to Nothing; 
        ' it is used after the OpenFileDialog object is created.
        Dim ws As Stream = Nothing
        Dim MyDlg As New OpenFileDialog
        Dim sMsg As String = ""
        Dim zPath As String = ""
        Dim zFilename As String = ""
        Dim zFullFileName As String = ""

        ' The reset runs before the dialog, so cancelling leaves the initial choose-a-file state.
        ResetHokInitFields(True)

        ' Set the initial directory.
        MyDlg.InitialDirectory = Work_Folder

        ' Add extension filters.
        MyDlg.Filter = "REQ Files (*.REQ)|*.REQ|All Files (*.*)|*.*"

        ' Set the filter index.
        MyDlg.FilterIndex = 1

        ' RestoreDirectory puts the process's current directory back after the dialog. Relative
        ' paths such as "PinPad.ini" in ChkEMV_PinPad therefore keep resolving against the same
        ' folder.
        MyDlg.RestoreDirectory = True

        ' Process input if the user clicked OK.
        If MyDlg.ShowDialog() <> DialogResult.OK Then Exit Sub

        zFullFileName = MyDlg.FileName
        lblWorkFolder.Text = Path.GetDirectoryName(zFullFileName)
        lblFileName.Text = Path.GetFileName(zFullFileName)

        btnNewHokFile.Enabled = False
        btnExistingHokFile.Enabled = False
        panelHOKinit.Enabled = True
        lblHokFileType.Text = "קובץ קיים"
        ' The line count of the chosen file is shown next to its name before any entries are
        ' added.
        lblHokLinesInFile.Text = HowManyLines(zFullFileName)

        txtCardNumJ5.Focus()

    End Sub

End Class
