' Stand-in for the card reader's SDK, namespace EmvInterface: clsRequestTreatment, clsInput,
' clsGlobal, clsSolekDetails and clsDescription, as src/AshEMV_Module.vb uses them. A plain
' stand-in: no device and no card switch. AshGen decides locally from the clsInput (card from the
' simulated pin pad, see EmvPinpad.vb, or keyed), in the terminal folder given in path.workingDirectory:
' the PAN's check digit, the expiry, the card's BIN in bintable.txt, amount, credit terms,
' installments, transaction type, currency and J; sums of 5,000.00 or more with no approval number
' get a referral (3). It writes IntOT.xml, and an approved charge or refund goes into Tran.txt for
' TransEMVDLL.StartBatch. It moves no money.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports TransEMV

Namespace EmvInterface

    Public Class clsPath
        Public workingDirectory As String = ""
    End Class

    Public Class clsInput
        Public clientInputPan As String = ""
        Public cvv2 As String = ""
        Public id As String = ""
        Public authorizationNo As String = ""
        Public authorizationCodeManpik As String = ""
        ''' <summary>YYMM.</summary>
        Public expirationDate As String = ""
        Public panEntryMode As String = ""
        Public currency As String = ""
        Public creditTerms As String = ""
        Public tranType As String = ""
        Public addendum1 As String = ""
        Public addendum2 As String = ""
        Public addendum1Settl As String = ""
        Public addendum2Settl As String = ""
        Public addendum3Settl As String = ""
        Public addendum4Settl As String = ""
        Public addendum5Settl As String = ""
        ' Sums in hundredths.
        Public amount As Integer = 0
        Public originalAmount As Integer = 0
        Public cashbackAmount As Integer = 0
        Public firstPayment As Integer = 0
        Public notFirstPayment As Integer = 0
        Public noPayments As Integer = 0
        Public parameterJ As Integer = 0
        Public termNo As Integer = 0
    End Class

    Public Class clsTag
        Public valueTag As String = ""
    End Class

    Public Class clsOutput
        Public xmlStr As New clsTag
        Public tranRecord As New clsTag
    End Class

    ''' <summary>What a slip is built from (filled by AshGen).</summary>
    Public Class clsReceipt
        Friend Status As Integer = -1
        Friend TermName As String = ""
        Friend Serial As String = ""
        Friend TermNo As String = ""
        Friend FileNo As String = ""
        Friend TermSeq As String = ""
        Friend Pan As String = ""
        Friend Brand As String = ""
        Friend Solek As String = ""
        Friend CardName As String = ""
        Friend Expiry As String = ""
        Friend EntryMode As String = ""
        Friend TranType As String = ""
        Friend CreditTerms As String = ""
        Friend Currency As String = ""
        Friend Amount As Long = 0
        Friend Cashback As Long = 0
        Friend NoPayments As Integer = 0
        Friend FirstPayment As Long = 0
        Friend NotFirstPayment As Long = 0
        Friend ParameterJ As Integer = 0
        Friend AuthNo As String = ""
        Friend Manpik As String = ""
        Friend Addendum1Settl As String = ""
        Friend TranTime As DateTime = Now
    End Class

    Public Class clsGlobal
        Public outputObj As New clsOutput
        Public receiptObj As New clsReceipt
    End Class

    Public Class clsSolekDetails
        Public TermName As String = ""
    End Class

    Public Class clsDescription
        Private Shared ReadOnly Texts As New Dictionary(Of Integer, String) From {
            {0, "העסקה אושרה"},
            {3, "יש להתקשר לחברת האשראי לקבלת אישור"},
            {10, "לא נקרא כרטיס במסופון"},
            {11, "המסופון אינו מחובר או שסוגו אינו ידוע"},
            {12, "חסרים קבצי פרמטרים למסוף - יש לבצע שידור"},
            {33, "מספר כרטיס לא תקין"},
            {36, "פג תוקף הכרטיס"},
            {37, "CVV2 לא תקין"},
            {39, "הכרטיס אינו נתמך במסוף"},
            {51, "סכום העסקה לא תקין"},
            {52, "נתוני התשלומים לא תקינים"},
            {53, "סוג אשראי לא תקין"},
            {54, "מטבע לא נתמך"},
            {55, "סוג עסקה לא תקין"},
            {56, "פרמטר J לא תקין"},
            {57, "עסקה מאולצת דורשת מספר אישור"}}

        ''' <summary>Throws for a code it does not know.</summary>
        Public Shared Function getAshStatusDescription(ByVal ashStatus As Integer) As String
            If Not Texts.ContainsKey(ashStatus) Then Throw New ArgumentOutOfRangeException(NameOf(ashStatus), ashStatus, "Unknown ashStatus")
            Return Texts(ashStatus)
        End Function
    End Class

    Public Class clsRequestTreatment
        Public path As New clsPath
        Public serialCommPort As String = ""
        Public pinpadDriverType As EmvPinpad.clsPinPad.pinpadType = EmvPinpad.clsPinPad.pinpadType.Unknown

        Private Const ReferralAmount As Long = 500000
        Private Const ReferralPhone As String = "0035555555"
        Private Shared ReadOnly Rnd As New Random()

        Private Function WorkFolder() As String
            If path.workingDirectory <> "" Then Return TerminalFiles.NormalizePath(path.workingDirectory)
            Return Directory.GetCurrentDirectory()
        End Function

        Private Function InFolder(ByVal name As String) As String
            Return System.IO.Path.Combine(WorkFolder(), name)
        End Function

        ''' <summary>Runs one transaction; returns its ashStatus (0 approved).</summary>
        Public Function AshGen(ByVal input As clsInput, ByVal glob As clsGlobal) As Integer
            Dim folder As String = WorkFolder()
            Dim r As New clsReceipt
            Dim cfg As Dictionary(Of String, String) = TerminalFiles.ReadConfig(folder)
            r.Serial = TerminalFiles.SerialOf(folder)
            r.TermName = If(cfg.ContainsKey("TermName"), cfg("TermName"), "")
            r.FileNo = TerminalFiles.ConfigInt(cfg, "FileNo", 1).ToString("00")
            r.TermNo = If(input.termNo > 0, input.termNo, 1).ToString("000")
            r.TranType = input.tranType.Trim
            r.CreditTerms = input.creditTerms.Trim
            r.Currency = input.currency.Trim
            r.Amount = input.amount
            r.Cashback = input.cashbackAmount
            r.NoPayments = input.noPayments
            r.FirstPayment = input.firstPayment
            r.NotFirstPayment = input.notFirstPayment
            r.ParameterJ = input.parameterJ
            r.Addendum1Settl = input.addendum1Settl
            r.TranTime = Now

            r.Status = Decide(input, folder, r)

            Dim tranFields As String() = {
                r.TranTime.ToString("yyyyMMddHHmmss"), r.FileNo, r.TermNo, r.TermSeq, Last4(r.Pan), r.Brand, r.Solek, r.Expiry,
                r.TranType, r.CreditTerms, r.Currency, r.Amount.ToString, r.NoPayments.ToString, r.FirstPayment.ToString,
                r.NotFirstPayment.ToString, r.AuthNo, r.ParameterJ.ToString}
            Dim record As String = If(r.Status = 0, String.Join(";", tranFields), "")
            ' J2 (check) and J5 (authorisation only) are not settled.
            If r.Status = 0 AndAlso r.ParameterJ <> 2 AndAlso r.ParameterJ <> 5 Then
                File.AppendAllText(InFolder(TerminalFiles.TranFile), record & vbCrLf, TerminalFiles.FileEncoding)
            End If

            Dim xml As String = BuildXml(r)
            Try
                File.WriteAllText(InFolder("IntOT.xml"), xml, Encoding.UTF8)
            Catch ex As Exception
            End Try

            glob.outputObj.xmlStr.valueTag = xml
            glob.outputObj.tranRecord.valueTag = record
            glob.receiptObj = r
            Return r.Status
        End Function

        Private Function Decide(ByVal input As clsInput, ByVal folder As String, ByVal r As clsReceipt) As Integer
            Dim pan As String = input.clientInputPan.Trim
            Dim expiry As String = input.expirationDate.Trim
            r.EntryMode = input.panEntryMode.Trim

            If pan.ToLower = "pinpad" Then
                If pinpadDriverType = EmvPinpad.clsPinPad.pinpadType.Unknown OrElse Not EmvPinpad.clsPinPad.IsValidPort(serialCommPort) Then Return 11
                If Not EmvPinpad.clsPinPad.ReadSimCard(folder, pan, expiry) Then Return 10
                r.EntryMode = "05"
            ElseIf pan.Contains("=") Then
                ' Track 2: PAN=YYMM...
                Dim p As Integer = pan.IndexOf("="c)
                expiry = If(pan.Length >= p + 5, pan.Substring(p + 1, 4), "")
                pan = pan.Substring(0, p).TrimStart(";"c)
            End If
            r.Pan = MaskPan(pan)
            r.Expiry = expiry

            If Not TerminalFiles.HasParams(folder) Then Return 12
            If Not LuhnOk(pan) Then Return 33
            If Not ExpiryOk(expiry) Then Return 36
            If input.cvv2.Trim <> "" AndAlso Not Regex.IsMatch(input.cvv2.Trim, "^[0-9]{3,4}$") Then Return 37
            If Not TerminalFiles.FindBin(folder, pan, r.Brand, r.Solek, r.CardName) Then Return 39
            If Not {0, 2, 4, 5}.Contains(r.ParameterJ) Then Return 56
            If Not {"01", "03", "06", "07", "53"}.Contains(r.TranType) Then Return 55
            If r.TranType = "03" AndAlso input.authorizationNo.Trim = "" Then Return 57
            If Not {"376", "840", "978"}.Contains(r.Currency) Then Return 54
            If Not {"1", "2", "3", "6", "8"}.Contains(r.CreditTerms) Then Return 53
            If r.Amount < 0 OrElse (r.Amount = 0 AndAlso r.ParameterJ <> 2) Then Return 51
            If r.Cashback < 0 OrElse r.Cashback > r.Amount OrElse (r.TranType = "06" AndAlso r.Cashback = 0) Then Return 51
            Select Case r.CreditTerms
                Case "8"
                    If r.NoPayments < 1 OrElse r.NoPayments > 98 OrElse r.FirstPayment <= 0 OrElse r.NotFirstPayment <= 0 Then Return 52
                    If r.FirstPayment + r.NoPayments * r.NotFirstPayment <> r.Amount Then Return 52
                Case "6"
                    If r.NoPayments < 0 OrElse r.NoPayments > 99 Then Return 52
                Case Else
                    If r.NoPayments <> 0 Then Return 52
            End Select

            If input.authorizationNo.Trim <> "" Then
                r.AuthNo = input.authorizationNo.Trim
                r.Manpik = If(input.authorizationCodeManpik.Trim <> "", input.authorizationCodeManpik.Trim, "5")
            Else
                If r.Amount >= ReferralAmount AndAlso r.ParameterJ <> 2 Then Return 3
                SyncLock Rnd
                    r.AuthNo = Rnd.Next(1000000, 10000000).ToString
                End SyncLock
                r.Manpik = "1"
            End If

            Dim seq As Integer = 1
            Dim tranFn As String = System.IO.Path.Combine(folder, TerminalFiles.TranFile)
            If File.Exists(tranFn) Then seq = File.ReadAllLines(tranFn).Count(Function(l) l.Trim <> "") + 1
            r.TermSeq = seq.ToString("0000")
            Return 0
        End Function

        Private Function BuildXml(ByVal r As clsReceipt) As String
            Dim sb As New StringBuilder
            Dim settings As New XmlWriterSettings With {.OmitXmlDeclaration = True}
            Using w As XmlWriter = XmlWriter.Create(sb, settings)
                w.WriteStartElement("IntOT")
                w.WriteElementString("ashStatus", r.Status.ToString)
                Dim desc As String = ""
                Try
                    desc = clsDescription.getAshStatusDescription(r.Status)
                Catch ex As Exception
                End Try
                w.WriteElementString("ashStatusDes", desc)
                w.WriteElementString("Pan", r.Pan)
                w.WriteElementString("Brand", r.Brand)
                w.WriteElementString("Solek", r.Solek)
                w.WriteElementString("CardName", r.CardName)
                w.WriteElementString("ExpirationDate", r.Expiry)
                w.WriteElementString("Amount", r.Amount.ToString)
                w.WriteElementString("CashbackAmount", r.Cashback.ToString)
                w.WriteElementString("Currency", r.Currency)
                w.WriteElementString("TranType", r.TranType)
                w.WriteElementString("CreditTerms", r.CreditTerms)
                w.WriteElementString("NoPayments", r.NoPayments.ToString)
                w.WriteElementString("FirstPayment", r.FirstPayment.ToString)
                w.WriteElementString("NotFirstPayment", r.NotFirstPayment.ToString)
                w.WriteElementString("ParameterJ", r.ParameterJ.ToString)
                w.WriteElementString("PANEntryMode", r.EntryMode)
                w.WriteElementString("Manpik", r.Manpik)
                w.WriteElementString("AuthManpikNo", r.AuthNo)
                w.WriteElementString("FileNo", r.FileNo)
                w.WriteElementString("TermNo", r.TermNo)
                w.WriteElementString("TermSeq", r.TermSeq)
                w.WriteElementString("spType", If(r.Status = 0, "99", "00"))
                w.WriteElementString("Addendum1Settl", r.Addendum1Settl)
                w.WriteElementString("TranDateTime", r.TranTime.ToString("yyyy-MM-ddTHH:mm:ss"))
                If r.Status = 3 Then
                    w.WriteElementString("telAuthAbility", "1")
                    w.WriteElementString("telNoCom", ReferralPhone)
                End If
                w.WriteEndElement()
            End Using
            Return sb.ToString
        End Function

        ''' <summary>Both slips from a receipt: customer's and merchant's; also written to fileName.txt and fileName + "cl.txt".</summary>
        Public Function BuildReceiptFromObj(ByVal receipt As clsReceipt, ByVal isCopy As Boolean, ByRef clientReceipt As String, ByRef merchantReceipt As String, ByVal fileName As String, ByVal copies As Integer) As Integer
            clientReceipt = ""
            merchantReceipt = ""
            If receipt Is Nothing OrElse receipt.Status < 0 Then Return 1
            merchantReceipt = Slip(receipt, True, isCopy)
            clientReceipt = Slip(receipt, False, isCopy)
            If fileName <> "" Then
                Dim n As Integer = Math.Max(1, copies)
                File.WriteAllText(InFolder(fileName & ".txt"), String.Concat(Enumerable.Repeat(merchantReceipt & vbCrLf, n)), TerminalFiles.FileEncoding)
                File.WriteAllText(InFolder(fileName & "cl.txt"), String.Concat(Enumerable.Repeat(clientReceipt & vbCrLf, n)), TerminalFiles.FileEncoding)
            End If
            Return 0
        End Function

        Private Shared Function Slip(ByVal r As clsReceipt, ByVal merchant As Boolean, ByVal isCopy As Boolean) As String
            Dim line As String = New String("-"c, 37)
            Dim sym As String = If(r.Currency = "840", "$", If(r.Currency = "978", "€", "₪"))
            Dim sb As New StringBuilder
            If r.TermName <> "" Then sb.AppendLine(r.TermName)
            sb.AppendLine("מסוף: " & r.Serial & "  קופה: " & r.TermNo)
            sb.AppendLine(r.TranTime.ToString("dd/MM/yyyy HH:mm"))
            sb.AppendLine(line)
            sb.AppendLine(r.CardName & " " & r.Pan)
            If r.Expiry.Length = 4 Then sb.AppendLine("תוקף: " & r.Expiry.Substring(2, 2) & "/" & r.Expiry.Substring(0, 2))
            sb.AppendLine("אופן הקלדה: " & EntryText(r.EntryMode))
            sb.AppendLine("עסקה: " & TranText(r.TranType))
            sb.AppendLine("אשראי: " & CreditText(r.CreditTerms))
            If r.ParameterJ = 2 Then sb.AppendLine("בדיקה בלבד (J2)")
            If r.ParameterJ = 5 Then sb.AppendLine("אישור בלבד (J5)")
            If r.NoPayments > 0 Then
                sb.AppendLine("תשלומים: " & r.NoPayments.ToString)
                If r.FirstPayment > 0 Then sb.AppendLine("תשלום ראשון: " & (r.FirstPayment / 100).ToString("0.00") & " " & sym)
                If r.NotFirstPayment > 0 Then sb.AppendLine("תשלום נוסף: " & (r.NotFirstPayment / 100).ToString("0.00") & " " & sym)
            End If
            sb.AppendLine("סכום: " & (r.Amount / 100).ToString("0.00") & " " & sym)
            If r.Cashback > 0 Then sb.AppendLine("מזומן (CASHBACK): " & (r.Cashback / 100).ToString("0.00") & " " & sym)
            If r.AuthNo <> "" Then sb.AppendLine("אישור: " & r.AuthNo)
            If r.TermSeq <> "" Then sb.AppendLine("קובץ: " & r.FileNo & "  עסקה: " & r.TermSeq)
            sb.AppendLine(line)
            Dim desc As String = ""
            Try
                desc = clsDescription.getAshStatusDescription(r.Status)
            Catch ex As Exception
                desc = "סטטוס " & r.Status.ToString
            End Try
            sb.AppendLine(desc)
            If merchant Then
                If r.Status = 0 AndAlso r.EntryMode = "51" Then sb.AppendLine("חתימת הלקוח: ______________")
                sb.AppendLine("העתק לבית העסק")
            Else
                sb.AppendLine("העתק ללקוח")
            End If
            If isCopy Then sb.AppendLine("** העתק **")
            Return sb.ToString
        End Function

        Private Shared Function EntryText(ByVal mode As String) As String
            Select Case mode
                Case "05" : Return "שבב"
                Case "00" : Return "פס מגנטי"
                Case "50" : Return "טלפוני"
                Case "51" : Return "חתימה"
                Case Else : Return mode
            End Select
        End Function

        Private Shared Function TranText(ByVal t As String) As String
            Select Case t
                Case "01" : Return "חיוב"
                Case "03" : Return "חיוב מאולץ"
                Case "06" : Return "CASHBACK"
                Case "07" : Return "מזומן"
                Case "53" : Return "זיכוי"
                Case Else : Return t
            End Select
        End Function

        Private Shared Function CreditText(ByVal c As String) As String
            Select Case c
                Case "1" : Return "רגיל"
                Case "2" : Return "אשראי +30"
                Case "3" : Return "חיוב מיידי"
                Case "6" : Return "קרדיט"
                Case "8" : Return "תשלומים"
                Case Else : Return c
            End Select
        End Function

        ''' <summary>Loads the terminal parameters into the pad on the given port.</summary>
        Public Function PinPadDeviceInitialize(ByVal terminalFolder As String, ByVal commPort As String) As Boolean
            Dim folder As String = TerminalFiles.NormalizePath(terminalFolder)
            If folder = "" OrElse Not Directory.Exists(folder) Then Return False
            If Not TerminalFiles.HasParams(folder) Then Return False
            If Not EmvPinpad.clsPinPad.IsValidPort(commPort) Then Return False
            Return pinpadDriverType <> EmvPinpad.clsPinPad.pinpadType.Unknown
        End Function

        ''' <summary>Software download to the pad: only checks what it would need.</summary>
        Public Function PinPadDownload(ByVal downloadFile As String, ByVal downloadVersion As String) As Boolean
            Dim folder As String = WorkFolder()
            If Not Directory.Exists(folder) OrElse Not TerminalFiles.HasParams(folder) Then Return False
            Return EmvPinpad.clsPinPad.IsValidPort(serialCommPort)
        End Function

        Public Function GetSolekDetails(ByVal solek As clsSolekDetails) As Integer
            Dim folder As String = WorkFolder()
            If Not File.Exists(InFolder(TerminalFiles.ConfigFile)) Then Return 12
            Dim cfg As Dictionary(Of String, String) = TerminalFiles.ReadConfig(folder)
            solek.TermName = If(cfg.ContainsKey("TermName"), cfg("TermName"), "")
            Return 0
        End Function

        Public Function GetCardName(ByVal pan As String, ByRef cardName As String, ByRef sErr As String) As Integer
            Dim brand As String = "", solek As String = ""
            cardName = ""
            sErr = ""
            If Not File.Exists(InFolder(TerminalFiles.BinTableFile)) Then
                sErr = clsDescription.getAshStatusDescription(12)
                Return 12
            End If
            If TerminalFiles.FindBin(WorkFolder(), pan.Trim, brand, solek, cardName) Then Return 0
            sErr = clsDescription.getAshStatusDescription(39)
            Return 39
        End Function

        Private Shared Function LuhnOk(ByVal pan As String) As Boolean
            If pan.Length < 8 OrElse pan.Length > 19 OrElse Not pan.All(Function(c) Char.IsDigit(c)) Then Return False
            Dim sum As Integer = 0
            For i As Integer = 0 To pan.Length - 1
                Dim d As Integer = AscW(pan(pan.Length - 1 - i)) - AscW("0"c)
                If i Mod 2 = 1 Then d *= 2 : If d > 9 Then d -= 9
                sum += d
            Next
            Return sum Mod 10 = 0
        End Function

        ''' <summary>YYMM, valid to the end of that month.</summary>
        Private Shared Function ExpiryOk(ByVal yymm As String) As Boolean
            Dim yy As Integer, mm As Integer
            If yymm.Length <> 4 OrElse Not Integer.TryParse(yymm.Substring(0, 2), yy) OrElse Not Integer.TryParse(yymm.Substring(2, 2), mm) Then Return False
            If mm < 1 OrElse mm > 12 Then Return False
            Return (2000 + yy) * 12 + mm >= Now.Year * 12 + Now.Month
        End Function

        Private Shared Function MaskPan(ByVal pan As String) As String
            If pan.Length < 10 Then Return If(pan.Length > 4, New String("*"c, pan.Length - 4) & Last4(pan), pan)
            Return pan.Substring(0, 6) & New String("*"c, pan.Length - 10) & Last4(pan)
        End Function

        Private Shared Function Last4(ByVal pan As String) As String
            Return If(pan.Length > 4, pan.Substring(pan.Length - 4), pan)
        End Function
    End Class

End Namespace
