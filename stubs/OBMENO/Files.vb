' Stand-in for the payment gateway's file services: batch TXT (Put/Get/Ack_BatchAnswersTXT), standing
' orders (HOK_Init, Put_HokRequestsZipFile, Get_HokAnswersTXT/ZipFile, Ack_HokAnswersZipFile) and the
' Priority multi-line file (PutMultiTransactionRequest_INTIN / GetMultiTransactionResults).
' Each request line is decided like a single transaction (Gateway.Decide) when the file arrives; the
' answers are kept in `files` and returned by the Get calls until acknowledged.
' Answer line (batch and HOK, CSV as Form1.13 HOK2OldIntOT96, Form1.15 and Form1.6 read it):
'   code,message,approval,UID,card last 4,slip number,acquirer,TransID,issuer,line number,,private reference
' INTIN answers are 138-character lines (Gateway.OldIntOT), as Form1.7 reads them.
Imports System.IO
Imports System.Text

Partial Public Class Service

    Public Function OBMENO_AshEMV_Put_BatchRequestsTXT(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal TxtFile As String) As Integer
        Return PutFile(TerminalNUM, Password, TransactionID, "TXT", TxtFile, Nothing)
    End Function

    Public Function OBMENO_AshEMV_Get_BatchAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef TxtFile As String) As Integer
        Return GetAnswer(TerminalNum, Password, TransactionID, TxtFile, Nothing)
    End Function

    Public Function OBMENO_AshEMV_Ack_BatchAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
        Return AckFile(TerminalNum, Password, TransactionID)
    End Function

    Public Function OBMENO_AshEMV_Put_HokRequestsZipFile(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal ZipFile() As Byte) As Integer
        If ZipFile Is Nothing OrElse ZipFile.Length = 0 Then Return Db.E_BADPARAM
        Dim text As String
        Try
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(New MemoryStream(ZipFile))
                Dim e As Ionic.Zip.ZipEntry = zip.Entries.FirstOrDefault(Function(x) Not x.IsDirectory)
                If e Is Nothing Then Return Db.E_BADPARAM
                Using ms As New MemoryStream()
                    e.Extract(ms)
                    text = Encoding.UTF8.GetString(ms.ToArray()).TrimStart(ChrW(&HFEFF)) ' a text file may open with a byte-order mark
                End Using
            End Using
        Catch ex As Exception
            Return Db.E_BADPARAM
        End Try
        Return PutFile(TerminalNUM, Password, TransactionID, "HOK", text, ZipFile)
    End Function

    Public Function OBMENO_AshEMV_Get_HokAnswersTXT(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef TxtFile As String) As Integer
        Return GetAnswer(TerminalNum, Password, TransactionID, TxtFile, Nothing)
    End Function

    Public Function OBMENO_AshEMV_Get_HokAnswersZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef BinFile() As Byte) As Integer
        Dim txt As String = ""
        Dim rc As Integer = GetAnswer(TerminalNum, Password, TransactionID, txt, BinFile)
        Return rc
    End Function

    Public Function OBMENO_AshEMV_Ack_HokAnswersZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
        Return AckFile(TerminalNum, Password, TransactionID)
    End Function

    Public Function OBMENO_PutMultiTransactionRequest_INTIN(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String) As Integer
        Dim id As String = TransactionID
        Return PutFile(TerminalNUM, Password, id, "INTIN", IntIN, Nothing)
    End Function

    Public Function OBMENO_GetMultiTransactionResults(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef Answer As String) As Integer
        Return GetAnswer(TerminalNum, Password, TransactionID, Answer, Nothing)
    End Function

    ' Checks the card for a standing order (nothing is charged): approval references, UID and, when
    ' asked, the card's token (an existing one is reused).
    Public Function OBMENO_AshEMV_HOK_Init(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal HokDuration As Integer, ByVal HokCharges As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal CVV2 As String, ByVal ID As String, ByRef ManpikApprovalCode As String, ByRef ManpikApprovalNum As String, ByRef SolekApprovalCode As String, ByRef SolekApprovalNum As String, ByVal Addendum1Settl As String, ByRef UID As String, ByRef TruncPAN As String, ByRef AshStatus As String, ByRef AshStatusDesc As String, ByRef IntOTxml As String, ByRef ErrorDesc As String, ByVal GenerateToken As Integer, ByRef Token As String, ByRef ApprovalDate As String, ByRef ApprovalTime As String) As Integer
        Dim q As New TxRequest With {.TerminalNum = If(TerminalNUM, ""), .Password = Password, .TransID = TransactionID, .PrmJ = 2,
            .PAN = PAN, .Expiry = Expiry, .Sum = 0, .CVV2 = CVV2, .ID = ID, .TransRef = Addendum1Settl}
        Dim r As TxResult = Gateway.Decide(q)
        AshStatus = r.Code.ToString
        AshStatusDesc = r.Desc
        IntOTxml = r.Xml
        TruncPAN = r.Last4
        If Not r.Approved Then
            ErrorDesc = r.Desc
            Return r.Code
        End If
        If If(TransactionID, "") = "" Then TransactionID = Gateway.NewTransID()
        ManpikApprovalCode = Gateway.NewApprovalCode()
        ManpikApprovalNum = Gateway.NewApprovalCode()
        SolekApprovalCode = ManpikApprovalCode
        SolekApprovalNum = ManpikApprovalNum
        UID = Gateway.NewUID()
        ApprovalDate = DateTime.Now.ToString("yyyyMMdd")
        ApprovalTime = DateTime.Now.ToString("HHmmss")
        ErrorDesc = ""
        If GenerateToken = 1 Then
            Dim cardPan As String = "", te As String = ""
            Gateway.ResolvePAN(TerminalNUM.Trim, q.PAN, cardPan, te)
            Dim tok As String = ""
            Dim rc As Integer = OBMENO_TokenHandler(TerminalNUM, Password, 1, tok, cardPan, "")
            If rc = Db.E_TOKEN_EXISTS Then rc = OBMENO_TokenHandler(TerminalNUM, Password, 7, tok, cardPan, "")
            If rc <> 0 Then
                AshStatus = rc.ToString
                AshStatusDesc = Db.ErrText(rc)
                ErrorDesc = AshStatusDesc
                Return rc
            End If
            Token = tok
        End If
        Return 0
    End Function

    ' Decides every line now and keeps the answers. Kind: TXT, HOK or INTIN.
    Private Function PutFile(ByVal tNum As String, ByVal pwd As String, ByRef transID As String, ByVal kind As String, ByVal text As String, ByVal zip As Byte()) As Integer
        If Db.Terminal(tNum, pwd) Is Nothing Then Return Db.E_LOGIN
        If If(transID, "").Trim = "" Then transID = Gateway.NewTransID()
        transID = transID.Trim
        If CInt(Db.Scalar("select count(*) from files where TransID=?", transID)) > 0 Then Return Db.E_DUPLICATE
        Dim lines As String() = If(text, "").Replace(vbCr, "").Split(CChar(vbLf))
        If lines.All(Function(x) x.Trim = "") Then Return Db.E_BADPARAM
        Dim ans As New List(Of String)
        Dim n As Integer = 0
        For Each line As String In lines
            If line.Trim = "" Then
                If kind = "HOK" Then ans.Add("")
                Continue For
            End If
            n += 1
            Dim q As TxRequest = If(kind = "INTIN", IntInRequest(line), CsvRequest(line, kind))
            q.TerminalNum = tNum
            q.Password = pwd
            q.TransID = Gateway.NewTransID()
            q.TransCode = If(kind = "HOK", "הוראות קבע", "קובץ")
            Dim r As TxResult = Gateway.Decide(q)
            If kind = "INTIN" Then
                ans.Add(If(r.Approved, Gateway.OldIntOT(r.Xml), Gateway.OldIntOT(Gateway.DeclineXml(r, q), True)))
            Else
                Dim x As String = r.Xml
                ans.Add(String.Join(",", {r.Code.ToString, r.Desc.Replace(",", " "), r.ApprovalCode, r.UID, r.Last4,
                    Gateway.XmlValue(x, "SlipNum"), Gateway.XmlValue(x, "Solek"), r.TransID, Gateway.XmlValue(x, "Manpik"),
                    n.ToString, "", If(q.TransRef, "").Replace(",", " ")}))
            End If
        Next
        Dim answer As String = If(kind = "HOK", String.Join(vbCrLf, ans), String.Join(vbLf, ans) & vbLf)
        Dim answerZip As Byte() = Nothing
        If kind = "HOK" Then
            Using ms As New MemoryStream()
                Using z As New Ionic.Zip.ZipFile(Encoding.UTF8)
                    z.AddEntry(transID & ".ANS", Encoding.UTF8.GetBytes(answer))
                    z.Save(ms)
                End Using
                answerZip = ms.ToArray()
            End Using
        End If
        Db.Insert("files", "TransID", transID, "TerminalNum", tNum.Trim, "Kind", kind, "Request", text, "RequestZip", zip,
                  "Answer", answer, "AnswerZip", answerZip, "Acked", 0, "Created", Db.NowText())
        Return 0
    End Function

    Private Function GetAnswer(ByVal tNum As String, ByVal pwd As String, ByVal transID As String, ByRef text As String, ByRef zip As Byte()) As Integer
        If Db.Terminal(tNum, pwd) Is Nothing Then Return Db.E_LOGIN
        Dim t As DataTable = Db.Query("select * from files where TransID=? and TerminalNum=? and Acked=0", If(transID, "").Trim, tNum.Trim)
        If t.Rows.Count = 0 Then Return Db.E_NOFILE
        text = t.Rows(0)("Answer").ToString
        If t.Rows(0)("AnswerZip") IsNot DBNull.Value Then
            zip = DirectCast(t.Rows(0)("AnswerZip"), Byte())
        Else
            Using ms As New MemoryStream()
                Using z As New Ionic.Zip.ZipFile(Encoding.UTF8)
                    z.AddEntry(transID.Trim & ".ANS", Encoding.UTF8.GetBytes(text))
                    z.Save(ms)
                End Using
                zip = ms.ToArray()
            End Using
        End If
        Return 0
    End Function

    Private Function AckFile(ByVal tNum As String, ByVal pwd As String, ByVal transID As String) As Integer
        If Db.Terminal(tNum, pwd) Is Nothing Then Return Db.E_LOGIN
        If Db.Exec("update files set Acked=1 where TransID=? and TerminalNum=?", If(transID, "").Trim, tNum.Trim) = 0 Then Return Db.E_NOFILE
        Return 0
    End Function

    ' Batch line: card or token, expiry MMYY, sum (negative = refund), approval code, private reference,
    ' currency (or fail-reason number), CVV2, ID, UID of a J5 hold to capture (.REQ files, Form1.7/1.13/1.15).
    ' HOK line (20 fields, Form1.6): card or token, sum, expiry YYMM, currency, -, CVV2, ID, ..., private reference (19).
    Private Function CsvRequest(ByVal line As String, ByVal kind As String) As TxRequest
        Dim f As String() = line.Split(","c).Select(Function(x) x.Trim).ToArray()
        Dim g As Func(Of Integer, String) = Function(i) If(i < f.Length, f(i), "")
        Dim q As New TxRequest
        Dim sum As Double
        If kind = "HOK" AndAlso f.Length >= 20 Then
            q.PAN = g(0)
            sum = Val(g(1))
            q.Expiry = g(2)
            q.Currency = If(Val(g(3)) > 0, CInt(Val(g(3))), 376)
            q.CVV2 = g(5)
            q.TransRef = g(19)
        Else
            q.PAN = g(0)
            Dim e As String = g(1)
            q.Expiry = If(e.Length = 4, e.Substring(2, 2) & e.Substring(0, 2), e)
            sum = Val(g(2))
            Dim ap As String = g(3)
            If ap <> "" AndAlso ap.Length <= 7 AndAlso Gateway.Digits(ap) = ap AndAlso CInt(ap) <> 0 Then q.ApprovalCode = ap
            q.TransRef = g(4)
            q.Currency = If({840, 978, 826, 124, 36}.Contains(CInt(Val(g(5)))), CInt(Val(g(5))), 376)
            q.CVV2 = g(6)
            q.ID = g(7)
            q.CaptureUID = g(8)
        End If
        q.TransType = If(sum < 0, "53", "01")
        q.Sum = Math.Abs(sum)
        Return q
    End Function

    ' Priority INT_IN line: B card (B^ token), T expiry MMYY, C sum in agorot, D type(2) terms(1) currency(1) ..,
    ' E approval code, F/G first/fixed payment (agorot), H payments, JA J parameter, Y ID, X reference (last).
    Private Function IntInRequest(ByVal line As String) As TxRequest
        Dim q As New TxRequest
        Dim s As String = line
        Dim xi As Integer = s.ToUpper.IndexOf("X"c)
        If xi >= 0 Then
            q.TransRef = s.Substring(xi + 1).Trim
            s = s.Substring(0, xi)
        End If
        Dim u As String = s.ToUpper
        Dim num As Func(Of String, String) = Function(tag)
                                                 Dim i As Integer = u.IndexOf(tag)
                                                 If i < 0 Then Return ""
                                                 Dim j As Integer = i + tag.Length
                                                 Dim k As Integer = j
                                                 While k < u.Length AndAlso Char.IsDigit(u(k))
                                                     k += 1
                                                 End While
                                                 Return u.Substring(j, k - j)
                                             End Function
        Dim fixedLen As Func(Of String, Integer, String) = Function(tag, n)
                                                               Dim i As Integer = u.IndexOf(tag)
                                                               If i < 0 Then Return ""
                                                               Return s.Substring(i + tag.Length, Math.Min(n, s.Length - i - tag.Length))
                                                           End Function
        Dim bt As Integer = u.IndexOf("B^")
        If bt >= 0 Then
            q.PAN = s.Substring(bt + 1, Math.Min(33, s.Length - bt - 1)).Trim
            u = u.Remove(bt, Math.Min(34, u.Length - bt))
            s = s.Remove(bt, Math.Min(34, s.Length - bt))
        Else
            q.PAN = num("B")
        End If
        Dim e As String = fixedLen("T", 4)
        q.Expiry = If(e.Length = 4, e.Substring(2, 2) & e.Substring(0, 2), e)
        q.Sum = Val(num("C")) / 100
        Dim d As String = fixedLen("D", 6)
        If d.StartsWith("51") OrElse d.StartsWith("53") Then q.TransType = "53"
        If d.Length >= 3 AndAlso Char.IsDigit(d(2)) AndAlso d(2) <> "0"c Then q.CreditTerms = CInt(d.Substring(2, 1))
        If d.Length >= 4 AndAlso d(3) = "2"c Then q.Currency = 840
        Dim ap As String = fixedLen("E", 7)
        If ap <> "" AndAlso ap <> "0000000" Then q.ApprovalCode = ap
        q.Payment1 = Val(num("F")) / 100
        q.PaymentN = Val(num("G")) / 100
        q.Payments = CInt(Val(num("H")))
        Dim jx As String = fixedLen("JA", 1)
        If jx <> "" AndAlso Char.IsDigit(jx(0)) Then q.PrmJ = CInt(jx)
        Dim y As String = num("Y")
        If y <> "" AndAlso y <> "000000000" Then q.ID = y
        Return q
    End Function

End Class
