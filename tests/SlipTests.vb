''' <summary>The slips of the last transaction on the results tab.</summary>
Public Class SlipTests

    ''' <summary>
    ''' Runs one sale through the card form, requires OK to report success, and returns the newest
    ''' transaction row; the tests then look for that row's ApprovalCode and TransID in the slips,
    ''' the notes and the sent mail.
    ''' </summary>
    Private Function Sale(f As Global.GarbeRio.Form1) As DataRow
        CardForm.Fill(f, "55")
        Assert.Contains("הפעולה בוצעה בהצלחה", CardForm.Ok(f))
        Return CardForm.LastRow()
    End Function

    Private Sub Clear()
        ' Takes the same lock as the other users of the shared message list, so that
        ' UI.LastMessages afterwards holds only what the next action showed.
        SyncLock UI.Messages
            UI.Messages.Clear()
        End SyncLock
    End Sub

    <Fact>
    Public Sub RetrieveLastSlip_ShowsBothSlips_OrSaysThereIsNone()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        ' Builds the path of the last-transaction file: the work folder with backslashes turned
        ' into slashes, joined to the private LastTranFN name with its placeholder replaced by the
        ' terminal number and its leading backslash trimmed so that it joins the folder.
        Dim lastFn As String = Path.Combine(Global.GarbeRio.Module1.Work_Folder.Replace("\", "/"),
                                            CStr(Program.GetField(f, "LastTranFN")).Replace("xxxxxxx", Global.GarbeRio.ZG_Module.TerminalNum).TrimStart("\"c))
        Try
            Dim row As DataRow = Sale(f)
            UI.Run(Sub()
                       ' Both notes are emptied first, so the asserts cannot pass on slip text
                       ' left over from the sale.
                       f.txtMNote.Text = ""
                       f.txtCNote.Text = ""
                       f.btnRetrieveLastSlip.PerformClick()
                       Assert.Contains(row("ApprovalCode").ToString, f.txtMNote.Text)
                       Assert.Contains(row("ApprovalCode").ToString, f.txtCNote.Text)
                       Assert.Equal("איחזור שוברי עסקה אחרונה", f.lblTransResult.Text)
                   End Sub)

            ' With the last-transaction file moved aside, retrieval has nothing to read; the
            ' Finally block moves it back.
            File.Move(lastFn, lastFn & ".bak")
            Clear()
            UI.Run(Sub() f.btnRetrieveLastSlip.PerformClick())
            Assert.Contains("לא נמצא קובץ נתוני עסקה אחרונה", UI.LastMessages())
            ' A failed retrieval must leave the merchant note empty rather than keep the slips
            ' from the first retrieval.
            UI.Run(Sub() Assert.Equal("", f.txtMNote.Text))
        Finally
            ' Restores the file only when the backup exists, so a failure before the move does not
            ' throw here and hide the real failure.
            If File.Exists(lastFn & ".bak") Then File.Move(lastFn & ".bak", lastFn)
            CardForm.Reset(f)
        End Try
    End Sub

    ''' <summary>Both slips fitted to the slip width, drawn on one image and sent to the slip printer, a name no machine has (so the printer's error shows).</summary>
    <Fact>
    Public Sub PrintSlips_ImageMode_ReachesTheSlipPrinter()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            Sale(f)
            UI.Run(Sub()
                       f.chkUsePrinters.Checked = True
                       f.txtSelectedSlipPrinter.Text = "GarbeRio-NoSuchSlipPrinter"
                       f.chkBothSlipsOnSamePage.Checked = True
                       ' Appends a 61-character line: 30 x, a space, 30 y. To keep every line at
                       ' 37 characters or fewer, it must break at the space, which leaves the 30 y
                       ' together on one line.
                       f.txtMNote.Text &= vbCrLf & New String("x"c, 30) & " " & New String("y"c, 30)
                   End Sub)
            Clear()
            UI.Run(Sub() f.btnPrintSlips.PerformClick())
            ' The program shows the printer's own error: the one this system gives for that printer.
            Dim printerError As String = ""
            ' Gets the expected text by printing to the same missing printer directly and keeping
            ' the exception message.
            Try
                Using pd As New Drawing.Printing.PrintDocument
                    pd.PrinterSettings.PrinterName = "GarbeRio-NoSuchSlipPrinter"
                    pd.Print()
                End Using
            Catch ex As Exception
                printerError = ex.Message
            End Try
            Assert.Equal(printerError, UI.LastMessages())
            UI.Run(Sub()
                       Assert.Equal(New Drawing.Size(810, 750), f.PictureBox3.Image.Size)
                       Assert.All(f.txtMNote.Text.Split({vbCrLf}, StringSplitOptions.None), Sub(l) Assert.True(l.Length <= 37, l))
                       Assert.Contains(New String("y"c, 30), f.txtMNote.Text)
                   End Sub)
            ' Image mode must not leave the joined image file in the application folder.
            Assert.False(File.Exists(Path.Combine(Global.GarbeRio.ZG_Module.AppPath, "JoinNote.JPG")))
        Finally
            UI.Run(Sub()
                       f.txtSelectedSlipPrinter.Text = ""
                       f.chkUsePrinters.Checked = False
                   End Sub)
            CardForm.Reset(f)
        End Try
    End Sub

    <Fact>
    Public Sub SendSlipsMail_ChecksTheAddressAndSendsBothSlips()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            Dim row As DataRow = Sale(f)
            ' An address without an at sign must be refused before anything is sent.
            UI.Run(Sub() f.txtClientEmail.Text = "client.mail.example")
            Clear()
            UI.Run(Sub() f.btnSendSlipsMail.PerformClick())
            Assert.Contains("דואר אלקטרוני לא תקין", UI.LastMessages())

            UI.Run(Sub() f.txtClientEmail.Text = "client@mail.example")
            Clear()
            UI.Run(Sub() f.btnSendSlipsMail.PerformClick())
            Assert.Contains("השוברים נשלחו בהצלחה", UI.LastMessages())
            ' The newest sent_notes row must belong to this sale, with the typed address and a
            ' note that carries the approval code.
            Dim sent As DataRow = CardForm.Rows("select * from sent_notes order by rowid desc limit 1")(0)
            Assert.Equal(row("TransID").ToString, sent("TransactionID").ToString)
            Assert.Equal("client@mail.example", sent("ClientEmail").ToString)
            Assert.Contains(row("ApprovalCode").ToString, sent("ClientNote").ToString)
        Finally
            UI.Run(Sub() f.txtClientEmail.Text = "")
            CardForm.Reset(f)
        End Try
    End Sub
End Class
