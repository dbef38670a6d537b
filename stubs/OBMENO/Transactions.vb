' Stand-in for the payment gateway's transaction web methods (card-not-present, CC, pin-pad upload,
' cancel, J5 release, slips, transaction IDs, error texts, terminal transmit). Decisions: Gateway.vb.
Imports System.Globalization
Imports System.Text

Partial Public Class Service

    Public Function OBMENO_AshEMV_CNP_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal PrmJ As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal CVV2 As String, ByVal ID As String, ByRef ApprovalCode As String, ByVal PosNum As Integer, ByVal CashBackSum As Double, ByVal EntryMode As String, ByVal Currency As Integer, ByVal CreditTerms As Integer, ByVal TransType As String, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Addendum1 As String, ByVal Addendum2 As String, ByVal Addendum1Settl As String, ByVal Addendum2Settl As String, ByVal Addendum3Settl As String, ByVal Addendum4Settl As String, ByVal Addendum5Settl As String, ByRef TruncPAN As String, ByRef AshStatus As String, ByRef AshStatusDesc As String, ByRef IntOTxml As String, ByRef MerchantNote As String, ByRef ClientNote As String, ByRef ErrorDesc As String) As Integer
        Dim q As New TxRequest With {.TerminalNum = If(TerminalNUM, ""), .Password = Password, .TransID = TransactionID, .PrmJ = PrmJ,
            .PAN = PAN, .Expiry = Expiry, .Sum = TransSum, .CVV2 = CVV2, .ID = ID, .ApprovalCode = ApprovalCode, .PosNum = PosNum,
            .CashBack = CashBackSum, .EntryMode = EntryMode, .Currency = Currency, .CreditTerms = CreditTerms, .TransType = TransType,
            .Payments = Payments, .Payment1 = Payment1, .PaymentN = PaymentN, .TransRef = Addendum1Settl}
        ' ErrorDesc comes in as "7,<UID>" for the capture of a J5 hold (frmManageJ5, Form1.7).
        Dim inp As String = If(ErrorDesc, "").Trim
        If inp.StartsWith("7,") Then q.CaptureUID = inp.Substring(2).Trim
        Dim r As TxResult = Gateway.Decide(q)
        If r.TransID <> "" Then TransactionID = r.TransID
        ApprovalCode = r.ApprovalCode
        TruncPAN = r.Last4
        AshStatus = r.Code.ToString
        AshStatusDesc = r.Desc
        IntOTxml = r.Xml
        MerchantNote = r.MerchantNote
        ClientNote = r.ClientNote
        ErrorDesc = If(r.Approved, "", r.Desc)
        Return r.Code
    End Function

    ' The older interface: Answer is the 138-character answer line (status in its first 3 characters,
    ' approval code at 71). CardExpiry is MMYY, or the expiry comes from track 2 in CardNum.
    Public Function OBMENO_CC_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByRef Answer As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
        If Db.Terminal(TerminalNUM, Password) Is Nothing Then
            Answer = Db.E_LOGIN.ToString("000") & New String("X"c, 135)
            Return Db.E_LOGIN
        End If
        Dim exp As String = If(CardExpiry, "").Trim
        If exp.Length = 4 Then exp = exp.Substring(2, 2) & exp.Substring(0, 2)
        Dim cur As Integer = 376
        Select Case If(ISO_Currency, "").Trim.ToUpper
            Case "USD" : cur = 840
            Case "EUR" : cur = 978
            Case "GBP" : cur = 826
        End Select
        Dim tt As String = "01"
        If TransSum < 0 Then tt = "53"
        Dim q As New TxRequest With {.TerminalNum = TerminalNUM, .Password = Password, .TransID = TransactionID, .PrmJ = J_Prm,
            .PAN = CardNum, .Expiry = exp, .Sum = Math.Abs(TransSum), .CVV2 = CVV2, .ID = ID, .ApprovalCode = ApprovalCode,
            .EntryMode = If(If(CardNum, "").Contains("="), "00", "50"), .Currency = cur, .CreditTerms = If(CreditType = 0, 1, CreditType),
            .TransType = tt, .Payments = NumOfFixedPayments, .Payment1 = FirstPayment, .PaymentN = FixedPayment, .TransRef = TransRef}
        If q.CreditTerms = 8 AndAlso NumOfFixedPayments > 0 Then q.Payments = NumOfFixedPayments + 1
        Dim r As TxResult = Gateway.Decide(q)
        If r.TransID <> "" Then TransactionID = r.TransID
        Answer = Gateway.OldIntOT(r.Xml)
        MerchantNote = r.MerchantNote
        ClientNote = r.ClientNote
        Return 0
    End Function

    ' Records a transaction made on the local pin pad: its answer XML and the slips it printed.
    Public Function OBMENO_AshEMV_UpdateTran4LocalTransaction(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal xmlIntOT As String) As Integer
        Dim term As DataRow = Db.Terminal(TerminalNUM, Password)
        If term Is Nothing Then Return Db.E_LOGIN
        Dim x As String = If(xmlIntOT, "")
        Dim st As String = Gateway.XmlValue(x, "ashStatus")
        If x = "" OrElse (st <> "0" AndAlso st <> "777") OrElse If(TransID, "").Trim = "" Then Return Db.E_BADPARAM
        If CInt(Db.Scalar("select count(*) from transactions where TransID=?", TransID.Trim)) > 0 Then Return Db.E_DUPLICATE
        Dim realTerm As String = term("OBMENO_Terminal").ToString.Trim
        If realTerm = "" Then realTerm = TerminalNUM.Trim
        Dim v As Func(Of String, String) = Function(t) Gateway.XmlValue(x, t)
        Dim pan As String = v("Pan")
        Dim ci As CardInfo = Gateway.GetCardInfo(pan.Replace("*", "0"))
        Dim tt As Integer = CInt(Val(v("TranType")))
        If tt = 0 Then tt = 1
        Dim ct As Integer = CInt(Val(v("CreditTerms")))
        If ct = 0 Then ct = 1
        Dim nPay As Integer = CInt(Val(v("NoPayments")))
        If nPay > 0 AndAlso ct = 8 Then nPay += 1
        Dim exp As String = v("ExpirationDate")
        Dim approval As String = v("AuthManpikNo")
        If approval = "" Then approval = Gateway.NewApprovalCode()
        Dim uid As String = v("UID")
        If uid = "" Then uid = Gateway.NewUID()
        Dim cardName As String = v("CardName")
        If cardName = "" Then cardName = ci.CardName
        Dim cur As Integer = CInt(Val(v("Currency")))
        If cur = 0 Then cur = 376
        Dim j As Integer = CInt(Val(v("ParameterJ")))
        If j = 0 Then j = 4
        Dim slip As String = v("FileNo") & v("TermNo") & v("TermSeq")
        Db.Insert("transactions",
            "TerminalNum", realTerm, "vTerminalNum", TerminalNUM.Trim, "TransID", TransID.Trim, "TransDate", Db.NowText(),
            "CardNum", If(pan.Length >= 4, pan.Substring(pan.Length - 4), pan), "CardExpiry", If(exp.Length = 4, exp.Substring(2, 2) & exp.Substring(0, 2), exp),
            "Brand", ci.Brand, "CardName", cardName, "TransSUM", Val(v("Amount")) / 100, "CurrencyType", Gateway.CurrencyName(cur),
            "NumOfPayments", nPay, "FirstPayment", Val(v("FirstPayment")) / 100, "FixedPayment", Val(v("NotFirstPayment")) / 100,
            "CreditType", Gateway.CreditTypeName(ct), "TransType", Gateway.TransTypeName(tt), "TransCode", "שבב",
            "ApprovalCode", approval, "SlipNum", slip, "TouristCard", "0", "TransRef", v("Addendum1Settl"), "SettlementRef", "0",
            "Acquirer", ci.Issuer, "Issuer", ci.Issuer, "ExtraInfo", uid, "Status", If(j = 5, Gateway.ST_HOLD, Gateway.ST_APPROVED),
            "XML", x, "J_Prm", j, "IDresponse", "", "CVVresponse", "", "TransPoints", 0, "ClubCode", "", "CallReason", "", "ApprovalSource", "מנפיק")
        Db.Exec("insert or replace into notes (TransID, TerminalNum, MerchantNote, ClientNote, Acked, Invoice) values (?, ?, ?, ?, 0, 0)",
                TransID.Trim, realTerm, If(MerchantNote, ""), If(ClientNote, ""))
        Return 0
    End Function

    ' Marks the transaction with this UID cancelled, when it is not cancelled or settled yet and its sum matches.
    Public Function OBMENO_AshEMV_Cancel_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal UID As String, ByVal CreditTerms As Integer, ByVal TransType As Integer, ByVal TransSum As Double, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Currency As String, ByRef ErrorDesc As String) As Integer
        Dim code As Integer = CancelByUID(TerminalNUM, Password, UID, TransSum, Gateway.ST_CANCELLED)
        ErrorDesc = If(code = 0, "", Db.ErrText(code))
        Return code
    End Function

    ' Releases a J5 hold (marks it released); the answer XML carries the hold's UID.
    Public Function OBMENO_AshEMV_ReleaseJ5(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal OriginalUID As String, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal ID As String, ByVal ApprovalCode As String, ByVal EntryMode As String, ByVal CreditTerms As Integer, ByVal TransType As String, ByRef AshStatus As String, ByRef AshStatusDesc As String, ByRef IntOTxml As String, ByRef ErrorDesc As String) As Integer
        Dim code As Integer = CancelByUID(TerminalNUM, Password, OriginalUID, TransSum, Gateway.ST_HOLD_RELEASED)
        If If(TransactionID, "") = "" Then TransactionID = Gateway.NewTransID()
        AshStatus = code.ToString
        AshStatusDesc = Db.ErrText(code)
        IntOTxml = Gateway.StatusXml(code, AshStatusDesc, "", "", If(OriginalUID, ""))
        ErrorDesc = If(code = 0, "", AshStatusDesc)
        Return code
    End Function

    Private Function CancelByUID(ByVal tNum As String, ByVal pwd As String, ByVal uid As String, ByVal sum As Double, ByVal newStatus As String) As Integer
        Dim term As DataRow = Db.Terminal(tNum, pwd)
        If term Is Nothing Then Return Db.E_LOGIN
        If If(uid, "").Trim = "" Then Return Db.E_BADPARAM
        Dim t As DataTable = Db.Query("select * from transactions where (TerminalNum=? or vTerminalNum=?) and ExtraInfo=?", tNum.Trim, tNum.Trim, uid.Trim)
        If t.Rows.Count = 0 Then Return Db.E_NOTFOUND
        Dim row As DataRow = t.Rows(0)
        Dim st As String = row("Status").ToString
        If newStatus = Gateway.ST_HOLD_RELEASED Then
            If CInt(row("J_Prm")) <> 5 Then Return Db.E_NOTFOUND
            If st <> Gateway.ST_HOLD Then Return Db.E_CANCELLED
        Else
            If st = Gateway.ST_CANCELLED OrElse st = Gateway.ST_HOLD_RELEASED Then Return Db.E_CANCELLED
            If row("SettlementRef").ToString <> "0" Then Return Db.E_SETTLED
            If row("TransCode").ToString = "הוראות קבע" Then Return Db.E_SETTLED
        End If
        If sum <> 0 AndAlso Math.Abs(Math.Abs(sum) - CDbl(row("TransSUM"))) > 0.005 Then Return Db.E_BADSUM
        Db.Exec("update transactions set Status=? where LineNum=?", newStatus, row("LineNum"))
        Return 0
    End Function

    Public Function OBMENO_GetTransactionNotes(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
        Dim term As DataRow = Db.Terminal(TerminalNum, Password)
        If term Is Nothing Then Return Db.E_LOGIN
        Dim t As DataTable = Db.Query("select n.MerchantNote, n.ClientNote from notes n join transactions x on x.TransID=n.TransID " &
                                      "where n.TransID=? and (x.TerminalNum=? or x.vTerminalNum=? or x.TerminalNum=?)",
                                      If(TransactionID, "").Trim, TerminalNum.Trim, TerminalNum.Trim, term("OBMENO_Terminal").ToString)
        If t.Rows.Count = 0 Then Return Db.E_NOTFOUND
        MerchantNote = t.Rows(0)("MerchantNote").ToString
        ClientNote = t.Rows(0)("ClientNote").ToString
        Return 0
    End Function

    Public Function OBMENO_GetTransactionID(ByVal TerminalNum As String, ByVal Password As String, ByRef TransactionID As String) As Integer
        If Db.Terminal(TerminalNum, Password) Is Nothing Then Return Db.E_LOGIN
        TransactionID = Gateway.NewTransID()
        Return 0
    End Function

    Public Function OBMENO_PutTransactionAcknowledge(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
        If Db.Terminal(TerminalNum, Password) Is Nothing Then Return Db.E_LOGIN
        ' A transaction's slips, or a multi-transaction file's answers (Form1.7).
        Dim n As Integer = Db.Exec("update notes set Acked=1 where TransID=?", If(TransactionID, "").Trim)
        n += Db.Exec("update files set Acked=1 where TransID=? and TerminalNum=?", If(TransactionID, "").Trim, TerminalNum.Trim)
        If n = 0 Then Return Db.E_NOTFOUND
        Return 0
    End Function

    Public Function OBMENO_GetErrorDescription(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByRef ErrorDesc As String) As Integer
        Return ErrorDescription(CInt(Val(If(ErrorCode, "").Trim)), ErrorDesc)
    End Function

    Public Function OBMENO_AshEMV_GetErrorDescription(ByVal TerminalNUM As String, ByVal Password As String, ByVal ErrorCode As Integer, ByRef ErrorDescription As String) As Integer
        Return Me.ErrorDescription(ErrorCode, ErrorDescription)
    End Function

    ' 0 with the text of a known code (sign ignored), 1 with a "code unknown" text otherwise.
    Private Function ErrorDescription(ByVal code As Integer, ByRef desc As String) As Integer
        desc = Db.ErrText(Math.Abs(code))
        If desc <> "" Then Return 0
        desc = "קוד שגיאה לא מוכר " & code.ToString
        Return 1
    End Function

    Public Function OBMENO_EMV_GetCardNameByPAN(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal PAN As String, ByRef CardName As String) As Integer
        Dim p As String = Gateway.Digits(PAN)
        If p.Length < 1 Then
            CardName = ""
            Return Db.E_BADCARD
        End If
        CardName = Gateway.GetCardInfo(p).CardName
        Return 0
    End Function

    ' Keeps what it is sent in sent_notes (no e-mail leaves this machine).
    Public Function OBMENO_SendNotes(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String) As Integer
        Db.Insert("sent_notes", "SentAt", Db.NowText(), "TerminalNum", If(TerminalNum, ""), "TransactionID", If(TransactionID, ""),
                  "MerchantNote", If(MerchantNote, ""), "ClientNote", If(ClientNote, ""), "ClientEmail", If(ClientEmail, ""))
        Return 0
    End Function

    ' End of day: every unsettled transaction of the terminal gets a new settlement reference; the
    ' report (totals by card and type) is kept for OBMENO_AshEMV_GetLastTransmitResults.
    Public Function OBMENO_AshEMV_TerminalTransmit(ByVal TerminalNUM As String, ByVal Password As String, ByRef ErrorDesc As String) As Integer
        Dim term As DataRow = Db.Terminal(TerminalNUM, Password)
        If term Is Nothing Then
            ErrorDesc = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        Dim realTerm As String = term("OBMENO_Terminal").ToString.Trim
        If realTerm = "" Then realTerm = TerminalNUM.Trim
        Dim n As Integer = CInt(Db.Scalar("select count(*) from transmits")) + 1
        Dim ref As String = DateTime.Now.ToString("yyMM") & n.ToString("0000")
        Dim rows As DataTable = Db.Query("select * from transactions where TerminalNum=? and SettlementRef='0' and Status=? order by LineNum",
                                         realTerm, Gateway.ST_APPROVED)
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim sb As New StringBuilder()
        sb.Append("דוח שידור מסוף " & realTerm & vbLf)
        sb.Append("תאריך " & DateTime.Now.ToString("dd/MM/yyyy HH:mm", inv) & vbLf)
        sb.Append("אסמכתא " & ref & vbLf)
        sb.Append(New String("-"c, 37) & vbLf)
        Dim debit As Double = 0, credit As Double = 0, nd As Integer = 0, nc As Integer = 0
        For Each g In rows.Rows.Cast(Of DataRow)().GroupBy(Function(x) x("CardName").ToString & " / " & x("CurrencyType").ToString)
            Dim gd As Double = g.Where(Function(x) x("TransType").ToString <> "זיכוי").Sum(Function(x) CDbl(x("TransSUM")))
            Dim gc As Double = g.Where(Function(x) x("TransType").ToString = "זיכוי").Sum(Function(x) CDbl(x("TransSUM")))
            sb.Append(g.Key & ": " & g.Count() & " עסקאות, חיוב " & gd.ToString("0.00", inv) & ", זיכוי " & gc.ToString("0.00", inv) & vbLf)
        Next
        For Each x As DataRow In rows.Rows
            If x("TransType").ToString = "זיכוי" Then
                credit += CDbl(x("TransSUM")) : nc += 1
            Else
                debit += CDbl(x("TransSUM")) : nd += 1
            End If
        Next
        sb.Append(New String("-"c, 37) & vbLf)
        sb.Append("חיובים: " & nd & " - " & debit.ToString("0.00", inv) & vbLf)
        sb.Append("זיכויים: " & nc & " - " & credit.ToString("0.00", inv) & vbLf)
        sb.Append("סך הכל: " & (nd + nc) & " - " & (debit - credit).ToString("0.00", inv) & vbLf)
        Db.Exec("update transactions set SettlementRef=? where TerminalNum=? and SettlementRef='0' and Status=?",
                ref, realTerm, Gateway.ST_APPROVED)
        Db.Insert("transmits", "TerminalNum", realTerm, "TransmitDate", Db.NowText(), "TransmitRef", ref, "Report", sb.ToString())
        ErrorDesc = ""
        Return 0
    End Function

    Public Function OBMENO_AshEMV_GetLastTransmitResults(ByVal TerminalNUM As String, ByVal Password As String, ByRef DumpReport As String, ByRef TransmitRef As String, ByVal SendToEmail As String) As Integer
        Dim term As DataRow = Db.Terminal(TerminalNUM, Password)
        If term Is Nothing Then Return Db.E_LOGIN
        Dim realTerm As String = term("OBMENO_Terminal").ToString.Trim
        If realTerm = "" Then realTerm = TerminalNUM.Trim
        Dim t As DataTable = Db.Query("select * from transmits where TerminalNum=? order by ID desc limit 1", realTerm)
        If t.Rows.Count = 0 Then Return Db.E_NOFILE
        DumpReport = t.Rows(0)("Report").ToString
        TransmitRef = t.Rows(0)("TransmitRef").ToString
        If If(SendToEmail, "").Trim <> "" Then
            Db.Insert("sent_notes", "SentAt", Db.NowText(), "TerminalNum", TerminalNUM, "TransactionID", TransmitRef,
                      "MerchantNote", DumpReport, "ClientNote", "", "ClientEmail", SendToEmail.Trim)
        End If
        Return 0
    End Function

End Class
