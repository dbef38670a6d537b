' Stand-in for the payment gateway's SelfPay vouchers (pay-by-link): OpCode 0 creates a voucher
' (kept in `selfpay`; the link the customer would get is recorded in sent_notes), 1 lists one voucher,
' 2 paid, 3 open, 4 all, 5 deletes open, 6 deletes paid, 7 deletes all, 8 deletes one.
' Lists come back in ErrorDescription as CSV with a header line (FormSelfPay ManageVouchers).
' A voucher is paid through Server's GET /SelfPay?TransID=..&PAN=..&Expiry=YYMM (a card-not-present
' charge decided by Gateway.Decide under the voucher's TransID; its slips then show in the form).
Imports System.Globalization

Partial Public Class Service

    Public Function SelfPay(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByRef TransactionID As String, ByVal TransSum As Double, ByVal CustomerEmail As String, ByVal CustomerName As String, ByVal MerchantMsg As String, ByVal TransactionRef As String, ByVal TransactionCurrency As Integer, ByVal TransactionTashlumim As Integer, ByVal CreditType As Integer, ByVal PaymentDaysLimit As Integer, ByRef ErrorDescription As String, ByVal ReturnURL As String, ByVal OpCode As Integer) As Integer
        Dim term As DataRow = Db.Terminal(TerminalNum, TerminalPassword)
        If term Is Nothing Then
            ErrorDescription = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        Dim t As String = TerminalNum.Trim
        Dim id As String = If(TransactionID, "").Trim
        Select Case OpCode
            Case 0
                TransactionID = ""
                If TransSum = 0 OrElse Not If(CustomerEmail, "").Contains("@") Then Return Bad(ErrorDescription, Db.E_BADPARAM)
                If Gateway.CurrencyName(TransactionCurrency) = "" Then Return Bad(ErrorDescription, Db.E_BADCURRENCY)
                If TransactionTashlumim < 0 OrElse TransactionTashlumim > 36 OrElse CreditType < 1 OrElse CreditType > 3 Then Return Bad(ErrorDescription, Db.E_BADPAYMENTS)
                id = Gateway.NewTransID()
                Db.Insert("selfpay", "TransID", id, "TerminalNum", t, "MerchantName", term("TerminalNAME").ToString, "Date", Db.NowText(),
                          "TransSum", Math.Round(TransSum, 2), "CustomerEmail", CustomerEmail.Trim, "CustomerName", If(CustomerName, ""),
                          "MerchantMsg", If(MerchantMsg, ""), "TransRef", If(TransactionRef, ""), "TransCurrency", TransactionCurrency.ToString,
                          "TransTashlumim", Math.Max(1, TransactionTashlumim), "CreditType", (CreditType - 1).ToString, "DueDays", Math.Max(0, PaymentDaysLimit),
                          "PaymentDate", Nothing, "ReturnURL", If(ReturnURL, ""))
                Db.Insert("sent_notes", "SentAt", Db.NowText(), "TerminalNum", t, "TransactionID", id,
                          "MerchantNote", If(MerchantMsg, "") & vbLf & "/SelfPay?TransID=" & id, "ClientNote", "", "ClientEmail", CustomerEmail.Trim)
                TransactionID = id
                ErrorDescription = ""
                Return 0
            Case 1 To 4
                Dim where As String = {"", " and TransID=?", " and PaymentDate is not null", " and PaymentDate is null", ""}(OpCode)
                Dim rows As DataTable = If(OpCode = 1, Db.Query("select * from selfpay where TerminalNum=?" & where & " order by Date", t, id),
                                                        Db.Query("select * from selfpay where TerminalNum=?" & where & " order by Date", t))
                ErrorDescription = VoucherCsv(rows)
                Return 0
            Case 5 To 8
                Dim where As String = {" and PaymentDate is null", " and PaymentDate is not null", "", " and TransID=?"}(OpCode - 5)
                If OpCode = 8 Then
                    Db.Exec("delete from selfpay where TerminalNum=?" & where, t, id)
                Else
                    Db.Exec("delete from selfpay where TerminalNum=?" & where, t)
                End If
                ErrorDescription = ""
                Return 0
        End Select
        Return Bad(ErrorDescription, Db.E_BADPARAM)
    End Function

    Private Function Bad(ByRef desc As String, ByVal code As Integer) As Integer
        desc = Db.ErrText(code)
        Return code
    End Function

    Private Function VoucherCsv(ByVal rows As DataTable) As String
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim cols As String() = {"TransID", "Date", "TransSum", "CustomerEmail", "CustomerName", "TransRef", "TransCurrency", "TransTashlumim",
                                "CreditType", "DueDays", "PaymentDate", "TerminalNum", "MerchantName"}
        Dim sb As New Text.StringBuilder(String.Join(",", cols) & vbLf)
        For Each r As DataRow In rows.Rows
            Dim vals As New List(Of String)
            For Each c As String In cols
                Dim v As Object = r(c)
                Dim s As String
                If v Is DBNull.Value Then
                    s = ""
                ElseIf TypeOf v Is DateTime Then
                    s = CDate(v).ToString("MM/dd/yyyy HH:mm:ss", inv)
                ElseIf TypeOf v Is Double Then
                    s = CDbl(v).ToString("0.00", inv)
                Else
                    s = v.ToString
                End If
                vals.Add(s.Replace(",", " ").Replace(vbLf, " "))
            Next
            sb.Append(String.Join(",", vals) & vbLf)
        Next
        Return sb.ToString()
    End Function

    ' The customer's payment of a voucher (GET /SelfPay): decided like a card-not-present charge.
    Public Shared Function PayVoucher(ByVal transID As String, ByVal pan As String, ByVal expiry As String) As String
        Dim v As DataTable = Db.Query("select s.*, t.Password from selfpay s join terminals t on t.TerminalNum=s.TerminalNum where s.TransID=?", If(transID, "").Trim)
        If v.Rows.Count = 0 Then Return Db.ErrText(Db.E_NOTFOUND)
        Dim r0 As DataRow = v.Rows(0)
        If r0("PaymentDate") IsNot DBNull.Value Then Return Db.ErrText(Db.E_DUPLICATE)
        Dim sum As Double = CDbl(r0("TransSum"))
        Dim n As Integer = CInt(r0("TransTashlumim"))
        ' CreditType 0 = one payment, 1 = installments, 2 = credit (TransTashlumim payments).
        Dim ct As Integer = {1, 8, 6}(Math.Max(0, Math.Min(2, CInt(Val(r0("CreditType").ToString)))))
        If ct = 1 Then n = 0
        Dim q As New TxRequest With {.TerminalNum = r0("TerminalNum").ToString, .Password = r0("Password").ToString, .TransID = r0("TransID").ToString,
            .PAN = pan, .Expiry = expiry, .Sum = Math.Abs(sum), .TransType = If(sum < 0, "53", "01"), .Currency = CInt(Val(r0("TransCurrency").ToString)),
            .CreditTerms = If(n > 1, ct, 1), .Payments = If(n > 1, n, 0), .EntryMode = "50", .TransRef = r0("TransRef").ToString, .TransCode = "SelfPay"}
        Dim r As TxResult = Gateway.Decide(q)
        If r.Approved Then Db.Exec("update selfpay set PaymentDate=? where TransID=?", Db.NowText(), q.TransID)
        Return r.Code & " " & r.Desc
    End Function

End Class
