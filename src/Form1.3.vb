' Runs the main form's startup and the automatic point-of-sale paths. Form1_Load sets paths and
' checks the network, then LoadSystem builds the lists, binds the machine ID to a stored key file,
' applies branding, checks for updates, loads settings and terminals, and then does the DosPOS,
' AutoPOS or normal setup. In normal runs it then starts the pinpad tunnel, logs the user in and
' checks the credentials. In DosPOS mode it runs one transaction from a dialog, writes the answer
' file and exits. Otherwise Timer_InitApp, enabled at the end of Load, finishes focus and tab
' setup once the form is running.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Deployment.Application

Imports EmvInterface
Imports EmvPinpad
Imports TransEMV
Imports ModelData
Imports TransStructures
Imports System.Text
Imports EmvInterface.EMV_Module

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Removes leftover update files. Any exception stops the rest of the deletes and shows one
    ''' error message.
    ''' </summary>
    Public Sub DeleteOldFiles()
        ' These bare names resolve against the process's current directory, not AppPath.
        Dim AllFiles() As String = {"___GarbeRio-EMV.exe", "Updater.exe", "updGarbeRio-EMV.exe", "updGarbeRio-EMV.exe.manifest", "GarbeRio-EMV setup.exe", "GarbeRio-EMV.zip"}
        Try
            For Each FN As String In AllFiles
                If File.Exists(FN) Then File.Delete(FN)
            Next
            If Directory.Exists(ZG_Module.AppPath & "\UPD") = True Then
                Dim zPath As String = ZG_Module.AppPath & "\UPD"
                ' Only the files directly in UPD are deleted. A subfolder would make the
                ' non-recursive Directory.Delete below throw, which lands in the Catch.
                For Each FN As String In Directory.GetFiles(zPath, "*.*")
                    File.Delete(FN)
                Next
                Directory.Delete(ZG_Module.AppPath & "\UPD")
            End If
        Catch ex As Exception
            zMsg("תקלה במחיקת קבצים ישנים", "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the splash screen from BrandCode and shows it animated. In DosPOS mode it returns
    ''' first, so no splash is shown there. Code 0 and any unknown code get the same branding.
    ''' </summary>
    Private Sub DoBranding()
        If DosPOS_Flg = True Then Exit Sub
        Select Case BrandCode
            Case 0
                BrandPic.Image = BrandPic_Telnera.Image
                link2TELNERA.Text = "https://www.vendor.example"
                lblBrandSlogen.Text = "עוד מוצר איכות מבית ספק התוכנה"
                lblBrandPhone.Text = "072-000-0000"
                lblBrandEmail.Text = "info@vendor.example"
            Case 1
                BrandPic.Image = BrandPic_ValteVan.Image
                link2TELNERA.Text = "http://www.reseller.example"
                lblBrandSlogen.Text = "הטריפל של עולם הסליקה"
                lblBrandPhone.Text = "03-000-0000"
                lblBrandEmail.Text = "info@reseller.example"
            Case Else
                BrandPic.Image = BrandPic_Telnera.Image
                link2TELNERA.Text = "https://www.vendor.example"
                lblBrandSlogen.Text = "עוד מוצר איכות מבית ספק התוכנה"
                lblBrandPhone.Text = "072-000-0000"
                lblBrandEmail.Text = "info@vendor.example"
        End Select
        frmSplashScreen.MainLayoutPanel.BackgroundImage = BrandPic.Image
        frmSplashScreen.ApplicationTitle.Text = "GarbeRio-EMV"
        frmSplashScreen.Copyright.Text = "Copyright © Vendor"
        frmSplashScreen.ApplicationTitle.Refresh()
        frmSplashScreen.Copyright.Refresh()
        frmSplashScreen.Show()
        Form_ShowHide_Animated(frmSplashScreen, True, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
    End Sub

    ''' <summary>
    ''' Binds the installation to this machine through the key file. With no file, it writes the
    ''' encrypted candidate ID, so the first run fixes the stored ID. With a file, the decrypted
    ''' first line becomes the ID and must contain the current machine UUID. On a mismatch the file
    ''' is deleted and End stops the process at once. The next start then writes a fresh file. Any
    ''' exception shows the message and calls EndAppNow.
    ''' </summary>
    Private Sub DoMachineID(ByVal OpMode As Integer)
        Dim rMacID As String = ""
        Dim UUID As String = ""
        ' The displayed ID is the product name with spaces turned into dashes, then the UUID and
        ' the Windows serial with dashes removed, joined by underscores. For example "A B",
        ' "12-34" and "X-Y" give "A-B_1234_XY".
        sMachineID = Application.ProductName.Replace(" ", "-") & "_" & MachineUUID.Replace("-", "") & "_" & WindowsSerial.Replace("-", "")
        txtMachineUniqueID.Text = sMachineID
        rMacID = ""
        Dim LicString As String = ""
        Dim LicKey As String = ""
        Try
            UUID = ZG_Module.MachineUUID.Replace("-", "")
            rMacID = rMacID & Application.ProductName.Replace(" ", "-") & "_"
            rMacID = rMacID & UUID & "_"
            rMacID = rMacID & GetHW_WindowsProductKey.Replace("-", "") & "_"
            ' The candidate also ends with a value from Local_GenerateGUID. Only the UUID part is
            ' compared on later runs, so that tail doesn't need to match.
            rMacID = rMacID & Local_GenerateGUID(True)
            If File.Exists(GarbeRio_KeyFN) = True Then
                Using MyFile As New StreamReader(GarbeRio_KeyFN, System.Text.Encoding.Default)
                    LicKey = MyFile.ReadLine
                    MyFile.Close()
                End Using
                ' Only the first line of the file is read and decrypted. Any remaining lines are
                ' ignored.
                LicString = AES_Decrypt(LicKey, TELNERA_FakePassword)
                rMacID = LicString
                If rMacID.Contains(UUID) = True Then
                    UUID = ""
                Else
                    File.Delete(GarbeRio_KeyFN)
                    zMsg("רישיון לא תואם למחשב" & vbNewLine & "לאחר הפעלה מחדש יש לבקש רישיון חדש", "OK", "", Color.Red, Color.Yellow, True)
                    End
                End If
            Else
                LicString = rMacID
                LicKey = AES_Encrypt(LicString, TELNERA_FakePassword)
                Using MyFile As New StreamWriter(GarbeRio_KeyFN, False, System.Text.Encoding.Default)
                    MyFile.WriteLine(LicKey)
                    MyFile.Close()
                End Using
            End If
            txtMachineID.Text = rMacID
        Catch ex As Exception
            rMacID = ex.Message
            zMsg("תקלה ביצירת מפתח מערכת" & vbNewLine & rMacID & vbNewLine & "נא פנה לתמיכה", "OK", "", Color.Red, Color.Yellow, True)
            EndAppNow()
        End Try

    End Sub

    ''' <summary>
    ''' Runs a single DosPOS transaction and always ends the application afterward. The card's
    ''' magnetic-stripe data comes from FormDosPOS. The sum and reference come from the form fields
    ''' that ChkCommandLineParameters filled.
    ''' </summary>
    Private Sub DosPOS()
        Dim dRes As DialogResult
        Dim Track2 As String = ""
        Dim iRes As Integer = 0

        DoMachineID(0)
        ' The arguments (terminal, sum, reference; -901 on an error) are read here, as LoadSystem
        ' calls DosPOS before Form1_Load reads them.
        If Not ChkCommandLineParameters() Then EndAppNow()
        AutoPOS_Sum = txtEMV_TransSum.Text
        AutoPOS_PrivRef = txtEMV_PrivRef.Text
        ' The arguments carry no payments count: one payment (LoadAutoPOS also reads none as regular).
        AutoPOS_Tashlumim = "1"
        ' The answer file is written once with empty values before the dialog opens. It is written
        ' again with the real result or the user-exit answer.
        DoAutoPOS_AnswerFile("", "", "")
        dRes = FormDosPOS.ShowDialog
        If dRes = Windows.Forms.DialogResult.Cancel Then
            Call DoAutoPOS_AnswerFile(UserExitErrorANS, "", "")
        Else
            _ApprovalCode = ""
            Track2 = FormDosPOS.txtMSR.Text
            lblTransID.Text = Local_GenerateGUID(True)
            ' Val("1") is 1, so with the count fixed above _CreditType is 1. The TashlumimCode
            ' branch is taken only for a count other than 1.
            _Tashlumim = Val(AutoPOS_Tashlumim)
            If _Tashlumim = 1 Then
                _CreditType = 1
            Else
                _CreditType = TashlumimCode
            End If
            WaitForm.Show()
            WaitForm.lblMyText.Text = ""
            WaitForm.Refresh()

            ' The transaction is sent with a new transaction ID. The same ID is then used for the
            ' acknowledge call.
            iRes = gWS.OBMENO_CC_Transaction(TerminalNum, TerminalPassword, lblTransID.Text, Track2, "", Val(AutoPOS_Sum), 0, "", "", "", "1", "ILS", _CreditType, _ApprovalCode, 0, 0, _Tashlumim, AutoPOS_PrivRef, 0, "", "", "", Answer, mNote, cNote)
            iRes = gWS.OBMENO_PutTransactionAcknowledge(TerminalNum, TerminalPassword, lblTransID.Text)

            WaitForm.Hide()
            ' Writes the Answer, mNote and cNote values left after the two service calls to the
            ' answer file.
            Call DoAutoPOS_AnswerFile(Answer, mNote, cNote)
        End If
        Track2 = ""
        EndAppNow()
    End Sub

    Private Function IsCommandLineValid() As Boolean
        Dim NEW_CommandLine As String = ""
        Dim newARGS() As String
        Dim Xindex As Integer = -1
        Return False
    End Function


    Private Sub ParseCommandLine()
        Dim NEW_CommandLine As String = ""
        Dim newARGS() As String
        Dim Xindex As Integer = 0
        Dim PP_Index As Integer = -1
        Dim P1ok As Boolean = False

    End Sub


    ''' <summary>
    ''' Prepares the form for an AutoPOS transaction from the command-line values. The first
    ''' character of AutoPOS_Sum sets the sign, and every "-" is then removed. For example "-12.50"
    ''' gives the sum "12.50" with the credit label, and "12.50" gets the charge label.
    ''' </summary>
    Private Sub LoadAutoPOS()
        Dim Sign As String = ""
        Dim iZikuy As String = ""
        'Read Sum and Sign
        Sign = Mid(AutoPOS_Sum, 1, 1)
        AutoPOS_Sum = AutoPOS_Sum.Replace("-", "").Trim
        If Sign = "-" Then
            iZikuy = "זיכוי"
        Else
            iZikuy = "חיוב"
        End If
        lblPriorityLABEL.Text = "AutoPOS"
        lblPriorityLABEL.Visible = True
        ' Kiosk mode also hides the results tab. The three tabs below are hidden for every AutoPOS
        ' run.
        If Kiosk_Flg Then
            TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("TransResults"), Control))
            lblPriorityLABEL.Text += "-Kiosk"
        End If
        TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Settings"), Control))
        TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("ServerDB"), Control))
        TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Extended"), Control))
        ' Card fields are cleared so the transaction starts without any card data carried over.
        _PAN = ""
        _ApprovalCode = ""
        _CVV2 = ""
        _ID = ""
        _MM = "00"
        _YYYY = "0000"
        _Sum = AutoPOS_Sum
        _Tashlumim = AutoPOS_Tashlumim
        _PrivRef = AutoPOS_PrivRef
        _Zikuy = iZikuy
        _Currency = "שח"
        ' The credit-type label depends on the payment count. For example "3" with TashlumimCode
        ' "8" gets the installments label, "3" with any other code gets the credit label, and "1"
        ' or empty gets the regular label.
        If Val(AutoPOS_Tashlumim) > 1 Then
            If TashlumimCode = "8" Then
                _CreditType = "תשלומים"
            Else
                _CreditType = "קרדיט / קרדיט בתשלומים קבועים"
            End If
        Else
            _CreditType = "רגיל"
        End If
    End Sub


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CloseSystem decides whether the form may close. When it returns True, the close is
        ' cancelled.
        e.Cancel = CloseSystem()
    End Sub


    ''' <summary>
    ''' Runs once after Load returns, so focus and tab changes apply to a form that is already
    ''' running.
    ''' </summary>
    Private Sub Timer_InitApp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_InitApp.Tick
        ' Disabled first so the tick doesn't fire again while this work runs.
        Timer_InitApp.Enabled = False
        Beep()

        ' Multi-line mode processes its lines and exits without showing the EMV screen.
        If lblPriorityJ.Text = "M" Then
            ProcessPriorityMultiLines()
            EndAppNow()
        Else
            'Start EMV
            PanelEMV_TransMsg.Visible = False

            TabControl1.Focus()
            TabControl1.SelectedIndex = 0
            txtEMV_TransSum.Focus()

            ' In AutoPOS mode, the sum, sign, type, reference and currency come from the command
            ' line and are locked. The other tabs are disabled before any are removed, while the
            ' indexes still cover all pages.
            If lblSystemType.Text = "A" Then
                For i As Integer = 1 To TabControl1.TabPages.Count - 1
                    TabControl1.TabPages(i).Enabled = False
                Next
                TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("About"), Control))
                TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Service"), Control))
                TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Settings"), Control))
                TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Extended"), Control))
                TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("ServerDB"), Control))
                txtEMV_TransSum.Enabled = False
                chkEMV_Zikuy.Enabled = False
                cmbTranType.Enabled = False
                txtEMV_PrivRef.Enabled = False
                cmbCurrency.Enabled = False
                chkEMV_Zikuy.Checked = AutoPOS_Zikuy
                txtEMV_PAN.Focus()
                ' In pinpad mode the OK button gets focus, since no card number is typed.
                If RadioEMV_PinPad.Checked Then btnEMV_OK.Focus()
            End If

            If lblSystemType.Text = "P" Then
                chkEMV_Zikuy.Checked = PriorityZikuy
                txtEMV_PAN.Focus()
                ' In modes "2" and "4", a card number that is already filled in starts the
                ' transaction at once through btnEMV_OK.
                If (lblPriorityJ.Text = "2") Or (lblPriorityJ.Text = "4") Then
                    If txtEMV_PAN.Text <> "" Then btnEMV_OK.PerformClick()
                End If
            End If

            Check_UserLogin()

            If lblSystemType.Text = "N" Then
                txtEMV_TransSum.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The main window stays hidden with zero opacity while the splash and loading run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ErrorStr As String = ""
        Dim msg As String = ""
        Dim iRes As Integer = 0

        ' TLS 1.2 is set before any network call made during loading.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        SetTabControl1(True, "")
        Hide()
        Opacity = 0
        Xpos = MyBase.Left
        Ypos = MyBase.Top
        lbl_AccountNum.Visible = False
        lblExternalFile.Text = ""

        ' A Debug.DBG file in AppPath turns on debug mode even without a debugger attached. This
        ' shows the extra debug controls.
        If Debugger.IsAttached = True Or File.Exists(AppPath & "\Debug.DBG") = True Then
            DebuggerMode = True
            lblDebuggerMode.Visible = True
            btn_Bridanex.Visible = True
        Else
            DebuggerMode = False
            lblDebuggerMode.Visible = False
            btn_Bridanex.Visible = False
        End If
        btnInitPP.Enabled = False
        btnEMV_LocalTransmit.Enabled = False
        btn_FlexTransmit.Enabled = False

        _bridanex()

        'Check internet
        If CheckInternetConnection() = False Then
            zMsg("נראה כי אין חיבור לרשת האינטרנט" & vbNewLine & "המערכת אינה יכולה לפעול ללא חיבור לאינטרנט" & vbNewLine & "יש לבדוק את החיבורים ולנסות להפעיל שוב", "יציאה", "", Color.Red, Color.Yellow, True)
            ' Without an internet connection the process is killed before any settings are loaded.
            App_KillMe()
        End If

        DeleteOldFiles()

        lblTransID.Text = ""
        SystemLoaded = False
        ___SW = Stopwatch.StartNew
        AppPath = Application.StartupPath
        ' Per-user settings and data files live in "My GarbeRio" under the user profile. Program
        ' files stay in AppPath.
        Work_Folder = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\My GarbeRio"
        DB_Folder = AppPath
        PrivateINI = Work_Folder & "\GarbeRio-EMV.ini"
        INIfolder = Work_Folder
        FlexPP_IniFN = Work_Folder & "\FlexPP.ini"
        UsernamePasswordFN = Work_Folder & "\$GarbeRio.dat"
        AppVersion = Get_AppVersion("")
        AppTitle = "GarbeRio-EMV (" + AppVersion + ")"
        If DebuggerMode Then AppTitle += "  -  " & AppPath
        Me.Text = AppTitle

        SetWorkingURL() 'Load Pre-DB

        LoadSystem()

        SetWorkingURL() 'Load Post-DB

        ' If the command-line parameters are rejected, the app ends. Otherwise the window title is
        ' tagged with the system type and the timer finishes startup.
        If ChkCommandLineParameters() = False Then
            zMsg("שגיאה" & vbNewLine & "שגיאה בטעינת פרמטרים להפעלה אוטומטית", "OK", "", Color.Red, Color.Yellow, True)
            EndAppNow()
        Else
            Select Case lblSystemType.Text
                Case "N"
                Case "P"
                    Me.Text += " [Priority]"
                Case "A"
                    Me.Text += " [AutoPOS]"
            End Select
            Timer_InitApp.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Loads the system in a fixed order. The machine ID, license and branding come first, then the
    ''' update check. Settings are loaded only after that, and DosPOS, AutoPOS and normal modes
    ''' split afterward. Only the normal path starts the tunnel, runs the local transmit, logs the
    ''' user in and checks the credentials.
    ''' </summary>
    Private Sub LoadSystem()
        Dim Index As Integer = 0
        Dim sTemp As String = ""
        Dim msg As String

        lblEMV_ErrorMSG.Text = ""
        lblEMV_TransMsg.Text = ""
        PanelEMV_TransMsg.Width = 800
        PanelEMV_TransMsg.Height = 450
        ' Centers the 800x450 message panel on the EMV tab. For example, a page 900 high gives Top
        ' = (900 - 450) / 2 = 225.
        PanelEMV_TransMsg.Top = (TabControl1.TabPages("EMV").Height - PanelEMV_TransMsg.Height) / 2
        PanelEMV_TransMsg.Left = (TabControl1.TabPages("EMV").Width - PanelEMV_TransMsg.Width) / 2
        PanelEMV_TransMsg.Visible = False
        lblEMV_TransMsg.Text = ""
        lblEMV_TransMsg.Top = (PanelEMV_TransMsg.Height - lblEMV_TransMsg.Height) / 2
        lblEMV_TransMsg.Left = (PanelEMV_TransMsg.Width - lblEMV_TransMsg.Width) / 2
        lblEMV_TransMsg.TextAlign = ContentAlignment.MiddleCenter

        lblRealTerminalNum.Visible = False
        lblInvSys.Visible = False

        If DebuggerMode = False Then
            TabControl2.Controls.Remove(CType(TabControl2.TabPages.Item("TabExport"), Control))
            TabControl2.Controls.Remove(CType(TabControl2.TabPages.Item("TabClients"), Control))
        End If

        txtEMV_PrivRef.RightToLeft = RightToLeft.Yes

        btnEMV_ChangeDirection.Text = "<"

        cmbEMV_ExpiryYear.Items.Clear()
        ' Adds eleven expiry years: the current year and the ten after it.
        For I = 0 To +10
            cmbEMV_ExpiryYear.Items.Add(Now.Year + I)
        Next
        cmbEMV_ExpiryMonth.Items.Clear()
        cmbEMV_ExpiryMonth.Items.Add("01")
        cmbEMV_ExpiryMonth.Items.Add("02")
        cmbEMV_ExpiryMonth.Items.Add("03")
        cmbEMV_ExpiryMonth.Items.Add("04")
        cmbEMV_ExpiryMonth.Items.Add("05")
        cmbEMV_ExpiryMonth.Items.Add("06")
        cmbEMV_ExpiryMonth.Items.Add("07")
        cmbEMV_ExpiryMonth.Items.Add("08")
        cmbEMV_ExpiryMonth.Items.Add("09")
        cmbEMV_ExpiryMonth.Items.Add("10")
        cmbEMV_ExpiryMonth.Items.Add("11")
        cmbEMV_ExpiryMonth.Items.Add("12")

        cmbZws.Items.Clear()
        If zDebugWS = True Then
            cmbZws.Items.Add("PCI")
            cmbZws.Items.Add("Dev")
            cmbZws.Items.Add("Dev2")
            cmbZws.Items.Add("Local-Debug")
            cmbZws.SelectedIndex = 0
        End If

        SetTransactionCurrencies()
        cmbCreditType.Items.Clear()
        cmbCreditType.Items.Add("רגיל")
        cmbCreditType.Items.Add("תשלומים")
        cmbCreditType.Items.Add("קרדיט")
        cmbCreditType.Items.Add("חיוב מיידי")
        cmbCreditType.SelectedIndex = 0

        SetTranTypeOptions()

        cmbSetupAccntDocType.Items.Clear()
        cmbSetupAccntDocType.Items.Add("חשבונית מס / קבלה")
        cmbSetupAccntDocType.Items.Add("קבלה")
        cmbSetupAccntDocType.SelectedIndex = 0

        cmbCalcHOK.SelectedIndex = 0
        lblTerminalName.Text = ""
        cmbDbMaxRecords.SelectedIndex = 0
        lblPriorityIntIN.Text = ""

        If DebuggerMode = True Then
            btnCheckEZ.Visible = True
            btnBridanexEMV.Visible = True
            btnBridanexFillJ5.Visible = True
            cmbZws.Visible = True
            cmbTerminalsPasswords.Visible = True
            cmbRealTerminalNum.Visible = True
        Else
            btnCheckEZ.Visible = False
            btnBridanexEMV.Visible = False
            btnBridanexFillJ5.Visible = False
            cmbZws.Visible = False
            cmbTerminalsPasswords.Visible = False
            cmbRealTerminalNum.Visible = False
        End If

        ' Setting True then False leaves the box unchecked and changes its state at least once, so
        ' any CheckedChanged handler runs.
        chkUsePrinters.Checked = True
        chkUsePrinters.Checked = False
        cmbReportPrinters.Items.Clear()
        cmbSlipPrinters.Items.Clear()

        pnlFixedMachineID.Visible = False

        DoMachineID(0)

        RetrieveLicense()
        ' The local web service address replaces the licensed one only when both debug flags are
        ' set.
        If DebuggerMode = True And zDebugWS = True Then gWS.Url = Local_WS_URL
        lblWsURL.Text = gWS.Url

        DoBranding()

        DoMachineID(1)

        ' If an update is found on a normal start with no arguments, the splash is hidden, the
        ' tunnel is stopped and the update runs. Loading then returns early and skips everything
        ' below. With arguments, only a notice is shown and loading goes on.
        If Check4Update(True, False) = True Then 'StartUP Flg
            If CommandLineArgs.Count = 0 Then
                Call Form_ShowHide_Animated(frmSplashScreen, False, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
                Call Stunnel_OnOff(OnOff_Mode.TurnOFF, False, TerminalNum, Work_Folder & "\" & TerminalNum, AppPath & "\stunnel", sTemp)
                UpdateApplication(True) 'StartUP Flg
                Return
            Else
                sTemp = "שים לב" & vbNewLine & "קיים עידכון מערכת" & vbNewLine & "להפעלתו נא להיכנס בהפעלה רגילה" & vbNewLine & "העידכון יבוצע אוטומטית"
                zMsg(sTemp, "OK", "", Color.Yellow, Color.Black, True)
                sTemp = ""
            End If
        Else
            sTemp = ""
        End If

        ' DosPOS mode needs both the AutoPOS arguments (the flag is not set before this) and a
        ' DosPOS.TXT file in AppPath.
        If CommandLineArgs.Count = 5 AndAlso CommandLineArgs(1).ToLower.Trim = "-autopos" Then If File.Exists(AppPath & "\DosPOS.TXT") Then DosPOS_Flg = True

        ' Priority and DosPOS runs read the Priority INI. Other runs read the regular INI, the
        ' private folder and the last terminal used.
        If PriorityFLG Or DosPOS_flg Then
            LoadPriorityINI()
        Else
            LoadINI()
            ChkPrivateFolder()
            LoadLastTerminal()
        End If

        If AutoPOS_Flg = False Then Kiosk_Flg = False

        Try
            ' If the saved index is out of range, the SelectedIndex setter throws and the first
            ' terminal is chosen instead.
            cmbTerminalsList.SelectedIndex = LastTerminalIndex
        Catch
            cmbTerminalsList.SelectedIndex = 0
        End Try
        SavedTerminalFN = Work_Folder & "\SavedTerminal.TXT"
        RestoreFN = Work_Folder & "\Restore.txt"
        MultiRestoreFN = Work_Folder & "\MultiRestore.txt"
        lblTransID.Text = ""
        CheckLimits()

        If PriorityFLG Then
            Me.Text += " - AutoPilot version"
            TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("TransResults"), Control))
            TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Settings"), Control))
            TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("ServerDB"), Control))
            TabControl1.Controls.Remove(CType(TabControl1.TabPages.Item("Extended"), Control))
        End If

        ' AutoPOS marks the system as loaded here and starts its transaction before the DosPOS
        ' check below.
        If AutoPOS_Flg Then
            SystemLoaded = True
            StartNewTransaction()
            LoadAutoPOS()
        End If

        If Kiosk_Flg Then
        End If

        ZikuyWarningTimer.Enabled = True

        ' DosPOS stops the load timer and runs its single transaction. The tunnel, login and
        ' credential check below are skipped.
        If DosPOS_Flg = True Then
            ___SW.Stop()
            DosPOS()
            Exit Sub
        End If

        'Init EMV Init

        SystemLoaded = True
        EMV_ResetFields()

        ChkEMV_PinPad(False)

        sTemp = ""
        msg = REAL_TerminalNum

        ' The secure tunnel is started only when a pinpad is attached and pinpad mode is chosen.
        ' On failure it is turned off again and the process is killed.
        If chkPinPadAttached.Checked Then
            If RadioEMV_PinPad.Checked Then
                If Not Stunnel_OnOff(OnOff_Mode.TurnON, True, msg, Work_Folder & "\" & msg, AppPath & "\stunnel", sTemp) Then
                    zMsg(sTemp & vbNewLine & "נא לפנות לתמיכה הטכנית", "OK", "", Color.Red, Color.Yellow, True)
                    Stunnel_OnOff(OnOff_Mode.TurnOFF, False, REAL_TerminalNum, Work_Folder & "\" & REAL_TerminalNum, AppPath & "\stunnel", sTemp)
                    App_KillMe()
                End If
            End If
        End If

        ChkEMV_Terminals()
        ' If ChkLastLocalTransmit reports that local parameters are out of date, a local transmit
        ' runs before login.
        If ChkLastLocalTransmit() = False Then
            zMsg("המערכת מזהה כי לא בוצע עידכון פרמטרים מקומיים" & vbNewLine & "יש לבצע עידכון פרמטרים לפחות אחת ל 3 ימים" & vbNewLine & "המערכת תבצע כעת עידכון פרמטרים" & vbNewLine & "הפעולה תארך מספר שניות", "OK", "", Nothing, Nothing, True)
            DoLocalTransmit()
        End If

        Form_ShowHide_Animated(frmSplashScreen, False, Form_Animation_Direction.Defaults, True, Form_Animation_Speed.Normal)
        frmSplashScreen.Close()

        UserLogIN()
        ___SW.Stop()

        ' Without an attached pinpad, regular entry is forced and the pinpad option is locked off.
        If chkPinPadAttached.Checked = False Then
            RadioEMV_PinPad.Enabled = False
            RadioEMV_PinPad.Checked = False
            RadioEMV_Regular.Checked = True
        End If
        chkPinPad_Init(TerminalNum, False, "")
        If RadioEMV_PinPad.Enabled = False Then
            btnEMV_LocalTransmit.Enabled = False
            btnInitPP.Enabled = False
        End If
        CheckFLEX_ServerName()
        txtEMV_TransSum.Focus()

        ' Wrong stored credentials kill the process after loading has finished.
        If Check_UsernamePassword() = False Then
            zMsg("שם משתמש או סיסמא שגויים" & vbNewLine & "המערכת לא תפעל", "OK", "", Color.Red, Color.Yellow, True)
            App_KillMe()
        End If

        sTemp = ""
    End Sub

    ''' <summary>
    ''' Shows the terminal, sets its URLs and picks the starting tab. It then shows the load time.
    ''' An exception in any step skips the steps after it, and its message is kept only in the local
    ''' TName.
    ''' </summary>
    Private Sub UserLogIN()
        Dim TName As String = ""

        Try
            TName = TerminalName
            lblTerminalName.Text = TName
            SetURLs(TerminalNum)

            TabControl1.Enabled = True
            If AutoPilot Or AutoPOS_Flg Or PriorityFLG Then chkLockTerminals.Enabled = False

            If AutoPOS_Flg = False Then StartNewTransaction()

            If TabControl1.Enabled = True Then
                If DB_ViewOnly Then
                    TabControl1.SelectTab("ServerDB")
                Else
                    ' SelectTab with a name needs a tab page with that Name. If none exists, it
                    ' throws into the Catch.
                    If TabControl1.SelectedIndex = 0 Then
                        TabControl1.SelectTab("מסופון EMV")
                        txtEMV_TransSum.Focus()
                    Else
                        TabControl1.SelectTab("DoTrans")
                    End If
                End If
            Else
                TabControl1.SelectTab("About")
            End If

            ___SW.Stop()
            elapsed = ___SW.Elapsed
            ' Shows the load time as hours:minutes:seconds:milliseconds. For example, 1 min 5 s 42
            ' ms gives "   00:01:05:42". Milliseconds of 350 show as "350".
            lblLoadSW.Text = String.Format("{0:   00}:{1:00}:{2:00}:{3:00}", Math.Floor(elapsed.TotalHours), elapsed.Minutes, elapsed.Seconds, elapsed.Milliseconds)
            swLoadTimer.Enabled = True
        Catch ex As Exception
            TName = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Builds FullURL from the page URL, the terminal credentials, the transaction ID, the service
    ''' URL and the app version. It returns False with FullURL empty if the terminal number,
    ''' password or transaction ID is empty.
    ''' </summary>
    Private Function ConstructFullURL() As Boolean
        Dim sAppVer As String = AppVersion

        FullURL = ""
        If TerminalNum = "" Or TerminalPassword = "" Or lblTransID.Text = "" Then
            Return False
        Else
            FullURL = LP_Url & "?TerminalNum=" & TerminalNum & "&TerminalPassword=" & TerminalPassword & "&TransID=" & lblTransID.Text & "&WSURL=" & gWS.Url & "&AppVer=" & sAppVer
            Return True
        End If
    End Function

    ''' <summary>
    ''' Saves the transaction ID for normal runs only. The file name has TerminalNumMASK replaced by
    ''' the terminal number, giving one file per terminal. Each call overwrites it with one line.
    ''' Write errors are shown and not rethrown.
    ''' </summary>
    Private Sub SaveLastTransactionID(ByVal transID As String)
        Dim FN As String = Work_Folder + LastTranFN

        If PriorityFLG Or AutoPOS_Flg Then : Exit Sub : End If

        FN = FN.Replace(TerminalNumMASK, TerminalNum)
        Try
            Using MyFile As New StreamWriter(FN, False, System.Text.Encoding.Default)
                MyFile.WriteLine(transID)
                MyFile.Close()
            End Using
        Catch ex As Exception
            zMsg("שגיאת מערכת" & vbNewLine & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        End Try
    End Sub

End Class
