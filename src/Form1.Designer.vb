Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.EMV = New System.Windows.Forms.TabPage()
        Me.lbl_FlexReminder = New System.Windows.Forms.Label()
        Me.PanelEMV_Regular = New System.Windows.Forms.Panel()
        Me.RadioCVV2_NotPrinted = New System.Windows.Forms.RadioButton()
        Me.RadioCVV2_NotReadable = New System.Windows.Forms.RadioButton()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmbEMV_ExpiryMonth = New System.Windows.Forms.ComboBox()
        Me.cmbEMV_ExpiryYear = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lbl_CardName = New System.Windows.Forms.Label()
        Me.btnEMV_ChangeDirection = New System.Windows.Forms.PictureBox()
        Me.btn_Addendum = New System.Windows.Forms.PictureBox()
        Me.lbl_PrivateRemark = New System.Windows.Forms.Label()
        Me.Pnl_Takziv = New System.Windows.Forms.Panel()
        Me.lbl_TakzivName = New System.Windows.Forms.Label()
        Me.btn_TakzivOK = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lbl_PrivRefWarn = New System.Windows.Forms.Label()
        Me.lbl_tPassword = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblFlexCreditMsg = New System.Windows.Forms.Label()
        Me.lblPinPadDesc = New System.Windows.Forms.Label()
        Me.ChkCNP_Signature = New System.Windows.Forms.CheckBox()
        Me.ChkCNP_Telephone = New System.Windows.Forms.CheckBox()
        Me.cmbZws = New System.Windows.Forms.ComboBox()
        Me.lblCashBack = New System.Windows.Forms.Label()
        Me.cmbTranType = New System.Windows.Forms.ComboBox()
        Me.cmbCreditType = New System.Windows.Forms.ComboBox()
        Me.btnBridanexEMV = New System.Windows.Forms.Button()
        Me.lblPinPadID = New System.Windows.Forms.Label()
        Me.RadioEMV_Regular = New System.Windows.Forms.RadioButton()
        Me.RadioEMV_PinPad = New System.Windows.Forms.RadioButton()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PanelEMV_Tashlumim = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbCurrency = New System.Windows.Forms.ComboBox()
        Me.btnEMV_OK = New System.Windows.Forms.Button()
        Me.btnEMV_Cancel = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblEMV_ZikuyWarning = New System.Windows.Forms.Label()
        Me.chkEMV_Zikuy = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PanelEMV_TransMsg = New System.Windows.Forms.Panel()
        Me.lblEMV_TransMsg = New System.Windows.Forms.Label()
        Me.TransResults = New System.Windows.Forms.TabPage()
        Me.TransResultsPanel = New System.Windows.Forms.Panel()
        Me.btn_InvoiceReciept = New System.Windows.Forms.Button()
        Me.txtMNote = New System.Windows.Forms.TextBox()
        Me.lblSavedPrevTransType = New System.Windows.Forms.Label()
        Me.lblSavedPrevTransCardBrand = New System.Windows.Forms.Label()
        Me.lblSavedPrevTransTashlumimEach = New System.Windows.Forms.Label()
        Me.lblSavedPrevTransTashlumimFirst = New System.Windows.Forms.Label()
        Me.lblSavedPrevTransTashlumimNum = New System.Windows.Forms.Label()
        Me.btnCheckEZ = New System.Windows.Forms.Button()
        Me.lblSavedPrevTransSUM = New System.Windows.Forms.Label()
        Me.lblSavedPrevTransPAN = New System.Windows.Forms.Label()
        Me.lblSavedPrevTransID = New System.Windows.Forms.Label()
        Me.chkPrintMnote = New System.Windows.Forms.CheckBox()
        Me.chkPrintCnote = New System.Windows.Forms.CheckBox()
        Me.btnRetrieveLastSlip = New System.Windows.Forms.Button()
        Me.btnPrintSlips = New System.Windows.Forms.Button()
        Me.btnSendSlipsMail = New System.Windows.Forms.Button()
        Me.txtClientEmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCNote = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblTransResult = New System.Windows.Forms.Label()
        Me.ServerDB = New System.Windows.Forms.TabPage()
        Me.radio_ByAccount = New System.Windows.Forms.RadioButton()
        Me.radio_ByTerminal = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.btnCancelTransaction = New System.Windows.Forms.Button()
        Me.btnCalcSums = New System.Windows.Forms.Button()
        Me.chkSetColumns = New System.Windows.Forms.CheckBox()
        Me.lblDBAutoRefresh = New System.Windows.Forms.Label()
        Me.cmbDbMaxRecords = New System.Windows.Forms.ComboBox()
        Me.btnRetrieveSlip = New System.Windows.Forms.Button()
        Me.chkFilterDBG = New System.Windows.Forms.CheckBox()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.btnExportServerTable2XL = New System.Windows.Forms.Button()
        Me.btnPrintServerTable = New System.Windows.Forms.Button()
        Me.lblTotalTS = New System.Windows.Forms.Label()
        Me.btnLoadTablefromDB = New System.Windows.Forms.Button()
        Me.lblRecCounter = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.imgDOWN = New System.Windows.Forms.PictureBox()
        Me.imgUP = New System.Windows.Forms.PictureBox()
        Me.Extended = New System.Windows.Forms.TabPage()
        Me.lblcust_n_Limit = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabTransFile = New System.Windows.Forms.TabPage()
        Me.lblExternalFile = New System.Windows.Forms.Label()
        Me.lbl_TransID = New System.Windows.Forms.Label()
        Me.btn_ReloadFileTransResults = New System.Windows.Forms.Button()
        Me.chkHokSetColsWidth = New System.Windows.Forms.CheckBox()
        Me.lblHokStructure = New System.Windows.Forms.Label()
        Me.radioExecuteHOK = New System.Windows.Forms.RadioButton()
        Me.radioExecuteLoop = New System.Windows.Forms.RadioButton()
        Me.DGV_EMV_HokLlines = New System.Windows.Forms.DataGridView()
        Me.chkEMV_HokRelease = New System.Windows.Forms.CheckBox()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.PanelHokindicator3 = New System.Windows.Forms.Panel()
        Me.PanelHokindicator2 = New System.Windows.Forms.Panel()
        Me.PanelHokindicator1 = New System.Windows.Forms.Panel()
        Me.chkEmvLoopDetailed = New System.Windows.Forms.CheckBox()
        Me.lblLines_n_Limit = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblHover = New System.Windows.Forms.Label()
        Me.btnExternalReview = New System.Windows.Forms.Button()
        Me.lblLineCounter = New System.Windows.Forms.Label()
        Me.btnExternalFileANS = New System.Windows.Forms.Button()
        Me.lbExternalFile = New System.Windows.Forms.ListBox()
        Me.btnExternalFileLoader = New System.Windows.Forms.Button()
        Me.txtExternalFile = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnExternalFile = New System.Windows.Forms.Button()
        Me.TabJ5 = New System.Windows.Forms.TabPage()
        Me.lblHokLinesInFile = New System.Windows.Forms.Label()
        Me.lblHokFileType = New System.Windows.Forms.Label()
        Me.btnOpenHokFile = New System.Windows.Forms.Button()
        Me.btnOpenContainerFolder = New System.Windows.Forms.Button()
        Me.btnNewHokFile = New System.Windows.Forms.Button()
        Me.btnExistingHokFile = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblWorkFolder = New System.Windows.Forms.Label()
        Me.panelHOKinit = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.btnBridanexFillJ5 = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkHokInitTOKEN = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnCleanJ5 = New System.Windows.Forms.Button()
        Me.btnDoitJ5 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabToken = New System.Windows.Forms.TabPage()
        Me.btnRetrievePanToken = New System.Windows.Forms.Button()
        Me.btnTokenKillALL = New System.Windows.Forms.Button()
        Me.btnTokenQuery = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnTokenUpdPAN = New System.Windows.Forms.Button()
        Me.btnTokenDelByPAN = New System.Windows.Forms.Button()
        Me.btnTokenDelByToken = New System.Windows.Forms.Button()
        Me.btnTokenCreate = New System.Windows.Forms.Button()
        Me.txtToken = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabClients = New System.Windows.Forms.TabPage()
        Me.btnCustomersPrint = New System.Windows.Forms.Button()
        Me.btnSingleTransaction = New System.Windows.Forms.Button()
        Me.DGVCustomers = New System.Windows.Forms.DataGridView()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDoCustomersAction = New System.Windows.Forms.Button()
        Me.cmbCustomersActions = New System.Windows.Forms.ComboBox()
        Me.TabExport = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCustRecords = New System.Windows.Forms.Label()
        Me.Settings = New System.Windows.Forms.TabPage()
        Me.btnReleaseSettingsLock = New System.Windows.Forms.Button()
        Me.txtSettingsPassword = New System.Windows.Forms.TextBox()
        Me.chkReleaseSettingsLock = New System.Windows.Forms.CheckBox()
        Me.SettingsPanel = New System.Windows.Forms.Panel()
        Me.chk_FLEX_Server = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.chk_FLEX_Reminder = New System.Windows.Forms.CheckBox()
        Me.btn_DefaultFileFolder = New System.Windows.Forms.Button()
        Me.txt_DefaultFileFolder = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkNoWhatsNew = New System.Windows.Forms.CheckBox()
        Me.chkDefaultCNP = New System.Windows.Forms.CheckBox()
        Me.chkUsernamePassword = New System.Windows.Forms.CheckBox()
        Me.chkSelfPaySendVoucherCopies = New System.Windows.Forms.CheckBox()
        Me.chkFlexSimple = New System.Windows.Forms.CheckBox()
        Me.chkFlexPinPad = New System.Windows.Forms.CheckBox()
        Me.btnResetLicense = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.chkAllTranTypes = New System.Windows.Forms.CheckBox()
        Me.chkPinPadAttached = New System.Windows.Forms.CheckBox()
        Me.txtMachineUniqueID = New System.Windows.Forms.TextBox()
        Me.txtSelectedSlipPrinter = New System.Windows.Forms.TextBox()
        Me.txtSelectedReportPrinter = New System.Windows.Forms.TextBox()
        Me.chkUsePrinters = New System.Windows.Forms.CheckBox()
        Me.btnLoadPrinters = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnlFixedMachineID = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkBothSlipsOnSamePage = New System.Windows.Forms.CheckBox()
        Me.chkKiosk = New System.Windows.Forms.CheckBox()
        Me.chkClearQueryFields = New System.Windows.Forms.CheckBox()
        Me.chkServerDbRefresh = New System.Windows.Forms.CheckBox()
        Me.chkVirtualCanSee = New System.Windows.Forms.CheckBox()
        Me.chkID = New System.Windows.Forms.CheckBox()
        Me.chkCVV2 = New System.Windows.Forms.CheckBox()
        Me.chkZikuy = New System.Windows.Forms.CheckBox()
        Me.chkTashlumim = New System.Windows.Forms.CheckBox()
        Me.chkCreditType = New System.Windows.Forms.CheckBox()
        Me.chkPrivRef = New System.Windows.Forms.CheckBox()
        Me.chkISO = New System.Windows.Forms.CheckBox()
        Me.chkCurrency = New System.Windows.Forms.CheckBox()
        Me.txtMyPhone = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMerchantName = New System.Windows.Forms.TextBox()
        Me.txtMyMail = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbSlipPrinters = New System.Windows.Forms.ComboBox()
        Me.cmbReportPrinters = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSendRegistration = New System.Windows.Forms.Button()
        Me.btnReLoad = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtMachineID = New System.Windows.Forms.TextBox()
        Me.cmbSetupAccntDocType = New System.Windows.Forms.ComboBox()
        Me.cmbCalcHOK = New System.Windows.Forms.ComboBox()
        Me.Service = New System.Windows.Forms.TabPage()
        Me.btn_FlexInquiry = New System.Windows.Forms.Button()
        Me.btn_LocateIdentifyPinPad = New System.Windows.Forms.Button()
        Me.btn_DeletePinPadINI = New System.Windows.Forms.Button()
        Me.btnUsernamePassword = New System.Windows.Forms.Button()
        Me.btn_AccountIT = New System.Windows.Forms.Button()
        Me.LinkLabel_VERIFONE = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_UIC = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_PAX = New System.Windows.Forms.LinkLabel()
        Me.btnSelfPayModule = New System.Windows.Forms.Button()
        Me.btn_FlexTransmit = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn_FlexPair = New System.Windows.Forms.Button()
        Me.btn_ManageJ5 = New System.Windows.Forms.Button()
        Me.btn_ShowExternalTransFile = New System.Windows.Forms.Button()
        Me.btnRetrieveLastDUMP = New System.Windows.Forms.Button()
        Me.btnInitPP = New System.Windows.Forms.Button()
        Me.btnTermData = New System.Windows.Forms.Button()
        Me.btnEMV_CleanOldTokens = New System.Windows.Forms.Button()
        Me.chkEmvPrintDump = New System.Windows.Forms.CheckBox()
        Me.chkEmvOpenDump = New System.Windows.Forms.CheckBox()
        Me.btnEMV_LocalTransmit = New System.Windows.Forms.Button()
        Me.btnChkUpd = New System.Windows.Forms.Button()
        Me.btnSelfTransmit = New System.Windows.Forms.Button()
        Me.btnGetLicense = New System.Windows.Forms.Button()
        Me.btnTestUnZip = New System.Windows.Forms.Button()
        Me.About = New System.Windows.Forms.TabPage()
        Me.btn_Bridanex = New System.Windows.Forms.Button()
        Me.btn_Bridanex_WhatsNew = New System.Windows.Forms.Button()
        Me.lblBrandEmail = New System.Windows.Forms.LinkLabel()
        Me.lblBrandPhone = New System.Windows.Forms.Label()
        Me.txtPrintersList = New System.Windows.Forms.TextBox()
        Me.lblShowPrinters = New System.Windows.Forms.Label()
        Me.lblBrandSlogen = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BrandPic = New System.Windows.Forms.PictureBox()
        Me.BrandPic_ValteVan = New System.Windows.Forms.PictureBox()
        Me.BrandPic_RenvevikLin = New System.Windows.Forms.PictureBox()
        Me.BrandPic_Telnera = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblQA = New System.Windows.Forms.Label()
        Me.lblEMV_ErrorMSG = New System.Windows.Forms.Label()
        Me.TransAnsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorMsgTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblTransID = New System.Windows.Forms.Label()
        Me.lblPriorityLABEL = New System.Windows.Forms.Label()
        Me.link2TELNERA = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DemoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cmbTerminalsList = New System.Windows.Forms.ComboBox()
        Me.cmbTerminalsPasswords = New System.Windows.Forms.ComboBox()
        Me.chkLockTerminals = New System.Windows.Forms.CheckBox()
        Me.ZikuyWarningTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblPriorityIntIN = New System.Windows.Forms.Label()
        Me.lblTerminalName = New System.Windows.Forms.Label()
        Me.lblDB_ViewOnly = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lblRealTerminalNum = New System.Windows.Forms.Label()
        Me.lblLicType = New System.Windows.Forms.Label()
        Me.swLoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblLoadSW = New System.Windows.Forms.Label()
        Me.lblUpdateFound = New System.Windows.Forms.Label()
        Me.lblInvSys = New System.Windows.Forms.Label()
        Me.TimerEMV_Zikuy = New System.Windows.Forms.Timer(Me.components)
        Me.TimerEMV_ErrorMSG = New System.Windows.Forms.Timer(Me.components)
        Me.lblWsURL = New System.Windows.Forms.Label()
        Me.lblDemoWarning = New System.Windows.Forms.Label()
        Me.lblDebuggerMode = New System.Windows.Forms.Label()
        Me.lblBigDemoWarning = New System.Windows.Forms.Label()
        Me.lblTerminalsNums = New System.Windows.Forms.Label()
        Me.cmbRealTerminalNum = New System.Windows.Forms.ComboBox()
        Me.Timer_InitApp = New System.Windows.Forms.Timer(Me.components)
        Me.lblSystemType = New System.Windows.Forms.Label()
        Me.lblPriorityJ = New System.Windows.Forms.Label()
        Me.lblSystemMessage = New System.Windows.Forms.Label()
        Me.pic_LockSys = New System.Windows.Forms.PictureBox()
        Me.lbl_AccountNum = New System.Windows.Forms.Label()
        Me.txtEMV_ID = New GarbeRio.KTextBox()
        Me.txtEMV_PAN = New GarbeRio.KTextBox()
        Me.txtEMV_CVV2 = New GarbeRio.KTextBox()
        Me.txt_TakzivNum = New GarbeRio.KTextBox()
        Me.txtCashBack = New GarbeRio.KTextBox()
        Me.txtEMV_PrivRef = New GarbeRio.KTextBox()
        Me.txtEMV_ApprovalCode = New GarbeRio.KTextBox()
        Me.txtEMV_Tashlumim = New GarbeRio.KTextBox()
        Me.txtEMV_TashlumX = New GarbeRio.KTextBox()
        Me.txtEMV_Tashlum1 = New GarbeRio.KTextBox()
        Me.txtEMV_TransSum = New GarbeRio.KTextBox()
        Me.txtAsmachta2Query = New GarbeRio.KTextBox()
        Me.txtPrivRefJ5 = New GarbeRio.KTextBox()
        Me.txtIDj5 = New GarbeRio.KTextBox()
        Me.txtTransSumJ5 = New GarbeRio.KTextBox()
        Me.txtExpiryJ5 = New GarbeRio.KTextBox()
        Me.txtCardNumJ5 = New GarbeRio.KTextBox()
        Me.txtCvv2J5 = New GarbeRio.KTextBox()
        Me.KtxtTokenAltPAN = New GarbeRio.KTextBox()
        Me.KtxtCardNumToken = New GarbeRio.KTextBox()
        Me.txt_FlexTimeOut = New GarbeRio.KTextBox()
        Me.txtPOSnum = New GarbeRio.KTextBox()
        Me.KtxtVAT = New GarbeRio.KTextBox()
        Me.TabControl1.SuspendLayout()
        Me.EMV.SuspendLayout()
        Me.PanelEMV_Regular.SuspendLayout()
        CType(Me.btnEMV_ChangeDirection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Addendum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Takziv.SuspendLayout()
        Me.PanelEMV_Tashlumim.SuspendLayout()
        Me.PanelEMV_TransMsg.SuspendLayout()
        Me.TransResults.SuspendLayout()
        Me.TransResultsPanel.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ServerDB.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDOWN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Extended.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabTransFile.SuspendLayout()
        CType(Me.DGV_EMV_HokLlines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabJ5.SuspendLayout()
        Me.panelHOKinit.SuspendLayout()
        Me.TabToken.SuspendLayout()
        Me.TabClients.SuspendLayout()
        CType(Me.DGVCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabExport.SuspendLayout()
        Me.Settings.SuspendLayout()
        Me.SettingsPanel.SuspendLayout()
        Me.Service.SuspendLayout()
        Me.About.SuspendLayout()
        CType(Me.BrandPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrandPic_ValteVan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrandPic_RenvevikLin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrandPic_Telnera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_LockSys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.EMV)
        Me.TabControl1.Controls.Add(Me.TransResults)
        Me.TabControl1.Controls.Add(Me.ServerDB)
        Me.TabControl1.Controls.Add(Me.Extended)
        Me.TabControl1.Controls.Add(Me.Settings)
        Me.TabControl1.Controls.Add(Me.Service)
        Me.TabControl1.Controls.Add(Me.About)
        Me.TabControl1.Location = New System.Drawing.Point(12, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(814, 492)
        Me.TabControl1.TabIndex = 34
        Me.TabControl1.TabStop = False
        '
        'EMV
        '
        Me.EMV.BackColor = System.Drawing.Color.White
        Me.EMV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EMV.Controls.Add(Me.lbl_FlexReminder)
        Me.EMV.Controls.Add(Me.PanelEMV_Regular)
        Me.EMV.Controls.Add(Me.lbl_CardName)
        Me.EMV.Controls.Add(Me.btnEMV_ChangeDirection)
        Me.EMV.Controls.Add(Me.btn_Addendum)
        Me.EMV.Controls.Add(Me.lbl_PrivateRemark)
        Me.EMV.Controls.Add(Me.Pnl_Takziv)
        Me.EMV.Controls.Add(Me.lbl_PrivRefWarn)
        Me.EMV.Controls.Add(Me.lbl_tPassword)
        Me.EMV.Controls.Add(Me.Label48)
        Me.EMV.Controls.Add(Me.lblFlexCreditMsg)
        Me.EMV.Controls.Add(Me.lblPinPadDesc)
        Me.EMV.Controls.Add(Me.ChkCNP_Signature)
        Me.EMV.Controls.Add(Me.ChkCNP_Telephone)
        Me.EMV.Controls.Add(Me.cmbZws)
        Me.EMV.Controls.Add(Me.lblCashBack)
        Me.EMV.Controls.Add(Me.txtCashBack)
        Me.EMV.Controls.Add(Me.cmbTranType)
        Me.EMV.Controls.Add(Me.cmbCreditType)
        Me.EMV.Controls.Add(Me.txtEMV_PrivRef)
        Me.EMV.Controls.Add(Me.btnBridanexEMV)
        Me.EMV.Controls.Add(Me.lblPinPadID)
        Me.EMV.Controls.Add(Me.RadioEMV_Regular)
        Me.EMV.Controls.Add(Me.RadioEMV_PinPad)
        Me.EMV.Controls.Add(Me.txtEMV_ApprovalCode)
        Me.EMV.Controls.Add(Me.Label35)
        Me.EMV.Controls.Add(Me.PanelEMV_Tashlumim)
        Me.EMV.Controls.Add(Me.Label34)
        Me.EMV.Controls.Add(Me.Label32)
        Me.EMV.Controls.Add(Me.cmbCurrency)
        Me.EMV.Controls.Add(Me.btnEMV_OK)
        Me.EMV.Controls.Add(Me.btnEMV_Cancel)
        Me.EMV.Controls.Add(Me.Label31)
        Me.EMV.Controls.Add(Me.Label30)
        Me.EMV.Controls.Add(Me.lblEMV_ZikuyWarning)
        Me.EMV.Controls.Add(Me.chkEMV_Zikuy)
        Me.EMV.Controls.Add(Me.txtEMV_TransSum)
        Me.EMV.Controls.Add(Me.Label33)
        Me.EMV.Controls.Add(Me.PanelEMV_TransMsg)
        Me.EMV.Location = New System.Drawing.Point(4, 22)
        Me.EMV.Name = "EMV"
        Me.EMV.Size = New System.Drawing.Size(806, 466)
        Me.EMV.TabIndex = 8
        Me.EMV.Text = "ביצוע עסקה"
        '
        'lbl_FlexReminder
        '
        Me.lbl_FlexReminder.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_FlexReminder.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_FlexReminder.Location = New System.Drawing.Point(7, 307)
        Me.lbl_FlexReminder.Name = "lbl_FlexReminder"
        Me.lbl_FlexReminder.Size = New System.Drawing.Size(792, 110)
        Me.lbl_FlexReminder.TabIndex = 1527
        Me.lbl_FlexReminder.Text = "שים לב שלוגו Contoso מופיע על צג המסופון" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "אם אינו מו" &
    "פיע - אל תבצע עסקה" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "המסופון אינו מוגדר נכון - פנה לת" &
    "מיכה טכנית"
        Me.lbl_FlexReminder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_FlexReminder.Visible = False
        '
        'PanelEMV_Regular
        '
        Me.PanelEMV_Regular.Controls.Add(Me.RadioCVV2_NotPrinted)
        Me.PanelEMV_Regular.Controls.Add(Me.RadioCVV2_NotReadable)
        Me.PanelEMV_Regular.Controls.Add(Me.txtEMV_ID)
        Me.PanelEMV_Regular.Controls.Add(Me.Label44)
        Me.PanelEMV_Regular.Controls.Add(Me.cmbEMV_ExpiryMonth)
        Me.PanelEMV_Regular.Controls.Add(Me.cmbEMV_ExpiryYear)
        Me.PanelEMV_Regular.Controls.Add(Me.txtEMV_PAN)
        Me.PanelEMV_Regular.Controls.Add(Me.txtEMV_CVV2)
        Me.PanelEMV_Regular.Controls.Add(Me.Label36)
        Me.PanelEMV_Regular.Controls.Add(Me.Label40)
        Me.PanelEMV_Regular.Controls.Add(Me.Label42)
        Me.PanelEMV_Regular.Location = New System.Drawing.Point(14, 303)
        Me.PanelEMV_Regular.Name = "PanelEMV_Regular"
        Me.PanelEMV_Regular.Size = New System.Drawing.Size(779, 101)
        Me.PanelEMV_Regular.TabIndex = 1512
        '
        'RadioCVV2_NotPrinted
        '
        Me.RadioCVV2_NotPrinted.AutoSize = True
        Me.RadioCVV2_NotPrinted.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadioCVV2_NotPrinted.Location = New System.Drawing.Point(427, 73)
        Me.RadioCVV2_NotPrinted.Name = "RadioCVV2_NotPrinted"
        Me.RadioCVV2_NotPrinted.Size = New System.Drawing.Size(68, 20)
        Me.RadioCVV2_NotPrinted.TabIndex = 1520
        Me.RadioCVV2_NotPrinted.Text = "לא קיים"
        Me.RadioCVV2_NotPrinted.UseVisualStyleBackColor = True
        '
        'RadioCVV2_NotReadable
        '
        Me.RadioCVV2_NotReadable.AutoSize = True
        Me.RadioCVV2_NotReadable.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadioCVV2_NotReadable.Location = New System.Drawing.Point(424, 54)
        Me.RadioCVV2_NotReadable.Name = "RadioCVV2_NotReadable"
        Me.RadioCVV2_NotReadable.Size = New System.Drawing.Size(71, 20)
        Me.RadioCVV2_NotReadable.TabIndex = 1519
        Me.RadioCVV2_NotReadable.Text = "לא קריא"
        Me.RadioCVV2_NotReadable.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(271, 57)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(58, 32)
        Me.Label44.TabIndex = 1518
        Me.Label44.Text = "ת.ז."
        '
        'cmbEMV_ExpiryMonth
        '
        Me.cmbEMV_ExpiryMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEMV_ExpiryMonth.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbEMV_ExpiryMonth.FormattingEnabled = True
        Me.cmbEMV_ExpiryMonth.Location = New System.Drawing.Point(49, 10)
        Me.cmbEMV_ExpiryMonth.Name = "cmbEMV_ExpiryMonth"
        Me.cmbEMV_ExpiryMonth.Size = New System.Drawing.Size(55, 40)
        Me.cmbEMV_ExpiryMonth.TabIndex = 1517
        Me.cmbEMV_ExpiryMonth.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmbEMV_ExpiryMonth, "תוקף הכרטיס - חודש")
        '
        'cmbEMV_ExpiryYear
        '
        Me.cmbEMV_ExpiryYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEMV_ExpiryYear.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbEMV_ExpiryYear.FormattingEnabled = True
        Me.cmbEMV_ExpiryYear.Location = New System.Drawing.Point(110, 10)
        Me.cmbEMV_ExpiryYear.Name = "cmbEMV_ExpiryYear"
        Me.cmbEMV_ExpiryYear.Size = New System.Drawing.Size(89, 40)
        Me.cmbEMV_ExpiryYear.TabIndex = 1516
        Me.cmbEMV_ExpiryYear.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmbEMV_ExpiryYear, "תוקף הכרטיס - שנה")
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(667, 62)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(118, 32)
        Me.Label36.TabIndex = 1512
        Me.Label36.Text = "קוד אימות"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(205, 13)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 32)
        Me.Label40.TabIndex = 1511
        Me.Label40.Text = "תוקף"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(639, 13)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(148, 32)
        Me.Label42.TabIndex = 1510
        Me.Label42.Text = "מספר כרטיס"
        '
        'lbl_CardName
        '
        Me.lbl_CardName.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_CardName.ForeColor = System.Drawing.Color.Teal
        Me.lbl_CardName.Location = New System.Drawing.Point(358, 406)
        Me.lbl_CardName.Name = "lbl_CardName"
        Me.lbl_CardName.Size = New System.Drawing.Size(441, 30)
        Me.lbl_CardName.TabIndex = 1533
        Me.lbl_CardName.Text = "שם כרטיס"
        Me.lbl_CardName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEMV_ChangeDirection
        '
        Me.btnEMV_ChangeDirection.Image = My.Resources.Resources.TextDirections
        Me.btnEMV_ChangeDirection.Location = New System.Drawing.Point(136, 224)
        Me.btnEMV_ChangeDirection.Name = "btnEMV_ChangeDirection"
        Me.btnEMV_ChangeDirection.Size = New System.Drawing.Size(35, 35)
        Me.btnEMV_ChangeDirection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnEMV_ChangeDirection.TabIndex = 1532
        Me.btnEMV_ChangeDirection.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnEMV_ChangeDirection, "היפוך כיוון לשדה הערה לעסקה")
        '
        'btn_Addendum
        '
        Me.btn_Addendum.Image = My.Resources.Resources.download
        Me.btn_Addendum.Location = New System.Drawing.Point(93, 224)
        Me.btn_Addendum.Name = "btn_Addendum"
        Me.btn_Addendum.Size = New System.Drawing.Size(35, 35)
        Me.btn_Addendum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btn_Addendum.TabIndex = 1531
        Me.btn_Addendum.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_Addendum, "חלונית לקליטת הערה פרטית")
        '
        'lbl_PrivateRemark
        '
        Me.lbl_PrivateRemark.AutoSize = True
        Me.lbl_PrivateRemark.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_PrivateRemark.Location = New System.Drawing.Point(11, 244)
        Me.lbl_PrivateRemark.Name = "lbl_PrivateRemark"
        Me.lbl_PrivateRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_PrivateRemark.Size = New System.Drawing.Size(88, 15)
        Me.lbl_PrivateRemark.TabIndex = 1530
        Me.lbl_PrivateRemark.Text = "PrivateRemark"
        Me.lbl_PrivateRemark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_PrivateRemark.Visible = False
        '
        'Pnl_Takziv
        '
        Me.Pnl_Takziv.BackColor = System.Drawing.Color.Moccasin
        Me.Pnl_Takziv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_Takziv.Controls.Add(Me.lbl_TakzivName)
        Me.Pnl_Takziv.Controls.Add(Me.btn_TakzivOK)
        Me.Pnl_Takziv.Controls.Add(Me.txt_TakzivNum)
        Me.Pnl_Takziv.Controls.Add(Me.Label51)
        Me.Pnl_Takziv.Location = New System.Drawing.Point(13, 4)
        Me.Pnl_Takziv.Name = "Pnl_Takziv"
        Me.Pnl_Takziv.Size = New System.Drawing.Size(362, 70)
        Me.Pnl_Takziv.TabIndex = 1528
        Me.Pnl_Takziv.Visible = False
        '
        'lbl_TakzivName
        '
        Me.lbl_TakzivName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_TakzivName.Location = New System.Drawing.Point(15, 43)
        Me.lbl_TakzivName.Name = "lbl_TakzivName"
        Me.lbl_TakzivName.Size = New System.Drawing.Size(224, 18)
        Me.lbl_TakzivName.TabIndex = 3
        Me.lbl_TakzivName.Text = "שם"
        '
        'btn_TakzivOK
        '
        Me.btn_TakzivOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_TakzivOK.Location = New System.Drawing.Point(275, 38)
        Me.btn_TakzivOK.Name = "btn_TakzivOK"
        Me.btn_TakzivOK.Size = New System.Drawing.Size(75, 23)
        Me.btn_TakzivOK.TabIndex = 2
        Me.btn_TakzivOK.Text = "שלוף"
        Me.btn_TakzivOK.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label51.Location = New System.Drawing.Point(258, 9)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(95, 18)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "מספר חשבון"
        '
        'lbl_PrivRefWarn
        '
        Me.lbl_PrivRefWarn.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_PrivRefWarn.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_PrivRefWarn.Location = New System.Drawing.Point(358, 431)
        Me.lbl_PrivRefWarn.Name = "lbl_PrivRefWarn"
        Me.lbl_PrivRefWarn.Size = New System.Drawing.Size(441, 30)
        Me.lbl_PrivRefWarn.TabIndex = 1518
        Me.lbl_PrivRefWarn.Text = "אין להזין סימנים אסורים  > < &&"
        Me.lbl_PrivRefWarn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_PrivRefWarn.Visible = False
        '
        'lbl_tPassword
        '
        Me.lbl_tPassword.AutoSize = True
        Me.lbl_tPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_tPassword.Location = New System.Drawing.Point(262, 431)
        Me.lbl_tPassword.Name = "lbl_tPassword"
        Me.lbl_tPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_tPassword.Size = New System.Drawing.Size(50, 12)
        Me.lbl_tPassword.TabIndex = 1526
        Me.lbl_tPassword.Text = "tPassword"
        Me.lbl_tPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(278, 82)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(117, 32)
        Me.Label48.TabIndex = 1525
        Me.Label48.Text = "סוג עסקה"
        '
        'lblFlexCreditMsg
        '
        Me.lblFlexCreditMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblFlexCreditMsg.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFlexCreditMsg.ForeColor = System.Drawing.Color.Black
        Me.lblFlexCreditMsg.Location = New System.Drawing.Point(483, 129)
        Me.lblFlexCreditMsg.Name = "lblFlexCreditMsg"
        Me.lblFlexCreditMsg.Size = New System.Drawing.Size(239, 32)
        Me.lblFlexCreditMsg.TabIndex = 1524
        Me.lblFlexCreditMsg.Text = "מתנהל במסופון"
        Me.lblFlexCreditMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFlexCreditMsg.Visible = False
        '
        'lblPinPadDesc
        '
        Me.lblPinPadDesc.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblPinPadDesc.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPinPadDesc.Location = New System.Drawing.Point(443, 9)
        Me.lblPinPadDesc.Name = "lblPinPadDesc"
        Me.lblPinPadDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPinPadDesc.Size = New System.Drawing.Size(151, 27)
        Me.lblPinPadDesc.TabIndex = 1516
        Me.lblPinPadDesc.Text = "(Flex PinPad)"
        Me.lblPinPadDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkCNP_Signature
        '
        Me.ChkCNP_Signature.AutoSize = True
        Me.ChkCNP_Signature.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ChkCNP_Signature.Location = New System.Drawing.Point(444, 39)
        Me.ChkCNP_Signature.Name = "ChkCNP_Signature"
        Me.ChkCNP_Signature.Size = New System.Drawing.Size(68, 22)
        Me.ChkCNP_Signature.TabIndex = 1523
        Me.ChkCNP_Signature.Text = "חתימה"
        Me.ChkCNP_Signature.UseVisualStyleBackColor = True
        '
        'ChkCNP_Telephone
        '
        Me.ChkCNP_Telephone.AutoSize = True
        Me.ChkCNP_Telephone.Checked = True
        Me.ChkCNP_Telephone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCNP_Telephone.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ChkCNP_Telephone.Location = New System.Drawing.Point(517, 39)
        Me.ChkCNP_Telephone.Name = "ChkCNP_Telephone"
        Me.ChkCNP_Telephone.Size = New System.Drawing.Size(76, 22)
        Me.ChkCNP_Telephone.TabIndex = 1522
        Me.ChkCNP_Telephone.Text = "טלפונית"
        Me.ChkCNP_Telephone.UseVisualStyleBackColor = True
        '
        'cmbZws
        '
        Me.cmbZws.AutoCompleteCustomSource.AddRange(New String() {"Dev", "Dev2", "Local-Debug", "Local-IIS"})
        Me.cmbZws.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZws.FormattingEnabled = True
        Me.cmbZws.Items.AddRange(New Object() {"Dev", "Dev2", "Local-Dubug", "Local-IIS"})
        Me.cmbZws.Location = New System.Drawing.Point(15, 294)
        Me.cmbZws.Name = "cmbZws"
        Me.cmbZws.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbZws.Size = New System.Drawing.Size(104, 21)
        Me.cmbZws.TabIndex = 1521
        '
        'lblCashBack
        '
        Me.lblCashBack.AutoSize = True
        Me.lblCashBack.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCashBack.Location = New System.Drawing.Point(278, 268)
        Me.lblCashBack.Name = "lblCashBack"
        Me.lblCashBack.Size = New System.Drawing.Size(142, 32)
        Me.lblCashBack.TabIndex = 1519
        Me.lblCashBack.Text = "סכום להחזר"
        Me.lblCashBack.Visible = False
        '
        'cmbTranType
        '
        Me.cmbTranType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTranType.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbTranType.FormattingEnabled = True
        Me.cmbTranType.Location = New System.Drawing.Point(14, 80)
        Me.cmbTranType.Name = "cmbTranType"
        Me.cmbTranType.Size = New System.Drawing.Size(258, 40)
        Me.cmbTranType.TabIndex = 1517
        Me.cmbTranType.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmbTranType, "סוג העסקה")
        '
        'cmbCreditType
        '
        Me.cmbCreditType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditType.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbCreditType.FormattingEnabled = True
        Me.cmbCreditType.Items.AddRange(New Object() {"רגיל", "תשלומים", "קרדיט"})
        Me.cmbCreditType.Location = New System.Drawing.Point(360, 126)
        Me.cmbCreditType.Name = "cmbCreditType"
        Me.cmbCreditType.Size = New System.Drawing.Size(351, 40)
        Me.cmbCreditType.TabIndex = 151
        Me.cmbCreditType.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmbCreditType, "סוג האשראי לעסקה")
        '
        'btnBridanexEMV
        '
        Me.btnBridanexEMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnBridanexEMV.ForeColor = System.Drawing.Color.Red
        Me.btnBridanexEMV.Location = New System.Drawing.Point(14, 269)
        Me.btnBridanexEMV.Name = "btnBridanexEMV"
        Me.btnBridanexEMV.Size = New System.Drawing.Size(75, 23)
        Me.btnBridanexEMV.TabIndex = 1516
        Me.btnBridanexEMV.TabStop = False
        Me.btnBridanexEMV.Text = "Bridanex Fill"
        Me.btnBridanexEMV.UseVisualStyleBackColor = True
        '
        'lblPinPadID
        '
        Me.lblPinPadID.AutoSize = True
        Me.lblPinPadID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblPinPadID.Location = New System.Drawing.Point(12, 221)
        Me.lblPinPadID.Name = "lblPinPadID"
        Me.lblPinPadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPinPadID.Size = New System.Drawing.Size(68, 15)
        Me.lblPinPadID.TabIndex = 1514
        Me.lblPinPadID.Text = "NO PinPad"
        Me.lblPinPadID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPinPadID.Visible = False
        '
        'RadioEMV_Regular
        '
        Me.RadioEMV_Regular.AutoSize = True
        Me.RadioEMV_Regular.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadioEMV_Regular.Location = New System.Drawing.Point(595, 34)
        Me.RadioEMV_Regular.Name = "RadioEMV_Regular"
        Me.RadioEMV_Regular.Size = New System.Drawing.Size(199, 26)
        Me.RadioEMV_Regular.TabIndex = 1511
        Me.RadioEMV_Regular.Text = "עסקה ""רגילה"" (הקלדה)"
        Me.ToolTip1.SetToolTip(Me.RadioEMV_Regular, "בחר לביצוע עסקת הקלדה")
        Me.RadioEMV_Regular.UseVisualStyleBackColor = True
        '
        'RadioEMV_PinPad
        '
        Me.RadioEMV_PinPad.AutoSize = True
        Me.RadioEMV_PinPad.Checked = True
        Me.RadioEMV_PinPad.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.RadioEMV_PinPad.Location = New System.Drawing.Point(586, 10)
        Me.RadioEMV_PinPad.Name = "RadioEMV_PinPad"
        Me.RadioEMV_PinPad.Size = New System.Drawing.Size(208, 26)
        Me.RadioEMV_PinPad.TabIndex = 1510
        Me.RadioEMV_PinPad.TabStop = True
        Me.RadioEMV_PinPad.Text = "עסקה באמצעות PinPad"
        Me.ToolTip1.SetToolTip(Me.RadioEMV_PinPad, "בחר לביצוע עסקה באמצעות מסופון")
        Me.RadioEMV_PinPad.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(682, 268)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(118, 32)
        Me.Label35.TabIndex = 1508
        Me.Label35.Text = "קוד אישור"
        '
        'PanelEMV_Tashlumim
        '
        Me.PanelEMV_Tashlumim.Controls.Add(Me.txtEMV_Tashlumim)
        Me.PanelEMV_Tashlumim.Controls.Add(Me.txtEMV_TashlumX)
        Me.PanelEMV_Tashlumim.Controls.Add(Me.txtEMV_Tashlum1)
        Me.PanelEMV_Tashlumim.Controls.Add(Me.Label37)
        Me.PanelEMV_Tashlumim.Controls.Add(Me.Label38)
        Me.PanelEMV_Tashlumim.Controls.Add(Me.Label39)
        Me.PanelEMV_Tashlumim.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.PanelEMV_Tashlumim.Location = New System.Drawing.Point(7, 169)
        Me.PanelEMV_Tashlumim.Name = "PanelEMV_Tashlumim"
        Me.PanelEMV_Tashlumim.Size = New System.Drawing.Size(792, 55)
        Me.PanelEMV_Tashlumim.TabIndex = 1507
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(113, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(114, 32)
        Me.Label37.TabIndex = 1506
        Me.Label37.Text = "תש' קבוע"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(374, 9)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(124, 32)
        Me.Label38.TabIndex = 1505
        Me.Label38.Text = "תש' ראשון"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(617, 9)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(177, 32)
        Me.Label39.TabIndex = 1504
        Me.Label39.Text = "מספר תשלומים"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(646, 224)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(157, 32)
        Me.Label34.TabIndex = 155
        Me.Label34.Text = "הערה לעסקה"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(717, 129)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 32)
        Me.Label32.TabIndex = 153
        Me.Label32.Text = "אשראי"
        '
        'cmbCurrency
        '
        Me.cmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrency.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Location = New System.Drawing.Point(14, 126)
        Me.cmbCurrency.Name = "cmbCurrency"
        Me.cmbCurrency.Size = New System.Drawing.Size(258, 40)
        Me.cmbCurrency.TabIndex = 152
        Me.cmbCurrency.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmbCurrency, "מטבע העסקה")
        '
        'btnEMV_OK
        '
        Me.btnEMV_OK.BackColor = System.Drawing.Color.Green
        Me.btnEMV_OK.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnEMV_OK.ForeColor = System.Drawing.Color.Black
        Me.btnEMV_OK.Location = New System.Drawing.Point(151, 408)
        Me.btnEMV_OK.Name = "btnEMV_OK"
        Me.btnEMV_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEMV_OK.Size = New System.Drawing.Size(105, 50)
        Me.btnEMV_OK.TabIndex = 1505
        Me.btnEMV_OK.TabStop = False
        Me.btnEMV_OK.Text = "בצע"
        Me.ToolTip1.SetToolTip(Me.btnEMV_OK, "בצע את הפעולה")
        Me.btnEMV_OK.UseVisualStyleBackColor = False
        '
        'btnEMV_Cancel
        '
        Me.btnEMV_Cancel.BackColor = System.Drawing.Color.Red
        Me.btnEMV_Cancel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnEMV_Cancel.ForeColor = System.Drawing.Color.Black
        Me.btnEMV_Cancel.Location = New System.Drawing.Point(14, 409)
        Me.btnEMV_Cancel.Name = "btnEMV_Cancel"
        Me.btnEMV_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEMV_Cancel.Size = New System.Drawing.Size(105, 50)
        Me.btnEMV_Cancel.TabIndex = 1506
        Me.btnEMV_Cancel.TabStop = False
        Me.btnEMV_Cancel.Text = "בטל"
        Me.ToolTip1.SetToolTip(Me.btnEMV_Cancel, "אפס את שדות הקלט")
        Me.btnEMV_Cancel.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(656, 588)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(127, 32)
        Me.Label31.TabIndex = 134
        Me.Label31.Text = "קוד אישור"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label30.Location = New System.Drawing.Point(734, 83)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 32)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "סכום"
        '
        'lblEMV_ZikuyWarning
        '
        Me.lblEMV_ZikuyWarning.AutoSize = True
        Me.lblEMV_ZikuyWarning.BackColor = System.Drawing.Color.Yellow
        Me.lblEMV_ZikuyWarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEMV_ZikuyWarning.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblEMV_ZikuyWarning.ForeColor = System.Drawing.Color.Red
        Me.lblEMV_ZikuyWarning.Location = New System.Drawing.Point(429, 82)
        Me.lblEMV_ZikuyWarning.Name = "lblEMV_ZikuyWarning"
        Me.lblEMV_ZikuyWarning.Size = New System.Drawing.Size(41, 34)
        Me.lblEMV_ZikuyWarning.TabIndex = 3
        Me.lblEMV_ZikuyWarning.Text = " ! "
        Me.lblEMV_ZikuyWarning.Visible = False
        '
        'chkEMV_Zikuy
        '
        Me.chkEMV_Zikuy.AutoSize = True
        Me.chkEMV_Zikuy.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkEMV_Zikuy.Location = New System.Drawing.Point(472, 82)
        Me.chkEMV_Zikuy.Name = "chkEMV_Zikuy"
        Me.chkEMV_Zikuy.Size = New System.Drawing.Size(74, 36)
        Me.chkEMV_Zikuy.TabIndex = 2
        Me.chkEMV_Zikuy.TabStop = False
        Me.chkEMV_Zikuy.Text = "זיכוי"
        Me.ToolTip1.SetToolTip(Me.chkEMV_Zikuy, "סמן לבחירת עסקת זיכוי")
        Me.chkEMV_Zikuy.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(275, 129)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 32)
        Me.Label33.TabIndex = 154
        Me.Label33.Text = "מטבע"
        '
        'PanelEMV_TransMsg
        '
        Me.PanelEMV_TransMsg.BackColor = System.Drawing.Color.SandyBrown
        Me.PanelEMV_TransMsg.Controls.Add(Me.lblEMV_TransMsg)
        Me.PanelEMV_TransMsg.Location = New System.Drawing.Point(48, 47)
        Me.PanelEMV_TransMsg.Name = "PanelEMV_TransMsg"
        Me.PanelEMV_TransMsg.Size = New System.Drawing.Size(341, 27)
        Me.PanelEMV_TransMsg.TabIndex = 1513
        Me.PanelEMV_TransMsg.Visible = False
        '
        'lblEMV_TransMsg
        '
        Me.lblEMV_TransMsg.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblEMV_TransMsg.Location = New System.Drawing.Point(30, 48)
        Me.lblEMV_TransMsg.Name = "lblEMV_TransMsg"
        Me.lblEMV_TransMsg.Size = New System.Drawing.Size(552, 239)
        Me.lblEMV_TransMsg.TabIndex = 0
        Me.lblEMV_TransMsg.Text = "Label43"
        Me.lblEMV_TransMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TransResults
        '
        Me.TransResults.BackColor = System.Drawing.Color.White
        Me.TransResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TransResults.Controls.Add(Me.TransResultsPanel)
        Me.TransResults.Controls.Add(Me.lblTransResult)
        Me.TransResults.Location = New System.Drawing.Point(4, 22)
        Me.TransResults.Name = "TransResults"
        Me.TransResults.Padding = New System.Windows.Forms.Padding(3)
        Me.TransResults.Size = New System.Drawing.Size(806, 466)
        Me.TransResults.TabIndex = 1
        Me.TransResults.Text = "תוצאות עסקה"
        '
        'TransResultsPanel
        '
        Me.TransResultsPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TransResultsPanel.Controls.Add(Me.btn_InvoiceReciept)
        Me.TransResultsPanel.Controls.Add(Me.txtMNote)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransType)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransCardBrand)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransTashlumimEach)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransTashlumimFirst)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransTashlumimNum)
        Me.TransResultsPanel.Controls.Add(Me.btnCheckEZ)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransSUM)
        Me.TransResultsPanel.Controls.Add(Me.lblSavedPrevTransPAN)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
