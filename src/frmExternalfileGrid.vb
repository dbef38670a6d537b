Option Compare Text
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.Form
Public Class frmExternalfileGrid
    ''' <summary>
    ''' Guards the Activated handler so the show animation runs only once per load. The Load handler
    ''' resets this flag and hides the form at opacity 0, so the form stays invisible until that
    ''' animation plays.
    ''' </summary>
    Private Loaded As Boolean = False
    ''' <summary>
    ''' Path of the fixed clients CSV. Load_FixedClients reads it, SaveFixed overwrites it, and
    ''' Button1 copies it to backups. The Excel import and export build their file names from
    ''' lbl_FixedClientsFileName, which Load_FixedClients fills with this same path, or with an
    ''' empty string when the file is missing.
    ''' </summary>
    Dim FixedfName As String = Work_Folder & "\GarbeRio_Fixed_Clients.CSV.DAT"
    ''' <summary>
    ''' chk_Hybrid_CheckedChanged switches the grid between these two widths. The full width is used
    ''' while panel_Fixed is hidden, and the narrower hybrid width leaves room for the side panel.
    ''' </summary>
    Dim FixedGridFullWidth As Integer = 914
    Dim FixedGridHybridWidth As Integer = 555
    ''' <summary>
    ''' Button6 and Button9 save the hybrid checkbox here before forcing it on for editing.
    ''' SaveFixed puts the checkbox back to this value when editing ends, whether by save or by
    ''' cancel.
    ''' </summary>
    Dim OriginalHybridChecked As Boolean = False

    ''' <summary>
    ''' Resets every grid, label and mode to a known starting state and loads the clients file. The
    ''' form is hidden with opacity 0 here, and Activated later reveals it with an animation.
    ''' </summary>
    Private Sub frmExternalfileGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim myToolTip As New ToolTip()
        myToolTip.SetToolTip(Me.picExport2XL, "יצוא נתונים לאקסל")

        Dim myToolTip1 As New ToolTip
        myToolTip.SetToolTip(Me.picImportFromXL, "יבוא נתונים מאקסל")
        Loaded = False
        Me.Hide()
        Me.Opacity = 0
        ' CheckedChanged fires only when the value actually changes, so the grid width and panel
        ' visibility are also set directly on the next lines rather than left to that handler.
        Me.chk_Hybrid.Checked = False
        Me.dgv_FixedClients.Width = FixedGridFullWidth
        Me.panel_Fixed.Visible = False
        Me.Button8.Visible = False
        Me.Button10.Visible = False
        ' Shows a message box and leaves the count at 0 when the clients file does not exist.
        ' Button2 relies on that 0 to refuse loading a charge file.
        Load_FixedClients()
        Me.chk_Hybrid.Enabled = True
        Me.OriginalHybridChecked = False
        Me.chk_Hybrid.Checked = False

        Me.dgv_Input.Rows.Clear()
        lbl_InputFN.Text = ""
        lbl_InputRecords.Text = 0


        dgv_Output.Rows.Clear()
        lbl_OutputFN.Text = ""
        lbl_OutputRecords.Text = 0

        lbl_ClientName.Text = ""

        TabControl1.SelectTab("ChargeFile")
        Label13.Visible = False

        ' These columns take the empty fields that the doubled commas in CreateOutputGrid produce.
        ' They stay hidden on screen, and CreateOutputGrid hides them again after each rebuild.
        dgv_Output.Columns("Empty1").Visible = False
        dgv_Output.Columns("Empty2").Visible = False
        dgv_SHORT.Columns("short_Empty1").Visible = False

        dgv_Input.RowHeadersVisible = False
        dgv_Output.RowHeadersVisible = False
        dgv_SHORT.RowHeadersVisible = False

        dgv_Output.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dgv_Output.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgv_SHORT.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dgv_SHORT.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' The full and short output grids share the input grid's position and size.
        ' radio_FULL_CheckedChanged decides which of the two is visible.
        dgv_Output.Top = dgv_Input.Top
        dgv_Output.Height = dgv_Input.Height
        dgv_SHORT.Top = dgv_Output.Top
        dgv_SHORT.Height = dgv_Output.Height

        ' If this changes the value, radio_FULL_CheckedChanged runs, clears both output grids and
        ' shows dgv_Output.
        radio_FULL.Checked = True
        chk_OpenFileAfterSave.Checked = False
    End Sub

    ''' <summary>
    ''' Exits after confirmation, and copies the clients file on disk to two backups first. Unsaved
    ''' grid edits are not written here; only the file already on disk is copied.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' back up fixed clients file on exit
        Dim msg As String = ""
        Dim bak As String = ""
        Dim rFN As String = ""
        Dim fn As String = ""
        Dim rbak As String = ""

        ' Example: for Work_Folder\X.CSV.DAT, the backups are Work_Folder\X.CSV.DAT.BCK and
        ' AppPath\X.CSV.DAT.BCK. Overwrite is set to True on both copies, so only the latest
        ' backup is kept.
        bak = FixedfName & ".BCK"

        fn = Path.GetFileName(FixedfName)
        rbak = AppPath & "\" & fn & ".BCK"

        msg = "שים לב" & vbCrLf
        msg = msg & "האם זכרת לשמור את כל שינויי הנתונים שביצעת?" & vbCrLf
        msg = msg & "אם לא שמרת ותצא שום עידכון לא ייקלט" & vbCrLf & vbCrLf
        msg = msg & "האם לצאת?"

        ' A zMsg result of 1 is treated as the first button. Any other result returns without
        ' closing.
        If zMsg(msg, "כן", "לא", Nothing, Nothing, True) = 1 Then
            'save backup file in work folder
            If File.Exists(FixedfName) Then
                File.Copy(FixedfName, bak, True)
                File.Copy(FixedfName, rbak, True)
            End If
            Form_ShowHide_Animated(Me, False, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
            Me.Close()
            Return
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Refills dgv_FixedClients from the CSV, one grid row per line, with values placed by
    ''' position. Split has no quote handling, so a comma inside a value shifts every following
    ''' cell. A line with fewer than 7 fields throws at the index accesses below. The Finally block
    ''' still closes the reader, but there is no Catch, so the exception reaches the caller.
    ''' </summary>
    Private Sub Load_FixedClients()
        Dim msg As String = ""
        Dim PAN As String = ""
        Dim RowCount As Integer = 0
        Dim inFN As String = FixedfName
        Dim inLine As String = ""
        Dim inArry() As String = {" "}

        Dim sr As StreamReader

        dgv_FixedClients.Rows.Clear()
        SetFixedGridColumnsWidth()

        lbl_FixedClientsFileName.Text = inFN
        lbl_FixedClientsNum.Text = 0
        If File.Exists(inFN) Then
            ' Uses the default ANSI code page unless the file starts with a byte-order mark, which
            ' then overrides it.
            sr = New StreamReader(inFN, System.Text.Encoding.Default, True)
            Try

            Do While sr.Peek() <> -1

                inLine = sr.ReadLine()
                inArry = Split(inLine, ",")

                ' Fields 2 and 4 are decrypted only while this checkbox is ticked. SaveFixed
                ' encrypts the same two indexes, so the checkbox must be in the same state as when
                ' the file was written. In the order Button8 builds rows, index 2 is PAN and index
                ' 4 is CVV2.
                If chk_EnctyptData.Checked Then

                    PAN = inArry(2)
                    PAN = AES_Decrypt(PAN, TELNERA_FakePassword)
                    inArry(2) = PAN

                    PAN = inArry(4)
                    PAN = AES_Decrypt(PAN, TELNERA_FakePassword)
                    inArry(4) = PAN
                End If

                ' Apostrophes are removed from fields 0 and 2 to 6. Field 1 and any fields from 7
                ' onward keep them.
                If inArry(0).Contains("'") Then inArry(0) = inArry(0).Replace("'", "")
                If inArry(2).Contains("'") Then inArry(2) = inArry(2).Replace("'", "")
                If inArry(3).Contains("'") Then inArry(3) = inArry(3).Replace("'", "")
                If inArry(4).Contains("'") Then inArry(4) = inArry(4).Replace("'", "")
                If inArry(5).Contains("'") Then inArry(5) = inArry(5).Replace("'", "")
                If inArry(6).Contains("'") Then inArry(6) = inArry(6).Replace("'", "")

                ' Each array element fills the next column. A line with more fields than the grid
                ' has columns makes Rows.Add throw.
                dgv_FixedClients.Rows.Add(inArry)
            Loop
            Finally
                sr.Close()
            End Try

            ' Widths are applied again after loading. This also forces vertical-only scrolling,
            ' even when hybrid mode is on.
            SetFixedGridColumnsWidth()

            lbl_FixedClientsNum.Text = dgv_FixedClients.Rows.Count
        Else
            MsgBox("קובץ נתוני לקוחות לא נמצא")
            lbl_FixedClientsNum.Text = 0
            lbl_FixedClientsFileName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Discards any unsaved grid changes by rereading the file from disk.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Load_FixedClients()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SaveFixed(False)
    End Sub

    ''' <summary>
    ''' Shared by save (Button5, Button8) and cancel (Button10). A _cancel value of True skips
    ''' writing and reloading, but still takes the form out of edit mode. On cancel the grid is left
    ''' as it is, so rows deleted with Button7 or values typed into cells remain on screen but not
    ''' on disk.
    ''' </summary>
    Private Sub SaveFixed(ByVal _cancel As Boolean)
        Dim fn As String = FixedfName
        Dim PAN As String = ""
        Try
            If Not _cancel Then
                ' Builds one string array per non-new row, holding every cell in column order,
                ' with Nothing turned into an empty string. The query is lazy and runs inside the
                ' writer loop below.
                Dim data = From row As DataGridViewRow In dgv_FixedClients.Rows
                           Where Not row.IsNewRow
                           Select Array.ConvertAll(row.Cells.Cast(Of DataGridViewCell).ToArray, _
                                                   Function(c) If(c.Value Is Nothing, _
                                                                  "", c.Value.ToString))

                ' Overwrites the file. Values are joined without quoting, so a value that contains
                ' a comma becomes extra fields when the file is read back.
                Using writer As New StreamWriter(fn, False, System.Text.Encoding.Default)
                    For Each line In data

                        ' ConvertAll produced a fresh array, so encrypting fields 2 and 4 here
                        ' changes only the line being written, not the grid cells.
                        If chk_EnctyptData.Checked Then

                            PAN = line(2)
                            PAN = AES_Encrypt(PAN, TELNERA_FakePassword)
                            line(2) = PAN

                            PAN = line(4)
                            PAN = AES_Encrypt(PAN, TELNERA_FakePassword)
                            line(4) = PAN

                        End If

                        writer.WriteLine(String.Join(",", line))
                    Next
                    writer.Close()
                End Using
            End If

            ' Stopping the blink timers can leave Button6 or Button9 hidden mid-blink, which is
            ' why both are made visible again explicitly.
            Timer1.Enabled = False
            Timer2.Enabled = False
            Me.Button4.Enabled = True
            Me.Button7.Enabled = True
            Me.Button1.Enabled = True
            Me.Button6.Enabled = True
            Me.Button6.Visible = True
            Me.Button9.Enabled = True
            Me.Button9.Visible = True
            Me.panel_Fixed.Enabled = False
            Me.Button8.Visible = False
            Me.Button10.Visible = False
            ' Rereads the file just written, so the grid shows the decrypted, apostrophe-stripped
            ' values exactly as Load_FixedClients produces them.
            If Not _cancel Then
                Load_FixedClients()
            End If
            dgv_FixedClients.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.lbl_FixedRecType.Text = ""
            Me.chk_Hybrid.Enabled = True
            ' If this changes the value, CheckedChanged resets the grid width, the side panel and
            ' the record-type label.
            Me.chk_Hybrid.Checked = OriginalHybridChecked

        Catch ex As Exception
            Dim msg As String = ex.Message
            zMsg("שגיאה בשמירת נתוני לקוחות" & vbCrLf & msg, "OK", "", Color.Red, Color.Yellow, True)
        End Try

    End Sub

    ''' <summary>
    ''' Enters edit mode for the current record: it forces hybrid view, blinks Button6, locks the
    ''' other actions and shows Save (Button8) and Cancel (Button10). The account number box is
    ''' disabled so the key cannot change. lbl_FixedRecType never receives the new-client text here,
    ''' so Button8 takes its update branch.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        OriginalHybridChecked = Me.chk_Hybrid.Checked
        Me.chk_Hybrid.Checked = True
        Timer1.Enabled = True
        Me.Button4.Enabled = False
        Me.Button7.Enabled = False
        Me.Button1.Enabled = False
        Me.Button6.Enabled = False
        Me.Button9.Enabled = False
        Me.chk_Hybrid.Enabled = False
        Me.panel_Fixed.Enabled = True
        Me.Button8.Visible = True
        Me.Button10.Visible = True
        Me.txt_AccountNum.Enabled = False
    End Sub

    ''' <summary>
    ''' Removes the row only from the grid; it leaves the file until a save. With no current row,
    ''' the exception is caught and kept only in err.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim acc As String = ""
        Dim err As String = ""
        Try
            acc = dgv_FixedClients("FullName", dgv_FixedClients.CurrentRow.Index).Value
            If zMsg("מחיקת שורה עבור" & vbCrLf & acc, "כן", "לא", Nothing, Nothing, True) = 1 Then
                dgv_FixedClients.Rows.RemoveAt(dgv_FixedClients.CurrentRow.Index)
            End If
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Button6.Visible = Not Me.Button6.Visible
    End Sub

    ''' <summary>
    ''' Hybrid view turns off column auto-sizing so the fixed widths hold in the narrower grid, and
    ''' enables horizontal scrolling to reach the hidden columns. Leaving hybrid view restores the
    ''' widths through SetFixedGridColumnsWidth, which also sets vertical-only scrolling.
    ''' </summary>
    Private Sub chk_Hybrid_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Hybrid.CheckedChanged
        If Me.chk_Hybrid.Checked Then
            Me.dgv_FixedClients.Width = FixedGridHybridWidth
            Me.dgv_FixedClients.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Me.panel_Fixed.Visible = True
            Me.dgv_FixedClients.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.lbl_FixedRecType.Text = "רשומת לקוח"
        Else
            Me.dgv_FixedClients.Width = FixedGridFullWidth
            SetFixedGridColumnsWidth()
            Me.panel_Fixed.Visible = False
            Me.dgv_FixedClients.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.lbl_FixedRecType.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Copies the given row into the side-panel text boxes by column name. It is called from
    ''' CurrentCellChanged, so during edit mode, moving to another row refills the boxes from that
    ''' row.
    ''' </summary>
    Private Sub SetSideViewElements(ByVal rLine As Integer)
        Me.txt_AccountNum.Text = dgv_FixedClients("AccountNum", rLine).Value
        Me.txt_FullName.Text = dgv_FixedClients("FullName", rLine).Value
        Me.txt_PAN.Text = dgv_FixedClients("PAN", rLine).Value
        Me.txt_Expiry.Text = dgv_FixedClients("Expiry", rLine).Value
        Me.txt_CVV2.Text = dgv_FixedClients("CVV2", rLine).Value
        Me.txt_Email.Text = dgv_FixedClients("eMail", rLine).Value
        Me.txt_Phone.Text = dgv_FixedClients("Phone", rLine).Value
        Me.txt_ID.Text = dgv_FixedClients("ID", rLine).Value
    End Sub

    ''' <summary>
    ''' Requires account number, name, PAN and expiry, and focuses the first empty one. CVV2, ID,
    ''' phone and e-mail may be empty.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim s As String = ""
        Dim rc As Integer = 0

        If Me.txt_AccountNum.Text = "" Then
            Me.txt_AccountNum.Focus()
            Beep()
            Exit Sub
        ElseIf Me.txt_FullName.Text = "" Then
            Me.txt_FullName.Focus()
            Beep()
            Exit Sub
        ElseIf Me.txt_PAN.Text = "" Then
            Me.txt_PAN.Focus()
            Beep()
            Exit Sub
        ElseIf Me.txt_Expiry.Text = "" Then
            Me.txt_Expiry.Focus()
            Beep()
            Exit Sub
        End If

        Dim inLine() As String = {}
        ' Rows.Add fills by position, so this order has to match the grid's column order. The
        ' update branch below writes by column name instead and does not depend on that order.
        inLine = New String() {Me.txt_AccountNum.Text, Me.txt_FullName.Text, Me.txt_PAN.Text, Me.txt_Expiry.Text, Me.txt_CVV2.Text, Me.txt_ID.Text, Me.txt_Phone.Text, Me.txt_Email.Text}
        ' The exact text set by Button9 selects the new-row path. Under Option Compare Text the
        ' duplicate check is case-insensitive, so an existing "a12" rejects a new "A12".
        If Me.lbl_FixedRecType.Text = "לקוח חדש" Then
            Dim RowCount As Integer = Me.dgv_FixedClients.RowCount - 1
            rc = 0
            Do Until rc > RowCount
                If Me.dgv_FixedClients("AccountNum", rc).Value = Me.txt_AccountNum.Text Then
                    Beep()
                    zMsg("מספר חשבון זה כבר קיים", "OK", "", Color.Red, Color.Yellow, True)
                    Exit Sub
                End If
                rc += 1
            Loop
            Me.dgv_FixedClients.Rows.Add(inLine)

        Else ' ========================================  עדכן רשומה קיימת
            ' Writes into whatever row is current at save time. Since CurrentCellChanged refills
            ' the boxes, this is the row the boxes were last loaded from or edited against.
            Me.dgv_FixedClients("AccountNum", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_AccountNum.Text
            Me.dgv_FixedClients("FullName", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_FullName.Text
            Me.dgv_FixedClients("PAN", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_PAN.Text
            Me.dgv_FixedClients("Expiry", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_Expiry.Text
            Me.dgv_FixedClients("CVV2", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_CVV2.Text
            Me.dgv_FixedClients("eMail", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_Email.Text
            Me.dgv_FixedClients("Phone", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_Phone.Text
            Me.dgv_FixedClients("ID", Me.dgv_FixedClients.CurrentRow.Index).Value = Me.txt_ID.Text
        End If

        ' ======================================== שמור
        SaveFixed(False)

        Me.panel_Fixed.Enabled = False
        Me.Button8.Visible = False
        Me.Button10.Visible = False
    End Sub

    ''' <summary>
    ''' Sets fixed pixel widths for each named column and forces vertical-only scrolling. A caller
    ''' that needs a horizontal bar has to set ScrollBars after calling this.
    ''' </summary>
    Private Sub SetFixedGridColumnsWidth()
        dgv_FixedClients.RowHeadersVisible = False

        dgv_FixedClients.Columns("AccountNum").Width = 75
        dgv_FixedClients.Columns("FullName").Width = 200
        dgv_FixedClients.Columns("PAN").Width = 150
        dgv_FixedClients.Columns("Expiry").Width = 50
        dgv_FixedClients.Columns("CVV2").Width = 50
        dgv_FixedClients.Columns("ID").Width = 75
        dgv_FixedClients.Columns("Phone").Width = 75
        dgv_FixedClients.Columns("eMail").Width = 250

        dgv_FixedClients.ScrollBars = System.Windows.Forms.ScrollBars.Vertical

    End Sub

    ''' <summary>
    ''' Prepares an empty side panel for a new client and blinks Button9 through Timer2. The label
    ''' is set after chk_Hybrid is forced on, because CheckedChanged overwrites the label when that
    ''' value changes, and Button8 compares the label text exactly.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        OriginalHybridChecked = Me.chk_Hybrid.Checked
        Me.chk_Hybrid.Checked = True
        Me.lbl_FixedRecType.Text = "לקוח חדש"
        Me.txt_AccountNum.Text = ""
        Me.txt_FullName.Text = ""
        Me.txt_PAN.Text = ""
        Me.txt_Expiry.Text = ""
        Me.txt_CVV2.Text = ""
        Me.txt_ID.Text = ""
        Me.txt_Phone.Text = ""
        Me.txt_Email.Text = ""
        Me.txt_AccountNum.Enabled = True
        Me.txt_AccountNum.Focus()

        Me.Timer2.Enabled = True
        Me.Button4.Enabled = False
        Me.Button7.Enabled = False
        Me.Button1.Enabled = False
        Me.Button6.Enabled = False
        Me.Button9.Enabled = False
        Me.chk_Hybrid.Enabled = False
        Me.panel_Fixed.Enabled = True
        Me.Button8.Visible = True
        Me.Button10.Visible = True
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Me.Button9.Visible = Not Me.Button9.Visible
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        SaveFixed(True)
    End Sub

    ''' <summary>
    ''' The label text is compared numerically with 0, so no charge file can be loaded until at
    ''' least one client row has been read.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click 'input charge file
        If Me.lbl_FixedClientsNum.Text = 0 Then
            zMsg("לא נמצאו נתוני לקוחות" & vbCrLf & "יש להקים לקוחות קודם", "OK", "", Nothing, Nothing, True)
            Exit Sub
        End If
        LoadInputFile()
    End Sub

    ''' <summary>
    ''' Clears the input and output state first, so cancelling the dialog leaves both empty. Every
    ''' line, including any header line, becomes a row, with cells filled by position.
    ''' CreateOutputGrid later reads those cells by the column names Account, TransSum, TerminalNum
    ''' and TransDate.
    ''' </summary>
    Private Sub LoadInputFile()
        dgv_Input.Rows.Clear()
        lbl_InputFN.Text = ""
        lbl_InputRecords.Text = 0
        dgv_Output.Rows.Clear()
        lbl_OutputFN.Text = ""
        lbl_OutputRecords.Text = 0

        lbl_ClientName.Text = ""

        Dim inFN As String = ""
        Dim fd As New OpenFileDialog()
        ' Starts in the folder typed into the main form's default-folder box.
        fd.InitialDirectory = Form1.txt_DefaultFileFolder.Text
        fd.Filter = "CSV files(*.csv)|*.csv"
        fd.FilterIndex = 2
        fd.RestoreDirectory = True

        dgv_Input.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        If fd.ShowDialog() = DialogResult.OK Then
            inFN = fd.FileName
        Else ' exit if user change his mind (press cancel);
            Exit Sub
        End If

        If System.IO.File.Exists(inFN) Then
            Dim inArry() As String = {" "}

            Dim sr As StreamReader
            sr = New StreamReader(inFN, System.Text.Encoding.Default)
            Dim inLine As String = ""
            Try

            Do While sr.Peek() <> -1

                inLine = sr.ReadLine()
                inArry = Split(inLine, ",")
                dgv_Input.Rows.Add(inArry)

            Loop
            Finally
                sr.Close()
            End Try

            lbl_InputFN.Text = inFN
            ' This count gates Button14, and CreateOutputGrid compares it with the number of
            ' output rows.
            lbl_InputRecords.Text = dgv_Input.Rows.Count
        Else
            MsgBox("קובץ נתונים לא קיים")
        End If


        dgv_Input.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        dgv_Input.Rows.Clear()
        dgv_Output.Rows.Clear()
        lbl_InputFN.Text = ""
        lbl_InputRecords.Text = 0

        lbl_OutputFN.Text = ""
        lbl_OutputRecords.Text = 0
        lbl_ClientName.Text = ""
    End Sub

    ''' <summary>
    ''' Builds output only after an input file has produced at least one row.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If lbl_InputRecords.Text = 0 Then Exit Sub
        CreateOutputGrid()
    End Sub

    ''' <summary>
    ''' Turns each input row into one charge line by looking up its account in dgv_FixedClients.
    ''' Unmatched accounts are skipped and listed afterwards. Each lookup is a separate linear scan,
    ''' so one input row costs five scans of the client grid. A cell whose Value is Nothing fails
    ''' the late-bound Trim call.
    ''' </summary>
    Private Sub CreateOutputGrid()
        Dim msg As String = ""
        Dim rc As Integer = 0
        Dim inLine() As String = {""}
        Dim pan As String = ""
        Dim xpr As String = ""
        Dim amount As String = ""
        Dim privref As String = ""
        Dim accnum As String = ""
        Dim errors As String = ""
        Dim name As String = ""
        Dim cutName As String = ""
        Dim expiry As String = ""
        Dim cvv As String = ""
        Dim id As String = ""
        Dim termnum As String = ""
        Dim transdate As String = ""
        Dim NotFound As String = ""
        dgv_Output.Rows.Clear()
        dgv_SHORT.Rows.Clear()
        lbl_OutputFN.Text = ""
        lbl_OutputRecords.Text = 0

        For Each r As DataGridViewRow In dgv_Input.Rows

            accnum = r.Cells("Account").Value.trim
            amount = r.Cells("TransSum").Value.trim
            termnum = r.Cells("TerminalNum").Value.trim
            transdate = r.Cells("TransDate").Value.trim

            ' SearchDGV returns an empty string when there is no match. Because of that, a client
            ' whose PAN is empty is also reported as not found.
            pan = SearchDGV(dgv_FixedClients, "AccountNum", accnum, "PAN").Trim
            name = SearchDGV(dgv_FixedClients, "AccountNum", accnum, "FullName")
            If pan = "" Then
                NotFound = NotFound & accnum & vbCrLf
                Continue For
            End If
            expiry = SearchDGV(dgv_FixedClients, "AccountNum", accnum, "Expiry").Trim
            cvv = SearchDGV(dgv_FixedClients, "AccountNum", accnum, "CVV2").Trim
            id = SearchDGV(dgv_FixedClients, "AccountNum", accnum, "ID").Trim

            ' Trimmed to 19 characters. Example: account "1001" with name "ABCDEFGHIJKLMNOPQRS"
            ' gives "1001:ABCDEFGHIJKLMNOPQRS", which is 24 characters and is cut to
            ' "1001:ABCDEFGHIJKLMN".
            cutName = accnum & ":" & name
            If cutName.Length > 19 Then
                cutName = Strings.Mid(cutName, 1, 19)
            End If

            ' The full layout has 8 fields, with empty fields at positions 3 and 5; the short
            ' layout has 5 fields, with an empty field at position 3. A comma inside any looked-up
            ' value splits into extra cells and shifts the columns after it.
            If radio_FULL.Checked Then
                msg = pan & "," & expiry & "," & amount & ",," & cutName & ",," & cvv & "," & id
                inLine = msg.Split(",")

                dgv_Output.Rows.Add(inLine)
                lbl_OutputRecords.Text = dgv_Output.Rows.Count
            Else
                msg = pan & "," & expiry & "," & amount & ",," & cutName
                inLine = msg.Split(",")

                dgv_SHORT.Rows.Add(inLine)
                lbl_OutputRecords.Text = dgv_SHORT.Rows.Count
            End If

        Next

        ' Example: C:\in\charges.csv gives the output name C:\in\charges.csv.REQ.
        lbl_OutputFN.Text = lbl_InputFN.Text & ".REQ"

        dgv_Output.Columns("Empty1").Visible = False
        dgv_Output.Columns("Empty2").Visible = False
        dgv_SHORT.Columns("short_Empty1").Visible = False

        dgv_Output.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dgv_Output.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgv_SHORT.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dgv_SHORT.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        ' Both labels hold row counts, so they differ whenever any account was skipped.
        If lbl_InputRecords.Text <> lbl_OutputRecords.Text Then
            msg = "שים לב" & vbCrLf
            msg = msg & "מספר הרשומות בקובץ החיובים" & vbCrLf
            msg = msg & "אינו תואם למספר הרשומות בקובץ הקלט" & vbCrLf
            msg = msg & "נא בדוק את הרשומות ואת הנתונים שהזנת"
            zMsg(msg, "OK", "", Color.Red, Color.Yellow, True)
        End If
        If NotFound <> "" Then
            msg = "להלן רשימת שגויים שלא נמצאו" & vbCrLf & vbCrLf
            msg = msg & NotFound
            MsgBox(msg, vbCritical + vbMsgBoxRight + vbMsgBoxRtlReading, "")
        End If
    End Sub

    ''' <summary>
    ''' Scans rows in order and returns the Col2Return value of the first row whose Col2Search cell
    ''' equals the search text. Duplicate keys therefore resolve to the earliest row. The comparison
    ''' follows Option Compare Text, so it ignores case. It returns an empty string when nothing
    ''' matches, and throws if the matched cell's Value is Nothing.
    ''' </summary>
    Private Function SearchDGV(ByVal dgv As DataGridView, ByVal Col2Search As String, ByVal Str2Search As String, ByVal Col2Return As String) As String

        Dim Found As Boolean = False
        Dim idx As String = ""
        Dim s As String = ""

        For Each equip As DataGridViewRow In dgv.Rows
            If equip.Cells(Col2Search).Value = Str2Search Then
                idx = equip.Index.ToString
                Found = True
                s = equip.Cells(Col2Return).Value.ToString
                Exit For
            End If
        Next
        SearchDGV = s

    End Function

    ''' <summary>
    ''' Shows the matching client's name for the selected input row, or an empty label when the
    ''' account is not in the client grid.
    ''' </summary>
    Private Sub dgv_Input_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_Input.SelectionChanged
        Dim accNum As String = ""
        Dim Name As String = ""

        If dgv_Input.CurrentRow Is Nothing Then Exit Sub
        accNum = dgv_Input("Account", dgv_Input.CurrentRow.Index).Value
        Name = SearchDGV(dgv_FixedClients, "AccountNum", accNum, "FullName")
        lbl_ClientName.Text = Name

    End Sub

    ''' <summary>
    ''' Saves whichever output grid matches the radio choice to the .REQ name, asking before
    ''' overwriting. Only after a successful save is the input file renamed to the same path plus
    ''' .OLD. Any failure of that rename is reported, and the saved output stays in place.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim Err As String = ""
        Dim Result As Boolean = False
        If lbl_OutputFN.Text = "" Then
            Exit Sub
        End If
        If File.Exists(lbl_OutputFN.Text) Then
            If zMsg("קובץ בשם" & vbCrLf & lbl_OutputFN.Text & vbCrLf & "כבר קיים" & vbCrLf & vbCrLf & "האם לדרוס?", "כן", "לא", Nothing, Nothing, True) = 1 Then
                ' The old file is removed before writing, so if DGV2CSV then fails, no output file
                ' remains.
                File.Delete(lbl_OutputFN.Text)
            Else
                Exit Sub
            End If
        End If

        If radio_FULL.Checked Then
            Result = DGV2CSV(dgv_Output, lbl_OutputFN.Text, Err, False)
        Else
            Result = DGV2CSV(dgv_SHORT, lbl_OutputFN.Text, Err, False)
        End If

        If Result Then
            zMsg(Err & vbCrLf & "הקובץ נשמר בהצלחה", "OK", "", Nothing, Nothing, True)
            Try
                Rename(lbl_InputFN.Text, lbl_InputFN.Text & ".OLD")
                zMsg("שם קובץ הקלט שונה בהצלחחה ל" & vbCrLf & lbl_InputFN.Text & ".OLD", "OK", "", Nothing, Nothing, True)
            Catch ex As Exception
                zMsg("שם קובץ הקלט לא שונה בשל שגיאה" & vbCrLf & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
            End Try
        Else
            zMsg(Err & vbCrLf & "הקובץ לא נשמר", "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If

        ' Reached only after a successful save, because the failure branch exits earlier.
        If Me.chk_OpenFileAfterSave.Checked Then
            System.Diagnostics.Process.Start("Notepad.exe", Chr(34) & lbl_OutputFN.Text & Chr(34))
        End If

    End Sub

    ''' <summary>
    ''' Exports the client grid as displayed, with PAN and CVV2 already decrypted, to the clients
    ''' file path plus .XLSX. picImportFromXL reads that same name, so the two form a round trip.
    ''' Any existing file is deleted first. The offer to open the file appears only when
    ''' MSAppsisInstalled reports Excel.
    ''' </summary>
    Private Sub picExport2XL_Click(sender As Object, e As EventArgs) Handles picExport2XL.Click
        Dim msg As String = ""
        Dim fn As String = ""
        Dim Result As Boolean = False


        fn = lbl_FixedClientsFileName.Text & ".XLSX"


        msg = "שים לב" & vbCrLf
        msg = msg & "יצוא נתונים יאחסן נתוני כרטיסי אשראי רגישים" & vbCrLf & vbCrLf
        msg = msg & "האם ליצא נתונים לאקסל?"

        If zMsg(msg, "כן", "לא", Nothing, Nothing, True) = 1 Then
            If File.Exists(fn) Then
                File.Delete(fn)
            End If

            Result = Export2Excel(dgv_FixedClients, fn, "לקוחות", "GarbeRio", "")

            If Result Then
                If File.Exists(fn) Then
                    If MSAppsisInstalled(MSApplications.EXCEL) Then
                        If zMsg("הקובץ יוצא ונשמר בהצלחה" & vbCrLf & fn & vbCrLf & vbCrLf & "האם ברצונך לפתוח אותו באמצעות אקסל?", "כן", "לא", Nothing, Nothing, True) = 1 Then
                            Process.Start("Excel.exe", Chr(34) & fn & Chr(34))
                        End If

                    Else
                        zMsg("הקובץ יוצא ונשמר בהצלחה" & vbCrLf & fn, "OK", "", Nothing, Nothing, True)
                    End If
                End If
            Else
                zMsg("יצוא נתונים לאקסל נכשל", "OK", "", Color.Red, Color.Yellow, True)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Replaces the grid with the workbook's first worksheet and skips sheet row 1 as a header.
    ''' Each later row is joined with commas and split again, so a cell that contains a comma
    ''' becomes two grid cells. The imported rows are neither apostrophe-stripped nor encrypted, and
    ''' they are not written to disk until a save.
    ''' </summary>
    Private Sub picImportFromXL_Click(sender As Object, e As EventArgs) Handles picImportFromXL.Click
        Dim msg As String = ""
        Dim fn As String = ""
        Dim Result As Boolean = False
        Dim colname As String = ""
        Dim inLine() As String = {""}

        fn = lbl_FixedClientsFileName.Text & ".XLSX"


        If Not File.Exists(fn) Then
            zMsg("קובץ לקוחות במבנה אקסל" & vbCrLf & fn & vbCrLf & vbCrLf & "לא נמצא", "OK", "", Color.Red, Color.Yellow, True)
            Exit Sub
        End If

        msg = "שים לב" & vbCrLf
        msg = msg & "יבוא נתונים מאקסל ידרוס את הטבלה הקיימת" & vbCrLf & vbCrLf
        msg = msg & "האם ליבא נתונים מאקסל ולדרוס את הטבלה?"

        If zMsg(msg, "כן", "לא", Nothing, Nothing, True) = 1 Then
            ' The grid is cleared before the workbook is opened. If reading then fails, for
            ' example on an empty sheet where Dimension is Nothing, the grid is left empty.
            dgv_FixedClients.Rows.Clear()
            Me.Refresh()
            msg = ""

            Dim Row As Integer = 0
            Dim Col As Integer = 0
            Dim value As String = ""
            Dim newFN As New System.IO.FileInfo(fn)
            Dim xlPkg As OfficeOpenXml.ExcelPackage
            xlPkg = New OfficeOpenXml.ExcelPackage(newFN)

            Using xlPkg

                Dim workSheet As OfficeOpenXml.ExcelWorksheet = xlPkg.Workbook.Worksheets(1)

                Dim totalColumns As Integer = workSheet.Dimension.End.Column

                Dim totalRows As Integer = workSheet.Dimension.End.Row

                For Row = 2 To totalRows Step 1
                    msg = ""
                    For Col = 1 To totalColumns Step 1
                        value = workSheet.Cells(Row, Col).Value
                        msg = msg & value & ","
                    Next
                    ' The loop's last comma is dropped: Mono refuses more values than the grid has columns.
                    inLine = msg.Substring(0, msg.Length - 1).Split(",")
                    dgv_FixedClients.Rows.Add(inLine)
                Next
            End Using
            lbl_FixedClientsNum.Text = dgv_FixedClients.Rows.Count

        End If


    End Sub

    ''' <summary>
    ''' Copies the current client's card fields into the main form's EMV transaction tab after
    ''' confirmation, then closes this form. Expiry is read as MMYY: "0327" gives month "03" and
    ''' year "2027". A one-character expiry such as "3" gives month "3" and year "20", because Mid
    ''' past the end returns an empty string.
    ''' </summary>
    Private Sub CreateTransaction4Client()
        Dim msg As String = ""
        Dim rc As Integer = 0
        Dim PAN As String = ""
        Dim Expiry As String = ""
        Dim MM As String = ""
        Dim YY As String = ""
        Dim CVV2 As String = ""
        Dim ID As String = ""
        Dim accnum As String = ""
        Dim client As String = ""
        Dim privref As String = ""

        Try
            accnum = dgv_FixedClients("AccountNum", dgv_FixedClients.CurrentRow.Index).Value
            client = dgv_FixedClients("FullName", dgv_FixedClients.CurrentRow.Index).Value
            PAN = dgv_FixedClients("PAN", dgv_FixedClients.CurrentRow.Index).Value
            Expiry = dgv_FixedClients("Expiry", dgv_FixedClients.CurrentRow.Index).Value
            CVV2 = dgv_FixedClients("CVV2", dgv_FixedClients.CurrentRow.Index).Value
            ID = dgv_FixedClients("ID", dgv_FixedClients.CurrentRow.Index).Value

            ' The private reference becomes account and name joined by " - ", for example "1001 -
            ' ABC".
            privref = accnum & " - " & client
            msg = ""
            Beep()
            If zMsg("האם לטעון נתונים למסך עסקה עבור" & vbCrLf & client & " ?", "כן", "לא", Nothing, Nothing, True) = 1 Then
                Form1.RadioEMV_Regular.Checked = True
                Form1.txtEMV_PAN.Text = PAN
                Form1.txtEMV_CVV2.Text = CVV2
                Form1.txtEMV_ID.Text = ID

                MM = Strings.Mid(Expiry, 1, 2)
                Form1.cmbEMV_ExpiryMonth.Text = MM

                YY = ("20" & (Strings.Mid(Expiry, 3, 2)))
                Form1.cmbEMV_ExpiryYear.Text = YY

                Form1.TabControl1.SelectTab("EMV")
                Form1.txtEMV_CVV2.Text = CVV2
                Form1.cmbEMV_ExpiryMonth.Text = MM
                Form1.cmbEMV_ExpiryYear.Text = YY
                Form1.txtEMV_PrivRef.Text = privref
                Form1.txtEMV_TransSum.Focus()

                Me.Close()
            End If
        Catch ex As Exception
            msg = ex.Message
            zMsg("שגיאה ביצירת עסקה מנתוני לקוח" & vbCrLf & msg, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click on a data cell first makes that cell current, which refreshes the side panel,
    ''' and then offers to build a transaction. Header clicks have index -1 and are ignored.
    ''' </summary>
    Private Sub dgv_FixedClients_MouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_FixedClients.CellMouseDown
        If dgv_FixedClients.Rows.Count = 0 Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            dgv_FixedClients.CurrentCell = dgv_FixedClients.Item(e.ColumnIndex, e.RowIndex)
            CreateTransaction4Client()
        End If
    End Sub

    ''' <summary>
    ''' Label13 is hidden only on the first tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Label13.Visible = False
        Else
            Label13.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Switching layouts discards any built output and its file name. Button14 must be pressed
    ''' again to rebuild in the new layout.
    ''' </summary>
    Private Sub radio_FULL_CheckedChanged(sender As Object, e As EventArgs) Handles radio_FULL.CheckedChanged


        dgv_Output.Rows.Clear()
        dgv_SHORT.Rows.Clear()
        lbl_OutputFN.Text = ""
        lbl_OutputRecords.Text = 0

        If radio_FULL.Checked Then
            dgv_Output.Visible = True
            dgv_SHORT.Visible = False
        Else
            dgv_Output.Visible = False
            dgv_SHORT.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus. The flag limits the show animation to the
    ''' first activation after Load.
    ''' </summary>
    Private Sub frmExternalfileGrid_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If Loaded = True Then Return
        Loaded = True

        Form_ShowHide_Animated(Me, True, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)

    End Sub

    ''' <summary>
    ''' The button text records the current direction, and each click flips both the text and the
    ''' search box's RightToLeft setting.
    ''' </summary>
    Private Sub btn_Direction_Click(sender As Object, e As EventArgs) Handles btn_Direction.Click
        If btn_Direction.Text = ">" Then
            btn_Direction.Text = "<"
            txt_Search4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Else
            btn_Direction.Text = ">"
            txt_Search4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        End If
        txt_Search4.Focus()
    End Sub

Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
    Search(0)
End Sub

''' <summary>
''' Scans from StartFrom to the last row and does not wrap around. A row matches when AccountNum,
''' eMail, Phone or ID equals the text, case-insensitively under Option Compare Text, or when
''' FullName contains it, using the ordinal, case-sensitive String.Contains. Or evaluates all five
''' tests, so a Nothing FullName throws even if another field matched.
''' </summary>
Private Sub Search(ByVal StartFrom As Integer)
    Dim x As Integer = 0
    Dim SearchFor As String = ""
    Dim rc As Integer = 0

    SearchFor = txt_Search4.Text
    If SearchFor = "" Then Exit Sub

    If dgv_FixedClients.RowCount = 0 Then
        Beep()
        Exit Sub
    End If

    If rc = dgv_FixedClients.Rows.Count Then
        Beep()
        Exit Sub
    End If

    rc = StartFrom

    For x = rc To dgv_FixedClients.RowCount - 1 ' 0 to relativity end row

        If _
                dgv_FixedClients("AccountNum", x).Value = SearchFor _
            Or dgv_FixedClients("FullName", x).Value.ToString.Contains(SearchFor) _
            Or dgv_FixedClients("eMail", x).Value = SearchFor _
            Or dgv_FixedClients("Phone", x).Value = SearchFor _
            Or dgv_FixedClients("ID", x).Value = SearchFor Then
            ' Only the matched row stays selected, with its first cell highlighted.
            dgv_FixedClients.ClearSelection()  ' --> something will be selected, make it sure to clear selection
            dgv_FixedClients.Rows(x).Selected = True
            dgv_FixedClients.Rows(x).Cells(0).Selected = True
            Exit Sub
        End If
    Next
    Beep()
    zMsg("הערך המבוקש לא נמצא", "OK", "", Color.Red, Color.Yellow, True)

End Sub

Private Sub pic_First_Click(sender As Object, e As EventArgs) Handles pic_First.Click
    If dgv_FixedClients.RowCount = 0 Then Exit Sub
    dgv_FixedClients.Rows(0).Cells(0).Selected = True
End Sub

Private Sub pic_Last_Click(sender As Object, e As EventArgs) Handles pic_Last.Click
    If dgv_FixedClients.RowCount = 0 Then Exit Sub
    dgv_FixedClients.Rows(dgv_FixedClients.RowCount - 1).Cells(0).Selected = True
End Sub

''' <summary>
''' Continues from the row after the current one, or from row 0 when there is no current row.
''' </summary>
Private Sub btn_SearchNext_Click(sender As Object, e As EventArgs) Handles btn_SearchNext.Click
    Dim StartFrom As Integer = 0

    If dgv_FixedClients.CurrentRow IsNot Nothing Then
        StartFrom = dgv_FixedClients.CurrentRow.Index + 1
    End If
    Search(StartFrom)
End Sub

''' <summary>
''' Keeps the side panel in step with the current row. During row clears or reloads CurrentRow can
''' be Nothing, and the empty Catch swallows the resulting exception.
''' </summary>
Private Sub dgv_FixedClients_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgv_FixedClients.CurrentCellChanged
    Dim idx As Integer = 0
    Try
        idx = dgv_FixedClients.CurrentRow.Index
        SetSideViewElements(idx)
    Catch ex As Exception
    End Try
End Sub
End Class
