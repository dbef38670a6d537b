' Reads the command line to choose a run mode, which lblSystemType shows: N with no arguments, P
' for an -autopilot run driven by a one-line request file, A for an -autopos run given name=value
' arguments, and X after a parameter error. For the P run, ParseIntIN cuts each field out of the
' request line by its tag letter, and ChkCommandLineParameters fills and locks the form controls
' from those fields. Results go back as files: DoAutoPOS_AnswerFile writes the answer and slip
' files whose paths ChkCommandLineParameters sets. DoPriorityIntOT writes a Priority answer only
' when none exists yet, which depends on ChkCommandLineParameters having deleted the old output
' file first. Option Compare Text makes the =, <> and Select Case string tests here
' case-insensitive, but Contains, IndexOf and Replace stay case-sensitive.
Option Compare Text

Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Collections.ObjectModel
Imports ModelData.Devices
Imports Ionic.Zip
Imports System.Net.Mail
Imports GarbeRio.EmvTransactionResult

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim FLEX_Checks_TimeOut As Integer = 15000         '<-- Time allowed for all checks before giving-up
    Dim FLEX_Terminal_Reminder As Boolean = True  '<---- used to decide whether to remind the user to close FLEX Windows Services Terminal Prior to Card-Present FLEX transactions
    Dim FLEX_ChkServer As Boolean = True          '<---- used to decide whether to Ping the FLEX Server before transactions
    Dim EMV_Init_Done As Boolean

    Dim AccountIT_TransID As String = ""
    Dim AccountIT_PAN As String = ""
    Dim AccountIT_TransSum As String = ""

    Dim GarbeRio_KeyFN As String = "GarbeRio_EMV.dat"


    Private Xpos As Integer = 0
    Private Ypos As Integer = 0
    Private DebuggerMode As Boolean = False
    Private zDebugWS As Boolean = False

    Private NoteLineWidth As Integer = 37
    Dim Priority_TerminalNum As String = ""
    Dim Priority_InputFN As String = ""
    Dim Priority_OutputFN As String = ""
    Dim Priority_Token As String = ""
    Dim pPAN As String = ""
    Dim pExpiry As String = ""
    Dim pTransSUM As String = ""
    Dim pDprm As String = ""
    Dim pJprm As String = ""
    Dim pXprm As String = ""
    Dim pIprm As String = ""
    Dim pGprm As String = ""
    Dim pFprm As String = ""
    Dim pHprm As String = ""
    Dim pEprm As String = ""
    Dim pYprm As String = ""

    Dim PriorityZikuy As Boolean = False
    Dim AutoPOS_Zikuy As Boolean = False
    Dim NormalZikuy As Boolean = False

    Dim bPinPad As Boolean = False

    Dim TelneraCredits As String = "Powered by TELNERA ©"
    Dim Branding As String = ""
    Dim BrandCode As Integer = 0

    Dim EMV_TerminalFolder As String = ""

    Dim ezCountAPIID As String = ""
    Dim ezCountUserID As String = ""
    Dim ezCountSysFLG As Boolean = False
    Dim DEMO_ezCountUserID As String = "info@demo.example"
    Dim DEMO_ezCountAPIID As String = "info@demo.example"
    Dim ezCountDefaultDocTypeIndex As Integer = 0

    Dim GarbeRio_VersionID As String = "-^-"

    Dim TestPCI_Flg As Boolean = False
    Dim DosPOS_Flg As Boolean = False

    Dim WithEvents PD As New System.Drawing.Printing.PrintDocument

    Dim UserExitErrorANS As String = "XXXXXXXXXXXXXXXXXXXXXXXXX"

    Dim Priority_Xprm As String = ""

    ''' <summary>
    ''' Built as "010" followed by 116 X characters, 119 characters in all.
    ''' </summary>
    Dim PriorityAbortReturnCode As String = "010" & New String("X", 116)

    Dim TashlumimCode As String = "8"

    Dim SysLanguage As String = "H"

    Dim sHoverReset As String = "הסבר על הכפתור" & vbNewLine &
                            "עבור עם העכבר על הכפתורים וכאן תופיע שורת הסבר על תפקידו ומשמעותו של כל כפתור"

    Dim WS_LicURL As String = ""

    Dim INIpassword As String = "<INI_PASSWORD>"

    Dim MaxDbRecords As Integer = 25
    Dim DS As New DataSet

    Dim AutoPOS_Sum As String = ""
    Dim AutoPOS_PrivRef As String = ""
    Dim AutoPOS_Flg As Boolean = False
    Dim AutoPOS_AnswerFN As String = ""
    Dim AutoPOS_AnswerFN_INTOT As String = ""
    Dim AutoPOS_Tashlumim As String = ""
    Dim Kiosk_Flg As Boolean = False

    Dim DB_ViewOnly As Boolean = False

    Dim PriorityAutoPrintSlips As Boolean = True
    Dim PriorityPrintSlipsMode As Integer = 2 '2 copies: Charge and Customer Copy (In Priority mode)

    Dim PriorityAutoSendSlips As Boolean = False
    Dim PriorityDefaultPrinter As String = ""


    Dim TerminalName As String = ""
    Dim TerminalEmail As String = ""

    Dim FullURL As String = ""

    Dim iRet As Integer = 0
    Dim sRet As String = ""
    Dim cNote As String = ""
    Dim mNote As String = ""
    Dim SlipsTransID As String = ""   '<---- the transaction whose slips LoadLastSlip brought last (btnSendSlipsMail sends them)
    Dim ErrMSG As String = ""
    Dim Answer As String = ""


    Dim AutoPilot As Boolean = False

    Dim sMachineID As String = ""

    ''' <summary>
    ''' My.Application.CommandLineArgs leaves out the program path, so index 0 is the first argument
    ''' given; ChkCommandLineParameters reads the arguments by fixed position.
    ''' </summary>
    Dim CommandLineArgs As ReadOnlyCollection(Of String) = My.Application.CommandLineArgs


    Dim EMV_TestTerminalNum As String = "0882549013"
    Dim EMV_TestTerminalPassword As String = "<TEST_TERMINAL_PASSWORD>"

    Dim EMV_TestTerminalName As String = "מערכת להדגמה בלבד"

    Dim PrivateINI As String = ""


    Dim FixedMachineID As Boolean = False

    Dim RemoteLicenseONLY As Boolean = False

    Dim priorityTokenFLG As Boolean = False
    Dim priorityJ5FLG As Boolean = False

    Dim PriorityFLG As Boolean = False
    Dim PriorityOnly As Boolean = False

    Dim ExtendedClients As Integer = 0
    Dim ExtendedFileLines As Integer = 0
    Dim MandatoryToken As Boolean = False

    Dim SelfPayModule As Boolean = False

    Dim pIntIN As String = ""

    Dim Priority_IntIN As String = ""
    Dim Priority_IntOT As String = ""

    ''' <summary>
    ''' The file name holds the same seven x characters as TerminalNumMASK.
    ''' </summary>
    Dim LastTranFN As String = "\xxxxxxx_LastTransID.txt"
    Dim TerminalNumMASK As String = "xxxxxxx"

    Dim LastTerminalFN As String = "\LastTerminal.txt"
    Dim LastTerminalIndex As Integer = 0

    Dim MasterPassword As String = ""

    Dim MultiAnsMode As Boolean = False

    ''' <summary>
    ''' Built as "003" followed by 97 zeros, 100 characters in all.
    ''' </summary>
    Dim ReferralError As String = "003" & New String("0", 97)

    Dim AppTitle As String = ""

    Dim cmbTranTypeZikuyIndex As Integer = 0

    Dim REAL_TerminalNum As String = ""
    Dim VIRTUAL_TerminalNum As String = ""
    Dim REAL_TerminalPassword As String = ""
    Dim VIRTUAL_TerminalPassword As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub _zeev()

    End Sub

    Private Sub _bridanex()

    End Sub


    ''' <summary>
    ''' Returns one field of a request line, chosen by pName in any case. The field is the text
    ''' after the first occurrence of its tag letter, cut either to a fixed width or to the run of
    ''' digits that follows. A missing tag gives an empty string, except JPRM, which defaults to
    ''' "0". Because tags are found by first occurrence, a tag letter inside an earlier field's
    ''' value would be matched instead; for that reason the X field is stripped first, and the
    ''' caller also strips the B field.
    ''' </summary>
    Function ParseIntIN(ByVal pName As String, ByVal pValue As String) As String

        Dim ans As String = ""
        Dim parsed As String = ""
        Dim ansLength As Integer
        Dim parseLength As Integer
        Dim i As Integer = 0
        Dim pOrigValue As String = ""
        Dim pExtra As String = ""

        ' The original keeps its case for the fields copied as text (B^, E and X); the other
        ' fields are read from the upper-cased copy.
        pOrigValue = pValue

        pName = pName.ToUpper
        pValue = pValue.ToUpper
        ' Upper-casing lets lower-case tags match, since Contains and IndexOf ignore Option
        ' Compare Text.
        pValue = pValue.Replace(vbNewLine, "")

        ' Everything after the first X, in its original case, is the X field, so X must be the
        ' last tag in the line. That text and its X are then removed from pValue, so letters
        ' inside it can't be taken as tags by the cases below. Mid is 1-based, so i + 2 is the
        ' character just after a tag found at 0-based index i.
        If pValue.Contains("X") Then
            i = pValue.IndexOf("X")
            parsed = Mid(pOrigValue, i + 2)
            ansLength = parsed.Length   'to know how many chars to remove
            pExtra = parsed
            'now remove from pValue !!
            pValue = pValue.Replace("X" + pExtra.Trim.ToUpper, "")
        End If

        parsed = ""

        Select Case pName
            Case "PAN"
                ' With B^, the value is the 33 characters starting at the ^, copied from the
                ' original. Clearing pValue keeps the digit-run branch below from overwriting it.
                If pValue.Contains("B^") Then
                    i = pValue.IndexOf("B^")
                    parsed = Mid(pOrigValue, i + 2, 33)
                    pValue = ""
                End If
                If pValue.Contains("B") Then
                    i = pValue.IndexOf("B")
                    ' Scans from the character after B until it finds a non-digit; if the digits
                    ' run to the end, the loop leaves parseLength at Length + 1. Example:
                    ' "B1234C500" gives i = 0 and stops at position 6 on C, so the length is 6 - 0
                    ' - 2 = 4 and the value is "1234".
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                End If

            Case "EXPIRY"
                If pValue.Contains("T") Then
                    i = pValue.IndexOf("T")
                    ' Expiry is the 4 characters after T, which the caller reads as MMYY.
                    parsed = Mid(pValue, i + 2, 4)
                End If

            Case "TRANSSUM"
                ' The amount in cents is the digit run after C, so "C1500" gives "1500".
                If pValue.Contains("C") Then
                    i = pValue.IndexOf("C")
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                End If
                parseLength = 0

            Case "DPRM"
                If pValue.Contains("D") Then
                    i = pValue.IndexOf("D")
                    ' DPRM is the fixed 6 characters after D; ChkCommandLineParameters reads its
                    ' positions 1-2, 3, 4 and 5-6 separately.
                    parsed = Mid(pValue, i + 2, 6)
                End If

            Case "EPRM"
                If pValue.Contains("E") Then
                    i = pValue.IndexOf("E")
                    ' Seven characters after E, in the original case; all zeros counts as no
                    ' value.
                    parsed = Mid(pOrigValue, i + 2, 7)
                    If parsed = "0000000" Then parsed = ""
                End If

            Case "IPRM"
                If pValue.Contains("I") Then
                    i = pValue.IndexOf("I")
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                    ' Pads to three digits, so "I7" gives "007". CInt needs at least one digit
                    ' after the I.
                    parsed = Format(CInt(parsed), "000")
                End If

            Case "YPRM"
                If pValue.Contains("Y") Then
                    i = pValue.IndexOf("Y")
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                    ' Nine zeros counts as no value.
                    If parsed = "000000000" Then parsed = ""
                End If

            Case "JPRM"
                If pValue.Contains("JA") Then
                    i = pValue.IndexOf("JA")
                    ' J is tagged by the two letters JA, and its value is the single character
                    ' after them, so "JA2" gives "2".
                    parsed = Mid(pValue, i + 3, 1)
                End If
                If parsed = "" Then parsed = "0"

            Case "GPRM"
                If pValue.Contains("G") Then
                    i = pValue.IndexOf("G")
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                End If

            Case "HPRM"
                If pValue.Contains("H") Then
                    i = pValue.IndexOf("H")
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                End If

            Case "FPRM"
                If pValue.Contains("F") Then
                    i = pValue.IndexOf("F")
                    For parseLength = i + 2 To pValue.Length
                        If Char.IsDigit(Mid(pValue, parseLength, 1)) = False Then Exit For
                    Next parseLength
                    parsed = Mid(pValue, i + 2, parseLength - i - 2)
                End If
            Case "XPRM"
                If pExtra <> "" Then
                    ' The X field was already cut out before the Select Case, so it is only handed
                    ' back here.
                    parsed = pExtra
                    ansLength = parsed.Length   'to know how many chars to remove
                End If


        End Select

        ans = parsed
        ParseIntIN = ans

    End Function

    ''' <summary>
    ''' Sets up the run from the command line and returns False when the run can't go on. With no
    ''' arguments it returns True in normal mode. With 4 arguments and -autopilot as the second, it
    ''' fills and locks the form from the request file; with 5 arguments and -autopos as the second,
    ''' it fills the form from name=value arguments. Any other argument set, and any bad AutoPOS
    ''' value or DPRM digit, writes the -901 line and returns False. The autopilot checks for names,
    ''' input file and terminal return False earlier, without writing that line.
    ''' </summary>
    Private Function ChkCommandLineParameters() As Boolean
        Dim MyArray() As String
        Dim ret As String = ""
        Dim tempParamValue As String = ""
        Dim ItemIndex As Integer = -1
        Dim ZikuyFLG As Boolean = False
        Dim ErrFLG As Boolean = False
        Dim n As Integer = 0
        Dim ParamErrFLG As Boolean = False

        ' N is the default mode; the branches below change it to P, A or X.
        lblSystemType.Text = "N"
        ErrFLG = False
        ' The AutoPOS answer files, for the -901 answer of any mode and for DoAutoPOS_AnswerFile.
        AutoPOS_AnswerFN = Work_Folder & "\" & "TransResult.txt"
        AutoPOS_AnswerFN_INTOT = Work_Folder & "\" & "Int_OT.txt"

        If CommandLineArgs.Count = 0 Then Return True

        ' The -autopilot run removes the settings and results tabs and locks most inputs, so the
        ' request file drives the form.
        If CommandLineArgs.Count = 4 AndAlso (CommandLineArgs(1).ToLower.Trim = "-autopilot") Then
            lblSystemType.Text = "P"
            SetTranTypeOptions()
            LoadPriorityINI()
            lblPriorityJ.Visible = True
            ControlBox = False
            If Not DebuggerMode Then
                Me.TopMost = True
            End If

            lblCashBack.Visible = False
            txtCashBack.Visible = False
            ChkCNP_Signature.Enabled = False
            ChkCNP_Telephone.Enabled = False

            txtEMV_CVV2.Visible = True
            txtEMV_CVV2.Enabled = True

            txtEMV_ID.Visible = True
            txtEMV_ID.Enabled = True

            PanelEMV_TransMsg.BringToFront()
            PanelEMV_TransMsg.Visible = True
            lblEMV_TransMsg.Text = "Auto Pilot"

            ' Argument 0 is lowered and stripped of its -terminalnum= prefix; without that prefix,
            ' the whole lowered argument is used as the terminal number.
            ret = CommandLineArgs(0).ToLower.Trim
            Priority_TerminalNum = ret.Replace("-terminalnum=", "")

            ' The file names keep their case (a case-sensitive file system finds no lowered name).
            Priority_InputFN = CommandLineArgs(2).Trim
            Priority_OutputFN = CommandLineArgs(3).Trim

            If Priority_TerminalNum = "" Or Priority_InputFN = "" Or Priority_OutputFN = "" Then
                Return False
            End If

            If Not System.IO.File.Exists(Priority_InputFN) Then
                Return False
            End If

            ' The old output is deleted so that DoPriorityIntOT can tell from File.Exists whether
            ' this run has already answered.
            If System.IO.File.Exists(Priority_OutputFN) Then
                System.IO.File.Delete(Priority_OutputFN)
            End If

            chkLockTerminals.Enabled = False
            TabControl1.Controls.Remove(TabControl1.TabPages("TransResults"))

            TabControl1.Controls.Remove(TabControl1.TabPages("Settings"))
            TabControl1.Controls.Remove(TabControl1.TabPages("ServerDB"))
            TabControl1.Controls.Remove(TabControl1.TabPages("Extended"))
            TabControl1.Controls.Remove(TabControl1.TabPages("Service"))

            chkEMV_Zikuy.Enabled = False
            cmbTranType.Enabled = False
            cmbCurrency.Enabled = False
            chkEMV_Zikuy.Enabled = False
            txtEMV_PrivRef.Enabled = False

            btnEMV_ChangeDirection.Enabled = False
            cmbCreditType.Enabled = False
            ErrFLG = True

            ' Selects the first terminal entry whose text contains the number; ErrFLG stays True
            ' only when no entry does.
            For ItemIndex = 0 To cmbTerminalsList.Items.Count - 1
                If cmbTerminalsList.Items.Item(ItemIndex).ToString.Contains(Priority_TerminalNum) Then
                    cmbTerminalsList.SelectedIndex = ItemIndex
                    ErrFLG = False
                    Exit For
                End If
            Next
            If ErrFLG = True Then
                Return False
            End If

            ' True lets the reader choose the encoding from a byte order mark.
            Using sr As New StreamReader(Priority_InputFN, True)
                ret = sr.ReadToEnd
                sr.Close()
            End Using

            ret = ret.Replace(vbCr, "")
            MyArray = ret.Split(vbLf)

            n = MyArray.Length - 1

            ' n counts the line feeds. Exactly one, as in a single line ending with a line break,
            ' takes the request branch; none or several shows M and fills nothing. Two lines with
            ' no final break also give n = 1, and they are joined into one.
            If n = 1 Then
                ret = ret.Replace(vbNewLine, "")
                ret = ret.Replace(vbCr, "")
                ret = ret.Replace(vbLf, "")

                Timer_InitApp.Interval = 1000       '(This will force us to wait for the Terminal button to be clicked before starting the transaction)

                ' The PAN is parsed first and its B field removed from the line, then the X field,
                ' so the later tag searches can't match letters inside either.
                pPAN = ParseIntIN("PAN", ret)

                ret = ret.Replace("B" & pPAN, "")

                pXprm = ParseIntIN("Xprm", ret)

                ret = ret.Replace("X" & pXprm, "")

                pExpiry = ParseIntIN("Expiry", ret)
                pTransSUM = ParseIntIN("TransSum", ret)
                pJprm = ParseIntIN("Jprm", ret)
                pDprm = ParseIntIN("Dprm", ret)
                pIprm = ParseIntIN("Iprm", ret)
                pEprm = ParseIntIN("Eprm", ret)
                pGprm = ParseIntIN("Gprm", ret)
                pHprm = ParseIntIN("Hprm", ret)
                pFprm = ParseIntIN("Fprm", ret)
                pYprm = ParseIntIN("Yprm", ret)

                lblPriorityJ.Text = pJprm
                If pJprm = "0" Then txtEMV_ApprovalCode.Enabled = True

                txtEMV_ApprovalCode.Text = pEprm
                txtEMV_ID.Text = pYprm


                If txtEMV_ID.Text <> "" Then txtEMV_ID.Enabled = False

                ' DPRM positions 1-2 equal to 51 check chkEMV_Zikuy and set PriorityZikuy.
                tempParamValue = Mid(pDprm, 1, 2)
                If tempParamValue = "51" Then
                    chkEMV_Zikuy.Checked = True
                    PriorityZikuy = True
                Else
                End If

                ' Example: a DPRM of "011150" gives credit digit 1 (index 0), currency digit 1
                ' (index 0) and 50 in positions 5-6, which checks the telephone box. A DPRM too
                ' short for these positions yields empty digits, which fall to Case Else and set
                ' ParamErrFLG.
                tempParamValue = Mid(pDprm, 3, 1)
                ' Credit-type digits with no case here set ParamErrFLG, and the function then fails at
                ' the end.
                Select Case tempParamValue
                    Case "1"
                        cmbCreditType.SelectedIndex = 0
                    Case "2"
                        cmbCreditType.SelectedIndex = 3
                    Case "3"
                        cmbCreditType.SelectedIndex = 3
                    Case "4"
                        ParamErrFLG = True
                    Case "5"
                        ParamErrFLG = True
                    Case "6"
                        cmbCreditType.SelectedIndex = 2
                    Case "7"
                        ParamErrFLG = True
                    Case "8"
                        cmbCreditType.SelectedIndex = 1
                    Case "9"
                        ParamErrFLG = True
                    Case Else
                        ParamErrFLG = True
                End Select

                tempParamValue = Mid(pDprm, 4, 1)
                ' Only currency digits 1 and 2 are accepted. Any other digit sets ParamErrFLG.
                Select Case tempParamValue
                    Case "0"
                        ParamErrFLG = True
                    Case "1"
                        cmbCurrency.SelectedIndex = 0
                    Case "2"
                        cmbCurrency.SelectedIndex = 1
                    Case "4"
                        ParamErrFLG = True
                    Case "8"
                        ParamErrFLG = True
                    Case Else
                        ParamErrFLG = True
                End Select

                ' Positions 5-6 equal to 51 check the signature box; any other value checks the
                ' telephone box.
                tempParamValue = Mid(pDprm, 5, 2)
                Select Case tempParamValue
                    Case "50"
                        ChkCNP_Telephone.Checked = True
                    Case "51"
                        ChkCNP_Signature.Checked = True
                    Case Else
                        ChkCNP_Telephone.Checked = True
                End Select

                If pHprm <> "" Then
                    If cmbCreditType.Text = "תשלומים" Then
                        ' When the credit-type text equals this literal, the count goes up by one.
                        ' The string plus 1 is added as a number and stored back as text, so "3"
                        ' becomes "4".
                        pHprm = pHprm + 1
                    End If
                    txtEMV_Tashlumim.Text = pHprm
                    txtEMV_Tashlumim.Enabled = False
                    If pFprm <> "" Then
                        ' F and G hold cents, so "1250" is shown as "12.50".
                        txtEMV_Tashlum1.Text = Format(CDbl(pFprm) / 100, "#####0.00")
                        txtEMV_Tashlum1.Enabled = False
                    End If
                    If pGprm <> "" Then
                        txtEMV_TashlumX.Text = Format(CDbl(pGprm) / 100, "#####0.00")
                        txtEMV_TashlumX.Enabled = False
                    End If
                End If

                If pIprm <> "" Then
                    txtPOSnum.Text = pIprm
                End If

                'Fill Forn Using Parsed Input
                ret = New String("0", pPAN.Length)
                ' An all-zero PAN, or an empty one, leaves the PAN box open for entry.
                If pPAN = ret Then
                Else
                    txtEMV_PAN.Text = pPAN
                    txtEMV_PAN.Enabled = False
                End If

                If pExpiry = "0000" Then
                Else
                    tempParamValue = Mid(pExpiry, 1, 2)
                    ' Month MM selects index MM - 1. The year index is 2000 + YY minus the current
                    ' year, so the year list must start at the current year; a card expiring two
                    ' years from now gives index 2.
                    cmbEMV_ExpiryMonth.SelectedIndex = CInt(tempParamValue) - 1
                    tempParamValue = Mid(pExpiry, 3, 2)
                    cmbEMV_ExpiryYear.SelectedIndex = (2000 + CInt(tempParamValue)) - Year(Now)
                    cmbEMV_ExpiryMonth.Enabled = False
                    cmbEMV_ExpiryYear.Enabled = False
                End If

                ' The sum arrives in cents, so C1500 shows as 15.00. CDbl needs a C field with
                ' digits.
                tempParamValue = Format((CDbl(pTransSUM) / 100), "#####0.00")
                txtEMV_TransSum.Text = tempParamValue
                txtEMV_TransSum.Enabled = False

                tempParamValue = ""
                txtEMV_PrivRef.Text = pXprm
                txtEMV_PrivRef.Enabled = False
                txtEMV_PrivRef.RightToLeft = RightToLeft.No

                tempParamValue = ""

                ' J = 2 overrides the parsed values with a fixed 1.00 charge: credit type 0,
                ' currency 0, one payment and chkEMV_Zikuy unchecked. It also locks the entry
                ' choice to regular.
                If pJprm = "2" Then
                    txtEMV_TransSum.Text = "1.00"
                    cmbCreditType.SelectedIndex = 0
                    chkEMV_Zikuy.Checked = False
                    cmbCurrency.SelectedIndex = 0
                    txtEMV_Tashlumim.Text = "1"
                    txtEMV_Tashlum1.Text = ""
                    txtEMV_TashlumX.Text = ""
                    RadioEMV_Regular.Checked = True
                    RadioEMV_PinPad.Enabled = False
                    RadioEMV_Regular.Enabled = False
                End If

                If pJprm = "4" Then
                    PanelEMV_Regular.Enabled = False
                End If

                ' A PAN passed in means manual entry, so the pin pad boxes are cleared and the
                ' regular option is chosen.
                If txtEMV_PAN.Text <> "" Then
                    chkPinPadAttached.Checked = False
                    chkFlexPinPad.Checked = False
                    RadioEMV_Regular.Checked = True
                End If

                If txtEMV_PrivRef.Text <> "" Then
                    txtEMV_PrivRef.Enabled = False
                    txtEMV_PrivRef.ReadOnly = True
                End If

            Else
                ' Any line-feed count other than one lands here.
                lblPriorityJ.Text = "M"
                Timer_InitApp.Interval = 100       '(This will force us to wait for the Terminal button to be clicked before starting the transaction)
            End If

        End If

        ' Skipped after the autopilot branch, whose own ParamErrFLG then decides the outcome
        ' below. Otherwise, any arguments that aren't a 5-argument -autopos set are an error.
        If Not ParamErrFLG And lblSystemType.Text <> "P" Then
            If CommandLineArgs.Count = 5 AndAlso (CommandLineArgs(1).ToLower.Trim = "-autopos") Then

                lblSystemType.Text = "A"
                SetTranTypeOptions()

                chkEMV_Zikuy.Enabled = False
                cmbTranType.Enabled = False
                cmbCurrency.Enabled = False
                chkEMV_Zikuy.Enabled = False
                txtEMV_PrivRef.Enabled = False
                btnEMV_ChangeDirection.Enabled = False

                Dim btn_ToolTip As New Windows.Forms.ToolTip()

                btn_ToolTip.SetToolTip(btnEMV_Cancel, "ביטול הפעולה ויציאה")

                ' Arguments are read by position: 0 is the terminal number, 2 the sum, 3 the
                ' currency and 4 the private reference. Each must be name=value with the expected
                ' name, or ParamErrFLG is set. An argument with no = leaves its whole text in
                ' MyArray(0), which fails the name test.
                MyArray = CommandLineArgs(0).Split("=")
                If MyArray(0).ToLower.Trim = "-terminalnum" Then
                    tempParamValue = MyArray(1).Trim
                    chkLockTerminals.Enabled = False

                    ' FindString returns the first item that starts with the text, ignoring case,
                    ' or -1 when none does.
                    ItemIndex = cmbTerminalsList.FindString(tempParamValue)

                    If ItemIndex = -1 Then
                        ParamErrFLG = True
                    Else
                        cmbTerminalsList.SelectedIndex = ItemIndex
                    End If
                Else
                    ParamErrFLG = True
                End If

                MyArray = CommandLineArgs(2).Split("=")
                If MyArray(0).ToLower.Trim = "-transsum" Then
                    tempParamValue = MyArray(1).Trim
                    ' A minus sign anywhere marks the sum as Zikuy, and every minus is dropped, so
                    ' "-12.50" checks chkEMV_Zikuy and shows 12.50.
                    If tempParamValue.Contains("-") Then
                        ZikuyFLG = True
                        AutoPOS_Zikuy = True
                    End If
                    tempParamValue = tempParamValue.Replace("-", "")
                    txtEMV_TransSum.Enabled = False
                    txtEMV_TransSum.Text = tempParamValue
                    If ZikuyFLG Then chkEMV_Zikuy.Checked = True
                Else
                    ParamErrFLG = True
                End If

                MyArray = CommandLineArgs(3).Split("=")
                If MyArray(0).ToLower.Trim = "-currency" Then
                    tempParamValue = MyArray(1).Trim
                    ItemIndex = cmbCurrency.FindString(tempParamValue)
                    If ItemIndex = -1 Then
                        ParamErrFLG = True
                    Else
                        cmbCurrency.SelectedIndex = ItemIndex
                    End If
                Else
                    ParamErrFLG = True
                End If

                MyArray = CommandLineArgs(4).Split("=")
                If MyArray(0).ToLower.Trim = "-privref" Then
                    tempParamValue = MyArray(1).Trim
                    ' Double quotes are removed from the reference.
                    tempParamValue = tempParamValue.Replace("""", "")
                    txtEMV_PrivRef.Text = tempParamValue
                Else
                    ParamErrFLG = True
                End If

                AutoPOS_AnswerFN = Work_Folder & "\" & "TransResult.txt"
                AutoPOS_AnswerFN_INTOT = Work_Folder & "\" & "Int_OT.txt"

                ' Old answer files are deleted so that a caller can't read a previous run's answer
                ' as this one's.
                If System.IO.File.Exists(AutoPOS_AnswerFN) Then System.IO.File.Delete(AutoPOS_AnswerFN)
                If System.IO.File.Exists(AutoPOS_AnswerFN_INTOT) Then System.IO.File.Delete(AutoPOS_AnswerFN_INTOT)

                'Make sure that all left-over Credit Slip files don't get printed by accident !!
                If System.IO.File.Exists(Work_Folder & "\" & "mNote.TXT") Then System.IO.File.Delete(Work_Folder & "\" & "mNote.TXT")
                If System.IO.File.Exists(Work_Folder & "\" & "mNote.JPG") Then System.IO.File.Delete(Work_Folder & "\" & "mNote.JPG")
                If System.IO.File.Exists(Work_Folder & "\" & "cNote.TXT") Then System.IO.File.Delete(Work_Folder & "\" & "cNote.TXT")
                If System.IO.File.Exists(Work_Folder & "\" & "cNote.JPG") Then System.IO.File.Delete(Work_Folder & "\" & "cNote.JPG")

                Text = Text & " --- AutoPOS"

                txtEMV_PAN.Focus()

            Else
                ParamErrFLG = True
            End If
        End If

        ' The -901 line goes to the two AutoPOS answer files in every mode, an -autopilot run
        ' included, and not to Priority_OutputFN.
        If ParamErrFLG Then
            Using sw As New StreamWriter(AutoPOS_AnswerFN, False, System.Text.Encoding.Default)
                sw.WriteLine("-901: שגיאה בהעברת פרמטרים")
                sw.Close()
            End Using
            Using sw As New StreamWriter(AutoPOS_AnswerFN_INTOT, False, System.Text.Encoding.Default)
                sw.WriteLine("-901: שגיאה בהעברת פרמטרים")
                sw.Close()
            End Using
            lblSystemType.Text = "X"
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' AutoPOS answer: the answer as given goes to TransResult.txt and its IntOT record (an
    ''' EMV XML answer converted to the old layout) to Int_OT.txt; the slips go to mNote/cNote
    ''' (TXT and JPG) in Work_Folder. An empty answer leaves both answer files empty.
    ''' </summary>
    Private Sub DoAutoPOS_AnswerFile(ByVal ans As String, Optional ByVal mNote As String = "", Optional ByVal cNote As String = "")
        Dim IntOT As String = ""

        Try
            IntOT = ans
            ' An answer that starts with < after leading blanks is treated as EMV XML and
            ' converted for Int_OT.txt; any other answer is written to both files unchanged.
            If ans.TrimStart.StartsWith("<") Then IntOT = AshEMV_IntOT_2_OLD_IntOT(TerminalNum, "", ans)

            ' Both files are overwritten, not appended, and WriteLine ends each with a line break.
            Using sw As New StreamWriter(AutoPOS_AnswerFN, False, System.Text.Encoding.Default)
                sw.WriteLine(ans)
                sw.Close()
            End Using
            Using sw As New StreamWriter(AutoPOS_AnswerFN_INTOT, False, System.Text.Encoding.Default)
                sw.WriteLine(IntOT)
                sw.Close()
            End Using

            ' The optional mNote and cNote parameters hide the form fields of the same names. A
            ' slip file is written only when its text is given, and the slip files deleted at
            ' AutoPOS start-up keep an older slip from standing in for a missing one.
            If mNote <> "" Then
                Using sw As New StreamWriter(Work_Folder & "\" & "mNote.TXT", False, System.Text.Encoding.Default)
                    sw.WriteLine(mNote)
                    sw.Close()
                End Using
                Note2JPG(mNote, Work_Folder & "\" & "mNote.JPG", False, False)
            End If
            If cNote <> "" Then
                Using sw As New StreamWriter(Work_Folder & "\" & "cNote.TXT", False, System.Text.Encoding.Default)
                    sw.WriteLine(cNote)
                    sw.Close()
                End Using
                Note2JPG(cNote, Work_Folder & "\" & "cNote.JPG", False, False)
            End If
        Catch ex As Exception
            ' Any error is shown to the user and not passed on, so some of the files may already
            ' have been written.
            zMsg("שגיאת מערכת" & vbCrLf & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

    ''' <summary>
    ''' Priority answer when the run ends without one (closing, or a refused multi-line request):
    ''' the given IntOT record is written through DoPriority_AnswerFile. An answer already written
    ''' by this run is kept.
    ''' </summary>
    Private Sub DoPriorityIntOT(ByVal ans As String)
        ' An empty output name means there is no -autopilot output file to write.
        If Priority_OutputFN = "" Then Exit Sub
        ' ChkCommandLineParameters deleted any older output file, so an existing one was written
        ' during this run.
        If File.Exists(Priority_OutputFN) Then Exit Sub
        DoPriority_AnswerFile(False, ans, "", "")
    End Sub

End Class
