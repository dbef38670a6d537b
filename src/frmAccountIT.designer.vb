<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountIT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountIT))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCCLast4Digits = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDocType = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.chk_ManageTax = New System.Windows.Forms.CheckBox()
        Me.chk_NotifyOwner = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_CustomersList = New System.Windows.Forms.ComboBox()
        Me.cmb_ItemsList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCompanyNumber = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlWait = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.chk_ConfirmINV = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCurrency = New System.Windows.Forms.TextBox()
        Me.btnLoadEmailFromNote = New System.Windows.Forms.Button()
        Me.txt_UID = New System.Windows.Forms.TextBox()
        Me.txtTotalSum = New KTextBox()
        Me.txtLineTotal = New KTextBox()
        Me.txtCustomerCode = New KTextBox()
        Me.txtPassword = New KTextBox()
        Me.txtItemPrice = New KTextBox()
        Me.txtItemQTY = New KTextBox()
        Me.txtItemCode = New KTextBox()
        Me.txtItemDesc = New KTextBox()
        Me.txtCustomerName = New KTextBox()
        Me.txtCustomerID = New KTextBox()
        Me.txtCustomerEmail = New KTextBox()
        Me.txtTerminalNum = New KTextBox()
        Me.txt_TransID = New System.Windows.Forms.TextBox()
        Me.btn_ReloadCustomers = New System.Windows.Forms.Button()
        Me.btn_ReloadItems = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlWait.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(170, 225)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "שם לקוח"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "דוא""ל"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(170, 277)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "ת.ז. / ח.פ."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(170, 394)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "תיאור"
        '
        'txtCCLast4Digits
        '
        Me.txtCCLast4Digits.Enabled = False
        Me.txtCCLast4Digits.Location = New System.Drawing.Point(173, 506)
        Me.txtCCLast4Digits.MaxLength = 100
        Me.txtCCLast4Digits.Name = "txtCCLast4Digits"
        Me.txtCCLast4Digits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCCLast4Digits.Size = New System.Drawing.Size(68, 20)
        Me.txtCCLast4Digits.TabIndex = 20
        Me.txtCCLast4Digits.TabStop = False
        Me.txtCCLast4Digits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(161, 488)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 15)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "מספר כרטיס"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(272, 488)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 15)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "סכום ששולם"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Teal
        Me.Label11.Location = New System.Drawing.Point(39, 487)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 20)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "קבלה"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Teal
        Me.Label12.Location = New System.Drawing.Point(38, 334)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 20)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "חשבונית"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Teal
        Me.Label13.Location = New System.Drawing.Point(39, 166)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 20)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "פרטי לקוח"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(105, 613)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(255, 51)
        Me.btnOK.TabIndex = 28
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "אשר והפק חשבונית מס / קבלה"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(463, 613)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(255, 51)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "בטל"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDocType
        '
        Me.lblDocType.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDocType.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblDocType.Location = New System.Drawing.Point(12, -2)
        Me.lblDocType.Name = "lblDocType"
        Me.lblDocType.Size = New System.Drawing.Size(789, 46)
        Me.lblDocType.TabIndex = 30
        Me.lblDocType.Text = "חשבונית מס / קבלה"
        Me.lblDocType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(170, 367)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 16)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "קוד פריט"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(328, 367)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 16)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "כמות"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(438, 367)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 16)
        Me.Label8.TabIndex = 780
        Me.Label8.Text = "מחיר יחידה"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(40, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 782
        Me.Label20.Text = "נתוני מסוף"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(319, 421)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(451, 13)
        Me.Label64.TabIndex = 788
        Me.Label64.Text = "(לחשבונית רגילה כוללת מע""מ סמן את השדה. לחשבונית ללא מע""מ או אילת בטל סימון)"
        '
        'chk_ManageTax
        '
        Me.chk_ManageTax.AutoSize = True
        Me.chk_ManageTax.Checked = True
        Me.chk_ManageTax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ManageTax.Location = New System.Drawing.Point(173, 420)
        Me.chk_ManageTax.Name = "chk_ManageTax"
        Me.chk_ManageTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chk_ManageTax.Size = New System.Drawing.Size(150, 17)
        Me.chk_ManageTax.TabIndex = 787
        Me.chk_ManageTax.Text = "ניהול אוטומטי של מע""מ"
        Me.chk_ManageTax.UseVisualStyleBackColor = True
        '
        'chk_NotifyOwner
        '
        Me.chk_NotifyOwner.AutoSize = True
        Me.chk_NotifyOwner.Checked = True
        Me.chk_NotifyOwner.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_NotifyOwner.Location = New System.Drawing.Point(173, 437)
        Me.chk_NotifyOwner.Name = "chk_NotifyOwner"
        Me.chk_NotifyOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chk_NotifyOwner.Size = New System.Drawing.Size(284, 17)
        Me.chk_NotifyOwner.TabIndex = 786
        Me.chk_NotifyOwner.Text = "שלח עותק חשבונית למייל שלי הרשום ב AccountIT"
        Me.chk_NotifyOwner.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(170, 199)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 792
        Me.Label4.Text = "קוד לקוח"
        '
        'cmb_CustomersList
        '
        Me.cmb_CustomersList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CustomersList.FormattingEnabled = True
        Me.cmb_CustomersList.Location = New System.Drawing.Point(173, 168)
        Me.cmb_CustomersList.Name = "cmb_CustomersList"
        Me.cmb_CustomersList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmb_CustomersList.Size = New System.Drawing.Size(444, 21)
        Me.cmb_CustomersList.TabIndex = 793
        '
        'cmb_ItemsList
        '
        Me.cmb_ItemsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ItemsList.FormattingEnabled = True
        Me.cmb_ItemsList.Location = New System.Drawing.Point(173, 336)
        Me.cmb_ItemsList.Name = "cmb_ItemsList"
        Me.cmb_ItemsList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmb_ItemsList.Size = New System.Drawing.Size(444, 21)
        Me.cmb_ItemsList.TabIndex = 794
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 796
        Me.Label5.Text = "ח.פ / ע.מ."
        '
        'txtCompanyNumber
        '
        Me.txtCompanyNumber.Enabled = False
        Me.txtCompanyNumber.Location = New System.Drawing.Point(173, 81)
        Me.txtCompanyNumber.Name = "txtCompanyNumber"
        Me.txtCompanyNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyNumber.Size = New System.Drawing.Size(515, 20)
        Me.txtCompanyNumber.TabIndex = 795
        Me.txtCompanyNumber.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(586, 367)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 16)
        Me.Label16.TabIndex = 798
        Me.Label16.Text = "סה""כ"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlWait
        '
        Me.pnlWait.BackColor = System.Drawing.Color.DarkOrange
        Me.pnlWait.Controls.Add(Me.Label17)
        Me.pnlWait.Location = New System.Drawing.Point(-460, 613)
        Me.pnlWait.Name = "pnlWait"
        Me.pnlWait.Size = New System.Drawing.Size(528, 321)
        Me.pnlWait.TabIndex = 799
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 122)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(495, 69)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "רק רגע, טוען נתונים מהשרת..."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(688, 368)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 13)
        Me.Label18.TabIndex = 800
        Me.Label18.Text = "שינוי ייצר הנחת שורה"
        Me.Label18.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(357, 509)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(139, 13)
        Me.Label19.TabIndex = 801
        Me.Label19.Text = "שינוי ייצר הנחת חשבונית"
        Me.Label19.Visible = False
        '
        'lblMSG
        '
        Me.lblMSG.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMSG.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblMSG.Location = New System.Drawing.Point(-1, 667)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(810, 30)
        Me.lblMSG.TabIndex = 802
        Me.lblMSG.Text = "הודעת מערכת"
        Me.lblMSG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_ConfirmINV
        '
        Me.chk_ConfirmINV.AutoSize = True
        Me.chk_ConfirmINV.Checked = True
        Me.chk_ConfirmINV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ConfirmINV.Location = New System.Drawing.Point(105, 593)
        Me.chk_ConfirmINV.Name = "chk_ConfirmINV"
        Me.chk_ConfirmINV.Size = New System.Drawing.Size(254, 17)
        Me.chk_ConfirmINV.TabIndex = 804
        Me.chk_ConfirmINV.Text = "בדקתי את הפרטים. הכל בסדר - הפק חשבונית"
        Me.chk_ConfirmINV.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(608, 488)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 15)
        Me.Label23.TabIndex = 806
        Me.Label23.Text = "מטבע"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurrency
        '
        Me.txtCurrency.Enabled = False
        Me.txtCurrency.Location = New System.Drawing.Point(620, 506)
        Me.txtCurrency.MaxLength = 100
        Me.txtCurrency.Name = "txtCurrency"
        Me.txtCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrency.Size = New System.Drawing.Size(68, 20)
        Me.txtCurrency.TabIndex = 805
        Me.txtCurrency.TabStop = False
        Me.txtCurrency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLoadEmailFromNote
        '
        Me.btnLoadEmailFromNote.Location = New System.Drawing.Point(227, 248)
        Me.btnLoadEmailFromNote.Name = "btnLoadEmailFromNote"
        Me.btnLoadEmailFromNote.Size = New System.Drawing.Size(81, 20)
        Me.btnLoadEmailFromNote.TabIndex = 807
        Me.btnLoadEmailFromNote.Text = "טען מהשובר"
        Me.btnLoadEmailFromNote.UseVisualStyleBackColor = True
        '
        'txt_UID
        '
        Me.txt_UID.Enabled = False
        Me.txt_UID.Location = New System.Drawing.Point(173, 108)
        Me.txt_UID.Name = "txt_UID"
        Me.txt_UID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_UID.Size = New System.Drawing.Size(255, 20)
        Me.txt_UID.TabIndex = 808
        Me.txt_UID.TabStop = False
        Me.txt_UID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalSum
        '
        Me.txtTotalSum.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtTotalSum.CustomInputTypeString = Nothing
        Me.txtTotalSum.Enabled = False
        Me.txtTotalSum.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtTotalSum.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtTotalSum.IsValidated = False
        Me.txtTotalSum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtTotalSum.Location = New System.Drawing.Point(286, 506)
        Me.txtTotalSum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtTotalSum.MandatoryField = False
        Me.txtTotalSum.MaxLength = 10
        Me.txtTotalSum.Name = "txtTotalSum"
        Me.txtTotalSum.Precision = KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.txtTotalSum.RegularExpression = Nothing
        Me.txtTotalSum.RegularExpressionErrorMessage = Nothing
        Me.txtTotalSum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalSum.ShowMessage = False
        Me.txtTotalSum.Size = New System.Drawing.Size(64, 20)
        Me.txtTotalSum.TabIndex = 803
        '
        'txtLineTotal
        '
        Me.txtLineTotal.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtLineTotal.CustomInputTypeString = Nothing
        Me.txtLineTotal.Enabled = False
        Me.txtLineTotal.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtLineTotal.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtLineTotal.IsValidated = False
        Me.txtLineTotal.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtLineTotal.Location = New System.Drawing.Point(624, 366)
        Me.txtLineTotal.MandatoryColor = System.Drawing.Color.Empty
        Me.txtLineTotal.MandatoryField = False
        Me.txtLineTotal.MaxLength = 10
        Me.txtLineTotal.Name = "txtLineTotal"
        Me.txtLineTotal.Precision = KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.txtLineTotal.RegularExpression = Nothing
        Me.txtLineTotal.RegularExpressionErrorMessage = Nothing
        Me.txtLineTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLineTotal.ShowMessage = False
        Me.txtLineTotal.Size = New System.Drawing.Size(64, 20)
        Me.txtLineTotal.TabIndex = 11
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCustomerCode.CustomInputTypeString = Nothing
        Me.txtCustomerCode.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCustomerCode.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtCustomerCode.IsValidated = False
        Me.txtCustomerCode.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerCode.Location = New System.Drawing.Point(227, 196)
        Me.txtCustomerCode.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCustomerCode.MandatoryField = False
        Me.txtCustomerCode.MaxLength = 100
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCustomerCode.RegularExpression = Nothing
        Me.txtCustomerCode.RegularExpressionErrorMessage = Nothing
        Me.txtCustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerCode.ShowMessage = False
        Me.txtCustomerCode.Size = New System.Drawing.Size(461, 20)
        Me.txtCustomerCode.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.LowerCase
        Me.txtPassword.CustomInputTypeString = Nothing
        Me.txtPassword.Enabled = False
        Me.txtPassword.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtPassword.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txtPassword.IsValidated = False
        Me.txtPassword.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPassword.Location = New System.Drawing.Point(286, 53)
        Me.txtPassword.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPassword.MandatoryField = False
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtPassword.RegularExpression = Nothing
        Me.txtPassword.RegularExpressionErrorMessage = Nothing
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.ShowMessage = False
        Me.txtPassword.Size = New System.Drawing.Size(402, 20)
        Me.txtPassword.TabIndex = 784
        Me.txtPassword.TabStop = False
        '
        'txtItemPrice
        '
        Me.txtItemPrice.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtItemPrice.CustomInputTypeString = Nothing
        Me.txtItemPrice.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtItemPrice.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtItemPrice.IsValidated = False
        Me.txtItemPrice.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtItemPrice.Location = New System.Drawing.Point(508, 365)
        Me.txtItemPrice.MandatoryColor = System.Drawing.Color.Empty
        Me.txtItemPrice.MandatoryField = False
        Me.txtItemPrice.MaxLength = 10
        Me.txtItemPrice.Name = "txtItemPrice"
        Me.txtItemPrice.Precision = KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.txtItemPrice.RegularExpression = Nothing
        Me.txtItemPrice.RegularExpressionErrorMessage = Nothing
        Me.txtItemPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemPrice.ShowMessage = False
        Me.txtItemPrice.Size = New System.Drawing.Size(64, 20)
        Me.txtItemPrice.TabIndex = 10
        '
        'txtItemQTY
        '
        Me.txtItemQTY.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtItemQTY.CustomInputTypeString = Nothing
        Me.txtItemQTY.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtItemQTY.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtItemQTY.IsValidated = False
        Me.txtItemQTY.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtItemQTY.Location = New System.Drawing.Point(364, 365)
        Me.txtItemQTY.MandatoryColor = System.Drawing.Color.Empty
        Me.txtItemQTY.MandatoryField = False
        Me.txtItemQTY.MaxLength = 10
        Me.txtItemQTY.Name = "txtItemQTY"
        Me.txtItemQTY.Precision = KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.txtItemQTY.RegularExpression = Nothing
        Me.txtItemQTY.RegularExpressionErrorMessage = Nothing
        Me.txtItemQTY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemQTY.ShowMessage = False
        Me.txtItemQTY.Size = New System.Drawing.Size(64, 20)
        Me.txtItemQTY.TabIndex = 9
        '
        'txtItemCode
        '
        Me.txtItemCode.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtItemCode.CustomInputTypeString = Nothing
        Me.txtItemCode.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtItemCode.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtItemCode.IsValidated = False
        Me.txtItemCode.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtItemCode.Location = New System.Drawing.Point(227, 365)
        Me.txtItemCode.MandatoryColor = System.Drawing.Color.Empty
        Me.txtItemCode.MandatoryField = False
        Me.txtItemCode.MaxLength = 15
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtItemCode.RegularExpression = Nothing
        Me.txtItemCode.RegularExpressionErrorMessage = Nothing
        Me.txtItemCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemCode.ShowMessage = False
        Me.txtItemCode.Size = New System.Drawing.Size(99, 20)
        Me.txtItemCode.TabIndex = 8
        '
        'txtItemDesc
        '
        Me.txtItemDesc.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtItemDesc.CustomInputTypeString = Nothing
        Me.txtItemDesc.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtItemDesc.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txtItemDesc.IsValidated = False
        Me.txtItemDesc.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtItemDesc.Location = New System.Drawing.Point(227, 391)
        Me.txtItemDesc.MandatoryColor = System.Drawing.Color.Empty
        Me.txtItemDesc.MandatoryField = False
        Me.txtItemDesc.MaxLength = 100
        Me.txtItemDesc.Name = "txtItemDesc"
        Me.txtItemDesc.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtItemDesc.RegularExpression = Nothing
        Me.txtItemDesc.RegularExpressionErrorMessage = Nothing
        Me.txtItemDesc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtItemDesc.ShowMessage = False
        Me.txtItemDesc.Size = New System.Drawing.Size(461, 20)
        Me.txtItemDesc.TabIndex = 12
        '
        'txtCustomerName
        '
        Me.txtCustomerName.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCustomerName.CustomInputTypeString = Nothing
        Me.txtCustomerName.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCustomerName.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txtCustomerName.IsValidated = False
        Me.txtCustomerName.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerName.Location = New System.Drawing.Point(227, 222)
        Me.txtCustomerName.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCustomerName.MandatoryField = False
        Me.txtCustomerName.MaxLength = 100
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCustomerName.RegularExpression = Nothing
        Me.txtCustomerName.RegularExpressionErrorMessage = Nothing
        Me.txtCustomerName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCustomerName.ShowMessage = False
        Me.txtCustomerName.Size = New System.Drawing.Size(461, 20)
        Me.txtCustomerName.TabIndex = 2
        '
        'txtCustomerID
        '
        Me.txtCustomerID.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCustomerID.CustomInputTypeString = Nothing
        Me.txtCustomerID.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCustomerID.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txtCustomerID.IsValidated = False
        Me.txtCustomerID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerID.Location = New System.Drawing.Point(227, 274)
        Me.txtCustomerID.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCustomerID.MandatoryField = False
        Me.txtCustomerID.MaxLength = 9
        Me.txtCustomerID.Name = "txtCustomerID"
        Me.txtCustomerID.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCustomerID.RegularExpression = Nothing
        Me.txtCustomerID.RegularExpressionErrorMessage = Nothing
        Me.txtCustomerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerID.ShowMessage = False
        Me.txtCustomerID.Size = New System.Drawing.Size(461, 20)
        Me.txtCustomerID.TabIndex = 5
        '
        'txtCustomerEmail
        '
        Me.txtCustomerEmail.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.LowerCase
        Me.txtCustomerEmail.CustomInputTypeString = Nothing
        Me.txtCustomerEmail.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCustomerEmail.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txtCustomerEmail.IsValidated = False
        Me.txtCustomerEmail.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCustomerEmail.Location = New System.Drawing.Point(314, 248)
        Me.txtCustomerEmail.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCustomerEmail.MandatoryField = False
        Me.txtCustomerEmail.MaxLength = 100
        Me.txtCustomerEmail.Name = "txtCustomerEmail"
        Me.txtCustomerEmail.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCustomerEmail.RegularExpression = Nothing
        Me.txtCustomerEmail.RegularExpressionErrorMessage = Nothing
        Me.txtCustomerEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerEmail.ShowMessage = True
        Me.txtCustomerEmail.Size = New System.Drawing.Size(374, 20)
        Me.txtCustomerEmail.TabIndex = 4
        '
        'txtTerminalNum
        '
        Me.txtTerminalNum.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.LowerCase
        Me.txtTerminalNum.CustomInputTypeString = Nothing
        Me.txtTerminalNum.Enabled = False
        Me.txtTerminalNum.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtTerminalNum.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txtTerminalNum.IsValidated = False
        Me.txtTerminalNum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtTerminalNum.Location = New System.Drawing.Point(173, 53)
        Me.txtTerminalNum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtTerminalNum.MandatoryField = False
        Me.txtTerminalNum.Name = "txtTerminalNum"
        Me.txtTerminalNum.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtTerminalNum.RegularExpression = Nothing
        Me.txtTerminalNum.RegularExpressionErrorMessage = Nothing
        Me.txtTerminalNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerminalNum.ShowMessage = False
        Me.txtTerminalNum.Size = New System.Drawing.Size(104, 20)
        Me.txtTerminalNum.TabIndex = 1
        Me.txtTerminalNum.TabStop = False
        '
        'txt_TransID
        '
        Me.txt_TransID.Enabled = False
        Me.txt_TransID.Location = New System.Drawing.Point(437, 108)
        Me.txt_TransID.Name = "txt_TransID"
        Me.txt_TransID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_TransID.Size = New System.Drawing.Size(251, 20)
        Me.txt_TransID.TabIndex = 809
        Me.txt_TransID.TabStop = False
        Me.txt_TransID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_ReloadCustomers
        '
        Me.btn_ReloadCustomers.Location = New System.Drawing.Point(624, 168)
        Me.btn_ReloadCustomers.Name = "btn_ReloadCustomers"
        Me.btn_ReloadCustomers.Size = New System.Drawing.Size(64, 23)
        Me.btn_ReloadCustomers.TabIndex = 810
        Me.btn_ReloadCustomers.Text = "רענן"
        Me.btn_ReloadCustomers.UseVisualStyleBackColor = True
        '
        'btn_ReloadItems
        '
        Me.btn_ReloadItems.Location = New System.Drawing.Point(624, 334)
        Me.btn_ReloadItems.Name = "btn_ReloadItems"
        Me.btn_ReloadItems.Size = New System.Drawing.Size(64, 23)
        Me.btn_ReloadItems.TabIndex = 811
        Me.btn_ReloadItems.Text = "רענן"
        Me.btn_ReloadItems.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(39, 111)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 813
        Me.Label21.Text = "מזהי עסקה"
        '
        'frmAccountIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 706)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.btn_ReloadItems)
        Me.Controls.Add(Me.btn_ReloadCustomers)
        Me.Controls.Add(Me.txt_TransID)
        Me.Controls.Add(Me.txt_UID)
        Me.Controls.Add(Me.btnLoadEmailFromNote)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtCurrency)
        Me.Controls.Add(Me.chk_ConfirmINV)
        Me.Controls.Add(Me.txtTotalSum)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtLineTotal)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCompanyNumber)
        Me.Controls.Add(Me.cmb_ItemsList)
        Me.Controls.Add(Me.cmb_CustomersList)
        Me.Controls.Add(Me.txtCustomerCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.chk_ManageTax)
        Me.Controls.Add(Me.chk_NotifyOwner)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtItemPrice)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtItemQTY)
        Me.Controls.Add(Me.txtItemCode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblDocType)
        Me.Controls.Add(Me.txtItemDesc)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCCLast4Digits)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCustomerID)
        Me.Controls.Add(Me.txtCustomerEmail)
        Me.Controls.Add(Me.txtTerminalNum)
        Me.Controls.Add(Me.pnlWait)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAccountIT"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "הפקת חשבונית מס / קבלה במערכת AccountIT"
        Me.pnlWait.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTerminalNum As KTextBox
    Friend WithEvents txtCustomerEmail As KTextBox
    Friend WithEvents txtCustomerID As KTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCCLast4Digits As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtCustomerName As KTextBox
    Friend WithEvents txtItemDesc As KTextBox
    Friend WithEvents lblDocType As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtItemCode As KTextBox
    Friend WithEvents txtItemQTY As KTextBox
    Friend WithEvents txtItemPrice As KTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As KTextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents chk_ManageTax As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NotifyOwner As System.Windows.Forms.CheckBox
    Friend WithEvents txtCustomerCode As KTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_CustomersList As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_ItemsList As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtLineTotal As KTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlWait As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents txtTotalSum As KTextBox
    Friend WithEvents chk_ConfirmINV As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCurrency As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadEmailFromNote As System.Windows.Forms.Button
    Friend WithEvents txt_UID As System.Windows.Forms.TextBox
    Friend WithEvents txt_TransID As System.Windows.Forms.TextBox
    Friend WithEvents btn_ReloadCustomers As System.Windows.Forms.Button
    Friend WithEvents btn_ReloadItems As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
End Class
