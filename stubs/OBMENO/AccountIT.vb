' Stand-in for the payment gateway's invoicing service (AccountIT_*): its licence check refuses every
' terminal (the program lets a demo terminal issue anyway); documents are kept in `ait_docs`, the number
' returned is the new document number (>= 1), errors are <= 0. Customer and item lists are built
' from the documents issued so far ("code|name|ID|email" and "code|description|price", LF lines).
Partial Public Class Service

    Public Function AccountIT_ChkLicense(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByRef HasLicense As Integer, ByRef ErrDesc As String) As Integer
        ' A licence stand-in: the invoicing licence is refused for every terminal.
        HasLicense = 0
        ErrDesc = ""
        Return 0
    End Function

    Public Function AccountIT_ChkInvoiceIssued(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByRef Issued As Integer, ByRef ErrDesc As String) As Integer
        If Db.Terminal(TerminalNum, TerminalPassword) Is Nothing Then
            ErrDesc = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        Issued = If(InvoiceIssued(TransID), 1, 0)
        ErrDesc = ""
        Return 0
    End Function

    Public Function AccountIT_UpdInvoiceIssued(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByRef ErrDesc As String) As Integer
        If Db.Terminal(TerminalNum, TerminalPassword) Is Nothing Then
            ErrDesc = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        If Db.Exec("update notes set Invoice=1 where TransID=?", If(TransID, "").Trim) = 0 Then
            ErrDesc = Db.ErrText(Db.E_NOTFOUND)
            Return Db.E_NOTFOUND
        End If
        ErrDesc = ""
        Return 0
    End Function

    Public Function AccountIT_CreateDocument(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransactionID As String, ByVal CompanyCode As String, ByVal EmailClient As Integer, ByVal ManageTax As Integer, ByVal ClientAccount As String, ByVal ClientEmail As String, ByVal ClientName As String, ByVal VatNum As String, ByVal DocType As Integer, ByVal Items4Invoice As String, ByVal Currency As String, ByVal DocTotal As Double, ByVal PAN As String, ByVal DocRemark As String, ByVal NotifyOwner As Integer, ByRef ErrDesc As String) As Integer
        If Db.Terminal(TerminalNum, TerminalPassword) Is Nothing Then
            ErrDesc = Db.ErrText(Db.E_LOGIN)
            Return -1
        End If
        Dim tid As String = If(TransactionID, "").Trim
        If tid = "" OrElse DocTotal <= 0 OrElse If(Items4Invoice, "").Trim = "" OrElse If(CompanyCode, "").Trim = "" Then
            ErrDesc = Db.ErrText(Db.E_BADPARAM)
            Return -2
        End If
        If InvoiceIssued(tid) Then
            ErrDesc = "לעסקה זו כבר הופקה חשבונית"
            Return -3
        End If
        Dim n As Long = Db.Insert("ait_docs", "TerminalNum", TerminalNum.Trim, "TransID", tid, "CompanyCode", CompanyCode.Trim, "DocType", DocType,
            "ClientAccount", If(ClientAccount, ""), "ClientName", If(ClientName, ""), "ClientEmail", If(ClientEmail, ""), "VatNum", If(VatNum, ""),
            "Items", Items4Invoice, "Currency", If(Currency, ""), "DocTotal", DocTotal, "PAN", If(PAN, ""), "DocRemark", If(DocRemark, ""), "Created", Db.NowText())
        If EmailClient = 1 AndAlso If(ClientEmail, "").Trim <> "" Then
            Db.Insert("sent_notes", "SentAt", Db.NowText(), "TerminalNum", TerminalNum.Trim, "TransactionID", tid,
                      "MerchantNote", "חשבונית " & n & vbLf & Items4Invoice, "ClientNote", "", "ClientEmail", ClientEmail.Trim)
        End If
        ErrDesc = ""
        Return CInt(n)
    End Function

    Public Function AccountIT_GetCustomersList(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByRef CustomersList As String, ByRef ErrDesc As String) As Integer
        If Db.Terminal(TerminalNum, TerminalPassword) Is Nothing Then
            ErrDesc = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        Dim t As DataTable = Db.Query("select ClientAccount, max(ClientName) as N, max(VatNum) as V, max(ClientEmail) as E from ait_docs " &
                                      "where CompanyCode=? and ClientAccount<>'' group by ClientAccount order by ClientAccount", If(CompanyCode, "").Trim)
        CustomersList = String.Join("", t.Rows.Cast(Of DataRow)().Select(Function(r) r("ClientAccount").ToString & "|" & r("N").ToString & "|" & r("V").ToString & "|" & r("E").ToString & vbLf))
        ErrDesc = ""
        Return 0
    End Function

    Public Function AccountIT_GetItemsList(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByRef ItemsList As String, ByRef ErrDesc As String) As Integer
        If Db.Terminal(TerminalNum, TerminalPassword) Is Nothing Then
            ErrDesc = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        ' Item lines are "code,description,quantity,price,total" (frmAccountIT DoAccountIT_Inv).
        Dim items As New SortedDictionary(Of String, String)
        For Each r As DataRow In Db.Query("select Items from ait_docs where CompanyCode=? order by DocNum", If(CompanyCode, "").Trim).Rows
            For Each line As String In r("Items").ToString.Replace(vbCr, "").Split(CChar(vbLf))
                Dim f As String() = line.Split(","c)
                If f.Length >= 4 AndAlso f(0).Trim <> "" Then items(f(0).Trim) = f(0).Trim & "|" & f(1).Trim & "|" & f(3).Trim
            Next
        Next
        ItemsList = String.Join("", items.Values.Select(Function(x) x & vbLf))
        ErrDesc = ""
        Return 0
    End Function

    Private Function InvoiceIssued(ByVal transID As String) As Boolean
        Dim t As String = If(transID, "").Trim
        Return CInt(Db.Scalar("select count(*) from ait_docs where TransID=?", t)) > 0 OrElse
               CInt(Db.Scalar("select count(*) from notes where TransID=? and Invoice=1", t)) > 0
    End Function

End Class
