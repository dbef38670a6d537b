Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Module Module1

    '-------------------------------------------
    Public gWS As New wsOBMENO.OBMENO_WebService
    Public PCI_WS_URL As String = "https://cc.paygateway.example/OBMENO_WebService.asmx"
    Public Dev_WS_URL As String = "https://secure.paygateway.example/wsdev/OBMENO_WebService.asmx"
    Public Local_WS_URL As String = "http://localhost:18703/OBMENO_WebService.asmx"

    Public LP_Url As String = "https://secure.paygateway.example/rmts/CCrOBMENO.aspx"
    Public WS_Url As String = "https://secure.paygateway.example/wsdev/OBMENO_WebService.asmx"
    '-------------------------------------------
    Public TransID As String = ""

    Public SlipFontSize As Integer = 9
    Public MNoteFN As String = AppPath & "\mNote.TXT"   'a global var to keep the monthly note file name
    Public CNoteFN As String = AppPath & "\cNote.TXT"   'a global var to keep the special note file name
    Public MultiTerminal As Boolean = False
    Public GarbeRio_ReportPrinterName As String = ""   ' changed name from _PrinterName to _ReportPrinterName - to enable slip and report directed to different printers
    Public GarbeRio_SlipPrinterName As String = ""   ' added var to enable a differnt slip printer
    Public NarrowSlipPrinter As Boolean = False
    Public RestoreFN As String = ""
    Public MultiRestoreFN As String = ""

    Public Work_Folder As String = "", DB_Folder As String = "", INIfolder As String = ""

    Public DB_FileName As String = "", DB_ReadOnly As String = "", DB_ReadWrite As String = ""

    Public sqlQuery As String = ""
    Public LocalDBfn As String = "", LocalDB_RW As String = ""


    Public SavedTerminalFN As String = ""


    ''' <summary>
    ''' A terminal number starting with "0" leaves the demo timer and warning as they are. Any other
    ''' value, including an empty string, turns both off.
    ''' </summary>
    Public Sub SetURLs(ByVal _Tnum As String)

        If Mid(_Tnum, 1, 1) = "0" Then
        Else
            Form1.DemoTimer.Enabled = False ' we do not need the timer if the reg number is > 0 - out of development state 
            Form1.lblDemoWarning.Visible = False
        End If

    End Sub

    Public Function WS_GenerateGUID(ByVal RemoveDash As Boolean) As String


        Dim ReturnCode As Integer = 0
        Dim GUID As String = ""

        ' Any nonzero return code from the service counts as failure, and an empty string is
        ' returned, so callers must check for "" before using the ID.
        ReturnCode = gWS.OBMENO_GetTransactionID(TerminalNum, TerminalPassword, GUID)


        If ReturnCode <> 0 Then


            GUID = ""

        ElseIf RemoveDash Then

            GUID = Replace(GUID, "-", "")

        End If

        Return GUID

    End Function


    ''' <summary>
    ''' Keeps only ASCII letters, digits and the characters in ExtraWhiteListChars, in their
    ''' original order. For example, "12-34 ab" with "-" gives "12-34ab".
    ''' </summary>
    Public Function WhiteListSanitate(ByVal String2Test As String, ByVal ExtraWhiteListChars As String) As String

        Dim I As Integer
        Dim Sample As String = ""
        Dim CleanSample As String = ""
        Dim WhiteListAlphabet As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Dim tstr As String = ""

        Try

            '-----------------------------------------------------------------
            ' in here we should pass only chars that exist in the whitelist
            '-----------------------------------------------------------------

            tstr = WhiteListAlphabet & ExtraWhiteListChars

            ' lets make sure that only chars that are included in the while list get through
            For Each chr As Char In String2Test
                If tstr.Contains(chr) = True Then CleanSample += chr
            Next

        Catch ex As Exception

            ' On any exception, such as a Nothing input string, the result is empty rather than
            ' partly cleaned.
            CleanSample = ""

        Finally

            WhiteListSanitate = CleanSample

        End Try


    End Function


End Module
