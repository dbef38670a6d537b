' Stand-in for the card reader's SDK, namespace EmvPinpad: clsPinPad and its pinpadType, as
' src/AshEMV_Module.vb uses them. No device is opened: the simulated pin pad reads the card that
' is "inserted" from a text file SimCard.txt, looked up first in the terminal folder the caller
' works in and then beside the exe. Format (key=value lines, "#" starts a comment):
'     PAN=4580000000000000
'     EXPIRY=2712            (YYMM, as the SDK's expirationDate)
' No file, or no PAN in it, means no card in the reader.
Imports System.Text.RegularExpressions

Namespace EmvPinpad

    Public Class clsPinPad

        Public Enum pinpadType
            Unknown = 0
            VerifoneVX805 = 1
            IdtechIdVx = 2
            PAXModularityPed = 3
        End Enum

        Friend Const SimCardFile As String = "SimCard.txt"

        ''' <summary>The card in the simulated reader; False when there is none.</summary>
        Friend Shared Function ReadSimCard(ByVal workingDirectory As String, ByRef pan As String, ByRef expiry As String) As Boolean
            pan = ""
            expiry = ""
            Dim candidates As String() = {Path.Combine(workingDirectory, SimCardFile), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, SimCardFile)}
            For Each fn As String In candidates
                If Not File.Exists(fn) Then Continue For
                For Each line As String In File.ReadAllLines(fn)
                    Dim l As String = line.Trim
                    If l = "" OrElse l.StartsWith("#") OrElse Not l.Contains("=") Then Continue For
                    Dim key As String = l.Substring(0, l.IndexOf("="c)).Trim.ToUpperInvariant
                    Dim value As String = l.Substring(l.IndexOf("="c) + 1).Trim
                    If key = "PAN" Then pan = value.Replace(" ", "")
                    If key = "EXPIRY" Then expiry = value
                Next
                Return pan <> ""
            Next
            Return False
        End Function

        ''' <summary>A port name the simulated pad accepts: COMn, or an existing device path.</summary>
        Friend Shared Function IsValidPort(ByVal port As String) As Boolean
            If port Is Nothing Then Return False
            port = port.Trim
            If port.StartsWith("/") Then Return File.Exists(port)
            Return Regex.IsMatch(port, "^COM[0-9]{1,3}$", RegexOptions.IgnoreCase)
        End Function

    End Class

End Namespace
