' Customer, token, licence and shutdown handlers for the main form, plus setup for the customer
' action list and filter presets for the database list. Every web call through gWS passes the
' shared TerminalNum and TerminalPassword, which UserLogOUT clears. The token handlers each pick
' an operation by the number passed to OBMENO_TokenHandler, and on a nonzero result they fetch a
' description for the code and show it. RetrieveLicense sets ExtendedClients, which btnNew_Click
' uses to cap customer records. CloseSystem branches on the one-letter mode in lblSystemType.
' Option Compare Text makes this file's "=" and "<>" string tests, such as those mode letters,
' ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports TransEMV
Imports System.Management
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Customers Card"
    ''' <summary>
    ''' Adds items in a fixed order: the twelve credit-card month charges at indices 0–11, a blank
    ''' separator at 12, then the twelve other-charge months at 13–24. For example, April is index 3
    ''' for the credit-card charge and index 16 for the other charge, so any code reading
    ''' SelectedIndex depends on this order.
    ''' </summary>
    Private Sub setCustomersActions()
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש ינואר")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש פברואר")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש מרץ")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש אפריל")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש מאי")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש יוני")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש יולי")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש אוגוסט")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש ספטמבר")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש אוקטובר")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש נובמבר")
        cmbCustomersActions.Items.Add("חיוב כ. אשראי לחודש דצמבר")
        cmbCustomersActions.Items.Add("")

        cmbCustomersActions.Items.Add("חיוב אחר לחודש ינואר")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש פברואר")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש מרץ")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש אפריל")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש מאי")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש יוני")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש יולי")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש אוגוסט")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש ספטמבר")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש אוקטובר")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש נובמבר")
        cmbCustomersActions.Items.Add("חיוב אחר לחודש דצמבר")

        ' Starts on the first item, the January credit-card charge, so the combo never opens with
        ' no selection.
        cmbCustomersActions.SelectedIndex = 0
    End Sub

#End Region

#Region "Multi Transactions Card"

    Private Sub TabControl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.Click
        Try
            Select Case TabControl2.SelectedTab.Text
                Case "קובץ מרובה עסקאות"
                Case Else
                    'do nothing
            End Select
        Catch ex As Exception
            zMsg(ex.Message, "OK", "", Color.Red, Color.Yellow)
        End Try
    End Sub

#End Region

