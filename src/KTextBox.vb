' Extends the standard TextBox so it filters keystrokes by a chosen input type, then tidies and
' checks the text when focus leaves. The KeyPress handler discards each typed character the
' current InputType does not allow. The Leave handler works in a fixed order: it sets the colour,
' formats numbers, applies letter case, runs the optional custom regex and then runs the built-in
' type check. Each failure shows a balloon through PopupBalloon when ShowMessage is on and raises
' OnVaidationError, and IsValidated keeps the result of the last Leave. Option Compare Text makes
' the VB = and <> string comparisons in this file case-insensitive, but it does not affect
' String.Contains or InStr with CompareMethod.Binary.
Option Compare Text

Imports System.ComponentModel
Imports System.Text.RegularExpressions

''' <summary> 
''' Program For Extending TextBox Functionalities 
''' </summary> 

<DefaultEvent("OnVaidationError")> _
Public Class KTextBox
    Inherits System.Windows.Forms.TextBox

#Region "Public Enumurations.."

    ''' <summary>
    ''' Each value picks a keystroke filter in the KeyPress handler and a check in the Leave
    ''' handler. Never hides the enum from IntelliSense, while the properties that use it stay
    ''' visible.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Enum KTB_INPUTTYPES_SETTINGS
        AlphaNumeric
        AlphabetsOnly
        Currency
        Custom
        DecimalNumeric
        EmailAddress
        IntegerNumeric
        Normal
        PhoneNumber
        SerialNumber
    End Enum

    ''' <summary>
    ''' Applied on Leave only for AlphaNumeric, AlphabetsOnly, Custom, Normal and SerialNumber; the
    ''' numeric, phone and email types ignore it.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Enum KTB_AUTOFORMAT_SETTINGS
        None
        LowerCase
        UpperCase
        TitleCase
    End Enum

    ''' <summary>
    ''' Number of decimal places given to FormatNumber on Leave for Currency and DecimalNumeric;
    ''' None means zero places, so the fraction is rounded away.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Enum KTB_PRECISION_SETTINGS
        None
        OneDecimal
        TwoDecimal
        ThreeDecimal
    End Enum

#End Region

#Region "Private Memeber Variables.."

    Private _mInputType As KTB_INPUTTYPES_SETTINGS = KTB_INPUTTYPES_SETTINGS.Normal
    Private _mPrecision As KTB_PRECISION_SETTINGS = KTB_PRECISION_SETTINGS.None
    Private _mAutoFormatStyle As KTB_AUTOFORMAT_SETTINGS = KTB_AUTOFORMAT_SETTINGS.None
    ''' <summary>
    ''' No initializer, so this stays Color.Empty until set, and Enter assigns that value to
    ''' BackColor.
    ''' </summary>
    Private _mEnterFocusColor As Color
    Private _mLeaveFocusColor As Color
    ''' <summary>
    ''' The characters a Custom box accepts; when it is Nothing or empty, InStr returns 0 and every
    ''' non-control key is rejected.
    ''' </summary>
    Private _mCustomTypeString As String
    Private _mMandatoryField As Boolean = False
    Private _mMandatoryColor As Color
    ''' <summary>
    ''' VB treats Nothing as equal to String.Empty, so leaving this unset skips the custom regex
    ''' step entirely.
    ''' </summary>
    Private _mRegularExpression As String
    Private _mRegularExpressionErrMsg As String
    Private _mShowMsg As Boolean = True
    ''' <summary>
    ''' Created on the first PopupBalloon call, reused after that, and released in Dispose.
    ''' </summary>
    Private _mToolTip As ToolTip
    ''' <summary>
    ''' False until the first Leave; each Leave overwrites it, including any value written through
    ''' IsValidated.
    ''' </summary>
    Private _mIsValidated As Boolean = False

#End Region

