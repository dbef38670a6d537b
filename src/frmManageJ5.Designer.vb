<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmManageJ5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageJ5))
        Me.Button10 = New System.Windows.Forms.Button()
        Me.lbl_FixedRecType = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.picImportFromXL = New System.Windows.Forms.PictureBox()
        Me.picExport2XL = New System.Windows.Forms.PictureBox()
        Me.FixedClients = New System.Windows.Forms.TabPage()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.imgDOWN = New System.Windows.Forms.PictureBox()
        Me.imgUP = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.panel_Fixed = New System.Windows.Forms.Panel()
        Me.btn_BridanexFill = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmb_TransType = New System.Windows.Forms.ComboBox()
        Me.cmb_CreditType = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lbl_J5RowsCounter = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lbl_J5FileName = New System.Windows.Forms.Label()
        Me.dgv_J5Trans = New System.Windows.Forms.DataGridView()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Last4Digits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Token = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Expiry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.eMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ApprovalSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ApprovalCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_J5Hints = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer22 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_TerminalNum = New System.Windows.Forms.Label()
        Me.lbl_Password = New System.Windows.Forms.Label()
        Me.txt_UID = New GarbeRio.KTextBox()
        Me.txt_ApprovalCode = New GarbeRio.KTextBox()
        Me.txt_AuthSum = New GarbeRio.KTextBox()
        Me.txt_Token = New GarbeRio.KTextBox()
        Me.txt_Email = New GarbeRio.KTextBox()
        Me.txt_Phone = New GarbeRio.KTextBox()
        Me.txt_ID = New GarbeRio.KTextBox()
        Me.txt_CVV2 = New GarbeRio.KTextBox()
        Me.txt_Expiry = New GarbeRio.KTextBox()
        Me.txt_PAN = New GarbeRio.KTextBox()
        Me.txt_FullName = New GarbeRio.KTextBox()
        Me.txt_Last4Digits = New GarbeRio.KTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.picImportFromXL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExport2XL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FixedClients.SuspendLayout()
        CType(Me.imgDOWN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_Fixed.SuspendLayout()
        CType(Me.dgv_J5Trans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(4, 407)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 27)
        Me.Button10.TabIndex = 18
        Me.Button10.TabStop = False
        Me.Button10.Text = "בטל שינויים"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'lbl_FixedRecType
        '
        Me.lbl_FixedRecType.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_FixedRecType.Location = New System.Drawing.Point(17, 3)
        Me.lbl_FixedRecType.Name = "lbl_FixedRecType"
        Me.lbl_FixedRecType.Size = New System.Drawing.Size(319, 23)
        Me.lbl_FixedRecType.TabIndex = 17
        Me.lbl_FixedRecType.Text = "פרטי עסקה"
        Me.lbl_FixedRecType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(91, 407)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 27)
        Me.Button8.TabIndex = 16
        Me.Button8.TabStop = False
        Me.Button8.Text = "עדכן ושמור"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(303, 243)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "מייל"
        '
        'picImportFromXL
        '
        Me.picImportFromXL.Image = My.Resources.Resources.ImportFromXL
        Me.picImportFromXL.Location = New System.Drawing.Point(752, 592)
        Me.picImportFromXL.Name = "picImportFromXL"
        Me.picImportFromXL.Size = New System.Drawing.Size(51, 33)
        Me.picImportFromXL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImportFromXL.TabIndex = 23
        Me.picImportFromXL.TabStop = False
        Me.picImportFromXL.Visible = False
        '
        'picExport2XL
        '
        Me.picExport2XL.Image = My.Resources.Resources.Export2XL
        Me.picExport2XL.Location = New System.Drawing.Point(809, 592)
        Me.picExport2XL.Name = "picExport2XL"
        Me.picExport2XL.Size = New System.Drawing.Size(51, 33)
        Me.picExport2XL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picExport2XL.TabIndex = 22
        Me.picExport2XL.TabStop = False
        Me.picExport2XL.Visible = False
        '
        'FixedClients
        '
        Me.FixedClients.Controls.Add(Me.Button16)
        Me.FixedClients.Controls.Add(Me.Button15)
        Me.FixedClients.Controls.Add(Me.imgDOWN)
        Me.FixedClients.Controls.Add(Me.imgUP)
        Me.FixedClients.Controls.Add(Me.CheckBox1)
        Me.FixedClients.Controls.Add(Me.Button9)
        Me.FixedClients.Controls.Add(Me.panel_Fixed)
        Me.FixedClients.Controls.Add(Me.Button7)
        Me.FixedClients.Controls.Add(Me.Button6)
        Me.FixedClients.Controls.Add(Me.Button5)
        Me.FixedClients.Controls.Add(Me.lbl_J5RowsCounter)
        Me.FixedClients.Controls.Add(Me.Label2)
        Me.FixedClients.Controls.Add(Me.Button4)
        Me.FixedClients.Controls.Add(Me.lbl_J5FileName)
        Me.FixedClients.Controls.Add(Me.dgv_J5Trans)
        Me.FixedClients.Location = New System.Drawing.Point(4, 22)
        Me.FixedClients.Name = "FixedClients"
        Me.FixedClients.Padding = New System.Windows.Forms.Padding(3)
        Me.FixedClients.Size = New System.Drawing.Size(926, 524)
        Me.FixedClients.TabIndex = 1
        Me.FixedClients.Text = "עסקאות J5 מאושרות"
        Me.FixedClients.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(377, 485)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 33)
        Me.Button16.TabIndex = 127
        Me.Button16.TabStop = False
        Me.Button16.Text = "שחרור"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(455, 485)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 33)
        Me.Button15.TabIndex = 126
        Me.Button15.TabStop = False
        Me.Button15.Text = "מימוש"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'imgDOWN
        '
        Me.imgDOWN.Image = My.Resources.Resources.down
        Me.imgDOWN.Location = New System.Drawing.Point(310, 488)
        Me.imgDOWN.Name = "imgDOWN"
        Me.imgDOWN.Size = New System.Drawing.Size(29, 28)
        Me.imgDOWN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgDOWN.TabIndex = 125
        Me.imgDOWN.TabStop = False
        '
        'imgUP
        '
        Me.imgUP.Image = My.Resources.Resources.up
        Me.imgUP.Location = New System.Drawing.Point(344, 488)
        Me.imgUP.Name = "imgUP"
        Me.imgUP.Size = New System.Drawing.Size(29, 28)
        Me.imgUP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgUP.TabIndex = 124
        Me.imgUP.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(217, 494)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "סדר עמודות"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(611, 485)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 33)
        Me.Button9.TabIndex = 21
        Me.Button9.TabStop = False
        Me.Button9.Text = "לקוח חדש"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'panel_Fixed
        '
        Me.panel_Fixed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_Fixed.Controls.Add(Me.Button2)
        Me.panel_Fixed.Controls.Add(Me.btn_BridanexFill)
        Me.panel_Fixed.Controls.Add(Me.Button12)
        Me.panel_Fixed.Controls.Add(Me.Button11)
        Me.panel_Fixed.Controls.Add(Me.Label19)
        Me.panel_Fixed.Controls.Add(Me.Label18)
        Me.panel_Fixed.Controls.Add(Me.cmb_TransType)
        Me.panel_Fixed.Controls.Add(Me.cmb_CreditType)
        Me.panel_Fixed.Controls.Add(Me.Label17)
        Me.panel_Fixed.Controls.Add(Me.txt_UID)
        Me.panel_Fixed.Controls.Add(Me.Label16)
        Me.panel_Fixed.Controls.Add(Me.txt_ApprovalCode)
        Me.panel_Fixed.Controls.Add(Me.Label15)
        Me.panel_Fixed.Controls.Add(Me.txt_AuthSum)
        Me.panel_Fixed.Controls.Add(Me.Label14)
        Me.panel_Fixed.Controls.Add(Me.txt_Token)
        Me.panel_Fixed.Controls.Add(Me.Button10)
        Me.panel_Fixed.Controls.Add(Me.lbl_FixedRecType)
        Me.panel_Fixed.Controls.Add(Me.Button8)
        Me.panel_Fixed.Controls.Add(Me.Label10)
        Me.panel_Fixed.Controls.Add(Me.Label9)
        Me.panel_Fixed.Controls.Add(Me.Label8)
        Me.panel_Fixed.Controls.Add(Me.Label7)
        Me.panel_Fixed.Controls.Add(Me.Label6)
        Me.panel_Fixed.Controls.Add(Me.Label5)
        Me.panel_Fixed.Controls.Add(Me.Label4)
        Me.panel_Fixed.Controls.Add(Me.Label3)
        Me.panel_Fixed.Controls.Add(Me.txt_Email)
        Me.panel_Fixed.Controls.Add(Me.txt_Phone)
        Me.panel_Fixed.Controls.Add(Me.txt_ID)
        Me.panel_Fixed.Controls.Add(Me.txt_CVV2)
        Me.panel_Fixed.Controls.Add(Me.txt_Expiry)
        Me.panel_Fixed.Controls.Add(Me.txt_PAN)
        Me.panel_Fixed.Controls.Add(Me.txt_FullName)
        Me.panel_Fixed.Controls.Add(Me.txt_Last4Digits)
        Me.panel_Fixed.Enabled = False
        Me.panel_Fixed.Location = New System.Drawing.Point(570, 35)
        Me.panel_Fixed.Name = "panel_Fixed"
        Me.panel_Fixed.Size = New System.Drawing.Size(350, 444)
        Me.panel_Fixed.TabIndex = 20
        '
        'btn_BridanexFill
        '
        Me.btn_BridanexFill.Location = New System.Drawing.Point(6, 165)
        Me.btn_BridanexFill.Name = "btn_BridanexFill"
        Me.btn_BridanexFill.Size = New System.Drawing.Size(75, 43)
        Me.btn_BridanexFill.TabIndex = 33
        Me.btn_BridanexFill.Text = "BridanexFill"
        Me.btn_BridanexFill.UseVisualStyleBackColor = True
        Me.btn_BridanexFill.Visible = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(178, 407)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 27)
        Me.Button12.TabIndex = 32
        Me.Button12.TabStop = False
        Me.Button12.Text = "בקש אישור"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(265, 407)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 27)
        Me.Button11.TabIndex = 31
        Me.Button11.TabStop = False
        Me.Button11.Text = "יצר טוקן"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(278, 373)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "סוג עסקה"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(270, 347)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "סוג אשראי"
        '
        'cmb_TransType
        '
        Me.cmb_TransType.Enabled = False
        Me.cmb_TransType.FormattingEnabled = True
        Me.cmb_TransType.Location = New System.Drawing.Point(44, 371)
        Me.cmb_TransType.Name = "cmb_TransType"
        Me.cmb_TransType.Size = New System.Drawing.Size(192, 21)
        Me.cmb_TransType.TabIndex = 28
        '
        'cmb_CreditType
        '
        Me.cmb_CreditType.Enabled = False
        Me.cmb_CreditType.FormattingEnabled = True
        Me.cmb_CreditType.Location = New System.Drawing.Point(44, 344)
        Me.cmb_CreditType.Name = "cmb_CreditType"
        Me.cmb_CreditType.Size = New System.Drawing.Size(192, 21)
        Me.cmb_CreditType.TabIndex = 27
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(279, 321)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "מזהה UID"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(264, 295)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "מספר אישור"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(258, 269)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "סכום לאישור"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(255, 113)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "טוקן / אסימון"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(296, 217)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "טלפון"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(309, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "ת.ז."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "קוד אבטחה CVV2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(266, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "תוקף MMYY"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(265, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "מספר כרטיס"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(286, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "שם מלא"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(240, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "4 ספרות אחרונות"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(689, 485)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 33)
        Me.Button7.TabIndex = 18
        Me.Button7.TabStop = False
        Me.Button7.Text = "מחק שורה"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(767, 485)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 33)
        Me.Button6.TabIndex = 17
        Me.Button6.TabStop = False
        Me.Button6.Text = "מצב עריכה"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(533, 485)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 33)
        Me.Button5.TabIndex = 15
        Me.Button5.TabStop = False
        Me.Button5.Text = "שמור"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'lbl_J5RowsCounter
        '
        Me.lbl_J5RowsCounter.Location = New System.Drawing.Point(4, 505)
        Me.lbl_J5RowsCounter.Name = "lbl_J5RowsCounter"
        Me.lbl_J5RowsCounter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_J5RowsCounter.Size = New System.Drawing.Size(39, 13)
        Me.lbl_J5RowsCounter.TabIndex = 14
        Me.lbl_J5RowsCounter.Text = "0"
        Me.lbl_J5RowsCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Teal
        Me.Label2.Location = New System.Drawing.Point(7, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(913, 26)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "קובץ פרטי עסקאות מאושרות"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(845, 485)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 33)
        Me.Button4.TabIndex = 12
        Me.Button4.TabStop = False
        Me.Button4.Text = "טען מחדש"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lbl_J5FileName
        '
        Me.lbl_J5FileName.AutoSize = True
        Me.lbl_J5FileName.Location = New System.Drawing.Point(4, 485)
        Me.lbl_J5FileName.Name = "lbl_J5FileName"
        Me.lbl_J5FileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_J5FileName.Size = New System.Drawing.Size(39, 13)
        Me.lbl_J5FileName.TabIndex = 11
        Me.lbl_J5FileName.Text = "Label1"
        '
        'dgv_J5Trans
        '
        Me.dgv_J5Trans.AllowUserToAddRows = False
        Me.dgv_J5Trans.AllowUserToDeleteRows = False
        Me.dgv_J5Trans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_J5Trans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullName, Me.Last4Digits, Me.Token, Me.Expiry, Me.ID, Me.Phone, Me.eMail, Me.ApprovalSum, Me.ApprovalCode, Me.UID, Me.CreditType, Me.TranType})
        Me.dgv_J5Trans.Location = New System.Drawing.Point(6, 36)
        Me.dgv_J5Trans.MultiSelect = False
        Me.dgv_J5Trans.Name = "dgv_J5Trans"
        Me.dgv_J5Trans.ReadOnly = True
        Me.dgv_J5Trans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_J5Trans.Size = New System.Drawing.Size(558, 444)
        Me.dgv_J5Trans.TabIndex = 10
        '
        'FullName
        '
        Me.FullName.HeaderText = "שם מלא"
        Me.FullName.MaxInputLength = 30
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        '
        'Last4Digits
        '
        Me.Last4Digits.HeaderText = "מספר כרטיס"
        Me.Last4Digits.MaxInputLength = 10
        Me.Last4Digits.Name = "Last4Digits"
        Me.Last4Digits.ReadOnly = True
        Me.Last4Digits.Width = 75
        '
        'Token
        '
        Me.Token.HeaderText = "טוקן / אסימון"
        Me.Token.Name = "Token"
        Me.Token.ReadOnly = True
        '
        'Expiry
        '
        Me.Expiry.HeaderText = "תוקף"
        Me.Expiry.MaxInputLength = 4
        Me.Expiry.Name = "Expiry"
        Me.Expiry.ReadOnly = True
        Me.Expiry.Width = 58
        '
        'ID
        '
        Me.ID.HeaderText = "ת.ז."
        Me.ID.MaxInputLength = 9
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 50
        '
        'Phone
        '
        Me.Phone.HeaderText = "טלפון"
        Me.Phone.MaxInputLength = 10
        Me.Phone.Name = "Phone"
        Me.Phone.ReadOnly = True
        Me.Phone.Width = 50
        '
        'eMail
        '
        Me.eMail.HeaderText = "מייל"
        Me.eMail.MaxInputLength = 50
        Me.eMail.Name = "eMail"
        Me.eMail.ReadOnly = True
        '
        'ApprovalSum
        '
        Me.ApprovalSum.HeaderText = "סכום לאישור"
        Me.ApprovalSum.Name = "ApprovalSum"
        Me.ApprovalSum.ReadOnly = True
        '
        'ApprovalCode
        '
        Me.ApprovalCode.HeaderText = "קוד אישור"
        Me.ApprovalCode.Name = "ApprovalCode"
        Me.ApprovalCode.ReadOnly = True
        '
        'UID
        '
        Me.UID.HeaderText = "מזהה UID"
        Me.UID.Name = "UID"
        Me.UID.ReadOnly = True
        '
        'CreditType
        '
        Me.CreditType.HeaderText = "סוג אשראי"
        Me.CreditType.Name = "CreditType"
        Me.CreditType.ReadOnly = True
        '
        'TranType
        '
        Me.TranType.HeaderText = "סוג עסקה"
        Me.TranType.Name = "TranType"
        Me.TranType.ReadOnly = True
        '
        'lbl_J5Hints
        '
        Me.lbl_J5Hints.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_J5Hints.Location = New System.Drawing.Point(38, 599)
        Me.lbl_J5Hints.Name = "lbl_J5Hints"
        Me.lbl_J5Hints.Size = New System.Drawing.Size(652, 18)
        Me.lbl_J5Hints.TabIndex = 23
        Me.lbl_J5Hints.Text = "זזזזזזזזזזזזזזזזזזזזזזזזזזזזזז"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.FixedClients)
        Me.TabControl1.Location = New System.Drawing.Point(38, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(934, 550)
        Me.TabControl1.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(960, 23)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "ניהול עסקאות ואישורים (פיקדונות / J5)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(893, 592)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 19
        Me.Button1.TabStop = False
        Me.Button1.Text = "סגור"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer11
        '
        Me.Timer11.Interval = 1000
        '
        'Timer22
        '
        Me.Timer22.Interval = 1000
        '
        'lbl_TerminalNum
        '
        Me.lbl_TerminalNum.AutoSize = True
        Me.lbl_TerminalNum.Location = New System.Drawing.Point(903, 29)
        Me.lbl_TerminalNum.Name = "lbl_TerminalNum"
        Me.lbl_TerminalNum.Size = New System.Drawing.Size(69, 13)
        Me.lbl_TerminalNum.TabIndex = 24
        Me.lbl_TerminalNum.Text = "TerminalNum"
        Me.lbl_TerminalNum.Visible = False
        '
        'lbl_Password
        '
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Location = New System.Drawing.Point(808, 29)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Password.TabIndex = 25
        Me.lbl_Password.Text = "Password"
        Me.lbl_Password.Visible = False
        '
        'txt_UID
        '
        Me.txt_UID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_UID.CustomInputTypeString = Nothing
        Me.txt_UID.Enabled = False
        Me.txt_UID.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_UID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txt_UID.IsValidated = False
        Me.txt_UID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_UID.Location = New System.Drawing.Point(3, 318)
        Me.txt_UID.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_UID.MandatoryField = False
        Me.txt_UID.MaxLength = 50
        Me.txt_UID.Name = "txt_UID"
        Me.txt_UID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_UID.RegularExpression = Nothing
        Me.txt_UID.RegularExpressionErrorMessage = Nothing
        Me.txt_UID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_UID.ShowMessage = True
        Me.txt_UID.Size = New System.Drawing.Size(233, 20)
        Me.txt_UID.TabIndex = 25
        '
        'txt_ApprovalCode
        '
        Me.txt_ApprovalCode.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_ApprovalCode.CustomInputTypeString = Nothing
        Me.txt_ApprovalCode.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_ApprovalCode.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_ApprovalCode.IsValidated = False
        Me.txt_ApprovalCode.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_ApprovalCode.Location = New System.Drawing.Point(136, 292)
        Me.txt_ApprovalCode.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_ApprovalCode.MandatoryField = False
        Me.txt_ApprovalCode.MaxLength = 10
        Me.txt_ApprovalCode.Name = "txt_ApprovalCode"
        Me.txt_ApprovalCode.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_ApprovalCode.RegularExpression = Nothing
        Me.txt_ApprovalCode.RegularExpressionErrorMessage = Nothing
        Me.txt_ApprovalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_ApprovalCode.ShowMessage = True
        Me.txt_ApprovalCode.Size = New System.Drawing.Size(100, 20)
        Me.txt_ApprovalCode.TabIndex = 23
        '
        'txt_AuthSum
        '
        Me.txt_AuthSum.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_AuthSum.CustomInputTypeString = Nothing
        Me.txt_AuthSum.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_AuthSum.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_AuthSum.IsValidated = False
        Me.txt_AuthSum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_AuthSum.Location = New System.Drawing.Point(136, 266)
        Me.txt_AuthSum.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_AuthSum.MandatoryField = False
        Me.txt_AuthSum.MaxLength = 10
        Me.txt_AuthSum.Name = "txt_AuthSum"
        Me.txt_AuthSum.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_AuthSum.RegularExpression = Nothing
        Me.txt_AuthSum.RegularExpressionErrorMessage = Nothing
        Me.txt_AuthSum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_AuthSum.ShowMessage = True
        Me.txt_AuthSum.Size = New System.Drawing.Size(100, 20)
        Me.txt_AuthSum.TabIndex = 21
        '
        'txt_Token
        '
        Me.txt_Token.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Token.CustomInputTypeString = Nothing
        Me.txt_Token.Enabled = False
        Me.txt_Token.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Token.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_Token.IsValidated = False
        Me.txt_Token.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Token.Location = New System.Drawing.Point(3, 110)
        Me.txt_Token.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Token.MandatoryField = False
        Me.txt_Token.MaxLength = 16
        Me.txt_Token.Name = "txt_Token"
        Me.txt_Token.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Token.RegularExpression = Nothing
        Me.txt_Token.RegularExpressionErrorMessage = Nothing
        Me.txt_Token.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Token.ShowMessage = True
        Me.txt_Token.Size = New System.Drawing.Size(233, 20)
        Me.txt_Token.TabIndex = 19
        '
        'txt_Email
        '
        Me.txt_Email.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Email.CustomInputTypeString = Nothing
        Me.txt_Email.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Email.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txt_Email.IsValidated = False
        Me.txt_Email.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Email.Location = New System.Drawing.Point(44, 240)
        Me.txt_Email.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Email.MandatoryField = False
        Me.txt_Email.MaxLength = 50
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Email.RegularExpression = Nothing
        Me.txt_Email.RegularExpressionErrorMessage = Nothing
        Me.txt_Email.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Email.ShowMessage = True
        Me.txt_Email.Size = New System.Drawing.Size(192, 20)
        Me.txt_Email.TabIndex = 7
        '
        'txt_Phone
        '
        Me.txt_Phone.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Phone.CustomInputTypeString = Nothing
        Me.txt_Phone.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Phone.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_Phone.IsValidated = False
        Me.txt_Phone.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Phone.Location = New System.Drawing.Point(136, 214)
        Me.txt_Phone.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Phone.MandatoryField = False
        Me.txt_Phone.MaxLength = 10
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Phone.RegularExpression = Nothing
        Me.txt_Phone.RegularExpressionErrorMessage = Nothing
        Me.txt_Phone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Phone.ShowMessage = True
        Me.txt_Phone.Size = New System.Drawing.Size(100, 20)
        Me.txt_Phone.TabIndex = 6
        '
        'txt_ID
        '
        Me.txt_ID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_ID.CustomInputTypeString = Nothing
        Me.txt_ID.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_ID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_ID.IsValidated = False
        Me.txt_ID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_ID.Location = New System.Drawing.Point(136, 188)
        Me.txt_ID.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_ID.MandatoryField = False
        Me.txt_ID.MaxLength = 9
        Me.txt_ID.Name = "txt_ID"
        Me.txt_ID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_ID.RegularExpression = Nothing
        Me.txt_ID.RegularExpressionErrorMessage = Nothing
        Me.txt_ID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_ID.ShowMessage = True
        Me.txt_ID.Size = New System.Drawing.Size(100, 20)
        Me.txt_ID.TabIndex = 5
        '
        'txt_CVV2
        '
        Me.txt_CVV2.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_CVV2.CustomInputTypeString = Nothing
        Me.txt_CVV2.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_CVV2.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_CVV2.IsValidated = False
        Me.txt_CVV2.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_CVV2.Location = New System.Drawing.Point(136, 162)
        Me.txt_CVV2.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_CVV2.MandatoryField = False
        Me.txt_CVV2.MaxLength = 4
        Me.txt_CVV2.Name = "txt_CVV2"
        Me.txt_CVV2.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_CVV2.RegularExpression = Nothing
        Me.txt_CVV2.RegularExpressionErrorMessage = Nothing
        Me.txt_CVV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_CVV2.ShowMessage = True
        Me.txt_CVV2.Size = New System.Drawing.Size(100, 20)
        Me.txt_CVV2.TabIndex = 4
        '
        'txt_Expiry
        '
        Me.txt_Expiry.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Expiry.CustomInputTypeString = Nothing
        Me.txt_Expiry.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Expiry.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_Expiry.IsValidated = False
        Me.txt_Expiry.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Expiry.Location = New System.Drawing.Point(136, 136)
        Me.txt_Expiry.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Expiry.MandatoryField = False
        Me.txt_Expiry.MaxLength = 4
        Me.txt_Expiry.Name = "txt_Expiry"
        Me.txt_Expiry.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Expiry.RegularExpression = Nothing
        Me.txt_Expiry.RegularExpressionErrorMessage = Nothing
        Me.txt_Expiry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Expiry.ShowMessage = True
        Me.txt_Expiry.Size = New System.Drawing.Size(100, 20)
        Me.txt_Expiry.TabIndex = 3
        '
        'txt_PAN
        '
        Me.txt_PAN.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_PAN.CustomInputTypeString = Nothing
        Me.txt_PAN.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_PAN.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_PAN.IsValidated = False
        Me.txt_PAN.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_PAN.Location = New System.Drawing.Point(44, 58)
        Me.txt_PAN.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_PAN.MandatoryField = False
        Me.txt_PAN.MaxLength = 16
        Me.txt_PAN.Name = "txt_PAN"
        Me.txt_PAN.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_PAN.RegularExpression = Nothing
        Me.txt_PAN.RegularExpressionErrorMessage = Nothing
        Me.txt_PAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_PAN.ShowMessage = True
        Me.txt_PAN.Size = New System.Drawing.Size(192, 20)
        Me.txt_PAN.TabIndex = 2
        '
        'txt_FullName
        '
        Me.txt_FullName.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_FullName.CustomInputTypeString = Nothing
        Me.txt_FullName.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_FullName.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txt_FullName.IsValidated = False
        Me.txt_FullName.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_FullName.Location = New System.Drawing.Point(44, 32)
        Me.txt_FullName.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_FullName.MandatoryField = False
        Me.txt_FullName.MaxLength = 30
        Me.txt_FullName.Name = "txt_FullName"
        Me.txt_FullName.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_FullName.RegularExpression = Nothing
        Me.txt_FullName.RegularExpressionErrorMessage = Nothing
        Me.txt_FullName.ShowMessage = True
        Me.txt_FullName.Size = New System.Drawing.Size(192, 20)
        Me.txt_FullName.TabIndex = 1
        '
        'txt_Last4Digits
        '
        Me.txt_Last4Digits.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Last4Digits.CustomInputTypeString = Nothing
        Me.txt_Last4Digits.Enabled = False
        Me.txt_Last4Digits.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Last4Digits.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_Last4Digits.IsValidated = False
        Me.txt_Last4Digits.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Last4Digits.Location = New System.Drawing.Point(136, 84)
        Me.txt_Last4Digits.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Last4Digits.MandatoryField = False
        Me.txt_Last4Digits.MaxLength = 12
        Me.txt_Last4Digits.Name = "txt_Last4Digits"
        Me.txt_Last4Digits.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Last4Digits.RegularExpression = Nothing
        Me.txt_Last4Digits.RegularExpressionErrorMessage = Nothing
        Me.txt_Last4Digits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Last4Digits.ShowMessage = True
        Me.txt_Last4Digits.Size = New System.Drawing.Size(100, 20)
        Me.txt_Last4Digits.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(44, 84)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 20)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = "מספר מלא"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmManageJ5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 631)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Password)
        Me.Controls.Add(Me.lbl_TerminalNum)
        Me.Controls.Add(Me.lbl_J5Hints)
        Me.Controls.Add(Me.picImportFromXL)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.picExport2XL)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManageJ5"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ניהול עסקאות ואישורים (פיקדונות / J5)"
        CType(Me.picImportFromXL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExport2XL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FixedClients.ResumeLayout(False)
        Me.FixedClients.PerformLayout()
        CType(Me.imgDOWN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_Fixed.ResumeLayout(False)
        Me.panel_Fixed.PerformLayout()
        CType(Me.dgv_J5Trans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents lbl_FixedRecType As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents picImportFromXL As System.Windows.Forms.PictureBox
    Friend WithEvents picExport2XL As System.Windows.Forms.PictureBox
    Friend WithEvents FixedClients As System.Windows.Forms.TabPage
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents panel_Fixed As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Email As GarbeRio.KTextBox
    Friend WithEvents txt_Phone As GarbeRio.KTextBox
    Friend WithEvents txt_ID As GarbeRio.KTextBox
    Friend WithEvents txt_CVV2 As GarbeRio.KTextBox
    Friend WithEvents txt_Expiry As GarbeRio.KTextBox
    Friend WithEvents txt_PAN As GarbeRio.KTextBox
    Friend WithEvents txt_FullName As GarbeRio.KTextBox
    Friend WithEvents txt_Last4Digits As GarbeRio.KTextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lbl_J5RowsCounter As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lbl_J5FileName As System.Windows.Forms.Label
    Friend WithEvents dgv_J5Trans As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_J5Hints As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_UID As GarbeRio.KTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_ApprovalCode As GarbeRio.KTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_AuthSum As GarbeRio.KTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_Token As GarbeRio.KTextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmb_TransType As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_CreditType As System.Windows.Forms.ComboBox
    Friend WithEvents Timer11 As System.Windows.Forms.Timer
    Friend WithEvents Timer22 As System.Windows.Forms.Timer
    Friend WithEvents lbl_TerminalNum As System.Windows.Forms.Label
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents btn_BridanexFill As System.Windows.Forms.Button
    Friend WithEvents FullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Last4Digits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Token As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Expiry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents eMail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ApprovalSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ApprovalCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents imgDOWN As System.Windows.Forms.PictureBox
    Friend WithEvents imgUP As System.Windows.Forms.PictureBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