#Region "Crreate Transaction From Customer Card"

    ''' <summary>
    ''' Enforces the licensed customer count before opening the card. With ExtendedClients = 0 only
    ''' two records are allowed. Otherwise the cap is ExtendedClients, so with a cap of 50 and
    ''' lblCustRecords showing 50, the card does not open.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        If ExtendedClients = 0 Then
            ' Val reads the leading number of the label text and gives 0 for a blank label, so an
            ' empty grid never blocks.
            If Val(lblCustRecords.Text) >= 2 Then
                zMsg("מערכת טיפול בלקוחות מחייבת רשיון מורחב" + vbCrLf + _
                     "במצב הדגמה ניתן להזין שתי רשומות לקוח בלבד" + vbCrLf + _
                     "לרכישת רשיון מורחב אנא פנה לספק המערכת", "OK", "")
                Exit Sub
            End If
        Else
            If Val(lblCustRecords.Text) >= ExtendedClients Then
                zMsg("מערכת טיפול בלקוחות מחייבת רשיון מורחב" + vbCrLf + _
                     "היגעת למכסת הרשומות אשר רכשת" + vbCrLf + _
                     "לרכישה או הגדלת המכסה אנא פנה לספק המערכת", "OK", "")
                Exit Sub
            End If
        End If
        frmCustomerCard.lblOpDesc.Text = "הקמת לקוח חדש"
        ' A new card starts with the token box set by MandatoryToken.
        frmCustomerCard.chkToken.Checked = MandatoryToken
        If frmCustomerCard.ShowDialog() = DialogResult.OK Then
            ' do nothing
        End If
    End Sub
    ''' <summary>
    ''' Opens the customer card for the selected row, keyed by its CustCode, and afterwards tries to
    ''' put the selection back on the same row.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim iCur As Integer = 0

        If DGVCustomers.Visible = False Then
            Exit Sub
        End If
        If DGVCustomers.RowCount = 0 Then
            Exit Sub
        End If
        ' The row index is saved before the dialog so the selection can be restored afterwards.
        iCur = DGVCustomers.CurrentRow.Index

        frmCustomerCard.KtxtTelneraCustomerID.Text = DGVCustomers.CurrentRow.Cells("CustCode").Value
        frmCustomerCard.lblOpDesc.Text = "עידכון רשומת לקוח קיים"
        frmCustomerCard.chkToken.Checked = MandatoryToken

        If frmCustomerCard.ShowDialog() = DialogResult.OK Then
            ' do nothing
        End If
        ' Setting CurrentCell throws if row iCur no longer exists after the dialog, for example
        ' when the grid now holds fewer rows. The empty Catch leaves the selection wherever it is.
        Try
            DGVCustomers.CurrentCell = DGVCustomers.Rows(iCur).Cells(0)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Token Actions"

    ''' <summary>
    ''' Asks for operation 3 and expects tStr to hold three comma-separated counts: approved, used,
    ''' free. For "100,40,60" the message shows 100, 40 and 60 on three lines. A reply with fewer
    ''' than two commas makes sp(1) or sp(2) throw.
    ''' </summary>
    Private Sub TokenQRY()
        Dim iRes As Integer = 0
        Dim tStr As String = ""

        Dim tmtstr As String = ""
        Dim tused As String = ""
        Dim tavail As String = ""

        iRes = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 3, tStr, "", "")

        If iRes = 0 Then
            Dim sp As String() = tStr.Split(",")
            tmtstr = sp(0)
            tused = sp(1)
            tavail = sp(2)
            zMsg("סך הכל אסימונים מאושרים " + tmtstr + vbCrLf + _
                 "סך הכל אסימונים בשימוש " + tused + vbCrLf + _
                 "סך הכל אסימונים פנויים " + tavail, "OK", "")

        Else

            ' The description lookup overwrites iRes and fills tStr, and tStr is shown whatever
            ' that lookup returns. The other token handlers follow the same pattern.
            iRes = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, "", iRes.ToString, tStr)
            zMsg(tStr, "OK", "", Color.Red, Color.Yellow)
        End If
    End Sub

    ''' <summary>
    ''' Operation 4 runs only after two separate confirmations both return 1, the first button.
    ''' </summary>
    Private Sub TokenKILL()
        Dim tStr As String = ""
        Dim iRes As Integer = 0

        If zMsg("ריקון טבלת אסימונים", "כן", "לא") <> 1 Then Exit Sub
        If zMsg("ריקון טבלת אסימונים - אישור נוסף", "כן", "לא") <> 1 Then Exit Sub

        iRes = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 4, "", "", "")

        If iRes = 0 Then
            zMsg("טבלת אסימונים רוקנה בהצלחה", "OK", "")
        Else

            iRes = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, "", iRes.ToString, tStr)
            zMsg(tStr, "OK", "", Color.Red, Color.Yellow)
        End If

    End Sub

    ''' <summary>
    ''' Operation 5 runs with no confirmation, and shows a success message or the looked-up error
    ''' text.
    ''' </summary>
    Private Sub TokenSHRINK()
        Dim tStr As String = ""
        Dim iRes As Integer = 0

        iRes = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 5, "", "", "")

        If iRes = 0 Then
            zMsg("טבלת אסימונים כווצה בהצלחה", "OK", "")
        Else

            iRes = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, "", iRes.ToString, tStr)
            zMsg(tStr, "OK", "", Color.Red, Color.Yellow)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the customer grid is hidden. Otherwise it switches the main tabs to the
    ''' first page.
    ''' </summary>
    Private Sub ClientCHARGE()
        If DGVCustomers.Visible = False Then
            Exit Sub
        End If


        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub PrepareChargeFile()

    End Sub

    Private Sub btnCleanJ5_Click(sender As Object, e As EventArgs) Handles btnCleanJ5.Click
        ResetHokInitFields(True)
    End Sub
    ''' <summary>
    ''' Operation 1 sends the PAN from KtxtCardNumToken and receives the token in tstr. Both result
    ''' boxes are cleared first, so a failed call leaves no stale token on screen.
    ''' </summary>
    Private Sub btnTokenCreate_Click(sender As System.Object, e As System.EventArgs) Handles btnTokenCreate.Click
        If KtxtCardNumToken.Text.Length = 0 Then
            KtxtCardNumToken.Focus()
            Exit Sub
        End If
        Dim iRet As Integer = 0
        Dim tran As String = ""
        Dim RC As String = ""
        Dim termnum As String = ""
        Dim spnum As String = ""
        Dim pass As String = ""
        Dim orgstr As String = ""
        Dim tstr As String = ""

        txtToken.Text = ""
        KtxtTokenAltPAN.Text = ""

        iRet = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 1, tstr, KtxtCardNumToken.Text, "")

        If iRet = 0 Then
            txtToken.Text = tstr
        Else

            ' Math.Abs sends both 923 and -923 down this path. It repeats the request as operation
            ' 7 with the same PAN and shows whatever tstr holds afterwards.
            If Math.Abs(iRet) = 923 Then
                iRet = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 7, tstr, KtxtCardNumToken.Text, "")
                txtToken.Text = tstr
            Else
                iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, tran, iRet.ToString, orgstr)

                zMsg("הפעולה נכשלה" + vbCrLf + orgstr, "OK", "", Color.Red, Color.Yellow)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Deletes by token with operation 0 after an irreversible-action confirmation. The PAN boxes
    ''' are cleared first, and txtToken is cleared at the end whether the call worked or not.
    ''' </summary>
    Private Sub btnTokenDelByToken_Click(sender As Object, e As EventArgs) Handles btnTokenDelByToken.Click
        If txtToken.Text.Length = 0 Then
            txtToken.Focus()
            Exit Sub
        End If

        If zMsg("שים לב" + vbCrLf + "פעולה זו הינה ללא אפשרות חזרה" + vbCrLf + _
                "האם אתה בטוח שברצונך לבצעה", "כן", "לא") <> 1 Then Exit Sub

        Dim iRet As Integer = 0
        Dim tran As String = ""
        Dim RC As String = ""
        Dim termnum As String = ""
        Dim spnum As String = ""
        Dim pass As String = ""
        Dim orgstr As String = ""
        Dim tstr As String = ""

        KtxtTokenAltPAN.Text = ""
        KtxtCardNumToken.Text = ""

        iRet = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 0, txtToken.Text, "", "")

        If iRet = 0 Then
            zMsg("הפעולה הסתיימה בהצלחה", "OK", "")
        Else
            iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, tran, iRet.ToString, orgstr)

            zMsg("הפעולה נכשלה" + vbCrLf + orgstr, "OK", "", Color.Red, Color.Yellow)
        End If
        txtToken.Text = ""
    End Sub

    ''' <summary>
    ''' Deletes by PAN with operation 6. txtToken is emptied before the call, so only the PAN
    ''' identifies the entry, and the PAN box is cleared once the result has been shown.
    ''' </summary>
    Private Sub btnTokenDelByPAN_Click(sender As Object, e As EventArgs) Handles btnTokenDelByPAN.Click
        If KtxtCardNumToken.Text.Length = 0 Then
            KtxtCardNumToken.Focus()
            Exit Sub
        End If
        If zMsg("שים לב" + vbCrLf + "פעולה זו הינה ללא אפשרות חזרה" + vbCrLf + _
                "האם אתה בטוח שברצונך לבצעה", "כן", "לא") <> 1 Then Exit Sub


        Dim iRet As Integer = 0
        Dim tran As String = ""
        Dim RC As String = ""
        Dim termnum As String = ""
        Dim spnum As String = ""
        Dim pass As String = ""
        Dim orgstr As String = ""
        Dim tstr As String = ""

        txtToken.Text = ""
        KtxtTokenAltPAN.Text = ""

        iRet = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 6, txtToken.Text, KtxtCardNumToken.Text, "")

        If iRet = 0 Then
            zMsg("הפעולה הסתיימה בהצלחה", "OK", "")
        Else
            iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, tran, iRet.ToString, orgstr)

            zMsg("הפעולה נכשלה" + vbCrLf + orgstr, "OK", "", Color.Red, Color.Yellow)
        End If
        KtxtCardNumToken.Text = ""
    End Sub

    ''' <summary>
    ''' Both the PAN and the replacement PAN are required. The call passes txtToken as it stands,
    ''' possibly empty. All three boxes are cleared afterwards whatever the result.
    ''' </summary>
    Private Sub btnTokenUpdPAN_Click(sender As Object, e As EventArgs) Handles btnTokenUpdPAN.Click
        If KtxtCardNumToken.Text.Length = 0 Then
            KtxtCardNumToken.Focus()
            Exit Sub
        End If
        If KtxtTokenAltPAN.Text.Length = 0 Then
            KtxtTokenAltPAN.Focus()
            Exit Sub
        End If


        Dim iRet As Integer = 0
        Dim tran As String = ""
        Dim RC As String = ""
        Dim termnum As String = ""
        Dim spnum As String = ""
        Dim pass As String = ""
        Dim orgstr As String = ""
        Dim tstr As String = ""


        iRet = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 2, txtToken.Text, KtxtCardNumToken.Text, KtxtTokenAltPAN.Text)

        If iRet = 0 Then
            zMsg("הפעולה הסתיימה בהצלחה", "OK", "")
        Else
            iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, tran, iRet.ToString, orgstr)

            zMsg("הפעולה נכשלה" + vbCrLf + orgstr, "OK", "", Color.Red, Color.Yellow)
        End If
        txtToken.Text = ""
        KtxtTokenAltPAN.Text = ""
        KtxtCardNumToken.Text = ""

    End Sub

    ''' <summary>
    ''' Uses operation 3 like TokenQRY but shows tstr as returned instead of splitting it. The boxes
    ''' are cleared before the call, so empty PAN strings are sent.
    ''' </summary>
    Private Sub btnTokenQuery_Click(sender As Object, e As EventArgs) Handles btnTokenQuery.Click
        Dim iRet As Integer = 0
        Dim tstr As String = ""

        txtToken.Text = ""
        KtxtTokenAltPAN.Text = ""
        KtxtCardNumToken.Text = ""

        iRet = gWS.OBMENO_TokenHandler(TerminalNum, TerminalPassword, 3, tstr, KtxtCardNumToken.Text, KtxtTokenAltPAN.Text)

        If iRet = 0 Then
            zMsg("הפעולה הסתיימה בהצלחה" + vbCrLf + tstr, "OK", "")
        Else
            iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, TransID, iRet.ToString, tstr)
            zMsg("הפעולה נכשלה" + vbCrLf + tstr, "OK", "", Color.Red, Color.Yellow)
        End If
        txtToken.Text = ""
        KtxtTokenAltPAN.Text = ""
        KtxtCardNumToken.Text = ""

    End Sub

    Private Sub btnTokenKillALL_Click(sender As Object, e As EventArgs) Handles btnTokenKillALL.Click
        TokenKILL()
    End Sub

#End Region

#Region "UniList"

    ''' <summary>
    ''' Shows the two date pickers only for the "date" choice and the reference box only for the
    ''' "reference" choice. The reference box takes DateTimePicker1's position and width, so it
    ''' appears where the hidden picker would sit.
    ''' </summary>
    Private Sub cmbDbMaxRecords_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDbMaxRecords.SelectedIndexChanged
        If cmbDbMaxRecords.Text = "תאריך" Then
            DateTimePicker1.Enabled = True
            DateTimePicker1.Visible = True
            DateTimePicker2.Enabled = True
            DateTimePicker2.Visible = True

            ' Both pickers start at today, with the "to" date set first, as in the presets below.
            DateTimePicker2.Value = Today
            DateTimePicker1.Value = Today
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker1.Visible = False
            DateTimePicker2.Enabled = False
            DateTimePicker2.Visible = False
        End If
        If cmbDbMaxRecords.Text = "אסמכתא" Then
            txtAsmachta2Query.Enabled = True
            txtAsmachta2Query.Visible = True

            txtAsmachta2Query.Top = DateTimePicker1.Top
            txtAsmachta2Query.Left = DateTimePicker1.Left
            txtAsmachta2Query.Width = DateTimePicker1.Width
            txtAsmachta2Query.Text = ""
            txtAsmachta2Query.Focus()

        Else
            txtAsmachta2Query.Enabled = False
            txtAsmachta2Query.Visible = False
        End If

        ' Presets fill the pickers even while they are hidden, so the range they hold always
        ' matches the chosen preset.
        ' The 'to' date is set first: setting the 'from' date reloads the table (DateTimePicker1_ValueChanged).
        Select Case cmbDbMaxRecords.Text
            ' For example, "yesterday" sets both ends to Today.AddDays(-1), a one-day range.
            Case "היום"
                DateTimePicker2.Value = Today
                DateTimePicker1.Value = Today
            Case "אתמול"
                DateTimePicker2.Value = Today.AddDays(-1)
                DateTimePicker1.Value = Today.AddDays(-1)
            Case "תחילת השבוע"
                DateTimePicker2.Value = Today
                DateTimePicker1.Value = BeginOfWeek(Today)
            Case "תחילת החודש"
                DateTimePicker2.Value = Today
                DateTimePicker1.Value = BeginOfMonth(Today)

        End Select
    End Sub
