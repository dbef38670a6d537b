' Loads and saves the form's settings in one section of the INI file at PrivateINI, fills the
' printer choices, prints or mails the payment slips, and sends registration details. LoadINI
' pushes stored values into the settings controls and related globals. When either printer name is
' still empty afterwards, it falls back to the system default printer through LoadPrinters.
' SaveINI writes the controls back, and both it and LoadINI end by resetting the transaction and
' EMV fields and re-initialising the pin pad for TerminalNum. Slips print either as one combined
' image through the PD print document or as separate text jobs through PrintSlips, and both
' mailing paths go through gWS.OBMENO_SendNotes. Option Compare Text makes every = and <> string
' comparison in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Threading.Thread
Imports System.Math
Imports System.Data.OleDb
Imports EMVTrans
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends the application after a warning when PriorityOnly is set but PriorityFLG is not. Any
    ''' other combination returns without effect.
    ''' </summary>
    Private Sub CheckLimits()
        If PriorityOnly And Not PriorityFLG Then
            ZG_Module.zMsg("שים לב" & vbCrLf & "ההפעלה אפשרית דרך פריוריטי בלבד", "OK", , Color.Red, Color.Yellow)
            EndAppNow()
        End If
    End Sub

    ''' <summary>
    ''' Shows the auto-refresh state in green or orange-red to match chkServerDbRefresh. The text is
    ''' Hebrew when SysLanguage is "H" (case-insensitive here) and English otherwise.
    ''' </summary>
    Private Sub SetDB_AutoRefreshLabel()

        If chkServerDbRefresh.Checked Then
            lblDBAutoRefresh.ForeColor = Color.LimeGreen
            If SysLanguage = "H" Then
                lblDBAutoRefresh.Text = "ריענון נתונים אוטומטי"
            Else
                lblDBAutoRefresh.Text = "Auto data refresh"
            End If
        Else
            lblDBAutoRefresh.ForeColor = Color.OrangeRed
            If SysLanguage = "H" Then
                lblDBAutoRefresh.Text = "ללא ריענון אוטומטי"
            Else
                lblDBAutoRefresh.Text = "Manual data refresh"
            End If
        End If
        ' Forces an immediate repaint, so the label updates even while a long load is still
        ' running.
        lblDBAutoRefresh.Refresh()

    End Sub

    ''' <summary>
    ''' Reads the stored settings into the controls and related globals. A missing file only shows a
    ''' message and leaves the sub, which also skips the printer fallback at the end. Any exception
    ''' stops loading at that key and shows the error, and later controls keep their current values.
    ''' </summary>
    Private Sub LoadINI()
        Dim INI_FullFileName As String = PrivateINI
        Dim ret_val As String = ""
        Dim MyIniFile As New IniFile

        Try
            If Not File.Exists(INI_FullFileName) Then
                ZG_Module.zMsg("לא נמצא קובץ הגדרות" & vbCrLf & "נא להיכנס ללשונית הגדרות לסמן את ההגדרות הרצויות" & vbCrLf & "בסוף ההגדרה נא להקפיד על שמירת ההגדרות")
                Exit Sub
            End If
            MyIniFile.Load(INI_FullFileName)
            ret_val = MyIniFile.GetKeyValue("GarbeRio", "MerchantName")

            txtMerchantName.Text = MyIniFile.GetKeyValue("GarbeRio", "MerchantName")
            txtMyMail.Text = MyIniFile.GetKeyValue("GarbeRio", "MyMail")
            txtMyPhone.Text = MyIniFile.GetKeyValue("GarbeRio", "MyPhone")
            ' These unguarded keys rely on implicit String-to-Boolean conversion, so the stored
            ' text must be something like "True" or "False", which is what SaveINI writes. A value
            ' that cannot convert throws into the Catch, and the remaining keys are then not
            ' loaded.
            chkCVV2.Checked = MyIniFile.GetKeyValue("GarbeRio", "CVV2")
            chkID.Checked = MyIniFile.GetKeyValue("GarbeRio", "ID")
            chkBothSlipsOnSamePage.Checked = MyIniFile.GetKeyValue("GarbeRio", "BothSlipsOnSamePage")
            chkTashlumim.Checked = MyIniFile.GetKeyValue("GarbeRio", "Tashlumim")
            chkPrivRef.Checked = MyIniFile.GetKeyValue("GarbeRio", "PrivRef")
            chkCurrency.Checked = MyIniFile.GetKeyValue("GarbeRio", "Currency")
            chkISO.Checked = MyIniFile.GetKeyValue("GarbeRio", "ISOCurrency")
            chkZikuy.Checked = MyIniFile.GetKeyValue("GarbeRio", "Zikuy")
            chkVirtualCanSee.Checked = MyIniFile.GetKeyValue("GarbeRio", "VirtualCanSee")
            chkServerDbRefresh.Checked = MyIniFile.GetKeyValue("GarbeRio", "ServerDbRefresh")
            chkClearQueryFields.Checked = MyIniFile.GetKeyValue("GarbeRio", "QueryClearFields")
            chkPinPadAttached.Checked = MyIniFile.GetKeyValue("GarbeRio", "EMV_PinPadAttached")

            ' A missing key defaults to checked here. Because the comparison ignores case, any
            ' stored text other than "true" unchecks the box.
            ret_val = MyIniFile.GetKeyValue("GarbeRio", "SelfPaySendVoucherCopies")
            If ret_val = "" Then ret_val = "True"
            chkSelfPaySendVoucherCopies.Checked = IIf(ret_val.ToUpper = "true".ToUpper, True, False)

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "UsernamePassword")
            ' Unlike the voucher copies option, a missing key here defaults to unchecked.
            If ret_val = "" Then ret_val = "False"
            chkUsernamePassword.Checked = IIf(ret_val.ToUpper = "true".ToUpper, True, False)

            ' The file stores seconds and the global holds milliseconds: "30" gives
            ' FLEX_Checks_TimeOut 30000, while the text box keeps "30" for SaveINI to write back.
            ' A missing key leaves both unchanged.
            ret_val = MyIniFile.GetKeyValue("GarbeRio", "FlexChecksTimeOut")
            If ret_val <> "" Then
                FLEX_Checks_TimeOut = CInt(ret_val) * 1000
                txt_FlexTimeOut.Text = ret_val
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "EMV_FlexPinPad")
            chkFlexPinPad.Checked = IIf(ret_val.ToUpper = "true".ToUpper, True, False)
            ' The flex transmit button is usable only while the flex pin pad option is on.
            If chkFlexPinPad.Checked Then
                btn_FlexTransmit.Enabled = True
            Else
                btn_FlexTransmit.Enabled = False
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "EMV_FlexSimple")
            chkFlexSimple.Checked = IIf(ret_val.ToUpper = "true".ToUpper, True, False)

            chkAllTranTypes.Checked = MyIniFile.GetKeyValue("GarbeRio", "EMV_AllTranTypes")
            ' The transaction type combo can be changed only when all transaction types are
            ' allowed.
            cmbTranType.Enabled = chkAllTranTypes.Checked
            ret_val = MyIniFile.GetKeyValue("GarbeRio", "Kiosk")
            ' Guarded keys like this one keep the control's current state when absent. Kiosk_Flg
            ' copies the resulting checkbox state either way.
            If ret_val <> "" Then chkKiosk.Checked = CBool(ret_val)
            Kiosk_Flg = chkKiosk.Checked

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "UsePrinters")
            If ret_val <> "" Then chkUsePrinters.Checked = CBool(ret_val)

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "POSnum")
            If ret_val = "" Then
                txtPOSnum.Text = CStr(100)
            Else
                txtPOSnum.Text = ret_val
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "FlexTerminalReminder")
            If ret_val <> "" Then
                ' The global holds the inverse of the checkbox: a stored "True" checks the box and
                ' sets FLEX_Terminal_Reminder to False. A missing key leaves both as they were.
                chk_FLEX_Reminder.Checked = CBool(ret_val)
                FLEX_Terminal_Reminder = Not chk_FLEX_Reminder.Checked
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "FlexCheckServer")
            If ret_val <> "" Then
                chk_FLEX_Server.Checked = CBool(ret_val)
                ' Uses the same inversion as the reminder: checked means FLEX_ChkServer is False.
                FLEX_ChkServer = Not chk_FLEX_Server.Checked
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "DefaultCNP")
            If ret_val <> "" Then
                chkDefaultCNP.Checked = CBool(ret_val)
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "NoWhatsNew")
            If ret_val <> "" Then
                chkNoWhatsNew.Checked = CBool(ret_val)
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "DefaultAccntDocType")
            If ret_val <> "" Then
                ' Val reads the leading number, so "2" gives index 2. The index is applied below
                ' even when the key is missing, using whatever ezCountDefaultDocTypeIndex already
                ' held.
                ezCountDefaultDocTypeIndex = Val(ret_val)
            End If
            cmbSetupAccntDocType.SelectedIndex = ezCountDefaultDocTypeIndex


            KtxtVAT.Text = MyIniFile.GetKeyValue("GarbeRio", "VAT")

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "VatCalc")
            If ret_val <> "" Then
                ' Matches the stored combo text. A name not in the list gives -1, and the
                ' empty-text check below then falls back to the third item.
                cmbCalcHOK.SelectedIndex = cmbCalcHOK.Items.IndexOf(ret_val)
            End If

            ret_val = MyIniFile.GetKeyValue("GarbeRio", "DefaultFileFolder")
            ' A missing folder defaults to Work_Folder.
            If ret_val = "" Then
                ret_val = Work_Folder
            End If
            txt_DefaultFileFolder.Text = ret_val

            ' An empty VAT value and an empty calculation choice get fixed defaults, so neither
            ' field is left blank after loading.
            If KtxtVAT.Text = "" Then KtxtVAT.Text = "18.00"

            If cmbCalcHOK.Text = "" Then cmbCalcHOK.SelectedIndex = 2
            ' Runs after chkServerDbRefresh has been loaded, so the label reflects the stored
            ' value.
            SetDB_AutoRefreshLabel()
            lblDBAutoRefresh.Refresh()

            ' Both combos are emptied here. The full, non-default mode of LoadPrinters refills
            ' them.
            cmbReportPrinters.Items.Clear()
            cmbSlipPrinters.Items.Clear()

            ' Stored printer names are read only when chkUsePrinters is checked; otherwise both
            ' text boxes keep their prior text. Each name found is appended to txtPrintersList
            ' with an R- or S- prefix, so repeated loads add further entries.
            If chkUsePrinters.Checked Then
                ret_val = MyIniFile.GetKeyValue("GarbeRio", "ReportPrinter")
                If ret_val <> "" Then
                    txtSelectedReportPrinter.Text = ret_val
                    txtPrintersList.Text &= "R-" & ret_val & vbCrLf
                End If

                ret_val = MyIniFile.GetKeyValue("GarbeRio", "SlipPrinter")
                If ret_val <> "" Then
                    txtSelectedSlipPrinter.Text = ret_val
                    ' The slip printer also becomes PriorityDefaultPrinter.
                    PriorityDefaultPrinter = ret_val
                    txtPrintersList.Text &= "S-" & ret_val & vbCrLf
                End If
            End If

            ' The pin pad buttons are enabled only when a pin pad is marked as attached.
            If chkPinPadAttached.Checked Then
                btn_DeletePinPadINI.Enabled = True
                btn_LocateIdentifyPinPad.Enabled = True
            Else
                btn_DeletePinPadINI.Enabled = False
                btn_LocateIdentifyPinPad.Enabled = False
            End If

            ' Check for first usage of software...
            Dim Licfile As String = Application.StartupPath & "\Lic.txt"
            Dim NewLicfile = Application.StartupPath & "\NewLic.TXT"

            ' When Lic.txt exists but NewLic.TXT does not, registration is sent silently and
            ' NewLic.TXT is then written with the current time, so this happens only once. The
            ' marker is written whatever the outcome of the send, since SendRegistrationData
            ' handles its own errors and early exits. That call also runs SaveINI, writing the
            ' values loaded so far back to the file.
            If File.Exists(Licfile) Then ' see if first usage flag got erased
                If Not File.Exists(NewLicfile) Then
                    SendRegistrationData(False)
                    Using Fsw As New StreamWriter(NewLicfile, False, Encoding.Default)
                        Fsw.WriteLine(Now())
                        Fsw.Close()
                    End Using
                End If
            End If

            ' This is the same reset sequence that ends SaveINI, so the transaction, EMV and Hok
            ' fields start fresh under the loaded settings and the pin pad is re-initialised for
            ' TerminalNum.
            StartNewTransaction()
            EMV_ResetFields()
            ResetHokFields()
            ResetHokInitFields()
            chkPinPad_Init(TerminalNum)

            ret_val = ""
        Catch ex As Exception
            zMsg("טעינת ההגדרות נכשלה" & vbCrLf & ex.Message, "OK", , Color.Red, Color.Yellow)
        End Try

        ' This runs even after the Catch. In default-only mode LoadPrinters exits before copying
        ' the text boxes, so the default name is read back from GarbeRio_ReportPrinterName and used
        ' for both printers.
        If txtSelectedReportPrinter.Text = "" Or txtSelectedSlipPrinter.Text = "" Then
            LoadPrinters(True)

            ' Both text boxes take the default name, even if one of them was already configured.
            txtSelectedReportPrinter.Text = GarbeRio_ReportPrinterName
            txtSelectedSlipPrinter.Text = GarbeRio_ReportPrinterName
            PriorityDefaultPrinter = GarbeRio_ReportPrinterName
            ZG_Module.zMsg("שים לב" & vbCrLf & "לא נמצאו הגדרות מדפסות" & vbCrLf & "נבחרה מדפסת ברירת מחדל", "OK", , Color.Red, Color.Yellow)
        End If

        ret_val = ""
    End Sub

    ''' <summary>
    ''' In default-only mode, it sets the report, slip and PriorityDefaultPrinter globals to the
    ''' system default printer and returns at once. Otherwise it lists the installed printers in
    ''' both combos and selects the saved name or the default; a saved name no longer installed
    ''' gives IndexOf -1 and no selection. After the Try, even after an exception, the globals are
    ''' copied from the selection text boxes, and PriorityDefaultPrinter follows the slip printer.
    ''' </summary>
    Private Sub LoadPrinters(LoadDefaultPrinterOnly As Boolean)

        Dim PrinterName As String
        Dim PrintersCount As Integer
        Dim i As Integer

        Try
            ' A new PrintDocument starts with the system default printer in its settings, which is
            ' how DefPrinter is found.
            Dim pd As New PrintDocument
            Dim DefPrinter As String = pd.PrinterSettings.PrinterName

            If LoadDefaultPrinterOnly Then
                GarbeRio_ReportPrinterName = DefPrinter
                GarbeRio_SlipPrinterName = DefPrinter
                PriorityDefaultPrinter = DefPrinter
                Exit Sub
            Else
                cmbSlipPrinters.Items.Clear()
                cmbReportPrinters.Items.Clear()

                ' The upper bound is Count minus one, so the loop does not run when no printers
                ' are installed.
                PrintersCount = PrinterSettings.InstalledPrinters.Count - 1
                For i = 0 To PrintersCount
                    PrinterName = PrinterSettings.InstalledPrinters.Item(i)
                    cmbReportPrinters.Items.Add(PrinterName)
                    cmbSlipPrinters.Items.Add(PrinterName)
                Next

                If txtSelectedReportPrinter.Text = "" Then
                    cmbReportPrinters.SelectedIndex = cmbReportPrinters.Items.IndexOf(DefPrinter)
                Else
                    cmbReportPrinters.SelectedIndex = cmbReportPrinters.Items.IndexOf(txtSelectedReportPrinter.Text)
                End If

                If txtSelectedSlipPrinter.Text = "" Then
                    cmbSlipPrinters.SelectedIndex = cmbSlipPrinters.Items.IndexOf(DefPrinter)
                Else
                    cmbSlipPrinters.SelectedIndex = cmbSlipPrinters.Items.IndexOf(txtSelectedSlipPrinter.Text)
                End If

            End If
        Catch ex As Exception
            zMsg("תקלה בטעינת נתוני מדפסת" & vbCrLf & ex.Message, "OK", , Color.Red, Color.Yellow)
        End Try

        GarbeRio_ReportPrinterName = txtSelectedReportPrinter.Text
        GarbeRio_SlipPrinterName = txtSelectedSlipPrinter.Text
        PriorityDefaultPrinter = GarbeRio_SlipPrinterName

    End Sub

    ''' <summary>
    ''' Writes the settings to a fresh IniFile and saves it over PrivateINI, so the file holds only
    ''' the keys listed here. Checkboxes are written as "True" or "False" through ToString, the form
    ''' LoadINI reads back. On failure the error is shown and the reset sequence below is skipped.
    ''' </summary>
    Private Sub SaveINI()

        Dim INI_FullFileName As String = PrivateINI
        Dim ret_val As String = ""
        Dim MyIniFile As New IniFile

        Try

            MyIniFile.AddSection("GarbeRio").AddKey("MerchantName").Value = txtMerchantName.Text
            MyIniFile.AddSection("GarbeRio").AddKey("MyMail").Value = txtMyMail.Text
            MyIniFile.AddSection("GarbeRio").AddKey("MyPhone").Value = txtMyPhone.Text
            MyIniFile.AddSection("GarbeRio").AddKey("ReportPrinter").Value = txtSelectedReportPrinter.Text
            MyIniFile.AddSection("GarbeRio").AddKey("SlipPrinter").Value = txtSelectedSlipPrinter.Text
            MyIniFile.AddSection("GarbeRio").AddKey("UsePrinters").Value = chkUsePrinters.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("CVV2").Value = chkCVV2.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("ID").Value = chkID.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("Tashlumim").Value = chkTashlumim.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("PrivRef").Value = chkPrivRef.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("Zikuy").Value = chkZikuy.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("Currency").Value = chkCurrency.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("ISOCurrency").Value = chkISO.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("BothSlipsOnSamePage").Value = chkBothSlipsOnSamePage.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("VirtualCanSee").Value = chkVirtualCanSee.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("ServerDbRefresh").Value = chkServerDbRefresh.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("QueryClearFields").Value = chkClearQueryFields.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("Kiosk").Value = chkKiosk.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("POSnum").Value = txtPOSnum.Text

            MyIniFile.AddSection("GarbeRio").AddKey("VAT").Value = KtxtVAT.Text
            MyIniFile.AddSection("GarbeRio").AddKey("VatCalc").Value = cmbCalcHOK.Text
            ' SelectedIndex is stored as a number, which LoadINI parses with Val. The value -1 is
            ' stored when nothing is selected.
            MyIniFile.AddSection("GarbeRio").AddKey("DefaultAccntDocType").Value = cmbSetupAccntDocType.SelectedIndex

            MyIniFile.AddSection("GarbeRio").AddKey("EMV_AllTranTypes").Value = chkAllTranTypes.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("EMV_PinPadAttached").Value = chkPinPadAttached.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("EMV_FlexPinPad").Value = chkFlexPinPad.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("EMV_FlexSimple").Value = chkFlexSimple.Checked.ToString

            MyIniFile.AddSection("GarbeRio").AddKey("SelfPaySendVoucherCopies").Value = chkSelfPaySendVoucherCopies.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("UsernamePassword").Value = chkUsernamePassword.Checked.ToString

            MyIniFile.AddSection("GarbeRio").AddKey("DefaultCNP").Value = chkDefaultCNP.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("NoWhatsNew").Value = chkNoWhatsNew.Checked.ToString
            MyIniFile.AddSection("GarbeRio").AddKey("DefaultFileFolder").Value = txt_DefaultFileFolder.Text
            MyIniFile.AddSection("GarbeRio").AddKey("FlexTerminalReminder").Value = chk_FLEX_Reminder.Checked.ToString
            ' The timeout is written in seconds, as typed; LoadINI converts it to milliseconds.
            MyIniFile.AddSection("GarbeRio").AddKey("FlexChecksTimeOut").Value = txt_FlexTimeOut.Text
            MyIniFile.AddSection("GarbeRio").AddKey("FlexCheckServer").Value = chk_FLEX_Server.Checked.ToString

            MyIniFile.Save(INI_FullFileName)

            ' Mirrors the end of LoadINI, so the new settings take effect for the next
            ' transaction.
            StartNewTransaction()
            EMV_ResetFields()
            ResetHokFields()
            ResetHokInitFields()
            chkPinPad_Init(TerminalNum)
        Catch ex As Exception
            zMsg("שמירת ההגדרות נכשלה" & vbCrLf & ex.Message, "OK", , Color.Red, Color.Yellow)
        End Try

        ret_val = ""

    End Sub

    Private Sub link2TELNERA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link2TELNERA.LinkClicked
        ' Process.Start hands the label's text to the shell, which opens it with its associated
        ' program.
        Process.Start(link2TELNERA.Text)
    End Sub

    ''' <summary>
    ''' Prints only the slips whose print boxes are checked; if neither is checked, it beeps and
    ''' stops. With chkBothSlipsOnSamePage, both slips are rendered into one JPG and printed as a
    ''' single image page. Otherwise PrintSlips prints them as text.
    ''' </summary>
    Private Sub btnPrintSlips_Click(sender As Object, e As EventArgs) Handles btnPrintSlips.Click
        Dim MNote As String = ""
        Dim CNote As String = ""
        Dim FjpgF As String = AppPath & "\JoinNote.JPG"


        FixNotes(txtMNote.Text, txtCNote.Text)

        If chkPrintMnote.Checked Then MNote = txtMNote.Text
        If chkPrintCnote.Checked Then CNote = txtCNote.Text

        If MNote = "" And CNote = "" Then
            Beep()
            Exit Sub
        End If

        Try
            If chkBothSlipsOnSamePage.Checked Then
                If BothNotes2JPG(MNote, CNote, FjpgF) Then
                    PictureBox3.Image = Nothing

                    ' The image is copied into a new Bitmap inside the Using block, so it no
                    ' longer depends on the stream. This lets the stream be closed and the
                    ' temporary JPG deleted before printing.
                    Dim fs As New FileStream(FjpgF, FileMode.Open)
                    Dim img As Image
                    Using srcImg As Image = Image.FromStream(fs)
                        img = New Bitmap(srcImg)
                    End Using

                    fs.Close()
                    Dim bmp As Bitmap = CType(img, Bitmap)

                    PictureBox3.Image = bmp
                    File.Delete(FjpgF)

                    ' PD.Print raises PD_PrintPage, which draws the PictureBox3 image on the slip
                    ' printer.
                    PD.PrinterSettings.PrinterName = GarbeRio_SlipPrinterName
                    PD.Print()
                End If
            Else
                PrintSlips()
            End If
        Catch ex As Exception
            zMsg(ex.Message, "OK", , Color.Red, Color.Yellow)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the slips shown on the results tab to txtClientEmail through the service's
    ''' OBMENO_SendNotes, the program's mail path (as the registration is sent).
    ''' </summary>
    Private Sub btnSendSlipsMail_Click(sender As Object, e As EventArgs) Handles btnSendSlipsMail.Click
        Dim iRet As Integer = 0

        ' The slips are sent if at least one of them has text. The address is trimmed both before
        ' checking and before sending.
        If txtMNote.Text = "" And txtCNote.Text = "" Then
            Beep()
            zMsg("אין שוברים לשליחה")
            Exit Sub
        End If
        If Not ChkEmailAddress(txtClientEmail.Text.Trim) Then
            zMsg("דואר אלקטרוני לא תקין")
            txtClientEmail.Focus()
            Exit Sub
        End If

        Try
            ' The form stays disabled during the blocking service call, and a return value of 0
            ' means success. It is also re-enabled after the Try, so an exception does not leave
            ' it disabled.
            Me.Enabled = False
            iRet = gWS.OBMENO_SendNotes(TerminalNum, TerminalPassword, SlipsTransID, txtMNote.Text, txtCNote.Text, txtClientEmail.Text.Trim)
            Me.Enabled = True
            If iRet = 0 Then
                zMsg("השוברים נשלחו בהצלחה")
            Else
                zMsg("שליחת השוברים נכשלה", "OK",, Color.Red, Color.Yellow)
            End If
        Catch ex As Exception
            zMsg("שליחת השוברים נכשלה" & vbCrLf & ex.Message, "OK",, Color.Red, Color.Yellow)
        End Try
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws the combined slip image at the top-left of the page. HasMorePages is not set, so only
    ''' one page prints.
    ''' </summary>
    Private Sub PD_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PD.PrintPage
        e.Graphics.DrawImage(PictureBox3.Image, 0, 0)
    End Sub

    ''' <summary>
    ''' Needs merchant slip text to proceed, even when only the customer slip is to be printed. If
    ''' mNote.txt and cNote.txt exist in Work_Folder and are not empty, they replace the text box
    ''' contents before printing, with CNote serving as the read buffer for both. Each checked slip
    ''' is sent separately to the slip printer in fixed-width Courier New at SlipFontSize.
    ''' </summary>
    Private Sub PrintSlips()
        Dim MNote As String = ""
        Dim CNote As String = ""

        If txtMNote.Text = "" Then Exit Sub

        CNote = ""
        If File.Exists(Work_Folder & "\mNote.txt") Then
            ' The True flag lets a byte order mark in the file override Encoding.Default.
            Using csr As New StreamReader(Work_Folder & "\mNote.txt", Encoding.Default, True)
                CNote = csr.ReadToEnd
                csr.Close()
            End Using
            If CNote <> "" Then txtMNote.Text = CNote
        End If

        CNote = ""
        If File.Exists(Work_Folder & "\cNote.txt") Then
            Using csr As New StreamReader(Work_Folder & "\cNote.txt", Encoding.Default, True)
                CNote = csr.ReadToEnd
                csr.Close()
            End Using
            If CNote <> "" Then txtCNote.Text = CNote
        End If

        Try
            If chkPrintMnote.Checked Then
                DumpText2Printer(txtMNote.Text, GarbeRio_SlipPrinterName, "Courier New", SlipFontSize)
            End If

            If chkPrintCnote.Checked Then
                DumpText2Printer(txtCNote.Text, GarbeRio_SlipPrinterName, "Courier New", SlipFontSize)
            End If

        Catch ex As Exception
            zMsg(ex.Message, "OK", , Color.Red, Color.Yellow)
        End Try

    End Sub

    Private Sub DemoTimer_Tick(sender As Object, e As EventArgs) Handles DemoTimer.Tick
        ' Toggling visibility on each tick makes the demo warning blink at the timer's interval.
        lblDemoWarning.Visible = Not lblDemoWarning.Visible
    End Sub

    ''' <summary>
    ''' Checks the merchant name, the email's presence, the email's format and the phone, in that
    ''' order. The first failure shows a message, focuses that field and returns False; the function
    ''' returns True only when all checks pass.
    ''' </summary>
    Private Function ChkClientInfo() As Boolean

        Dim ret_val As Boolean = True

        If txtMerchantName.Text = "" Then
            Beep()
            zMsg("שם בית העסק הוא נתון חובה")
            txtMerchantName.Focus()
            Return False
        End If

        If txtMyMail.Text = "" Then
            Beep()
            zMsg("דואר אלקטרוני הוא נתון חובה")
            txtMyMail.Focus()
            Return False
        End If

        If Not ChkEmailAddress(txtMyMail.Text) Then
            zMsg("דואר אלקטרוני לא תקין")
            txtMyMail.Focus()
            Return False
        End If

        If txtMyPhone.Text = "" Then
            Beep()
            zMsg("מספר טלפון הוא נתון חובה")
            txtMyPhone.Focus()
            Return False
        End If

        Return ret_val

    End Function

    Private Sub btnSendRegistration_Click(sender As Object, e As EventArgs) Handles btnSendRegistration.Click
        SendRegistrationData(True)
    End Sub

    ''' <summary>
    ''' SaveINI runs first, so the settings are saved even when validation or the connection check
    ''' stops the send. ShowMsg False suppresses the success and failure messages, but an exception
    ''' still shows one.
    ''' </summary>
    Private Sub SendRegistrationData(ShowMsg As Boolean)
        Dim SubjectMsg As String = ""
        Dim BodyMsg As String = ""
        Dim ErrorMsg As String = ""

        SaveINI()
        Try
            If Not ChkClientInfo() Then Exit Sub

            If Not ZG_Module.CheckInternetConnection() Then
                ZG_Module.zMsg("נראה כי אין חיבור לרשת האינטרנט" & vbCrLf & "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" & vbCrLf & "יש לבדוק את החיבורים ולנסות שוב", "בסדר",, Color.Red, Color.Yellow)
                Exit Sub
            End If

            SubjectMsg = "רישום מערכת - בקשה לרישיון שימוש"
            BodyMsg = ""

            ' The body lists the old and new machine IDs, the merchant details and the window
            ' title, followed by a note that licences go by the new ID.
            BodyMsg &= "מזהה מחשב ישן" & vbCrLf & txtMachineUniqueID.Text & vbCrLf & vbCrLf
            BodyMsg &= "מזהה מחשב חדש" & vbCrLf & txtMachineID.Text & vbCrLf & vbCrLf
            BodyMsg &= "שם בית העסק" & vbCrLf & txtMerchantName.Text & vbCrLf & vbCrLf
            BodyMsg &= "דוא'ל" & vbCrLf & txtMyMail.Text & vbCrLf & vbCrLf
            BodyMsg &= "טלפון" & vbCrLf & txtMyPhone.Text & vbCrLf & vbCrLf
            BodyMsg &= Me.Text & vbCrLf & vbCrLf & vbCrLf
            BodyMsg &= New String("=", 40) & vbCrLf
            BodyMsg &= "רישיונות יש לפתוח רק לפי המזהה החדש" & vbCrLf
            BodyMsg &= New String("=", 40) & vbCrLf

            Me.Enabled = False

            ' Uses the same service call as the slip mail, with fixed terminal credentials. The
            ' subject is passed where a transaction ID goes, the merchant slip is empty and the
            ' body is passed as the customer slip; iRet of 0 means success.
            iRet = gWS.OBMENO_SendNotes(TELNERA_FakeTerminal, TELNERA_FakePassword, SubjectMsg, "", BodyMsg, "info@vendor.example")

            Me.Enabled = True

            ' With a master password set, the settings panel is locked after any completed send,
            ' whatever its result.
            If MasterPassword <> "" Then SettingsPanel.Enabled = False

            If ShowMsg Then
                If iRet = 0 Then
                    zMsg("שליחת נתוני רישום בוצעה בהצלחה")
                Else
                    zMsg("שליחת נתוני רישום נכשלה", "OK",, Color.Red, Color.Yellow)
                End If
            End If

        Catch ex As Exception
            ErrorMsg = ex.Message
            zMsg("שליחת נתוני רישום נכשלה" & vbCrLf & ErrorMsg, "OK",, Color.Red, Color.Yellow)
        End Try
        Me.Enabled = True
    End Sub

End Class
