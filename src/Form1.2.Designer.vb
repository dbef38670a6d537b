Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'TabClients
        '
        Me.TabClients.BackColor = System.Drawing.Color.White
        Me.TabClients.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabClients.Controls.Add(Me.btnCustomersPrint)
        Me.TabClients.Controls.Add(Me.btnSingleTransaction)
        Me.TabClients.Controls.Add(Me.DGVCustomers)
        Me.TabClients.Controls.Add(Me.btnRefresh)
        Me.TabClients.Controls.Add(Me.btnNew)
        Me.TabClients.Controls.Add(Me.btnEdit)
        Me.TabClients.Controls.Add(Me.btnDoCustomersAction)
        Me.TabClients.Controls.Add(Me.cmbCustomersActions)
        Me.TabClients.Location = New System.Drawing.Point(4, 22)
        Me.TabClients.Name = "TabClients"
        Me.TabClients.Padding = New System.Windows.Forms.Padding(3)
        Me.TabClients.Size = New System.Drawing.Size(781, 402)
        Me.TabClients.TabIndex = 1
        Me.TabClients.Text = "טיפול בלקוחות"
        '
        'btnCustomersPrint
        '
        Me.btnCustomersPrint.Location = New System.Drawing.Point(81, 327)
        Me.btnCustomersPrint.Name = "btnCustomersPrint"
        Me.btnCustomersPrint.Size = New System.Drawing.Size(72, 38)
        Me.btnCustomersPrint.TabIndex = 58
        Me.btnCustomersPrint.Text = "הדפס"
        Me.btnCustomersPrint.UseVisualStyleBackColor = True
        '
        'btnSingleTransaction
        '
        Me.btnSingleTransaction.Location = New System.Drawing.Point(3, 327)
        Me.btnSingleTransaction.Name = "btnSingleTransaction"
        Me.btnSingleTransaction.Size = New System.Drawing.Size(72, 38)
        Me.btnSingleTransaction.TabIndex = 57
        Me.btnSingleTransaction.Text = "יצר חיוב בודד"
        Me.btnSingleTransaction.UseVisualStyleBackColor = True
        '
        'DGVCustomers
        '
        Me.DGVCustomers.AllowUserToAddRows = False
        Me.DGVCustomers.AllowUserToDeleteRows = False
        Me.DGVCustomers.AllowUserToOrderColumns = True
        Me.DGVCustomers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVCustomers.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGVCustomers.Location = New System.Drawing.Point(3, 3)
        Me.DGVCustomers.MultiSelect = False
        Me.DGVCustomers.Name = "DGVCustomers"
        Me.DGVCustomers.ReadOnly = True
        Me.DGVCustomers.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DGVCustomers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVCustomers.Size = New System.Drawing.Size(773, 318)
        Me.DGVCustomers.TabIndex = 2
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(547, 327)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(72, 38)
        Me.btnRefresh.TabIndex = 51
        Me.btnRefresh.Text = "ריענון"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(704, 327)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(72, 38)
        Me.btnNew.TabIndex = 50
        Me.btnNew.Text = "חדש"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(626, 327)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(72, 38)
        Me.btnEdit.TabIndex = 49
        Me.btnEdit.Text = "עריכה"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDoCustomersAction
        '
        Me.btnDoCustomersAction.Location = New System.Drawing.Point(177, 327)
        Me.btnDoCustomersAction.Name = "btnDoCustomersAction"
        Me.btnDoCustomersAction.Size = New System.Drawing.Size(72, 38)
        Me.btnDoCustomersAction.TabIndex = 56
        Me.btnDoCustomersAction.Text = "בצע"
        Me.btnDoCustomersAction.UseVisualStyleBackColor = True
        '
        'cmbCustomersActions
        '
        Me.cmbCustomersActions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomersActions.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbCustomersActions.FormattingEnabled = True
        Me.cmbCustomersActions.Location = New System.Drawing.Point(255, 333)
        Me.cmbCustomersActions.Name = "cmbCustomersActions"
        Me.cmbCustomersActions.Size = New System.Drawing.Size(286, 26)
        Me.cmbCustomersActions.TabIndex = 55
        '
        'TabExport
        '
        Me.TabExport.BackColor = System.Drawing.Color.White
        Me.TabExport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabExport.Controls.Add(Me.Label29)
        Me.TabExport.Location = New System.Drawing.Point(4, 22)
        Me.TabExport.Name = "TabExport"
        Me.TabExport.Size = New System.Drawing.Size(781, 402)
        Me.TabExport.TabIndex = 4
        Me.TabExport.Text = "יצוא נתונים"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label29.Location = New System.Drawing.Point(312, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label29.Size = New System.Drawing.Size(169, 33)
        Me.Label29.TabIndex = 51
        Me.Label29.Text = "יצוא נתונים"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(168, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(631, 23)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "פעולות מערכת מורחבת"
        '
        'lblCustRecords
        '
        Me.lblCustRecords.AutoSize = True
        Me.lblCustRecords.Location = New System.Drawing.Point(117, 13)
        Me.lblCustRecords.Name = "lblCustRecords"
        Me.lblCustRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustRecords.Size = New System.Drawing.Size(13, 13)
        Me.lblCustRecords.TabIndex = 3
        Me.lblCustRecords.Text = "0"
        Me.lblCustRecords.Visible = False
        '
        'Settings
        '
        Me.Settings.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Settings.Controls.Add(Me.btnReleaseSettingsLock)
        Me.Settings.Controls.Add(Me.txtSettingsPassword)
        Me.Settings.Controls.Add(Me.chkReleaseSettingsLock)
        Me.Settings.Controls.Add(Me.SettingsPanel)
        Me.Settings.Location = New System.Drawing.Point(4, 22)
        Me.Settings.Name = "Settings"
        Me.Settings.Size = New System.Drawing.Size(806, 466)
        Me.Settings.TabIndex = 5
        Me.Settings.Text = "הגדרות"
        Me.Settings.UseVisualStyleBackColor = True
        '
        'btnReleaseSettingsLock
        '
        Me.btnReleaseSettingsLock.Enabled = False
        Me.btnReleaseSettingsLock.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReleaseSettingsLock.Location = New System.Drawing.Point(365, 438)
        Me.btnReleaseSettingsLock.Name = "btnReleaseSettingsLock"
        Me.btnReleaseSettingsLock.Size = New System.Drawing.Size(55, 23)
        Me.btnReleaseSettingsLock.TabIndex = 54
        Me.btnReleaseSettingsLock.TabStop = False
        Me.btnReleaseSettingsLock.Text = "שחרר"
        Me.btnReleaseSettingsLock.UseVisualStyleBackColor = True
        '
        'txtSettingsPassword
        '
        Me.txtSettingsPassword.Enabled = False
        Me.txtSettingsPassword.Location = New System.Drawing.Point(426, 440)
        Me.txtSettingsPassword.Name = "txtSettingsPassword"
        Me.txtSettingsPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSettingsPassword.Size = New System.Drawing.Size(168, 20)
        Me.txtSettingsPassword.TabIndex = 53
        Me.txtSettingsPassword.TabStop = False
        '
        'chkReleaseSettingsLock
        '
        Me.chkReleaseSettingsLock.AutoSize = True
        Me.chkReleaseSettingsLock.Location = New System.Drawing.Point(600, 442)
        Me.chkReleaseSettingsLock.Name = "chkReleaseSettingsLock"
        Me.chkReleaseSettingsLock.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkReleaseSettingsLock.Size = New System.Drawing.Size(129, 17)
        Me.chkReleaseSettingsLock.TabIndex = 52
        Me.chkReleaseSettingsLock.TabStop = False
        Me.chkReleaseSettingsLock.Text = "שחרר נעילת הגדרות"
        Me.chkReleaseSettingsLock.UseVisualStyleBackColor = True
        '
        'SettingsPanel
        '
        Me.SettingsPanel.BackColor = System.Drawing.Color.White
        Me.SettingsPanel.Controls.Add(Me.chk_FLEX_Server)
        Me.SettingsPanel.Controls.Add(Me.Label50)
        Me.SettingsPanel.Controls.Add(Me.chk_FLEX_Reminder)
        Me.SettingsPanel.Controls.Add(Me.btn_DefaultFileFolder)
        Me.SettingsPanel.Controls.Add(Me.txt_DefaultFileFolder)
        Me.SettingsPanel.Controls.Add(Me.Label12)
        Me.SettingsPanel.Controls.Add(Me.chkNoWhatsNew)
        Me.SettingsPanel.Controls.Add(Me.chkDefaultCNP)
        Me.SettingsPanel.Controls.Add(Me.chkUsernamePassword)
        Me.SettingsPanel.Controls.Add(Me.chkSelfPaySendVoucherCopies)
        Me.SettingsPanel.Controls.Add(Me.chkFlexSimple)
        Me.SettingsPanel.Controls.Add(Me.chkFlexPinPad)
        Me.SettingsPanel.Controls.Add(Me.btnResetLicense)
        Me.SettingsPanel.Controls.Add(Me.Label49)
        Me.SettingsPanel.Controls.Add(Me.chkAllTranTypes)
        Me.SettingsPanel.Controls.Add(Me.chkPinPadAttached)
        Me.SettingsPanel.Controls.Add(Me.txtMachineUniqueID)
        Me.SettingsPanel.Controls.Add(Me.txtSelectedSlipPrinter)
        Me.SettingsPanel.Controls.Add(Me.txtSelectedReportPrinter)
        Me.SettingsPanel.Controls.Add(Me.chkUsePrinters)
        Me.SettingsPanel.Controls.Add(Me.btnLoadPrinters)
        Me.SettingsPanel.Controls.Add(Me.Label16)
        Me.SettingsPanel.Controls.Add(Me.Label15)
        Me.SettingsPanel.Controls.Add(Me.pnlFixedMachineID)
        Me.SettingsPanel.Controls.Add(Me.Label8)
        Me.SettingsPanel.Controls.Add(Me.chkBothSlipsOnSamePage)
        Me.SettingsPanel.Controls.Add(Me.chkKiosk)
        Me.SettingsPanel.Controls.Add(Me.chkClearQueryFields)
        Me.SettingsPanel.Controls.Add(Me.chkServerDbRefresh)
        Me.SettingsPanel.Controls.Add(Me.chkVirtualCanSee)
        Me.SettingsPanel.Controls.Add(Me.chkID)
        Me.SettingsPanel.Controls.Add(Me.chkCVV2)
        Me.SettingsPanel.Controls.Add(Me.chkZikuy)
        Me.SettingsPanel.Controls.Add(Me.chkTashlumim)
        Me.SettingsPanel.Controls.Add(Me.chkCreditType)
        Me.SettingsPanel.Controls.Add(Me.chkPrivRef)
        Me.SettingsPanel.Controls.Add(Me.chkISO)
        Me.SettingsPanel.Controls.Add(Me.chkCurrency)
        Me.SettingsPanel.Controls.Add(Me.txtMyPhone)
        Me.SettingsPanel.Controls.Add(Me.Label7)
        Me.SettingsPanel.Controls.Add(Me.txtMerchantName)
        Me.SettingsPanel.Controls.Add(Me.txtMyMail)
        Me.SettingsPanel.Controls.Add(Me.Label14)
        Me.SettingsPanel.Controls.Add(Me.Label11)
        Me.SettingsPanel.Controls.Add(Me.cmbSlipPrinters)
        Me.SettingsPanel.Controls.Add(Me.cmbReportPrinters)
        Me.SettingsPanel.Controls.Add(Me.Label13)
        Me.SettingsPanel.Controls.Add(Me.Label9)
        Me.SettingsPanel.Controls.Add(Me.btnSendRegistration)
        Me.SettingsPanel.Controls.Add(Me.btnReLoad)
        Me.SettingsPanel.Controls.Add(Me.btnSave)
        Me.SettingsPanel.Controls.Add(Me.txtMachineID)
        Me.SettingsPanel.Controls.Add(Me.cmbSetupAccntDocType)
        Me.SettingsPanel.Controls.Add(Me.cmbCalcHOK)
        Me.SettingsPanel.Controls.Add(Me.txt_FlexTimeOut)
        Me.SettingsPanel.Controls.Add(Me.txtPOSnum)
        Me.SettingsPanel.Controls.Add(Me.KtxtVAT)
        Me.SettingsPanel.Location = New System.Drawing.Point(24, 3)
        Me.SettingsPanel.Name = "SettingsPanel"
        Me.SettingsPanel.Size = New System.Drawing.Size(757, 435)
        Me.SettingsPanel.TabIndex = 0
        '
        'chk_FLEX_Server
        '
        Me.chk_FLEX_Server.AutoSize = True
        Me.chk_FLEX_Server.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chk_FLEX_Server.Location = New System.Drawing.Point(600, 372)
        Me.chk_FLEX_Server.Name = "chk_FLEX_Server"
        Me.chk_FLEX_Server.Size = New System.Drawing.Size(146, 20)
        Me.chk_FLEX_Server.TabIndex = 147
        Me.chk_FLEX_Server.Text = "אל תבדוק שרת FLEX"
        Me.chk_FLEX_Server.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label50.Location = New System.Drawing.Point(672, 354)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 145
        Me.Label50.Text = "פסק זמן FLEX"
        '
        'chk_FLEX_Reminder
        '
        Me.chk_FLEX_Reminder.AutoSize = True
        Me.chk_FLEX_Reminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chk_FLEX_Reminder.Location = New System.Drawing.Point(369, 351)
        Me.chk_FLEX_Reminder.Name = "chk_FLEX_Reminder"
        Me.chk_FLEX_Reminder.Size = New System.Drawing.Size(194, 20)
        Me.chk_FLEX_Reminder.TabIndex = 144
        Me.chk_FLEX_Reminder.Text = "אל תציג תזכורת מסופון FLEX"
        Me.chk_FLEX_Reminder.UseVisualStyleBackColor = True
        '
        'btn_DefaultFileFolder
        '
        Me.btn_DefaultFileFolder.Location = New System.Drawing.Point(21, 200)
        Me.btn_DefaultFileFolder.Name = "btn_DefaultFileFolder"
        Me.btn_DefaultFileFolder.Size = New System.Drawing.Size(34, 20)
        Me.btn_DefaultFileFolder.TabIndex = 143
        Me.btn_DefaultFileFolder.Text = "?"
        Me.btn_DefaultFileFolder.UseVisualStyleBackColor = True
        '
        'txt_DefaultFileFolder
        '
        Me.txt_DefaultFileFolder.Location = New System.Drawing.Point(61, 200)
        Me.txt_DefaultFileFolder.Name = "txt_DefaultFileFolder"
        Me.txt_DefaultFileFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_DefaultFileFolder.Size = New System.Drawing.Size(534, 20)
        Me.txt_DefaultFileFolder.TabIndex = 142
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(601, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 13)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "מחיצת ברירת מחדל לקבצים"
        '
        'chkNoWhatsNew
        '
        Me.chkNoWhatsNew.AutoSize = True
        Me.chkNoWhatsNew.Checked = True
        Me.chkNoWhatsNew.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoWhatsNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkNoWhatsNew.Location = New System.Drawing.Point(217, 351)
        Me.chkNoWhatsNew.Name = "chkNoWhatsNew"
        Me.chkNoWhatsNew.Size = New System.Drawing.Size(105, 20)
        Me.chkNoWhatsNew.TabIndex = 140
        Me.chkNoWhatsNew.Text = "הצג ""מה חדש"""
        Me.chkNoWhatsNew.UseVisualStyleBackColor = True
        '
        'chkDefaultCNP
        '
        Me.chkDefaultCNP.AutoSize = True
        Me.chkDefaultCNP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkDefaultCNP.Location = New System.Drawing.Point(150, 330)
        Me.chkDefaultCNP.Name = "chkDefaultCNP"
        Me.chkDefaultCNP.Size = New System.Drawing.Size(172, 20)
        Me.chkDefaultCNP.TabIndex = 139
        Me.chkDefaultCNP.Text = "ברירת מחדל לעסקת CNP"
        Me.chkDefaultCNP.UseVisualStyleBackColor = True
        '
        'chkUsernamePassword
        '
        Me.chkUsernamePassword.AutoSize = True
        Me.chkUsernamePassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkUsernamePassword.Location = New System.Drawing.Point(388, 330)
        Me.chkUsernamePassword.Name = "chkUsernamePassword"
        Me.chkUsernamePassword.Size = New System.Drawing.Size(175, 20)
        Me.chkUsernamePassword.TabIndex = 138
        Me.chkUsernamePassword.Text = "קליטת שם משתמש וסיסמא"
        Me.chkUsernamePassword.UseVisualStyleBackColor = True
        '
        'chkSelfPaySendVoucherCopies
        '
        Me.chkSelfPaySendVoucherCopies.AutoSize = True
        Me.chkSelfPaySendVoucherCopies.Checked = True
        Me.chkSelfPaySendVoucherCopies.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelfPaySendVoucherCopies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkSelfPaySendVoucherCopies.Location = New System.Drawing.Point(53, 310)
        Me.chkSelfPaySendVoucherCopies.Name = "chkSelfPaySendVoucherCopies"
        Me.chkSelfPaySendVoucherCopies.Size = New System.Drawing.Size(269, 20)
        Me.chkSelfPaySendVoucherCopies.TabIndex = 137
        Me.chkSelfPaySendVoucherCopies.Text = "שלח אלי עותקי שוברי תשלום בשירות עצמי"
        Me.chkSelfPaySendVoucherCopies.UseVisualStyleBackColor = True
        '
        'chkFlexSimple
        '
        Me.chkFlexSimple.AutoSize = True
        Me.chkFlexSimple.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkFlexSimple.Location = New System.Drawing.Point(577, 250)
        Me.chkFlexSimple.Name = "chkFlexSimple"
        Me.chkFlexSimple.Size = New System.Drawing.Size(169, 20)
        Me.chkFlexSimple.TabIndex = 136
        Me.chkFlexSimple.Text = "ניהול עסקה במסופון Flex"
        Me.chkFlexSimple.UseVisualStyleBackColor = True
        '
        'chkFlexPinPad
        '
        Me.chkFlexPinPad.AutoSize = True
        Me.chkFlexPinPad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkFlexPinPad.Location = New System.Drawing.Point(620, 231)
        Me.chkFlexPinPad.Name = "chkFlexPinPad"
        Me.chkFlexPinPad.Size = New System.Drawing.Size(126, 20)
        Me.chkFlexPinPad.TabIndex = 135
        Me.chkFlexPinPad.Text = "מסופון EMV-Flex"
        Me.chkFlexPinPad.UseVisualStyleBackColor = True
        '
        'btnResetLicense
        '
        Me.btnResetLicense.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetLicense.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnResetLicense.Location = New System.Drawing.Point(595, 398)
        Me.btnResetLicense.Name = "btnResetLicense"
        Me.btnResetLicense.Size = New System.Drawing.Size(151, 28)
        Me.btnResetLicense.TabIndex = 134
        Me.btnResetLicense.TabStop = False
        Me.btnResetLicense.Text = "איפוס נתוני רישיון"
        Me.btnResetLicense.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label49.Location = New System.Drawing.Point(686, 333)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label49.Size = New System.Drawing.Size(63, 13)
        Me.Label49.TabIndex = 132
        Me.Label49.Text = "מספר קופה"
        '
        'chkAllTranTypes
        '
        Me.chkAllTranTypes.AutoSize = True
        Me.chkAllTranTypes.Checked = True
        Me.chkAllTranTypes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllTranTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkAllTranTypes.Location = New System.Drawing.Point(621, 290)
        Me.chkAllTranTypes.Name = "chkAllTranTypes"
        Me.chkAllTranTypes.Size = New System.Drawing.Size(125, 20)
        Me.chkAllTranTypes.TabIndex = 131
        Me.chkAllTranTypes.Text = "כל סוגי העסקאות"
        Me.chkAllTranTypes.UseVisualStyleBackColor = True
        '
        'chkPinPadAttached
        '
        Me.chkPinPadAttached.AutoSize = True
        Me.chkPinPadAttached.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkPinPadAttached.Location = New System.Drawing.Point(621, 270)
        Me.chkPinPadAttached.Name = "chkPinPadAttached"
        Me.chkPinPadAttached.Size = New System.Drawing.Size(125, 20)
        Me.chkPinPadAttached.TabIndex = 130
        Me.chkPinPadAttached.Text = "מסופון PP מחובר"
        Me.chkPinPadAttached.UseVisualStyleBackColor = True
        '
        'txtMachineUniqueID
        '
        Me.txtMachineUniqueID.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMachineUniqueID.Location = New System.Drawing.Point(167, 79)
        Me.txtMachineUniqueID.Name = "txtMachineUniqueID"
        Me.txtMachineUniqueID.ReadOnly = True
        Me.txtMachineUniqueID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMachineUniqueID.Size = New System.Drawing.Size(579, 18)
        Me.txtMachineUniqueID.TabIndex = 129
        Me.txtMachineUniqueID.TabStop = False
        Me.txtMachineUniqueID.Visible = False
        '
        'txtSelectedSlipPrinter
        '
        Me.txtSelectedSlipPrinter.Enabled = False
        Me.txtSelectedSlipPrinter.Location = New System.Drawing.Point(23, 164)
        Me.txtSelectedSlipPrinter.Name = "txtSelectedSlipPrinter"
        Me.txtSelectedSlipPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSelectedSlipPrinter.Size = New System.Drawing.Size(175, 20)
        Me.txtSelectedSlipPrinter.TabIndex = 127
        '
        'txtSelectedReportPrinter
        '
        Me.txtSelectedReportPrinter.Enabled = False
        Me.txtSelectedReportPrinter.Location = New System.Drawing.Point(22, 132)
        Me.txtSelectedReportPrinter.Name = "txtSelectedReportPrinter"
        Me.txtSelectedReportPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSelectedReportPrinter.Size = New System.Drawing.Size(175, 20)
        Me.txtSelectedReportPrinter.TabIndex = 126
        '
        'chkUsePrinters
        '
        Me.chkUsePrinters.AutoSize = True
        Me.chkUsePrinters.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkUsePrinters.Location = New System.Drawing.Point(636, 131)
        Me.chkUsePrinters.Name = "chkUsePrinters"
        Me.chkUsePrinters.Size = New System.Drawing.Size(110, 22)
        Me.chkUsePrinters.TabIndex = 125
        Me.chkUsePrinters.Text = "אפשר הדפסה"
        Me.chkUsePrinters.UseVisualStyleBackColor = True
        '
        'btnLoadPrinters
        '
        Me.btnLoadPrinters.Location = New System.Drawing.Point(664, 161)
        Me.btnLoadPrinters.Name = "btnLoadPrinters"
        Me.btnLoadPrinters.Size = New System.Drawing.Size(82, 25)
        Me.btnLoadPrinters.TabIndex = 124
        Me.btnLoadPrinters.Text = "טען מדפסות"
        Me.btnLoadPrinters.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label16.Location = New System.Drawing.Point(-101, 254)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label16.Size = New System.Drawing.Size(186, 26)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "אופציה זו פתוחה במערכת ההדגמה." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "בסביבה חיה דרוש" & _
    " רשיון נפרד"
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label15.Location = New System.Drawing.Point(-37, 231)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label15.Size = New System.Drawing.Size(141, 13)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "ברירת מחדל למסמך הנה""ח"
        Me.Label15.Visible = False
        '
        'pnlFixedMachineID
        '
        Me.pnlFixedMachineID.BackColor = System.Drawing.Color.Red
        Me.pnlFixedMachineID.ForeColor = System.Drawing.Color.Red
        Me.pnlFixedMachineID.Location = New System.Drawing.Point(142, 88)
        Me.pnlFixedMachineID.Name = "pnlFixedMachineID"
        Me.pnlFixedMachineID.Size = New System.Drawing.Size(20, 20)
        Me.pnlFixedMachineID.TabIndex = 118
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.Location = New System.Drawing.Point(50, 289)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "אחוז מע""מ"
        Me.Label8.Visible = False
        '
        'chkBothSlipsOnSamePage
        '
        Me.chkBothSlipsOnSamePage.AutoSize = True
        Me.chkBothSlipsOnSamePage.Checked = True
        Me.chkBothSlipsOnSamePage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBothSlipsOnSamePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkBothSlipsOnSamePage.Location = New System.Drawing.Point(418, 270)
        Me.chkBothSlipsOnSamePage.Name = "chkBothSlipsOnSamePage"
        Me.chkBothSlipsOnSamePage.Size = New System.Drawing.Size(145, 20)
        Me.chkBothSlipsOnSamePage.TabIndex = 111
        Me.chkBothSlipsOnSamePage.Text = "שני שוברים בדף אחד"
        Me.chkBothSlipsOnSamePage.UseVisualStyleBackColor = True
        '
        'chkKiosk
        '
        Me.chkKiosk.AutoSize = True
        Me.chkKiosk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkKiosk.Location = New System.Drawing.Point(383, 412)
        Me.chkKiosk.Name = "chkKiosk"
        Me.chkKiosk.Size = New System.Drawing.Size(57, 17)
        Me.chkKiosk.TabIndex = 117
        Me.chkKiosk.Text = "קיוסק"
        Me.chkKiosk.UseVisualStyleBackColor = True
        Me.chkKiosk.Visible = False
        '
        'chkClearQueryFields
        '
        Me.chkClearQueryFields.AutoSize = True
        Me.chkClearQueryFields.Checked = True
        Me.chkClearQueryFields.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClearQueryFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkClearQueryFields.Location = New System.Drawing.Point(106, 290)
        Me.chkClearQueryFields.Name = "chkClearQueryFields"
        Me.chkClearQueryFields.Size = New System.Drawing.Size(216, 20)
        Me.chkClearQueryFields.TabIndex = 118
        Me.chkClearQueryFields.Text = "אפס שדות סינון בכל כניסה לסינון"
        Me.chkClearQueryFields.UseVisualStyleBackColor = True
        '
        'chkServerDbRefresh
        '
        Me.chkServerDbRefresh.AutoSize = True
        Me.chkServerDbRefresh.Checked = True
        Me.chkServerDbRefresh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkServerDbRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkServerDbRefresh.Location = New System.Drawing.Point(358, 290)
        Me.chkServerDbRefresh.Name = "chkServerDbRefresh"
        Me.chkServerDbRefresh.Size = New System.Drawing.Size(205, 20)
        Me.chkServerDbRefresh.TabIndex = 114
        Me.chkServerDbRefresh.Text = "רענן מצג בסיס נתונים בכל גישה"
        Me.chkServerDbRefresh.UseVisualStyleBackColor = True
        '
        'chkVirtualCanSee
        '
        Me.chkVirtualCanSee.AutoSize = True
        Me.chkVirtualCanSee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkVirtualCanSee.Location = New System.Drawing.Point(141, 231)
        Me.chkVirtualCanSee.Name = "chkVirtualCanSee"
        Me.chkVirtualCanSee.Size = New System.Drawing.Size(181, 20)
        Me.chkVirtualCanSee.TabIndex = 110
        Me.chkVirtualCanSee.Text = "מסוף וירטואלי רואה נתונים"
        Me.chkVirtualCanSee.UseVisualStyleBackColor = True
        '
        'chkID
        '
        Me.chkID.AutoSize = True
        Me.chkID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkID.Location = New System.Drawing.Point(226, 270)
        Me.chkID.Name = "chkID"
        Me.chkID.Size = New System.Drawing.Size(96, 20)
        Me.chkID.TabIndex = 116
        Me.chkID.Text = "תעודת זהות"
        Me.chkID.UseVisualStyleBackColor = True
        '
        'chkCVV2
        '
        Me.chkCVV2.AutoSize = True
        Me.chkCVV2.Checked = True
        Me.chkCVV2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCVV2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkCVV2.Location = New System.Drawing.Point(200, 250)
        Me.chkCVV2.Name = "chkCVV2"
        Me.chkCVV2.Size = New System.Drawing.Size(122, 20)
        Me.chkCVV2.TabIndex = 115
        Me.chkCVV2.Text = "קוד אימות CVV2"
        Me.chkCVV2.UseVisualStyleBackColor = True
        '
        'chkZikuy
        '
        Me.chkZikuy.AutoSize = True
        Me.chkZikuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkZikuy.Location = New System.Drawing.Point(462, 250)
        Me.chkZikuy.Name = "chkZikuy"
        Me.chkZikuy.Size = New System.Drawing.Size(101, 20)
        Me.chkZikuy.TabIndex = 113
        Me.chkZikuy.Text = "אפשר זיכויים"
        Me.chkZikuy.UseVisualStyleBackColor = True
        '
        'chkTashlumim
        '
        Me.chkTashlumim.AutoSize = True
        Me.chkTashlumim.Checked = True
        Me.chkTashlumim.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTashlumim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkTashlumim.Location = New System.Drawing.Point(619, 310)
        Me.chkTashlumim.Name = "chkTashlumim"
        Me.chkTashlumim.Size = New System.Drawing.Size(127, 20)
        Me.chkTashlumim.TabIndex = 112
        Me.chkTashlumim.Text = "עסקאות תשלומים"
        Me.chkTashlumim.UseVisualStyleBackColor = True
        '
        'chkCreditType
        '
        Me.chkCreditType.AutoSize = True
        Me.chkCreditType.Checked = True
        Me.chkCreditType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreditType.Location = New System.Drawing.Point(394, 396)
        Me.chkCreditType.Name = "chkCreditType"
        Me.chkCreditType.Size = New System.Drawing.Size(115, 17)
        Me.chkCreditType.TabIndex = 105
        Me.chkCreditType.TabStop = False
        Me.chkCreditType.Text = "שינוי סוג אשראי"
        Me.chkCreditType.UseVisualStyleBackColor = True
        Me.chkCreditType.Visible = False
        '
        'chkPrivRef
        '
        Me.chkPrivRef.AutoSize = True
        Me.chkPrivRef.Checked = True
        Me.chkPrivRef.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrivRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkPrivRef.Location = New System.Drawing.Point(409, 310)
        Me.chkPrivRef.Name = "chkPrivRef"
        Me.chkPrivRef.Size = New System.Drawing.Size(154, 20)
        Me.chkPrivRef.TabIndex = 109
        Me.chkPrivRef.Text = "קליטת אסמכתא פרטית"
        Me.chkPrivRef.UseVisualStyleBackColor = True
        '
        'chkISO
        '
        Me.chkISO.AutoSize = True
        Me.chkISO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkISO.Location = New System.Drawing.Point(451, 406)
        Me.chkISO.Name = "chkISO"
        Me.chkISO.Size = New System.Drawing.Size(138, 17)
        Me.chkISO.TabIndex = 108
        Me.chkISO.Text = "עסקאות במטבעות ISO"
        Me.chkISO.UseVisualStyleBackColor = True
        Me.chkISO.Visible = False
        '
        'chkCurrency
        '
        Me.chkCurrency.AutoSize = True
        Me.chkCurrency.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkCurrency.Location = New System.Drawing.Point(433, 231)
        Me.chkCurrency.Name = "chkCurrency"
        Me.chkCurrency.Size = New System.Drawing.Size(130, 20)
        Me.chkCurrency.TabIndex = 107
        Me.chkCurrency.Text = "עסקאות במטבע זר"
        Me.chkCurrency.UseVisualStyleBackColor = True
        '
        'txtMyPhone
        '
        Me.txtMyPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMyPhone.Location = New System.Drawing.Point(21, 56)
        Me.txtMyPhone.MaxLength = 15
        Me.txtMyPhone.Name = "txtMyPhone"
        Me.txtMyPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMyPhone.Size = New System.Drawing.Size(537, 20)
        Me.txtMyPhone.TabIndex = 101
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label7.Location = New System.Drawing.Point(675, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(74, 16)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "הטלפון שלי"
        '
        'txtMerchantName
        '
        Me.txtMerchantName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMerchantName.Location = New System.Drawing.Point(21, 10)
        Me.txtMerchantName.MaxLength = 50
        Me.txtMerchantName.Name = "txtMerchantName"
        Me.txtMerchantName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMerchantName.Size = New System.Drawing.Size(537, 20)
        Me.txtMerchantName.TabIndex = 99
        '
        'txtMyMail
        '
        Me.txtMyMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMyMail.Location = New System.Drawing.Point(21, 33)
        Me.txtMyMail.MaxLength = 50
        Me.txtMyMail.Name = "txtMyMail"
        Me.txtMyMail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMyMail.Size = New System.Drawing.Size(537, 20)
        Me.txtMyMail.TabIndex = 100
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label14.Location = New System.Drawing.Point(495, 165)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 16)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "מדפסת שוברים"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label11.Location = New System.Drawing.Point(502, 134)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 16)
        Me.Label11.TabIndex = 93
        Me.Label11.Text = "מדפסת דוחות"
        '
        'cmbSlipPrinters
        '
        Me.cmbSlipPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSlipPrinters.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbSlipPrinters.FormattingEnabled = True
        Me.cmbSlipPrinters.Location = New System.Drawing.Point(204, 161)
        Me.cmbSlipPrinters.MaxLength = 7
        Me.cmbSlipPrinters.Name = "cmbSlipPrinters"
        Me.cmbSlipPrinters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSlipPrinters.Size = New System.Drawing.Size(236, 25)
        Me.cmbSlipPrinters.TabIndex = 106
        '
        'cmbReportPrinters
        '
        Me.cmbReportPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportPrinters.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbReportPrinters.FormattingEnabled = True
        Me.cmbReportPrinters.Location = New System.Drawing.Point(204, 130)
        Me.cmbReportPrinters.MaxLength = 7
        Me.cmbReportPrinters.Name = "cmbReportPrinters"
        Me.cmbReportPrinters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbReportPrinters.Size = New System.Drawing.Size(236, 25)
        Me.cmbReportPrinters.TabIndex = 103
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label13.Location = New System.Drawing.Point(682, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(67, 16)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "המייל שלי"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.Location = New System.Drawing.Point(665, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(84, 16)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "שם בית העסק"
        '
        'btnSendRegistration
        '
        Me.btnSendRegistration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSendRegistration.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSendRegistration.Location = New System.Drawing.Point(21, 79)
        Me.btnSendRegistration.Name = "btnSendRegistration"
        Me.btnSendRegistration.Size = New System.Drawing.Size(115, 39)
        Me.btnSendRegistration.TabIndex = 88
        Me.btnSendRegistration.TabStop = False
        Me.btnSendRegistration.Text = "שדר נתוני רישום"
        Me.btnSendRegistration.UseVisualStyleBackColor = True
        '
        'btnReLoad
        '
        Me.btnReLoad.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReLoad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnReLoad.Location = New System.Drawing.Point(211, 398)
        Me.btnReLoad.Name = "btnReLoad"
        Me.btnReLoad.Size = New System.Drawing.Size(151, 28)
        Me.btnReLoad.TabIndex = 87
        Me.btnReLoad.TabStop = False
        Me.btnReLoad.Text = "טען מחדש"
        Me.btnReLoad.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSave.Location = New System.Drawing.Point(23, 398)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(151, 28)
        Me.btnSave.TabIndex = 86
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "שמור"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtMachineID
        '
        Me.txtMachineID.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMachineID.Location = New System.Drawing.Point(168, 100)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.ReadOnly = True
        Me.txtMachineID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMachineID.Size = New System.Drawing.Size(578, 18)
        Me.txtMachineID.TabIndex = 85
        Me.txtMachineID.TabStop = False
        '
        'cmbSetupAccntDocType
        '
        Me.cmbSetupAccntDocType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSetupAccntDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbSetupAccntDocType.FormattingEnabled = True
        Me.cmbSetupAccntDocType.Items.AddRange(New Object() {"חשבונית מס / קבלה", "קבלה"})
        Me.cmbSetupAccntDocType.Location = New System.Drawing.Point(127, 406)
        Me.cmbSetupAccntDocType.Name = "cmbSetupAccntDocType"
        Me.cmbSetupAccntDocType.Size = New System.Drawing.Size(153, 21)
        Me.cmbSetupAccntDocType.TabIndex = 122
        Me.cmbSetupAccntDocType.Visible = False
        '
        'cmbCalcHOK
        '
        Me.cmbCalcHOK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalcHOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbCalcHOK.FormattingEnabled = True
        Me.cmbCalcHOK.Items.AddRange(New Object() {"חייב לפי הסכום הנקוב ללא התחשבות במע""מ או עיגול", "הוסף מע""מ על הסכום הנקוב אך אל תעגל התוצאה", "הוסף מע""מ על הסכום הנקוב ועגל התוצאה לרמת שקל"})
        Me.cmbCalcHOK.Location = New System.Drawing.Point(0, 402)
        Me.cmbCalcHOK.MaxLength = 7
        Me.cmbCalcHOK.Name = "cmbCalcHOK"
        Me.cmbCalcHOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbCalcHOK.Size = New System.Drawing.Size(101, 21)
        Me.cmbCalcHOK.TabIndex = 120
        Me.cmbCalcHOK.TabStop = False
        Me.cmbCalcHOK.Visible = False
        '
        'Service
        '
        Me.Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Service.Controls.Add(Me.btn_FlexInquiry)
        Me.Service.Controls.Add(Me.btn_LocateIdentifyPinPad)
        Me.Service.Controls.Add(Me.btn_DeletePinPadINI)
        Me.Service.Controls.Add(Me.btnUsernamePassword)
        Me.Service.Controls.Add(Me.btn_AccountIT)
        Me.Service.Controls.Add(Me.LinkLabel_VERIFONE)
        Me.Service.Controls.Add(Me.LinkLabel_UIC)
        Me.Service.Controls.Add(Me.LinkLabel_PAX)
        Me.Service.Controls.Add(Me.btnSelfPayModule)
        Me.Service.Controls.Add(Me.btn_FlexTransmit)
        Me.Service.Controls.Add(Me.Button2)
        Me.Service.Controls.Add(Me.btn_FlexPair)
        Me.Service.Controls.Add(Me.btn_ManageJ5)
        Me.Service.Controls.Add(Me.btn_ShowExternalTransFile)
        Me.Service.Controls.Add(Me.btnRetrieveLastDUMP)
        Me.Service.Controls.Add(Me.btnInitPP)
        Me.Service.Controls.Add(Me.btnTermData)
        Me.Service.Controls.Add(Me.btnEMV_CleanOldTokens)
        Me.Service.Controls.Add(Me.chkEmvPrintDump)
        Me.Service.Controls.Add(Me.chkEmvOpenDump)
        Me.Service.Controls.Add(Me.btnEMV_LocalTransmit)
        Me.Service.Controls.Add(Me.btnChkUpd)
        Me.Service.Controls.Add(Me.btnSelfTransmit)
        Me.Service.Controls.Add(Me.btnGetLicense)
        Me.Service.Controls.Add(Me.btnTestUnZip)
        Me.Service.Location = New System.Drawing.Point(4, 22)
        Me.Service.Name = "Service"
        Me.Service.Size = New System.Drawing.Size(806, 466)
        Me.Service.TabIndex = 9
        Me.Service.Text = "שירות"
        Me.Service.UseVisualStyleBackColor = True
        '
        'btn_FlexInquiry
        '
        Me.btn_FlexInquiry.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FlexInquiry.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_FlexInquiry.Location = New System.Drawing.Point(277, 316)
        Me.btn_FlexInquiry.Name = "btn_FlexInquiry"
        Me.btn_FlexInquiry.Size = New System.Drawing.Size(246, 44)
        Me.btn_FlexInquiry.TabIndex = 84
        Me.btn_FlexInquiry.TabStop = False
        Me.btn_FlexInquiry.Text = "תיחקור מסופון FLEX"
        Me.btn_FlexInquiry.UseVisualStyleBackColor = True
        '
        'btn_LocateIdentifyPinPad
        '
        Me.btn_LocateIdentifyPinPad.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_LocateIdentifyPinPad.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_LocateIdentifyPinPad.Location = New System.Drawing.Point(19, 216)
        Me.btn_LocateIdentifyPinPad.Name = "btn_LocateIdentifyPinPad"
        Me.btn_LocateIdentifyPinPad.Size = New System.Drawing.Size(246, 44)
        Me.btn_LocateIdentifyPinPad.TabIndex = 83
        Me.btn_LocateIdentifyPinPad.TabStop = False
        Me.btn_LocateIdentifyPinPad.Text = "איתור וזיהוי מסופון"
        Me.btn_LocateIdentifyPinPad.UseVisualStyleBackColor = True
        '
        'btn_DeletePinPadINI
        '
        Me.btn_DeletePinPadINI.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_DeletePinPadINI.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_DeletePinPadINI.Location = New System.Drawing.Point(19, 166)
        Me.btn_DeletePinPadINI.Name = "btn_DeletePinPadINI"
        Me.btn_DeletePinPadINI.Size = New System.Drawing.Size(246, 44)
        Me.btn_DeletePinPadINI.TabIndex = 82
        Me.btn_DeletePinPadINI.TabStop = False
        Me.btn_DeletePinPadINI.Text = "מחיקת קובץ נתוני מסופון"
        Me.btn_DeletePinPadINI.UseVisualStyleBackColor = True
        '
        'btnUsernamePassword
        '
        Me.btnUsernamePassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUsernamePassword.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnUsernamePassword.Location = New System.Drawing.Point(536, 306)
        Me.btnUsernamePassword.Name = "btnUsernamePassword"
        Me.btnUsernamePassword.Size = New System.Drawing.Size(246, 44)
        Me.btnUsernamePassword.TabIndex = 81
        Me.btnUsernamePassword.TabStop = False
        Me.btnUsernamePassword.Text = "הגדרת שם משתמש וסיסמא"
        Me.btnUsernamePassword.UseVisualStyleBackColor = True
        '
        'btn_AccountIT
        '
        Me.btn_AccountIT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AccountIT.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_AccountIT.Location = New System.Drawing.Point(19, 66)
        Me.btn_AccountIT.Name = "btn_AccountIT"
        Me.btn_AccountIT.Size = New System.Drawing.Size(246, 44)
        Me.btn_AccountIT.TabIndex = 80
        Me.btn_AccountIT.TabStop = False
        Me.btn_AccountIT.Text = "ממשק מערכת AccountIT"
        Me.btn_AccountIT.UseVisualStyleBackColor = True
        '
        'LinkLabel_VERIFONE
        '
        Me.LinkLabel_VERIFONE.AutoSize = True
        Me.LinkLabel_VERIFONE.Location = New System.Drawing.Point(639, 448)
        Me.LinkLabel_VERIFONE.Name = "LinkLabel_VERIFONE"
        Me.LinkLabel_VERIFONE.Size = New System.Drawing.Size(146, 13)
        Me.LinkLabel_VERIFONE.TabIndex = 79
        Me.LinkLabel_VERIFONE.TabStop = True
        Me.LinkLabel_VERIFONE.Text = "דרייבר למסופון VERIFONE"
        '
        'LinkLabel_UIC
        '
        Me.LinkLabel_UIC.AutoSize = True
        Me.LinkLabel_UIC.Location = New System.Drawing.Point(675, 430)
        Me.LinkLabel_UIC.Name = "LinkLabel_UIC"
        Me.LinkLabel_UIC.Size = New System.Drawing.Size(110, 13)
        Me.LinkLabel_UIC.TabIndex = 78
        Me.LinkLabel_UIC.TabStop = True
        Me.LinkLabel_UIC.Text = "דרייבר למסופון UIC"
        '
        'LinkLabel_PAX
        '
        Me.LinkLabel_PAX.AutoSize = True
        Me.LinkLabel_PAX.Location = New System.Drawing.Point(672, 412)
        Me.LinkLabel_PAX.Name = "LinkLabel_PAX"
        Me.LinkLabel_PAX.Size = New System.Drawing.Size(113, 13)
        Me.LinkLabel_PAX.TabIndex = 77
        Me.LinkLabel_PAX.TabStop = True
        Me.LinkLabel_PAX.Text = "דרייבר למסופון PAX"
        '
        'btnSelfPayModule
        '
        Me.btnSelfPayModule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelfPayModule.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSelfPayModule.Location = New System.Drawing.Point(19, 16)
        Me.btnSelfPayModule.Name = "btnSelfPayModule"
        Me.btnSelfPayModule.Size = New System.Drawing.Size(246, 44)
        Me.btnSelfPayModule.TabIndex = 76
        Me.btnSelfPayModule.TabStop = False
        Me.btnSelfPayModule.Text = "ניהול שוברים לתשלום בשירות עצמי"
        Me.btnSelfPayModule.UseVisualStyleBackColor = True
        '
        'btn_FlexTransmit
        '
        Me.btn_FlexTransmit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FlexTransmit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_FlexTransmit.Location = New System.Drawing.Point(277, 266)
        Me.btn_FlexTransmit.Name = "btn_FlexTransmit"
        Me.btn_FlexTransmit.Size = New System.Drawing.Size(246, 44)
        Me.btn_FlexTransmit.TabIndex = 75
        Me.btn_FlexTransmit.TabStop = False
        Me.btn_FlexTransmit.Text = "עדכון פרמטרים למסופון FLEX"
        Me.btn_FlexTransmit.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.Location = New System.Drawing.Point(536, 356)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(246, 44)
        Me.Button2.TabIndex = 74
        Me.Button2.TabStop = False
        Me.Button2.Text = "שליטה מרחוק"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btn_FlexPair
        '
        Me.btn_FlexPair.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FlexPair.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_FlexPair.Location = New System.Drawing.Point(277, 216)
        Me.btn_FlexPair.Name = "btn_FlexPair"
        Me.btn_FlexPair.Size = New System.Drawing.Size(246, 44)
        Me.btn_FlexPair.TabIndex = 73
        Me.btn_FlexPair.TabStop = False
        Me.btn_FlexPair.Text = "צימוד מסופון FLEX"
        Me.btn_FlexPair.UseVisualStyleBackColor = True
        '
        'btn_ManageJ5
        '
        Me.btn_ManageJ5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_ManageJ5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_ManageJ5.Location = New System.Drawing.Point(277, 116)
        Me.btn_ManageJ5.Name = "btn_ManageJ5"
        Me.btn_ManageJ5.Size = New System.Drawing.Size(246, 44)
        Me.btn_ManageJ5.TabIndex = 72
        Me.btn_ManageJ5.TabStop = False
        Me.btn_ManageJ5.Text = "ניהול עסקאות ואישורים (פקדונות / J5)"
        Me.btn_ManageJ5.UseVisualStyleBackColor = True
        '
        'btn_ShowExternalTransFile
        '
        Me.btn_ShowExternalTransFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_ShowExternalTransFile.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_ShowExternalTransFile.Location = New System.Drawing.Point(277, 66)
        Me.btn_ShowExternalTransFile.Name = "btn_ShowExternalTransFile"
        Me.btn_ShowExternalTransFile.Size = New System.Drawing.Size(246, 44)
        Me.btn_ShowExternalTransFile.TabIndex = 71
        Me.btn_ShowExternalTransFile.TabStop = False
        Me.btn_ShowExternalTransFile.Text = "ניהול קובץ לקוחות וקליטת חיובים חיצוניים"
        Me.btn_ShowExternalTransFile.UseVisualStyleBackColor = True
        '
        'btnRetrieveLastDUMP
        '
        Me.btnRetrieveLastDUMP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRetrieveLastDUMP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnRetrieveLastDUMP.Location = New System.Drawing.Point(536, 216)
        Me.btnRetrieveLastDUMP.Name = "btnRetrieveLastDUMP"
        Me.btnRetrieveLastDUMP.Size = New System.Drawing.Size(246, 44)
        Me.btnRetrieveLastDUMP.TabIndex = 70
        Me.btnRetrieveLastDUMP.TabStop = False
        Me.btnRetrieveLastDUMP.Text = "איחזור דו""ח שידור עסקאות אחרון"
        Me.btnRetrieveLastDUMP.UseVisualStyleBackColor = True
        '
        'btnInitPP
        '
        Me.btnInitPP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnInitPP.Location = New System.Drawing.Point(536, 66)
        Me.btnInitPP.Name = "btnInitPP"
        Me.btnInitPP.Size = New System.Drawing.Size(246, 44)
        Me.btnInitPP.TabIndex = 69
        Me.btnInitPP.TabStop = False
        Me.btnInitPP.Text = "איתחול מסופון PinPad"
        Me.btnInitPP.UseVisualStyleBackColor = True
        '
        'btnTermData
        '
        Me.btnTermData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTermData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnTermData.Location = New System.Drawing.Point(3, 412)
        Me.btnTermData.Name = "btnTermData"
        Me.btnTermData.Size = New System.Drawing.Size(158, 15)
        Me.btnTermData.TabIndex = 68
        Me.btnTermData.TabStop = False
        Me.btnTermData.Text = "צפייה בנתוני מערכת - שבא"
        Me.btnTermData.UseVisualStyleBackColor = True
        Me.btnTermData.Visible = False
        '
        'btnEMV_CleanOldTokens
        '
        Me.btnEMV_CleanOldTokens.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEMV_CleanOldTokens.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnEMV_CleanOldTokens.Location = New System.Drawing.Point(277, 16)
        Me.btnEMV_CleanOldTokens.Name = "btnEMV_CleanOldTokens"
        Me.btnEMV_CleanOldTokens.Size = New System.Drawing.Size(246, 44)
        Me.btnEMV_CleanOldTokens.TabIndex = 65
        Me.btnEMV_CleanOldTokens.TabStop = False
        Me.btnEMV_CleanOldTokens.Text = "ניקוי אסימונים ישנים"
        Me.btnEMV_CleanOldTokens.UseVisualStyleBackColor = True
        '
        'chkEmvPrintDump
        '
        Me.chkEmvPrintDump.AutoSize = True
        Me.chkEmvPrintDump.Checked = True
        Me.chkEmvPrintDump.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmvPrintDump.Location = New System.Drawing.Point(189, 431)
        Me.chkEmvPrintDump.Name = "chkEmvPrintDump"
        Me.chkEmvPrintDump.Size = New System.Drawing.Size(108, 17)
        Me.chkEmvPrintDump.TabIndex = 64
        Me.chkEmvPrintDump.Text = "הדפס אוטומטית"
        Me.chkEmvPrintDump.UseVisualStyleBackColor = True
        Me.chkEmvPrintDump.Visible = False
        '
        'chkEmvOpenDump
        '
        Me.chkEmvOpenDump.AutoSize = True
        Me.chkEmvOpenDump.Checked = True
        Me.chkEmvOpenDump.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmvOpenDump.Location = New System.Drawing.Point(196, 414)
        Me.chkEmvOpenDump.Name = "chkEmvOpenDump"
        Me.chkEmvOpenDump.Size = New System.Drawing.Size(101, 17)
        Me.chkEmvOpenDump.TabIndex = 63
        Me.chkEmvOpenDump.Text = "פתח אוטומטית"
        Me.chkEmvOpenDump.UseVisualStyleBackColor = True
        Me.chkEmvOpenDump.Visible = False
        '
        'btnEMV_LocalTransmit
        '
        Me.btnEMV_LocalTransmit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEMV_LocalTransmit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnEMV_LocalTransmit.Location = New System.Drawing.Point(536, 116)
        Me.btnEMV_LocalTransmit.Name = "btnEMV_LocalTransmit"
        Me.btnEMV_LocalTransmit.Size = New System.Drawing.Size(246, 44)
        Me.btnEMV_LocalTransmit.TabIndex = 62
        Me.btnEMV_LocalTransmit.TabStop = False
        Me.btnEMV_LocalTransmit.Text = "עדכון פרמטרים מקומיים"
        Me.btnEMV_LocalTransmit.UseVisualStyleBackColor = True
        '
        'btnChkUpd
        '
        Me.btnChkUpd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChkUpd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnChkUpd.Location = New System.Drawing.Point(3, 429)
        Me.btnChkUpd.Name = "btnChkUpd"
        Me.btnChkUpd.Size = New System.Drawing.Size(158, 15)
        Me.btnChkUpd.TabIndex = 61
        Me.btnChkUpd.TabStop = False
        Me.btnChkUpd.Text = "בדוק עידכון תוכנה"
        Me.btnChkUpd.UseVisualStyleBackColor = True
        Me.btnChkUpd.Visible = False
        '
        'btnSelfTransmit
        '
        Me.btnSelfTransmit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelfTransmit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSelfTransmit.Location = New System.Drawing.Point(536, 166)
    End Sub

End Class