#End Region

#Region "Close the damn thing"
    ''' <summary>
    ''' Moves to the About tab and then disables the tab control, so nothing else can be reached
    ''' until the credentials are set again. The terminal credentials and their label are blanked.
    ''' </summary>
    Private Sub UserLogOUT()
        TabControl1.SelectTab("About")
        TabControl1.Enabled = False
        TerminalNum = ""
        TerminalName = ""
        TerminalPassword = ""
        lblTerminalName.Text = ""
    End Sub

    ''' <summary>
    ''' Turns the tunnel off for REAL_TerminalNum, using its folder under Work_Folder, and hides the
    ''' form. The End statement then ends the process at once, so code after a call to this method
    ''' does not run.
    ''' </summary>
    Private Sub EndAppNow()
        Dim rStr As String = ""

        Stunnel_OnOff(OnOff_Mode.TurnOFF, False, REAL_TerminalNum, Work_Folder + "\" + REAL_TerminalNum, AppPath + "\stunnel", rStr)

        Form_ShowHide_Animated(Me, False)
        End
    End Sub

    ''' <summary>
    ''' Returns True only when the user answers no in "N" mode. Every other path returns False.
    ''' </summary>
    Private Function CloseSystem() As Boolean
        Dim rStr As String = ""
        If lblSystemType.Text = "X" Then ' Force xit, no question&no errors

            Stunnel_OnOff(OnOff_Mode.TurnOFF, False, REAL_TerminalNum, Work_Folder + "\" + REAL_TerminalNum, AppPath + "\stunnel", rStr)


            Form_ShowHide_Animated(Me, False)

            ' Closes forms from the highest index down so the indices still to visit stay valid as
            ' closed forms leave OpenForms. Stopping at 1 leaves the form at index 0 open.
            For i As Integer = My.Application.OpenForms.Count - 1 To 1 Step -1
                My.Application.OpenForms(i).Close()
            Next

            ' EndAppNow turns the tunnel off again and ends the process, so the Return below is
            ' not reached.
            EndAppNow()

            Return False
        Else
            If lblSystemType.Text = "N" Then
                If zMsg("סגירה ויציאה מהמערכת", "כן", "לא", Color.Tomato, Color.White) = 1 Then

                    ' The FLEX transmit offer appears only when all three hold: the FLEX box is
                    ' checked, FLEX_isNeed2Transmit reports a need, and the EMV pinpad option is
                    ' enabled.
                    If chkFlexPinPad.Checked Then
                        If FLEX_isNeed2Transmit() Then
                            If RadioEMV_PinPad.Enabled Then
                                If zMsg("המערכת מזהה מסופון FLEX" + vbCrLf + _
                                        "מומלץ לבצע עידכון פרמטרים למסופון לפני יציאה" + vbCrLf + _
                                        "האם לבצע כעת שידור עסקאות מהמסופון?", "כן", "לא", System.Drawing.Color.Tomato, _
                                        System.Drawing.Color.White) = 1 Then
                                    DoFlexTransmit(False)
                                End If
                            End If
                        End If
                    End If


                    ' Unlike "X" mode, this path does not call EndAppNow. It stops the tunnel,
                    ' writes any pending answers, hides the form and closes the other forms.
                    Stunnel_OnOff(OnOff_Mode.TurnOFF, False, REAL_TerminalNum, Work_Folder + "\" + REAL_TerminalNum, AppPath + "\stunnel", rStr)
                    If AutoPOS_Flg Then
                        ' An answer file that already exists is left as it is. When there is none,
                        ' one is written with UserExitErrorANS, so leaving always produces an
                        ' answer file.
                        If System.IO.File.Exists(AutoPOS_AnswerFN) Then

                        Else ' we have a problem here
                            DoAutoPOS_AnswerFile(UserExitErrorANS)
                        End If
                    End If
                    If PriorityFLG Then
                        DoPriorityIntOT(PriorityAbortReturnCode)
                    End If
                    Form_ShowHide_Animated(Me, False)

                    For i As Integer = My.Application.OpenForms.Count - 1 To 1 Step -1
                        My.Application.OpenForms(i).Close()
                    Next
                    Return False
                Else
                    Return True
                End If
            Else
                ' The autopilot is carried by "P" (PriorityFLG, read above, is never set): its close answer.
                If lblSystemType.Text = "P" Then DoPriorityIntOT(PriorityAbortReturnCode)
                ' "A" mode exits at once with no question. Any other letter falls through to
                ' Return False.
                If lblSystemType.Text = "A" Then

                    EndAppNow()

                End If
            End If
        End If

        Return False

    End Function

#End Region



    ''' <summary>
    ''' Prepares a one-payment charge for the selected customer. The customer must be active, set to
    ''' pay by credit card and have a card number or token. On success the shared underscore fields
    ''' are filled and the first tab is shown.
    ''' </summary>
    Private Sub btnSingleTransaction_Click(sender As Object, e As EventArgs) Handles btnSingleTransaction.Click
        If DGVCustomers.Visible = False Then

            Exit Sub

        End If
        Dim tCardNumber As String = ""
        Dim tMM As String = ""
        Dim tYYYY As String = ""
        Dim temp As String = ""
        Dim tID As String = ""

        Dim iRow As Integer = 0

        If DGVCustomers.RowCount = 0 Then
            Exit Sub
        End If
        If DGVCustomers.CurrentRow.Cells("Active").Value = 0 Then
            MsgBox("לקוח לא פעיל", vbOKOnly + vbDefaultButton1 + vbExclamation + vbMsgBoxRtlReading + vbMsgBoxRight, "")
            Exit Sub
        End If
        ' The payment method must equal the credit-card label exactly, apart from case under
        ' Option Compare Text.
        If DGVCustomers.CurrentRow.Cells("PaymentMethod").Value <> "כרטיס אשראי" Then
            MsgBox("לקוח אינו מוגדר לתשלום באמצעות כרטיס אשראי", vbOKOnly + vbDefaultButton1 + vbExclamation + vbMsgBoxRtlReading + vbMsgBoxRight, "")
            Exit Sub
        End If


        If DGVCustomers.CurrentRow.Cells("CardNum").Value = "" Then
            MsgBox("לא נמצא מספר כרטיס או אסימון למספר כרטיס", vbOKOnly + vbDefaultButton1 + vbExclamation + vbMsgBoxRtlReading + vbMsgBoxRight, "")
            Exit Sub
        End If

        tCardNumber = DGVCustomers.CurrentRow.Cells("CardNum").Value
        tID = DGVCustomers.CurrentRow.Cells("ID").Value
        ' Expiry is read as MMYY. For "0527", Mid gives "05" as the month, and "20" + "27" gives
        ' "2027" as the year.
        temp = DGVCustomers.CurrentRow.Cells("Expiry").Value
        tMM = Mid(temp, 1, 2)
        tYYYY = "20" + Mid(temp, 3, 2)
        temp = ""
        _PAN = tCardNumber
        _MM = tMM
        _YYYY = tYYYY
        _ID = tID
        _CVV2 = ""
        ' The amount and CVV2 are left empty, so they still have to be entered. The remaining
        ' fields preset a charge in one payment, with the regular credit type and shekel currency.
        _Sum = ""
        _Zikuy = "חיוב"
        _Tashlumim = "1"
        _CreditType = "רגיל"
        _Currency = "שח"
        _CurrencyISO = ""
        _PrivRef = ""
        _ApprovalCode = ""
        TabControl1.SelectedIndex = 0


    End Sub

#Region "Printers"
#End Region

#Region "Print Customers List"

    Private Sub btnCustomersPrint_Click(sender As Object, e As EventArgs) Handles btnCustomersPrint.Click
        PrintDGV.Print_DataGridView(DGVCustomers, "דוח לקוחות", False)
    End Sub

#End Region

    ''' <summary>
    ''' Returns the service's description for eCode. If the lookup returns nonzero, the fixed
    ''' "unidentified error" text is returned in its place.
    ''' </summary>
    Private Function GetErrDesc(eCode As String) As String
        Dim tret As String = "שגיאה לא מזוהה"

        iRet = gWS.OBMENO_GetErrorDescription(TerminalNum, TerminalPassword, lblTransID.Text, eCode, tret)

        If iRet <> 0 Then
            tret = "שגיאה לא מזוהה"
        End If
        Return tret
    End Function
    Private Sub btnGetLicense_Click(sender As Object, e As EventArgs) Handles btnGetLicense.Click
        GetLicense()
    End Sub

    ''' <summary>
    ''' With no internet connection, it shows a message and ends the application through EndAppNow.
    ''' Otherwise both licence files are deleted first, so a failed download leaves no old licence
    ''' behind. RetrieveLicense writes Lic.txt again only on success, and then the application
    ''' restarts.
    ''' </summary>
    Private Sub GetLicense()
        If Not CheckInternetConnection() Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" + vbCrLf + _
                            "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" + vbCrLf + _
                            "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow)
            EndAppNow()
            Exit Sub
        End If
        Dim tstr As String = Application.StartupPath + "\Lic.txt"
        Dim tstr1 As String = Application.StartupPath + "\dLic.txt"
        If IO.File.Exists(tstr) Then IO.File.Delete(tstr)
        If IO.File.Exists(tstr1) Then IO.File.Delete(tstr1)
        If RetrieveLicense() Then
            zMsg("הורדת רישיון הצליחה" + vbCrLf + "נא להפעיל את היישום מחדש", "OK", "", Color.Yellow, Color.Red)
            Application.Restart()
        Else
            zMsg("הורדת רישיון נכשלה", "OK", "", Color.Red, Color.Yellow)
        End If
        lblWsURL.Text = gWS.Url
    End Sub

    ''' <summary>
    ''' Reloads the server table whenever the "from" date changes, but only if chkServerDbRefresh is
    ''' checked. The presets rely on this by setting the "to" date first.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If chkServerDbRefresh.Checked Then
            LoadServerDbTable()
        End If
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: the first tick disables it and hides lblLoadSW.
    ''' </summary>
    Private Sub swLoadTimer_Tick(sender As Object, e As EventArgs) Handles swLoadTimer.Tick
        swLoadTimer.Enabled = False
        lblLoadSW.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes Chk4Update.txt before calling Check4Update(True). If an update is found, the tunnel
    ''' for TerminalNum is turned off before UpdateApplication runs.
    ''' </summary>
    Private Sub btnChkUpd_Click(sender As Object, e As EventArgs) Handles btnChkUpd.Click
        Dim rStr As String = ""

        If Not CheckInternetConnection() Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" + vbCrLf + _
                            "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" + vbCrLf + _
                            "יש לבדוק את החיבורים ולנסות שוב", "בסדר", "", Color.Red, Color.Yellow)
        Else
            If System.IO.File.Exists(AppPath + "\Chk4Update.txt") Then
                System.IO.File.Delete(AppPath + "\Chk4Update.txt")
            End If
            If Check4Update(True) Then
                Stunnel_OnOff(OnOff_Mode.TurnOFF, False, TerminalNum, Work_Folder + "\" + TerminalNum, AppPath + "\stunnel", rStr)
                UpdateApplication(False)
            Else
                zMsg("לא נמצא עידכון חדש" + vbCrLf + "המערכת שברשותך עדכנית", "OK", "")
            End If
        End If
    End Sub

    Private Sub chkSetColumns_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetColumns.CheckedChanged
        SetDBcolumns()
    End Sub

    ''' <summary>
    ''' AllCells sizes every column to fit its content, including rows not on screen. None keeps the
    ''' current widths.
    ''' </summary>
    Private Sub SetDBcolumns()
        If chkSetColumns.Checked Then
            DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Else
            DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        End If
    End Sub

    ''' <summary>
    ''' Looks up this machine's licence (lics, ID = sMachineID) and keeps it in Lic.txt. The terminal
    ''' list is filled only while empty (at start): "TerminalNum TerminalName" items, passwords at the
    ''' same index. Without a licence it holds only the demo terminal and False is returned.
    ''' </summary>
    Private Function RetrieveLicense() As Boolean
        ' Single quotes in sMachineID are doubled so they stay inside the SQL literal. For
        ' example, O'X becomes 'O''X'.
        Dim sqlstr As String = "select * from lics where ID=" + "'" + sMachineID.Replace("'", "''") + "'"
        Dim RC As Integer = -1
        Dim ErrStr As String = ""
        Dim RecordCount As Integer = 0
        Dim ds As New DataSet
        ' FillList is decided before the query, so the success path, the Catch and the demo
        ' fallback all use the same test.
        Dim FillList As Boolean = (cmbTerminalsList.Items.Count = 0)

        Try
            RC = gWS._ZG_ODQ(TELNERA_FakeTerminal, TELNERA_FakePassword, "{" + sqlstr + "}", ds, RecordCount, ErrStr)
            If RC = 0 And RecordCount > 0 Then
                Dim r0 As DataRow = ds.Tables("Table").Rows(0)
                ' Limits come from the first row only. Val turns blank or non-numeric text into 0,
                ' which btnNew_Click treats as demo mode.
                Dim eClients As Integer = CInt(Val(r0("ExtendedClients").ToString))
                Dim eLines As Integer = CInt(Val(r0("ExtendedFileLines").ToString))
                If FillList Then
                    For Each r As DataRow In ds.Tables("Table").Rows
                        cmbTerminalsList.Items.Add(r("TerminalNum").ToString.Trim + " " + r("TerminalName").ToString.Trim)
                        cmbTerminalsPasswords.Items.Add(r("TerminalPassword").ToString.Trim)
                    Next
                End If
                ' The limits are assigned only after Lic.txt is written. If the write throws,
                ' ExtendedClients and ExtendedFileLines keep their old values.
                ds.WriteXml(Application.StartupPath + "\Lic.txt")
                ExtendedClients = eClients
                ExtendedFileLines = eLines
                Return True
            End If
        Catch ex As Exception
            ' Removes any items added before the exception. For example, if it fails after two of
            ' three rows, both items are cleared and only the demo terminal is added below. This
            ' keeps the terminal and password lists aligned by index.
            If FillList Then
                cmbTerminalsList.Items.Clear()
                cmbTerminalsPasswords.Items.Clear()
            End If
        End Try

        ' Reached when the query fails, returns no rows or throws. The demo terminal is added only
        ' if the list started empty.
        If FillList Then
            cmbTerminalsList.Items.Add(EMV_TestTerminalNum + " " + EMV_TestTerminalName)
            cmbTerminalsPasswords.Items.Add(EMV_TestTerminalPassword)
        End If
        Return False
    End Function

    Private Sub LoadLicFromDB()
        Dim sqlstr As String = ""
        Dim RC As Integer = 0
        Dim ErrStr As String = ""
        Dim RecordCount As Integer = 0
        Dim ds As New DataSet

        Dim rStr As String = ""

        Try
            sqlstr = "select * from lics where ID=" + "'" + +"'"
            RC = gWS._ZG_ODQ(TELNERA_FakeTerminal, TELNERA_FakePassword, "{" + sqlstr + "}", ds, RecordCount, ErrStr)

            ' A nonzero RC or zero records shows "no matching licence" and returns. An exception
            ' is ignored.
            If RC <> 0 Or RecordCount < 1 Then
                zMsg("לא נמצא רישיון מתאים", "OK", "", Color.Red, Color.Yellow)
                Exit Sub
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Copies the chosen printer name into the text box, which then shows the report printer in
    ''' use.
    ''' </summary>
    Private Sub cmbReportPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReportPrinters.SelectedIndexChanged
        txtSelectedReportPrinter.Text = cmbReportPrinters.Text
    End Sub

    ''' <summary>
    ''' Same pattern as the report printer, for the slip printer.
    ''' </summary>
    Private Sub cmbSlipPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSlipPrinters.SelectedIndexChanged
        txtSelectedSlipPrinter.Text = cmbSlipPrinters.Text
    End Sub
End Class
