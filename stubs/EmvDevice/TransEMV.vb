' Stand-in for the card reader's SDK, namespaces TransEMV (TransEMVDLL.StartBatch) and
' TransStructures (StartBatchOut), as src/AshEMV_Module.vb AshEMV_Transmit uses them. No switch is
' called: StartBatch "transmits" the terminal's pending transactions file (lines written by
' clsRequestTreatment.AshGen), writes the terminal's parameter files (config.txt, bintable.txt,
' cakey.txt; chkPinPad_Init reads their first lines) and a transmit report (dump.txt), and gives
' the report and a receipt number.
Imports System.Text

Namespace TransStructures

    Public Class StartBatchOut
        Public TransactionsReport As String = ""
        Public ReceiptNo As String = ""
    End Class

End Namespace

Namespace TransEMV

    Public Class TransEMVDLL
        Private ReadOnly _folder As String

        Public Sub New(ByVal terminalFolder As String, ByVal debugMode As Boolean)
            _folder = TerminalFiles.NormalizePath(terminalFolder)
        End Sub

        ''' <summary>0 on success; 1 when the terminal folder is missing, 2 on any other error.</summary>
        Public Function StartBatch(ByVal transFile As String, ByRef result As TransStructures.StartBatchOut) As Integer
            If _folder = "" OrElse Not Directory.Exists(_folder) Then Return 1
            Try
                Dim serial As String = TerminalFiles.SerialOf(_folder)
                Dim cfg As Dictionary(Of String, String) = TerminalFiles.ReadConfig(_folder)
                Dim termName As String = If(cfg.ContainsKey("TermName"), cfg("TermName"), "Terminal " & serial)
                Dim fileNo As Integer = TerminalFiles.ConfigInt(cfg, "FileNo", 1)
                Dim transmitNo As Integer = TerminalFiles.ConfigInt(cfg, "TransmitNo", 0) + 1

                Dim records As New List(Of String())
                Dim fn As String = TerminalFiles.NormalizePath(transFile)
                If fn <> "" AndAlso Not Path.IsPathRooted(fn) Then fn = Path.Combine(_folder, fn)
                If fn <> "" AndAlso File.Exists(fn) Then
                    For Each line As String In File.ReadAllLines(fn, Encoding.Default)
                        Dim f As String() = line.Split(";"c)
                        If f.Length >= TerminalFiles.TranFieldCount Then records.Add(f)
                    Next
                End If

                Dim sb As New StringBuilder
                sb.AppendLine("דו""ח שידור - מסוף " & serial & " (" & termName & ")")
                sb.AppendLine("תאריך: " & Now.ToString("dd/MM/yyyy HH:mm"))
                sb.AppendLine("מספר קבלה: " & transmitNo.ToString)
                sb.AppendLine("קובץ: " & fileNo.ToString("00"))
                sb.AppendLine(New String("-"c, 44))
                sb.AppendLine("SEQ  CARD  TYPE CUR      AMOUNT  AUTH")
                Dim totals As New SortedDictionary(Of String, Long())
                For Each f As String() In records
                    Dim amount As Long = 0
                    Long.TryParse(f(11), amount)
                    Dim isRefund As Boolean = (f(8) = "53")
                    If Not totals.ContainsKey(f(10)) Then totals(f(10)) = New Long() {0, 0, 0, 0}
                    Dim t As Long() = totals(f(10))
                    If isRefund Then
                        t(2) += 1 : t(3) += amount
                    Else
                        t(0) += 1 : t(1) += amount
                    End If
                    sb.AppendLine(f(3).PadLeft(4) & " " & f(4).PadLeft(5) & " " & f(8).PadLeft(4) & " " & f(10).PadLeft(3) & " " & (amount / 100).ToString("0.00").PadLeft(11) & "  " & f(15))
                Next
                sb.AppendLine(New String("-"c, 44))
                sb.AppendLine("עסקאות: " & records.Count.ToString)
                For Each kv As KeyValuePair(Of String, Long()) In totals
                    sb.AppendLine(kv.Key & ": חיובים " & kv.Value(0).ToString & " " & (kv.Value(1) / 100).ToString("0.00") &
                                  ", זיכויים " & kv.Value(2).ToString & " " & (kv.Value(3) / 100).ToString("0.00") &
                                  ", נטו " & ((kv.Value(1) - kv.Value(3)) / 100).ToString("0.00"))
                Next
                sb.AppendLine("פרמטרים עודכנו: config.txt, bintable.txt, cakey.txt")

                ' The batch is closed: the next transactions go into the next file.
                If records.Count > 0 Then fileNo = If(fileNo >= 99, 1, fileNo + 1)
                TerminalFiles.WriteParamFiles(_folder, serial, termName, fileNo, transmitNo)
                File.WriteAllText(Path.Combine(_folder, "dump.txt"), sb.ToString, TerminalFiles.FileEncoding)

                result = New TransStructures.StartBatchOut With {.TransactionsReport = sb.ToString, .ReceiptNo = transmitNo.ToString}
                Return 0
            Catch ex As Exception
                Return 2
            End Try
        End Function
    End Class

    ''' <summary>The terminal folder's files shared by the pin pad and the batch.</summary>
    Friend Module TerminalFiles
        Friend Const ConfigFile As String = "config.txt"
        Friend Const BinTableFile As String = "bintable.txt"
        Friend Const CaKeyFile As String = "cakey.txt"
        ''' <summary>Pending transactions, one line each (see TranRecord).</summary>
        Friend Const TranFile As String = "Tran.txt"
        Friend Const TranFieldCount As Integer = 17
        ''' <summary>The system's text encoding, as the program reads these files; UTF-8 without a BOM.</summary>
        Friend ReadOnly FileEncoding As Encoding = If(TypeOf Encoding.Default Is UTF8Encoding, New UTF8Encoding(False), Encoding.Default)

        ' From;To;Brand;Solek;CardName: the PAN's leading digits (as many as From has) in From..To.
        Private ReadOnly BinRows As String() = {
            "4;4;2;2;VISA",
            "51;55;1;1;MASTERCARD",
            "2221;2720;1;1;MASTERCARD",
            "34;34;3;3;AMEX",
            "37;37;3;3;AMEX",
            "36;36;5;4;DINERS",
            "300;305;5;4;DINERS"}

        ''' <summary>Backslash paths as the program gives them, on any OS.</summary>
        Friend Function NormalizePath(ByVal p As String) As String
            If p Is Nothing Then Return ""
            p = p.Trim
            If Path.DirectorySeparatorChar <> "\"c Then p = p.Replace("\"c, Path.DirectorySeparatorChar)
            If p.Length > 1 Then p = p.TrimEnd(Path.DirectorySeparatorChar)
            Return p
        End Function

        Friend Function SerialOf(ByVal folder As String) As String
            Return Path.GetFileName(NormalizePath(folder))
        End Function

        Friend Function HasParams(ByVal folder As String) As Boolean
            Return File.Exists(Path.Combine(folder, ConfigFile)) AndAlso File.Exists(Path.Combine(folder, BinTableFile)) AndAlso File.Exists(Path.Combine(folder, CaKeyFile))
        End Function

        ''' <summary>config.txt's key=value lines after its header line.</summary>
        Friend Function ReadConfig(ByVal folder As String) As Dictionary(Of String, String)
            Dim cfg As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim fn As String = Path.Combine(folder, ConfigFile)
            If Not File.Exists(fn) Then Return cfg
            Dim lines As String() = File.ReadAllLines(fn, Encoding.Default)
            For i As Integer = 1 To lines.Length - 1
                Dim p As Integer = lines(i).IndexOf("="c)
                If p > 0 Then cfg(lines(i).Substring(0, p).Trim) = lines(i).Substring(p + 1).Trim
            Next
            Return cfg
        End Function

        Friend Function ConfigInt(ByVal cfg As Dictionary(Of String, String), ByVal key As String, ByVal def As Integer) As Integer
            Dim v As Integer = def
            If cfg.ContainsKey(key) AndAlso Integer.TryParse(cfg(key), v) Then Return v
            Return def
        End Function

        ''' <summary>The first line of each file changes only with the parameters themselves.</summary>
        Friend Sub WriteParamFiles(ByVal folder As String, ByVal serial As String, ByVal termName As String, ByVal fileNo As Integer, ByVal transmitNo As Integer)
            File.WriteAllLines(Path.Combine(folder, ConfigFile), {
                "TERMINAL=" & serial & ";PARAMS=1",
                "TermName=" & termName,
                "FileNo=" & fileNo.ToString,
                "TransmitNo=" & transmitNo.ToString}, FileEncoding)
            Dim bins As New List(Of String) From {"BINTABLE;VERSION=1;ROWS=" & BinRows.Length.ToString}
            bins.AddRange(BinRows)
            File.WriteAllLines(Path.Combine(folder, BinTableFile), bins, FileEncoding)
            File.WriteAllLines(Path.Combine(folder, CaKeyFile), {"CAKEYS;VERSION=1;KEYS=0", "# simulated pin pad: no keys"}, FileEncoding)
        End Sub

        ''' <summary>Looks the PAN up in the folder's bintable.txt.</summary>
        Friend Function FindBin(ByVal folder As String, ByVal pan As String, ByRef brand As String, ByRef solek As String, ByRef cardName As String) As Boolean
            brand = "" : solek = "" : cardName = ""
            Dim fn As String = Path.Combine(folder, BinTableFile)
            If Not File.Exists(fn) Then Return False
            For Each line As String In File.ReadAllLines(fn, Encoding.Default).Skip(1)
                Dim f As String() = line.Split(";"c)
                If f.Length < 5 OrElse f(0).Length > pan.Length Then Continue For
                Dim lo As Long, hi As Long, head As Long
                If Not Long.TryParse(f(0), lo) OrElse Not Long.TryParse(f(1), hi) Then Continue For
                If Not Long.TryParse(pan.Substring(0, f(0).Length), head) Then Continue For
                If head >= lo AndAlso head <= hi Then
                    brand = f(2) : solek = f(3) : cardName = f(4)
                    Return True
                End If
            Next
            Return False
        End Function
    End Module

End Namespace
