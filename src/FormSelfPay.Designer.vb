<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelfPay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelfPay))
        Me.lblMerchantName = New System.Windows.Forms.Label()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtTerminalNum = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblMerchantEmail = New System.Windows.Forms.Label()
        Me.lblWS_URL = New System.Windows.Forms.Label()
        Me.btnBridanex = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlZikuyWarning = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.chkZikuy = New System.Windows.Forms.CheckBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvSelfPay = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTransID = New System.Windows.Forms.TextBox()
        Me.cmbOpCodes = New System.Windows.Forms.ComboBox()
        Me.lblDemoWarning = New System.Windows.Forms.Label()
        Me.cmbCurrency = New System.Windows.Forms.ComboBox()
        Me.lblSavedOP = New System.Windows.Forms.Label()
        Me.lblRecordsCount = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkShowCnote = New System.Windows.Forms.CheckBox()
        Me.chkShowMnote = New System.Windows.Forms.CheckBox()
        Me.btnShowTransNote = New System.Windows.Forms.Button()
        Me.panelAlert = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnSelfPayDGV = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbCreditType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chk_SendClientVoucherCopy = New System.Windows.Forms.CheckBox()
        Me.txtMerchantMsg = New GarbeRio.KTextBox()
        Me.txtPaymentLimit = New GarbeRio.KTextBox()
        Me.txtCustomerEmail = New GarbeRio.KTextBox()
        Me.txtCustomerName = New GarbeRio.KTextBox()
        Me.txtPrmX = New GarbeRio.KTextBox()
        Me.txtTashlumim = New GarbeRio.KTextBox()
        Me.txtTransSum = New GarbeRio.KTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chk_MultiNoCustomerVoucher2Merchant = New System.Windows.Forms.CheckBox()
        Me.lbl_InputFileName = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.chk_FileOK = New System.Windows.Forms.CheckBox()
        Me.btn_ProcessFile = New System.Windows.Forms.Button()
        Me.btn_LoadFile = New System.Windows.Forms.Button()
        Me.lbl_RecordsCounter = New System.Windows.Forms.Label()
        Me.dgv_MultiSelfPay = New System.Windows.Forms.DataGridView()
        Me.LineNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumOfPayments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentsType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Currency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrivRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentDaysLimit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MerchantMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Warning = New System.Windows.Forms.Label()
        Me.pnlLogin.SuspendLayout()
        Me.pnlZikuyWarning.SuspendLayout()
        CType(Me.dgvSelfPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv_MultiSelfPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMerchantName
        '
        Me.lblMerchantName.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMerchantName.ForeColor = System.Drawing.Color.Teal
        Me.lblMerchantName.Location = New System.Drawing.Point(4, 4)
        Me.lblMerchantName.Name = "lblMerchantName"
        Me.lblMerchantName.Size = New System.Drawing.Size(840, 28)
        Me.lblMerchantName.TabIndex = 66
        Me.lblMerchantName.Text = "שם בית העסק"
        Me.lblMerchantName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLogin
        '
        Me.pnlLogin.Controls.Add(Me.txtPassword)
        Me.pnlLogin.Controls.Add(Me.txtTerminalNum)
        Me.pnlLogin.Controls.Add(Me.lblMerchantName)
        Me.pnlLogin.Controls.Add(Me.Label12)
        Me.pnlLogin.Controls.Add(Me.Label13)
        Me.pnlLogin.Controls.Add(Me.lblMerchantEmail)
        Me.pnlLogin.Location = New System.Drawing.Point(11, 40)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(848, 71)
        Me.pnlLogin.TabIndex = 6
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(334, 36)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(204, 20)
        Me.txtPassword.TabIndex = 69
        Me.txtPassword.Visible = False
        '
        'txtTerminalNum
        '
        Me.txtTerminalNum.Enabled = False
        Me.txtTerminalNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTerminalNum.Location = New System.Drawing.Point(620, 36)
        Me.txtTerminalNum.Name = "txtTerminalNum"
        Me.txtTerminalNum.Size = New System.Drawing.Size(116, 26)
        Me.txtTerminalNum.TabIndex = 68
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(544, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "סיסמא"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label13.Location = New System.Drawing.Point(742, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 20)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "מספר מסוף"
        '
        'lblMerchantEmail
        '
        Me.lblMerchantEmail.AutoSize = True
        Me.lblMerchantEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMerchantEmail.Location = New System.Drawing.Point(26, 39)
        Me.lblMerchantEmail.Name = "lblMerchantEmail"
        Me.lblMerchantEmail.Size = New System.Drawing.Size(115, 20)
        Me.lblMerchantEmail.TabIndex = 67
        Me.lblMerchantEmail.Text = "MerchantEmail"
        '
        'lblWS_URL
        '
        Me.lblWS_URL.Location = New System.Drawing.Point(298, 395)
        Me.lblWS_URL.Name = "lblWS_URL"
        Me.lblWS_URL.Size = New System.Drawing.Size(473, 19)
        Me.lblWS_URL.TabIndex = 76
        Me.lblWS_URL.Text = "WS URL"
        Me.lblWS_URL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBridanex
        '
        Me.btnBridanex.Location = New System.Drawing.Point(83, 222)
        Me.btnBridanex.Name = "btnBridanex"
        Me.btnBridanex.Size = New System.Drawing.Size(96, 34)
        Me.btnBridanex.TabIndex = 75
        Me.btnBridanex.Text = "BridanexFill"
        Me.btnBridanex.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(298, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 20)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "(0 = ללא מגבלה)"
        '
        'pnlZikuyWarning
        '
        Me.pnlZikuyWarning.BackColor = System.Drawing.Color.Red
        Me.pnlZikuyWarning.Controls.Add(Me.Label2)
        Me.pnlZikuyWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlZikuyWarning.Location = New System.Drawing.Point(24, 34)
        Me.pnlZikuyWarning.Name = "pnlZikuyWarning"
        Me.pnlZikuyWarning.Size = New System.Drawing.Size(222, 64)
        Me.pnlZikuyWarning.TabIndex = 73
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(3, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 39)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "זיכוי"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTitle.Location = New System.Drawing.Point(19, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(836, 36)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "יצירה וניהול שוברי עסקאות בשירות עצמי"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkZikuy
        '
        Me.chkZikuy.AutoSize = True
        Me.chkZikuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkZikuy.Location = New System.Drawing.Point(298, 36)
        Me.chkZikuy.Name = "chkZikuy"
        Me.chkZikuy.Size = New System.Drawing.Size(57, 24)
        Me.chkZikuy.TabIndex = 72
        Me.chkZikuy.TabStop = False
        Me.chkZikuy.Text = "זיכוי"
        Me.chkZikuy.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnClear.Location = New System.Drawing.Point(147, 382)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(99, 43)
        Me.btnClear.TabIndex = 70
        Me.btnClear.Text = "נקה שדות"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(24, 382)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 43)
        Me.btnOK.TabIndex = 71
        Me.btnOK.Text = "אשר"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(753, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "קוד פעולה"
        '
        'dgvSelfPay
        '
        Me.dgvSelfPay.AllowUserToAddRows = False
        Me.dgvSelfPay.AllowUserToDeleteRows = False
        Me.dgvSelfPay.AllowUserToResizeColumns = False
        Me.dgvSelfPay.AllowUserToResizeRows = False
        Me.dgvSelfPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelfPay.Location = New System.Drawing.Point(26, 49)
        Me.dgvSelfPay.MultiSelect = False
        Me.dgvSelfPay.Name = "dgvSelfPay"
        Me.dgvSelfPay.ReadOnly = True
        Me.dgvSelfPay.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvSelfPay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelfPay.Size = New System.Drawing.Size(787, 366)
        Me.dgvSelfPay.TabIndex = 57
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label14.Location = New System.Drawing.Point(731, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 20)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "מטבע"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(692, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 20)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "סכום השובר"
        '
        'txtTransID
        '
        Me.txtTransID.Location = New System.Drawing.Point(302, 420)
        Me.txtTransID.Name = "txtTransID"
        Me.txtTransID.ReadOnly = True
        Me.txtTransID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTransID.Size = New System.Drawing.Size(340, 20)
        Me.txtTransID.TabIndex = 52
        Me.txtTransID.TabStop = False
        Me.txtTransID.Visible = False
        '
        'cmbOpCodes
        '
        Me.cmbOpCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOpCodes.FormattingEnabled = True
        Me.cmbOpCodes.Items.AddRange(New Object() {"1 - שלוף עסקה לפי מזהה", "2 - שלוף את כל העסקאות המשולמות", "3 - שלוף את כל העסקאות הפתוחות", "4 - שלוף את כל העסקאות", "5 - מחק את כל העסקאות שלא שולמו", "6 - מחק את כל העסקאות ששולמו", "7 מחק את כל העסקאות", "8 - מחק עסקה לפי מזהה"})
        Me.cmbOpCodes.Location = New System.Drawing.Point(446, 12)
        Me.cmbOpCodes.Name = "cmbOpCodes"
        Me.cmbOpCodes.Size = New System.Drawing.Size(295, 21)
        Me.cmbOpCodes.TabIndex = 56
        '
        'lblDemoWarning
        '
        Me.lblDemoWarning.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDemoWarning.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblDemoWarning.Location = New System.Drawing.Point(12, 590)
        Me.lblDemoWarning.Name = "lblDemoWarning"
        Me.lblDemoWarning.Size = New System.Drawing.Size(847, 29)
        Me.lblDemoWarning.TabIndex = 7
        Me.lblDemoWarning.Text = "שים לב - מערכת להדגמה בלבד"
        Me.lblDemoWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCurrency
        '
        Me.cmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrency.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Items.AddRange(New Object() {"376 - ש""ח", "978 - יורו", "840 - דולר אמריקאי", "826 - לירה שטרלינג"})
        Me.cmbCurrency.Location = New System.Drawing.Point(302, 145)
        Me.cmbCurrency.Name = "cmbCurrency"
        Me.cmbCurrency.Size = New System.Drawing.Size(340, 28)
        Me.cmbCurrency.TabIndex = 64
        '
        'lblSavedOP
        '
        Me.lblSavedOP.AutoSize = True
        Me.lblSavedOP.Location = New System.Drawing.Point(596, 426)
        Me.lblSavedOP.Name = "lblSavedOP"
        Me.lblSavedOP.Size = New System.Drawing.Size(63, 13)
        Me.lblSavedOP.TabIndex = 60
        Me.lblSavedOP.Text = "lblSavedOP"
        Me.lblSavedOP.Visible = False
        '
        'lblRecordsCount
        '
        Me.lblRecordsCount.Location = New System.Drawing.Point(724, 422)
        Me.lblRecordsCount.Name = "lblRecordsCount"
        Me.lblRecordsCount.Size = New System.Drawing.Size(96, 21)
        Me.lblRecordsCount.TabIndex = 59
        Me.lblRecordsCount.Text = "0"
        Me.lblRecordsCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkShowCnote)
        Me.TabPage4.Controls.Add(Me.chkShowMnote)
        Me.TabPage4.Controls.Add(Me.btnShowTransNote)
        Me.TabPage4.Controls.Add(Me.panelAlert)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.lblSavedOP)
        Me.TabPage4.Controls.Add(Me.lblRecordsCount)
        Me.TabPage4.Controls.Add(Me.btnSelfPayDGV)
        Me.TabPage4.Controls.Add(Me.dgvSelfPay)
        Me.TabPage4.Controls.Add(Me.cmbOpCodes)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(839, 453)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "ניהול שוברים"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkShowCnote
        '
        Me.chkShowCnote.AutoSize = True
        Me.chkShowCnote.Checked = True
        Me.chkShowCnote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowCnote.Location = New System.Drawing.Point(157, 433)
        Me.chkShowCnote.Name = "chkShowCnote"
        Me.chkShowCnote.Size = New System.Drawing.Size(104, 17)
        Me.chkShowCnote.TabIndex = 65
        Me.chkShowCnote.Text = "הצג עותק לקוח"
        Me.chkShowCnote.UseVisualStyleBackColor = True
        '
        'chkShowMnote
        '
        Me.chkShowMnote.AutoSize = True
        Me.chkShowMnote.Checked = True
        Me.chkShowMnote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowMnote.Location = New System.Drawing.Point(140, 418)
        Me.chkShowMnote.Name = "chkShowMnote"
        Me.chkShowMnote.Size = New System.Drawing.Size(121, 17)
        Me.chkShowMnote.TabIndex = 64
        Me.chkShowMnote.Text = "הצג עותק בית עסק"
        Me.chkShowMnote.UseVisualStyleBackColor = True
        '
        'btnShowTransNote
        '
        Me.btnShowTransNote.Location = New System.Drawing.Point(25, 421)
        Me.btnShowTransNote.Name = "btnShowTransNote"
        Me.btnShowTransNote.Size = New System.Drawing.Size(109, 23)
        Me.btnShowTransNote.TabIndex = 63
        Me.btnShowTransNote.Text = "הצג שוברי עסקה"
        Me.btnShowTransNote.UseVisualStyleBackColor = True
        '
        'panelAlert
        '
        Me.panelAlert.BackColor = System.Drawing.Color.OrangeRed
        Me.panelAlert.ForeColor = System.Drawing.Color.OrangeRed
        Me.panelAlert.Location = New System.Drawing.Point(108, 12)
        Me.panelAlert.Name = "panelAlert"
        Me.panelAlert.Size = New System.Drawing.Size(30, 27)
        Me.panelAlert.TabIndex = 62
        Me.panelAlert.Visible = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(164, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(276, 23)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "לאחר בחירת קוד פעולה לחץ על [בצע]"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSelfPayDGV
        '
        Me.btnSelfPayDGV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSelfPayDGV.Location = New System.Drawing.Point(27, 12)
        Me.btnSelfPayDGV.Name = "btnSelfPayDGV"
        Me.btnSelfPayDGV.Size = New System.Drawing.Size(75, 27)
        Me.btnSelfPayDGV.TabIndex = 58
        Me.btnSelfPayDGV.Text = "בצע"
        Me.btnSelfPayDGV.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.Location = New System.Drawing.Point(713, 222)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 20)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "שם לקוח"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.Location = New System.Drawing.Point(667, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 20)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "אסמכתא פרטית"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label10.Location = New System.Drawing.Point(686, 111)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 20)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "סוג תשלומים"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label11.Location = New System.Drawing.Point(671, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 20)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "מספר תשלומים"
        '
        'cmbCreditType
        '
        Me.cmbCreditType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbCreditType.FormattingEnabled = True
        Me.cmbCreditType.Items.AddRange(New Object() {"0 - רגילים", "1 - קרדיט"})
        Me.cmbCreditType.Location = New System.Drawing.Point(302, 108)
        Me.cmbCreditType.Name = "cmbCreditType"
        Me.cmbCreditType.Size = New System.Drawing.Size(340, 28)
        Me.cmbCreditType.TabIndex = 63
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(658, 333)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 20)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "הודעת בית העסק"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label6.Location = New System.Drawing.Point(653, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 20)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "ימי מגבלת תשלום"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chk_SendClientVoucherCopy)
        Me.TabPage3.Controls.Add(Me.txtMerchantMsg)
        Me.TabPage3.Controls.Add(Me.txtPaymentLimit)
        Me.TabPage3.Controls.Add(Me.txtCustomerEmail)
        Me.TabPage3.Controls.Add(Me.txtCustomerName)
        Me.TabPage3.Controls.Add(Me.txtPrmX)
        Me.TabPage3.Controls.Add(Me.txtTashlumim)
        Me.TabPage3.Controls.Add(Me.txtTransSum)
        Me.TabPage3.Controls.Add(Me.lblWS_URL)
        Me.TabPage3.Controls.Add(Me.btnBridanex)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.pnlZikuyWarning)
        Me.TabPage3.Controls.Add(Me.chkZikuy)
        Me.TabPage3.Controls.Add(Me.btnClear)
        Me.TabPage3.Controls.Add(Me.btnOK)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.txtTransID)
        Me.TabPage3.Controls.Add(Me.cmbCurrency)
        Me.TabPage3.Controls.Add(Me.cmbCreditType)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(839, 453)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "שובר חדש"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chk_SendClientVoucherCopy
        '
        Me.chk_SendClientVoucherCopy.AutoSize = True
        Me.chk_SendClientVoucherCopy.Checked = True
        Me.chk_SendClientVoucherCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_SendClientVoucherCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chk_SendClientVoucherCopy.Location = New System.Drawing.Point(511, 370)
        Me.chk_SendClientVoucherCopy.Name = "chk_SendClientVoucherCopy"
        Me.chk_SendClientVoucherCopy.Size = New System.Drawing.Size(264, 22)
        Me.chk_SendClientVoucherCopy.TabIndex = 84
        Me.chk_SendClientVoucherCopy.Text = "שלח אלי עותק לקוח של שובר לתשלום"
        Me.chk_SendClientVoucherCopy.UseVisualStyleBackColor = True
        '
        'txtMerchantMsg
        '
        Me.txtMerchantMsg.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtMerchantMsg.CustomInputTypeString = Nothing
        Me.txtMerchantMsg.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtMerchantMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMerchantMsg.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtMerchantMsg.IsValidated = False
        Me.txtMerchantMsg.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtMerchantMsg.Location = New System.Drawing.Point(302, 330)
        Me.txtMerchantMsg.MandatoryColor = System.Drawing.Color.Empty
        Me.txtMerchantMsg.MandatoryField = False
        Me.txtMerchantMsg.MaxLength = 50
        Me.txtMerchantMsg.Name = "txtMerchantMsg"
        Me.txtMerchantMsg.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtMerchantMsg.RegularExpression = Nothing
        Me.txtMerchantMsg.RegularExpressionErrorMessage = Nothing
        Me.txtMerchantMsg.ShowMessage = True
        Me.txtMerchantMsg.Size = New System.Drawing.Size(340, 26)
        Me.txtMerchantMsg.TabIndex = 83
        '
        'txtPaymentLimit
        '
        Me.txtPaymentLimit.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtPaymentLimit.CustomInputTypeString = Nothing
        Me.txtPaymentLimit.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtPaymentLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtPaymentLimit.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txtPaymentLimit.IsValidated = False
        Me.txtPaymentLimit.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPaymentLimit.Location = New System.Drawing.Point(542, 293)
        Me.txtPaymentLimit.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPaymentLimit.MandatoryField = False
        Me.txtPaymentLimit.MaxLength = 2
        Me.txtPaymentLimit.Name = "txtPaymentLimit"
        Me.txtPaymentLimit.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtPaymentLimit.RegularExpression = Nothing
        Me.txtPaymentLimit.RegularExpressionErrorMessage = Nothing
        Me.txtPaymentLimit.ShowMessage = True
        Me.txtPaymentLimit.Size = New System.Drawing.Size(100, 26)
        Me.txtPaymentLimit.TabIndex = 82
        '
        'txtCustomerEmail
        '
        Me.txtCustomerEmail.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCustomerEmail.CustomInputTypeString = Nothing
        Me.txtCustomerEmail.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCustomerEmail.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txtCustomerEmail.IsValidated = False
        Me.txtCustomerEmail.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerEmail.Location = New System.Drawing.Point(302, 256)
        Me.txtCustomerEmail.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCustomerEmail.MandatoryField = False
        Me.txtCustomerEmail.MaxLength = 50
        Me.txtCustomerEmail.Name = "txtCustomerEmail"
        Me.txtCustomerEmail.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCustomerEmail.RegularExpression = Nothing
        Me.txtCustomerEmail.RegularExpressionErrorMessage = Nothing
        Me.txtCustomerEmail.ShowMessage = True
        Me.txtCustomerEmail.Size = New System.Drawing.Size(340, 26)
        Me.txtCustomerEmail.TabIndex = 81
        '
        'txtCustomerName
        '
        Me.txtCustomerName.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCustomerName.CustomInputTypeString = Nothing
        Me.txtCustomerName.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCustomerName.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtCustomerName.IsValidated = False
        Me.txtCustomerName.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerName.Location = New System.Drawing.Point(302, 219)
        Me.txtCustomerName.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCustomerName.MandatoryField = False
        Me.txtCustomerName.MaxLength = 50
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCustomerName.RegularExpression = Nothing
        Me.txtCustomerName.RegularExpressionErrorMessage = Nothing
        Me.txtCustomerName.ShowMessage = True
        Me.txtCustomerName.Size = New System.Drawing.Size(340, 26)
        Me.txtCustomerName.TabIndex = 80
        '
        'txtPrmX
        '
        Me.txtPrmX.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtPrmX.CustomInputTypeString = Nothing
        Me.txtPrmX.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtPrmX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtPrmX.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtPrmX.IsValidated = False
        Me.txtPrmX.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPrmX.Location = New System.Drawing.Point(302, 182)
        Me.txtPrmX.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPrmX.MandatoryField = False
        Me.txtPrmX.MaxLength = 50
        Me.txtPrmX.Name = "txtPrmX"
        Me.txtPrmX.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtPrmX.RegularExpression = Nothing
        Me.txtPrmX.RegularExpressionErrorMessage = Nothing
        Me.txtPrmX.ShowMessage = True
        Me.txtPrmX.Size = New System.Drawing.Size(340, 26)
        Me.txtPrmX.TabIndex = 79
        '
        'txtTashlumim
        '
        Me.txtTashlumim.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtTashlumim.CustomInputTypeString = Nothing
        Me.txtTashlumim.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtTashlumim.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTashlumim.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txtTashlumim.IsValidated = False
        Me.txtTashlumim.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtTashlumim.Location = New System.Drawing.Point(542, 71)
        Me.txtTashlumim.MandatoryColor = System.Drawing.Color.Empty
        Me.txtTashlumim.MandatoryField = False
        Me.txtTashlumim.MaxLength = 2
        Me.txtTashlumim.Name = "txtTashlumim"
        Me.txtTashlumim.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtTashlumim.RegularExpression = Nothing
        Me.txtTashlumim.RegularExpressionErrorMessage = Nothing
        Me.txtTashlumim.ShowMessage = True
        Me.txtTashlumim.Size = New System.Drawing.Size(100, 26)
        Me.txtTashlumim.TabIndex = 78
        '
        'txtTransSum
        '
        Me.txtTransSum.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtTransSum.CustomInputTypeString = Nothing
        Me.txtTransSum.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtTransSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTransSum.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Currency
        Me.txtTransSum.IsValidated = False
        Me.txtTransSum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtTransSum.Location = New System.Drawing.Point(542, 34)
        Me.txtTransSum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtTransSum.MandatoryField = False
        Me.txtTransSum.MaxLength = 9
        Me.txtTransSum.Name = "txtTransSum"
        Me.txtTransSum.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.txtTransSum.RegularExpression = Nothing
        Me.txtTransSum.RegularExpressionErrorMessage = Nothing
        Me.txtTransSum.ShowMessage = True
        Me.txtTransSum.Size = New System.Drawing.Size(100, 26)
        Me.txtTransSum.TabIndex = 77
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label7.Location = New System.Drawing.Point(704, 259)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 20)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "מייל לקוח"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(11, 119)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(847, 479)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chk_MultiNoCustomerVoucher2Merchant)
        Me.TabPage1.Controls.Add(Me.lbl_InputFileName)
        Me.TabPage1.Controls.Add(Me.ProgressBar1)
        Me.TabPage1.Controls.Add(Me.chk_FileOK)
        Me.TabPage1.Controls.Add(Me.btn_ProcessFile)
        Me.TabPage1.Controls.Add(Me.btn_LoadFile)
        Me.TabPage1.Controls.Add(Me.lbl_RecordsCounter)
        Me.TabPage1.Controls.Add(Me.dgv_MultiSelfPay)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(839, 453)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "יצירת שוברים מקובץ חיצוני"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chk_MultiNoCustomerVoucher2Merchant
        '
        Me.chk_MultiNoCustomerVoucher2Merchant.AutoSize = True
        Me.chk_MultiNoCustomerVoucher2Merchant.Checked = True
        Me.chk_MultiNoCustomerVoucher2Merchant.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_MultiNoCustomerVoucher2Merchant.Enabled = False
        Me.chk_MultiNoCustomerVoucher2Merchant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chk_MultiNoCustomerVoucher2Merchant.Location = New System.Drawing.Point(195, 421)
        Me.chk_MultiNoCustomerVoucher2Merchant.Name = "chk_MultiNoCustomerVoucher2Merchant"
        Me.chk_MultiNoCustomerVoucher2Merchant.Size = New System.Drawing.Size(224, 17)
        Me.chk_MultiNoCustomerVoucher2Merchant.TabIndex = 85
        Me.chk_MultiNoCustomerVoucher2Merchant.Text = "שלח אלי עותק לקוח של שובר לתשלום"
        Me.chk_MultiNoCustomerVoucher2Merchant.UseVisualStyleBackColor = True
        '
        'lbl_InputFileName
        '
        Me.lbl_InputFileName.AutoSize = True
        Me.lbl_InputFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_InputFileName.Location = New System.Drawing.Point(9, 9)
        Me.lbl_InputFileName.Name = "lbl_InputFileName"
        Me.lbl_InputFileName.Size = New System.Drawing.Size(115, 18)
        Me.lbl_InputFileName.TabIndex = 6
        Me.lbl_InputFileName.Text = "InputFileName"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(14, 398)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(812, 8)
        Me.ProgressBar1.TabIndex = 5
        '
        'chk_FileOK
        '
        Me.chk_FileOK.AutoSize = True
        Me.chk_FileOK.Location = New System.Drawing.Point(535, 421)
        Me.chk_FileOK.Name = "chk_FileOK"
        Me.chk_FileOK.Size = New System.Drawing.Size(197, 17)
        Me.chk_FileOK.TabIndex = 4
        Me.chk_FileOK.Text = "הקובץ תקין ואפשר לשגר לביצוע"
        Me.chk_FileOK.UseVisualStyleBackColor = True
        '
        'btn_ProcessFile
        '
        Me.btn_ProcessFile.Location = New System.Drawing.Point(454, 411)
        Me.btn_ProcessFile.Name = "btn_ProcessFile"
        Me.btn_ProcessFile.Size = New System.Drawing.Size(75, 34)
        Me.btn_ProcessFile.TabIndex = 3
        Me.btn_ProcessFile.Text = "שגר לביצוע"
        Me.btn_ProcessFile.UseVisualStyleBackColor = True
        '
        'btn_LoadFile
        '
        Me.btn_LoadFile.Location = New System.Drawing.Point(751, 411)
        Me.btn_LoadFile.Name = "btn_LoadFile"
        Me.btn_LoadFile.Size = New System.Drawing.Size(75, 34)
        Me.btn_LoadFile.TabIndex = 2
        Me.btn_LoadFile.Text = "טען קובץ"
        Me.btn_LoadFile.UseVisualStyleBackColor = True
        '
        'lbl_RecordsCounter
        '
        Me.lbl_RecordsCounter.AutoSize = True
        Me.lbl_RecordsCounter.Location = New System.Drawing.Point(14, 416)
        Me.lbl_RecordsCounter.Name = "lbl_RecordsCounter"
        Me.lbl_RecordsCounter.Size = New System.Drawing.Size(13, 13)
        Me.lbl_RecordsCounter.TabIndex = 1
        Me.lbl_RecordsCounter.Text = "0"
        Me.lbl_RecordsCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgv_MultiSelfPay
        '
        Me.dgv_MultiSelfPay.AllowUserToAddRows = False
        Me.dgv_MultiSelfPay.AllowUserToDeleteRows = False
        Me.dgv_MultiSelfPay.AllowUserToResizeRows = False
        Me.dgv_MultiSelfPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_MultiSelfPay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LineNum, Me.TransSum, Me.NumOfPayments, Me.PaymentsType, Me.Currency, Me.PrivRef, Me.ClientName, Me.ClientEmail, Me.PaymentDaysLimit, Me.MerchantMessage})
        Me.dgv_MultiSelfPay.Location = New System.Drawing.Point(14, 35)
        Me.dgv_MultiSelfPay.MultiSelect = False
        Me.dgv_MultiSelfPay.Name = "dgv_MultiSelfPay"
        Me.dgv_MultiSelfPay.ReadOnly = True
        Me.dgv_MultiSelfPay.RowHeadersVisible = False
        Me.dgv_MultiSelfPay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_MultiSelfPay.Size = New System.Drawing.Size(812, 357)
        Me.dgv_MultiSelfPay.TabIndex = 0
        '
        'LineNum
        '
        Me.LineNum.HeaderText = "שורה"
        Me.LineNum.Name = "LineNum"
        Me.LineNum.ReadOnly = True
        '
        'TransSum
        '
        Me.TransSum.HeaderText = "סכום"
        Me.TransSum.Name = "TransSum"
        Me.TransSum.ReadOnly = True
        '
        'NumOfPayments
        '
        Me.NumOfPayments.HeaderText = "מספר תשלומים"
        Me.NumOfPayments.Name = "NumOfPayments"
        Me.NumOfPayments.ReadOnly = True
        '
        'PaymentsType
        '
        Me.PaymentsType.HeaderText = "סוג תשלומים"
        Me.PaymentsType.Name = "PaymentsType"
        Me.PaymentsType.ReadOnly = True
        '
        'Currency
        '
        Me.Currency.HeaderText = "מטבע"
        Me.Currency.Name = "Currency"
        Me.Currency.ReadOnly = True
        '
        'PrivRef
        '
        Me.PrivRef.HeaderText = "אסמכתא פרטית"
        Me.PrivRef.Name = "PrivRef"
        Me.PrivRef.ReadOnly = True
        '
        'ClientName
        '
        Me.ClientName.HeaderText = "שם הלקוח"
        Me.ClientName.Name = "ClientName"
        Me.ClientName.ReadOnly = True
        '
        'ClientEmail
        '
        Me.ClientEmail.HeaderText = "מייל הלקוח"
        Me.ClientEmail.Name = "ClientEmail"
        Me.ClientEmail.ReadOnly = True
        '
        'PaymentDaysLimit
        '
        Me.PaymentDaysLimit.HeaderText = "טווח ביצוע תשלום"
        Me.PaymentDaysLimit.Name = "PaymentDaysLimit"
        Me.PaymentDaysLimit.ReadOnly = True
        '
        'MerchantMessage
        '
        Me.MerchantMessage.HeaderText = "הודעת בית העסק"
        Me.MerchantMessage.Name = "MerchantMessage"
        Me.MerchantMessage.ReadOnly = True
        '
        'lbl_Warning
        '
        Me.lbl_Warning.AutoSize = True
        Me.lbl_Warning.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Warning.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_Warning.Location = New System.Drawing.Point(12, 114)
        Me.lbl_Warning.Name = "lbl_Warning"
        Me.lbl_Warning.Size = New System.Drawing.Size(347, 23)
        Me.lbl_Warning.TabIndex = 8
        Me.lbl_Warning.Text = "נתונים שגויים יש לתקן בקובץ המקור ולטעון שוב"
        Me.lbl_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormSelfPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(871, 616)
        Me.Controls.Add(Me.lbl_Warning)
        Me.Controls.Add(Me.pnlLogin)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblDemoWarning)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSelfPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SelfPay"
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.pnlZikuyWarning.ResumeLayout(False)
        CType(Me.dgvSelfPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgv_MultiSelfPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMerchantName As System.Windows.Forms.Label
    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblMerchantEmail As System.Windows.Forms.Label
    Friend WithEvents lblWS_URL As System.Windows.Forms.Label
    Friend WithEvents btnBridanex As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlZikuyWarning As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents chkZikuy As System.Windows.Forms.CheckBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvSelfPay As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTransID As System.Windows.Forms.TextBox
    Friend WithEvents cmbOpCodes As System.Windows.Forms.ComboBox
    Friend WithEvents lblDemoWarning As System.Windows.Forms.Label
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblSavedOP As System.Windows.Forms.Label
    Friend WithEvents lblRecordsCount As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnSelfPayDGV As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbCreditType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtMerchantMsg As GarbeRio.KTextBox
    Friend WithEvents txtPaymentLimit As GarbeRio.KTextBox
    Friend WithEvents txtCustomerEmail As GarbeRio.KTextBox
    Friend WithEvents txtCustomerName As GarbeRio.KTextBox
    Friend WithEvents txtPrmX As GarbeRio.KTextBox
    Friend WithEvents txtTashlumim As GarbeRio.KTextBox
    Friend WithEvents txtTransSum As GarbeRio.KTextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtTerminalNum As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents panelAlert As System.Windows.Forms.Panel
    Friend WithEvents btnShowTransNote As System.Windows.Forms.Button
    Friend WithEvents chkShowCnote As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowMnote As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents chk_FileOK As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ProcessFile As System.Windows.Forms.Button
    Friend WithEvents btn_LoadFile As System.Windows.Forms.Button
    Friend WithEvents lbl_RecordsCounter As System.Windows.Forms.Label
    Friend WithEvents dgv_MultiSelfPay As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_InputFileName As System.Windows.Forms.Label
    Friend WithEvents LineNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumOfPayments As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentsType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Currency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrivRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentDaysLimit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MerchantMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_Warning As System.Windows.Forms.Label
    Friend WithEvents chk_SendClientVoucherCopy As System.Windows.Forms.CheckBox
    Friend WithEvents chk_MultiNoCustomerVoucher2Merchant As System.Windows.Forms.CheckBox
End Class
