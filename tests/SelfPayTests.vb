''' <summary>The SelfPay module (FormSelfPay) - login, vouchers, batch from .xlsx, the paid voucher's note.</summary>
Public Class SelfPayTests

    ''' <summary>
    ''' Opens FormSelfPay through the module button. OpenForm posts the click and waits for the
    ''' modal form to become visible.
    ''' </summary>
    Private Shared Function Open(f As Global.GarbeRio.Form1) As Global.GarbeRio.FormSelfPay
        UI.Answer = DialogResult.OK
        Return OpenForm(Of Global.GarbeRio.FormSelfPay)(f, Sub() Service(f).btnSelfPayModule.PerformClick())
    End Function

    ''' <summary>
    ''' Returns the voucher grid row whose TransID cell matches id, or Nothing when the loaded list
    ''' does not contain it.
    ''' </summary>
    Private Shared Function RowOf(sp As Global.GarbeRio.FormSelfPay, id As String) As DataGridViewRow
        Return UI.Run(Function() sp.dgvSelfPay.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells("TransID").Value.ToString = id))
    End Function

    <Fact>
    Public Sub SelfPay_LoginCreatePayManageAndShowNote()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim url As String = Global.GarbeRio.Module1.gWS.Url
        Dim sp As Global.GarbeRio.FormSelfPay = Open(f)
        Try
            ' Login with the main window's terminal, on the program's own (QA) address.
            Assert.Equal(url, Global.GarbeRio.Module1.gWS.Url)
            Assert.False(UI.Run(Function() sp.txtTerminalNum.Enabled))
            ' A merchant name and enabled tabs show that the login succeeded.
            Assert.True(UI.Run(Function() sp.lblMerchantName.Text <> "" AndAlso sp.TabControl1.Enabled))

            ' ClickToMsgBox returns the text of the box the click raised. The reference SP-1 is
            ' what the database lookup below uses to find the voucher.
            Dim msg As String = ClickToMsgBox(sp, Sub()
                                                      sp.txtTransSum.Text = "80"
                                                      sp.txtCustomerEmail.Text = "dana@shop.example"
                                                      sp.txtCustomerName.Text = "דנה"
                                                      sp.txtPrmX.Text = "SP-1"
                                                      sp.btnOK.PerformClick()
                                                  End Sub)
            Assert.Equal("הפעולה בוצעה בהצלחה", msg)
            Dim id As String = Sql("select TransID from selfpay where TransRef='SP-1'").Rows(0)(0).ToString

            ' Manage vouchers: the tab fetches all; an unpaid voucher has no note to show.
            UI.Run(Sub() sp.TabControl1.SelectedIndex = 2)
            ' The manage tab (index 2) lists all vouchers, so the new one is found, and its
            ' PaymentDate is empty because it is still unpaid.
            Dim row As DataGridViewRow = RowOf(sp, id)
            Assert.NotNull(row)
            Assert.Equal("", UI.Run(Function() row.Cells("PaymentDate").Value.ToString))
            ClearMessages()
            ' Both note options are turned off and only this row is selected, so the note request
            ' concerns this voucher alone.
            UI.Run(Sub()
                       sp.chkShowMnote.Checked = False
                       sp.chkShowCnote.Checked = False
                       sp.dgvSelfPay.ClearSelection()
                       row.Selected = True
                       sp.btnShowTransNote.PerformClick()
                   End Sub)
            Assert.Contains("שובר זה טרם שולם", UI.LastMessages())

            ' The customer pays the voucher; the paid list then holds it, and its note is written.
            Dim pay As String = New Uri(New Uri(url), "/SelfPay?TransID=" & id & "&PAN=4580458045804580&Expiry=" & Today.AddYears(2).ToString("yyMM")).ToString
            Using wc As New Net.WebClient
                ' A reply that begins with 0 and a space counts as an accepted payment.
                Assert.StartsWith("0 ", wc.DownloadString(pay))
            End Using
            UI.Run(Sub()
                       sp.cmbOpCodes.SelectedIndex = 0
                       sp.btnSelfPayDGV.PerformClick()
                   End Sub)
            row = RowOf(sp, id)
            ' The refreshed list must hold exactly this voucher, and its payment date must now be
            ' filled.
            Assert.Equal(1, UI.Run(Function() sp.dgvSelfPay.RowCount))
            Assert.NotEqual("", UI.Run(Function() row.Cells("PaymentDate").Value.ToString))
            ' Any old note file is deleted first, so the read below proves that this click wrote
            ' it.
            If File.Exists(WorkFile("mNote.txt")) Then File.Delete(WorkFile("mNote.txt"))
            UI.Run(Sub()
                       sp.dgvSelfPay.ClearSelection()
                       row.Selected = True
                       sp.btnShowTransNote.PerformClick()
                   End Sub)
            ' The note shows the sum of 80 with two decimals.
            Assert.Contains("80.00", File.ReadAllText(WorkFile("mNote.txt")))
        Finally
            CloseAndReturn(sp, f)
        End Try
    End Sub

    <Fact>
    Public Sub SelfPay_VoucherWithBadEmailIsRefusedByTheGateway()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim sp As Global.GarbeRio.FormSelfPay = Open(f)
        Try
            Dim msg As String = ClickToMsgBox(sp, Sub()
                                                      sp.txtTransSum.Text = "10"
                                                      sp.txtCustomerEmail.Text = "no-at-sign"
                                                      sp.txtPrmX.Text = "SP-BAD"
                                                      sp.btnOK.PerformClick()
                                                  End Sub)
            ' The gateway's refusal reaches the user as a failure message, and no voucher row is
            ' stored.
            Assert.StartsWith("הפעולה נכשלה: ", msg)
            Assert.Equal(0, Sql("select * from selfpay where TransRef='SP-BAD'").Rows.Count)
            Assert.Equal("no-at-sign", UI.Run(Function() sp.txtCustomerEmail.Text)) ' kept for correcting
        Finally
            CloseAndReturn(sp, f)
        End Try
    End Sub

    ''' <summary>Writes a voucher sheet (header row, then one line per voucher) as the batch reads it.</summary>
    Private Shared Sub WriteSheet(fn As String, ParamArray lines As Object()())
        ' The file is removed first because EPPlus opens an existing file, and adding a second
        ' SelfPay sheet to it would throw.
        If File.Exists(fn) Then File.Delete(fn)
        Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(fn))
            Dim ws As OfficeOpenXml.ExcelWorksheet = p.Workbook.Worksheets.Add("SelfPay")
            ' These are the columns in the order the batch loader reads them. Row 1 holds these
            ' headers and the vouchers start at row 2.
            Dim head As String() = {"TransSum", "NumOfPayments", "PaymentsType", "Currency", "PrivRef", "ClientName", "ClientEmail", "PaymentDaysLimit", "MerchantMessage"}
            For c As Integer = 0 To head.Length - 1
                ws.Cells(1, c + 1).Value = head(c)
            Next
            For r As Integer = 0 To lines.Length - 1
                For c As Integer = 0 To lines(r).Length - 1
                    ' EPPlus cells are 1-based, and a Nothing value leaves the cell empty.
                    ws.Cells(r + 2, c + 1).Value = lines(r)(c)
                Next
            Next
            p.Save()
        End Using
    End Sub

    <Fact>
    Public Sub SelfPay_BatchFromXlsxCreatesVouchersAndLog()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim dir As String = Global.GarbeRio.Module1.Work_Folder.Replace("\", "/")
        Dim xl As String = dir & "/Batch.xlsx"
        Dim logFN As String = dir & "/Batch.Log.CSV"
        ' The log is deleted so that the lines read later come from this batch only.
        If File.Exists(logFN) Then File.Delete(logFN)
        Dim sp As Global.GarbeRio.FormSelfPay = Open(f)
        Try
            UI.Run(Sub() sp.TabControl1.SelectedIndex = 1)
            ' A sheet with an empty cell is refused and cannot be sent.
            WriteSheet(xl, New Object() {30, 1, 1, 376, "B-0", "אבי", Nothing, 3, "תודה"})
            ClearMessages()
            ' The private loader is called directly, skipping the file dialog, and the label is
            ' set below as that dialog would set it.
            Program.CallPrivate(sp, "Load_Multi_SelfPay_Lines", xl)
            Assert.Contains("שגיאה בטעינת קובץ נתונים", UI.LastMessages())
            Assert.False(UI.Run(Function() sp.chk_FileOK.Enabled))

            WriteSheet(xl, New Object() {30, 1, 1, 376, "B-1", "אבי", "avi@shop.example", 3, "תודה"},
                           New Object() {45, 3, 2, 376, "B-2", "רון", "ron-at-shop", 3, "תודה"})
            UI.Run(Sub() sp.lbl_InputFileName.Text = xl) ' what the file dialog leaves
            Program.CallPrivate(sp, "Load_Multi_SelfPay_Lines", xl)
            ' Two data lines give a counter of 2. The collected messages are shown if the check
            ' fails.
            Assert.True("2" = UI.Run(Function() sp.lbl_RecordsCounter.Text), UI.LastMessages())
            ClearMessages()
            Try
                UI.Run(Sub()
                           sp.chk_FileOK.Checked = True
                           sp.btn_ProcessFile.PerformClick()
                       End Sub)
            Catch ex As Exception When TypeOf ex.GetBaseException() Is ComponentModel.Win32Exception
                ' The log is opened with Excel.exe, which this machine has not.
            End Try
            Assert.Equal(2, UI.Messages.Count) ' the two confirmations
            Dim log As String() = File.ReadAllLines(logFN)
            Assert.Equal("שורה,שם הלקוח,מייל הלקוח,סכום הפעולה,מזהה עסקה", log(0))
            Dim id As String = Sql("select TransID from selfpay where TransRef='B-1'").Rows(0)(0).ToString
            ' Each log line holds the row number, name, email, sum, voucher ID and result text.
            Assert.Equal("1,אבי,avi@shop.example,30," & id & ",הפעולה בוצעה בהצלחה", log(1))
            Assert.StartsWith("2,רון,ron-at-shop,45,,הפעולה נכשלה", log(2)) ' no voucher ID for a refused line
            ' The refused second line creates no voucher.
            Assert.Equal(0, Sql("select * from selfpay where TransRef='B-2'").Rows.Count)
        Finally
            ' Closing in Finally keeps a failed assert from leaving the module open for the tests
            ' that follow.
            CloseAndReturn(sp, f)
        End Try
    End Sub
End Class
