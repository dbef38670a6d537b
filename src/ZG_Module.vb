Option Compare Text

Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Ionic.Zip

''' <summary>
''' The field initializers below run when any member of this module is first used, including WMI
''' queries for the machine and Windows IDs and a Shell COM object, so that first call pays their
''' cost.
''' </summary>
Module ZG_Module

    ''' <summary>
    ''' Holds the same 36 symbols as the default ValidCharacters of CreateKey and IsGoodKey; key
    ''' characters are picked from such a set by 1-based position, so reordering it would change
    ''' every generated key.
    ''' </summary>
    Private Const VALID_CHARACTERS As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' Each &amp; is one key character slot for CountAmpersands and for VB Format, so this pattern
    ''' yields 16 characters in four dashed groups, the same layout as the sFormat default of
    ''' CreateKey and IsGoodKey.
    ''' </summary>
    Private Const DEFAULT_FORMAT As String = "&&&&-&&&&-&&&&-&&&&"
    Public PrintFont As Font
    Public FiletoPrint As IO.StreamReader
    Public _ProcessID As Long

#Region "Ini-File"
    ''' <summary>
    ''' Turns off WOW64 file-system redirection for the calling thread and stores the previous state
    ''' in oldvalue; ShowOSK calls it only on a 64-bit OS and pairs it with
    ''' Wow64EnableWow64FsRedirection, passing the same variable.
    ''' </summary>
    <DllImport("kernel32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> Public Function Wow64DisableWow64FsRedirection(ByRef oldvalue As Long) As Boolean
    End Function

    ''' <summary>
    ''' Restores redirection from the state saved by the disable call; it runs right after the
    ''' process start so later file access on this thread sees the normal redirected System32 again.
    ''' </summary>
    <DllImport("kernel32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> Public Function Wow64EnableWow64FsRedirection(ByRef oldvalue As Long) As Boolean
    End Function
#End Region

#Region "     Global Variables    "
    Public FlexPP_ClientID As String = ""
    Public FlexPP_TerminalID As String = ""
    Public FlexPP_TerminalNum As String = ""
    Public FlexPP_PosName As String = ""
    Public FlexPP_VUID As String = ""
    Public FlexPP_IniFN As String = ""
    Public UsernamePasswordFN As String = ""
    ''' <summary>
    ''' The three account fields are sent as form values with every request made by SMS4Free_SendSMS
    ''' and SMS4Free_ChkCredit.
    ''' </summary>
    Private SMS4Free_key As String = "<SMS4FREE_API_KEY>"
    Private SMS4Free_user As String = "<SMS4FREE_USER>"
    Private SMS4Free_pass As String = "<SMS4FREE_PASSWORD>"
    Private shObj As Object = CreateObject("Shell.Application")
    Public SystemLoaded As Boolean = False
    Public SystemActivated As Boolean = False
    Public GlobalStopFLG As Boolean = False
    ''' <summary>
    ''' Stays empty until GenerateMasterKey runs and fills it.
    ''' </summary>
    Public zgMasterKey As String = ""

    Public Eng_TelneraCredits As String = "Powered by TELNERA"
    Public Heb_TelneraCredits As String = "הופק באמצעות ארקום"
    ''' <summary>
    ''' Starts as a neutral value; Get_AppVersion can read the real version from the manifest.
    ''' </summary>
    Public AppVersion As String = "0.0.0.0"
    Public _UserName_ As String = ""
    Public _Password_ As String = ""
    ''' <summary>
    ''' Calls GetHW_PC_UUID during module initialization, so the first use of this module runs a WMI
    ''' query; when the board reports no usable UUID, the value is a hash of other hardware IDs
    ''' instead.
    ''' </summary>
    Public MachineUUID As String = GetHW_PC_UUID()
    ''' <summary>
    ''' Also a WMI query at module start; Get_WindowsSerialNUM returns an empty string on failure,
    ''' so __WindowsID can end with a bare dash.
    ''' </summary>
    Public WindowsSerial As String = Get_WindowsSerialNUM()
    Public UniqueMachineID As String = ""
    ''' <summary>
    ''' Module field initializers run in declaration order, so this field and the two below must
    ''' stay after MachineUUID and WindowsSerial, or they would read those fields before they are
    ''' set.
    ''' </summary>
    Public LicenseUniqueID As String = Application.ProductName & "_" & MachineUUID
    ''' <summary>
    ''' Spaces in the product name become underscores so the ID has none: a product "My App" with
    ''' UUID X gives "My_App-X".
    ''' </summary>
    Public __MachineID As String = Application.ProductName.Replace(" ", "_") & "-" & MachineUUID
    Public __WindowsID As String = Application.ProductName.Replace(" ", "_") & "-" & WindowsSerial
    ''' <summary>
    ''' Folder of the running assembly; AppExePath below is the full file path, and Get_AppVersion
    ''' appends ".manifest" to that path.
    ''' </summary>
    Public AppPath As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
    Public AppName As Object = Application.ProductName
    Public AppExePath As String = IO.Path.GetFullPath(Reflection.Assembly.GetExecutingAssembly().Location)
    ''' <summary>
    ''' Same file that GetMachineUniqueID writes; both build the path from Application.StartupPath.
    ''' </summary>
    Public MachineIDfn As String = Application.StartupPath & "\MachineUniqueID.DAT"
    Public TELNERA_FakeTerminal As String = "<FAKE_TERMINAL_ID>"
    Public TELNERA_FakePassword As String = "<FAKE_TERMINAL_PASSWORD>"
    Public TELNERA_TestTerminal As String = "<TEST_TERMINAL_ID>"
    Public TELNERA_TestPassword As String = "<TEST_TERMINAL_PASSWORD>"
    Public TELNERA_EMV_TestTerminal As String = "<EMV_TEST_TERMINAL_ID>"
    Public TELNERA_EMV_TestPassword As String = "<EMV_TEST_TERMINAL_PASSWORD>"
    Public pd As New System.Drawing.Printing.PrintDocument
    Public WS_MailSubject As String = "OBMENO WebService Notification"
    Public DBpathRO As String = ""
    Public DBpathRW As String = ""
    Public INIpath As String = ""
    Public Ready2Restart As Boolean = False
    Public CommonFolder As String = ""
    Public WS_BaseFolder As String = ""
    Public WS_WorkFolder As String = ""
    Public TerminalAssignedServer As String = ""
    Public TerminalEmail As String = ""
    Public TerminalNum As String = ""
    Public TerminalName As String = ""
    Public TerminalPassword As String = ""
    Public DBpath As String = ""
    Public SMS As Boolean = False
    Public Token As Boolean = False
    Public Test_TerminalNUM As String = ""
    Public SMTP_Server As String = ""
    Public SMTP_Sender As String = ""
    Public SMTP_User As String = ""
    Public SMTP_Password As String = ""
    Public SMTP_SendTO As String = ""
    Public SMTP_SendCC As String = ""
    Public SMTP_SendBCC As String = ""
    Public SMTP_SenderName As String = ""
    Public SMTP_ReplyTO As String = ""
    ''' <summary>
    ''' Seeded from the millisecond of the current time, so there are only 1000 possible seeds;
    ''' GetRandomNumber draws from this one shared instance.
    ''' </summary>
    Public MyRandomNumber As New System.Random(Now.Millisecond)
    Public TransparencyBackColor As Color = Color.Fuchsia
    Public __Default_Back_Color As Color = Color.Firebrick
    Public __Default_Text_Color As Color = Color.Yellow
    ''' <summary>
    ''' Read once at module start; later resolution changes or other monitors are not reflected in
    ''' these two values.
    ''' </summary>
    Public __ScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
    Public __ScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height

    ''' <summary>
    ''' Indexed (digit, form): digits 1 to 9, form 1 is the masculine word used when ans is 1 and
    ''' form 2 the feminine one; row 0 and column 0 stay Nothing and read as empty text when
    ''' concatenated.
    ''' </summary>
    Private nums(9, 2) As String
    ''' <summary>
    ''' Slots 1 to 9 hold the tens words, 10 and 11 the words for one and two hundred, 12 and 13 the
    ''' words for one and two thousand; hebrew and wordnum pick them by these fixed offsets.
    ''' </summary>
    Private asarot(13) As String

    ''' <summary>
    ''' Kept at module level so HideOSK can kill the same process ShowOSK started; it stays Nothing
    ''' until the first successful start.
    ''' </summary>
    Dim procOSK As Process = Nothing                   'Variable to hold the On Screen Keyboard .exe INSTANCE in memory.
    ''' <summary>
    ''' Full System32 path; a 32-bit process on 64-bit Windows sees this path redirected, which is
    ''' why ShowOSK switches redirection off around the start.
    ''' </summary>
    Dim OSK As String = "C:\Windows\System32\osk.exe"
#End Region

#Region "    Routine For  Displaying Numbers in Hebrew   "
    ''' <summary>
    ''' Refills both tables on every call; each public number-to-text function calls this first, and
    ''' wordnum calls it again, so the tables are filled before any lookup.
    ''' </summary>
    Private Sub SetNumericStringArrays()
        nums(1, 1) = "אחד"
        nums(2, 1) = "שני"
        nums(3, 1) = "שלושה"
        nums(4, 1) = "ארבעה"
        nums(5, 1) = "חמישה"
        nums(6, 1) = "שישה"
        nums(7, 1) = "שבעה"
        nums(8, 1) = "שמונה"
        nums(9, 1) = "תשעה"
        nums(1, 2) = "אחת"
        nums(2, 2) = "שתי"
        nums(3, 2) = "שלוש"
        nums(4, 2) = "ארבע"
        nums(5, 2) = "חמש"
        nums(6, 2) = "שש"
        nums(7, 2) = "שבע"
        nums(8, 2) = "שמונה"
        nums(9, 2) = "תשע"

        asarot(1) = "עשר"
        asarot(2) = "עשרים"
        asarot(3) = "שלושים"
        asarot(4) = "ארבעים"
        asarot(5) = "חמישים"
        asarot(6) = "שישים"
        asarot(7) = "שבעים"
        asarot(8) = "שמונים"
        asarot(9) = "תשעים"
        asarot(10) = "מאה"
        asarot(11) = "מאתיים"
        asarot(12) = "אלף"
        asarot(13) = "אלפיים"

    End Sub

    ''' <summary>
    ''' Converts a digit string to Hebrew words; ans picks masculine (1) or feminine (2) for the
    ''' final units word, and shever marks a fraction whose leading zeros must each be spoken.
    ''' FormatNumberComa splits the number into thousand groups, which are read from the most
    ''' significant down, with the thousand, million and billion words added after their groups.
    ''' Example: "1234" with ans 1 gives thousand, two hundred, thirty, and four in the masculine
    ''' form.
    ''' </summary>
    Private Function wordnum(ByVal num As String, ByVal ans As Integer, ByVal shever As Boolean) As String
        SetNumericStringArrays()
        Dim word As String = ""
        Dim i As Integer
        ' A string made only of zeros, the empty string included, returns the zero word; this also
        ' guarantees that the leading-zero loop below meets a nonzero digit and stops.
        If num.Replace("0", "") = "" Then Return "אפס "
        'Check for leading Zeros
        If shever = True Then
            ' For a fraction such as "05", each leading zero adds one zero word and is then
            ' removed, so "05" reads as zero, five, keeping the place of the digits after the
            ' decimal point.
            i = 0
            While num(i) = "0"
                word = word & "אפס "
                i = i + 1
            End While
            num = num.Remove(0, i)
        End If
        Dim numAfterComma As String    'check and make sure that if there's a negative number, it returns negative (-5 for example, not 5)
        Dim many As Integer
        Dim many1 As Integer
        Dim num1 As Integer
        Dim a As Integer
        Dim numGender As Integer
        ' A minus sign anywhere sets the minus word as the prefix, and every minus sign is then
        ' removed before the digits are read.
        If num.IndexOf("-") > -1 Then
            word = "מינוס "
            num = num.Replace("-", "")     'remove these chars from the string since they'll mess up the following logic
        End If
        ' Inserts thousands commas so that Split yields the three-digit groups: "1234567" becomes
        ' "1,234,567" and then the groups "1", "234" and "567".
        numAfterComma = FormatNumberComa(num)
        Dim temp() As String
        temp = Split(numAfterComma, ",")
        ' The single-group special cases are plain zero, the teens 11 to 19 (units word plus a
        ' teen suffix) and 10; everything else goes through the general loop.
        If UBound(temp) = 0 And CInt(temp(0)) = 0 Then
            word = "אפס "

        ElseIf UBound(temp) = 0 And CInt(temp(0)) < 20 And CInt(temp(0)) > 10 Then
            'return the correct hebrew write for 12, 14, 15 etc..
            word = nums(AscW(temp(0)(1)) - 48, ans)
            ' AscW minus 48 turns a digit character into its value; only the digit 2 gets the
            ' extra final letter, which gives the form of two used in twelve.
            If AscW(temp(0)(1)) - 48 = 2 Then
                word = word & "ם"
            End If
            ' The shorter suffix follows masculine units (ans 1) and the longer one feminine
            ' units, so 15 with ans 2 gives the feminine five followed by the longer suffix.
            If ans = 1 Then
                word = word & " עשר "
            Else
                word = word & " עשרה "
            End If

        ElseIf UBound(temp) = 0 And CInt(temp(0)) = 10 Then
            ' Ten alone has no units word, so only the suffix is written, after any minus prefix.
            If ans = 1 Then
                word = word & " עשר "
            Else
                word = word & " עשרה "
            End If

        Else
            ' After reversing, index 0 holds the units group and the top index the most
            ' significant one; the loop runs from the top down so words come out in reading order,
            ' with many equal to 1, 2 and 3 meaning thousands, millions and billions.
            Array.Reverse(temp)
            For many = UBound(temp) To 0 Step -1
                ' many1 walks the digits of one group from left to right, and num1 is the value of
                ' that digit.
                For many1 = 0 To (Len(temp(many)) - 1)
                    num1 = AscW(temp(many)(many1)) - 48
                    ' Zero digits add no word, but the code after this If still runs for them,
                    ' which matters for placing the "and" letter: in 105 the zero tens digit is
                    ' where the letter before five is added.
                    If num1 = 0 Then
                    Else
                        'If the number is in the 20's or 100's (or contains one zero after another (e.g: 102),
                        'we want the ones (01-09) digit to be hebrew(concatenate a "vav" in front of it )
                        If many1 = Len(temp(many)) - 2 And Len(temp(many)) >= 2 And CInt(temp(many)) Mod 100 < 20 Then
                            ' In a three-digit group such as 115 the teen comes from the units
                            ' digit (5) and is preceded by the "and" letter; a two-digit group
                            ' such as 15 is used whole.
                            If CInt(temp(many)) >= 99 Then
                                a = CInt(temp(many))
                                a = a Mod 10
                                word = word & "ו"
                            Else
                                a = CInt(temp(many))
                            End If
                            If a < 20 Then
                                ' In the units group the teen takes the caller's gender and the
                                ' loop exits, since the units digit has already been spoken.
                                If many = 0 Then
                                    word = word & nums(a Mod 10, ans)
                                    If a Mod 10 = 2 Then word = word & "ם"
                                    If ans = 1 Then
                                        word = word & " עשר "
                                    Else
                                        word = word & " עשרה "
                                    End If
                                    Exit For
                                End If
                                ' And binds tighter than Or, so this reads (many = 1 And value >
                                ' 10) Or many = 2 Or many = 3: thousands above ten, millions and
                                ' billions take masculine forms, while thousands up to ten and the
                                ' units group take feminine ones.
                                If many = 1 And CInt(temp(many)) > 10 Or many = 2 Or many = 3 Then
                                    numGender = 1
                                Else
                                    numGender = 2
                                End If
                                word = word & nums(a Mod 10, numGender)
                                If a Mod 10 = 2 Then word = word & "ם"
                                If numGender = 1 Then
                                    word = word & " עשר "
                                Else
                                    word = word & " עשרה "
                                End If
                                Exit For
                            End If
                        End If

                        ' The same gender rule applies to ordinary digits; the next line overrides
                        ' it for the final digit of the units group.
                        If many = 1 And CInt(temp(many)) > 10 Or many = 2 Or many = 3 Then
                            numGender = 1
                        Else
                            numGender = 2
                        End If

                        ' Only the last digit of the whole number follows the requested gender: in
                        ' 1234 with ans 1, four is masculine while the other digits keep the forms
                        ' chosen above.
                        If many = 0 And many1 = Len(temp(many)) - 1 Then numGender = ans

                        ' A thousands group of 1 or 2 is written as the single word for one or two
                        ' thousand (asarot 12 or 13), with no separate thousands word added later;
                        ' a million or billion group of 1 writes nothing here, so only the million
                        ' or billion word appears.
                        If many = 1 And CInt(temp(many)) <= 2 Then
                            word = word & asarot(11 + CInt(temp(many)))
                        ElseIf (many = 2 Or many = 3) And CInt(temp(many)) < 2 Then
                        Else
                            ' All other digits go through hebrew, which maps the digit's place in
                            ' its group to hundreds, tens or units.
                            word = word & hebrew(num1, many1, numGender, Len(temp(many)))
                        End If
                        If num1 <> 0 Then word = word & " "
                    End If

                    ' Finds the last nonzero digit of the group and writes the "and" letter right
                    ' after the digit before it, so 125 reads hundred, twenty, and-five, and 120
                    ' reads hundred, and-twenty.
                    If Len(temp(many)) > 1 Then
                        Dim lastNum As Integer

                        lastNum = Len(temp(many)) - 1
                        While temp(many)(lastNum) = "0" And lastNum <> 0
                            lastNum = lastNum - 1
                        End While

                        If many1 = lastNum - 1 Then word = word & "ו"

                    End If
                Next

                ' Thousands groups 3 to 9 drop the trailing space and add a letter plus the plural
                ' thousands word, turning the feminine digit into its construct form (three of
                ' thousands); 10 and above get the singular thousand word, and 1 and 2 were
                ' already written as whole words.
                If many = 1 Then
                    If CInt(temp(many)) > 2 Then
                        If CInt(temp(many)) < 10 Then
                            word = word.Remove(Len(word) - 1, 1)
                            word = word & "ת אלפים "
                        Else
                            word = word & "אלף "
                        End If
                    End If
                End If

                ' The million and billion words are added after their groups even when the group
                ' is 1, where no digit word was written.
                If many = 2 Then
                    word = word & "מליון "
                End If

                If many = 3 Then
                    word = word & "מיליארד "
                End If
            Next
        End If
        Return word

    End Function

    ''' <summary>
    ''' Maps one digit to its word by place: locl is shifted by 3 minus the group length so that
    ''' every group is treated as three digits, with position 0 for hundreds, 1 for tens and 2 for
    ''' units. In the group "34", digit 3 has locl 0 + 1 = 1 and gives the thirty word.
    ''' </summary>
    Private Function hebrew(ByVal numint As Integer, ByVal locl As Integer, ByVal min As Integer, ByVal leng As Integer) As String

        locl = locl + (3 - leng)

        ' Hundreds: 1 and 2 have whole words (asarot 10 and 11); 3 to 9 use the feminine digit
        ' followed by the plural hundreds word.
        If locl = 0 Then
            If numint = 1 Or numint = 2 Then
                Return asarot(numint + 9)
            Else
                Return nums(numint, 2) + " מאות"
            End If

        ElseIf locl = 1 Then
            Return asarot(numint)

        Else
            ' Units use the gender passed in min, and two gets the extra final letter.
            If numint = 2 Then Return nums(numint, min) + "ם"
            Return (nums(numint, min))
        End If

    End Function

    ''' <summary>
    ''' Groups the integer part in threes from the right and re-attaches the sign and the fractional
    ''' part unchanged: "-1234567.89" gives "-1,234,567.89". The loop counts i down from the length
    ''' and adds a comma before each digit whose remaining count is a multiple of three, except the
    ''' first.
    ''' </summary>
    Public Function FormatNumberComa(ByVal num2 As String) As String
        Dim num1 As String
        If num2.IndexOf(".") > -1 Then
            num1 = num2.Remove(num2.IndexOf("."), Len(num2) - num2.IndexOf("."))
        Else
            num1 = num2
        End If
        num1 = num1.Replace("-", "")

        Dim temp As String = ""
        If num2.IndexOf("-") > -1 Then
            temp = "-"
        End If

        Dim i As Integer
        Dim len1 As Integer
        len1 = Len(num1)
        For i = len1 To 1 Step -1
            ' For "1234" (length 4): i = 4 writes 1, i = 3 adds a comma and then 2, and i = 2 and
            ' i = 1 write 3 and 4, giving "1,234".
            If i Mod 3 = 0 And i <> Len(num1) Then temp = temp & ","
            temp = temp & Mid(num1, Len(num1) - i + 1, 1)
        Next

        If num2.IndexOf(".") > -1 Then temp = temp & num2.Remove(0, num2.IndexOf("."))

        Return temp

    End Function

    ''' <summary>
    ''' Spells a number with a masculine final units word; returns "" for "", "-", a minus sign
    ''' right before the point, or a trailing point.
    ''' </summary>
    Public Function Male_Num2Text(ByVal sNumber As String) As String
        Dim s As String = "" 'store returned string
        SetNumericStringArrays()

        If sNumber = "" Or sNumber = "-" Then Return "" 'if string is empty then return empty

        If sNumber.IndexOf(".") > -1 Then
            If sNumber(sNumber.IndexOf(".") - 1) = "-" Or sNumber.IndexOf(".") = Len(sNumber) - 1 Then Return ""
        End If
        'Check if had decimals
        If sNumber.IndexOf(".") > 0 Then
            ' CLng removes leading zeros from the integer part, so "007.5" reads as seven, and it
            ' throws for text that is not a number or exceeds Long; the fraction follows the point
            ' word with shever True, so "3.05" reads three, point, zero, five.
            s = wordnum(CStr(CLng(sNumber.Remove(sNumber.IndexOf("."), Len(sNumber) - sNumber.IndexOf(".")))), 1, False)
            s = s + "נקודה "
            s = s + wordnum(sNumber.Remove(0, sNumber.IndexOf(".") + 1), 1, True)
        Else
            s = wordnum(sNumber, 1, False)
        End If
        'returns the string
        Return s
    End Function

    ''' <summary>
    ''' Works like Male_Num2Text, but the final units word of both the integer part and the fraction
    ''' is feminine.
    ''' </summary>
    Public Function Female_Num2Text(ByVal sNumber As String) As String
        'Hebrew Number to Text Conversion
        Dim s As String = "" 'store returned string
        SetNumericStringArrays()

        If sNumber = "" Or sNumber = "-" Then Return "" 'if string is empty then return empty
        If sNumber.IndexOf(".") > -1 Then
            If sNumber(sNumber.IndexOf(".") - 1) = "-" Or sNumber.IndexOf(".") = Len(sNumber) - 1 Then Return ""
        End If
        'Check if had decimals
        If sNumber.IndexOf(".") > 0 Then
            s = wordnum(CStr(CLng(sNumber.Remove(sNumber.IndexOf("."), Len(sNumber) - sNumber.IndexOf(".")))), 2, False)
            s = s + "נקודה "
            s = s + wordnum(sNumber.Remove(0, sNumber.IndexOf(".") + 1), 2, True)
        Else
            s = wordnum(sNumber, 2, False)
        End If
        'returns the string
        Return s
    End Function

    ''' <summary>
    ''' Reads an amount as shekels: the integer part in masculine forms and the shekel abbreviation,
    ''' and with a fraction the word for plus, the fraction in feminine forms and the agorot
    ''' abbreviation. The fraction digits are read as a whole number, so "10.50" says fifty agorot
    ''' and "10.5" says five.
    ''' </summary>
    Public Function Money_Num2Text(ByVal sNumber As String) As String
        Dim s As String = "" 'store returned string
        SetNumericStringArrays()
        If sNumber = "" Or sNumber = "-" Then Return "" 'if string is empty then return empty
        If sNumber.IndexOf(".") > -1 Then
            If sNumber(sNumber.IndexOf(".") - 1) = "-" Or sNumber.IndexOf(".") = Len(sNumber) - 1 Then Return ""
        End If
        'Check if had decimals
        If sNumber.IndexOf(".") > 0 Then
            s = wordnum(CStr(CLng(sNumber.Remove(sNumber.IndexOf("."), Len(sNumber) - sNumber.IndexOf(".")))), 1, False)
            s = s + "ש'ח ועוד "
            s = s + wordnum(sNumber.Remove(0, sNumber.IndexOf(".") + 1), 2, True)
            s = s + "אג'"
        Else
            s = wordnum(sNumber, 1, False)
            s = s + "ש'ח "
        End If
        'returns the string
        Return s
    End Function
#End Region

#Region "     Dates    "
    ''' <summary>
    ''' Int((month - 1) / 3) * 3 + 1 is the first month of the quarter: month 5 gives Int(1.33) * 3
    ''' + 1 = 4, so the result is day 1 of month 4 at midnight.
    ''' </summary>
    Public Function BeginOfQuarter(ByVal dtmDate As DateTime) As DateTime
        Return DateSerial(Year(dtmDate), Int((Month(dtmDate) - 1) / 3) * 3 + 1, 1)
    End Function

    ''' <summary>
    ''' Month index + 4 with day 0: DateSerial treats day 0 as the last day of the previous month,
    ''' so month 5 gives 1 * 3 + 4 = 7, day 0, which is the last day of month 6.
    ''' </summary>
    Public Function EndOfQuarter(ByVal dtmDate As DateTime) As DateTime
        Return DateSerial(Year(dtmDate), Int((Month(dtmDate) - 1) / 3) * 3 + 4, 0)
    End Function

    ''' <summary>
    ''' Returns less than zero, zero or greater than zero as DT1 is earlier than, equal to or later
    ''' than DT2; the time of day counts.
    ''' </summary>
    Public Function CompareDates(ByVal DT1 As Date, DT2 As Date) As Integer
        CompareDates = DateTime.Compare(DT1, DT2)
    End Function

    ''' <summary>
    ''' On an exception it returns Nothing, which for DateTime is DateTime.MinValue, so callers can
    ''' test for that value.
    ''' </summary>
    Public Function GetFileLastWriteTime(ByVal FN As String) As DateTime
        Dim fi As IO.FileInfo
        Try
            fi = My.Computer.FileSystem.GetFileInfo(FN)
            GetFileLastWriteTime = fi.LastWriteTime
        Catch ex As Exception
            Dim ans As String = ex.Message()
            GetFileLastWriteTime = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same pattern for the creation time, with DateTime.MinValue on an exception.
    ''' </summary>
    Public Function GetFileCreationTime(ByVal FN As String) As DateTime
        Dim fi As IO.FileInfo
        Try
            fi = My.Computer.FileSystem.GetFileInfo(FN)
            GetFileCreationTime = fi.CreationTime
        Catch ex As Exception
            Dim ans As String = ex.Message()
            GetFileCreationTime = Nothing
        End Try
    End Function

    'Returns the beginning of Month date for a given date
    Public Function BeginOfMonth(ByVal dtDate As DateTime) As DateTime
        BeginOfMonth = dtDate      'get copied from it

        ' Subtracts Day - 1 days, so day 17 goes back 16 days to day 1; the time of day is dropped
        ' on the next step.
        BeginOfMonth = BeginOfMonth.AddDays((0 - (BeginOfMonth.Day - 1)))

        BeginOfMonth = BeginOfMonth.Date    'get rid of time part.
    End Function

    'Returns the end of the month date for a given date
    Public Function EndOfMonth(ByVal dtDate As DateTime) As DateTime
        ' AddMonths clamps to the length of the target month, and subtracting that date's day
        ' number lands on the last day of the original month: from January 31 it reaches the end
        ' of February, then goes back that many days to January 31.
        EndOfMonth = dtDate      'get copied from it

        'Get the next month
        EndOfMonth = EndOfMonth.AddMonths(1)

        'Go back days of given date to get the end of the month
        EndOfMonth = EndOfMonth.AddDays(0 - EndOfMonth.Day)

        'get rid of time part.
        EndOfMonth = EndOfMonth.Date
    End Function

    'Returns the first day in the week that given date and time belong to
    Public Function BeginOfWeek(ByVal dtDate As DateTime) As DateTime
        ' Counts the days since Sunday; the result keeps the time of day, unlike BeginOfMonth, so
        ' Wednesday at 15:00 goes back 3 days to Sunday at 15:00.
        Dim DIFF As Integer = 0
        DIFF = dtDate.DayOfWeek - DayOfWeek.Sunday            '0=Sunday, 1=Monday, ... ,etc

        BeginOfWeek = dtDate.AddDays((0 - CInt(DIFF)))
    End Function

    'Returns the last day in the week that given date and time belong to
    Public Function EndOfWeek(ByVal dtDate As DateTime) As DateTime
        ' Sunday of the same week plus six days gives Saturday, with the time of day kept.
        Dim DIFF As Integer = 0
        DIFF = dtDate.DayOfWeek - DayOfWeek.Sunday            '0=Sunday, 1=Monday, ... ,etc

        EndOfWeek = dtDate.AddDays((0 - CInt(DIFF)))
        EndOfWeek = EndOfWeek.AddDays(6)      'Add six days to get to the end of the week

    End Function

    'Get Week of the Year
    Public Function GetWeekOfYeer(ByVal dtDate As DateTime) As Integer
        ' Weeks start on Sunday, and week 1 is the week that holds January 1, which matches the
        ' numbering GetWeekBeginDate uses.
        Dim Week_of_Year As Integer = 0
        Week_of_Year = DatePart(DateInterval.WeekOfYear, dtDate,
                          FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Return Week_of_Year
    End Function

    'Get Week Begin Date (IncomingDate.Year, WeekNum)
    Public Function GetWeekBeginDate(ByVal dtDate As DateTime, ByVal WeekNum As Integer) As DateTime
        ' The string "01/01/" parses to January 1 under both day-first and month-first cultures,
        ' since day and month are both 01.
        Dim DIFF As Integer = 0
        'Jan.1 of the given year, and convert it into date data type.
        GetWeekBeginDate = CDate("01/01/" & Year(dtDate).ToString())

        'subtract the number of days of a week.
        DIFF = GetWeekBeginDate.DayOfWeek            '0=Sunday, 1=Monday, ... ,etc

        ' Backs up to the Sunday on or before January 1 and then adds whole weeks: if January 1 is
        ' a Tuesday (DIFF 2), week 1 starts two days earlier in the previous year, and week 3
        ' starts (3 - 1) * 7 - 2 = 12 days after January 1.
        GetWeekBeginDate = GetWeekBeginDate.AddDays(((WeekNum - 1) * 7) - DIFF)
    End Function

    'Get Week End Date (incoming.year, weeknum )
    Public Function GetWeekEndDate(ByVal dtDate As DateTime, ByVal WeekNum As Integer) As DateTime
        'First get the first day of the week in this year
        GetWeekEndDate = GetWeekBeginDate(dtDate, WeekNum)

        'Then Add six days to get to the end of the current week.
        GetWeekEndDate = GetWeekEndDate.AddDays(6)
    End Function

    'Convert a Date time type to an integer (whole OLE Automation days), Numeric2Date converts it back.
    Public Function Date2Numeric(ByVal dt As DateTime) As Int64
        ' Fix drops the fraction of the OLE Automation date, so every time on one day maps to the
        ' same whole-day number; -1 marks a failed conversion.
        Date2Numeric = 0
        Try
            Date2Numeric = CLng(Fix(dt.ToOADate()))
        Catch ex As Exception
            Date2Numeric = -1
        End Try
    End Function

    ''' <summary>
    ''' Converts the whole-day number back to midnight of that day; a value FromOADate rejects gives
    ''' Nothing, which is DateTime.MinValue.
    ''' </summary>
    Public Function Numeric2Date(ByVal OADate As Int64) As DateTime
        Try
            Numeric2Date = Date.FromOADate(OADate)
        Catch ex As Exception
            Numeric2Date = Nothing
        End Try
    End Function
#End Region

#Region "   Save Notes to JPG Files    "
    ''' <summary>
    ''' Draws a merchant note and a customer note side by side on a white 810 by 750 JPEG: the
    ''' merchant text starts at x 5, the customer text at x 405, and a vertical line at x 375 runs
    ''' from y 50 to 650. Text is drawn without wrapping, so long lines run past the divider or off
    ''' the image. On failure it shows the exception text in a message box and returns False.
    ''' </summary>
    Public Function BothNotes2JPG(ByVal mNote As String, ByVal cNote As String, ByVal fName As String) As Boolean
        Dim TextColor As Color = Color.Black
        Dim BgColor As Color = Color.White
        Dim FontName As String = "Courier New"
        Dim FontSize As Integer = 9
        Dim imgHeight As Integer = 750
        Dim imgWidth As Integer = 810
        Dim LineX As Integer = 375
        Dim LineTop As Integer = 50
        Dim LineBottom As Integer = 650
        Dim bmp As New Bitmap(imgWidth, imgHeight)
        Dim ret As Boolean = False
        Try
            ' Deletes an existing target first so the save below writes a new file.
            If IO.File.Exists(fName) Then IO.File.Delete(fName)
            Dim g As Graphics = Graphics.FromImage(bmp)
            Dim fnt As New Font(FontName, FontSize)
            Dim TextBrush As New SolidBrush(TextColor)
            Dim BackBrush As New SolidBrush(BgColor)
            g.FillRectangle(BackBrush, 0, 0, imgWidth, imgHeight)
            If mNote <> "" Then
                Dim ptMerchant As New PointF(5, 5)
                g.DrawString(mNote, fnt, TextBrush, ptMerchant)
            End If
            If cNote <> "" Then
                Dim ptCustomer As New PointF(405, 5)
                g.DrawString(cNote, fnt, TextBrush, ptCustomer)
            End If
            g.DrawLine(Pens.Black, LineX, LineTop, LineX, LineBottom)
            ' On Windows the directory separator is already a backslash, so this Replace leaves
            ' the path as it was given.
            bmp.Save(fName.Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
            bmp.Dispose()
            BackBrush.Dispose()
            TextBrush.Dispose()
            fnt.Dispose()
            g.Dispose()
            ret = True
        Catch ex As Exception
            ret = False
            MsgBox(ex.Message)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Renders text to a white JPEG sized from the longest line: the width is 10 pixels per
    ''' character plus 10 and the height is fixed at 1250, so a 40-character longest line gives an
    ''' image 410 pixels wide. Any failure is swallowed, and callers see no error.
    ''' </summary>
    Public Sub Note2JPG(ByVal txt2Print As String, ByVal fName As String, Optional ByVal Append As Boolean = False, Optional ByVal Narrow As Boolean = False)
        Dim TextColor As Color = Color.Black
        Dim BgColor As Color = Color.White
        Dim FontName As String = "Courier New"
        Dim FontSize As Integer = 11
        Dim imgHeight As Integer = 1250
        Dim imgWidth As Integer = 400
        Dim lines() As String
        Dim MaxLen As Integer = 0
        Dim i As Integer = 0
        Try
            ' Lines are split on LF only, so a CR left at the end of a line counts toward its
            ' length.
            lines = txt2Print.Split(vbLf)
            Dim bmp As Bitmap
            Dim g As Graphics
            Dim fnt As Font
            Dim TextBrush, BackBrush As SolidBrush
            Dim pt As PointF
            For i = 0 To lines.Length - 1
                If lines(i).Length > MaxLen Then MaxLen = lines(i).Length
            Next
            imgWidth = MaxLen * 10 + 10
            ' Narrow only shrinks the font from 11 to 8 points; the width computed above stays the
            ' same.
            If Narrow Then FontSize = 8
            ' With Append the existing file is not deleted, but the Save below still replaces it.
            If Not Append Then
                If IO.File.Exists(fName) Then IO.File.Delete(fName)
            End If
            bmp = New Bitmap(imgWidth, imgHeight)
            g = Graphics.FromImage(bmp)
            fnt = New Font(FontName, FontSize)
            TextBrush = New SolidBrush(TextColor)
            BackBrush = New SolidBrush(BgColor)
            g.FillRectangle(BackBrush, 0, 0, imgWidth, imgHeight)
            pt = New PointF(5, 5)
            g.DrawString(txt2Print, fnt, TextBrush, pt)
            bmp.Save(fName.Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
            bmp.Dispose()
            BackBrush.Dispose()
            TextBrush.Dispose()
            fnt.Dispose()
            g.Dispose()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "     Credit Card Functions    "
    ''' <summary>
    ''' Validates a card number with the Luhn check digit. Lengths 8 and 9 pass without a check;
    ''' lengths under 8, from 20 to 28, and over 37 fail. Lengths 29 to 37 still run the check,
    ''' skipping non-digits but keeping their positions. For "4111111111111111" the doubled digits
    ''' (4 and seven 1s) give 8 + 14 and the others give 7, a total of 29, so the expected check
    ''' digit is 10 - 9 = 1, which matches.
    ''' </summary>
    Public Function CheckCC(ByVal CCNo As String) As Boolean
        Dim x, Factor, Digit, Sum
        If CCNo.Length = 8 Or CCNo.Length = 9 Then Return True
        If CCNo.Length < 8 Or CCNo.Length > 37 Then Return False
        If CCNo.Length > 19 And CCNo.Length < 29 Then Return False
        Try
            Sum = 0
            CCNo = CCNo
            ' Factor aligns the doubling to the check digit: with an even length (Factor 0) odd
            ' positions are doubled, and with an odd length (Factor 2) even positions are, so the
            ' digit just left of the check digit is always doubled.
            Factor = 2 * (Len(CCNo) Mod 2)
            ' Walks positions Len - 1 down to 1 with 1-based Mid, covering every character except
            ' the last, which is the check digit compared below.
            For x = Len(CCNo) - 1 To 1 Step -1
                Digit = Mid(CCNo, x, 1)
                If IsNumeric(Digit) Then
                    Select Case (x Mod 2) + Factor
                        Case 0, 3
                            Sum = Sum + CInt(Digit)
                        Case 1, 2
                            Digit = CInt(Digit) * 2
                            If Digit > 9 Then
                                ' A doubled digit above 9 adds its digit sum: 14 adds 1 + 4 = 5.
                                Sum = Sum + Digit \ 10 + (Digit - 10)
                            Else
                                Sum = Sum + Digit
                            End If
                    End Select
                End If
            Next
            ' The check digit is the value that brings the sum to a multiple of 10; a sum already
            ' ending in 0 gives 10, which is mapped to 0.
            Sum = 10 - (Sum Mod 10)
            If Sum > 9 Then Sum = 0
            ' The comparison is with the last character as text, so a non-digit final character
            ' never matches.
            Return CStr(Sum) = Right(CCNo, 1)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a Hebrew brand label from the length and first digit alone, with no range or
    ''' check-digit test; lengths 8 and 9 map to a single label whatever the digits, and any other
    ''' combination without a rule gives "".
    ''' </summary>
    Public Function QuickCardBrand(ByVal CC_PAN As String) As String
        Dim Brand As String = ""
        Dim n As Integer = 0
        Dim FirstDigit As String = ""
        n = CC_PAN.Length
        If n = 0 Or n > 19 Then Return ""
        Try
            FirstDigit = Mid(CC_PAN, 1, 1)
            Select Case n
                Case 11, 13
                    If FirstDigit = "4" Then Brand = "ויזה"
                Case 14
                    If FirstDigit = "3" Then Brand = "דיינרס"
                Case 15
                    If FirstDigit = "3" Then Brand = "אמריקן אקספרס"
                Case 16
                    If FirstDigit = "3" Then Brand = "JCB"
                    If FirstDigit = "4" Then Brand = "ויזה"
                    If FirstDigit = "5" Then Brand = "מאסטר קארד"
                Case 19
                    If FirstDigit = "4" Then Brand = "ויזה"
                Case 8
                    Brand = "ישראכרט"
                Case 9
                    Brand = "ישראכרט"
            End Select
            Return Brand
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the card number from manual or track input: up to 19 characters the input comes back
    ''' as it is; 20 to 28 or over 37 characters give ""; 29 to 37 characters are treated as track
    ''' data, which must contain "=" after its first character.
    ''' </summary>
    Public Function GetPAN(ByVal cardnum As String) As String
        Dim sPAN As String = ""
        Dim parts() As String
        Dim n As Integer = 0
        If Not (cardnum.Length > 19) Then
            Return cardnum
        ElseIf cardnum.Length > 19 And cardnum.Length < 29 Then
            Return ""
        ElseIf cardnum.Length > 37 Then
            Return ""
        End If
        n = cardnum.IndexOf("=")
        If n < 1 Then Return ""
        Try
            parts = cardnum.Split("="c)
            n = parts(0).Length
            ' When the part before "=" is longer than 16 characters, the number is the first 9
            ' characters after "="; otherwise the part before "=" is the number. Trim removes
            ' surrounding spaces.
            If n > 16 Then
                sPAN = Left(parts(1), 9)
            Else
                sPAN = parts(0)
            End If
            Return sPAN.Trim()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the expiry from track data after the first "=" and returns it as MMYY; the PAN's
    ''' length and first digit choose the layout, following the same cases as QuickCardBrand.
    ''' </summary>
    Public Function GetMagStripeExpiry(ByVal PAN As String, ByVal CardNUM As String) As String
        Dim n As Integer = 0
        Dim FirstDigit As String = ""
        Dim Expiry As String = ""
        If CardNUM.Length < 29 Or CardNUM.Length > 37 Then
            Return ""
        ElseIf PAN.Length = 0 Then
            Return ""
        End If
        Try
            n = PAN.Length
            FirstDigit = Mid(PAN, 1, 1)
            Dim parts As Object = CardNUM.Split("="c)
            Select Case n
                Case 11, 13
                    ' The track holds YYMM, and taking characters 3 and 4 before 1 and 2 swaps it,
                    ' so "2512..." gives "1225".
                    If FirstDigit = "4" Then Expiry = Mid(parts(1), 3, 2) & Mid(parts(1), 1, 2)
                Case 14
                    If FirstDigit = "3" Then Expiry = Mid(parts(1), 3, 2) & Mid(parts(1), 1, 2)
                Case 15
                    If FirstDigit = "3" Then Expiry = Mid(parts(1), 3, 2) & Mid(parts(1), 1, 2)
                Case 16
                    If FirstDigit = "3" Or FirstDigit = "4" Or FirstDigit = "5" Then Expiry = Mid(parts(1), 3, 2) & Mid(parts(1), 1, 2)
                Case 19
                    If FirstDigit = "4" Then Expiry = Mid(parts(1), 3, 2) & Mid(parts(1), 1, 2)
                ' For 8 and 9 digit numbers the date sits at characters 15 to 18 after "=", and it
                ' is swapped the same way.
                Case 8, 9
                    Expiry = Mid(parts(1), 17, 2) & Mid(parts(1), 15, 2)
            End Select
            Return Expiry
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True when MMYY is not before the current month, so a card stays valid through its
    ''' expiry month. Only two-digit years are read, taken as 2000 plus YY.
    ''' </summary>
    Public Function ChkExpiry(ByVal MMYY As String) As Boolean
        Dim CurMonth As String = ""
        Dim CurYear As String = ""
        Dim ExpMonth As String = ""
        Dim ExpYear As String = ""
        Dim nExpYear As Integer = 0
        Dim nCurYear As Integer = 0
        If Not (MMYY.Length = 4) Then Return False
        Try
            CurMonth = Format(Today, "MM")
            CurYear = Format(Today, "yyyy")
            nCurYear = CInt(Val(CurYear))
            CurYear = Mid(CurYear, 3, 2)
            ExpMonth = Mid(MMYY, 1, 2)
            ExpYear = Mid(MMYY, 3, 2)
            nExpYear = CInt(2000 + Val(ExpYear))
            ' An earlier year fails at once; within the same year an expiry month below the
            ' current one fails, and the current month itself passes. Val of non-digits is 0, so
            ' "AB12" is read as month 0.
            If nCurYear > nExpYear Then Return False
            If Val(CurYear) = Val(ExpYear) Then
                If Val(CurMonth) > Val(ExpMonth) Then Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Picks one field out of a fixed-width response record by 1-based Mid positions; an empty
    ''' record or any error gives "". Amounts are stored in hundredths, so "00012345" at positions
    ''' 36 to 43 gives 123.45.
    ''' </summary>
    Public Function GetIntOT_Element(ByVal Element As IntOT_Elements, ByVal IntOT As String) As String
        Dim sRet As String = ""
        Dim sPAN As String = ""
        Dim n As Integer = 0
        Dim d As Double = 0
        If IntOT = "" Then Return ""
        Try
            Select Case Element
                Case IntOT_Elements.Sum
                    d = Val(Mid(IntOT, 36, 8)) / 100
                    ' Transaction types 51 and 53 are shown as negative amounts.
                    If Mid(IntOT, 61, 2) = "51" Or Mid(IntOT, 61, 2) = "53" Then
                        sRet = "-" & d.ToString().Trim()
                    Else
                        sRet = d.ToString().Trim()
                    End If
                Case IntOT_Elements.PaymentsNumber
                    d = Val(Mid(IntOT, 94, 2))
                    sRet = d.ToString()
                Case IntOT_Elements.FirstPayment
                    d = Val(Mid(IntOT, 78, 8)) / 100
                    sRet = d.ToString()
                Case IntOT_Elements.EachOtherPayment
                    d = Val(Mid(IntOT, 86, 8)) / 100
                    sRet = d.ToString()
                Case IntOT_Elements.Status
                    sRet = Mid(IntOT, 1, 3)
                Case IntOT_Elements.PAN
                    ' Returns only the last four characters of the 19-character number field.
                    sPAN = Mid(IntOT, 5, 19)
                    sRet = Mid(sPAN, sPAN.Length - 3, 4)
                Case IntOT_Elements.Acquirer
                    sRet = Mid(IntOT, 25, 1)
                Case IntOT_Elements.Brand
                    sRet = Mid(IntOT, 24, 1)
                Case IntOT_Elements.Issuer
                    sRet = Mid(IntOT, 60, 1)
                Case IntOT_Elements.Expiry
                    sRet = Mid(IntOT, 30, 4)
                Case IntOT_Elements.TransType
                    sRet = Mid(IntOT, 61, 2)
                Case IntOT_Elements.Approval
                    sRet = Mid(IntOT, 71, 7)
                Case IntOT_Elements.SlipNum
                    ' Joins three fixed fields with dashes: positions 96-97, 98-100 and 101-103
                    ' become a string shaped like "xx-xxx-xxx".
                    sRet = Mid(IntOT, 96, 2) & "-" & Mid(IntOT, 98, 3) & "-" & Mid(IntOT, 101, 3)
                Case IntOT_Elements.CardName
                    sRet = Mid(IntOT, 104, 15)
                Case IntOT_Elements.TouristCard
                    sRet = Mid(IntOT, 119, 1)
                Case IntOT_Elements.xParameter
                    sRet = Mid(IntOT, 120, 19)
                Case IntOT_Elements.CreditType
                    sRet = Mid(IntOT, 63, 1)
                Case Else
                    sRet = ""
            End Select
        Catch ex As Exception
            sRet = ""
        End Try
        Return sRet
    End Function
#End Region

#Region "     SMS, Web and Network    "
    ''' <summary>
    ''' Posts a form-encoded request to the SMS gateway's send endpoint with the account key, user,
    ''' password, sender, recipient and message, and returns the raw response body. A failure
    ''' returns the exception text instead, so callers must tell service replies from error text
    ''' themselves. The phone number must be exactly 10 characters and the message must not be
    ''' empty; an empty sender is replaced by a fixed default name.
    ''' </summary>
    Public Function SMS4Free_SendSMS(ByVal TargetPhone As String, ByVal SMSmsg As String, ByVal Sender As String) As String
        Dim sRet As String = ""
        If Not (TargetPhone.Length = 10) Or SMSmsg = "" Then Return "Error in Parameters"
        If Sender = "" Then Sender = "TELNERA"
        Dim url As String = "https://www.sms4free.co.il/ApiSMS/SendSMS"
        Dim apiKey As String = SMS4Free_key
        Dim apiUser As String = SMS4Free_user
        Dim apiPass As String = SMS4Free_pass
        Dim smsSender As String = Sender
        Dim recipient As String = TargetPhone
        Dim msg As String = SMSmsg
        Try
            Dim utf8 As New UTF8Encoding()
            ' Only the message is URL-encoded; the other fields go in as they are, so they must
            ' not contain & or =.
            Dim postData As String = "key=" & apiKey & "&user=" & apiUser & "&pass=" & apiPass & "&sender=" & smsSender & "&recipient=" & recipient & "&msg=" & WebUtility.UrlEncode(msg)
            ' ContentLength is set from this byte array below, so it has to be computed after the
            ' form text is encoded.
            Dim data() As Byte = utf8.GetBytes(postData)
            Dim cookies As New CookieContainer()
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.Method = "POST"
            request.KeepAlive = True
            request.CookieContainer = cookies
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = data.Length
            Dim reqStream As Stream = request.GetRequestStream()
            reqStream.Write(data, 0, data.Length)
            reqStream.Close()
            ' GetResponse throws for HTTP error statuses as well as for network failures, and
            ' either way the catch returns the message.
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            cookies.Add(response.Cookies)
            Dim reader As New StreamReader(response.GetResponseStream())
            Dim responseText As String = reader.ReadToEnd()
            reader.Close()
            response.Close()
            sRet = responseText
        Catch ex As Exception
            sRet = ex.Message
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Uses the same request pattern against the credit endpoint, sending only the account fields;
    ''' returns the remaining-credit reply as raw text, or the exception message.
    ''' </summary>
    Public Function SMS4Free_ChkCredit() As String
        Dim sRet As String = ""
        Dim url As String = "https://www.sms4free.co.il/ApiSMS/AvailableSMS"
        Dim apiKey As String = SMS4Free_key
        Dim apiUser As String = SMS4Free_user
        Dim apiPass As String = SMS4Free_pass
        Dim utf8 As New UTF8Encoding()
        Dim postData As String = "key=" & apiKey & "&user=" & apiUser & "&pass=" & apiPass
        Dim data() As Byte = utf8.GetBytes(postData)
        Dim cookies As New CookieContainer()
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.Method = "POST"
            request.KeepAlive = True
            request.CookieContainer = cookies
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = data.Length
            Dim reqStream As Stream = request.GetRequestStream()
            reqStream.Write(data, 0, data.Length)
            reqStream.Close()
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            cookies.Add(response.Cookies)
            Dim reader As New StreamReader(response.GetResponseStream())
            Dim responseText As String = reader.ReadToEnd()
            reader.Close()
            response.Close()
            sRet = responseText
        Catch ex As Exception
            sRet = ex.Message
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Asks the public TinyURL API for a short link; the response body is the short URL itself, and
    ''' any failure returns "".
    ''' </summary>
    Public Function TinyURL(ByVal url As String) As String
        Dim address As String = "http://tinyurl.com/api-create.php?url=" & WebUtility.UrlEncode(url)
        Dim requestUrl As String = address
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse
        Dim reader As StreamReader
        Dim result As String = ""
        Try
            request = CType(WebRequest.Create(requestUrl), HttpWebRequest)
            request.Method = "GET"
            response = CType(request.GetResponse(), HttpWebResponse)
            reader = New StreamReader(response.GetResponseStream())
            result = reader.ReadToEnd()
            reader.Close()
            response.Close()
            request.Abort()
            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function ChkEmailAddress(ByVal EmailAddress As String) As Boolean
        Try
            Dim addr As New Net.Mail.MailAddress(EmailAddress)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function IsEmailAddressValid(ByVal emailAddress As String) As Boolean
        Dim ret As Boolean = False
        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailMatch As Match = Regex.Match(emailAddress, pattern)
        If emailMatch.Success Then
            ret = True
        Else
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Downloads to destFile, using credentials only when both username and pwd are given; returns
    ''' False on any failure without passing on the reason.
    ''' </summary>
    Public Function DownloadFile(ByVal uri As String, ByVal destFile As String, Optional ByVal username As String = Nothing, Optional ByVal pwd As String = Nothing) As Boolean
        Dim ret As Boolean = False
        Dim wc As New WebClient()
        Dim reason As String = ""
        Try
            If username IsNot Nothing AndAlso pwd IsNot Nothing Then wc.Credentials = New NetworkCredential(username, pwd)
            wc.DownloadFile(uri, destFile)
            ret = True
        Catch ex As Exception
            reason = ex.Message
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Follows the same credential rule; failure gives "", which cannot be told apart from an empty
    ''' response.
    ''' </summary>
    Public Function DownloadString(ByVal uri As String, Optional ByVal username As String = Nothing, Optional ByVal pwd As String = Nothing) As String
        Dim wc As New WebClient()
        Dim sRet As String = ""
        Try
            If username IsNot Nothing AndAlso pwd IsNot Nothing Then wc.Credentials = New NetworkCredential(username, pwd)
            sRet = wc.DownloadString(uri)
        Catch ex As Exception
            sRet = ""
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Loads the central bank's daily rates XML into a DataSet and binds its second table to DGV.
    ''' If the answer holds exactly one table, it steps back day by day for up to six days and, on
    ''' success, writes the date it used back into dt. Zero tables return False without retrying;
    ''' exceptions show a Hebrew message box and return False.
    ''' </summary>
    Public Function BankOfIsraelExchangeRate(ByRef DGV As DataGridView, ByRef dt As Date) As Boolean
        Try
            Dim rate As Double = 0
            Dim url As String = "http://www.bankisrael.gov.il/heb.shearim/currency.php?rdate=" & Format(dt, "yyyyMMdd")
            Dim found As Boolean = False
            Dim ds As New DataSet("BankOfIsraelExchangeRate")
            ds.ReadXml(url)
            If ds.Tables.Count > 1 Then
                DGV.DataSource = ds.Tables(1)
                found = True
            ElseIf ds.Tables.Count > 0 Then
                For i As Integer = 1 To 6
                    Dim prevDate As Date = dt.AddDays(-1 * i)
                    Dim prevUrl As String = "http://www.bankisrael.gov.il/heb.shearim/currency.php?rdate=" & Format(prevDate, "yyyyMMdd")
                    Dim prevDs As New DataSet("BankOfIsraelLoopExchangeRate")
                    prevDs.ReadXml(prevUrl)
                    If prevDs.Tables.Count > 1 Then
                        DGV.DataSource = prevDs.Tables(1)
                        dt = prevDate
                        found = True
                        Exit For
                    End If
                Next
            End If
            Return found
        Catch ex As Exception
            MsgBox("כישלון באיחזור שערי מטבעות מאתר בנק ישראל" & vbCrLf & "יתכן והאתר אינו זמין כעת, נסה מאוחר יותר", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.MsgBoxRtlReading, "איחזור שערי מטבע")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uploads with the progress dialog shown, a 1000 ms connection timeout and a user cancel
    ''' raised as an exception; returns "" on success or the error text.
    ''' </summary>
    Public Function FTP_Upload(ByVal LocalFN As String, ByVal RemotePath As String, ByVal Username As String, ByVal Password As String) As String
        Dim sRet As String = ""
        Try
            My.Computer.Network.UploadFile(LocalFN, RemotePath, Username, Password, True, 1000, FileIO.UICancelOption.ThrowException)
            sRet = ""
        Catch ex As Exception
            sRet = ex.Message
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Downloads the same way; the extra True overwrites an existing local file.
    ''' </summary>
    Public Function FTP_Download(ByVal RemotePath As String, ByVal LocalFN As String, ByVal Username As String, ByVal Password As String) As String
        Dim sRet As String = ""
        Try
            My.Computer.Network.DownloadFile(RemotePath, LocalFN, Username, Password, True, 1000, True, FileIO.UICancelOption.ThrowException)
            sRet = ""
        Catch ex As Exception
            sRet = ex.Message
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Only reports whether the machine has a network connection; it does not contact any internet
    ''' host.
    ''' </summary>
    Public Function CheckInternetConnection() As Boolean
        If My.Computer.Network.IsAvailable Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region "     Hardware and Machine Identification    "
    ''' <summary>
    ''' Returns the caption of the first Plug and Play device whose caption contains DeviceName,
    ''' ignoring case; returns "" when none matches or the query fails.
    ''' </summary>
    Public Function GetHW_DeviceManagerInfo(ByVal DeviceName As String) As String
        Try
            Dim mo As ManagementObject
            Dim searcher As New ManagementObjectSearcher("SELECT * From Win32_PnPEntity")
            For Each mo In searcher.Get()
                Dim caption As String = CStr(mo("Caption"))
                If InStr(caption, DeviceName, CompareMethod.Text) > 0 Then
                    Return caption
                End If
            Next
        Catch ex As Exception
            Return ""
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Reads the MachineGuid value that Windows keeps under the Cryptography key; returns "" if
    ''' reading throws.
    ''' </summary>
    Public Function Get_Windows_Encryption_GUID() As String
        Dim sRet As String = ""
        Try
            Dim regKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Cryptography"
            Dim valName As String = "MachineGuid"
            sRet = CStr(My.Computer.Registry.GetValue(regKey, valName, Nothing))
        Catch ex As Exception
            sRet = ""
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Concatenates the UUID of every system product instance; unlike GetHW_PC_UUID it has no
    ''' fallback for an all-F UUID.
    ''' </summary>
    Public Function Get_Machine_UUID() As String
        Dim uuid As String = ""
        Dim tmp As String = ""
        Dim searcher As ManagementObjectSearcher
        Try
            searcher = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystemProduct")
            For Each mo As ManagementObject In searcher.Get()
                uuid = uuid + mo("UUID")
            Next
        Catch ex As Exception
            uuid = ""
        End Try
        Return uuid
    End Function

    ''' <summary>
    ''' Builds a 32-character lowercase MD5 hex ID from the chosen hardware and Windows values,
    ''' taken in a fixed order with dashes, dots and spaces removed, so the same flags on the same
    ''' machine give the same ID. Any failure returns "". useWinGUID and useWinProdKey both read the
    ''' OS serial number, so setting both repeats that value.
    ''' </summary>
    Public Function GetHW_UniqueMachineID(ByVal UseUUID As Boolean, ByVal useWinGUID As Boolean, ByVal UseProcessorID As Boolean, ByVal useVolumeSerial As Boolean, ByVal useMotherBoard As Boolean, ByVal useWinProdKey As Boolean) As String
        Dim sRet As String = ""
        Dim ids As String = ""
        Try
            If UseUUID Then ids = ids & GetHW_PC_UUID().Trim()
            If useWinGUID Then ids = ids & Get_WindowsSerialNUM().Trim()
            If UseProcessorID Then ids = ids & GetHW_ProcessorID().Trim()
            If useVolumeSerial Then ids = ids & GetHW_VolumeSerial("C").Trim()
            If useMotherBoard Then ids = ids & GetHW_MotherBoardID().Trim()
            If useWinProdKey Then ids = ids & GetHW_WindowsProductKey().Trim()
            ' Stripping separators keeps formatting differences between sources from changing the
            ' hash.
            ids = ids.Replace("-", "")
            ids = ids.Replace(".", "")
            ids = ids.Replace(" ", "")
            sRet = Get_MD5Hash(ids)
        Catch ex As Exception
        End Try
        Return sRet
    End Function

    ''' <summary>
    ''' Reads the board's UUID; when it is empty or made only of F digits and dashes, it hashes the
    ''' processor ID, the C: volume serial and the board serial with MD5 instead. Only
    ''' ManagementException is caught during the query.
    ''' </summary>
    Public Function GetHW_PC_UUID() As String
        Dim uuid As String = ""
        Dim tmp As String = ""
        Dim searcher As ManagementObjectSearcher
        Try
            searcher = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystemProduct")
            For Each mo As ManagementObject In searcher.Get()
                uuid = uuid + mo("UUID")
            Next
        Catch ex As ManagementException
        End Try
        ' An all-F UUID such as "FFFFFFFF-FFFF-FFFF-FFFF-FFFFFFFFFFFF" becomes empty here and
        ' triggers the fallback.
        tmp = uuid.Replace("-", "").Replace("F", "")
        If tmp = "" Then
            uuid = GetHW_ProcessorID() & GetHW_VolumeSerial("C") & GetHW_MotherBoardID()
            uuid = uuid.Replace("-", "").Replace(" ", "")
            uuid = Get_MD5Hash(uuid)
        End If
        Return uuid.Trim()
    End Function

    ''' <summary>
    ''' Reads SerialNumber from the operating system instance; any error, including having no
    ''' instance, gives "".
    ''' </summary>
    Public Function Get_WindowsSerialNUM() As String
        Dim sRet As String = ""
        Dim searcher As ManagementObjectSearcher
        Dim col As ManagementObjectCollection
        Dim mo As ManagementObject = Nothing
        Try
            searcher = New ManagementObjectSearcher("Select * From Win32_OperatingSystem")
            col = searcher.Get()
            For Each mo In col
                sRet = sRet + mo("SerialNumber")
            Next
            searcher.Dispose()
            searcher = Nothing
            mo.Dispose()
            mo = Nothing
        Catch ex As Exception
            sRet = ex.Message
            sRet = ""
        End Try
        Return sRet.Trim()
    End Function

    ''' <summary>
    ''' Runs a late-bound WMI query through the scripting moniker, joins every processor's ID with
    ''' ", " and drops the leading separator, so two processors give "ID1, ID2".
    ''' </summary>
    Public Function GetHW_CpuID() As String
        Dim strComputer As String = "."
        Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        Dim colItems As Object = objWMIService.ExecQuery("Select * from Win32_Processor")
        Dim strCpuID As String = ""
        For Each objItem As Object In colItems
            strCpuID = strCpuID & ", " & objItem.ProcessorId
        Next
        If strCpuID.Length > 0 Then strCpuID = strCpuID.Substring(2)
        Return strCpuID
    End Function

    ''' <summary>
    ''' The loop overwrites cpuID on each pass, so with several processors the last one's ID is
    ''' returned; a null processorId throws.
    ''' </summary>
    Public Function GetHW_ProcessorID() As String
        Dim cpuID As String = String.Empty
        Dim query As New SelectQuery("Win32_processor")
        Dim searcher As New ManagementObjectSearcher(query)
        Dim info As ManagementObject
        For Each info In searcher.Get()
            cpuID = info("processorId").ToString()
        Next
        Return cpuID
    End Function

    ''' <summary>
    ''' Returns the MAC address of the first IP-enabled adapter with its colons removed, so
    ''' "AA:BB:CC:DD:EE:FF" becomes "AABBCCDDEEFF"; returns "" when no adapter is IP-enabled.
    ''' </summary>
    Public Function GetHW_MACAddress() As String
        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        Dim MACAddress As String = String.Empty
        For Each mo As ManagementObject In moc
            If MACAddress.Equals(String.Empty) Then
                If CBool(mo("IPEnabled")) Then MACAddress = mo("MacAddress").ToString()
                mo.Dispose()
            End If
            MACAddress = MACAddress.Replace(":", String.Empty)
        Next
        Return MACAddress
    End Function

    ''' <summary>
    ''' Builds a WMI path such as win32_logicaldisk.deviceid="C:" from the letter; a missing drive
    ''' makes Get throw to the caller.
    ''' </summary>
    Public Function GetHW_VolumeSerial(Optional ByVal strDriveLetter As String = "C") As String
        Dim disk As New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
        disk.Get()
        Return disk("VolumeSerialNumber").ToString()
    End Function

    ''' <summary>
    ''' As in GetHW_ProcessorID, the last board instance wins.
    ''' </summary>
    Public Function GetHW_MotherBoardID() As String
        Dim serial As String = String.Empty
        Dim query As New SelectQuery("Win32_BaseBoard")
        Dim searcher As New ManagementObjectSearcher(query)
        Dim info As ManagementObject
        For Each info In searcher.Get()
            serial = info("SerialNumber").ToString()
        Next
        Return serial
    End Function

    ''' <summary>
    ''' Returns the OS SerialNumber, the same value Get_WindowsSerialNUM reads, through a direct
    ''' object path instead of a query.
    ''' </summary>
    Public Function GetHW_WindowsProductKey() As String
        Dim os As New ManagementObject("Win32_OperatingSystem=@")
        Dim serial As String = CStr(os("SerialNumber"))
        Return serial
    End Function

    ''' <summary>
    ''' ASCII encoding turns every non-ASCII character into "?", so inputs that differ only in such
    ''' characters hash alike; the output is 32 lowercase hex digits.
    ''' </summary>
    Public Function Get_MD5Hash(ByVal strToHash As String) As String
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte = Encoding.ASCII.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            strResult += b.ToString("x2")
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Joins the board serial, processor ID, disk serial, disk signature and the board serial
    ''' again, removes the separators, turns /, \ and spaces into ~, writes the result to
    ''' MachineUniqueID.DAT next to the executable and returns it. Each part has its own Try: when
    ''' GetSysInfo returns Nothing, Trim throws, so that part and its separator are left out.
    ''' </summary>
    Public Function GetMachineUniqueID() As String
        Dim ID As String = ""
        Dim DiskSN As String = ""
        Dim DiskSig As String = ""
        Dim BoardSN As String = ""
        Dim CpuID As String = ""
        Dim sep As String = " - "
        Try
            Try
                BoardSN = BoardSN & GetSysInfo(moType.Win32_BaseBoard, "SerialNumber").Trim() & sep
            Catch
            End Try
            Try
                CpuID = CpuID & GetSysInfo(moType.Win32_Processor, "ProcessorId").Trim() & sep
            Catch
            End Try
            Try
                DiskSN = DiskSN & GetSysInfo(moType.Win32_DiskDrive, "SerialNumber").Trim() & sep
            Catch
            End Try
            Try
                DiskSig = DiskSig & GetSysInfo(moType.Win32_DiskDrive, "Signature").Trim() & sep
            Catch
            End Try
            ' The board serial appears both first and last; changing this order changes every
            ' stored ID.
            ID = BoardSN & CpuID & DiskSN & DiskSig & BoardSN
            ID = ID.Replace(sep, "")
            ID = ID.Replace("/", "~")
            ID = ID.Replace("\", "~")
            ID = ID.Replace(" ", "~")
            ' Overwrites the file on each call, using the system default ANSI encoding.
            Using sw As New StreamWriter(Application.StartupPath & "\MachineUniqueID.DAT", False, Encoding.Default)
                sw.WriteLine(ID)
                sw.Close()
            End Using
        Catch
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Returns the first non-empty value of property Element among the instances of the WMI class
    ''' named by t, so the enum member's name must match the class name exactly. Empty values and
    ''' failures come back as Nothing, which callers must handle before calling string methods on
    ''' the result.
    ''' </summary>
    Public Function GetSysInfo(ByVal t As moType, ByVal Element As String) As String
        Dim result As String = Nothing
        Dim mc As ManagementClass
        Dim moc As ManagementObjectCollection
        Dim mo As ManagementObject
        Try
            mc = New ManagementClass(t.ToString())
            moc = mc.GetInstances()
            For Each mo In moc
                result = CStr(mo(UCase(Element)))
                ' Under VB string rules Nothing and "" compare equal, so an empty value does not
                ' end the search.
                If result <> Nothing Then
                    Exit For
                End If
                mo.Dispose()
            Next
            mc.Dispose()
        Catch
            result = Nothing
        End Try
        If result Is Nothing OrElse result.Length = 0 Then result = Nothing
        Return result
    End Function
#End Region

#Region "     Text Files, Base64, Zip    "
    ''' <summary>
    ''' Rewrites the file in place with empty lines removed and CRLF line endings; lines holding
    ''' only spaces stay. "a\r\n\r\nb" becomes "a\r\nb\r\n". Returns False when the file is missing
    ''' or reading or writing fails.
    ''' </summary>
    Public Function TextFile_Remove_EmptyLines(ByVal fName As String) As Boolean
        Dim ret As Boolean = False
        Dim Buf As String = ""
        Dim NewBuf As String = ""
        Dim i As Integer = 0
        Dim reason As String = ""
        If Not IO.File.Exists(fName) Then Return False
        Try
            Dim lines() As String
            ' Detects a byte order mark when present and otherwise reads with the system default
            ' ANSI code page; the rewrite below always uses the default encoding, whatever the
            ' file had.
            Using rp As New StreamReader(fName, Encoding.Default, True)
                Buf = rp.ReadToEnd()
                rp.Close()
            End Using
            Buf = Buf.Replace(vbCr, "")
            lines = Buf.Split(vbLf)
            For i = 0 To lines.Length - 1
                If lines(i) <> "" Then NewBuf = NewBuf & lines(i) & vbCrLf
            Next
            Using wp As New StreamWriter(fName, False, Encoding.Default)
                wp.Write(NewBuf)
                wp.Close()
            End Using
            ret = True
        Catch ex As Exception
            reason = ex.Message
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Decodes Base64 into UTF-8 text; invalid Base64 throws FormatException to the caller.
    ''' </summary>
    Public Function Base64_2_Text(ByVal sTXT As String) As String
        Dim sRet As String = ""
        If sTXT = "" Then Return ""
        Dim bytes() As Byte = Convert.FromBase64String(sTXT)
        sRet = Encoding.UTF8.GetString(bytes)
        Return sRet
    End Function

    ''' <summary>
    ''' The parameter is an Object, so the = "" test is late bound; Nothing compares equal to "" and
    ''' also returns "".
    ''' </summary>
    Public Function Text_2_Base64(ByVal sTXT As Object) As String
        Dim sRet As String = ""
        If sTXT = "" Then Return ""
        Dim bytes() As Byte
        bytes = Encoding.UTF8.GetBytes(sTXT)
        sRet = Convert.ToBase64String(bytes)
        Return sRet
    End Function

    ''' <summary>
    ''' Keeps only ASCII letters, digits and the extra characters, in their original order: "A-b c!"
    ''' with "-" gives "A-bc". String.Contains is ordinal, so Option Compare Text has no effect
    ''' here, and letters of both cases are already listed.
    ''' </summary>
    Private Function WhiteListSanitate(ByVal String2Test As String, ByVal ExtraWhiteListChars As String) As String
        Dim n As Integer = 0
        Dim tmp As String = ""
        Dim result As String = ""
        Dim WhiteList As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Dim AllowedChars As String = ""
        Try
            AllowedChars = WhiteList & ExtraWhiteListChars
            For Each ch As Char In String2Test
                If AllowedChars.Contains(CStr(ch)) Then result &= ch
            Next
        Catch ex As Exception
            result = ""
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Writes ZipFN holding SourceFN at the archive root with the best compression; with a password
    ''' the entry uses WinZip AES-256, otherwise it is not encrypted. Returns False on any error.
    ''' </summary>
    Public Function ZipFile(ByVal ZipFN As String, ByVal SourceFN As String, ByVal ZipPassword As String) As Boolean
        Dim ret As Boolean = False
        Try
            Using zip As New Ionic.Zip.ZipFile()
                If ZipPassword <> "" Then
                    zip.Password = ZipPassword
                    zip.Encryption = EncryptionAlgorithm.WinZipAes256
                End If
                zip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression
                ' The empty directory path puts the file at the top of the archive instead of
                ' under its source folders.
                zip.AddFile(SourceFN, "")
                zip.Save(ZipFN)
            End Using
            ret = True
        Catch
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Extracts each entry to TargetFolder, copies it over TargetFN and deletes the extracted copy,
    ''' so with several entries TargetFN ends up holding the last one.
    ''' </summary>
    Public Function UnZipFile(ByVal ZipFN As String, ByVal TargetFN As String, ByVal TargetFolder As String) As Boolean
        Dim ret As Boolean = False
        Try
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(ZipFN)
                For Each entry As Ionic.Zip.ZipEntry In zip
                    ' Extract without an overwrite option throws if the file already exists in
                    ' TargetFolder, and the method then returns False.
                    entry.Extract(TargetFolder)
                    IO.File.Copy(TargetFolder & "\" & entry.FileName, TargetFN, True)
                    IO.File.Delete(TargetFolder & "\" & entry.FileName)
                Next
            End Using
            ret = True
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Extracts every entry, keeping its folder structure and overwriting existing files; errors
    ''' are shown in a message box and give False.
    ''' </summary>
    Public Function UnZip(ByVal ZipFN As String, ByVal TargetFolder As String) As Boolean
        Dim ret As Boolean = False
        Try
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(ZipFN)
                For Each entry As Ionic.Zip.ZipEntry In zip
                    entry.Extract(TargetFolder, ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
            ret = True
        Catch ex As Exception
            MsgBox(ex.Message)
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Terminates the current process at once, so no Finally blocks, form closing events or pending
    ''' writes run.
    ''' </summary>
    Public Sub App_KillMe()
        Process.GetCurrentProcess().Kill()
    End Sub
#End Region

#Region "   CSV and DataGridView    "
    ''' <summary>
    ''' Writes the grid to a comma-separated file, skipping the new-row line; values are written
    ''' unquoted, so CSV2DGV and ReadCSV, which split on every comma, read them back correctly only
    ''' when no cell contains a comma. An empty file name or a grid with no rows fails with a reason
    ''' in sRet.
    ''' </summary>
    Public Function DGV2CSV(ByVal DGV As DataGridView, ByVal CSVfn As String, ByRef sRet As String, Optional ByVal AddHeaders As Boolean = False) As Boolean
        Dim headers() As String
        Dim rows As IEnumerable(Of String())
        If CSVfn = "" Then
            sRet = "No CSV FileName Provided"
            Return False
        End If
        ' Rows.Count includes the new-row line when users may add rows, so an editable empty grid
        ' passes this test and produces an empty file, or only headers.
        If DGV.Rows.Count < 1 Then
            sRet = "No Rows to Export"
            Return False
        End If
        sRet = ""
        Try
            headers = DGV.Columns.Cast(Of DataGridViewColumn)().Select(Function(header As DataGridViewColumn) header.HeaderText).ToArray()
            ' Null cells become empty strings, so every row has one field per column.
            rows = DGV.Rows.Cast(Of DataGridViewRow)().Where(Function(row As DataGridViewRow) Not row.IsNewRow).Select(Function(row As DataGridViewRow) Array.ConvertAll(row.Cells.Cast(Of DataGridViewCell)().ToArray(), Function(c As DataGridViewCell) If(c.Value IsNot Nothing, c.Value.ToString(), "")))
            ' Overwrites the target, using the system default ANSI encoding.
            Using sw As New StreamWriter(CSVfn, False, Encoding.Default)
                If AddHeaders Then sw.WriteLine(String.Join(",", headers))
                For Each r As String() In rows
                    sw.WriteLine(String.Join(",", r))
                Next
                sw.Close()
            End Using
            Return True
        Catch ex As Exception
            sRet = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads each line as a row of strings into an unbound grid, whose columns must already exist;
    ''' any DataSource is cleared first because Rows.Add is not allowed on a bound grid.
    ''' </summary>
    Public Function CSV2DGV(ByVal CSVfn As String, ByRef DGV As DataGridView, ByRef sRet As String) As Boolean
        If Not IO.File.Exists(CSVfn) Then
            sRet = "CSV File NOT Found"
            Return False
        End If
        sRet = ""
        Try
            DGV.DataSource = Nothing
            DGV.Rows.Clear()
            Dim line As String = ""
            Dim fields() As String
            Using sr As New StreamReader(CSVfn, Encoding.Default, True)
                ' Peek returns -1 at the end of the stream, so the loop also handles a file
                ' without a final line break.
                Do Until sr.Peek() = -1
                    line = sr.ReadLine()
                    fields = Split(line, ",")
                    DGV.Rows.Add(fields)
                Loop
                sr.Close()
            End Using
            Return True
        Catch ex As Exception
            sRet = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds an untyped table whose column count comes from the first line, with every value a
    ''' string; with ReadFirstLine False that first line is skipped as a header. Any error, such as
    ''' a row with more fields than columns, makes the function return Nothing.
    ''' </summary>
    Public Function ReadCSV(ByVal path As String, ByVal ReadFirstLine As Boolean) As DataTable
        Dim reason As String = ""
        Dim Buf As String = ""
        Dim lines() As String
        Dim table As New DataTable()
        Dim headers() As String
        Dim dr As DataRow
        Dim line As String = ""
        Try
            Using sr As New StreamReader(path, Encoding.Default, True)
                Buf = sr.ReadToEnd()
                sr.Close()
            End Using
            ' Splits on LF and strips CR from each data row; the header line is only counted, so
            ' its CR does not matter.
            lines = Buf.Split(vbLf)
            headers = lines(0).Split(","c)
            For Each header As String In headers
                table.Columns.Add(New DataColumn())
            Next
            ' Rows with fewer fields leave the remaining columns at their defaults, and
            ' whitespace-only lines are skipped.
            For Each row As String In lines.Skip(If(ReadFirstLine, 0, 1))
                If row.Trim() <> "" Then
                    dr = table.NewRow()
                    line = row.Replace(Convert.ToString(ControlChars.Cr), "")
                    dr.ItemArray = line.Split(","c)
                    table.Rows.Add(dr)
                End If
            Next
            ReadCSV = table
        Catch ex As Exception
            Buf = line
            reason = ex.Message
        End Try
    End Function
#End Region

#Region "     Strings and Numbers    "
    ''' <summary>
    ''' Non-letters are ignored and an empty string returns True; a letter with no case, such as a
    ''' Hebrew letter, is not upper and makes the result False.
    ''' </summary>
    Public Function IsAllUpper(ByVal str As String) As Boolean
        Dim i As Integer = 0
        For i = 0 To str.Length - 1
            If Char.IsLetter(str(i)) And Not Char.IsUpper(str(i)) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Fails only on an uppercase letter, so digits, symbols and caseless letters all pass.
    ''' </summary>
    Public Function IsAllLower(ByVal str As String) As Boolean
        Dim i As Integer = 0
        For i = 0 To str.Length - 1
            If Char.IsLetter(str(i)) And Char.IsUpper(str(i)) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Divides by 1024 while the size is above 768, so a value moves to the next unit once it
    ''' passes three quarters of it: 800 bytes gives 0.78 KB. Sizes above 768 PB run past the array,
    ''' and the catch returns the plain byte count.
    ''' </summary>
    Public Function FileSizeFormat(ByVal Bytes As Long) As String
        Try
            Dim size As Double = Bytes
            Dim sizes() As String = {"Bytes", "KB", "MB", "GB", "TB", "PB"}
            Dim order As Integer = 0
            While size > 768
                size /= 1024
                order += 1
            End While
            ' CInt rounds to hundredths, with banker's rounding on an exact tie, before the value
            ' is scaled back.
            size = CInt(size * 100) * 0.01
            Return size.ToString() & " " & sizes(order)
        Catch ex As Exception
            Return Bytes.ToString()
        End Try
    End Function

    ''' <summary>
    ''' Uses binary thresholds from bytes up to TB with two decimals, so 1536 bytes gives "1.50 KB";
    ''' an empty name or missing file returns "".
    ''' </summary>
    Private Function GetFileSize(ByVal TheFile As String) As String
        If TheFile.Length = 0 Then Return ""
        If IO.File.Exists(TheFile) = False Then Return ""
        Dim dblSByte As Double
        ' The length is held as a ULong, so the Case ranges below together cover every possible
        ' value.
        Dim Bytes As ULong = My.Computer.FileSystem.GetFileInfo(TheFile).Length
        Dim AnswerStr As String = ""

        Try
            Select Case Bytes
                Case Is >= 1099511627776
                    ' Terabyte
                    dblSByte = Bytes / 1099511627776
                    GetFileSize = FormatNumber(dblSByte, 2) & " TB"
                Case 1073741824 To 1099511627775
                    ' Gigabyte
                    dblSByte = Bytes / 1073741824
                    GetFileSize = FormatNumber(dblSByte, 2) & " GB"
                Case 1048576 To 1073741823
                    ' Megabyte
                    dblSByte = Bytes / 1048576
                    GetFileSize = FormatNumber(dblSByte, 2) & " MB"
                Case 1024 To 1048575
                    ' Kilobyte
                    dblSByte = Bytes / 1024
                    GetFileSize = FormatNumber(dblSByte, 2) & " KB"
                Case 0 To 1023
                    ' bytes
                    dblSByte = Bytes
                    ' Bytes also get two decimals, for example "512.00 bytes".
                    GetFileSize = FormatNumber(dblSByte, 2) & " bytes"
                Case Else
                    GetFileSize = ""
            End Select
        Catch
            GetFileSize = ""
        End Try
    End Function
#End Region

#Region "     Convert Messages Box to Title and body     "
    Public Sub DisplayMSG(ByVal Title As String, ByVal Body As String, ByVal Icon As Integer)
        'Icon is a MsgBoxStyle value, e.g. 16 = Critical, 48 = Exclamation, 64 = Information
        'The box is always application modal, right aligned, right to left reading
        MsgBox(Body, Icon + MsgBoxStyle.ApplicationModal + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, Title)
    End Sub
#End Region

#Region "     Generate Dates, Times, Numbers    "
    ''' <summary>
    ''' Pads to width tNum with the first character of tChar; a tNum below the current length makes
    ''' the count negative and the String constructor throws. "ab", "*", 5 gives "ab***".
    ''' </summary>
    Function AddTrailing(ByVal tSTR As String, ByVal tChar As String, ByVal tNum As Integer) As String        'add filler to right of a string
        AddTrailing = ""
        AddTrailing = tSTR & New String(CChar(tChar), tNum - tSTR.Length)

    End Function

    ''' <summary>
    ''' Follows the same rule on the left: "42", "0", 5 gives "00042".
    ''' </summary>
    Function AddLeading(ByVal tSTR As String, ByVal tChar As String, ByVal tNum As Integer) As String         'add filler to left of a string
        AddLeading = ""
        AddLeading = New String(CChar(tChar), tNum - tSTR.Length) & tSTR

    End Function

    ''' <summary>
    ''' Removes every leading zero and space in any mix, so "  007" gives "7" and "000" gives "".
    ''' </summary>
    Public Function StripLeading(ByVal s2Strip As String) As String           'strips leading zeros and spaces from a string
        Dim TrimChar1() As Char = {"0", " "}
        StripLeading = ""
        StripLeading = s2Strip.TrimStart(TrimChar1)

    End Function

    ''' <summary>
    ''' Trims the same way as StripLeading.
    ''' </summary>
    Function StripLeadingZeros(ByVal PAN As String) As String
        StripLeadingZeros = ""
        Dim charsToTrim() As Char = {"0", " "}
        StripLeadingZeros = PAN.TrimStart(charsToTrim)
    End Function

    ''' <summary>
    ''' Pads on the left only, by half the free space rounded down, so "abc" in width 10 gives three
    ''' spaces before "abc", six characters in all.
    ''' </summary>
    Function Center(ByVal s As String, ByVal w As Integer) As String
        Dim r As String = ""
        Dim n As Integer
        Center = ""
        If w <= s.Length Then Return s
        n = CInt(Int((w - s.Length) / 2))
        r = New String(" ", n)
        Center = (r + s)

    End Function

    ''' <summary>
    ''' Pads to _Width with spaces after the text for L and before it for R, and calls Center for C;
    ''' text already that wide or wider comes back unchanged.
    ''' </summary>
    Function StringFormat(ByVal _String As String, ByVal _Width As Integer, ByVal _Format_LCR As String) As String
        StringFormat = ""
        Dim n As Integer = 0
        ' Contains is a substring test, so "LC" or "" also pass here; they reach no branch below
        ' and the text comes back unpadded.
        If "LCR".Contains(_Format_LCR.ToUpper) = False Then Return _String
        If _String = "" Then Return ""
        If _String.Length >= _Width Then Return _String
        If _Format_LCR.ToUpper = "C" Then Return Center(_String, _Width)
        n = _Width - _String.Length
        Dim filler As String = ""
        filler = New String(" ", n)
        If _Format_LCR.ToUpper = "L" Then Return _String & filler
        If _Format_LCR.ToUpper = "R" Then Return filler & _String
        Return _String
    End Function

    ''' <summary>
    ''' Returns an uppercase GUID; with RemoveDash it builds the whole-day number, one letter and
    ''' the dashless GUID, cut to 36 characters. With a five-digit day number that is 5 + 1 + 32 =
    ''' 38 characters, so the last two hex digits are dropped.
    ''' </summary>
    Public Function Local_GenerateGUID(ByVal RemoveDash As Boolean) As String
        Dim strGUID As String = ""
        Dim Strseries As String = ""
        Dim n As Integer = 0
        Dim sChar As String = ""
        Dim rStr As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZ"
        strGUID = UCase(System.Guid.NewGuid().ToString())    'Format is in: 5E5AD04B-9BB8-408B-8235-B33AC9492835

        If RemoveDash Then
            n = Now.Second                 '00 - 59
            ' The seconds value 0 to 59 indexes the repeated alphabet, so second 27 gives "B";
            ' rStr is long enough for any second.
            sChar = rStr.Chars(CInt(n))
            strGUID = strGUID.Replace("-", "")             'Format is  5E5AD04B9BB8408B8235B33AC9492835
            Strseries = Date2Numeric(Now).ToString & sChar & strGUID
            strGUID = Mid(Strseries, 1, 36)
        End If

        Return strGUID

    End Function

    ''' <summary>
    ''' The 16 bytes of a GUID give a 24-character Base64 string ending in "==".
    ''' </summary>
    Public Function GetB64guid() As String
        Dim myGUID As Guid = Guid.NewGuid()
        Dim tempStr As String = ""
        tempStr = Convert.ToBase64String(myGUID.ToByteArray())
        Return tempStr
    End Function

    ''' <summary>
    ''' Hashes the UTF-8 text with SHA-512 and Base64-encodes it (88 characters) behind a "^^"
    ''' prefix, 90 characters in all; empty input or failure gives "".
    ''' </summary>
    Public Function HashString(ByVal str2hash As String) As String
        Dim hashed As String = ""
        Dim tmp As String = ""
        If str2hash = "" Then Return ""
        Try
            Dim data() As Byte = Encoding.UTF8.GetBytes(str2hash)
            Dim hash() As Byte = New System.Security.Cryptography.SHA512Managed().ComputeHash(data)
            Dim b64 As String = Convert.ToBase64String(hash)
            hashed = "^^" & b64
        Catch ex As Exception
            hashed = ""
        End Try
        Return hashed
    End Function

    ''' <summary>
    ''' Takes the first 28 hex digits of a new GUID in uppercase; without CutDash they come as seven
    ''' groups of four joined by dashes, 34 characters in all.
    ''' </summary>
    Public Function GetSerialNumber(ByVal CutDash As Boolean) As String
        Dim g As Guid = Guid.NewGuid()
        Dim sGuid As String = g.ToString("N")
        Dim s28 As String = sGuid.Substring(0, 28).ToUpper()
        Dim chars() As Char = s28.ToCharArray()
        Dim result As String = ""
        If CutDash Then
            result = s28
        Else
            Dim i As Integer = 0
            ' Each pass copies four characters and then sets j to the last index copied, so Next
            ' moves it to the start of the next group; after the group ending at index 27, i is 28
            ' and the loop exits before a trailing dash is added.
            For j As Integer = 0 To 27
                For i = j To 4 + (j - 1)
                    result &= chars(i)
                Next
                If i = 28 Then
                    Exit For
                End If
                j = i - 1
                result &= "-"
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reads the version attribute from the application manifest; returns "0.0.0" when the file is
    ''' missing or its structure differs.
    ''' </summary>
    Public Function Get_AppVersion(Optional ByVal ManifestFN As String = "") As String
        Dim sVer As String = ""
        Dim exeName As String = Application.ProductName & ".exe"
        Dim sRet As String = ""
        Try
            Dim doc As New XmlDocument()
            If ManifestFN = "" Then ManifestFN = AppExePath & ".manifest"
            ' These two loads are replaced by the unconditional load of ManifestFN below, which
            ' alone decides the result.
            If File.Exists(AppExePath & ".manifest") Then doc.Load(AppExePath & ".manifest")
            If File.Exists(exeName & ".manifest") Then doc.Load(exeName & ".manifest")
            doc.Load(ManifestFN)
            ' Expects the XML declaration as node 0 and the root element as node 1, with the
            ' version on the root's first child element.
            sVer = doc.ChildNodes.Item(1).ChildNodes.Item(0).Attributes.GetNamedItem("version").Value
            sRet = sVer
        Catch ex As Exception
            sVer = ex.Message
            sRet = "0.0.0"
        End Try
        Return sRet
    End Function
#End Region

#Region "     Functions to Parse the XML content String    "
    ''' <summary>
    ''' Parses the XML and writes it back with indentation; invalid XML gives "".
    ''' </summary>
    Public Function XML_formatXML(ByVal zXML As String) As String         'Takes Any XML and reformat it with proper Indentation
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Dim xmlString As String = ""

        Try
            ' With no resolver, DTDs and external entities referenced by the input are not
            ' fetched.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.LoadXml(zXML)

            Using sw As StringWriter = New StringWriter()
                Using xw As XmlTextWriter = New XmlTextWriter(sw)
                    xw.Formatting = Formatting.Indented
                    xmlDoc.WriteTo(xw)
                    xw.Flush()

                    xmlString = sw.ToString()

                End Using
            End Using

        Catch ex As Exception
            xmlString = ""
        End Try
        Return xmlString

    End Function

    ''' <summary>
    ''' Returns the inner text of the first element, in document order, whose name equals
    ''' Node2Search ignoring case and whose text is not empty; returns "" when none matches. Parse
    ''' errors are not caught and reach the caller.
    ''' </summary>
    Public Function XML_GetNodeValue(ByVal Node2Search As String, ByVal strXML As String) As String
        XML_GetNodeValue = ""
        Dim Child_Tag_Name As String = ""
        Dim Child_Tag_Val As String = ""
        Dim Child_Tag_Sub As String = ""

        If strXML = "" Then Return ""
        ' Names are matched without regard to case; the value keeps its own.
        Node2Search = Node2Search.ToLower

        Dim movies As XmlTextReader = New XmlTextReader(New StringReader(strXML))
        movies.WhitespaceHandling = WhitespaceHandling.All
        movies.XmlResolver = Nothing

        'Load the Xml document.
        Dim xmlDoc As XmlDocument = New XmlDocument
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(movies)
        movies.Close()

        Dim nodeList As XmlNodeList
        nodeList = xmlDoc.GetElementsByTagName("*")

        Dim title As String = ""
        For Each node As XmlNode In nodeList
            ' node.Name includes any namespace prefix, so "x:Amount" matches only a search for
            ' "x:amount".
            Child_Tag_Name = node.Name
            ' InnerText joins the text of all descendants, so a match on a container element
            ' returns its children's text run together.
            Child_Tag_Val = node.InnerText
            Child_Tag_Sub = ""
            If Child_Tag_Name.ToLower = Node2Search And Child_Tag_Val <> "" Then
                title = Child_Tag_Val
                Exit For
            End If
        Next
        XML_GetNodeValue = title

        Return XML_GetNodeValue

    End Function
#End Region

#Region "      Textfile to Printer outputs    "
    ''' <summary>
    ''' Prints the text through the VB6-compatible Printer object. A PrinterName other than
    ''' "Default" selects the first printer whose device name contains it, ignoring case, and the
    ''' default printer is used when none matches.
    ''' </summary>
    Public Sub DumpText2Printer(ByVal txtBuffer As String, Optional ByVal PrinterName As String = "Default", Optional ByVal FontName As String = "Arial", Optional ByVal FontSize As Integer = 10, Optional ByVal Landscape As Boolean = False, Optional ByVal Bold As Boolean = False)
        Dim P As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim MyDeviceName As String = ""
        If UCase(PrinterName) <> UCase("Default") Then
            For Each PRN As Object In Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printers
                If InStr(PRN.DeviceName, PrinterName, CompareMethod.Text) > 0 Then
                    P = PRN
                    Exit For
                End If
            Next
        End If

        P.Orientation = Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants.vbPRORPortrait
        If Landscape = True Then P.Orientation = Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants.vbPRORLandscape
        P.RightToLeft = False
        P.FontName = FontName
        P.FontSize = FontSize
        P.FontBold = Bold

        'Pass the text to the printer
        P.Print(txtBuffer)
        ' EndDoc ends the document and releases it to the printer.
        P.EndDoc()
    End Sub

    ''' <summary>
    ''' Returns silently for a missing file; otherwise the whole file is read into memory, decoded
    ''' as ANSI unless it starts with a byte order mark.
    ''' </summary>
    Public Sub DumpTextFILE2Printer(ByVal TextFileName2Print As String, Optional ByVal PrinterName As String = "Default", Optional ByVal FontName As String = "Arial", Optional ByVal FontSize As Integer = 10, Optional ByVal Landscape As Boolean = False, Optional ByVal Bold As Boolean = False)
        Dim Buf As String = ""
        If IO.File.Exists(TextFileName2Print) = False Then Exit Sub
        Using rp As New StreamReader(TextFileName2Print, Encoding.Default, True)
            Buf = rp.ReadToEnd()
            rp.Close()
        End Using

        DumpText2Printer(Buf, PrinterName, FontName, FontSize, Landscape, Bold)

    End Sub

    ''' <summary>
    ''' Returns the number of LF characters, which is the upper bound of the split, not the number
    ''' of lines: "a\nb\n" gives 2 and "a\nb" gives 1; an empty file gives 0 and a missing file -1.
    ''' </summary>
    Public Function HowManyLines(ByVal TXTfn As String) As Long
        HowManyLines = -1
        Dim Buf As String = ""
        Dim lines() As String
        Dim n As Long = 0
        If Not IO.File.Exists(TXTfn) Then Return -1

        Try

            Using rp As New StreamReader(TXTfn, True)
                Buf = rp.ReadToEnd()
                rp.Close()
            End Using

            Buf = Buf.Replace(vbCr, "")         'Remove the carriage return charachter to keep only the linefeed
            lines = Buf.Split(vbLf)            'now you have an array of the rows
            Return UBound(lines)

        Catch ex As Exception
            Return -1
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Busy-waits while pumping the message queue, so the UI stays responsive, but click and timer
    ''' handlers can run inside the wait.
    ''' </summary>
    Public Sub wait(ByVal interval As Integer)
        'This sub will wait for the given miliseconds before continuing
        Dim sw As New Stopwatch
        sw.Start()
        Do While sw.ElapsedMilliseconds < interval
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub

    ''' <summary>
    ''' Blocks the calling thread; on the UI thread the window stops repainting for that time.
    ''' </summary>
    Public Sub Sleep(ByVal MiliSeconds As Integer)
        System.Threading.Thread.Sleep(MiliSeconds)
    End Sub

    'Generates random integer number between two range of numbers inclusive
    Function GetRandomNumber(ByVal rMin As Integer, ByVal rMax As Integer) As Integer
        ' Random.Next excludes its upper bound, so the + 1 makes rMax reachable: (1, 6) returns 1
        ' to 6.
        Return MyRandomNumber.Next(rMin, rMax + 1)
    End Function

    ''' <summary>
    ''' Validates an ID of at least 9 digits by weighted check digit: weights alternate 1 and 2 so
    ''' that the digit just before the last gets 2, products above 9 are reduced by 9, and the total
    ''' plus the last digit must be a multiple of 10. For "000000018" the 1 at position 8 doubles to
    ''' 2, and 2 + 8 = 10, so True. A non-digit character throws.
    ''' </summary>
    Public Function CheckID(ByVal ID As String) As Boolean
        Dim i, Mone, Num, total As Integer
        i = 1
        If ID.Length < 9 Then Return False
        If Len(ID) Mod 2 = 0 Then i = 2
        For Mone = 1 To Len(ID) - 1
            Num = Int(Mid(ID, Mone, 1))
            Num = i * Num
            If Num > 9 Then Num = 1 + Num - 10
            total = total + Num
            If i = 1 Then i = 2 Else i = 1
        Next
        If (total + Int(Mid(ID, Len(ID), 1))) Mod 10 = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Card barcode: prefix 729 followed by the code, padded with leading zeros to a total of 13 characters
    Function ToBarcode(ByVal sCode As String) As String
        ' Empty codes and codes over 8 characters come back unchanged.
        If sCode = "" Or sCode.Length > 8 Then Return sCode
        ' The zero count is 13 minus the code length minus 3, so "12345" gives "729" + "00000" +
        ' "12345".
        Return "729" & New String("0", 13 - (sCode.Length + 3)) & sCode
    End Function

    ''' <summary>
    ''' Accepts short plain decimal strings within range: at most 8 characters, at most one point
    ''' with at most 2 digits after it, no spaces or commas, and a minus only as the first character
    ''' when AllowMinus is set. "-12.345" fails on its three decimals, and "12.5" with MaxValue 10
    ''' fails on range.
    ''' </summary>
    Public Function IsValidNumericString(ByVal sNum As String, ByVal AllowMinus As Boolean, ByVal MaxValue As Double, ByVal MinValue As Double) As Boolean
        'This function only check for numeric string and not for numbers as it accepts "123" as good result
        Dim ret As Boolean = False
        Dim dNum As String = ""
        Dim n As Integer = 0
        Dim d As Double = 0.0
        Try
            dNum = sNum
            ' Each failed rule empties dNum, so later tests see "" and the final check returns
            ' False.
            If dNum.Length > 8 Then dNum = ""          'no buffer allow more than 8 figures
            If dNum.Count(Function(c As Char) c = ".") > 1 Then dNum = ""          'cant have two decimal points
            If dNum.Count(Function(c As Char) c = "-") > 1 Then dNum = ""          'cant have two minus signs

            If IsNumeric(dNum) = False Then dNum = ""         'if is not numeric at all then is not
            If dNum.Contains(" ") Then dNum = ""      'remove string with spaces
            If dNum.Contains(",") Then dNum = ""      'remove strng with commas
            If AllowMinus Then
                n = dNum.IndexOf("-")
                If n > 0 Then dNum = ""
            Else
                If dNum.Contains("-") Then dNum = ""
            End If

            If dNum.Contains(".") Then          'if is Real Numer (28.94) or if just a point is fist charachter (.94)
                n = dNum.Length - dNum.IndexOf(".") - 1
                If n > 2 Then dNum = ""
            End If

            ' MaxValue and MinValue are both inclusive.
            If dNum <> "" Then
                d = CDbl(dNum)        'convert a string to numeric number
                If (d > MaxValue) Then dNum = ""          'is the number not too big
                If (d < MinValue) Then dNum = ""           'is the number not too small
            End If

            If dNum <> "" Then ret = True
        Catch ex As Exception

        End Try

        Return ret
    End Function

#Region "   Custom Message Box    "
    ''' <summary>
    ''' Builds and shows a modal dialog with a label and up to three buttons, returning 1 for the
    ''' first button or the default OK, 0 for the second button, Escape or the close box, 3 for the
    ''' third button, and -1 otherwise. When all captions are empty, a single centered OK button is
    ''' shown instead.
    ''' </summary>
    Public Function zMsgBox(ByVal BackColor As Color, ByVal Header As String, ByVal Prompt As String, ByVal Button1Caption As String, Optional ByVal Button2Caption As String = "", Optional ByVal Button3Caption As String = "", Optional ByVal RTL As Boolean = True, Optional ByVal FontName As String = "Arial", Optional ByVal FontSize As Integer = 12, Optional ByVal BoldFont As Boolean = False, Optional ByVal ItalicFont As Boolean = False, Optional ByVal FontColor As Color = Nothing, Optional ByVal TextAlign As ContentAlignment = ContentAlignment.MiddleLeft, Optional ByVal OnTop As Boolean = False) As Integer
        Dim ret As Integer = -1
        Dim ta As System.Drawing.ContentAlignment = TextAlign

        Dim myMsg As New Form
        myMsg.TopMost = OnTop
        myMsg.Size = New Size(500, 250)
        myMsg.StartPosition = FormStartPosition.CenterScreen
        myMsg.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        myMsg.Text = Header            'Set title
        ' The alignment is reset here and set again from RTL below, so the TextAlign argument does
        ' not reach the label.
        ta = ContentAlignment.MiddleLeft
        If RTL Then
            myMsg.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            myMsg.RightToLeftLayout = True
            ta = System.Drawing.ContentAlignment.MiddleLeft
        Else
            myMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
            myMsg.RightToLeftLayout = False
            ta = System.Drawing.ContentAlignment.MiddleRight
        End If

        ' An omitted Color parameter is Color.Empty, which compares equal to Nothing, so the
        ' defaults are black text on white.
        If FontColor = Nothing Then FontColor = Color.Black
        If BackColor = Nothing Then BackColor = Color.White

        If BackColor <> Nothing Then myMsg.BackColor = BackColor
        myMsg.MinimizeBox = False
        myMsg.MaximizeBox = False
        ' KeyPreview lets the form's KeyDown see Escape before the focused button does.
        myMsg.KeyPreview = True
        Dim myLabel As New Label
        myLabel.Location = New Point(25, 25)
        myLabel.Name = "Label1"
        myLabel.Size = New Size(450, 125)

        If RTL Then
            myLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            myLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Else
            myLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
            myLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        End If

        myLabel.TextAlign = ta
        Dim fs As FontStyle = FontStyle.Regular
        If BoldFont Then fs = fs Or FontStyle.Bold
        If ItalicFont Then fs = fs Or FontStyle.Italic
        If FontName = "" Then FontName = "Arial"
        ' FontSize = Nothing is true only for 0, which then falls back to the label's default
        ' size.
        If FontSize = Nothing Then FontSize = myLabel.Font.Size
        Dim myFont As New Font(FontName, FontSize, fs)
        myLabel.ForeColor = FontColor
        myLabel.Font = myFont

        myLabel.Text = Prompt
        myLabel.Show()
        myMsg.Controls.Add(myLabel)
        If Button1Caption = "" And Button2Caption = "" And Button3Caption = "" Then
            Dim myBtn1 As New Button
            myBtn1.Name = "Button1"
            myBtn1.BackColor = Color.LightGray
            myBtn1.ForeColor = Color.Black
            myBtn1.Size = New Size(100, 30)
            ' Centers the button: half the 500-pixel form width minus half the 100-pixel button
            ' width gives x 200.
            Dim x As Integer = (myMsg.Width / 2) - (myBtn1.Width / 2)
            myBtn1.Location = New Point(x, 170)
            myBtn1.TabIndex = 1
            If RTL Then
                myBtn1.Text = "בסדר"
            Else
                myBtn1.Text = "OK"
            End If

            myBtn1.DialogResult = Windows.Forms.DialogResult.OK
            myBtn1.Show()
            myMsg.Controls.Add(myBtn1)
            myBtn1.Focus()
        Else
            If Button1Caption <> "" Then
                Dim myBtn1 As New Button
                Dim x1 As Integer = 25
                myBtn1.Location = New Point(x1, 170)
                myBtn1.Name = "Button1"
                myBtn1.BackColor = Color.LightGray
                myBtn1.ForeColor = Color.Black
                myBtn1.Size = New Size(100, 30)
                myBtn1.TabIndex = 1
                myBtn1.Text = Button1Caption
                ' Buttons 1 to 3 carry the Yes, No and Ignore results and sit at x 25, 150 and
                ' 275; the Select below turns these into 1, 0 and 3.
                myBtn1.DialogResult = Windows.Forms.DialogResult.Yes
                myBtn1.Show()
                myMsg.Controls.Add(myBtn1)
            End If

            If Button2Caption <> "" Then
                Dim myBtn2 As New Button
                Dim x2 As Integer = 150
                myBtn2.Location = New Point(x2, 170)
                myBtn2.Name = "Button2"
                myBtn2.BackColor = Color.LightGray
                myBtn2.ForeColor = Color.Black
                myBtn2.Size = New Size(100, 30)
                myBtn2.TabIndex = 2
                myBtn2.Text = Button2Caption
                myBtn2.DialogResult = Windows.Forms.DialogResult.No
                myBtn2.Show()
                myMsg.Controls.Add(myBtn2)
            End If

            If Button3Caption <> "" Then
                Dim myBtn3 As New Button
                Dim x3 As Integer = 275
                myBtn3.Location = New Point(x3, 170)
                myBtn3.Name = "Button3"
                myBtn3.BackColor = Color.LightGray
                myBtn3.ForeColor = Color.Black
                myBtn3.Size = New Size(100, 30)
                myBtn3.TabIndex = 3
                myBtn3.Text = Button3Caption
                myBtn3.DialogResult = Windows.Forms.DialogResult.Ignore
                myBtn3.Show()
                myMsg.Controls.Add(myBtn3)
            End If
        End If

        AddHandler myMsg.KeyDown, AddressOf zMsgBox_KeyDown

        ' Set unconditionally just before showing, so the dialog is topmost whatever OnTop was.
        myMsg.TopMost = True
        Application.DoEvents()

        ' ShowDialog returns the DialogResult of the clicked button, or Cancel when the dialog is
        ' closed by the close box or Escape.
        ret = myMsg.ShowDialog()
        'OK = 1, Cancel = 2, Abort = 3, Retry = 4, Ignore = 5, Yes = 6, No = 7

        Select Case ret
            Case 2, 7
                ret = 0         'No
            Case 1, 6
                ret = 1         'YES
            Case 5
                ret = 3
            Case Else
                ret = -1
        End Select

        Return ret

    End Function

    ''' <summary>
    ''' o is the form, used late bound; setting its DialogResult closes the modal dialog, so zMsgBox
    ''' returns 0.
    ''' </summary>
    Private Sub zMsgBox_KeyDown(ByVal o As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then o.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Beeps and then shows zMsgBox with bold 14-point Arial; with the default "OK" caption the
    ''' button returns 1, and a second caption adds a button that returns 0.
    ''' </summary>
    Public Function zMsg(ByVal Prompt As String, Optional ByVal Btn1 As String = "OK", Optional ByVal Btn2 As String = "", Optional ByVal bColor As Color = Nothing, Optional ByVal fColor As Color = Nothing, Optional ByVal RTL As Boolean = True) As Integer
        Dim ret As Integer = 0

        If bColor = Nothing Then bColor = Color.White
        If fColor = Nothing Then fColor = Color.Black
        Beep()
        ret = zMsgBox(bColor, "", Prompt, Btn1, Btn2, "", RTL, "Arial", 14, True, False, fColor, ContentAlignment.MiddleLeft, False)
        Return ret       '1=Yes, 0=NO, 3=Abort

    End Function
#End Region

#Region "   Allow Onlynumbers - KeyPress Event watcher"
    ''' <summary>
    ''' Filters KeyPress-style codes: backspace (8) and digit characters pass through unchanged, and
    ''' anything else becomes 0 so the caller can drop it.
    ''' </summary>
    Public Function OnlyNums(ByVal KeyAscii As Integer) As Integer
        Select Case KeyAscii
            Case 8              'IF KeyAscii has the value 8 (backspace)
                                'Do Nothing
            Case Else
                If Not IsNumeric(Chr(KeyAscii)) Then
                    KeyAscii = 0    'set KeyAscii to zero
                End If
        End Select
        Return KeyAscii
    End Function
#End Region

#Region "     Rounding, Counting and Form Animation    "
    ''' <summary>
    ''' Rounds to whole cents with CLng and then in 5-cent steps toward zero: 12.37 gives 1237 \ 5 =
    ''' 247, and 247 / 20 = 12.35; -12.37 gives -12.35.
    ''' </summary>
    Public Function Round5Cents(ByVal sC As Double) As Double
        Dim d As Double = 0
        d = (CLng(sC * 100) \ 5) / 20
        Return d
    End Function

    ''' <summary>
    ''' Rounds to one decimal, with exact halves moving away from zero: 12.25 becomes 12.3 and
    ''' -12.25 becomes -12.3.
    ''' </summary>
    Public Function CurrencyRound(ByVal sC As Double) As Double
        Dim d As Double = 0
        d = Math.Round(sC, 1, MidpointRounding.AwayFromZero)
        Return d
    End Function

    ''' <summary>
    ''' Counts lines the way ReadAllLines does, so a final line break adds no line: "a\nb" and
    ''' "a\nb\n" both give 2, where HowManyLines gives 1 and 2; errors give -1.
    ''' </summary>
    Public Function GetTextFileRowsCount(ByVal txtFN As String) As Integer
        Dim n As Integer = -1
        Dim reason As String = ""
        Try
            n = IO.File.ReadAllLines(txtFN).Length
        Catch ex As Exception
            n = -1
            reason = ex.Message
        End Try
        Return n
    End Function

    ''' <summary>
    ''' Moves and/or fades a form on the calling thread, with Thread.Sleep between steps. Speed sets
    ''' the step in percent (Fast 10, Normal 5, Slow 1), so Normal runs 21 frames of about 10 ms
    ''' each. Position steps are a hundredth of the form's starting Left or Top, so i = 100 is about
    ''' the original place. Defaults moves vertically from the top when showing and horizontally
    ''' when hiding.
    ''' </summary>
    Public Sub Form_ShowHide_Animated(ByVal frm As Form, ByVal Show As Boolean, Optional ByVal Direction As Form_Animation_Direction = Form_Animation_Direction.Defaults, Optional ByVal OpacityChange As Boolean = True, Optional ByVal Speed As Form_Animation_Speed = Form_Animation_Speed.Normal)
        Dim i As Integer = 0
        Dim StepSize As Integer = 10
        Dim Delay As Integer = 10
        Dim OrigLeft As Integer = frm.Left
        Dim OrigTop As Integer = frm.Top
        ' With Left 500, StepX is 5, so each Normal step of 5 percent moves the form 25 pixels.
        Dim StepX As Integer = CInt(OrigLeft / 100)
        Dim StepY As Integer = CInt(OrigTop / 100)
        Dim NewLeft As Integer = 0
        Dim NewTop As Integer = 0
        Select Case Speed
            Case Form_Animation_Speed.Fast
                StepSize = 10
            Case Form_Animation_Speed.Normal
                StepSize = 5
            Case Form_Animation_Speed.Slow
                StepSize = 1
        End Select
        ' With neither fading nor moving there is nothing to animate, so it returns without
        ' showing or hiding the form.
        If Not OpacityChange And Direction = Form_Animation_Direction.None Then Exit Sub
        If Direction = Form_Animation_Direction.Defaults Then
            If Show Then
                Direction = Form_Animation_Direction.Vertical_U2D
            Else
                Direction = Form_Animation_Direction.Horizontal_L2R
            End If
        End If
        ' Only the fade-only path shows the form here; the other directions change Left or Top and
        ' Opacity only, leaving visibility to the caller.
        If Direction = Form_Animation_Direction.None Then frm.Show()
        frm.Refresh()
        Select Case Direction
            Case Form_Animation_Direction.None
                If Show Then
                    For i = 0 To 100 Step StepSize
                        frm.Opacity = i / 100
                        System.Threading.Thread.Sleep(Delay)
                    Next
                Else
                    For i = 100 To 0 Step -1 * StepSize
                        frm.Opacity = i / 100
                        System.Threading.Thread.Sleep(Delay)
                    Next
                End If
            Case Form_Animation_Direction.Horizontal_L2R
                If Show Then
                    ' Starts at the left edge and moves right toward the original Left; the guard
                    ' keeps it from passing that position.
                    If Direction <> Form_Animation_Direction.None Then frm.Left = 0
                    For i = 0 To 100 Step StepSize
                        If OpacityChange Then frm.Opacity = i / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewLeft = StepX * i
                            If NewLeft < OrigLeft Then frm.Left = NewLeft
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                Else
                    ' Hiding walks i down from 100, moving the form from about its original
                    ' position toward the left edge while the opacity falls.
                    For i = 100 To 0 Step -1 * StepSize
                        If OpacityChange Then frm.Opacity = i / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewLeft = StepX * i
                            If Not (NewLeft > OrigLeft) Then frm.Left = NewLeft
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                End If
            Case Form_Animation_Direction.Vertical_U2D
                If Show Then
                    If Direction <> Form_Animation_Direction.None Then frm.Top = 0
                    For i = 0 To 100 Step StepSize
                        If OpacityChange Then frm.Opacity = i / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewTop = StepY * i
                            If NewTop < OrigTop Then frm.Top = NewTop
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                Else
                    For i = 100 To 0 Step -1 * StepSize
                        If OpacityChange Then frm.Opacity = i / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewTop = StepY * i
                            If Not (NewTop > OrigTop) Then frm.Top = NewTop
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                End If
            Case Form_Animation_Direction.Horizontal_R2L
                If Show Then
                    ' Starts at the screen's right edge, then steps from about twice the original
                    ' Left back to the original Left while the opacity rises.
                    If Direction <> Form_Animation_Direction.None Then frm.Left = Screen.PrimaryScreen.Bounds.Width
                    For i = 100 To 0 Step -1 * StepSize
                        If OpacityChange Then frm.Opacity = (100 - i) / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewLeft = StepX * i
                            NewLeft = NewLeft + OrigLeft
                            If Not (NewLeft < OrigLeft) Then frm.Left = NewLeft
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                Else
                    For i = 0 To 100 Step StepSize
                        If OpacityChange Then frm.Opacity = i / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewLeft = StepX * i
                            NewLeft = NewLeft + OrigLeft
                            If Not (NewLeft < OrigLeft) Then frm.Left = NewLeft
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                End If
            Case Form_Animation_Direction.Vertical_D2U
                If Show Then
                    ' Does the same on the vertical axis, starting from the bottom edge.
                    If Direction <> Form_Animation_Direction.None Then frm.Top = Screen.PrimaryScreen.Bounds.Height
                    For i = 100 To 0 Step -1 * StepSize
                        If OpacityChange Then frm.Opacity = (100 - i) / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewTop = StepY * i
                            NewTop = NewTop + OrigTop
                            If Not (NewTop < OrigTop) Then frm.Top = NewTop
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                Else
                    For i = 0 To 100 Step StepSize
                        If OpacityChange Then frm.Opacity = i / 100
                        If Direction <> Form_Animation_Direction.None Then
                            NewTop = StepY * i
                            NewTop = NewTop + OrigTop
                            If Not (NewTop < OrigTop) Then frm.Top = NewTop
                        End If
                        System.Threading.Thread.Sleep(Delay)
                    Next
                End If
        End Select
    End Sub
#End Region

#Region "     Secure string Conversion  "
    ''' <summary>
    ''' Copies the secure string into a managed string through an unmanaged BSTR; the BSTR is zeroed
    ''' and freed in Finally, but the returned string stays in managed memory until it is collected.
    ''' </summary>
    Public Function SecStr2Str(ByVal inSecStr As SecureString) As String
        Dim outStr As String = ""
        Dim bstr As IntPtr = Marshal.SecureStringToBSTR(inSecStr)
        Try
            outStr = Marshal.PtrToStringBSTR(bstr)
        Catch ex As Exception
        Finally
            Marshal.ZeroFreeBSTR(bstr)
        End Try
        Return outStr
    End Function

    ''' <summary>
    ''' Copies the text one character at a time; the source string itself is not cleared.
    ''' </summary>
    Public Function Str2SecStr(ByVal inStr As String) As SecureString
        Dim i As Integer = 0
        Dim secStr As New SecureString()
        Dim ch As Char
        For i = 1 To inStr.Length
            ch = CChar(Mid(inStr, i, 1))
            secStr.AppendChar(ch)
        Next
        Return secStr
    End Function

    ''' <summary>
    ''' Overwrites every character nine times with the digits 1 to 9, removes them, and then clears
    ''' and disposes the object; a read-only or already disposed instance throws inside the Try and
    ''' is left as it was.
    ''' </summary>
    Public Sub SecStrZap(ByRef inSecStr As SecureString)
        Dim nLen As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Try
            nLen = inSecStr.Length
            For k = 1 To 9
                For j = 0 To nLen - 1
                    inSecStr.SetAt(j, CChar(k.ToString()))
                Next
            Next
            For j = 0 To nLen - 1
                inSecStr.RemoveAt(0)
            Next
            inSecStr.Clear()
            inSecStr.Dispose()
        Catch
        End Try
    End Sub
#End Region

#Region "     Encryption    "
    ''' <summary>
    ''' Sets zgMasterKey from a constant and returns True; zgMasterKey stays empty until this runs.
    ''' </summary>
    Public Function GenerateMasterKey() As Boolean
        Try
            zgMasterKey = "<MASTER_KEY>"
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Decodes UTF-8 and pairs with StringToArray, which encodes UTF-8, so ordinary text survives
    ''' the round trip.
    ''' </summary>
    Public Function ArrayToString(ByVal bytes() As Byte) As String
        Return Encoding.UTF8.GetString(bytes)
    End Function

    Public Function StringToArray(ByVal strOriginal As String) As Byte()
        Return Encoding.UTF8.GetBytes(strOriginal)
    End Function

    ''' <summary>
    ''' Encrypts UTF-8 text with Rijndael at its default 128-bit block, a 32-byte key derived from
    ''' pass, ECB mode and PKCS7 padding, and returns Base64, or "" on failure. AES_Decrypt derives
    ''' the key the same way, so the two must change together or stored values stop decrypting.
    ''' </summary>
    Public Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            ' The 16-byte MD5 of pass goes into key bytes 0 to 15 and again into bytes 15 to 30;
            ' the second copy overwrites byte 15 with its own first byte, and byte 31 keeps its
            ' initial value.
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.Encoding.UTF8.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Padding = System.Security.Cryptography.PaddingMode.PKCS7
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
        Catch ex As Exception
            encrypted = ""
        End Try
        Return encrypted
    End Function

    ''' <summary>
    ''' Reverses AES_Encrypt; invalid Base64, a wrong password that breaks the padding, or any other
    ''' failure returns "".
    ''' </summary>
    Public Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Dim reason As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.Encoding.UTF8.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Padding = System.Security.Cryptography.PaddingMode.PKCS7
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.Encoding.UTF8.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
        Catch ex As Exception
            decrypted = ""
            reason = ex.Message
        End Try
        Return decrypted
    End Function
#End Region

#Region "  *** Section for License Code Creation and validation - KeyGen and Lic-File  ***  "
    ''' <summary>
    ''' Derives a license key from ApplicationKey and UserName: for each &amp; in sFormat, one
    ''' user-name character and one application-key character are mixed by XOR and mapped into
    ''' ValidCharacters, and VB Format lays the result out. The user name is trimmed and lowercased
    ''' first; an empty user name gives "", and an empty ApplicationKey divides by zero.
    ''' </summary>
    Public Function CreateKey(ByVal ApplicationKey As String, ByVal UserName As String, Optional ByVal sFormat As String = "&&&&-&&&&-&&&&-&&&&", Optional ByVal ValidCharacters As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ") As String
        Dim u As Integer    'Valid characters pointer character
        Dim c1 As String    'User name character
        Dim k As String     'Application key character
        Dim o As Integer   'Intermediary set of characters variable
        Dim key As String = ""   'Key
        Dim i As Integer    'Loop iterative control

        'Trim all blanks from the user name and convert to lower case (for case
        'independence of key)
        Dim sUser As String = LCase(Trim(UserName))

        'No User name then no key
        If Len(sUser) = 0 Then Return ""

        'A key is built one symbol at a time.  For each symbol position, one
        'character from the user's name and one character from the application
        'key are combined in a special way to produce an offset pointer into
        'the ValidCharacters.

        For i = 1 To CountAmpersands(sFormat)

            'Step 1- Pick a character from the user name.
            c1 = Mid(sUser, i Mod Len(sUser) + 1, 1)

            'Step 2- Pick a character from the application key.
            k = Mid(ApplicationKey, i Mod Len(ApplicationKey) + 1, 1)

            'Step 3- generate a pointer u into the valid characters using c1, k, and the position in the string
            u = (Asc(k) * i * Len(ApplicationKey) + 1) Mod Len(ValidCharacters) + 1
            ' u depends only on the application-key character, the position and the key's length;
            ' XOR with it scrambles the user character. Characters are taken cyclically from the
            ' second one on: for user "bob", i = 1 picks "o", i = 2 the last "b" and i = 3 the
            ' first "b".
            c1 = Chr(Asc(c1) Xor u)

            ' This pointer uses Len(UserName) as passed, not the trimmed sUser, so spaces around
            ' the name change the key even though its characters come from the trimmed name.
            u = (Asc(k) * i * Len(UserName) + 1) Mod Len(ValidCharacters) + 1
            c1 = Chr(Asc(c1) Xor u)

            'Step 4- Pick the character from the valid characters based on the pointer
            o = (Asc(c1) Xor Asc(k)) Mod Len(ValidCharacters) + 1
            ' Mod followed by + 1 keeps o between 1 and Len(ValidCharacters), so Mid always yields
            ' exactly one valid character.
            key = key & Mid(ValidCharacters, o, 1)
        Next i

        'Put the key into the specified format
        Return Format(key, sFormat)

    End Function

    ''' <summary>
    ''' Counts the &amp; characters, which sets how many key characters CreateKey produces: the
    ''' default format has 16.
    ''' </summary>
    Private Function CountAmpersands(ByVal Format As String) As Integer
        'Purpose   : Count how many ampersand symbols are in the format string
        'Inputs    : Format : The format to test
        'Outputs   : Returns the number of occurences
        Dim i As Integer
        Dim n As Integer = 0

        'Count up every ampersand in the string
        For i = 1 To Len(Format)
            If Mid(Format, i, 1) = "&" Then n = n + 1
        Next i
        Return n
    End Function

    ' Check a key to see if it is valid for the given user name.
    Public Function IsGoodKey(ByVal ApplicationKey As String, ByVal UserName As String, ByVal Key As String, Optional ByVal sFormat As String = "&&&&-&&&&-&&&&-&&&&", Optional ByVal ValidCharacters As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ") As Boolean
        'Compare this key to the key that we would generate for the user
        'name (ignore case and format and spacing)
        If LCase(Trim(Key)) = LCase(CreateKey(ApplicationKey, UserName, sFormat, ValidCharacters)) Then
            ' Key must carry the same separators that sFormat inserts; only outer spaces and
            ' letter case are ignored, and Option Compare Text already makes this comparison
            ' case-insensitive.
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region "  On Screen Keyboard             "
    ''' <summary>
    ''' Kills the process ShowOSK started; when none was started, the null access throws and is
    ''' ignored.
    ''' </summary>
    Private Sub HideOSK()
        Try
            procOSK.Kill()
            procOSK.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts the on-screen keyboard at most once: an existing process object ends the method
    ''' early. On a 64-bit OS, redirection is switched off around Process.Start so the 64-bit
    ''' System32 copy is found, and switched back right after.
    ''' </summary>
    Private Sub ShowOSK()
        'Test, OSK Already running, if so then exit - don't run twice.
        Dim odaState As Long
        Try
            ' When procOSK is Nothing this line throws, and the catch lets the start go ahead.
            If procOSK.Id <> 0 Then Exit Sub
        Catch ex As Exception
            odaState = 0
        End Try

        Try
            If Environment.Is64BitOperatingSystem Then     'If operating system is a 64-bit OS
                ' If disabling redirection fails, nothing is started and no error is reported.
                If Wow64DisableWow64FsRedirection(odaState) Then
                    procOSK = Process.Start(OSK)
                    'Re-enable re-direction before something goes wrong
                    Wow64EnableWow64FsRedirection(odaState)
                End If
            Else
                procOSK = Process.Start(OSK)
            End If
        Catch ex As Exception
            odaState = 0
        End Try
    End Sub

    ''' <summary>
    ''' Serves as the public entry point; ShowOSK and HideOSK already swallow their own errors.
    ''' </summary>
    Public Sub OnScreenKeyboard(ByVal Show As Boolean)
        Try
            If Show Then
                ShowOSK()
            Else
                HideOSK()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "     Files and Processes    "
    ''' <summary>
    ''' Deletes through My.Computer.FileSystem: bShowDialog shows all dialogs, otherwise only error
    ''' dialogs appear, and bUseRecycleBin sends the file to the Recycle Bin instead of deleting it
    ''' permanently. A user cancel throws, and the method returns False with the message in sRet.
    ''' </summary>
    Public Function KillFile(ByVal fName As String, bShowDialog As Boolean, bUseRecycleBin As Boolean, ByRef sRet As String) As Boolean
        KillFile = False
        sRet = ""
        Dim myDialog As FileIO.UIOption
        If bShowDialog Then
            myDialog = FileIO.UIOption.AllDialogs
        Else
            myDialog = FileIO.UIOption.OnlyErrorDialogs
        End If
        Dim myRecycle As FileIO.RecycleOption
        If bUseRecycleBin Then
            myRecycle = FileIO.RecycleOption.SendToRecycleBin
        Else
            myRecycle = FileIO.RecycleOption.DeletePermanently
        End If

        Try
            My.Computer.FileSystem.DeleteFile(fName, myDialog, myRecycle, FileIO.UICancelOption.ThrowException)
            Return True
        Catch ex As Exception
            sRet = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' GetProcessById throws when no process has that ID, so the catch is what reports False; an ID
    ''' that another program has reused also reports True.
    ''' </summary>
    Public Function AppIsRunning(ByVal ProcID As Integer) As Boolean
        AppIsRunning = False
        Try
            Dim MyProcess As Process = Process.GetProcessById(ProcID)
            AppIsRunning = True
        Catch ex As Exception
            AppIsRunning = False
        End Try
    End Function

    ''' <summary>
    ''' Process names are given without the .exe extension; Kill can throw for a process that is
    ''' exiting or protected, which stops the loop and reaches the caller.
    ''' </summary>
    Public Sub KillProcess(ByVal pName As String)
        Dim Procs() As Process = Process.GetProcessesByName(pName)
        For Each p As Process In Procs
            p.Kill()
        Next

    End Sub

    ''' <summary>
    ''' The upper bound plus one is the array length, which is 0 when nothing matches.
    ''' </summary>
    Public Function ProcessesRunning(ByVal ProcessName As String) As Integer
        'to get a count on how many instances of the target application is open
        Try
            ProcessesRunning = Process.GetProcessesByName(ProcessName).GetUpperBound(0) + 1
        Catch
            ProcessesRunning = 0
        End Try
    End Function

    ''' <summary>
    ''' An empty name counts instances of this application itself, the running one included.
    ''' </summary>
    Public Function ChkCount_ProcessInMemory(ByVal ProcessName As String) As Integer
        'to get a count on how many instances of the target application is open
        If ProcessName = "" Then ProcessName = Application.ProductName()
        Dim pList() As Process = System.Diagnostics.Process.GetProcessesByName(ProcessName)
        Return pList.Count()
    End Function

    ''' <summary>
    ''' Returns 0 both for a missing file and for an empty one; read errors reach the caller.
    ''' </summary>
    Public Function GetNumOfLines(ByVal fPath As String) As Long
        Dim lCount As Long = 0
        If Not IO.File.Exists(fPath) Then Return 0
        lCount = File.ReadAllLines(fPath, Encoding.Default).Length
        Return lCount
    End Function
#End Region

#Region "   Save Text to JPG File and Image Blobs   "
    ''' <summary>
    ''' Measures the text with a throwaway 1x1 bitmap, then draws it in black on white into an image
    ''' of exactly that size and saves it as JPEG. The font size is 11 pixels, not points.
    ''' </summary>
    Public Sub SaveText2JPG(ByVal txt As String, ByVal JPGfn As String)
        Dim text2print As String = txt

        'First, create a dummy bitmap just to get a graphics object
        Dim img As Bitmap = New Bitmap(1, 1)

        'assign font to be use to measure our text
        Dim ft As Font = New Font("Courier New", 11, FontStyle.Regular, GraphicsUnit.Pixel)

        'create a graphics object from the image
        Dim drawing As Graphics = Graphics.FromImage(img)

        'measure the string to see how big the image needs to be
        Dim textWidth As Integer = CInt(drawing.MeasureString(text2print, ft).Width)
        ' The second MeasureString call gives the same size; CInt rounds both dimensions to whole
        ' pixels.
        Dim textHeight As Integer = CInt(drawing.MeasureString(text2print, ft).Height)

        'create a new image of the right size
        img = New Bitmap(img, New Size(textWidth, textHeight))
        ' Bitmap(img, size) scales the 1x1 image up to the new size; the Clear below paints over
        ' it.
        drawing = Graphics.FromImage(img)

        'Paint the background
        drawing.Clear(Color.White)

        drawing.SmoothingMode = Drawing2D.SmoothingMode.Default
        drawing.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault

        drawing.DrawString(text2print, ft, New SolidBrush(Color.Black), 0, 0)

        drawing.Flush()

        'clean up
        drawing.Dispose()

        Dim myFN As String = JPGfn
        img.Save(myFN.Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)

    End Sub

    ''' <summary>
    ''' Copies the bytes into a memory stream and returns an independent Bitmap; blob must be a Byte
    ''' array, or CType throws.
    ''' </summary>
    Function BlobToImage(ByVal blob As Object) As Bitmap
        'Create a Memory Stream
        Dim mstream As New System.IO.MemoryStream()
        Dim arrImage() As Byte = CType(blob, Byte())
        mstream.Write(arrImage, 0, Convert.ToInt32(arrImage.Length))
        mstream.Position = 0
        ' GDI+ reads the stream again whenever the image is used, so a copy is kept before the
        ' stream is disposed.
        Dim bmp As Bitmap
        Using img As New Bitmap(mstream, False)
            bmp = New Bitmap(img)
        End Using
        mstream.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' Reads the whole file into memory; the length is cast to Integer, so files of 2 GB or more
    ''' fail.
    ''' </summary>
    Function ImageFileToBlob(ByVal filePath As String) As Byte()
        Dim fs As New System.IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As New System.IO.BinaryReader(fs)
        Dim bytePic As Byte() = br.ReadBytes(CType(fs.Length, Integer))
        br.Close()
        fs.Close()
        Return bytePic
    End Function

    ''' <summary>
    ''' Saves the PictureBox's BackgroundImage, not its Image, to a temporary JPEG in the current
    ''' directory, reads it back and deletes it, so the bytes are always JPEG-encoded; a PictureBox
    ''' without a background image throws.
    ''' </summary>
    Function ImagePicToBlob(ByVal ImgPic As PictureBox) As Byte()
        Dim myFN As String = "ImageBlob.JPG"
        If IO.File.Exists(myFN) Then IO.File.Delete(myFN)
        ImgPic.BackgroundImage.Save(myFN, System.Drawing.Imaging.ImageFormat.Jpeg)
        Dim fs As New System.IO.FileStream(myFN, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As New System.IO.BinaryReader(fs)
        Dim bytePic As Byte() = br.ReadBytes(CType(fs.Length, Integer))
        br.Close()
        fs.Close()
        If IO.File.Exists(myFN) Then IO.File.Delete(myFN)
        Return bytePic
    End Function
#End Region

#Region "     Enumerations    "
    ''' <summary>
    ''' Used by Form_ShowHide_Animated: None means fade only, and Defaults picks a direction from
    ''' the Show flag.
    ''' </summary>
    Public Enum Form_Animation_Direction
        None = 0
        Defaults = 1
        Horizontal_L2R = 2
        Horizontal_R2L = 3
        Vertical_U2D = 4
        Vertical_D2U = 5
    End Enum

    ''' <summary>
    ''' The value is not the step size; Form_ShowHide_Animated maps Fast, Normal and Slow to steps
    ''' of 10, 5 and 1 percent.
    ''' </summary>
    Public Enum Form_Animation_Speed
        Fast = 0
        Normal = 1
        Slow = 2
    End Enum

    ''' <summary>
    ''' Selects a field for GetIntOT_Element; the values are not positions in the record.
    ''' </summary>
    Public Enum IntOT_Elements
        Status = 0
        PAN = 1
        Sum = 2
        Acquirer = 3
        Brand = 4
        Issuer = 5
        Expiry = 6
        TransType = 7
        Approval = 8
        PaymentsNumber = 9
        FirstPayment = 10
        EachOtherPayment = 11
        SlipNum = 12
        CardName = 13
        TouristCard = 14
        xParameter = 15
        CreditType = 16
    End Enum

    ''' <summary>
    ''' GetSysInfo passes the member name to ManagementClass, so each name must spell a WMI class
    ''' exactly; renaming a member breaks its query.
    ''' </summary>
    Public Enum moType
        Win32_1394Controller
        Win32_Account
        Win32_AccountSID
        Win32_ACE
        Win32_ApplicationService
        Win32_BaseBoard
        Win32_BaseService
        Win32_Battery
        Win32_Binary
        Win32_BindImageAction
        Win32_BIOS
        Win32_BootConfiguration
        Win32_Bus
        Win32_CacheMemory
        Win32_CDROMDrive
        Win32_ClassicCOMClass
        Win32_ClassicCOMClassSetting
        Win32_ClassInfoAction
        Win32_CodecFile
        Win32_COMApplication
        Win32_COMClass
        Win32_CommandLineAccess
        Win32_ComponentCategory
        Win32_ComputerSystem
        Win32_ComputerSystemProduct
        Win32_COMSetting
        Win32_Condition
        Win32_CreateFolderAction
        Win32_CurrentProbe
        Win32_DCOMApplication
        Win32_DCOMApplicationSetting
        Win32_Desktop
        Win32_DesktopMonitor
        Win32_DeviceMemoryAddress
        Win32_Directory
        Win32_DirectorySpecification
        Win32_DiskDrive
        Win32_DiskPartition
        Win32_DisplayConfiguration
        Win32_DisplayControllerConfiguration
        Win32_DMAChannel
        Win32_DriverVXD
        Win32_DuplicateFileAction
        Win32_Environment
        Win32_EnvironmentSpecification
        Win32_ExtensionInfoAction
        Win32_Fan
        Win32_FileSpecification
        Win32_FloppyController
        Win32_FloppyDrive
        Win32_FontInfoAction
        Win32_Group
        Win32_HeatPipe
        Win32_IDEController
        Win32_InfraredDevice
        Win32_IniFileSpecification
        Win32_IRQResource
        Win32_Keyboard
        Win32_LaunchCondition
        Win32_LoadOrderGroup
        Win32_LogicalDisk
        Win32_LogicalFileSecuritySetting
        Win32_LogicalMemoryConfiguration
        Win32_LogicalProgramGroup
        Win32_LogicalProgramGroupItem
        Win32_LogicalShareSecuritySetting
        Win32_MemoryArray
        Win32_MemoryDevice
        Win32_MIMEInfoAction
        Win32_MotherboardDevice
        Win32_MoveFileAction
        Win32_MSIResource
        Win32_NetworkAdapter
        Win32_NetworkAdapterConfiguration
        Win32_NetworkClient
        Win32_NetworkConnection
        Win32_NetworkLoginProfile
        Win32_NetworkProtocol
        Win32_NTEventlogFile
        Win32_NTLogEvent
        Win32_ODBCAttribute
        Win32_ODBCDataSourceSpecification
        Win32_ODBCDriverSpecification
        Win32_ODBCSourceAttribute
        Win32_ODBCTranslatorSpecification
        Win32_OnBoardDevice
        Win32_OperatingSystem
        Win32_OSRecoveryConfiguration
        Win32_PageFile
        Win32_PageFileSetting
        Win32_PageFileUsage
        Win32_ParallelPort
        Win32_Patch
        Win32_PatchPackage
        Win32_PCMCIAController
        Win32_PhysicalMemory
        Win32_PhysicalMemoryArray
        Win32_PnPEntity
        Win32_PointingDevice
        Win32_PortableBattery
        Win32_PortConnector
        Win32_PortResource
        Win32_POTSModem
        Win32_PowerManagementEvent
        Win32_Printer
        Win32_PrinterConfiguration
        Win32_PrintJob
        Win32_PrivilegesStatus
        Win32_Process
        Win32_Processor
        Win32_ProcessStartup
        Win32_Product
        Win32_ProgIDSpecification
        Win32_ProgramGroup
        Win32_ProgramGroupOrItem
        Win32_Property
        Win32_PublishComponentAction
        Win32_QuickFixEngineering
        Win32_Refrigeration
        Win32_Registry
        Win32_RegistryAction
        Win32_RemoveFileAction
        Win32_RemoveIniAction
        Win32_SelfRegModuleAction
        Win32_SerialPort
        Win32_SerialPortConfiguration
        Win32_Service
        Win32_ServiceControl
        Win32_ServiceSpecification
        Win32_Share
        Win32_ShortcutAction
        Win32_ShortcutFile
        Win32_ShortcutSAP
        Win32_SID
        Win32_SMBIOSMemory
        Win32_SoftwareElement
        Win32_SoftwareElementCondition
        Win32_SoftwareFeature
        Win32_SoftwareFeatureAction
        Win32_SoundDevice
        Win32_StartupCommand
        Win32_SystemAccount
        Win32_SystemDriver
        Win32_SystemEnclosure
        Win32_SystemMemoryResource
        Win32_SystemSlot
        Win32_TapeDrive
        Win32_TemperatureProbe
        Win32_Thread
        Win32_TimeZone
        Win32_Trustee
        Win32_TypeLibraryAction
        Win32_UninterruptiblePowerSupply
        Win32_USBController
        Win32_UserAccount
        Win32_VideoConfiguration
        Win32_VideoController
        Win32_VoltageProbe
    End Enum
#End Region

End Module