#Region " Events and Callers ..."

    ''' <summary>
    ''' Raised with the same text the balloon would show, whether or not ShowMessage is on;
    ''' DefaultEvent makes this the event the designer wires on double-click.
    ''' </summary>
    Public Event OnVaidationError(ByVal _ErrorMsg As String)

#End Region

#Region "Public Properties..."

    ''' <summary>
    ''' A change affects the next keystroke only; text already in the box is not rechecked until the
    ''' next Leave.
    ''' </summary>
    <Category("Features"), _
       Description("Set or Gets TextBox Types as KTB_INPUTTYPES_SETTINGS"), _
       EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property InputType() As KTB_INPUTTYPES_SETTINGS
        Get 'Return TextBox's Type
            Return _mInputType
        End Get
        Set(ByVal value As KTB_INPUTTYPES_SETTINGS) 'Set TextBox's Type
            _mInputType = value
        End Set
    End Property

    <Category("Features"), _
        Description("Set or Get the color of the control when it receives focus"), _
        EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property EnterFocusColor() As Color
        Get 'Return Enter Focus color of Textbox
            Return _mEnterFocusColor
        End Get
        Set(ByVal value As Color) 'Set the color of the control when it receives focus
            _mEnterFocusColor = value
        End Set
    End Property

    <Category("Features"), _
            Description("Set or Get the color of the control when it lost focus"), _
            EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property LeaveFocusColor() As Color
        Get 'Return Leave Focus color of Textbox
            Return _mLeaveFocusColor
        End Get
        Set(ByVal value As Color) 'Set the color of the control when it lost focus
            _mLeaveFocusColor = value
        End Set
    End Property

    <Category("Features"), _
    Description("Set or Get custom control's Custom Input Type string format"), _
    EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property CustomInputTypeString() As String
        Get 'Return Custom TextBox's String Format 
            Return _mCustomTypeString
        End Get
        Set(ByVal value As String) 'Set Custom TextBox's String Format 
            _mCustomTypeString = value
        End Set
    End Property

    <Category("Features"), _
    Description("Set or Get control's Auto Format Style as KTB_AUTOFORMAT_SETTINGS"), _
    EditorBrowsable(EditorBrowsableState.Always)> _
      Public Property AutoFormat() As KTB_AUTOFORMAT_SETTINGS
        Get 'Return TextBox's Auto Format Style
            Return _mAutoFormatStyle
        End Get
        Set(ByVal value As KTB_AUTOFORMAT_SETTINGS) 'Set TextBox's Auto Format Style
            _mAutoFormatStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Only chooses MandatoryColor for empty text on Leave; every branch of the final type check
    ''' rejects empty text anyway, so IsValidated ends False for an empty box even when this is off.
    ''' </summary>
    <Category("Features"), _
 Description("Set or Get controls mandatory status"), _
 EditorBrowsable(EditorBrowsableState.Always)> _
      Public Property MandatoryField() As Boolean
        Get 'Return controls Mandatory status
            Return _mMandatoryField
        End Get
        Set(ByVal value As Boolean) 'Set controls Mandatory status
            _mMandatoryField = value
        End Set
    End Property

    <Category("Features"), _
 Description("Set or Get the color of the control when the mandatory field is empty"), _
 EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property MandatoryColor() As Color
        Get 'Return control's Mandatory Color
            Return _mMandatoryColor
        End Get
        Set(ByVal value As Color) 'Set control's Mandatory Color
            _mMandatoryColor = value
        End Set
    End Property

    <Category("Features"), _
     Description("Set or Get Number of decimal places"), _
     EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property Precision() As KTB_PRECISION_SETTINGS
        Get 'Return TextBox's Input Value Precision
            Return _mPrecision
        End Get
        Set(ByVal value As KTB_PRECISION_SETTINGS) 'Set TextBox's Input Value Precision
            _mPrecision = value
        End Set
    End Property

    <Category("Features"), _
      Description("Set or Get Regular Expression for Custom Validation"), _
      EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property RegularExpression() As String
        Get 'Return TextBox's Custom Validation Regular Expression
            Return _mRegularExpression
        End Get
        Set(ByVal value As String) 'Set TextBox's Custom Validation Regular Expression
            _mRegularExpression = value
        End Set
    End Property

    <Category("Features"), _
        Description("Set or Get Regular Expression Validation Custom Error Message"), _
        EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property RegularExpressionErrorMessage() As String
        Get 'Return TextBox's Custom Validation Error Message
            Return _mRegularExpressionErrMsg
        End Get
        Set(ByVal value As String) 'Set TextBox's Custom Validation Error Message
            _mRegularExpressionErrMsg = value
        End Set
    End Property

    <Category("Features"), _
       Description("Set or Get automatic validation error display status"), _
       EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property ShowMessage() As Boolean
        Get 'Return TextBox's Auto Validation Error Display Status 
            Return _mShowMsg
        End Get
        Set(ByVal value As Boolean) 'Set TextBox's Auto Validation Error Display Status 
            _mShowMsg = value
        End Set
    End Property

    ''' <summary>
    ''' A value written here lasts only until the next Leave recomputes it.
    ''' </summary>
    <Category("Features"), _
       Description("Set or Get controls validation status"), _
       EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property IsValidated() As Boolean
        Get 'Get Validation status
            Return _mIsValidated
        End Get
        Set(ByVal value As Boolean) 'Settting Validation status
            _mIsValidated = value
        End Set
    End Property

#End Region

#Region "Public Methods.."

    ''' <summary>
    ''' Public so callers can show their own messages; the defaults give the Info icon and a
    ''' validation title, while the Leave handler passes the Error icon.
    ''' </summary>
    <Category("Features"), _
      Description("Calls to Show Controls Messages.."), _
      EditorBrowsable(EditorBrowsableState.Always)> _
    Public Sub PopupBalloon(ByVal _Message As String, Optional ByVal _TipIcon As System.Windows.Forms.ToolTipIcon = ToolTipIcon.Info, Optional ByVal _TipTitle As String = "Input Validation Error..!!")
        ' One ToolTip is created on first use and reused; the balloon appears 20 px right of and
        ' 62 px above the control's origin and closes after 2000 ms.
        If _mToolTip Is Nothing Then _mToolTip = New ToolTip()
        Dim toolTip1 As ToolTip = _mToolTip
        toolTip1.IsBalloon = True
        toolTip1.ToolTipTitle = _TipTitle
        toolTip1.ToolTipIcon = _TipIcon
        toolTip1.UseAnimation = True
        toolTip1.UseFading = True
        toolTip1.Show(_Message, Me, 20, -62, 2000)
    End Sub

    ''' <summary>
    ''' Releases the ToolTip only on explicit disposal; clearing the field means a repeated Dispose
    ''' call does not dispose it twice.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _mToolTip IsNot Nothing Then
            _mToolTip.Dispose()
            _mToolTip = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Private Methods.."

    ''' <summary>
    ''' Focus entering the box always repaints it, even when the last Leave painted the mandatory
    ''' colour.
    ''' </summary>
    Private Sub OnTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.BackColor = _mEnterFocusColor
    End Sub

    ''' <summary>
    ''' Formatting rewrites Text before any check runs, so the checks see the formatted value; for
    ''' example, DecimalNumeric "3.14159" with TwoDecimal becomes "3.14" and then passes IsNumeric.
    ''' </summary>
    Private Sub OnKTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        ' The colour is settled here, but the IsValidated value set in this block is only
        ' provisional, because the regex and type checks below overwrite it.
        If MandatoryField And CType(sender, TextBox).Text = String.Empty Then
            Me.BackColor = _mMandatoryColor
            _mIsValidated = False
        Else
            Me.BackColor = _mLeaveFocusColor
            _mIsValidated = True
        End If

        ' Text that is not numeric is left untouched here and is reported later by the type check;
        ' grouping is turned off, so 1234.5 with TwoDecimal becomes "1234.50" and not a value with
        ' thousands separators.
        If IsNumeric(CType(sender, TextBox).Text) And (_mInputType = KTB_INPUTTYPES_SETTINGS.Currency Or _mInputType = KTB_INPUTTYPES_SETTINGS.DecimalNumeric) Then
            Select Case _mPrecision
                Case KTB_PRECISION_SETTINGS.OneDecimal
                    CType(sender, TextBox).Text = FormatNumber(CType(sender, TextBox).Text, 1, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Case KTB_PRECISION_SETTINGS.TwoDecimal
                    CType(sender, TextBox).Text = FormatNumber(CType(sender, TextBox).Text, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Case KTB_PRECISION_SETTINGS.ThreeDecimal
                    CType(sender, TextBox).Text = FormatNumber(CType(sender, TextBox).Text, 3, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Case KTB_PRECISION_SETTINGS.None
                    CType(sender, TextBox).Text = FormatNumber(CType(sender, TextBox).Text, 0, TriState.UseDefault, TriState.UseDefault, TriState.False)
            End Select
        End If

        ' The case styles rewrite only the text-like types, so numbers, phone numbers and email
        ' addresses keep the casing the user typed.
        Select Case _mInputType
            Case KTB_INPUTTYPES_SETTINGS.AlphaNumeric, KTB_INPUTTYPES_SETTINGS.AlphabetsOnly, KTB_INPUTTYPES_SETTINGS.Custom, KTB_INPUTTYPES_SETTINGS.Normal, KTB_INPUTTYPES_SETTINGS.SerialNumber
                Select Case _mAutoFormatStyle
                    Case KTB_AUTOFORMAT_SETTINGS.UpperCase
                        CType(sender, TextBox).Text = CType(sender, TextBox).Text.ToUpper()
                    Case KTB_AUTOFORMAT_SETTINGS.LowerCase
                        CType(sender, TextBox).Text = CType(sender, TextBox).Text.ToLower()
                    Case KTB_AUTOFORMAT_SETTINGS.TitleCase
                        ' ProperCase capitalises each word and lowercases the rest: "jOHN smith"
                        ' becomes "John Smith".
                        CType(sender, TextBox).Text = StrConv(CType(sender, TextBox).Text, VbStrConv.ProperCase)
                    Case KTB_AUTOFORMAT_SETTINGS.None
                End Select
        End Select

        Dim _TEXT_BOX As TextBox = CType(sender, TextBox)
        Dim REGEX As Regex
        ' The custom pattern runs before the built-in check. A mismatch returns early, so the type
        ' check is skipped; a match still lets the type check below overturn the result. IsMatch
        ' is unanchored unless the pattern contains ^ and $, so a match anywhere in the text
        ' counts.
        If _mRegularExpression <> String.Empty Then
            REGEX = New Regex(_mRegularExpression)
            If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                If _mShowMsg Then PopupBalloon(_mRegularExpressionErrMsg, ToolTipIcon.Error)
                RaiseEvent OnVaidationError(_mRegularExpressionErrMsg)
                _mIsValidated = False
                Exit Sub
            Else
                _mIsValidated = True
            End If
        End If

        ' Each type reports its own fixed message, and a pass sets IsValidated to True.
        Select Case _mInputType

            Case KTB_INPUTTYPES_SETTINGS.IntegerNumeric
                ' An optional leading minus followed by digits: "-12" passes, while "+12" and
                ' "1.0" fail. The keystroke filter rejects '-', so a minus only arrives by pasting
                ' or by setting Text.
                REGEX = New Regex("^-[0-9]+$|^[0-9]+$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Integers Values Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Integers Values Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.DecimalNumeric
                ' Sees the text after FormatNumber has run, so a value that was formatted above
                ' passes here.
                If Not IsNumeric(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Numeric Values Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Numeric Values Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.AlphabetsOnly
                ' ASCII letters and spaces only, while the keystroke filter accepts any
                ' Char.IsLetter; for example, a typed "José" is accepted at entry and then
                ' rejected here.
                REGEX = New Regex("^[a-zA-Z ]+$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Alphabets Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Alphabets Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.AlphaNumeric
                REGEX = New Regex("^[a-zA-Z0-9 ]+$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("AlphaNumeric Values Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("AlphaNumeric Values Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.Currency
                ' Optional leading '-' then digits with at most one dot.
                REGEX = New Regex("^-?([0-9]+\.?[0-9]*|\.[0-9]+)$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Currency Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Currency Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.PhoneNumber
                ' Digits, parentheses, '+', '-' and spaces only.
                REGEX = New Regex("^[0-9()+\- ]+$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Phone Number Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Phone Number Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.SerialNumber
                ' Letters, digits, spaces and hyphens, so "AB-12 34" passes.
                REGEX = New Regex("^[a-zA-Z0-9 \-]+$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Serial Number Expected..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Serial Number Expected..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.EmailAddress
                REGEX = New Regex("^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
                If Not REGEX.IsMatch(_TEXT_BOX.Text) Then
                    If _mShowMsg Then PopupBalloon("Invalid Email Address..!!", ToolTipIcon.Error)
                    RaiseEvent OnVaidationError("Invalid Email Address..!!")
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If

            ' These types only require the text to be non-empty.
            Case KTB_INPUTTYPES_SETTINGS.Normal, KTB_INPUTTYPES_SETTINGS.Custom
                If CType(sender, TextBox).Text = String.Empty Then
                    _mIsValidated = False
                Else
                    _mIsValidated = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Setting Handled discards the character before it is inserted. Control characters such as
    ''' Backspace and Ctrl+V get through in most types, so pasted text skips this filter and only
    ''' the Leave handler checks it. The rules test the whole current Text, not the caret position
    ''' or the selection.
    ''' </summary>
    Private Sub OnTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case _mInputType
            Case KTB_INPUTTYPES_SETTINGS.IntegerNumeric
                If ((Not [Char].IsDigit(e.KeyChar)) And (Not [Char].IsControl(e.KeyChar))) Then
                    e.Handled = True
                End If
            Case KTB_INPUTTYPES_SETTINGS.DecimalNumeric
                ' Chr(46) is '.'; apart from the dot, only digits and control keys are allowed.
                If ((Not [Char].IsDigit(e.KeyChar)) And (Not [Char].IsControl(e.KeyChar)) And (e.KeyChar <> Chr(46))) Then
                    e.Handled = True
                End If
                If ((CType(sender, TextBox).Text.Contains(".")) And (e.KeyChar = ".")) Then
                    e.Handled = True
                End If
                ' A dot cannot start the value, so "0.5" can be typed but ".5" cannot.
                If (CType(sender, TextBox).Text = String.Empty And e.KeyChar = Chr(46)) Then
                    e.Handled = True
                End If

            Case KTB_INPUTTYPES_SETTINGS.AlphabetsOnly
                If ((Not [Char].IsLetter(e.KeyChar)) And (e.KeyChar <> Chr(32)) And (Not [Char].IsControl(e.KeyChar))) Then
                    e.Handled = True
                End If
            Case KTB_INPUTTYPES_SETTINGS.AlphaNumeric
                If ((Not [Char].IsLetterOrDigit(e.KeyChar)) And (e.KeyChar <> Chr(32)) And (Not [Char].IsControl(e.KeyChar))) Then
                    e.Handled = True
                End If
            Case KTB_INPUTTYPES_SETTINGS.Currency
                ' Allows digits, '.', '+' (Chr(43)) and '-' (Chr(45)). The rules below allow a
                ' sign only as the first character, one of each character at most, and no dot
                ' first or right after a lone sign: "-0.5" can be typed, but "-." cannot.
                If ((Not [Char].IsDigit(e.KeyChar)) And (e.KeyChar <> Chr(46)) And (e.KeyChar <> Chr(43)) And (e.KeyChar <> Chr(45)) And (Not [Char].IsControl(e.KeyChar))) Then
                    e.Handled = True
                End If
                If ((CType(sender, TextBox).Text.Contains(".")) And e.KeyChar = ".") Then
                    e.Handled = True
                End If
                If ((CType(sender, TextBox).Text.Contains("-")) And e.KeyChar = "-") Then
                    e.Handled = True
                End If
                If ((CType(sender, TextBox).Text.Contains("+")) And e.KeyChar = "+") Then
                    e.Handled = True
                End If
                If (CType(sender, TextBox).Text = String.Empty And e.KeyChar = Chr(46)) Then
                    e.Handled = True
                End If
                If ((e.KeyChar = Chr(46)) And (CType(sender, TextBox).Text.Length = 1) And ((CType(sender, TextBox).Text = "+") Or (CType(sender, TextBox).Text = "-"))) Then
                    e.Handled = True
                End If
                ' Any existing text blocks a sign, so once '+' is typed a '-' cannot follow.
                If (CType(sender, TextBox).Text <> String.Empty And e.KeyChar = Chr(43)) Then
                    e.Handled = True
                End If
                If (CType(sender, TextBox).Text <> String.Empty And e.KeyChar = Chr(45)) Then
                    e.Handled = True
                End If
            Case KTB_INPUTTYPES_SETTINGS.PhoneNumber
                ' Allows digits, '-', '(' (Chr(40)), ')' (Chr(41)), '+' and any whitespace, not
                ' only a space.
                If ((Not [Char].IsDigit(e.KeyChar)) And (e.KeyChar <> Chr(45)) And (e.KeyChar <> Chr(40)) And (e.KeyChar <> Chr(41)) And (e.KeyChar <> Chr(43)) And (Not [Char].IsWhiteSpace(e.KeyChar)) And (Not [Char].IsControl(e.KeyChar))) Then
                    e.Handled = True
                End If

                ' At most one '(', one ')' and one '+' can be typed, wherever they fall.
                If ((CType(sender, TextBox).Text.Contains("(")) And e.KeyChar = "(") Then
                    e.Handled = True
                End If
                If ((CType(sender, TextBox).Text.Contains(")")) And e.KeyChar = ")") Then
                    e.Handled = True
                End If
                If ((CType(sender, TextBox).Text.Contains("+")) And e.KeyChar = "+") Then
                    e.Handled = True
                End If

            ' Normal applies no keystroke filter.
            Case KTB_INPUTTYPES_SETTINGS.Normal

            Case KTB_INPUTTYPES_SETTINGS.EmailAddress
                ' Only a second '@' is blocked; every other character is left to the Leave check.
                If ((CType(sender, TextBox).Text.Contains("@")) And e.KeyChar = "@") Then
                    e.Handled = True
                End If
            Case KTB_INPUTTYPES_SETTINGS.SerialNumber
                ' Char.IsLetterOrDigit accepts any Unicode letter or digit, which the ASCII-only
                ' Leave pattern then rejects.
                If ((Not [Char].IsLetterOrDigit(e.KeyChar)) And (e.KeyChar <> Chr(45)) And (Not [Char].IsWhiteSpace(e.KeyChar)) And (Not [Char].IsControl(e.KeyChar))) Then
                    e.Handled = True
                End If


            Case KTB_INPUTTYPES_SETTINGS.Custom
                ' CompareMethod.Binary makes the lookup case-sensitive despite Option Compare
                ' Text: with "ABC123", 'A' is accepted and 'a' is discarded.
                If InStr(_mCustomTypeString, e.KeyChar.ToString, CompareMethod.Binary) = 0 And (Not [Char].IsControl(e.KeyChar)) Then
                    e.Handled = True
                End If
        End Select
    End Sub

#End Region

End Class
