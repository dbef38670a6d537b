' Stand-in for the payment gateway's card processing: how a transaction is decided, stored and
' answered. Used by the web methods of Transactions.vb, Files.vb, Flex.vb and SelfPay.vb.
'   Gateway.Decide(req) As TxResult - checks the request, and when approved stores it in `transactions`
'                                      with its slips in `notes`; fills the answer XML and slips.
'   Gateway.OldIntOT(xml) As String  - the 138-character answer line, laid out as AshEMV_IntOT_2_OLD_IntOT does.
'   Gateway.Slips(row, m, c)         - merchant and customer slip text built from a stored row (LF lines).
' Rules (from the input only): PAN check digit (Luhn; mod 11 for 8-9 digit local cards), expiry not
' past, sum > 0 (0 allowed for J2/J5), credit terms 1/2/3/6/8 with matching installments, J 0/2/4/5,
' ID check digit when given. Above ReferralLimit with no approval code: referral (3); above
' CreditLimit: declined (4). No money moves.
Imports System.Globalization
Imports System.Text
Imports System.Xml

Public Class TxRequest
    Public TerminalNum As String = ""
    Public Password As String = ""
    Public TransID As String = ""
    Public PrmJ As Integer = 0
    Public PAN As String = ""
    Public Expiry As String = ""      ' YYMM
    Public Sum As Double = 0
    Public CVV2 As String = ""
    Public ID As String = ""
    Public ApprovalCode As String = ""
    Public PosNum As Integer = 0
    Public CashBack As Double = 0
    Public EntryMode As String = "50"
    Public Currency As Integer = 376
    Public CreditTerms As Integer = 1
    Public TransType As String = "01"
    Public Payments As Integer = 0
    Public Payment1 As Double = 0
    Public PaymentN As Double = 0
    Public TransRef As String = ""    ' Addendum1Settl (private reference)
    Public CaptureUID As String = ""  ' "7,UID" in the caller's ErrorDesc: capture of that J5 hold
    Public TransCode As String = ""   ' "" = from EntryMode
End Class

Public Class TxResult
    Public Code As Integer = 0
    Public Desc As String = ""
    Public TransID As String = ""
    Public UID As String = ""
    Public ApprovalCode As String = ""
    Public Last4 As String = ""
    Public Xml As String = ""
    Public MerchantNote As String = ""
    Public ClientNote As String = ""
    Public Row As DataRow
    Public ReadOnly Property Approved As Boolean
        Get
            Return Code = 0 OrElse Code = Db.E_APPROVED_FORCED
        End Get
    End Property
End Class

Public Class CardInfo
    Public BrandCode As String = "9"
    Public Brand As String = "Other"
    Public CardName As String = "כרטיס אחר"
    Public IssuerCode As String = "6"
    Public Issuer As String = "אחר"
End Class

