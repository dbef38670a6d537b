Imports System.Drawing.Printing
Imports GarbeRio

''' <summary>Shared steps of the Server DB tab's tests.</summary>
Public Module ServerDbSteps
    ''' <summary>A card-not-present charge from the EMV tab, as a user makes it; returns its TransID.</summary>
    Public Function Charge(f As Form1, sum As String, pan As String) As String
        UI.Answer = DialogResult.OK
        UI.Run(Sub()
                   f.TabControl1.SelectedTab = f.EMV
                   f.txtEMV_TransSum.Text = sum
                   f.txtEMV_PAN.Text = pan
                   f.cmbEMV_ExpiryMonth.SelectedItem = "05"
                   f.cmbEMV_ExpiryYear.SelectedIndex = 3
                   f.btnEMV_OK.PerformClick()
               End Sub)
        Dim id As String = CStr(Program.GetField(f, "SlipsTransID"))
        Assert.True(UI.Run(Function() f.txtMNote.Text <> ""), "no slip: " & UI.LastMessages())
        Return id
    End Function

    ''' <summary>Selects the Server DB tab (which loads the table) with the "today" preset.</summary>
    Public Sub ShowServerDb(f As Form1)
        UI.Run(Sub()
                   f.TabControl1.SelectedTab = f.ServerDB
                   f.cmbDbMaxRecords.SelectedItem = "היום"
                   f.btnLoadTablefromDB.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Makes the grid's row of this TransID the current one; False when it is not listed.</summary>
    Public Function SelectRow(f As Form1, id As String) As Boolean
        Return UI.Run(Function()
                          For Each r As DataGridViewRow In f.DataGridView2.Rows
                              If CStr(r.Cells("TransID").Value) = id Then
                                  f.DataGridView2.CurrentCell = r.Cells("TransID")
                                  Return True
                              End If
                          Next
                          Return False
                      End Function)
    End Function

    Public Function Cell(f As Form1, col As String) As String
        Return UI.Run(Function() CStr(f.DataGridView2.CurrentRow.Cells(col).Value))
    End Function


    Public Sub Done(f As Form1)
        UI.Answer = DialogResult.OK
        UI.Run(Sub() f.TabControl1.SelectedTab = f.EMV)
    End Sub
End Module

''' <summary>The Server DB tab on transactions the program made itself.</summary>
Public Class ServerDbTests
    Const VISA As String = "4580000000000000"

    ''' <summary>The load by date (presets, the joined date picker, a reversed range), the filter form, sums.</summary>
    <Fact>
    Public Sub Load_ListsTheChargeWithDateFilterFormAndSums()
        Dim f As Form1 = Program.Main()
        Dim id As String = Charge(f, "12.50", VISA)
        Try
            ShowServerDb(f)
            Assert.True(SelectRow(f, id), "charge not listed")
            Assert.Equal(12.5, CDbl(Cell(f, "TransSUM")))

            ' Presets fill the pickers; the "from" date reloads: yesterday does not list today's charge.
            ClearMessages()
            UI.Run(Sub() f.cmbDbMaxRecords.SelectedItem = "אתמול")
            Assert.False(SelectRow(f, id))
            ' An empty table has nothing to sum.
            UI.Run(Sub() f.btnCalcSums.PerformClick())
            Assert.Contains("לא נמצאו רשומות לסיכום", UI.LastMessages())
            ClearMessages()
            UI.Run(Sub() f.cmbDbMaxRecords.SelectedItem = "היום")
            Assert.True(SelectRow(f, id))
            Assert.Equal("", UI.LastMessages())

            ' A "from" date after the "to" date is refused and both go back to today.
            UI.Run(Sub()
                       f.cmbDbMaxRecords.SelectedItem = "תאריך"
                       f.DateTimePicker1.Value = Today.AddDays(1)
                   End Sub)
            Assert.Contains("בחירת תאריכים שגויה", UI.LastMessages())
            Assert.Equal(Today, UI.Run(Function() f.DateTimePicker1.Value.Date))

            ' The filter form narrows the table to the transaction; sums count it.
            UI.Run(Sub() f.BeginInvoke(Sub() f.chkFilterDBG.Checked = True))
            Dim q As QueryForm = Nothing
            Assert.True(UI.WaitFor(Function()
                                       q = Application.OpenForms.OfType(Of QueryForm)().FirstOrDefault(Function(x) x.Visible)
                                       Return q IsNot Nothing
                                   End Function), "QueryForm did not open")
            UI.Run(Sub()
                       q.txtTransID.Text = id
                       q.btnOK.PerformClick()
                   End Sub)
            Assert.True(UI.WaitFor(Function() f.lblRecCounter.Text = "1" AndAlso f.Enabled AndAlso Not q.Visible, 10), "filter: " & UI.Run(Function() f.lblRecCounter.Text))
            ClearMessages()
            UI.Run(Sub() f.btnCalcSums.PerformClick())
            Assert.Contains("חיוב: 1 עסקאות - 12.50", UI.LastMessages())
            UI.Run(Sub() f.chkFilterDBG.Checked = False)
        Finally
            Done(f)
        End Try
    End Sub

    ''' <summary>The table to Excel (EPPlus, read back) and to the printer.</summary>
    <Fact>
    Public Sub PrintAndExport_TheTable()
        Dim f As Form1 = Program.Main()
        Dim id As String = Charge(f, "33.00", VISA)
        Dim xl As String = Path.Combine(Module1.Work_Folder, "GarbeRio_" & ZG_Module.TerminalNum & ".XLSX")
        Try
            ShowServerDb(f)
            Assert.True(SelectRow(f, id))
            If File.Exists(xl) Then File.Delete(xl)
            ' Answering no to the count question writes nothing.
            UI.Answer = DialogResult.Cancel
            UI.Run(Sub() f.btnExportServerTable2XL.PerformClick())
            Assert.False(File.Exists(xl))
            UI.Answer = DialogResult.OK
            ClearMessages()
            UI.Run(Sub() f.btnExportServerTable2XL.PerformClick())
            Assert.Contains("הקובץ יוצא ונשמר בהצלחה", UI.LastMessages())
            Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(xl))
                Dim ws As OfficeOpenXml.ExcelWorksheet = p.Workbook.Worksheets("GarbeRio")
                Dim cells As List(Of String) = ws.Cells(ws.Dimension.Address).Select(Function(c) CStr(c.Text)).ToList()
                Assert.Contains("מזהה עסקה", cells)
                Assert.Contains(id, cells)
                Assert.Equal(UI.Run(Function() f.DataGridView2.Rows.Count) + 1, ws.Dimension.End.Row)
            End Using

            ' Printing is enabled by the settings' printer option; a printer that is not there is reported.
            UI.Run(Sub() f.chkUsePrinters.Checked = True)
            ClearMessages()
            UI.Run(Sub()
                       f.txtSelectedReportPrinter.Text = "NoSuchPrinter"
                       f.btnPrintServerTable.PerformClick()
                   End Sub)
            Assert.Contains("תקלה בהדפסת הדוח", UI.LastMessages())
            ' A page as the printer draws it: every cell's whole text fits its column, fonts shrunk with the columns.
            UI.Run(Sub()
                       Dim p As Object = Activator.CreateInstance(GetType(PrintDGV), True)
                       Program.SetField(p, "m_dgv", f.DataGridView2)
                       Using bmp As New Drawing.Bitmap(1100, 850), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                           p.GetType().GetMethod("PrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p,
                               {Nothing, New PrintPageEventArgs(g, New Drawing.Rectangle(50, 50, 1000, 750), New Drawing.Rectangle(0, 0, 1100, 850), Nothing)})
                           Dim widths As List(Of Single) = Program.GetField(p, "m_Widths")
                           Dim cols As List(Of DataGridViewColumn) = f.DataGridView2.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
                           Using fnt As New Drawing.Font("Arial", CSng(Program.GetField(p, "m_FontSize")))
                               For i As Integer = 0 To cols.Count - 1
                                   For Each r As DataGridViewRow In f.DataGridView2.Rows
                                       Dim t As String = "" & Convert.ToString(r.Cells(cols(i).Index).FormattedValue)
                                       Assert.True(g.MeasureString(t, fnt).Width <= widths(i), cols(i).HeaderText & ": " & t)
                                   Next
                               Next
                           End Using
                       End Using
                   End Sub)
            If PrinterSettings.InstalledPrinters.Count > 0 Then
                ClearMessages()
                UI.Run(Sub()
                           f.txtSelectedReportPrinter.Text = PrinterSettings.InstalledPrinters(0)
                           f.btnPrintServerTable.PerformClick()
                       End Sub)
                Assert.Equal("", UI.LastMessages())
            End If
        Finally
            UI.Run(Sub()
                       f.txtSelectedReportPrinter.Text = ""
                       f.chkUsePrinters.Checked = False
                   End Sub)
            Done(f)
        End Try
    End Sub

    ''' <summary>A row's slip, and its cancel (no, yes, then again on the cancelled row).</summary>
    <Fact>
    Public Sub RetrieveSlipAndCancel_ARow()
        Dim f As Form1 = Program.Main()
        Dim id As String = Charge(f, "21.00", VISA)
        Try
            ShowServerDb(f)
            Assert.True(SelectRow(f, id))
            Dim approval As String = Cell(f, "ApprovalCode")
            UI.Run(Sub()
                       f.txtMNote.Text = ""
                       f.btnRetrieveSlip.PerformClick()
                   End Sub)
            Assert.Equal("TransResults", UI.Run(Function() f.TabControl1.SelectedTab.Name))
            Assert.Contains(approval, UI.Run(Function() f.txtMNote.Text))

            ShowServerDb(f)
            Assert.True(SelectRow(f, id))
            UI.Answer = DialogResult.Cancel
            UI.Run(Sub() f.btnCancelTransaction.PerformClick())
            Assert.Equal("מאושרת", Cell(f, "Status"))
            UI.Answer = DialogResult.OK
            ClearMessages()
            UI.Run(Sub() f.btnCancelTransaction.PerformClick())
            Assert.Contains("העסקה המבוקשת סומנה כמבוטלת", UI.LastMessages())
            Assert.True(SelectRow(f, id))
            Assert.Equal("מבוטלת", Cell(f, "Status"))
            Assert.False(UI.Run(Function() f.btnCancelTransaction.Enabled OrElse f.btnRetrieveSlip.Enabled))
            ' The cancel code itself refuses a cancelled row.
            ClearMessages()
            Program.CallPrivate(f, "btnCancelTransaction_Click", Nothing, EventArgs.Empty)
            Assert.Contains("לא ניתן לבטל עסקה מבוטלת", UI.LastMessages())
        Finally
            Done(f)
        End Try
    End Sub

    ''' <summary>Terminal transmit (settles the row; listed by the reference as typed into its box) and the last dump.</summary>
    <Fact>
    Public Sub Transmit_SettlesAndLastDumpIsRetrieved()
        Dim f As Form1 = Program.Main()
        Dim id As String = Charge(f, "7.00", VISA)
        Dim dump As String = Path.Combine(Module1.Work_Folder, ZG_Module.TerminalNum, "Dump.txt")
        Try
            ' The demo terminal transmits only in debug mode (AppPath\Debug.DBG): enabled here as that mode does.
            Assert.False(UI.Run(Function() f.btnSelfTransmit.Enabled))
            ClearMessages()
            UI.Run(Sub()
                       f.TabControl1.SelectedTab = f.Service
                       f.btnSelfTransmit.Enabled = True
                       f.chkEmvOpenDump.Checked = False ' Notepad.exe: Windows only
                       f.chkEmvPrintDump.Checked = False
                       f.btnSelfTransmit.PerformClick()
                   End Sub)
            Assert.Contains("פעולת שידור הועברה בהצלחה לשרת", UI.LastMessages())
            Assert.DoesNotContain("נכשלה", UI.LastMessages())
            Dim report As String = File.ReadAllText(dump)
            Dim ref As String = report.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).First(Function(l) l.StartsWith("אסמכתא ")).Substring(7).Trim

            ' The approval (settlement) reference lists the transaction.
            UI.Run(Sub()
                       f.TabControl1.SelectedTab = f.ServerDB
                       f.cmbDbMaxRecords.SelectedItem = "אסמכתא"
                       f.txtAsmachta2Query.Text = Left(ref, f.txtAsmachta2Query.MaxLength) ' as much as the user can type
                       f.btnLoadTablefromDB.PerformClick()
                   End Sub)
            Assert.True(SelectRow(f, id))
            Assert.False(UI.Run(Function() f.btnCancelTransaction.Enabled))

            ' Retrieve last dump writes it into Work_Folder itself for a terminal that is not virtual.
            dump = Path.Combine(Module1.Work_Folder, "Dump.txt")
            File.Delete(dump)
            Try
                UI.Run(Sub()
                           f.TabControl1.SelectedTab = f.Service
                           f.btnRetrieveLastDUMP.PerformClick()
                       End Sub)
            Catch ex As Exception When TypeOf ex.GetBaseException() Is FileNotFoundException ' Notepad.exe: Windows only
            End Try
            Assert.Contains("אסמכתא " & ref, File.ReadAllText(dump))

            ' The server takes a transmit whose results never come: the user may stop waiting.
            StandInExec("delete from transmits")
            StandInExec("create trigger NoReport before insert on transmits begin select raise(ignore); end")
            ClearMessages()
            UI.Run(Sub() f.BeginInvoke(Sub() f.btnSelfTransmit.PerformClick()))
            Assert.True(UI.WaitFor(Function() UI.LastMessages().Contains("פעולת שידור הועברה בהצלחה לשרת")), UI.LastMessages())
            UI.Answer = DialogResult.Cancel
            Assert.True(UI.WaitFor(Function() UI.LastMessages().Contains("תוצאות השידור לא התקבלו עדיין") AndAlso f.Enabled, 60), UI.LastMessages())
        Finally
            UI.Answer = DialogResult.OK
            StandInExec("drop trigger if exists NoReport")
            UI.Run(Sub()
                       f.btnSelfTransmit.Enabled = False
                       f.chkEmvOpenDump.Checked = True
                   End Sub)
            ShowServerDb(f)
            Done(f)
        End Try
    End Sub
End Class
