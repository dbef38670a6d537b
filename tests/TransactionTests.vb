''' <summary>Fills the EMV tab as a user does and reads what the gateway stand-in stored.</summary>
Public Module CardForm
    ''' <summary>
    ''' Default card number for Fill. The card-name check at the end of Cancel_Addendum_CardName
    ''' expects a name for this full number and an empty name for its first ten digits.
    ''' </summary>
    Public Const Visa As String = "4580000000000000"

    ''' <summary>A keyed card-not-present sale: sum, card, expiry two years ahead.</summary>
    Public Sub Fill(f As Global.GarbeRio.Form1, sum As String, Optional pan As String = Visa)
        ' All control changes run inside one UI.Run, because the form's controls belong to the UI
        ' thread that UI.Start creates. Invoke returns only after the whole lambda, and any
        ' handlers it triggers, have finished.
        UI.Run(Sub()
                   f.TabControl1.SelectTab("EMV")
                   ' Choosing the regular radio button and showing its panel puts the form on
                   ' keyed entry rather than the pin pad path. ChkCNP_Telephone then makes the
                   ' stored TransCode the telephone text unless another entry mode overrides it.
                   f.RadioEMV_Regular.Checked = True
                   f.PanelEMV_Regular.Visible = True
                   f.ChkCNP_Telephone.Checked = True
                   f.txtEMV_TransSum.Text = sum
                   f.txtEMV_PAN.Text = pan
                   ' Both combos are set by position, so these indexes depend on the order in
                   ' which the form fills its lists.
                   f.cmbEMV_ExpiryMonth.SelectedIndex = 4
                   f.cmbEMV_ExpiryYear.SelectedIndex = 2
               End Sub)
    End Sub

    ''' <summary>Presses the OK button; returns the texts of the boxes the program showed.</summary>
    Public Function Ok(f As Global.GarbeRio.Form1) As String
        ' Clears under the same lock that AnswerMessages takes on the UI timer, so the returned
        ' text holds only boxes shown for this click.
        SyncLock UI.Messages
            UI.Messages.Clear()
        End SyncLock
        ' The click runs synchronously on the UI thread. Modal zMsg boxes it raises are closed by
        ' UI's timer, which sets DialogResult to UI.Answer, so the handler can continue and Invoke
        ' can return.
        UI.Run(Sub() f.btnEMV_OK.PerformClick())
        ' Boxes are joined with " | ", so Assert.Contains on the result matches text from any box
        ' shown during the click.
        Return UI.LastMessages()
    End Function

    ''' <summary>The cancel button, back on the EMV tab: fields cleared for the next test.</summary>
    Public Sub Reset(f As Global.GarbeRio.Form1)
        ' Any box raised while cancelling is answered OK. Nothing in these tests sets Cancel, but
        ' this keeps the reset from depending on an earlier value.
        UI.Answer = DialogResult.OK
        UI.Run(Sub()
                   ' The EMV tab is selected first because tests leave other tabs selected, such
                   ' as Service, or TransResults after a charge.
                   f.TabControl1.SelectTab("EMV")
                   f.btnEMV_Cancel.PerformClick()
               End Sub)
    End Sub

    Public Function LastRow() As DataRow
        ' Descending LineNum with limit 1 gives the newest row. On an empty table the (0) index
        ' throws, so call this only after a sale was recorded.
        Return Rows("select * from transactions order by LineNum desc limit 1")(0)
    End Function

    Public Function Rows(sql As String) As DataRowCollection
        Dim ds As DataSet = Nothing
        Dim n As Long = 0
        Dim err As String = ""
        ' The SQL is wrapped in braces before it goes to the gateway. ds is read afterwards; n and
        ' err are not inspected here.
        Global.GarbeRio.Module1.gWS._ZG_ODQ("", "", "{" & sql & "}", ds, n, err)
        Return ds.Tables("Table").Rows
    End Function

    Public Function TerminalFolder() As String
        ' Backslashes become forward slashes before the terminal number is appended. The same
        ' normalisation is used when the charge test builds paths in the work folder.
        Return Path.Combine(Global.GarbeRio.Module1.Work_Folder.Replace("\", "/"), Global.GarbeRio.ZG_Module.TerminalNum)
    End Function
End Module

''' <summary>Card transactions from the EMV tab, keyed and through the pin pad.</summary>
Public Class TransactionTests

    <Fact>
    Public Sub Cnp_Charge_ShowsSlipsOnResultsTabAndWritesFiles()
        ' Each test gets the form from Program.Main and resets it in Finally, so the next test
        ' starts with empty fields.
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            Fill(f, "100")
            Dim msg As String = Ok(f)
            Assert.Contains("הפעולה בוצעה בהצלחה", msg)
            Dim row As DataRow = LastRow()
            Assert.Equal("טלפוני", row("TransCode").ToString)
            Assert.Equal(100.0, CDbl(row("TransSUM")))
            UI.Run(Sub()
                       ' Assertions that read controls run inside UI.Run. Control.Invoke rethrows
                       ' a failed assertion on the test thread.
                       Assert.Equal("TransResults", f.TabControl1.SelectedTab.Name)
                       Assert.Contains(row("ApprovalCode").ToString, f.txtMNote.Text)
                       Assert.Contains(row("ApprovalCode").ToString, f.txtCNote.Text)
                   End Sub)
            Dim wf As String = Global.GarbeRio.Module1.Work_Folder.Replace("\", "/")
            Assert.Contains(row("ApprovalCode").ToString, File.ReadAllText(Path.Combine(wf, "mNote.txt")))
            ' LastTranFN holds a path with an "xxxxxxx" placeholder, which is replaced by the
            ' terminal number. The leading backslash is stripped because Path.Combine would
            ' otherwise treat the second part as rooted and drop the work folder.
            Dim lastFn As String = CStr(Program.GetField(f, "LastTranFN")).Replace("xxxxxxx", Global.GarbeRio.ZG_Module.TerminalNum).TrimStart("\"c)
            ' The file may start with a byte order mark (U+FEFF) and end with a newline. Trimming
            ' these, and spaces, lets it compare equal to TransID.
            Assert.Equal(row("TransID").ToString, File.ReadAllText(Path.Combine(wf, lastFn)).Trim(ChrW(&HFEFF), " "c, ControlChars.Cr, ControlChars.Lf))
        Finally
            Reset(f)
        End Try
    End Sub

    ''' <summary>Credit type, payments, currency, cash back and signature entry reach the gateway as the form names them.</summary>
    <Fact>
    Public Sub Cnp_FormChoices_ReachTheGateway()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            ' The option is changed before Reset, the same order used for refunds and pin pad
            ' attach, so the EMV tab starts from cleared fields with the option on.
            UI.Run(Sub() f.chkCurrency.Checked = True)
            Reset(f)
            Fill(f, "300")
            UI.Run(Sub()
                       f.cmbCreditType.SelectedItem = "תשלומים"
                       f.txtEMV_Tashlumim.Text = "3"
                       f.cmbCurrency.SelectedIndex = 1
                       ' Fill also checked Telephone, yet the stored TransCode must be the
                       ' signature text, so the signature choice wins.
                       f.ChkCNP_Signature.Checked = True
                   End Sub)
            Assert.Contains("הפעולה בוצעה בהצלחה", Ok(f))
            Dim row As DataRow = LastRow()
            Assert.Equal("תשלומים", row("CreditType").ToString)
            Assert.Equal(3, CInt(row("NumOfPayments")))
            Assert.Equal("$", row("CurrencyType").ToString)
            Assert.Equal("חתימה בלבד", row("TransCode").ToString)

            ' No Reset happens between the two sales. Fill overwrites only sum, card and expiry;
            ' other fields stay as the first sale left them.
            Fill(f, "80")
            UI.Run(Sub()
                       ' FindString picks the first item starting with "06". If none matched it
                       ' would return -1 and clear the selection. A cash back of 20 on a sum of 80
                       ' is accepted and stored as CASHBACK.
                       f.cmbTranType.SelectedIndex = f.cmbTranType.FindString("06")
                       f.txtCashBack.Text = "20"
                   End Sub)
            Assert.Contains("הפעולה בוצעה בהצלחה", Ok(f))
            Assert.Equal("CASHBACK", LastRow()("TransType").ToString)
        Finally
            UI.Run(Sub() f.chkCurrency.Checked = False)
            Reset(f)
        End Try
    End Sub

    ''' <summary>An empty sum and a cash back above the sum stop before the gateway; a bad check digit comes back 39.</summary>
    <Fact>
    Public Sub Cnp_Mistakes_AreCaught()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            ' The row count is compared again after all three mistakes, proving none of them wrote
            ' a transaction.
            Dim before As Integer = Rows("select LineNum from transactions").Count
            Fill(f, "")
            Ok(f)
            UI.Run(Sub() Assert.Equal("סכום עסקה", f.lblEMV_ErrorMSG.Text))
            ' A cash back of 20 on a sum of 10 exceeds the sum and is rejected with a label
            ' message, without a box.
            Fill(f, "10")
            UI.Run(Sub()
                       f.cmbTranType.SelectedIndex = f.cmbTranType.FindString("06")
                       f.txtCashBack.Text = "20"
                   End Sub)
            Ok(f)
            UI.Run(Sub() Assert.Equal("סכום להחזר לא תקין", f.lblEMV_ErrorMSG.Text))
            ' The reset clears the cash back type, so the next attempt is a plain sale that
            ' differs only in the card's last digit.
            Reset(f)
            Fill(f, "10", "4580000000000001")
            Dim msg As String = Ok(f)
            Assert.Contains("הפעולה נכשלה", msg)
            Assert.Contains("39", msg)
            Assert.Equal(before, Rows("select LineNum from transactions").Count)
        Finally
            Reset(f)
        End Try
    End Sub

    ''' <summary>Refund after its confirmation; a forced sale needs an approval code; a referral asks for one and keeps the sale.</summary>
    <Fact>
    Public Sub Refund_Forced_Referral()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            ' The refund option is enabled form-wide first, then per sale through chkEMV_Zikuy.
            ' The refund confirmation box is answered OK, so both it and the success box appear in
            ' msg.
            UI.Run(Sub() f.chkZikuy.Checked = True)
            Reset(f)
            Fill(f, "40")
            UI.Run(Sub() f.chkEMV_Zikuy.Checked = True)
            Dim msg As String = Ok(f)
            Assert.Contains("הנך עומד לבצע עסקת זיכוי", msg)
            Assert.Contains("הפעולה בוצעה בהצלחה", msg)
            Assert.Equal("זיכוי", LastRow()("TransType").ToString)

            Fill(f, "40")
            ' Type "03" is tried without an approval code and must fail.
            UI.Run(Sub() f.cmbTranType.SelectedIndex = f.cmbTranType.FindString("03"))
            Assert.Contains("הפעולה נכשלה", Ok(f))

            ' With a sum of 6000 the first Ok yields the call-the-company box. The form keeps the
            ' sum and enables the approval code box, and the second Ok succeeds with the typed
            ' code stored.
            Fill(f, "6000")
            msg = Ok(f)
            Assert.Contains("חברת האשראי דורשת להתקשר", msg)
            UI.Run(Sub()
                       Assert.True(f.txtEMV_ApprovalCode.Enabled)
                       Assert.Equal("6000", f.txtEMV_TransSum.Text)
                       f.txtEMV_ApprovalCode.Text = "1234567"
                   End Sub)
            Assert.Contains("הפעולה בוצעה בהצלחה", Ok(f))
            Dim row As DataRow = LastRow()
            Assert.Equal("1234567", row("ApprovalCode").ToString)
            Assert.Equal(6000.0, CDbl(row("TransSUM")))
        Finally
            UI.Run(Sub() f.chkZikuy.Checked = False)
            Reset(f)
        End Try
    End Sub

    ''' <summary>Writes the pin pad's data file as a technician does, attaches it (the tunnel's stand-in starts) and resets the form.</summary>
    Private Sub AttachPinPad(f As Global.GarbeRio.Form1, type As String, port As String)
        ' PinPad.ini is written with a relative path, so it lands in the current directory.
        ' PinPad_UnknownType_FailsAndKeepsTheWorkingFolder checks that this directory equals
        ' CurrentWorkingPath.
        File.WriteAllText("PinPad.ini", "[EMV_Pinpad]" & vbCrLf & "EMV_PinPad_ComPort = """ & port & """" & vbCrLf &
                          "EMV_PinPad_Type = """ & type & """" & vbCrLf & "EMV_PinPad_Manufacturer = """ & type & """" & vbCrLf &
                          "EMV_PinPad_Signature = ""VX 805 Terminal""" & vbCrLf)
        UI.Run(Sub() f.chkPinPadAttached.Checked = True)
        Reset(f)
    End Sub

    Private Sub DetachPinPad(f As Global.GarbeRio.Form1)
        ' The current directory is restored before the relative delete, so the same PinPad.ini is
        ' removed even if a step moved it.
        Directory.SetCurrentDirectory(Global.GarbeRio.AshEMV_Module.CurrentWorkingPath)
        File.Delete("PinPad.ini")
        ' SimCard.txt is removed so the next pin pad test starts with no card, which makes a sale
        ' fail with 10.
        File.Delete(Path.Combine(TerminalFolder(), "SimCard.txt"))
        UI.Run(Sub() f.chkPinPadAttached.Checked = False)
        Reset(f)
    End Sub

    Private Function StunnelPid() As String
        ' The pid file's presence is the signal that the tunnel is running; its absence means it
        ' has stopped.
        Return Path.Combine(Global.GarbeRio.ZG_Module.AppPath, "stunnel", "stunnel.pid")
    End Function

    ''' <summary>Attaching starts the tunnel; the pin pad's sale is read from its card and recorded on the gateway.</summary>
    <Fact>
    Public Sub PinPad_Charge_IsRecordedOnTheGateway()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            AttachPinPad(f, "Verifone", "COM3")
            ' WaitFor polls the condition on the UI thread every 200 ms for up to 20 seconds.
            Assert.True(UI.WaitFor(Function() File.Exists(StunnelPid()), 20), "the tunnel did not start")
            UI.Run(Sub() Assert.True(f.RadioEMV_PinPad.Checked))

            UI.Run(Sub() f.txtEMV_TransSum.Text = "250")
            Dim msg As String = Ok(f)
            Assert.Contains("הפעולה נכשלה", msg)
            Assert.Contains("10", msg)

            ' EXPIRY is the year two digits ahead followed by month 11. Now.Year Mod 100 gives the
            ' two-digit year, and adding 2 moves it two years on.
            File.WriteAllText(Path.Combine(TerminalFolder(), "SimCard.txt"), "PAN=5326100000000004" & vbLf & "EXPIRY=" & (Now.Year Mod 100 + 2).ToString & "11" & vbLf)
            UI.Run(Sub() f.txtEMV_TransSum.Text = "250")
            Assert.Contains("הפעולה בוצעה בהצלחה", Ok(f))
            Dim row As DataRow = LastRow()
            Assert.Equal("שבב", row("TransCode").ToString)
            ' The stored CardNum keeps only the last four digits, while the merchant note shows
            ' the first six.
            Assert.Equal("0004", row("CardNum").ToString)
            UI.Run(Sub() Assert.Contains("532610", f.txtMNote.Text))
        Finally
            DetachPinPad(f)
        End Try
        ' Sits after Finally, so it checks that DetachPinPad stopped the tunnel.
        Assert.True(UI.WaitFor(Function() Not File.Exists(StunnelPid()), 10), "the tunnel did not stop")
    End Sub

    ''' <summary>A pad type the program does not know fails the sale (701) and leaves the working folder as it was.</summary>
    <Fact>
    Public Sub PinPad_UnknownType_FailsAndKeepsTheWorkingFolder()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            AttachPinPad(f, "Ingenico", "COM3")
            ' The current directory is checked both before and after the failing sale.
            Assert.Equal(Global.GarbeRio.AshEMV_Module.CurrentWorkingPath, Directory.GetCurrentDirectory())
            UI.Run(Sub() f.txtEMV_TransSum.Text = "30")
            Assert.Contains("הפעולה נכשלה", Ok(f))
            Assert.Equal(Global.GarbeRio.AshEMV_Module.CurrentWorkingPath, Directory.GetCurrentDirectory())
            UI.Run(Sub() Assert.StartsWith("Ingenico", f.lblPinPadID.Text))
        Finally
            DetachPinPad(f)
        End Try
    End Sub

    ''' <summary>Local parameter update, forced init, a port the pad does not answer on, delete PinPad.ini and locate.</summary>
    <Fact>
    Public Sub PinPad_Transmit_Init_Delete_Locate()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            AttachPinPad(f, "Verifone", "COM3")
            Dim cfg As String = Path.Combine(TerminalFolder(), "config.txt")
            Dim before As String = File.ReadAllText(cfg)
            UI.Run(Sub()
                       f.TabControl1.SelectTab("Service")
                       f.btnEMV_LocalTransmit.PerformClick()
                   End Sub)
            Assert.NotEqual(before, File.ReadAllText(cfg))
            Assert.True(File.Exists(Path.Combine(Global.GarbeRio.ZG_Module.AppPath, "LocalTransmit.dat")))

            Dim initInfo As String = Path.Combine(Global.GarbeRio.ZG_Module.AppPath, "PinPad_InitInfo.DAT")
            ' The file is deleted first, so its existence afterwards proves this init wrote it. On
            ' failure the assertion message shows the boxes that appeared.
            File.Delete(initInfo)
            UI.Run(Sub() f.btnInitPP.PerformClick())
            Assert.True(File.Exists(initInfo), UI.LastMessages())
            Assert.Contains("Signature=VX 805 Terminal (COM3)", File.ReadAllText(initInfo))

            ' Reattaching on LPT1, a port the pad doesn't answer on, must make init fail and set
            ' the label to "NO PinPad".
            AttachPinPad(f, "Verifone", "LPT1")
            UI.Run(Sub()
                       f.TabControl1.SelectTab("Service")
                       f.btnInitPP.PerformClick()
                   End Sub)
            Assert.Contains("איתחול מסופון PinPad נכשל", UI.LastMessages())
            UI.Run(Sub() Assert.Equal("NO PinPad", f.lblPinPadID.Text))

            ' Messages are cleared so both asserted texts come from the delete handler alone.
            SyncLock UI.Messages
                UI.Messages.Clear()
            End SyncLock
            Program.CallPrivate(f, "btn_DeletePinPadINI_Click", Nothing, EventArgs.Empty)
            Assert.False(File.Exists("PinPad.ini"))
            Assert.Contains("קובץ נתוני מסופון נמחק בהצלחה", UI.LastMessages())
            Assert.Contains("מסופון לא אותר", UI.LastMessages())
        Finally
            DetachPinPad(f)
        End Try
    End Sub

    ''' <summary>Cancel clears the form; the addendum remark is taken on OK and kept on Cancel; the card's name by its number.</summary>
    <Fact>
    Public Sub Cancel_Addendum_CardName()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Try
            Fill(f, "12")
            ' The generic Run returns the label's text, which lets the test check that Reset
            ' assigns a new transaction ID.
            Dim id As String = UI.Run(Function() f.lblTransID.Text)
            Reset(f)
            UI.Run(Sub()
                       Assert.Equal("", f.txtEMV_TransSum.Text)
                       Assert.Equal("", f.txtEMV_PAN.Text)
                       Assert.NotEqual(id, f.lblTransID.Text)
                   End Sub)

            For Each answer As String In {"btnOK", "btnCancel"}
                Dim done As Boolean = False
                ' BeginInvoke posts the handler, so UI.Run returns while the modal remark dialog
                ' blocks the UI thread's handler. The done flag is set only after the dialog
                ' closes.
                UI.Run(Sub() f.BeginInvoke(Sub()
                                               Program.CallPrivate(f, "btn_Addendum_Click", Nothing, EventArgs.Empty)
                                               done = True
                                           End Sub))
                ' Form_PrivateRemark is not a plain Form, so AnswerMessages ignores it and the
                ' test must close it itself.
                Assert.True(UI.WaitFor(Function() Application.OpenForms.OfType(Of Global.GarbeRio.Form_PrivateRemark).Any(Function(x) x.Visible), 10))
                UI.Run(Sub()
                           Dim r As Global.GarbeRio.Form_PrivateRemark = Application.OpenForms.OfType(Of Global.GarbeRio.Form_PrivateRemark).First
                           ' The text is padded with spaces. The label check after each pass
                           ' expects the trimmed btnOK text both times: OK stores it and Cancel
                           ' leaves it.
                           r.txt_PrivateRemark.Text = " הזמנה " & answer & " "
                           ' Controls.Find with True searches nested containers for the button by
                           ' name.
                           CType(r.Controls.Find(answer, True)(0), Button).PerformClick()
                       End Sub)
                Assert.True(UI.WaitFor(Function() done, 10))
                UI.Run(Sub() Assert.Equal("הזמנה btnOK", f.lbl_PrivateRemark.Text))
            Next

            UI.Run(Sub()
                       f.txtEMV_PAN.Text = Visa
                       Program.CallPrivate(f, "Get_CardName_by_PAN")
                       Assert.Equal("ויזה", f.lbl_CardName.Text)
                       f.txtEMV_PAN.Text = "4580000000"
                       Program.CallPrivate(f, "Get_CardName_by_PAN")
                       Assert.Equal("", f.lbl_CardName.Text)
                   End Sub)
        Finally
            Reset(f)
        End Try
    End Sub
End Class
