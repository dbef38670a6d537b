<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExternalfileGrid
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExternalfileGrid))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ChargeFile = New System.Windows.Forms.TabPage()
        Me.chk_OpenFileAfterSave = New System.Windows.Forms.CheckBox()
        Me.dgv_SHORT = New System.Windows.Forms.DataGridView()
        Me.short_CardNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_CardExpiry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_TransactionAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_Empty1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_PrivRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.radio_SHORT = New System.Windows.Forms.RadioButton()
        Me.radio_FULL = New System.Windows.Forms.RadioButton()
        Me.lbl_ClientName = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_OutputRecords = New System.Windows.Forms.Label()
        Me.lbl_InputRecords = New System.Windows.Forms.Label()
        Me.lbl_InputFN = New System.Windows.Forms.Label()
        Me.lbl_OutputFN = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.dgv_Output = New System.Windows.Forms.DataGridView()
        Me.CardNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CardExpiry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransactionAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Empty1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrivRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Empty2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CVV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDnum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_Input = New System.Windows.Forms.DataGridView()
        Me.TransDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TerminalNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FixedClients = New System.Windows.Forms.TabPage()
        Me.btn_SearchNext = New System.Windows.Forms.Button()
        Me.pic_Last = New System.Windows.Forms.PictureBox()
        Me.pic_First = New System.Windows.Forms.PictureBox()
        Me.btn_Direction = New System.Windows.Forms.Button()
        Me.txt_Search4 = New System.Windows.Forms.TextBox()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.picImportFromXL = New System.Windows.Forms.PictureBox()
        Me.picExport2XL = New System.Windows.Forms.PictureBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.panel_Fixed = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.lbl_FixedRecType = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_Hybrid = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lbl_FixedClientsNum = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lbl_FixedClientsFileName = New System.Windows.Forms.Label()
        Me.dgv_FixedClients = New System.Windows.Forms.DataGridView()
        Me.AccountNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Expiry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CVV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.eMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chk_EnctyptData = New System.Windows.Forms.CheckBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_Email = New GarbeRio.KTextBox()
        Me.txt_Phone = New GarbeRio.KTextBox()
        Me.txt_ID = New GarbeRio.KTextBox()
        Me.txt_CVV2 = New GarbeRio.KTextBox()
        Me.txt_Expiry = New GarbeRio.KTextBox()
        Me.txt_PAN = New GarbeRio.KTextBox()
        Me.txt_FullName = New GarbeRio.KTextBox()
        Me.txt_AccountNum = New GarbeRio.KTextBox()
        Me.TabControl1.SuspendLayout()
        Me.ChargeFile.SuspendLayout()
        CType(Me.dgv_SHORT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Output, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Input, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FixedClients.SuspendLayout()
        CType(Me.pic_Last, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_First, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImportFromXL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExport2XL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_Fixed.SuspendLayout()
        CType(Me.dgv_FixedClients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(893, 593)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 2
        Me.Button1.TabStop = False
        Me.Button1.Text = "סגור"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(960, 23)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "ניהול קובץ חיובים חיצוני"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ChargeFile)
        Me.TabControl1.Controls.Add(Me.FixedClients)
        Me.TabControl1.Location = New System.Drawing.Point(38, 37)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(934, 550)
        Me.TabControl1.TabIndex = 6
        '
        'ChargeFile
        '
        Me.ChargeFile.Controls.Add(Me.chk_OpenFileAfterSave)
        Me.ChargeFile.Controls.Add(Me.dgv_SHORT)
        Me.ChargeFile.Controls.Add(Me.radio_SHORT)
        Me.ChargeFile.Controls.Add(Me.radio_FULL)
        Me.ChargeFile.Controls.Add(Me.lbl_ClientName)
        Me.ChargeFile.Controls.Add(Me.Button14)
        Me.ChargeFile.Controls.Add(Me.Label12)
        Me.ChargeFile.Controls.Add(Me.Label11)
        Me.ChargeFile.Controls.Add(Me.lbl_OutputRecords)
        Me.ChargeFile.Controls.Add(Me.lbl_InputRecords)
        Me.ChargeFile.Controls.Add(Me.lbl_InputFN)
        Me.ChargeFile.Controls.Add(Me.lbl_OutputFN)
        Me.ChargeFile.Controls.Add(Me.Button13)
        Me.ChargeFile.Controls.Add(Me.dgv_Output)
        Me.ChargeFile.Controls.Add(Me.dgv_Input)
        Me.ChargeFile.Controls.Add(Me.Button3)
        Me.ChargeFile.Controls.Add(Me.Button2)
        Me.ChargeFile.Location = New System.Drawing.Point(4, 22)
        Me.ChargeFile.Name = "ChargeFile"
        Me.ChargeFile.Padding = New System.Windows.Forms.Padding(3)
        Me.ChargeFile.Size = New System.Drawing.Size(926, 524)
        Me.ChargeFile.TabIndex = 0
        Me.ChargeFile.Text = "קובץ חיובים"
        Me.ChargeFile.UseVisualStyleBackColor = True
        '
        'chk_OpenFileAfterSave
        '
        Me.chk_OpenFileAfterSave.AutoSize = True
        Me.chk_OpenFileAfterSave.Location = New System.Drawing.Point(161, 494)
        Me.chk_OpenFileAfterSave.Name = "chk_OpenFileAfterSave"
        Me.chk_OpenFileAfterSave.Size = New System.Drawing.Size(181, 17)
        Me.chk_OpenFileAfterSave.TabIndex = 23
        Me.chk_OpenFileAfterSave.Text = "פתח קובץ לביקורת לאחר יצור"
        Me.chk_OpenFileAfterSave.UseVisualStyleBackColor = True
        '
        'dgv_SHORT
        '
        Me.dgv_SHORT.AllowUserToAddRows = False
        Me.dgv_SHORT.AllowUserToDeleteRows = False
        Me.dgv_SHORT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_SHORT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.short_CardNum, Me.short_CardExpiry, Me.short_TransactionAmount, Me.short_Empty1, Me.short_PrivRef})
        Me.dgv_SHORT.Location = New System.Drawing.Point(6, 236)
        Me.dgv_SHORT.MultiSelect = False
        Me.dgv_SHORT.Name = "dgv_SHORT"
        Me.dgv_SHORT.ReadOnly = True
        Me.dgv_SHORT.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_SHORT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_SHORT.Size = New System.Drawing.Size(545, 197)
        Me.dgv_SHORT.TabIndex = 22
        '
        'short_CardNum
        '
        Me.short_CardNum.HeaderText = "מספר כרטיס"
        Me.short_CardNum.Name = "short_CardNum"
        Me.short_CardNum.ReadOnly = True
        '
        'short_CardExpiry
        '
        Me.short_CardExpiry.HeaderText = "תוקף"
        Me.short_CardExpiry.Name = "short_CardExpiry"
        Me.short_CardExpiry.ReadOnly = True
        '
        'short_TransactionAmount
        '
        Me.short_TransactionAmount.HeaderText = "סכום פעולה"
        Me.short_TransactionAmount.Name = "short_TransactionAmount"
        Me.short_TransactionAmount.ReadOnly = True
        '
        'short_Empty1
        '
        Me.short_Empty1.HeaderText = "שדה ריק"
        Me.short_Empty1.Name = "short_Empty1"
        Me.short_Empty1.ReadOnly = True
        '
        'short_PrivRef
        '
        Me.short_PrivRef.HeaderText = "אסמכתא פרטית"
        Me.short_PrivRef.Name = "short_PrivRef"
        Me.short_PrivRef.ReadOnly = True
        '
        'radio_SHORT
        '
        Me.radio_SHORT.AutoSize = True
        Me.radio_SHORT.Location = New System.Drawing.Point(365, 503)
        Me.radio_SHORT.Name = "radio_SHORT"
        Me.radio_SHORT.Size = New System.Drawing.Size(232, 17)
        Me.radio_SHORT.TabIndex = 21
        Me.radio_SHORT.Text = "קובץ במבנה מקוצר (ללא CVV2 וללא ת.ז)"
        Me.radio_SHORT.UseVisualStyleBackColor = True
        '
        'radio_FULL
        '
        Me.radio_FULL.AutoSize = True
        Me.radio_FULL.Checked = True
        Me.radio_FULL.Location = New System.Drawing.Point(484, 484)
        Me.radio_FULL.Name = "radio_FULL"
        Me.radio_FULL.Size = New System.Drawing.Size(113, 17)
        Me.radio_FULL.TabIndex = 20
        Me.radio_FULL.TabStop = True
        Me.radio_FULL.Text = "קובץ במבנה מלא"
        Me.radio_FULL.UseVisualStyleBackColor = True
        '
        'lbl_ClientName
        '
        Me.lbl_ClientName.Location = New System.Drawing.Point(554, 436)
        Me.lbl_ClientName.Name = "lbl_ClientName"
        Me.lbl_ClientName.Size = New System.Drawing.Size(369, 13)
        Me.lbl_ClientName.TabIndex = 19
        Me.lbl_ClientName.Text = "שם הלקוח"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(608, 485)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(100, 33)
        Me.Button14.TabIndex = 18
        Me.Button14.Text = "יצר קובץ חיוב"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Teal
        Me.Label12.Location = New System.Drawing.Point(6, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(542, 23)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "קובץ חיובים לביצוע"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Teal
        Me.Label11.Location = New System.Drawing.Point(554, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(366, 23)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "קובץ קלט ליצירת קובץ חיובים"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_OutputRecords
        '
        Me.lbl_OutputRecords.AutoSize = True
        Me.lbl_OutputRecords.Location = New System.Drawing.Point(6, 465)
        Me.lbl_OutputRecords.Name = "lbl_OutputRecords"
        Me.lbl_OutputRecords.Size = New System.Drawing.Size(13, 13)
        Me.lbl_OutputRecords.TabIndex = 15
        Me.lbl_OutputRecords.Text = "0"
        '
        'lbl_InputRecords
        '
        Me.lbl_InputRecords.AutoSize = True
        Me.lbl_InputRecords.Location = New System.Drawing.Point(554, 463)
        Me.lbl_InputRecords.Name = "lbl_InputRecords"
        Me.lbl_InputRecords.Size = New System.Drawing.Size(13, 13)
        Me.lbl_InputRecords.TabIndex = 14
        Me.lbl_InputRecords.Text = "0"
        '
        'lbl_InputFN
        '
        Me.lbl_InputFN.AutoSize = True
        Me.lbl_InputFN.Location = New System.Drawing.Point(554, 449)
        Me.lbl_InputFN.Name = "lbl_InputFN"
        Me.lbl_InputFN.Size = New System.Drawing.Size(45, 13)
        Me.lbl_InputFN.TabIndex = 13
        Me.lbl_InputFN.Text = "InputFN"
        '
        'lbl_OutputFN
        '
        Me.lbl_OutputFN.AutoSize = True
        Me.lbl_OutputFN.Location = New System.Drawing.Point(6, 451)
        Me.lbl_OutputFN.Name = "lbl_OutputFN"
        Me.lbl_OutputFN.Size = New System.Drawing.Size(50, 13)
        Me.lbl_OutputFN.TabIndex = 12
        Me.lbl_OutputFN.Text = "OutpuFN"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(6, 485)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(100, 33)
        Me.Button13.TabIndex = 11
        Me.Button13.Text = "שמור קובץ"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'dgv_Output
        '
        Me.dgv_Output.AllowUserToAddRows = False
        Me.dgv_Output.AllowUserToDeleteRows = False
        Me.dgv_Output.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Output.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CardNum, Me.CardExpiry, Me.TransactionAmount, Me.Empty1, Me.PrivRef, Me.Empty2, Me.CVV, Me.IDnum})
        Me.dgv_Output.Location = New System.Drawing.Point(6, 35)
        Me.dgv_Output.MultiSelect = False
        Me.dgv_Output.Name = "dgv_Output"
        Me.dgv_Output.ReadOnly = True
        Me.dgv_Output.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Output.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Output.Size = New System.Drawing.Size(545, 197)
        Me.dgv_Output.TabIndex = 8
        '
        'CardNum
        '
        Me.CardNum.HeaderText = "מספר כרטיס"
        Me.CardNum.Name = "CardNum"
        Me.CardNum.ReadOnly = True
        '
        'CardExpiry
        '
        Me.CardExpiry.HeaderText = "תוקף"
        Me.CardExpiry.Name = "CardExpiry"
        Me.CardExpiry.ReadOnly = True
        '
        'TransactionAmount
        '
        Me.TransactionAmount.HeaderText = "סכום פעולה"
        Me.TransactionAmount.Name = "TransactionAmount"
        Me.TransactionAmount.ReadOnly = True
        '
        'Empty1
        '
        Me.Empty1.HeaderText = "שדה ריק"
        Me.Empty1.Name = "Empty1"
        Me.Empty1.ReadOnly = True
        '
        'PrivRef
        '
        Me.PrivRef.HeaderText = "אסמכתא פרטית"
        Me.PrivRef.Name = "PrivRef"
        Me.PrivRef.ReadOnly = True
        '
        'Empty2
        '
        Me.Empty2.HeaderText = "שדה ריק"
        Me.Empty2.Name = "Empty2"
        Me.Empty2.ReadOnly = True
        '
        'CVV
        '
        Me.CVV.HeaderText = "קוד אבטחה"
        Me.CVV.Name = "CVV"
        Me.CVV.ReadOnly = True
        '
        'IDnum
        '
        Me.IDnum.HeaderText = "ת.ז."
        Me.IDnum.Name = "IDnum"
        Me.IDnum.ReadOnly = True
        '
        'dgv_Input
        '
        Me.dgv_Input.AllowUserToAddRows = False
        Me.dgv_Input.AllowUserToDeleteRows = False
        Me.dgv_Input.AllowUserToResizeRows = False
        Me.dgv_Input.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Input.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TransDate, Me.TerminalNum, Me.Account, Me.TransSum})
        Me.dgv_Input.Location = New System.Drawing.Point(554, 35)
        Me.dgv_Input.MultiSelect = False
        Me.dgv_Input.Name = "dgv_Input"
        Me.dgv_Input.ReadOnly = True
        Me.dgv_Input.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Input.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Input.Size = New System.Drawing.Size(366, 398)
        Me.dgv_Input.TabIndex = 7
        '
        'TransDate
        '
        Me.TransDate.HeaderText = "תאריך פעולה"
        Me.TransDate.Name = "TransDate"
        Me.TransDate.ReadOnly = True
        '
        'TerminalNum
        '
        Me.TerminalNum.HeaderText = "מספר מסוף"
        Me.TerminalNum.Name = "TerminalNum"
        Me.TerminalNum.ReadOnly = True
        '
        'Account
        '
        Me.Account.HeaderText = "מספר חשבון"
        Me.Account.Name = "Account"
        Me.Account.ReadOnly = True
        '
        'TransSum
        '
        Me.TransSum.HeaderText = "סכום פעולה"
        Me.TransSum.Name = "TransSum"
        Me.TransSum.ReadOnly = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(714, 485)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 33)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "נקה נתונים"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(820, 485)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 33)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "טען קובץ"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FixedClients
        '
        Me.FixedClients.Controls.Add(Me.btn_SearchNext)
        Me.FixedClients.Controls.Add(Me.pic_Last)
        Me.FixedClients.Controls.Add(Me.pic_First)
        Me.FixedClients.Controls.Add(Me.btn_Direction)
        Me.FixedClients.Controls.Add(Me.txt_Search4)
        Me.FixedClients.Controls.Add(Me.btn_Search)
        Me.FixedClients.Controls.Add(Me.picImportFromXL)
        Me.FixedClients.Controls.Add(Me.picExport2XL)
        Me.FixedClients.Controls.Add(Me.Button9)
        Me.FixedClients.Controls.Add(Me.panel_Fixed)
        Me.FixedClients.Controls.Add(Me.chk_Hybrid)
        Me.FixedClients.Controls.Add(Me.Button7)
        Me.FixedClients.Controls.Add(Me.Button6)
        Me.FixedClients.Controls.Add(Me.Button5)
        Me.FixedClients.Controls.Add(Me.lbl_FixedClientsNum)
        Me.FixedClients.Controls.Add(Me.Label2)
        Me.FixedClients.Controls.Add(Me.Button4)
        Me.FixedClients.Controls.Add(Me.lbl_FixedClientsFileName)
        Me.FixedClients.Controls.Add(Me.dgv_FixedClients)
        Me.FixedClients.Location = New System.Drawing.Point(4, 22)
        Me.FixedClients.Name = "FixedClients"
        Me.FixedClients.Padding = New System.Windows.Forms.Padding(3)
        Me.FixedClients.Size = New System.Drawing.Size(926, 524)
        Me.FixedClients.TabIndex = 1
        Me.FixedClients.Text = "פרטי לקוחות (חו""ז)"
        Me.FixedClients.UseVisualStyleBackColor = True
        '
        'btn_SearchNext
        '
        Me.btn_SearchNext.Location = New System.Drawing.Point(7, 9)
        Me.btn_SearchNext.Name = "btn_SearchNext"
        Me.btn_SearchNext.Size = New System.Drawing.Size(48, 23)
        Me.btn_SearchNext.TabIndex = 29
        Me.btn_SearchNext.Text = "הבא"
        Me.btn_SearchNext.UseVisualStyleBackColor = True
        '
        'pic_Last
        '
        Me.pic_Last.Image = Global.GarbeRio.My.Resources.Resources.down
        Me.pic_Last.Location = New System.Drawing.Point(493, 5)
        Me.pic_Last.Name = "pic_Last"
        Me.pic_Last.Size = New System.Drawing.Size(30, 25)
        Me.pic_Last.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_Last.TabIndex = 28
        Me.pic_Last.TabStop = False
        '
        'pic_First
        '
        Me.pic_First.Image = Global.GarbeRio.My.Resources.Resources.up
        Me.pic_First.Location = New System.Drawing.Point(534, 6)
        Me.pic_First.Name = "pic_First"
        Me.pic_First.Size = New System.Drawing.Size(30, 25)
        Me.pic_First.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_First.TabIndex = 27
        Me.pic_First.TabStop = False
        '
        'btn_Direction
        '
        Me.btn_Direction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_Direction.Location = New System.Drawing.Point(452, 7)
        Me.btn_Direction.Name = "btn_Direction"
        Me.btn_Direction.Size = New System.Drawing.Size(24, 23)
        Me.btn_Direction.TabIndex = 26
        Me.btn_Direction.Text = ">"
        Me.btn_Direction.UseVisualStyleBackColor = True
        '
        'txt_Search4
        '
        Me.txt_Search4.Location = New System.Drawing.Point(116, 9)
        Me.txt_Search4.Name = "txt_Search4"
        Me.txt_Search4.Size = New System.Drawing.Size(330, 20)
        Me.txt_Search4.TabIndex = 25
        '
        'btn_Search
        '
        Me.btn_Search.Location = New System.Drawing.Point(60, 8)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(48, 23)
        Me.btn_Search.TabIndex = 24
        Me.btn_Search.Text = "חפש"
        Me.btn_Search.UseVisualStyleBackColor = True
        '
        'picImportFromXL
        '
        Me.picImportFromXL.Image = Global.GarbeRio.My.Resources.Resources.ImportFromXL
        Me.picImportFromXL.Location = New System.Drawing.Point(407, 485)
        Me.picImportFromXL.Name = "picImportFromXL"
        Me.picImportFromXL.Size = New System.Drawing.Size(51, 33)
        Me.picImportFromXL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImportFromXL.TabIndex = 23
        Me.picImportFromXL.TabStop = False
        '
        'picExport2XL
        '
        Me.picExport2XL.Image = Global.GarbeRio.My.Resources.Resources.Export2XL
        Me.picExport2XL.Location = New System.Drawing.Point(464, 485)
        Me.picExport2XL.Name = "picExport2XL"
        Me.picExport2XL.Size = New System.Drawing.Size(51, 33)
        Me.picExport2XL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picExport2XL.TabIndex = 22
        Me.picExport2XL.TabStop = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(602, 485)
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
        Me.panel_Fixed.Controls.Add(Me.txt_AccountNum)
        Me.panel_Fixed.Enabled = False
        Me.panel_Fixed.Location = New System.Drawing.Point(570, 35)
        Me.panel_Fixed.Name = "panel_Fixed"
        Me.panel_Fixed.Size = New System.Drawing.Size(350, 444)
        Me.panel_Fixed.TabIndex = 20
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(60, 390)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(94, 33)
        Me.Button10.TabIndex = 18
        Me.Button10.TabStop = False
        Me.Button10.Text = "בטל שינויים"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'lbl_FixedRecType
        '
        Me.lbl_FixedRecType.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_FixedRecType.Location = New System.Drawing.Point(17, 17)
        Me.lbl_FixedRecType.Name = "lbl_FixedRecType"
        Me.lbl_FixedRecType.Size = New System.Drawing.Size(319, 23)
        Me.lbl_FixedRecType.TabIndex = 17
        Me.lbl_FixedRecType.Text = "Label11"
        Me.lbl_FixedRecType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(180, 390)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(94, 33)
        Me.Button8.TabIndex = 16
        Me.Button8.TabStop = False
        Me.Button8.Text = "עדכן ושמור"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(308, 338)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "מייל"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(301, 299)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "טלפון"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(314, 260)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "ת.ז."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(244, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "קוד אבטחה CVV2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(271, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "תוקף MMYY"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(270, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "מספר כרטיס"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(291, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "שם מלא"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(269, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "מספר חשבון"
        '
        'chk_Hybrid
        '
        Me.chk_Hybrid.AutoSize = True
        Me.chk_Hybrid.Location = New System.Drawing.Point(298, 504)
        Me.chk_Hybrid.Name = "chk_Hybrid"
        Me.chk_Hybrid.Size = New System.Drawing.Size(103, 17)
        Me.chk_Hybrid.TabIndex = 19
        Me.chk_Hybrid.TabStop = False
        Me.chk_Hybrid.Text = "תצוגה משולבת"
        Me.chk_Hybrid.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(683, 485)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 33)
        Me.Button7.TabIndex = 18
        Me.Button7.TabStop = False
        Me.Button7.Text = "מחק שורה"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(764, 485)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 33)
        Me.Button6.TabIndex = 17
        Me.Button6.TabStop = False
        Me.Button6.Text = "מצב עריכה"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(521, 485)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 33)
        Me.Button5.TabIndex = 15
        Me.Button5.TabStop = False
        Me.Button5.Text = "שמור"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'lbl_FixedClientsNum
        '
        Me.lbl_FixedClientsNum.Location = New System.Drawing.Point(4, 505)
        Me.lbl_FixedClientsNum.Name = "lbl_FixedClientsNum"
        Me.lbl_FixedClientsNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_FixedClientsNum.Size = New System.Drawing.Size(39, 13)
        Me.lbl_FixedClientsNum.TabIndex = 14
        Me.lbl_FixedClientsNum.Text = "0"
        Me.lbl_FixedClientsNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Teal
        Me.Label2.Location = New System.Drawing.Point(681, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(243, 23)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "קובץ פרטי לקוחות לחיוב (חו""ז)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'lbl_FixedClientsFileName
        '
        Me.lbl_FixedClientsFileName.AutoSize = True
        Me.lbl_FixedClientsFileName.Location = New System.Drawing.Point(4, 485)
        Me.lbl_FixedClientsFileName.Name = "lbl_FixedClientsFileName"
        Me.lbl_FixedClientsFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_FixedClientsFileName.Size = New System.Drawing.Size(39, 13)
        Me.lbl_FixedClientsFileName.TabIndex = 11
        Me.lbl_FixedClientsFileName.Text = "Label1"
        '
        'dgv_FixedClients
        '
        Me.dgv_FixedClients.AllowUserToAddRows = False
        Me.dgv_FixedClients.AllowUserToDeleteRows = False
        Me.dgv_FixedClients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_FixedClients.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AccountNum, Me.FullName, Me.PAN, Me.Expiry, Me.CVV2, Me.ID, Me.Phone, Me.eMail})
        Me.dgv_FixedClients.Location = New System.Drawing.Point(6, 35)
        Me.dgv_FixedClients.MultiSelect = False
        Me.dgv_FixedClients.Name = "dgv_FixedClients"
        Me.dgv_FixedClients.ReadOnly = True
        Me.dgv_FixedClients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_FixedClients.Size = New System.Drawing.Size(558, 444)
        Me.dgv_FixedClients.TabIndex = 10
        '
        'AccountNum
        '
        Me.AccountNum.HeaderText = "מספר חשבון"
        Me.AccountNum.MaxInputLength = 10
        Me.AccountNum.Name = "AccountNum"
        Me.AccountNum.ReadOnly = True
        Me.AccountNum.Width = 75
        '
        'FullName
        '
        Me.FullName.HeaderText = "שם מלא"
        Me.FullName.MaxInputLength = 30
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        '
        'PAN
        '
        Me.PAN.HeaderText = "מספר כרטיס"
        Me.PAN.MaxInputLength = 16
        Me.PAN.Name = "PAN"
        Me.PAN.ReadOnly = True
        '
        'Expiry
        '
        Me.Expiry.HeaderText = "תוקף"
        Me.Expiry.MaxInputLength = 4
        Me.Expiry.Name = "Expiry"
        Me.Expiry.ReadOnly = True
        Me.Expiry.Width = 58
        '
        'CVV2
        '
        Me.CVV2.HeaderText = "CVV2"
        Me.CVV2.MaxInputLength = 4
        Me.CVV2.Name = "CVV2"
        Me.CVV2.ReadOnly = True
        Me.CVV2.Width = 59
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
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'chk_EnctyptData
        '
        Me.chk_EnctyptData.AutoSize = True
        Me.chk_EnctyptData.Checked = True
        Me.chk_EnctyptData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_EnctyptData.Enabled = False
        Me.chk_EnctyptData.Location = New System.Drawing.Point(38, 602)
        Me.chk_EnctyptData.Name = "chk_EnctyptData"
        Me.chk_EnctyptData.Size = New System.Drawing.Size(130, 17)
        Me.chk_EnctyptData.TabIndex = 17
        Me.chk_EnctyptData.Text = "הצפן נתונים רגישים"
        Me.chk_EnctyptData.UseVisualStyleBackColor = True
        Me.chk_EnctyptData.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label13.Location = New System.Drawing.Point(342, 600)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(324, 18)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "* קליק ימני על שורה להעתקת נתוני כרטיס למסך פעולות"
        '
        'txt_Email
        '
        Me.txt_Email.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Email.CustomInputTypeString = Nothing
        Me.txt_Email.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_Email.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.txt_Email.IsValidated = False
        Me.txt_Email.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Email.Location = New System.Drawing.Point(17, 335)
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
        Me.txt_Phone.Location = New System.Drawing.Point(109, 296)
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
        Me.txt_ID.Location = New System.Drawing.Point(109, 257)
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
        Me.txt_CVV2.Location = New System.Drawing.Point(109, 218)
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
        Me.txt_Expiry.Location = New System.Drawing.Point(109, 179)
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
        Me.txt_PAN.Location = New System.Drawing.Point(17, 140)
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
        Me.txt_FullName.Location = New System.Drawing.Point(17, 101)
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
        'txt_AccountNum
        '
        Me.txt_AccountNum.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_AccountNum.CustomInputTypeString = Nothing
        Me.txt_AccountNum.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_AccountNum.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_AccountNum.IsValidated = False
        Me.txt_AccountNum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_AccountNum.Location = New System.Drawing.Point(109, 62)
        Me.txt_AccountNum.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_AccountNum.MandatoryField = False
        Me.txt_AccountNum.MaxLength = 12
        Me.txt_AccountNum.Name = "txt_AccountNum"
        Me.txt_AccountNum.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_AccountNum.RegularExpression = Nothing
        Me.txt_AccountNum.RegularExpressionErrorMessage = Nothing
        Me.txt_AccountNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_AccountNum.ShowMessage = True
        Me.txt_AccountNum.Size = New System.Drawing.Size(100, 20)
        Me.txt_AccountNum.TabIndex = 0
        '
        'frmExternalfileGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 631)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chk_EnctyptData)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExternalfileGrid"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "קובץ חיובים חיצוני"
        Me.TabControl1.ResumeLayout(False)
        Me.ChargeFile.ResumeLayout(False)
        Me.ChargeFile.PerformLayout()
        CType(Me.dgv_SHORT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Output, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Input, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FixedClients.ResumeLayout(False)
        Me.FixedClients.PerformLayout()
        CType(Me.pic_Last, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_First, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImportFromXL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExport2XL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_Fixed.ResumeLayout(False)
        Me.panel_Fixed.PerformLayout()
        CType(Me.dgv_FixedClients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ChargeFile As System.Windows.Forms.TabPage
    Friend WithEvents FixedClients As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lbl_FixedClientsFileName As System.Windows.Forms.Label
    Friend WithEvents dgv_FixedClients As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_FixedClientsNum As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chk_EnctyptData As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Hybrid As System.Windows.Forms.CheckBox
    Friend WithEvents panel_Fixed As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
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
    Friend WithEvents txt_AccountNum As GarbeRio.KTextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents AccountNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Expiry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CVV2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents eMail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_FixedRecType As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents lbl_OutputRecords As System.Windows.Forms.Label
    Friend WithEvents lbl_InputRecords As System.Windows.Forms.Label
    Friend WithEvents lbl_InputFN As System.Windows.Forms.Label
    Friend WithEvents lbl_OutputFN As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents dgv_Output As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_Input As System.Windows.Forms.DataGridView
    Friend WithEvents TransDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TerminalNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents lbl_ClientName As System.Windows.Forms.Label
    Friend WithEvents CardNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CardExpiry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransactionAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Empty1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrivRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Empty2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CVV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDnum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents picExport2XL As System.Windows.Forms.PictureBox
    Friend WithEvents picImportFromXL As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents radio_SHORT As System.Windows.Forms.RadioButton
    Friend WithEvents radio_FULL As System.Windows.Forms.RadioButton
    Friend WithEvents dgv_SHORT As System.Windows.Forms.DataGridView
    Friend WithEvents short_CardNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_CardExpiry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_TransactionAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_Empty1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_PrivRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk_OpenFileAfterSave As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents btn_Direction As System.Windows.Forms.Button
    Friend WithEvents txt_Search4 As System.Windows.Forms.TextBox
    Friend WithEvents pic_Last As System.Windows.Forms.PictureBox
    Friend WithEvents pic_First As System.Windows.Forms.PictureBox
    Friend WithEvents btn_SearchNext As System.Windows.Forms.Button
End Class