Public Module Gateway

    Public Const ReferralLimit As Double = 5000
    Public Const CreditLimit As Double = 20000
    Public Const ST_APPROVED As String = "מאושרת"
    Public Const ST_CANCELLED As String = "מבוטלת"
    Public Const ST_HOLD As String = "אובליגו"
    Public Const ST_HOLD_USED As String = "אובליגו מומש"
    Public Const ST_HOLD_RELEASED As String = "אובליגו שוחרר"
    Private ReadOnly Rnd As New Random()
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Function NewApprovalCode() As String
        ' The approval number here is a random seven-digit draw with no link to the card or the
        ' sum; a real card authorization takes it from the issuer's answer instead.
        Return Rnd.Next(0, 10000000).ToString("0000000")
    End Function

    Public Function NewUID() As String
        Return DateTime.Now.ToString("yyMMddHHmmss") & Rnd.Next(0, 100000000).ToString("00000000")
    End Function

    Public Function NewTransID() As String
        Return Guid.NewGuid().ToString().ToUpper()
    End Function

    Public Function Digits(ByVal s As String) As String
        Return New String(If(s, "").Where(Function(ch) Char.IsDigit(ch)).ToArray())
    End Function

    Public Function Luhn(ByVal pan As String) As Boolean
        Dim sum As Integer = 0
        Dim dbl As Boolean = False
        For i As Integer = pan.Length - 1 To 0 Step -1
            Dim d As Integer = AscW(pan(i)) - 48
            If dbl Then
                d *= 2
                If d > 9 Then d -= 9
            End If
            sum += d
            dbl = Not dbl
        Next
        Return sum Mod 10 = 0
    End Function

    ' 8-9 digit local cards: weights 9..1 over the number padded to 9 digits, sum divisible by 11.
    Public Function LocalCardCheck(ByVal pan As String) As Boolean
        Dim p As String = pan.PadLeft(9, "0"c)
        Dim sum As Integer = 0
        For i As Integer = 0 To 8
            sum += (AscW(p(i)) - 48) * (9 - i)
        Next
        Return sum Mod 11 = 0
    End Function

    Public Function ValidPAN(ByVal pan As String) As Boolean
        If pan = "" OrElse Digits(pan) <> pan Then Return False
        If pan.Length = 8 OrElse pan.Length = 9 Then Return LocalCardCheck(pan)
        If pan.Length < 12 OrElse pan.Length > 19 Then Return False
        Return Luhn(pan)
    End Function

    ' Israeli ID number: 9 digits (left-padded), weights 1,2 alternating, digits of products summed.
    Public Function ValidID(ByVal id As String) As Boolean
        If id = "" OrElse Digits(id) <> id OrElse id.Length > 9 Then Return False
        Dim p As String = id.PadLeft(9, "0"c)
        Dim sum As Integer = 0
        For i As Integer = 0 To 8
            Dim d As Integer = (AscW(p(i)) - 48) * (If(i Mod 2 = 0, 1, 2))
            sum += If(d > 9, d - 9, d)
        Next
        Return sum Mod 10 = 0
    End Function

    ' YYMM, valid through the last day of that month.
    Public Function ExpiryValid(ByVal yymm As String) As Boolean
        If yymm Is Nothing OrElse yymm.Length <> 4 OrElse Digits(yymm) <> yymm Then Return False
        Dim m As Integer = CInt(yymm.Substring(2, 2))
        If m < 1 OrElse m > 12 Then Return False
        Dim lastDay As New DateTime(2000 + CInt(yymm.Substring(0, 2)), m, 1)
        Return lastDay.AddMonths(1) > DateTime.Today
    End Function

    Public Function GetCardInfo(ByVal pan As String) As CardInfo
        Dim c As New CardInfo
        Dim p As String = Digits(pan)
        Dim p2 As Integer = If(p.Length >= 2, CInt(p.Substring(0, 2)), -1)
        Dim p3 As Integer = If(p.Length >= 3, CInt(p.Substring(0, 3)), -1)
        Dim p4 As Integer = If(p.Length >= 4, CInt(p.Substring(0, 4)), -1)
        If p.Length = 8 OrElse p.Length = 9 Then
            c.BrandCode = "0" : c.Brand = "Isracard" : c.CardName = "ישראכרט" : c.IssuerCode = "1" : c.Issuer = "ישראכרט"
        ElseIf p.StartsWith("4") Then
            c.BrandCode = "2" : c.Brand = "Visa" : c.CardName = "ויזה" : c.IssuerCode = "2" : c.Issuer = "כאל"
        ElseIf (p2 >= 51 AndAlso p2 <= 55) OrElse (p4 >= 2221 AndAlso p4 <= 2720) Then
            c.BrandCode = "1" : c.Brand = "Mastercard" : c.CardName = "מסטרקארד" : c.IssuerCode = "1" : c.Issuer = "ישראכרט"
        ElseIf p2 = 34 OrElse p2 = 37 Then
            c.BrandCode = "5" : c.Brand = "Amex" : c.CardName = "אמריקן אקספרס" : c.IssuerCode = "4" : c.Issuer = "אמקס"
        ElseIf p2 = 36 OrElse p2 = 38 OrElse (p3 >= 300 AndAlso p3 <= 305) Then
            c.BrandCode = "6" : c.Brand = "Diners" : c.CardName = "דיינרס" : c.IssuerCode = "3" : c.Issuer = "דיינרס"
        ElseIf p.StartsWith("6") Then
            c.BrandCode = "3" : c.Brand = "Maestro" : c.CardName = "מאסטרו" : c.IssuerCode = "1" : c.Issuer = "ישראכרט"
        End If
        Return c
    End Function

    Public Function TransTypeName(ByVal code As Integer) As String
        Select Case code
            Case 1 : Return "חיוב"
            Case 2 : Return "פריקה"
            Case 3 : Return "חיוב מאולצת"
            Case 6 : Return "CASHBACK"
            Case 7 : Return "מזומן"
            Case 11 : Return "עסקה עם הוראת קבע"
            Case 30 : Return "בירור יתרה"
            Case 53 : Return "זיכוי"
            Case 55 : Return "טעינה"
        End Select
        Return ""
    End Function

    Public Function CreditTypeName(ByVal code As Integer) As String
        Select Case code
            Case 1 : Return "רגיל"
            Case 2 : Return "ישראקרדיט"
            Case 3 : Return "חיוב מיידי"
            Case 6 : Return "קרדיט"
            Case 8 : Return "תשלומים"
        End Select
        Return ""
    End Function

    Public Function CurrencyName(ByVal code As Integer) As String
        Select Case code
            Case 376 : Return "₪"
            Case 840 : Return "$"
            Case 978 : Return "€"
            Case 826 : Return "£"
            Case 124 : Return "CAD"
            Case 36 : Return "AUD"
        End Select
        Return ""
    End Function

    Public Function EntryName(ByVal mode As String) As String
        Select Case If(mode, "").Trim.ToUpper
            Case "50" : Return "טלפוני"
            Case "51" : Return "חתימה בלבד"
            Case "00", "02", "90" : Return "פס מגנטי"
            Case "PINPAD", "05", "07" : Return "שבב"
        End Select
        Return "הקלדה"
    End Function

    ' The PAN itself, or the token's PAN for "^..." (tokens of this terminal). Returns 0 or a code.
    Public Function ResolvePAN(ByVal tNum As String, ByVal panOrToken As String, ByRef pan As String, ByRef expiryFromTrack As String) As Integer
        Dim s As String = If(panOrToken, "").Trim
        expiryFromTrack = ""
        If s.StartsWith("^") Then
            Dim o As Object = Db.Scalar("select PAN from tokens where TerminalNum=? and lower(Token)=lower(?)", tNum, s)
            If o Is Nothing Then Return Db.E_TOKEN_NOTFOUND
            Db.Exec("update tokens set LastUsed=? where TerminalNum=? and lower(Token)=lower(?)", Db.NowText(), tNum, s)
            pan = CStr(o)
            Return 0
        End If
        If s.Contains("=") Then ' track 2: [;]PAN=YYMM...[?]
            Dim parts As String() = s.TrimStart(";"c, "%"c).Split("="c)
            pan = Digits(parts(0))
            If parts.Length > 1 AndAlso parts(1).Length >= 4 Then expiryFromTrack = parts(1).Substring(0, 4)
            Return 0
        End If
        pan = s.Replace(" ", "").Replace("-", "")
        Return 0
    End Function

    Private Function Fail(ByVal r As TxResult, ByVal code As Integer) As TxResult
        r.Code = code
        r.Desc = Db.ErrText(code)
        r.Xml = StatusXml(code, r.Desc, "", "", "")
        Return r
    End Function

    ' A decline's XML with the request's card, expiry, sum and reference (for file answer lines).
    Public Function DeclineXml(ByVal r As TxResult, ByVal q As TxRequest) As String
        Dim l As New List(Of KeyValuePair(Of String, String))
        Dim p As String = Digits(q.PAN)
        Add(l, "ashStatus", r.Code.ToString)
        Add(l, "ashStatusDes", r.Desc)
        Add(l, "Pan", If(p.Length >= 4, New String("*"c, p.Length - 4) & p.Substring(p.Length - 4), ""))
        Add(l, "ExpirationDate", If(q.Expiry, ""))
        Add(l, "Amount", Agorot(q.Sum))
        Add(l, "Addendum1Settl", If(q.TransRef, ""))
        Return XmlDoc(l)
    End Function

    ' Decides the request; an approved one is stored (transactions + notes) and answered with its XML and slips.
    Public Function Decide(ByVal q As TxRequest) As TxResult
        Dim r As New TxResult
        r.TransID = If(q.TransID, "").Trim
        Dim term As DataRow = Db.Terminal(q.TerminalNum, q.Password)
        If term Is Nothing Then Return Fail(r, Db.E_LOGIN)
        Dim realTerm As String = term("OBMENO_Terminal").ToString.Trim
        If realTerm = "" Then realTerm = term("TerminalNum").ToString

        Dim pan As String = ""
        Dim trackExp As String = ""
        Dim rc As Integer = ResolvePAN(q.TerminalNum.Trim, q.PAN, pan, trackExp)
        If rc <> 0 Then Return Fail(r, rc)
        Dim expiry As String = If(q.Expiry, "").Trim
        If trackExp <> "" AndAlso (expiry = "" OrElse expiry = "0000") Then expiry = trackExp
        If Not ValidPAN(pan) Then Return Fail(r, Db.E_BADCARD)
        r.Last4 = pan.Substring(pan.Length - 4)
        If Not ExpiryValid(expiry) Then Return Fail(r, Db.E_EXPIRED)
        Dim id As String = If(q.ID, "").Trim
        If id <> "" AndAlso Not ValidID(id) Then Return Fail(r, Db.E_BADID)

        Dim tt As Integer = CInt(Val(If(q.TransType, "")))
        If TransTypeName(tt) = "" Then Return Fail(r, Db.E_BADPARAM)
        Dim sum As Double = q.Sum
        If tt = 53 Then sum = Math.Abs(sum)
        sum = Math.Round(sum, 2)
        Dim j As Integer = q.PrmJ
        If j = 0 Then j = 4
        If j <> 2 AndAlso j <> 4 AndAlso j <> 5 Then Return Fail(r, Db.E_BADJ)
        If sum < 0 OrElse (sum = 0 AndAlso j = 4) Then Return Fail(r, Db.E_BADSUM)
        If CurrencyName(q.Currency) = "" Then Return Fail(r, Db.E_BADCURRENCY)
        If CreditTypeName(q.CreditTerms) = "" Then Return Fail(r, Db.E_BADCREDIT)
        If tt = 6 AndAlso (q.CashBack <= 0 OrElse q.CashBack > sum) Then Return Fail(r, Db.E_BADSUM)
        If tt = 3 AndAlso If(q.ApprovalCode, "").Trim = "" Then Return Fail(r, Db.E_BADPARAM)

        ' Installments: 8 = installments (2..36; explicit payments must add up), 6 = credit (up to 36),
        ' others one payment.
        Dim nPay As Integer = q.Payments
        Dim first As Double = 0
        Dim fixedP As Double = 0
        Select Case q.CreditTerms
            Case 8
                If nPay < 2 OrElse nPay > 36 Then Return Fail(r, Db.E_BADPAYMENTS)
                If q.Payment1 = 0 AndAlso q.PaymentN = 0 Then
                    fixedP = Math.Round(sum / nPay, 2)
                    first = Math.Round(sum - fixedP * (nPay - 1), 2)
                Else
                    first = q.Payment1
                    fixedP = q.PaymentN
                    If Math.Abs(first + fixedP * (nPay - 1) - sum) > 0.005 OrElse first <= 0 OrElse fixedP <= 0 Then Return Fail(r, Db.E_BADPAYMENTS)
                End If
            Case 6
                If nPay < 0 OrElse nPay > 36 Then Return Fail(r, Db.E_BADPAYMENTS)
            Case Else
                If nPay > 1 Then Return Fail(r, Db.E_BADPAYMENTS)
                nPay = 0
        End Select

        ' Capture of a J5 hold ("7,UID").
        Dim hold As DataRow = Nothing
        Dim approval As String = If(q.ApprovalCode, "").Trim
        If q.CaptureUID <> "" Then
            Dim h As DataTable = Db.Query("select * from transactions where TerminalNum=? and ExtraInfo=? and J_Prm=5", realTerm, q.CaptureUID)
            If h.Rows.Count = 0 Then Return Fail(r, Db.E_NOTFOUND)
            hold = h.Rows(0)
            If hold("Status").ToString <> ST_HOLD Then Return Fail(r, Db.E_CANCELLED)
            If sum > CDbl(hold("TransSUM")) + 0.005 Then Return Fail(r, Db.E_BADSUM)
            If approval = "" Then approval = hold("ApprovalCode").ToString
        End If

        If sum > CreditLimit Then Return Fail(r, Db.E_DECLINED)
        If sum > ReferralLimit AndAlso approval = "" AndAlso tt <> 53 Then
            Dim ci0 As CardInfo = GetCardInfo(pan)
            r.Code = Db.E_REFERRAL
            r.Desc = Db.ErrText(Db.E_REFERRAL)
            r.Xml = StatusXml(r.Code, r.Desc, "1", "003900000" & ci0.IssuerCode, "")
            Return r
        End If

        If r.TransID = "" Then r.TransID = NewTransID()
        If CInt(Db.Scalar("select count(*) from transactions where TransID=?", r.TransID)) > 0 Then Return Fail(r, Db.E_DUPLICATE)
        If j = 2 Then ' card check only: nothing is stored
            r.ApprovalCode = ""
            r.Xml = StatusXml(0, Db.ErrText(0), "", "", "")
            Return r
        End If

        Dim ci As CardInfo = GetCardInfo(pan)
        r.UID = NewUID()
        r.ApprovalCode = If(approval <> "", approval, NewApprovalCode())
        Dim unsettled As Integer = CInt(Db.Scalar("select count(*) from transactions where TerminalNum=? and SettlementRef='0'", realTerm))
        Dim fileNo As Integer = (CInt(Db.Scalar("select count(*) from transmits where TerminalNum=?", realTerm)) + 1) Mod 100
        Dim termNo As Integer = If(q.PosNum <= 0, 1, q.PosNum Mod 1000)
        Dim slip As String = fileNo.ToString("00") & termNo.ToString("000") & ((unsettled + 1) Mod 1000).ToString("000")
        Dim transCode As String = If(q.TransCode <> "", q.TransCode, EntryName(q.EntryMode))

        Dim lineNum As Long = Db.Insert("transactions",
            "TerminalNum", realTerm, "vTerminalNum", q.TerminalNum.Trim, "TransID", r.TransID, "TransDate", Db.NowText(),
            "CardNum", r.Last4, "CardExpiry", expiry.Substring(2, 2) & expiry.Substring(0, 2), "Brand", ci.Brand, "CardName", ci.CardName,
            "TransSUM", sum, "CurrencyType", CurrencyName(q.Currency), "NumOfPayments", nPay, "FirstPayment", first, "FixedPayment", fixedP,
            "CreditType", CreditTypeName(q.CreditTerms), "TransType", TransTypeName(tt), "TransCode", transCode,
            "ApprovalCode", r.ApprovalCode, "SlipNum", slip, "TouristCard", "0", "TransRef", If(q.TransRef, ""), "SettlementRef", "0",
            "Acquirer", ci.Issuer, "Issuer", ci.Issuer, "ExtraInfo", r.UID, "Status", If(j = 5, ST_HOLD, ST_APPROVED),
            "XML", "", "J_Prm", j, "IDresponse", If(id = "", "", "0"), "CVVresponse", If(If(q.CVV2, "").Trim = "", "", "0"),
            "TransPoints", 0, "ClubCode", "", "CallReason", "", "ApprovalSource", If(approval <> "", "ידני", "מנפיק"))
        If hold IsNot Nothing Then Db.Exec("update transactions set Status=? where LineNum=?", ST_HOLD_USED, hold("LineNum"))

        r.Row = Db.Query("select * from transactions where LineNum=?", lineNum).Rows(0)
        r.Xml = RowXml(r.Row, q, pan, expiry, ci, tt, fileNo, termNo, unsettled + 1)
        Db.Exec("update transactions set XML=? where LineNum=?", r.Xml, lineNum)
        Slips(r.Row, r.MerchantNote, r.ClientNote)
        Db.Exec("insert or replace into notes (TransID, TerminalNum, MerchantNote, ClientNote, Acked, Invoice) values (?, ?, ?, ?, 0, 0)",
                r.TransID, realTerm, r.MerchantNote, r.ClientNote)
        r.Code = 0
        r.Desc = Db.ErrText(0)
        Return r
    End Function

    Private Function Agorot(ByVal d As Double) As String
        Return CLng(Math.Round(Math.Abs(d) * 100)).ToString(Inv)
    End Function

    Private Function XmlDoc(ByVal fields As List(Of KeyValuePair(Of String, String))) As String
        Dim sb As New StringBuilder("<AshEMV>")
        For Each kv As KeyValuePair(Of String, String) In fields
            sb.Append("<" & kv.Key & ">" & System.Security.SecurityElement.Escape(If(kv.Value, "")) & "</" & kv.Key & ">")
        Next
        sb.Append("</AshEMV>")
        Return sb.ToString()
    End Function

    Private Sub Add(ByVal l As List(Of KeyValuePair(Of String, String)), ByVal k As String, ByVal v As String)
        l.Add(New KeyValuePair(Of String, String)(k, v))
    End Sub

    Public Function StatusXml(ByVal code As Integer, ByVal desc As String, ByVal telAuth As String, ByVal telNo As String, ByVal uid As String) As String
        Dim l As New List(Of KeyValuePair(Of String, String))
        Add(l, "ashStatus", code.ToString)
        Add(l, "ashStatusDes", desc)
        Add(l, "telAuthAbility", If(telAuth = "", "0", telAuth))
        Add(l, "telNoCom", telNo)
        Add(l, "UID", uid)
        Return XmlDoc(l)
    End Function

    ' The answer XML with the tags the program reads (AshEMV_IntOT_2_OLD_IntOT, Form1.10, frmManageJ5).
    Private Function RowXml(ByVal row As DataRow, ByVal q As TxRequest, ByVal pan As String, ByVal expiry As String, ByVal ci As CardInfo,
                            ByVal tt As Integer, ByVal fileNo As Integer, ByVal termNo As Integer, ByVal seq As Integer) As String
        Dim l As New List(Of KeyValuePair(Of String, String))
        Dim n As Integer = CInt(row("NumOfPayments"))
        Add(l, "ashStatus", "0")
        Add(l, "ashStatusDes", Db.ErrText(0))
        Add(l, "TransactionID", row("TransID").ToString)
        Add(l, "UID", row("ExtraInfo").ToString)
        Add(l, "Pan", pan.Substring(0, Math.Min(6, pan.Length - 4)) & New String("*"c, Math.Max(0, pan.Length - 10)) & pan.Substring(pan.Length - 4))
        Add(l, "Brand", ci.BrandCode)
        Add(l, "Solek", ci.IssuerCode)
        Add(l, "Manpik", ci.IssuerCode)
        Add(l, "ParameterJ", row("J_Prm").ToString)
        Add(l, "ExpirationDate", expiry)
        Add(l, "Amount", Agorot(CDbl(row("TransSUM"))))
        Add(l, "CashbackAmount", If(tt = 6, Agorot(q.CashBack), "0"))
        Add(l, "TranType", tt.ToString("00"))
        Add(l, "CreditTerms", q.CreditTerms.ToString)
        Add(l, "Currency", q.Currency.ToString("000"))
        Add(l, "PANEntryMode", If(q.EntryMode, ""))
        Add(l, "AuthManpikNo", row("ApprovalCode").ToString)
        Add(l, "AuthSolekNo", row("ApprovalCode").ToString)
        Add(l, "FirstPayment", If(n > 1, Agorot(CDbl(row("FirstPayment"))), ""))
        Add(l, "NotFirstPayment", If(n > 1, Agorot(CDbl(row("FixedPayment"))), ""))
        Add(l, "NoPayments", If(n > 1, If(q.CreditTerms = 6, n, n - 1).ToString, "0"))
        Add(l, "FileNo", fileNo.ToString("00"))
        Add(l, "TermNo", termNo.ToString("000"))
        Add(l, "TermSeq", (seq Mod 1000).ToString("000"))
        Add(l, "CardName", ci.CardName)
        Add(l, "spType", "99")
        Add(l, "Addendum1Settl", row("TransRef").ToString)
        Add(l, "telAuthAbility", "0")
        Add(l, "telNoCom", "")
        Add(l, "TransDate", CDate(row("TransDate")).ToString("yyyy-MM-dd", Inv))
        Add(l, "TransTime", CDate(row("TransDate")).ToString("HH:mm:ss", Inv))
        Add(l, "SlipNum", row("SlipNum").ToString)
        Return XmlDoc(l)
    End Function

    ' First element with this name (case-insensitive) and non-empty text, "" when none.
    Public Function XmlValue(ByVal xml As String, ByVal tag As String) As String
        If xml = "" Then Return ""
        Try
            Dim doc As New XmlDocument()
            doc.LoadXml(xml)
            For Each n As XmlNode In doc.GetElementsByTagName("*")
                If String.Equals(n.LocalName, tag, StringComparison.OrdinalIgnoreCase) AndAlso n.InnerText <> "" Then Return n.InnerText
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ' 138 characters, the layout of AshEMV_IntOT_2_OLD_IntOT (status 3, PAN 19, ..., approval at 71).
    ' A decline is the status and 135 "X", unless full: then its card, expiry, sum and reference stay.
    Public Function OldIntOT(ByVal xml As String, Optional ByVal full As Boolean = False) As String
        Dim st As String = XmlValue(xml, "ashStatus")
        If st = "" Then st = "999"
        If st = "777" Then st = "0"
        If st <> "0" AndAlso Not full Then Return st.PadLeft(3, "0"c) & New String("X"c, 135)
        Dim sb As New StringBuilder()
        Dim v As Func(Of String, String) = Function(t) XmlValue(xml, t)
        sb.Append(st.PadLeft(3, "0"c)).Append("0")
        Dim p As String = v("Pan")
        sb.Append(If(p = "", New String("X"c, 19), New String("0"c, 15) & p.Substring(p.Length - 4)))
        sb.Append(v("Brand").PadLeft(1, "0"c)).Append(v("Solek").PadLeft(1, "0"c)).Append("000").Append(v("ParameterJ").PadLeft(1, "4"c))
        Dim e As String = v("ExpirationDate")
        sb.Append(If(e.Length = 4, e.Substring(2, 2) & e.Substring(0, 2), "0000"))
        sb.Append("00").Append(v("Amount").PadLeft(8, "0"c)).Append(New String("0"c, 16))
        sb.Append(v("Manpik").PadLeft(1, "0"c)).Append(v("TranType").PadLeft(2, "0"c)).Append(v("CreditTerms").PadLeft(1, "0"c)).Append("0")
        sb.Append(If(v("Currency") = "376", "1", "0"))
        Dim em As String = v("PANEntryMode")
        em = If(em.Length > 2, em.Substring(0, 2), em).PadLeft(2, "0"c)
        sb.Append(em).Append("0").Append("  ")
        Dim a As String = v("AuthManpikNo")
        sb.Append(If(a.Trim = "", "0000000", a))
        sb.Append(v("FirstPayment").PadLeft(8, "0"c)).Append(v("NotFirstPayment").PadLeft(8, "0"c)).Append(v("NoPayments").PadLeft(2, "0"c))
        sb.Append(v("FileNo").PadLeft(2, "0"c)).Append(v("TermNo").PadLeft(3, "0"c)).Append(v("TermSeq").PadLeft(3, "0"c))
        Dim cn As String = New String(" "c, 15) & v("CardName")
        sb.Append(cn.Substring(cn.Length - 15))
        sb.Append(If(v("spType") = "99", "1", "0"))
        Dim s As String = sb.ToString().Replace("-", "")
        Dim ad As String = v("Addendum1Settl")
        If ad.Length > 19 Then ad = ad.Substring(0, 19)
        Return s & ad.PadRight(19)
    End Function

    ' value right-aligned in 26 columns, a space, then the label (Form1.14 GetNoteElement reads it so).
    Private Function NoteLine(ByVal value As String, ByVal label As String) As String
        Return If(value, "").PadLeft(26) & " " & label
    End Function

    Private Function Center(ByVal s As String) As String
        If s.Length >= 37 Then Return s
        Return New String(" "c, (37 - s.Length) \ 2) & s
    End Function

    ' Merchant and customer slips from a stored transactions row (LF line ends).
    Public Sub Slips(ByVal row As DataRow, ByRef mNote As String, ByRef cNote As String)
        Dim name As String = If(Db.Scalar("select TerminalNAME from terminals where TerminalNum=?", row("vTerminalNum").ToString), "").ToString
        Dim sep As String = New String("-"c, 37)
        Dim body As New List(Of String)
        body.Add(Center(name))
        body.Add(Center("מסוף " & row("vTerminalNum").ToString))
        body.Add(sep)
        body.Add(NoteLine(CDate(row("TransDate")).ToString("dd/MM/yyyy HH:mm", Inv), "תאריך"))
        body.Add(NoteLine(row("CardName").ToString, "כרטיס"))
        body.Add(NoteLine("****" & row("CardNum").ToString, "מספר כרטיס"))
        Dim ex As String = row("CardExpiry").ToString
        body.Add(NoteLine(If(ex.Length = 4, ex.Substring(0, 2) & "/" & ex.Substring(2, 2), ex), "תוקף"))
        body.Add(NoteLine(row("TransType").ToString, "סוג עסקה"))
        body.Add(NoteLine(row("CreditType").ToString, "סוג אשראי"))
        body.Add(NoteLine(row("TransCode").ToString, "אופן ביצוע"))
        Dim n As Integer = CInt(row("NumOfPayments"))
        If n > 1 Then
            body.Add(NoteLine(n.ToString, "תשלומים"))
            If CDbl(row("FirstPayment")) > 0 Then body.Add(NoteLine(CDbl(row("FirstPayment")).ToString("0.00", Inv), "תשלום ראשון"))
            If CDbl(row("FixedPayment")) > 0 Then body.Add(NoteLine(CDbl(row("FixedPayment")).ToString("0.00", Inv), "תשלום קבוע"))
        End If
        If CInt(row("J_Prm")) = 5 Then body.Add(NoteLine("J5", "אישור מראש"))
        body.Add(NoteLine(CDbl(row("TransSUM")).ToString("0.00", Inv) & " " & row("CurrencyType").ToString, "סכום"))
        body.Add(NoteLine(row("ApprovalCode").ToString, "מספר אישור"))
        body.Add(NoteLine(row("SlipNum").ToString, "מספר שובר"))
        body.Add(NoteLine(row("ExtraInfo").ToString, "UID"))
        If row("TransRef").ToString <> "" Then body.Add(NoteLine(row("TransRef").ToString, "אסמכתא"))
        body.Add(sep)
        Dim m As New List(Of String)(body)
        If row("TransCode").ToString = "חתימה בלבד" Then m.Add(NoteLine("______________", "חתימה"))
        m.Add(Center("העתק לבית העסק"))
        Dim c As New List(Of String)(body)
        c.Add(Center("העתק ללקוח"))
        mNote = String.Join(vbLf, m)
        cNote = String.Join(vbLf, c)
    End Sub

End Module
