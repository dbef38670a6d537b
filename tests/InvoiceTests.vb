''' <summary>The tax invoice/receipt (btn_InvoiceReciept -> frmAccountIT) for the last sale. The demo terminal
''' may issue invoices by the program's own rule (terminal numbers starting with "0" skip the invoice licence).</summary>
Public Class InvoiceTests

    ''' <summary>A card-not-present sale from the EMV tab; returns the transaction the invoice is for.</summary>
    Private Shared Function Sale(f As Global.GarbeRio.Form1) As String
        UI.Answer = DialogResult.OK
        ClearMessages()
        UI.Run(Sub()
                   f.TabControl1.SelectedTab = f.EMV
                   f.RadioEMV_Regular.Checked = True
                   f.txtEMV_TransSum.Text = "12.50"
                   f.txtEMV_PAN.Text = "4580458045804580"
                   ' Expiry month and year are picked by list position, so the result depends on
                   ' the order of the combos' items.
                   f.cmbEMV_ExpiryMonth.SelectedIndex = 11
                   f.cmbEMV_ExpiryYear.SelectedIndex = 2
                   f.btnEMV_OK.PerformClick()
               End Sub)
        ' The success text must appear, or the sale failed and there is no transaction for the
        ' invoice to refer to.
        Assert.Contains("הפעולה בוצעה בהצלחה", UI.LastMessages())
        ' The transaction ID is read from Form1's private AccountIT_TransID field by reflection
        ' (Program.GetField), and every database check below filters on it.
        Return CStr(Program.GetField(f, "AccountIT_TransID"))
    End Function

    Private Shared Function Open(f As Global.GarbeRio.Form1) As Global.GarbeRio.frmAccountIT
        ' OpenForm posts the click with BeginInvoke and polls Application.OpenForms until a
        ' visible frmAccountIT appears, because the form is modal and a direct click would not
        ' return.
        Dim inv As Global.GarbeRio.frmAccountIT = OpenForm(Of Global.GarbeRio.frmAccountIT)(f, Sub()
                                                                                                                f.TabControl1.SelectedTab = f.TransResults
                                                                                                                f.btn_InvoiceReciept.PerformClick()
                                                                                                            End Sub)
        ' The form is ready only once its wait panel is hidden and the item list has entries, and
        ' Issue must not run before that.
        Assert.True(UI.WaitFor(Function() Not inv.pnlWait.Visible AndAlso inv.cmb_ItemsList.Items.Count > 0, 30), "lists not loaded: " & UI.LastMessages())
        Return inv
    End Function

    ''' <summary>
    ''' Fills in one customer and one item line, then confirms. The price is fixed at 6.25, so
    ''' quantity 2 gives 12.50, the sale's total, and quantity 1 gives 6.25.
    ''' </summary>
    Private Shared Sub Issue(inv As Global.GarbeRio.frmAccountIT, customer As String, qty As String)
        ClearMessages()
        UI.Run(Sub()
                   inv.txtCustomerName.Text = customer
                   inv.txtCustomerCode.Text = "C-17"
                   inv.txtCustomerID.Text = "012345674"
                   inv.txtItemCode.Text = "S1"
                   inv.txtItemDesc.Text = "שירות"
                   inv.txtItemQTY.Text = qty
                   inv.txtItemPrice.Text = "6.25"
                   inv.chk_ConfirmINV.Checked = True
                   inv.btnOK.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Invoice_ForTheLastSaleIsCreatedMarkedAndNotIssuedTwice()
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim tid As String = Sale(f)
        Dim inv As Global.GarbeRio.frmAccountIT = Nothing
        Try
            inv = Open(f)
            ' The header fields come from the sale: the company number, the total 12.50, the PAN's
            ' last four digits 4580 and the transaction ID.
            Assert.Equal({"012345678", "12.50", "4580", tid}, UI.Run(Function() {inv.txtCompanyNumber.Text, inv.txtTotalSum.Text, inv.txtCCLast4Digits.Text, inv.txt_TransID.Text}))

            ' No customer name: nothing is sent and the confirmation is taken back.
            Issue(inv, "", "2")
            ' A refused attempt both unchecks the confirmation and disables OK, so if either is
            ' still on the test fails.
            Assert.False(UI.Run(Function() inv.chk_ConfirmINV.Checked OrElse inv.btnOK.Enabled))
            Assert.Equal(0, Sql("select * from ait_docs where TransID='" & tid & "'").Rows.Count)

            Issue(inv, "ישראל ישראלי", "2")
            Assert.Contains("החשבונית הופקה בהצלחה", UI.LastMessages())
            Assert.DoesNotContain("נכשל", UI.LastMessages())
            ' A successful issue closes the invoice form and shows the main form again.
            Assert.True(UI.WaitFor(Function() f.Visible AndAlso Not inv.Visible, 30))
            Dim doc As DataRow = Sql("select * from ait_docs where TransID='" & tid & "'").Rows(0)
            ' Items are stored as code, description, quantity, price and line total, so 2 × 6.25
            ' gives 12.5.
            Assert.Equal("S1,שירות,2,6.25,12.5", doc("Items").ToString.Trim)
            Assert.Equal({"012345678", "ישראל ישראלי", "C-17"}, {doc("CompanyCode").ToString, doc("ClientName").ToString, doc("ClientAccount").ToString})
            ' Once its invoice exists, the sale's row in notes has Invoice = 1.
            Assert.Equal(1L, CLng(Sql("select Invoice from notes where TransID='" & tid & "'").Rows(0)(0)))

            ' The lists now hold the customer and the item; the same sale cannot have a second invoice.
            inv = Open(f)
            UI.Run(Sub()
                       inv.btn_ReloadCustomers.PerformClick()
                       inv.btn_ReloadItems.PerformClick()
                       ' The customer and item saved above are expected to be the last entries of
                       ' the reloaded lists, and choosing them fills the fields checked next.
                       inv.cmb_CustomersList.SelectedIndex = inv.cmb_CustomersList.Items.Count - 1
                       inv.cmb_ItemsList.SelectedIndex = inv.cmb_ItemsList.Items.Count - 1
                   End Sub)
            Assert.Equal({"C-17", "ישראל ישראלי", "S1", "6.25"}, UI.Run(Function() {inv.txtCustomerCode.Text, inv.txtCustomerName.Text, inv.txtItemCode.Text, inv.txtItemPrice.Text}))
            Issue(inv, "ישראל ישראלי", "1")
            Assert.Contains("שגיאה בהפקת החשבונית", UI.LastMessages())
            ' The refused second attempt leaves the single document row as it was.
            Assert.Equal(1, Sql("select * from ait_docs where TransID='" & tid & "'").Rows.Count)
        Finally
            ' The form is closed only when it is still shown, because a successful issue has
            ' already closed it.
            If inv IsNot Nothing AndAlso inv.Visible Then CloseAndReturn(inv, f)
            ' Going back to the EMV tab lets the next test start from the same place.
            UI.Run(Sub() f.TabControl1.SelectedTab = f.EMV)
        End Try
    End Sub
End Class
