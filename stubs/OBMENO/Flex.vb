' Stand-in for the payment gateway's mFlex remote pin pad service (OBMENO_mFlex_*): pairing with a
' one-time code, merchant/server info, transactions and transmit. The remote pin pad is simulated:
' Pair "shows" its code on this program's console (and keeps it in `flex`), and the card it reads is
' the CardPAN/CardExpiry of its `flex` row (set to a test card at pairing; change it with SQL).
Imports System.Globalization

Partial Public Class Service

    Private Const FlexTestPAN As String = "4580000000000000"
    ' The FLEX server the simulated pin pads are set to (Form1.16 CheckFLEX_ServerName expects this name).
    Private Const FlexServerName As String = "Telnera"

    Public Function OBMENO_mFlex_Pair(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal PosName As String, ByRef RetStr As String) As Integer
        If Db.Terminal(TELNERA_TerminalNumber, TELNERA_TerminalPassword) Is Nothing Then
            RetStr = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        If If(TerminalID, "").Trim = "" Then
            RetStr = Db.ErrText(Db.E_BADPARAM)
            Return Db.E_BADPARAM
        End If
        Dim otp As String = Gateway.NewApprovalCode().Substring(1)
        Db.Exec("insert or replace into flex (TerminalID, TerminalNum, PosName, OTP, Paired, PairedAt, CardPAN, CardExpiry) values (?, ?, ?, ?, 0, null, " &
                "coalesce((select CardPAN from flex where TerminalID=?), ?), coalesce((select CardExpiry from flex where TerminalID=?), ?))",
                TerminalID.Trim, TELNERA_TerminalNumber.Trim, If(PosName, ""), otp, TerminalID.Trim, FlexTestPAN, TerminalID.Trim,
                DateTime.Today.AddYears(3).ToString("yyMM"))
        Console.WriteLine("mFlex pin pad " & TerminalID.Trim & " shows pairing code " & otp)
        RetStr = "הזן את הקוד המוצג במסופון"
        Return 0
    End Function

    Public Function OBMENO_mFlex_Authenticate(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal OTP As String, ByRef RetStr As String) As Integer
        If Db.Terminal(TELNERA_TerminalNumber, TELNERA_TerminalPassword) Is Nothing Then
            RetStr = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        If Db.Exec("update flex set Paired=1, OTP='', PairedAt=? where TerminalID=? and TerminalNum=? and OTP<>'' and OTP=?",
                   Db.NowText(), If(TerminalID, "").Trim, TELNERA_TerminalNumber.Trim, If(OTP, "").Trim) = 0 Then
            RetStr = "קוד הצימוד שגוי"
            Return Db.E_BADPARAM
        End If
        RetStr = ""
        Return 0
    End Function

    ' The flex row of a pin pad paired to this terminal, or Nothing (RetStr then says why).
    Private Function FlexPaired(ByVal tNum As String, ByVal pwd As String, ByVal terminalID As String, ByRef code As Integer, ByRef retStr As String) As DataRow
        code = 0
        If Db.Terminal(tNum, pwd) Is Nothing Then
            code = Db.E_LOGIN
        Else
            Dim t As DataTable = Db.Query("select * from flex where TerminalID=? and Paired=1", If(terminalID, "").Trim)
            If t.Rows.Count > 0 Then Return t.Rows(0)
            code = Db.E_NOTPAIRED
        End If
        retStr = Db.ErrText(code)
        Return Nothing
    End Function

    Public Function OBMENO_mFlex_GetMerchantInfo(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef MerchantID As String, ByRef MerchantName As String, ByRef ReturnJSON As String, ByRef Status As String, ByRef StatusMessage As String, ByRef RetStr As String) As Integer
        Dim code As Integer
        Dim f As DataRow = FlexPaired(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, code, RetStr)
        Status = code.ToString
        StatusMessage = RetStr
        If f Is Nothing Then Return code
        MerchantID = f("TerminalNum").ToString
        MerchantName = If(Db.Scalar("select TerminalNAME from terminals where TerminalNum=?", MerchantID), "").ToString
        ReturnJSON = "{""TerminalID"":""" & f("TerminalID").ToString & """,""MerchantID"":""" & MerchantID & """}"
        Return 0
    End Function

    Public Function OBMENO_mFlex_GetServerName(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef ServerName As String, ByRef ReturnJSON As String, ByRef Status As String, ByRef StatusMessage As String, ByRef RetStr As String) As Integer
        Dim code As Integer
        Dim f As DataRow = FlexPaired(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, code, RetStr)
        Status = code.ToString
        StatusMessage = RetStr
        If f Is Nothing Then Return code
        ServerName = FlexServerName
        ReturnJSON = "{""ServerName"":""" & ServerName & """}"
        Return 0
    End Function

    Public Function OBMENO_mFlex_CreateVUID(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByRef VUID As String, ByRef RetStr As String) As Integer
        If Db.Terminal(TELNERA_TerminalNumber, TELNERA_TerminalPassword) Is Nothing Then
            RetStr = Db.ErrText(Db.E_LOGIN)
            Return Db.E_LOGIN
        End If
        VUID = Gateway.NewTransID()
        RetStr = ""
        Return 0
    End Function

    ' The pin pad's card charged as decided by Gateway.Decide; the call returns 0 and the decision is in Status.
    Private Function FlexCharge(ByVal tNum As String, ByVal pwd As String, ByVal terminalID As String, ByVal vuid As String, ByVal amount As String,
                                ByVal currency As String, ByVal tranType As String, ByVal creditTerms As String, ByVal payments As String,
                                ByVal first As String, ByVal other As String, ByVal approval As String, ByVal ref As String,
                                ByRef r As TxResult, ByRef retStr As String) As Integer
        Dim code As Integer
        Dim f As DataRow = FlexPaired(tNum, pwd, terminalID, code, retStr)
        If f Is Nothing Then Return code
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim q As New TxRequest With {.TerminalNum = tNum, .Password = pwd, .TransID = vuid, .PAN = f("CardPAN").ToString,
            .Expiry = f("CardExpiry").ToString, .Sum = Val(If(amount, "")), .EntryMode = "05", .Currency = If(Val(If(currency, "")) > 0, CInt(Val(currency)), 376),
            .CreditTerms = If(Val(If(creditTerms, "")) > 0, CInt(Val(creditTerms)), 1), .TransType = tranType, .Payments = CInt(Val(If(payments, ""))),
            .Payment1 = Val(If(first, "")), .PaymentN = Val(If(other, "")), .ApprovalCode = If(approval, ""), .TransRef = If(ref, "")}
        r = Gateway.Decide(q)
        retStr = If(r.Approved, "", r.Desc)
        Return 0
    End Function

    Public Function OBMENO_mFlex_DoTransaction(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef VUID As String, ByRef EntryMode As String, ByRef mNote As String, ByRef cNote As String, ByRef Status As String, ByRef StatusMessage As String, ByRef UID As String, ByRef Mutag As String, ByRef Solek As String, ByRef Manpik As String, ByRef CardNumber As String, ByRef TranType As String, ByRef Amount As String, ByRef CreditTerms As String, ByRef Payments As String, ByRef FirstPaymentAmount As String, ByRef OtherPaymentAmount As String, ByRef IssuerAuthNum As String, ByRef AuthCodeManpik As String, ByRef Currency As String, ByRef TranCode As String, ByRef CardName As String, ByRef ExpDate As String, ByRef AdditionalInfo As String, ByRef TransResultJSON As String, ByRef RetStr As String) As Integer
        Dim r As TxResult = Nothing
        Dim rc As Integer = FlexCharge(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, Amount, Currency, TranType, CreditTerms,
                                       Payments, FirstPaymentAmount, OtherPaymentAmount, AuthCodeManpik, AdditionalInfo, r, RetStr)
        If rc <> 0 Then
            Status = rc.ToString
            StatusMessage = RetStr
            Return rc
        End If
        If r.TransID <> "" Then VUID = r.TransID
        Status = r.Code.ToString
        StatusMessage = r.Desc
        mNote = r.MerchantNote
        cNote = r.ClientNote
        UID = r.UID
        EntryMode = "05"
        If r.Approved Then
            Mutag = Gateway.XmlValue(r.Xml, "Brand")
            Solek = Gateway.XmlValue(r.Xml, "Solek")
            Manpik = Gateway.XmlValue(r.Xml, "Manpik")
            CardNumber = Gateway.XmlValue(r.Xml, "Pan")
            CardName = Gateway.XmlValue(r.Xml, "CardName")
            ExpDate = r.Row("CardExpiry").ToString
            IssuerAuthNum = r.ApprovalCode
            AuthCodeManpik = r.ApprovalCode
            TransResultJSON = "{""Status"":""0"",""UID"":""" & r.UID & """,""ApprovalCode"":""" & r.ApprovalCode & """,""VUID"":""" & r.TransID & """}"
        Else
            TransResultJSON = "{""Status"":""" & r.Code & """}"
        End If
        Return 0
    End Function

    Public Function OBMENO_mFlex_DoSimpleTransaction(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef VUID As String, ByVal Amount As String, ByVal Currency As String, ByVal EntryMode As String, ByVal TranType As String, ByRef Status As String, ByRef StatusMessage As String, ByRef CardNumber As String, ByRef mNote As String, ByRef cNote As String, ByRef AdditionalInfo As String, ByRef RetStr As String) As Integer
        Dim r As TxResult = Nothing
        Dim tt As String = If(If(TranType, "").Trim.ToUpper = "R", "53", "01")
        Dim rc As Integer = FlexCharge(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, Amount, Currency, tt, "1",
                                       "0", "0", "0", "", AdditionalInfo, r, RetStr)
        If rc <> 0 Then
            Status = rc.ToString
            StatusMessage = RetStr
            Return rc
        End If
        If r.TransID <> "" Then VUID = r.TransID
        Status = r.Code.ToString
        StatusMessage = r.Desc
        mNote = r.MerchantNote
        cNote = r.ClientNote
        CardNumber = If(r.Approved, Gateway.XmlValue(r.Xml, "Pan"), "")
        Return 0
    End Function

    ' End of day for the pin pad's terminal (OBMENO_AshEMV_TerminalTransmit), with its report and reference.
    Public Function OBMENO_mFlex_Transmit(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef TransReport As String, ByRef TransAsmachta As String, ByRef Status As String, ByRef StatusMessage As String, ByRef ReturnJSON As String, ByRef RetStr As String) As Integer
        Dim code As Integer
        Dim f As DataRow = FlexPaired(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, code, RetStr)
        If f Is Nothing Then
            Status = code.ToString
            StatusMessage = RetStr
            Return code
        End If
        Dim err As String = ""
        code = OBMENO_AshEMV_TerminalTransmit(TELNERA_TerminalNumber, TELNERA_TerminalPassword, err)
        If code = 0 Then code = OBMENO_AshEMV_GetLastTransmitResults(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TransReport, TransAsmachta, "")
        Status = code.ToString
        StatusMessage = Db.ErrText(code)
        RetStr = If(code = 0, "", StatusMessage)
        ReturnJSON = "{""Status"":""" & code & """,""Asmachta"":""" & If(TransAsmachta, "") & """}"
        Return code
    End Function

End Class
