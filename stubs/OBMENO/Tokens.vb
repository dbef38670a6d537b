' Stand-in for the payment gateway's token service (OBMENO_TokenHandler), opcodes as Form1.8.vb,
' Form1.9.vb, Form1.10.vb, frmCustomerCard, frmManageJ5 and frmCleanOldTokens use them:
' 0 delete by token, 1 create for PAN (923 when one exists), 2 move token from PAN to AltPan,
' 3 counts "quota,used,free", 4 delete all, 5 compact the table, 6 delete by PAN, 7 token of PAN,
' 8 PAN of token (token in, PAN out through TokenSTR), 9 delete tokens unused for TokenSTR days.
Partial Public Class Service

    Public Function OBMENO_TokenHandler(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByRef TokenSTR As String, ByVal PAN As String, ByVal AltPan As String) As Integer
        Dim term As DataRow = Db.Terminal(TerminalNum, Password)
        If term Is Nothing Then Return Db.E_LOGIN
        Dim t As String = TerminalNum.Trim
        Dim p As String = Gateway.Digits(PAN)
        Dim tok As String = If(TokenSTR, "").Trim
        Select Case OPcode
            Case 0
                If Db.Exec("delete from tokens where TerminalNum=? and lower(Token)=lower(?)", t, tok) = 0 Then Return Db.E_TOKEN_NOTFOUND
                Return 0
            Case 1
                If Not Gateway.ValidPAN(p) Then Return Db.E_BADCARD
                If TokenOf(t, p) <> "" Then Return Db.E_TOKEN_EXISTS
                Dim quota As Integer = CInt(Val(term("TokenQuota").ToString))
                If CInt(Db.Scalar("select count(*) from tokens where TerminalNum=?", t)) >= quota Then Return Db.E_TOKEN_QUOTA
                TokenSTR = "^" & Guid.NewGuid().ToString("N").Substring(0, 16).ToUpper()
                Db.Insert("tokens", "Token", TokenSTR, "TerminalNum", t, "PAN", p, "Created", Db.NowText())
                Return 0
            Case 2
                Dim np As String = Gateway.Digits(AltPan)
                If Not Gateway.ValidPAN(np) Then Return Db.E_BADCARD
                If tok = "" Then tok = TokenOf(t, p)
                If tok = "" Then Return Db.E_TOKEN_NOTFOUND
                If TokenOf(t, np) <> "" Then Return Db.E_TOKEN_EXISTS
                If Db.Exec("update tokens set PAN=? where TerminalNum=? and lower(Token)=lower(?)", np, t, tok) = 0 Then Return Db.E_TOKEN_NOTFOUND
                Return 0
            Case 3
                Dim quota As Integer = CInt(Val(term("TokenQuota").ToString))
                Dim used As Integer = CInt(Db.Scalar("select count(*) from tokens where TerminalNum=?", t))
                TokenSTR = quota & "," & used & "," & Math.Max(0, quota - used)
                Return 0
            Case 4
                Db.Exec("delete from tokens where TerminalNum=?", t)
                Return 0
            Case 5
                Db.Exec("vacuum")
                Return 0
            Case 6
                If Db.Exec("delete from tokens where TerminalNum=? and PAN=?", t, p) = 0 Then Return Db.E_TOKEN_NOTFOUND
                Return 0
            Case 7
                Dim found As String = TokenOf(t, p)
                If found = "" Then Return Db.E_TOKEN_NOTFOUND
                TokenSTR = found
                Return 0
            Case 8
                Dim o As Object = Db.Scalar("select PAN from tokens where TerminalNum=? and lower(Token)=lower(?)", t, tok)
                If o Is Nothing Then Return Db.E_TOKEN_NOTFOUND
                TokenSTR = CStr(o)
                Return 0
            Case 9
                Dim days As Integer = CInt(Val(tok))
                If days <= 0 Then Return Db.E_BADPARAM
                Dim limit As String = DateTime.Now.AddDays(-days).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Db.Exec("delete from tokens where TerminalNum=? and coalesce(LastUsed, Created) < ?", t, limit)
                Return 0
        End Select
        Return Db.E_BADPARAM
    End Function

    Private Function TokenOf(ByVal tNum As String, ByVal pan As String) As String
        Dim o As Object = Db.Scalar("select Token from tokens where TerminalNum=? and PAN=?", tNum, pan)
        Return If(o Is Nothing, "", CStr(o))
    End Function

End Class
