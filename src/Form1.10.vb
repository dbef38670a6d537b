' Runs one EMV card transaction from the form's EMV fields and then handles its result.
' Execute_EMV_Transaction checks and normalises the input, then takes one of three paths: a local
' PinPad call, a web-service PinPad session (create VUID, then a full or simple transaction), or a
' card-not-present web-service call. It then handles phone-approval requests, an optional token
' lookup, uploading a local PinPad result through UploadTransaction2OBMENO, writing slip files,
' and answer files for external callers. Both methods share the form-level EMV_TerminalFolder and
' the tran.TXT file inside it. Option Compare Text makes =, <> and Select Case string tests here
' case-insensitive, but not Contains or Replace.
Option Compare Text

Imports System.IO
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "EMV / UNIPAY"
    ''' <summary>
    ''' Takes the possibly virtual terminal number, resolves it, and works only through form
    ''' controls and form-level state; it returns nothing and reports every outcome through zMsg
    ''' dialogs, slip files and answer files. Any failed check exits before the form is disabled.
    ''' Later exits re-enable the form first, except the "A" and "P" system types, which end the
    ''' application through EndAppNow.
    ''' </summary>
    Private Sub Execute_EMV_Transaction(ByVal terminalNum As String)
        Dim TransType As String = ""
        Dim CurrencyType As String = ""
        Dim FlexID As String = ""
        Dim FlexIDtype As String = ""
        Dim ValidMonth As String = ""
        Dim ValidYear As String = ""
        Dim ValidData As String = ""
        Dim CreditGuarantor As String = ""
        Dim ChkFlexResult As Boolean = False
        Dim iRet As Integer = 0
        Dim myAns As Integer = 0

        Dim flex_OTxml As String = ""
        Dim flex_Pinpad_mNote As String = ""
        Dim flex_Pinpad_cNote As String = ""
        Dim flex_ApprovalCode As String = ""
        Dim flex_ApprovalNumber As String = ""
        Dim flex_MessageText As String = ""
        Dim flex_CommandType As String = ""
        Dim flex_RawID As String = ""
        Dim flex_RawType As String = ""
        Dim flex_SourceID As String = ""
        ' -1 means "no result yet"; 0 and 777 are both treated as success all through this method.
        Dim FlexResult As Integer = -1
        Dim ShovarKartis As String = ""
        Dim ApprovalNumber As String = ""
        Dim HostTransactionDate As String = ""
        Dim CommandType As String = ""
        Dim MessageText As String = ""
        Dim SavedPrevTransID As String = ""
        Dim CashBackSum As String = ""


        Dim PP_TerminalNum As String = ""
        Dim PP_TransSumType As String = ""
        Dim PP_CCcomp As String = ""
        Dim PP_UserName As String = ""
        Dim PP_payId As String = ""

        Dim PriorityJNum As Integer = 0
        ' The 100 is only a default; it is overwritten at once from txtPOSnum, and CInt throws if
        ' that box is not numeric.
        Dim TermNum As Integer = 100
        Dim iVal As Integer = 0


        '--- Priority ---
        Dim tSTR As String
        Dim pSTR As String
        Dim aSTR As String()

        ' Sanitises the private reference in place and compares it with the saved original; the
        ' user is asked to confirm only if characters were actually removed.
        TermNum = CInt(txtPOSnum.Text)
        tSTR = txtEMV_PrivRef.Text
        txtEMV_PrivRef.Text = BlackListSanitate(txtEMV_PrivRef.Text)
        If txtEMV_PrivRef.Text <> tSTR Then
            myAns = zMsg("סימנים אסורים מאסמכתא פרטית הוסרו" & vbCrLf & "האם להמשיך בביצוע העסקה?", "כן", "לא")
            ' Any answer other than 1 cancels here, before the form is disabled, so nothing needs
            ' restoring.
            If myAns <> 1 Then Exit Sub
        End If
        ' ChkRealTerminal fills REAL_TerminalNum for a virtual terminal. The folder below is
        ' always built from REAL_TerminalNum, even when no mapping was done here.
        If IsVirtualTerminal(terminalNum) Then
            ChkRealTerminal(terminalNum)
            terminalNum = REAL_TerminalNum
        End If
        Me.lblSavedPrevTransID.Text = Me.lblTransID.Text
        SavedPrevTransID = Me.lblTransID.Text
        EMV_TerminalFolder = Work_Folder & "\" & REAL_TerminalNum
        pSTR = EMV_TerminalFolder & "\tran.TXT"
        ' Removes any tran.TXT in the terminal folder before a new transaction; it is deleted
        ' again at the end and when an upload fails.
        If System.IO.File.Exists(pSTR) Then System.IO.File.Delete(pSTR)
        If txtEMV_TransSum.Text = "" Then
            EMV_ErrorMSG("סכום עסקה")
            txtEMV_TransSum.Focus()
            Exit Sub
        End If
        If txtEMV_Tashlumim.Enabled Then
            If txtEMV_Tashlumim.Text = "" Then
                EMV_ErrorMSG("מספר תשלומים")
                txtEMV_Tashlumim.Focus()
                Exit Sub
            End If
        End If
        If PanelEMV_Regular.Visible Then
            If txtEMV_PAN.Text = "" Then
                EMV_ErrorMSG("מספר כרטיס")
                txtEMV_PAN.Focus()
                Exit Sub
            End If
            ' Expiry month and year are required only for manual PAN entries shorter than 32
            ' characters; longer inputs skip both checks.
            If txtEMV_PAN.Text.Length < 32 Then
                If cmbEMV_ExpiryMonth.Text = "" Then
                    EMV_ErrorMSG("תוקף - חודש")
                    cmbEMV_ExpiryMonth.Focus()
                    cmbEMV_ExpiryMonth.DroppedDown = True
                    Exit Sub
                End If
                If cmbEMV_ExpiryYear.Text = "" Then
                    EMV_ErrorMSG("תוקף - שנה")
                    cmbEMV_ExpiryYear.Focus()
                    cmbEMV_ExpiryYear.DroppedDown = True
                    Exit Sub
                End If
            End If
        End If

        If cmbTranType.Text.Contains("CASHBACK") Then
            If txtCashBack.Text = "" Then
                EMV_ErrorMSG("סכום להחזר")
                txtCashBack.Focus()
                Exit Sub
            End If
            ' Cashback may equal the sale sum but not exceed it. Both boxes go through CDbl, so
            ' non-numeric text throws here.
            If CDbl(txtCashBack.Text) > CDbl(txtEMV_TransSum.Text) Then
                EMV_ErrorMSG("סכום להחזר לא תקין")
                txtCashBack.Focus()
                Exit Sub
            End If
        End If

        ' TransType is "PinPad" for the card reader. For manual entry it is "50" with
        ' ChkCNP_Telephone checked and "51" otherwise. The PAN test below can still overwrite it
        ' with "00".
        If RadioEMV_PinPad.Checked Then
            TransType = "PinPad"
        Else
            If ChkCNP_Telephone.Checked Then
                TransType = "50"
            Else
                TransType = "51"
            End If
        End If


        ' A PAN of at least 20 characters containing "=" does not use the expiry combos: month and
        ' year become "00" and TransType becomes "00".
        If txtEMV_PAN.Text.Length >= 20 And txtEMV_PAN.Text.Contains("=") Then
            ValidMonth = "00"
            ValidYear = "00"
            TransType = "00"
        Else
            ' Example: month text "3" gives "3", padded to "03"; a four-digit year ending in 31
            ' gives Mid(…,3,2) = "31", so ValidData = "3103" (year then month).
            ValidMonth = Mid(cmbEMV_ExpiryMonth.Text, 1, 2).Trim
            If ValidMonth.Length = 1 Then ValidMonth = "0" & ValidMonth
            ValidYear = Mid(cmbEMV_ExpiryYear.Text, 3, 2).Trim
        End If
        ValidData = ValidYear & ValidMonth

        pSTR = cmbCurrency.Text
        'CurrencyCode
        aSTR = pSTR.Split("-")
        CurrencyType = aSTR(0).Trim
        If CurrencyType = "" Then CurrencyType = "376"

        ' FlexIDtype is the first space-separated word of the transaction type combo, e.g.
        ' "CASHBACK" from "CASHBACK …".
        aSTR = cmbTranType.Text.Split(" ")
        FlexIDtype = aSTR(0).Trim

        pSTR = cmbCreditType.Text.Trim
        ' Maps the credit-type label to a numeric FlexID. Two labels share "2", and any unlisted
        ' text gives "999".
        Select Case pSTR
            Case "רגיל"
                FlexID = "1"
            Case "ישראקרדיט/אמקסקרדיט/עדיף"
                FlexID = "2"
            Case "אשראי +30"
                FlexID = "2"
            Case "חיוב מיידי"
                FlexID = "3"
            Case "קרדיט"
                FlexID = "6"
            Case "תשלומים"
                FlexID = "8"
            Case Else
                FlexID = "999"
        End Select

        flex_CommandType = txtEMV_PrivRef.Text
        PP_payId = lbl_PrivateRemark.Text
        CreditGuarantor = ""
        PP_CCcomp = ""
        PP_TerminalNum = ""
        PP_TransSumType = ""
        PP_UserName = ""

        CashBackSum = txtCashBack.Text
        If CashBackSum = "" Then CashBackSum = "0"

        ' Asks to confirm when chkEMV_Zikuy is checked; only a zMsg result of 0 cancels.
        If chkEMV_Zikuy.Checked Then
            iRet = zMsg("שים לב" & vbCrLf & "הנך עומד לבצע עסקת זיכוי" & vbCrLf & vbCrLf & "האם לאשר?", "כן", "לא")
            If iRet = 0 Then Exit Sub
        End If

        ' Empty instalment boxes are set to "0" on the form itself, so the CInt/CDbl conversions
        ' in the calls below do not fail on blank text.
        If txtEMV_Tashlumim.Text = "" Then txtEMV_Tashlumim.Text = "0"
        If txtEMV_Tashlum1.Text = "" Then txtEMV_Tashlum1.Text = "0"
        If txtEMV_TashlumX.Text = "" Then txtEMV_TashlumX.Text = "0"

        If TransType = "PinPad" Then
            pSTR = "עסקת PinPad" & vbCrLf & "נא להכניס כרטיס חכם למכשיר" & vbCrLf & "ולפעול לפי ההנחיות שתופענה על צג המכשיר" & vbCrLf & "הפעולה תארך מספר שניות"
        Else
            pSTR = "עסקת אשראי בביצוע" & vbCrLf & "נא המתן לתוצאות הפעולה" & vbCrLf & "הפעולה עשויה לארוך מספר שניות"
        End If
        ' The form is disabled and the message panel forced to paint before the blocking calls.
        ' Without Refresh the panel would not appear, because the UI thread is busy until the call
        ' returns.
        Me.Enabled = False
        Me.lblEMV_TransMsg.Text = pSTR
        Me.PanelEMV_TransMsg.Visible = True
        PanelEMV_TransMsg.BringToFront()


        Me.PanelEMV_TransMsg.Refresh()

        flex_RawID = ""
        flex_RawType = ""
        flex_MessageText = ""
        FlexResult = -1

        ' The job number is passed only for system type "P" with a numeric lblPriorityJ; otherwise
        ' it stays 0.
        If Me.lblSystemType.Text = "P" AndAlso IsNumeric(Me.lblPriorityJ.Text) Then PriorityJNum = CInt(Me.lblPriorityJ.Text)
        If Me.RadioEMV_PinPad.Checked Then
            If Me.chkPinPadAttached.Checked Then
                ' Local PinPad path. The call fills flex_OTxml, both slip notes, the message text
                ' and the approval code through its trailing arguments. PP_payId is passed twice,
                ' in two positions.
                FlexResult = AshEMV_CC_Transaction(EMV_TerminalFolder, PriorityJNum, Me.txtEMV_PAN.Text, ValidData, CDbl(Me.txtEMV_TransSum.Text), Me.txtEMV_CVV2.Text,
                                                        Me.txtEMV_ID.Text, Me.txtEMV_ApprovalCode.Text, TermNum, CDbl(CashBackSum), TransType, CInt(CurrencyType), CInt(FlexID), FlexIDtype, CInt(Me.txtEMV_Tashlumim.Text),
                                                        CDbl(Me.txtEMV_Tashlum1.Text), CDbl(Me.txtEMV_TashlumX.Text), PP_TransSumType, PP_UserName, flex_CommandType, PP_payId, PP_payId, CreditGuarantor, PP_TerminalNum,
                                                        flex_OTxml, flex_Pinpad_mNote, flex_Pinpad_cNote, flex_MessageText, flex_ApprovalCode)


                If FlexResult = 0 Or FlexResult = 777 Then
                    flex_RawID = "0"
                    flex_RawType = "העסקה בוצעה בהצלחה"
                Else
                    If flex_MessageText <> "" Then
                        ' Example: FlexResult 33 with message "33 - text". Replace removes every
                        ' "33", leaving " - text"; Mid from position 4 drops the three leading
                        ' characters, leaving "text".
                        pSTR = flex_MessageText.Replace(FlexResult.ToString, "")
                        pSTR = Mid(pSTR, 4).Trim
                        flex_RawID = FlexResult.ToString
                        flex_RawType = pSTR
                    End If
                End If

            Else
                Dim TermType As String = ""
                Dim Err_ID As String = ""
                Dim Err_Text As String = ""
                Dim deal_id As String = ""
                Dim NoNet As String = ""
                Dim Pass As String = ""
                Dim Sender As String = ""
                Dim PrinterData As String = ""
                Dim LCD_Text As String = ""
                Dim Description As String = ""
                Dim FlexType As String = FlexIDtype
                Dim amount As String = txtEMV_TransSum.Text
                Dim Pro_ID As String = FlexID
                Dim Payments As String = txtEMV_Tashlumim.Text
                Dim FirstPaymentAmount As String = txtEMV_Tashlum1.Text
                Dim PeriodicalPaymentAmount As String = txtEMV_TashlumX.Text
                Dim ExtTransType As String = ""
                Dim Authorization_Num As String = txtEMV_ApprovalCode.Text
                Dim coin As String = CurrencyType
                Dim myTrans As String = "1"
                Dim Replacement_Amount As String = ""
                Dim Credit_GuaranTor As String = ""
                Dim Asmcta As String = txtEMV_PrivRef.Text
                Dim CardHebrewName As String = ""


                ' The web-service timeout is saved, raised to 300000 for the VUID and transaction
                ' calls, and restored on every exit from this branch.
                iVal = gWS.Timeout
                gWS.Timeout = 300000
                ' A VUID must be created first; on success it replaces the saved transaction id,
                ' and both transaction calls below need it.
                FlexResult = gWS.OBMENO_mFlex_CreateVUID(terminalNum, TerminalPassword, FlexPP_VUID, sRet)
                If FlexResult = 0 Then

                    Me.lblSavedPrevTransID.Text = FlexPP_VUID
                    SavedPrevTransID = FlexPP_VUID

                    ' chkFlexSimple chooses between the full DoTransaction call, with instalment
                    ' and credit fields, and DoSimpleTransaction, which sends only amount,
                    ' currency, terminal type and charge/refund flag.
                    If chkFlexSimple.Checked = False Then

                        FlexResult = gWS.OBMENO_mFlex_DoTransaction(terminalNum, TerminalPassword, FlexPP_TerminalID, FlexPP_VUID,
                                                                                                                           TermType,
                                                                                                                           PrinterData,
                                                                                                                           LCD_Text,
                                                                                                                           Err_ID,
                                                                                                                           Err_Text,
                                                                                                                           deal_id,
                                                                                                                           NoNet,
                                                                                                                           Pass,
                                                                                                                           Sender,
                                                                                                                           Description,
                                                                                                                           FlexType,
                                                                                                                           amount,
                                                                                                                           Pro_ID,
                                                                                                                           Payments,
                                                                                                                           FirstPaymentAmount,
                                                                                                                           PeriodicalPaymentAmount,
                                                                                                                           ExtTransType,
                                                                                                                           Authorization_Num,
                                                                                                                           coin,
                                                                                                                           myTrans,
                                                                                                                           Replacement_Amount,
                                                                                                                           Credit_GuaranTor,
                                                                                                                           Asmcta,
                                                                                                                           CardHebrewName, sRet)


                        If FlexResult = 0 Then
                            ' If the call succeeded but Err_ID came back Nothing, it is treated as
                            ' a device communication failure and the result is forced to -1.
                            If Not IsNothing(Err_ID) Then
                                If Err_ID = "0" Then
                                    ' Service text uses bare LF line ends; they become CRLF so the
                                    ' notes show correctly in text boxes and files.
                                    PrinterData = PrinterData.Replace(vbLf, vbCrLf)
                                    LCD_Text = LCD_Text.Replace(vbLf, vbCrLf)
                                Else
                                    pSTR = ""
                                End If
                            Else
                                zMsg("תקלה בתקשורת עם המסופון" & vbCrLf & "נסה לבצע צימוד מחדש" & vbCrLf & sRet & vbCrLf & Err_Text, "OK", "", Color.Red, Color.Yellow)
                                pSTR = ""
                                FlexResult = -1
                            End If
                        End If
                        gWS.Timeout = iVal
                        ' A non-empty Err_ID other than "0" replaces the result code, so a device
                        ' error counts as failure even when the web call returned 0.
                        If Not String.IsNullOrEmpty(Err_ID) AndAlso Err_ID <> "0" Then FlexResult = CInt(Err_ID)
                        flex_RawID = Err_ID
                        flex_RawType = Err_Text
                        flex_CommandType = Asmcta
                        flex_Pinpad_mNote = PrinterData
                        flex_Pinpad_cNote = LCD_Text
                    Else
                        ' The simple call takes only a flag: "R" when chkEMV_Zikuy is checked, "C"
                        ' otherwise.
                        FlexType = IIf(chkEMV_Zikuy.Checked = True, "R", "C")
                        TermType = "EMV"

                        FlexResult = gWS.OBMENO_mFlex_DoSimpleTransaction(terminalNum, TerminalPassword, FlexPP_TerminalID, FlexPP_VUID,
                                                                                                                                amount,
                                                                                                                                coin,
                                                                                                                                TermType,
                                                                                                                                FlexType,
                                                                                                                                Err_ID,
                                                                                                                                Err_Text,
                                                                                                                                Description,
                                                                                                                                PrinterData,
                                                                                                                                LCD_Text,
                                                                                                                                Asmcta, sRet)




                        If FlexResult = 0 Then
                            If Not IsNothing(Err_ID) Then
                                If Err_ID = "0" Then
                                    PrinterData = PrinterData.Replace(vbLf, vbCrLf)
                                    LCD_Text = LCD_Text.Replace(vbLf, vbCrLf)
                                Else
                                    pSTR = ""
                                End If
                            Else
                                zMsg("תקלה בתקשורת עם המסופון" & vbCrLf & "נסה לבצע צימוד מחדש" & vbCrLf & sRet & vbCrLf & Err_Text, "OK", "", Color.Red, Color.Yellow)
                                pSTR = ""
                                FlexResult = -1
                            End If
                            gWS.Timeout = iVal
                            ' Unlike the full path, Err_ID is converted with CDbl here, so a
                            ' non-numeric or empty Err_ID throws rather than being skipped.
                            If CDbl(Err_ID) <> 0 Then FlexResult = CInt(Err_ID)
                            flex_RawID = Err_ID
                            flex_RawType = Err_Text
                            flex_CommandType = Asmcta
                            flex_Pinpad_mNote = PrinterData
                            flex_Pinpad_cNote = LCD_Text

                        Else
                            ' A failed simple call reports the numeric result and the service's
                            ' sRet text as the raw error.
                            flex_RawID = FlexResult.ToString
                            flex_RawType = sRet
                        End If
                    End If
                Else
                    ' VUID creation failed: neither transaction call is made, and the failure code
                    ' and sRet text become the displayed error.
                    flex_RawID = FlexResult.ToString
                    flex_RawType = sRet
                End If 'vuid
                gWS.Timeout = iVal
            End If
        Else
            ' The card-not-present call uses the virtual terminal number when one is set,
            ' overriding the real number chosen above.
            If Me.VIRTUAL_TerminalNum <> "" Then terminalNum = Me.VIRTUAL_TerminalNum
            FlexResult = -999

            ' This call fills flex_RawID, flex_RawType, flex_OTxml, both notes and the message
            ' text through its trailing arguments.
            FlexResult = gWS.OBMENO_AshEMV_CNP_Transaction(terminalNum, TerminalPassword, SavedPrevTransID,
                                                        PriorityJNum, Me.txtEMV_PAN.Text, ValidData, CDbl(Me.txtEMV_TransSum.Text), Me.txtEMV_CVV2.Text,
                                                        Me.txtEMV_ID.Text, Me.txtEMV_ApprovalCode.Text, TermNum, CDbl(CashBackSum), TransType, CInt(CurrencyType), CInt(FlexID), FlexIDtype, CInt(Me.txtEMV_Tashlumim.Text),
                                                        CDbl(Me.txtEMV_Tashlum1.Text), CDbl(Me.txtEMV_TashlumX.Text), PP_TransSumType, PP_UserName, flex_CommandType, PP_payId, CreditGuarantor, PP_CCcomp, PP_TerminalNum,
                                                        flex_SourceID, flex_RawID, flex_RawType, flex_OTxml, flex_Pinpad_mNote, flex_Pinpad_cNote, flex_MessageText)

            flex_Pinpad_mNote = flex_Pinpad_mNote.Replace(vbLf, vbCrLf)
            flex_Pinpad_cNote = flex_Pinpad_cNote.Replace(vbLf, vbCrLf)
        End If
        ' Parentheses are removed from the raw error text before it is shown.
        flex_RawType = flex_RawType.Replace(")", "").Trim
        flex_RawType = flex_RawType.Replace("(", "").Trim

        ' Result 3 asks for phone approval. If the XML's telAuthAbility is 1, the user gets a
        ' number to call and the method exits with all fields kept, so the sale can be resubmitted
        ' with an approval code. A missing or non-numeric value counts as 0.
        If FlexResult = 3 Then
            iVal = 0
            Try
                iVal = CInt(AshEMV_XML_GetNodeValue("telAuthAbility", flex_OTxml))
            Catch ex As Exception
                iVal = 0
            End Try
            If iVal = 1 Then
                Me.Enabled = True
                Me.PanelEMV_TransMsg.SendToBack()
                Me.PanelEMV_TransMsg.Visible = False
                Me.lblEMV_TransMsg.Text = ""
                flex_ApprovalNumber = AshEMV_XML_GetNodeValue("telNoCom", flex_OTxml)
                ' Example: telNoCom "009XXXXXXX" gives prefix "009", which becomes "09" after the
                ' "00" replacement, and the rest "XXXXXXX", so "09-XXXXXXX" is shown. A rest
                ' starting with "-" collapses into one dash.
                ShovarKartis = Mid(flex_ApprovalNumber, 1, 3)
                HostTransactionDate = Mid(flex_ApprovalNumber, 4)
                ShovarKartis = ShovarKartis.Replace("00", "0")
                flex_ApprovalNumber = ShovarKartis & "-" & HostTransactionDate
                flex_ApprovalNumber = flex_ApprovalNumber.Replace("--", "-")
                zMsg("חברת האשראי דורשת להתקשר לקבלת אישור טלפוני" & vbCrLf & "נא להתקשר למספר " & flex_ApprovalNumber & vbCrLf & "ולהזין את קוד האישור בשדה 'קוד אישור'" & vbCrLf & "לאחר מכן יש ללחוץ על ביצוע העיסקה שוב", "OK")
                txtEMV_ApprovalCode.Enabled = True
                txtEMV_ApprovalCode.Focus()
                Exit Sub
            End If
            ' Without phone-approval ability, result 3 becomes a declined result 4 with a fixed
            ' message.
            flex_ApprovalNumber = ""
            FlexResult = 4
            flex_MessageText = "חברת האשראי סירבה לכבד את הכרטיס" & vbCrLf & "וכן סירבה לאפשרות להתקשר לקבל אישור ידני" & vbCrLf & "עסקה זו נחשבת כמסורבת"
        End If

        SavedPrevTransID = lblSavedPrevTransID.Text
        ' ShovarKartis is now the private reference padded by StringFormat to width 40; it is
        ' appended to the slip notes below.
        ShovarKartis = StringFormat(flex_CommandType, 40, "R")
        Priority_Token = ""
        If Me.lblSystemType.Text = "P" Then
            If Me.lblPriorityJ.Text = "2" Or Me.lblPriorityJ.Text = "5" Then
                ' For system type "P" with job "2" or "5", results 0, 777, 41 and 42 start a token
                ' request for the PAN. Mode "1" is retried as mode "7" when the result is ±923.
                If FlexResult = 0 Or FlexResult = 777 Or FlexResult = 41 Or FlexResult = 42 Then
                    FlexResult = gWS.OBMENO_TokenHandler(terminalNum, TerminalPassword, CInt("1"), Priority_Token, Me.txtEMV_PAN.Text, "")
                    If Abs(FlexResult) = 923 Then
                        FlexResult = gWS.OBMENO_TokenHandler(terminalNum, TerminalPassword, CInt("7"), Priority_Token, Me.txtEMV_PAN.Text, "")
                    End If
                    ' FlexResult is set to 0 whatever the token calls returned, so from here on
                    ' results 41 and 42 on this path go through the success branch.
                    FlexResult = 0
                    If Priority_Token <> "" Then Priority_Token = Priority_Token.ToLower
                End If
            End If
        End If

        If FlexResult = 0 Or FlexResult = 777 Then
            If Me.RadioEMV_PinPad.Checked Then
                If Me.chkPinPadAttached.Checked Then
                    ' The reference line and the saved transaction id are appended to both notes
                    ' only for the local PinPad path, before FixNotes and the upload.
                    flex_Pinpad_mNote &= vbCrLf & ShovarKartis & ApprovalNumber & HostTransactionDate & CommandType & MessageText & vbCrLf & StringFormat(SavedPrevTransID, NoteLineWidth, "R") & vbCrLf & vbCrLf
                    flex_Pinpad_cNote &= vbCrLf & ShovarKartis & ApprovalNumber & HostTransactionDate & CommandType & MessageText & vbCrLf & StringFormat(SavedPrevTransID, NoteLineWidth, "R") & vbCrLf & vbCrLf
                End If
            End If
            If Me.chkPinPadAttached.Checked Then FixNotes(flex_Pinpad_mNote, flex_Pinpad_cNote)

            If Me.RadioEMV_PinPad.Checked Then
                If Me.chkPinPadAttached.Checked Then
                    If Me.VIRTUAL_TerminalNum = "" Then
                        ' The local PinPad result is recorded on the server here. Upload failure
                        ' turns the sale into result -998 with a fixed error text; the
                        ' non-attached PinPad path counts as already recorded.
                        ChkFlexResult = UploadTransaction2OBMENO(terminalNum, TerminalPassword, flex_OTxml, flex_Pinpad_mNote, flex_Pinpad_cNote)
                    Else
                        ChkFlexResult = UploadTransaction2OBMENO(Me.VIRTUAL_TerminalNum, TerminalPassword, flex_OTxml, flex_Pinpad_mNote, flex_Pinpad_cNote)
                    End If
                Else
                    ChkFlexResult = True
                End If
                If ChkFlexResult Then
                    FlexResult = 0
                Else
                    FlexResult = -998
                    flex_RawID = "-998"
                    flex_RawType = "שגיאה פנימית בתהליך רישום הפעולה בשרת"
                End If
            End If
        End If

        Me.AccountIT_TransID = SavedPrevTransID
        Me.AccountIT_PAN = ""
        Me.AccountIT_TransSum = Me.txtEMV_TransSum.Text

        Call EMV_ResetFields()
        Call ChkEMV_PinPad(True)
        Me.Enabled = True

        Me.PanelEMV_TransMsg.SendToBack()
        Me.PanelEMV_TransMsg.Visible = False
        Me.lblEMV_TransMsg.Text = ""
        If FlexResult = 0 Or FlexResult = 777 Then
            Dim mFN As String
            ' Both notes are written to fixed file names in Work_Folder, overwriting earlier files
            ' (append is False), using the system default encoding.
            Using outfile As New StreamWriter(Work_Folder & "\" & "mNote.txt", False, System.Text.Encoding.Default)
                outfile.WriteLine(flex_Pinpad_mNote)
                outfile.Close()
            End Using
            Using outfile As New StreamWriter(Work_Folder & "\" & "cNote.txt", False, System.Text.Encoding.Default)
                outfile.WriteLine(flex_Pinpad_cNote)
                outfile.Close()
            End Using
            ' For system types other than "P", the notes are shown in the result boxes.
            ' LoadLastSlip may change those boxes, so the notes are read back from them before
            ' later use.
            If Me.lblSystemType.Text <> "P" Then
                Me.txtMNote.Text = flex_Pinpad_mNote
                Me.txtCNote.Text = flex_Pinpad_cNote
                LoadLastSlip(SavedPrevTransID)
                flex_Pinpad_mNote = Me.txtMNote.Text
                flex_Pinpad_cNote = Me.txtCNote.Text
                Me.TabControl1.SelectTab("TransResults")
            End If

            ' The last-transaction file name is built from LastTranFN with TerminalNumMASK
            ' replaced by the terminal number; it holds only the transaction id.
            mFN = Work_Folder + LastTranFN
            mFN = mFN.Replace(TerminalNumMASK, terminalNum)
            Using outfile As New StreamWriter(mFN, False, System.Text.Encoding.Default)
                outfile.WriteLine(SavedPrevTransID)
                outfile.Close()
            End Using

            zMsg("הפעולה בוצעה בהצלחה", "OK", "", Color.Yellow, Color.Red)

            ' System type "A" writes its answer file and ends the application; system type "P"
            ' does the same after optional slip printing.
            If Me.lblSystemType.Text = "A" Then
                DoAutoPOS_AnswerFile(flex_OTxml, flex_Pinpad_mNote, flex_Pinpad_cNote)
                EndAppNow()
                Exit Sub
            End If
            If Me.lblSystemType.Text = "P" Then
                DoPriority_AnswerFile(True, flex_OTxml, flex_Pinpad_mNote, flex_Pinpad_cNote)
                ' Jobs "M", "2" and "5" write the answer file but never print slips.
                If Me.lblPriorityJ.Text = "M" Or Me.lblPriorityJ.Text = "2" Or Me.lblPriorityJ.Text = "5" Then
                Else
                    If PriorityAutoPrintSlips Then
                        If PriorityPrintSlipsMode = 2 Then
                            Dim JpgFN As String = AppPath + "\JointNote.JPG"
                            If BothNotes2JPG(flex_Pinpad_mNote, flex_Pinpad_cNote, JpgFN) Then
                                Me.PictureBox3.Image = Nothing
                                ' The JPG is decoded from a stream and copied into a new Bitmap,
                                ' so the stream can be closed and the file deleted while the
                                ' picture box keeps a usable image.
                                Dim fs As New System.IO.FileStream(JpgFN, FileMode.Open)
                                Dim _img As Image = Image.FromStream(fs)
                                Dim bmp As Bitmap = New Bitmap(_img)
                                _img.Dispose()
                                fs.Close()
                                Me.PictureBox3.Image = bmp
                                System.IO.File.Delete(JpgFN)

                                Me.PD.PrinterSettings.PrinterName = GarbeRio_SlipPrinterName
                                Me.PD.Print()
                            End If
                        Else
                            ' In any print mode other than 2, each note is sent to the slip
                            ' printer as plain text in Courier New.
                            DumpText2Printer(flex_Pinpad_mNote, GarbeRio_SlipPrinterName, "Courier New", SlipFontSize, False, True)
                            DumpText2Printer(flex_Pinpad_cNote, GarbeRio_SlipPrinterName, "Courier New", SlipFontSize, False, True)
                        End If
                    End If
                End If
                EndAppNow()
                Exit Sub
            End If
        Else
            ' Failures show the raw id and text. The "A" and "P" system types still write an
            ' answer file, with empty notes, before ending.
            zMsg("הפעולה נכשלה" & vbCrLf & flex_RawID & vbCrLf & flex_RawType, "OK", "", Color.Red, Color.Yellow, False)
            If Me.lblSystemType.Text = "A" Then
                DoAutoPOS_AnswerFile(flex_OTxml, "", "")
                EndAppNow()
                Exit Sub
            End If
            If Me.lblSystemType.Text = "P" Then
                DoPriority_AnswerFile(True, flex_OTxml, "", "")
                EndAppNow()
                Exit Sub
            End If
        End If

        ' Interactive system types end here; the temporary tran.TXT is removed and focus returns
        ' to the sum box for the next sale.
        pSTR = EMV_TerminalFolder & "\tran.TXT"
        If System.IO.File.Exists(pSTR) Then System.IO.File.Delete(pSTR)
        Me.txtEMV_TransSum.Focus()
        iVal = 0
    End Sub

    ''' <summary>
    ''' Records a locally completed PinPad transaction on the server and returns whether that
    ''' worked. It returns False at once if any argument is empty. The server reply must convert to
    ''' a number equal to 0 to count as success. A non-zero reply or any exception returns False,
    ''' shows an error and deletes tran.txt.
    ''' </summary>
    Private Function UploadTransaction2OBMENO(ByVal tNum As String, ByVal tPassword As String, ByVal OTxml As String, ByVal mNote As String, ByVal cNote As String) As Boolean
        Dim myResult As String = ""
        Dim myError As String = ""
        Dim myStatus As Boolean = False
        Dim LocalID As String = ""


        If tNum = "" Or tPassword = "" Or OTxml = "" Or mNote = "" Or cNote = "" Then Return False

        ' The virtual check uses ZG_Module.TerminalNum, not tNum; when it matches, the passed
        ' terminal number is replaced by REAL_TerminalNum.
        If IsVirtualTerminal(ZG_Module.TerminalNum) Then
            ChkRealTerminal(ZG_Module.TerminalNum)
            tNum = REAL_TerminalNum
        End If

        ' Resets the shared EMV_TerminalFolder from tNum and clears any tran.TXT there before the
        ' upload.
        EMV_TerminalFolder = Work_Folder & "\" & tNum
        myError = EMV_TerminalFolder & "\tran.TXT"
        If System.IO.File.Exists(myError) Then System.IO.File.Delete(myError)

        Try
            myError = ""
            ' The server entry is keyed by the form's current lblTransID, not by the VUID or saved
            ' id used elsewhere.
            LocalID = lblTransID.Text

            ' With a virtual terminal set, the upload goes to it instead of tNum, matching the
            ' terminal choice made by the caller.
            If Me.VIRTUAL_TerminalNum = "" Then
                myResult = gWS.OBMENO_AshEMV_UpdateTran4LocalTransaction(tNum, tPassword, LocalID, mNote, cNote, OTxml)
            Else
                myResult = gWS.OBMENO_AshEMV_UpdateTran4LocalTransaction(VIRTUAL_TerminalNum, tPassword, LocalID, mNote, cNote, OTxml)
            End If
            ' A non-numeric reply makes CDbl throw; the Catch turns that into a failed upload with
            ' the exception message.
            If CDbl(myResult) = 0 Then
                myStatus = True
            Else
                myStatus = False
            End If
        Catch ex As Exception
            myError = ex.Message
            ' The raw exception text is shown only in DebuggerMode; users otherwise see it only
            ' inside the general failure message below.
            If DebuggerMode = True Then zMsg(myError, "OK", "", Color.Red, Color.Yellow)
            myStatus = False
        End Try
        If myStatus = False Then
            myError = "העלאת נתוני העסקה לשרת נכשלה" & vbCrLf & myError & vbCrLf & vbCrLf & "העסקה בוטלה"
            zMsg(myError, "OK", "", Color.Red, Color.Yellow)
            ' The lowercase "tran.txt" name still matches "tran.TXT" on Windows' case-insensitive
            ' file system.
            System.IO.File.Delete(EMV_TerminalFolder & "\tran.txt")
        End If
        Return myStatus
    End Function

#End Region


End Class
