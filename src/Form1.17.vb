Imports EmvPinpad.Prompts
Imports ModelData
Imports GarbeRio.CLS_Lib
Imports OfficeOpenXml
Imports System.Xml.Serialization
Imports System.Net.Mail

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        TransResultsPanel.Controls.Add(Me.lblSavedPrevTransID)
        TransResultsPanel.Controls.Add(Me.chkPrintMnote)
        TransResultsPanel.Controls.Add(Me.chkPrintCnote)
        TransResultsPanel.Controls.Add(Me.btnRetrieveLastSlip)
        TransResultsPanel.Controls.Add(Me.btnPrintSlips)
        TransResultsPanel.Controls.Add(Me.btnSendSlipsMail)
        TransResultsPanel.Controls.Add(Me.txtClientEmail)
        TransResultsPanel.Controls.Add(Me.Label3)
        TransResultsPanel.Controls.Add(Me.Label2)
        TransResultsPanel.Controls.Add(Me.Label1)
        TransResultsPanel.Controls.Add(Me.txtCNote)
        TransResultsPanel.Controls.Add(Me.PictureBox3)
        '
        'TransResultsPanel
        '
        TransResultsPanel.Location = New System.Drawing.Point(6, 31)
        TransResultsPanel.Name = "TransResultsPanel"
        TransResultsPanel.Size = New System.Drawing.Size(790, 425)
        TransResultsPanel.TabIndex = 85
        '
        'btn_InvoiceReciept
        '
        btn_InvoiceReciept.FlatStyle = System.Windows.Forms.FlatStyle.System
        btn_InvoiceReciept.Location = New System.Drawing.Point(327, 387)
        btn_InvoiceReciept.Name = "btn_InvoiceReciept"
        btn_InvoiceReciept.Size = New System.Drawing.Size(130, 25)
        btn_InvoiceReciept.TabIndex = 108
        btn_InvoiceReciept.Text = "חשבונית מס / קבלה"
        btn_InvoiceReciept.UseVisualStyleBackColor = True

        '
        'txtMNote
        '
        txtMNote.BackColor = System.Drawing.Color.White
        txtMNote.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        txtMNote.Location = New System.Drawing.Point(394, 23)
        txtMNote.Multiline = True
        txtMNote.Name = "txtMNote"
        txtMNote.ReadOnly = True
        txtMNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtMNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtMNote.Size = New System.Drawing.Size(390, 320)
        txtMNote.TabIndex = 86
        txtMNote.TabStop = False

        '
        'lblSavedPrevTransType
        '
        lblSavedPrevTransType.AutoSize = True
        lblSavedPrevTransType.Location = New System.Drawing.Point(694, 308)
        lblSavedPrevTransType.Name = "lblSavedPrevTransType"
        lblSavedPrevTransType.Size = New System.Drawing.Size(121, 13)
        lblSavedPrevTransType.TabIndex = 107
        lblSavedPrevTransType.Text = "lblSavedPrevTransType"
        lblSavedPrevTransType.Visible = False
        '
        'lblSavedPrevTransCardBrand
        '
        lblSavedPrevTransCardBrand.AutoSize = True
        lblSavedPrevTransCardBrand.Location = New System.Drawing.Point(694, 288)
        lblSavedPrevTransCardBrand.Name = "lblSavedPrevTransCardBrand"
        lblSavedPrevTransCardBrand.Size = New System.Drawing.Size(147, 13)
        lblSavedPrevTransCardBrand.TabIndex = 106
        lblSavedPrevTransCardBrand.Text = "lblSavedPrevTransCardBrand"
        lblSavedPrevTransCardBrand.Visible = False
        '
        'lblSavedPrevTransTashlumimEach
        '
        lblSavedPrevTransTashlumimEach.AutoSize = True
        lblSavedPrevTransTashlumimEach.Location = New System.Drawing.Point(694, 268)
        lblSavedPrevTransTashlumimEach.Name = "lblSavedPrevTransTashlumimEach"
        lblSavedPrevTransTashlumimEach.Size = New System.Drawing.Size(172, 13)
        lblSavedPrevTransTashlumimEach.TabIndex = 105
        lblSavedPrevTransTashlumimEach.Text = "lblSavedPrevTransTashlumimEach"
        lblSavedPrevTransTashlumimEach.Visible = False
        '
        'lblSavedPrevTransTashlumimFirst
        '
        lblSavedPrevTransTashlumimFirst.AutoSize = True
        lblSavedPrevTransTashlumimFirst.Location = New System.Drawing.Point(694, 248)
        lblSavedPrevTransTashlumimFirst.Name = "lblSavedPrevTransTashlumimFirst"
        lblSavedPrevTransTashlumimFirst.Size = New System.Drawing.Size(166, 13)
        lblSavedPrevTransTashlumimFirst.TabIndex = 104
        lblSavedPrevTransTashlumimFirst.Text = "lblSavedPrevTransTashlumimFirst"
        lblSavedPrevTransTashlumimFirst.Visible = False
        '
        'lblSavedPrevTransTashlumimNum
        '
        lblSavedPrevTransTashlumimNum.AutoSize = True
        lblSavedPrevTransTashlumimNum.Location = New System.Drawing.Point(694, 228)
        lblSavedPrevTransTashlumimNum.Name = "lblSavedPrevTransTashlumimNum"
        lblSavedPrevTransTashlumimNum.Size = New System.Drawing.Size(169, 13)
        lblSavedPrevTransTashlumimNum.TabIndex = 103
        lblSavedPrevTransTashlumimNum.Text = "lblSavedPrevTransTashlumimNum"
        lblSavedPrevTransTashlumimNum.Visible = False
        '
        'btnCheckEZ
        '
        btnCheckEZ.BackColor = System.Drawing.Color.Red
        btnCheckEZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        btnCheckEZ.ForeColor = System.Drawing.Color.Yellow
        btnCheckEZ.Location = New System.Drawing.Point(3, 373)
        btnCheckEZ.Name = "btnCheckEZ"
        btnCheckEZ.Size = New System.Drawing.Size(61, 39)
        btnCheckEZ.TabIndex = 102
        btnCheckEZ.Text = "ChkEZ"
        btnCheckEZ.UseVisualStyleBackColor = False
        btnCheckEZ.Visible = False
        '
        'lblSavedPrevTransSUM
        '
        lblSavedPrevTransSUM.AutoSize = True
        lblSavedPrevTransSUM.Location = New System.Drawing.Point(694, 208)
        lblSavedPrevTransSUM.Name = "lblSavedPrevTransSUM"
        lblSavedPrevTransSUM.Size = New System.Drawing.Size(121, 13)
        lblSavedPrevTransSUM.TabIndex = 101
        lblSavedPrevTransSUM.Text = "lblSavedPrevTransSUM"
        lblSavedPrevTransSUM.Visible = False
        '
        'lblSavedPrevTransPAN
        '
        lblSavedPrevTransPAN.AutoSize = True
        lblSavedPrevTransPAN.Location = New System.Drawing.Point(694, 188)
        lblSavedPrevTransPAN.Name = "lblSavedPrevTransPAN"
        lblSavedPrevTransPAN.Size = New System.Drawing.Size(119, 13)
        lblSavedPrevTransPAN.TabIndex = 100
        lblSavedPrevTransPAN.Text = "lblSavedPrevTransPAN"
        lblSavedPrevTransPAN.Visible = False
        '
        'lblSavedPrevTransID
        '
        lblSavedPrevTransID.AutoSize = True
        lblSavedPrevTransID.Location = New System.Drawing.Point(694, 168)
        lblSavedPrevTransID.Name = "lblSavedPrevTransID"
        lblSavedPrevTransID.Size = New System.Drawing.Size(108, 13)
        lblSavedPrevTransID.TabIndex = 99
        lblSavedPrevTransID.Text = "lblSavedPrevTransID"
        lblSavedPrevTransID.Visible = False
        '
        'chkPrintMnote
        '
        chkPrintMnote.AutoSize = True
        chkPrintMnote.Checked = True
        chkPrintMnote.CheckState = System.Windows.Forms.CheckState.Checked
        chkPrintMnote.Location = New System.Drawing.Point(394, 5)
        chkPrintMnote.Name = "chkPrintMnote"
        chkPrintMnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkPrintMnote.Size = New System.Drawing.Size(54, 17)
        chkPrintMnote.TabIndex = 95
        chkPrintMnote.Text = "הדפס"
        chkPrintMnote.UseVisualStyleBackColor = True
        '
        'chkPrintCnote
        '
        chkPrintCnote.AutoSize = True
        chkPrintCnote.Checked = True
        chkPrintCnote.CheckState = System.Windows.Forms.CheckState.Checked
        chkPrintCnote.Location = New System.Drawing.Point(3, 5)
        chkPrintCnote.Name = "chkPrintCnote"
        chkPrintCnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkPrintCnote.Size = New System.Drawing.Size(54, 17)
        chkPrintCnote.TabIndex = 94
        chkPrintCnote.Text = "הדפס"
        chkPrintCnote.UseVisualStyleBackColor = True
        '
        'btnRetrieveLastSlip
        '
        btnRetrieveLastSlip.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRetrieveLastSlip.Location = New System.Drawing.Point(573, 387)
        btnRetrieveLastSlip.Name = "btnRetrieveLastSlip"
        btnRetrieveLastSlip.Size = New System.Drawing.Size(130, 25)
        btnRetrieveLastSlip.TabIndex = 93
        btnRetrieveLastSlip.Text = "אחזר שובר אחרון"
        btnRetrieveLastSlip.UseVisualStyleBackColor = True
        '
        'btnPrintSlips
        '
        btnPrintSlips.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnPrintSlips.Location = New System.Drawing.Point(83, 387)
        btnPrintSlips.Name = "btnPrintSlips"
        btnPrintSlips.Size = New System.Drawing.Size(130, 25)
        btnPrintSlips.TabIndex = 92
        btnPrintSlips.Text = "הדפס שובר"
        btnPrintSlips.UseVisualStyleBackColor = True
        '
        'btnSendSlipsMail
        '
        btnSendSlipsMail.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnSendSlipsMail.Location = New System.Drawing.Point(83, 356)
        btnSendSlipsMail.Name = "btnSendSlipsMail"
        btnSendSlipsMail.Size = New System.Drawing.Size(130, 25)
        btnSendSlipsMail.TabIndex = 91
        btnSendSlipsMail.Text = "שלח שובר בדוא""ל"
        btnSendSlipsMail.UseVisualStyleBackColor = True
        '
        'txtClientEmail
        '
        txtClientEmail.BackColor = System.Drawing.Color.LightGoldenrodYellow
        txtClientEmail.Location = New System.Drawing.Point(226, 359)
        txtClientEmail.Name = "txtClientEmail"
        txtClientEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtClientEmail.Size = New System.Drawing.Size(358, 20)
        txtClientEmail.TabIndex = 90
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(592, 362)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(114, 13)
        Label3.TabIndex = 89
        Label3.Text = "דוא""ל למשלוח שובר"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label2.Location = New System.Drawing.Point(322, 6)
        Label2.Name = "Label2"
        Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label2.Size = New System.Drawing.Size(72, 13)
        Label2.TabIndex = 88
        Label2.Text = "שובר לקוח"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label1.Location = New System.Drawing.Point(687, 6)
        Label1.Name = "Label1"
        Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label1.Size = New System.Drawing.Size(100, 13)
        Label1.TabIndex = 87
        Label1.Text = "שובר בית העסק"
        '
        'txtCNote
        '
        txtCNote.BackColor = System.Drawing.Color.White
        txtCNote.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        txtCNote.Location = New System.Drawing.Point(1, 23)
        txtCNote.Multiline = True
        txtCNote.Name = "txtCNote"
        txtCNote.ReadOnly = True
        txtCNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtCNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtCNote.Size = New System.Drawing.Size(390, 320)
        txtCNote.TabIndex = 85
        txtCNote.TabStop = False
        '
        'PictureBox3
        '
        PictureBox3.Location = New System.Drawing.Point(701, 23)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New System.Drawing.Size(60, 123)
        PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        PictureBox3.TabIndex = 96
        PictureBox3.TabStop = False
        PictureBox3.Visible = False
        '
        'lblTransResult
        '
        lblTransResult.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblTransResult.ForeColor = System.Drawing.Color.SteelBlue
        lblTransResult.Location = New System.Drawing.Point(15, 5)
        lblTransResult.Name = "lblTransResult"
        lblTransResult.Size = New System.Drawing.Size(781, 23)
        lblTransResult.TabIndex = 0
        lblTransResult.Text = "תוצאות עסקה"
        '
        'ServerDB
        '
        ServerDB.BackColor = System.Drawing.Color.White
        ServerDB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ServerDB.Controls.Add(radio_ByAccount)
        ServerDB.Controls.Add(radio_ByTerminal)
        ServerDB.Controls.Add(DateTimePicker2)
        ServerDB.Controls.Add(DateTimePicker1)
        ServerDB.Controls.Add(btnCancelTransaction)
        ServerDB.Controls.Add(btnCalcSums)
        ServerDB.Controls.Add(chkSetColumns)
        ServerDB.Controls.Add(lblDBAutoRefresh)
        ServerDB.Controls.Add(cmbDbMaxRecords)
        ServerDB.Controls.Add(btnRetrieveSlip)
        ServerDB.Controls.Add(chkFilterDBG)
        ServerDB.Controls.Add(lblLoading)
        ServerDB.Controls.Add(btnExportServerTable2XL)
        ServerDB.Controls.Add(btnPrintServerTable)
        ServerDB.Controls.Add(lblTotalTS)
        ServerDB.Controls.Add(btnLoadTablefromDB)
        ServerDB.Controls.Add(lblRecCounter)
        ServerDB.Controls.Add(DataGridView2)
        ServerDB.Controls.Add(Label41)
        ServerDB.Controls.Add(imgDOWN)
        ServerDB.Controls.Add(imgUP)
        ServerDB.Controls.Add(txtAsmachta2Query)
        ServerDB.Location = New System.Drawing.Point(4, 22)
        ServerDB.Name = "ServerDB"
        ServerDB.Size = New System.Drawing.Size(806, 466)
        ServerDB.TabIndex = 6
        ServerDB.Text = "בסיס נתונים"
        '
        'radio_ByAccount
        '
        radio_ByAccount.AutoSize = True
        radio_ByAccount.Location = New System.Drawing.Point(609, 18)
        radio_ByAccount.Name = "radio_ByAccount"
        radio_ByAccount.Size = New System.Drawing.Size(82, 17)
        radio_ByAccount.TabIndex = 127
        radio_ByAccount.Text = "לפי רישיון"
        radio_ByAccount.UseVisualStyleBackColor = True
        '
        'radio_ByTerminal
        '
        radio_ByTerminal.AutoSize = True
        radio_ByTerminal.Checked = True
        radio_ByTerminal.Location = New System.Drawing.Point(618, 2)
        radio_ByTerminal.Name = "radio_ByTerminal"
        radio_ByTerminal.Size = New System.Drawing.Size(73, 17)
        radio_ByTerminal.TabIndex = 126
        radio_ByTerminal.TabStop = True
        radio_ByTerminal.Text = "לפי מסוף"
        radio_ByTerminal.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        DateTimePicker2.Location = New System.Drawing.Point(217, 10)
        DateTimePicker2.Name = "DateTimePicker2"
        DateTimePicker2.Size = New System.Drawing.Size(190, 20)
        DateTimePicker2.TabIndex = 125
        '
        'DateTimePicker1
        '
        DateTimePicker1.Location = New System.Drawing.Point(413, 10)
        DateTimePicker1.Name = "DateTimePicker1"
        DateTimePicker1.Size = New System.Drawing.Size(190, 20)
        DateTimePicker1.TabIndex = 124
        '
        'btnCancelTransaction
        '
        btnCancelTransaction.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnCancelTransaction.Location = New System.Drawing.Point(487, 431)
        btnCancelTransaction.Name = "btnCancelTransaction"
        btnCancelTransaction.Size = New System.Drawing.Size(75, 31)
        btnCancelTransaction.TabIndex = 121
        btnCancelTransaction.Text = "ביטול עסקה"
        btnCancelTransaction.UseVisualStyleBackColor = True
        '
        'btnCalcSums
        '
        btnCalcSums.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnCalcSums.Location = New System.Drawing.Point(329, 431)
        btnCalcSums.Name = "btnCalcSums"
        btnCalcSums.Size = New System.Drawing.Size(75, 31)
        btnCalcSums.TabIndex = 48
        btnCalcSums.Text = "חשב סיכום"
        btnCalcSums.UseVisualStyleBackColor = True
        '
        'chkSetColumns
        '
        chkSetColumns.AutoSize = True
        chkSetColumns.Location = New System.Drawing.Point(231, 447)
        chkSetColumns.Name = "chkSetColumns"
        chkSetColumns.Size = New System.Drawing.Size(96, 17)
        chkSetColumns.TabIndex = 47
        chkSetColumns.Text = "התאם עמודות"
        chkSetColumns.UseVisualStyleBackColor = True
        '
        'lblDBAutoRefresh
        '
        lblDBAutoRefresh.AutoSize = True
        lblDBAutoRefresh.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblDBAutoRefresh.ForeColor = System.Drawing.Color.OrangeRed
        lblDBAutoRefresh.Location = New System.Drawing.Point(2, 9)
        lblDBAutoRefresh.Name = "lblDBAutoRefresh"
        lblDBAutoRefresh.Size = New System.Drawing.Size(97, 18)
        lblDBAutoRefresh.TabIndex = 45
        lblDBAutoRefresh.Text = "AutoRefresh"
        '
        'cmbDbMaxRecords
        '
        cmbDbMaxRecords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbDbMaxRecords.FormattingEnabled = True
        cmbDbMaxRecords.Items.AddRange(New Object() {"היום", "אתמול", "תחילת השבוע", "תחילת החודש", "תאריך", "אסמכתא"})
        cmbDbMaxRecords.Location = New System.Drawing.Point(698, 9)
        cmbDbMaxRecords.Name = "cmbDbMaxRecords"
        cmbDbMaxRecords.Size = New System.Drawing.Size(100, 21)
        cmbDbMaxRecords.TabIndex = 27
        '
        'btnRetrieveSlip
        '
        btnRetrieveSlip.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRetrieveSlip.Location = New System.Drawing.Point(408, 431)
        btnRetrieveSlip.Name = "btnRetrieveSlip"
        btnRetrieveSlip.Size = New System.Drawing.Size(75, 31)
        btnRetrieveSlip.TabIndex = 26
        btnRetrieveSlip.Text = "אחזר שובר"
        btnRetrieveSlip.UseVisualStyleBackColor = True
        '
        'chkFilterDBG
        '
        chkFilterDBG.AutoSize = True
        chkFilterDBG.Location = New System.Drawing.Point(237, 431)
        chkFilterDBG.Name = "chkFilterDBG"
        chkFilterDBG.Size = New System.Drawing.Size(90, 17)
        chkFilterDBG.TabIndex = 25
        chkFilterDBG.Text = "סינון נתונים"
        ToolTip1.SetToolTip(chkFilterDBG, "סינון נתונים מהשליפה הנוכחית")
        chkFilterDBG.UseVisualStyleBackColor = True
        '
        'lblLoading
        '
        lblLoading.AutoSize = True
        lblLoading.BackColor = System.Drawing.Color.Red
        lblLoading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblLoading.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblLoading.ForeColor = System.Drawing.Color.Yellow
        lblLoading.Location = New System.Drawing.Point(169, 8)
        lblLoading.Name = "lblLoading"
        lblLoading.Size = New System.Drawing.Size(38, 21)
        lblLoading.TabIndex = 24
        lblLoading.Text = "טוען"
        lblLoading.Visible = False
        '
        'btnExportServerTable2XL
        '
        btnExportServerTable2XL.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnExportServerTable2XL.Location = New System.Drawing.Point(566, 431)
        btnExportServerTable2XL.Name = "btnExportServerTable2XL"
        btnExportServerTable2XL.Size = New System.Drawing.Size(75, 31)
        btnExportServerTable2XL.TabIndex = 22
        btnExportServerTable2XL.Text = "אקסל"
        btnExportServerTable2XL.UseVisualStyleBackColor = True
        '
        'btnPrintServerTable
        '
        btnPrintServerTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnPrintServerTable.Location = New System.Drawing.Point(645, 431)
        btnPrintServerTable.Name = "btnPrintServerTable"
        btnPrintServerTable.Size = New System.Drawing.Size(75, 31)
        btnPrintServerTable.TabIndex = 21
        btnPrintServerTable.Text = "הדפס"
        btnPrintServerTable.UseVisualStyleBackColor = True
        '
        'lblTotalTS
        '
        lblTotalTS.AutoSize = True
        lblTotalTS.Location = New System.Drawing.Point(50, 440)
        lblTotalTS.Name = "lblTotalTS"
        lblTotalTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblTotalTS.Size = New System.Drawing.Size(13, 13)
        lblTotalTS.TabIndex = 20
        lblTotalTS.Text = "0"
        '
        'btnLoadTablefromDB
        '
        btnLoadTablefromDB.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnLoadTablefromDB.Location = New System.Drawing.Point(724, 431)
        btnLoadTablefromDB.Name = "btnLoadTablefromDB"
        btnLoadTablefromDB.Size = New System.Drawing.Size(75, 31)
        btnLoadTablefromDB.TabIndex = 17
        btnLoadTablefromDB.Text = "בצע"
        btnLoadTablefromDB.UseVisualStyleBackColor = True
        '
        'lblRecCounter
        '
        lblRecCounter.AutoSize = True
        lblRecCounter.Location = New System.Drawing.Point(3, 440)
        lblRecCounter.Name = "lblRecCounter"
        lblRecCounter.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblRecCounter.Size = New System.Drawing.Size(13, 13)
        lblRecCounter.TabIndex = 16
        lblRecCounter.Text = "0"
        '
        'DataGridView2
        '
        DataGridView2.AllowUserToAddRows = False
        DataGridView2.AllowUserToDeleteRows = False
        DataGridView2.AllowUserToResizeRows = False
        DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView2.Location = New System.Drawing.Point(3, 38)
        DataGridView2.MultiSelect = False
        DataGridView2.Name = "DataGridView2"
        DataGridView2.ReadOnly = True
        DataGridView2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView2.Size = New System.Drawing.Size(796, 389)
        DataGridView2.TabIndex = 15
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(631, -18)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(121, 13)
        Label41.TabIndex = 11
        Label41.Text = "הגבלת שליפת רשומות"
        '
        'imgDOWN
        '
        imgDOWN.Image = My.Resources.Resources.down
        imgDOWN.Location = New System.Drawing.Point(165, 431)
        imgDOWN.Name = "imgDOWN"
        imgDOWN.Size = New System.Drawing.Size(29, 28)
        imgDOWN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        imgDOWN.TabIndex = 123
        imgDOWN.TabStop = False
        '
        'imgUP
        '
        imgUP.Image = My.Resources.Resources.up
        imgUP.Location = New System.Drawing.Point(199, 431)
        imgUP.Name = "imgUP"
        imgUP.Size = New System.Drawing.Size(29, 28)
        imgUP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        imgUP.TabIndex = 122
        imgUP.TabStop = False
        '
        'Extended
        '
        Extended.BackColor = System.Drawing.Color.White
        Extended.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Extended.Controls.Add(lblcust_n_Limit)
        Extended.Controls.Add(TabControl2)
        Extended.Controls.Add(Label10)
        Extended.Controls.Add(lblCustRecords)
        Extended.Location = New System.Drawing.Point(4, 22)
        Extended.Name = "Extended"
        Extended.Size = New System.Drawing.Size(806, 466)
        Extended.TabIndex = 7
        Extended.Text = "מורחב"
        '
        'lblcust_n_Limit
        '
        lblcust_n_Limit.AutoSize = True
        lblcust_n_Limit.Location = New System.Drawing.Point(11, 13)
        lblcust_n_Limit.Name = "lblcust_n_Limit"
        lblcust_n_Limit.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblcust_n_Limit.Size = New System.Drawing.Size(13, 13)
        lblcust_n_Limit.TabIndex = 4
        lblcust_n_Limit.Text = "0"
        lblcust_n_Limit.Visible = False
        '
        'TabControl2
        '
        TabControl2.Controls.Add(TabTransFile)
        TabControl2.Controls.Add(TabJ5)
        TabControl2.Controls.Add(TabToken)
        TabControl2.Controls.Add(TabClients)
        TabControl2.Controls.Add(TabExport)
        TabControl2.Location = New System.Drawing.Point(10, 31)
        TabControl2.Name = "TabControl2"
        TabControl2.RightToLeftLayout = True
        TabControl2.SelectedIndex = 0
        TabControl2.Size = New System.Drawing.Size(789, 428)
        TabControl2.TabIndex = 2
        TabControl2.TabStop = False
        '
        'TabTransFile
        '
        TabTransFile.BackColor = System.Drawing.Color.White
        TabTransFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabTransFile.Controls.Add(lblExternalFile)
        TabTransFile.Controls.Add(lbl_TransID)
        TabTransFile.Controls.Add(btn_ReloadFileTransResults)
        TabTransFile.Controls.Add(chkHokSetColsWidth)
        TabTransFile.Controls.Add(lblHokStructure)
        TabTransFile.Controls.Add(radioExecuteHOK)
        TabTransFile.Controls.Add(radioExecuteLoop)
        TabTransFile.Controls.Add(DGV_EMV_HokLlines)
        TabTransFile.Controls.Add(chkEMV_HokRelease)
        TabTransFile.Controls.Add(lblCounter)
        TabTransFile.Controls.Add(PanelHokindicator3)
        TabTransFile.Controls.Add(PanelHokindicator2)
        TabTransFile.Controls.Add(PanelHokindicator1)
        TabTransFile.Controls.Add(chkEmvLoopDetailed)
        TabTransFile.Controls.Add(lblLines_n_Limit)
        TabTransFile.Controls.Add(Label17)
        TabTransFile.Controls.Add(lblHover)
        TabTransFile.Controls.Add(btnExternalReview)
        TabTransFile.Controls.Add(lblLineCounter)
        TabTransFile.Controls.Add(btnExternalFileANS)
        TabTransFile.Controls.Add(lbExternalFile)
        TabTransFile.Controls.Add(btnExternalFileLoader)
        TabTransFile.Controls.Add(txtExternalFile)
        TabTransFile.Controls.Add(Label18)
        TabTransFile.Controls.Add(btnExternalFile)
        TabTransFile.Location = New System.Drawing.Point(4, 22)
        TabTransFile.Name = "TabTransFile"
        TabTransFile.Padding = New System.Windows.Forms.Padding(3)
        TabTransFile.Size = New System.Drawing.Size(781, 402)
        TabTransFile.TabIndex = 0
        TabTransFile.Text = "קובץ מרובה עסקאות"
        '
        'lblExternalFile
        '
        lblExternalFile.Location = New System.Drawing.Point(250, 42)
        lblExternalFile.Name = "lblExternalFile"
        lblExternalFile.Size = New System.Drawing.Size(522, 13)
        lblExternalFile.TabIndex = 65
        lblExternalFile.Text = "lblExternalFile"
        '
        'lbl_TransID
        '
        lbl_TransID.AutoSize = True
        lbl_TransID.Location = New System.Drawing.Point(18, 373)
        lbl_TransID.Name = "lbl_TransID"
        lbl_TransID.Size = New System.Drawing.Size(77, 13)
        lbl_TransID.TabIndex = 64
        lbl_TransID.Text = "Transaction ID"
        '
        'btn_ReloadFileTransResults
        '
        btn_ReloadFileTransResults.Location = New System.Drawing.Point(146, 325)
        btn_ReloadFileTransResults.Name = "btn_ReloadFileTransResults"
        btn_ReloadFileTransResults.Size = New System.Drawing.Size(123, 35)
        btn_ReloadFileTransResults.TabIndex = 63
        btn_ReloadFileTransResults.Text = "טען נתוני פעולה שהופסקה"
        btn_ReloadFileTransResults.UseVisualStyleBackColor = True
        '
        'chkHokSetColsWidth
        '
        chkHokSetColsWidth.AutoSize = True
        chkHokSetColsWidth.Location = New System.Drawing.Point(645, 359)
        chkHokSetColsWidth.Name = "chkHokSetColsWidth"
        chkHokSetColsWidth.Size = New System.Drawing.Size(124, 17)
        chkHokSetColsWidth.TabIndex = 62
        chkHokSetColsWidth.Text = "התאם רוחב עמודות"
        chkHokSetColsWidth.UseVisualStyleBackColor = True
        '
        'lblHokStructure
        '
        lblHokStructure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblHokStructure.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblHokStructure.Location = New System.Drawing.Point(477, 375)
        lblHokStructure.Name = "lblHokStructure"
        lblHokStructure.Size = New System.Drawing.Size(160, 23)
        lblHokStructure.TabIndex = 61
        lblHokStructure.Text = "הוראת קבע במבנה חדש"
        lblHokStructure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radioExecuteHOK
        '
        radioExecuteHOK.AutoSize = True
        radioExecuteHOK.Location = New System.Drawing.Point(550, 357)
        radioExecuteHOK.Name = "radioExecuteHOK"
        radioExecuteHOK.Size = New System.Drawing.Size(87, 17)
        radioExecuteHOK.TabIndex = 60
        radioExecuteHOK.Text = "הוראות קבע"
        radioExecuteHOK.UseVisualStyleBackColor = True
        '
        'radioExecuteLoop
        '
        radioExecuteLoop.AutoSize = True
        radioExecuteLoop.Location = New System.Drawing.Point(467, 337)
        radioExecuteLoop.Name = "radioExecuteLoop"
        radioExecuteLoop.Size = New System.Drawing.Size(170, 17)
        radioExecuteLoop.TabIndex = 59
        radioExecuteLoop.Text = "קובץ מרובה עסקאות רגילות"
        radioExecuteLoop.UseVisualStyleBackColor = True
        '
        'DGV_EMV_HokLlines
        '
        DGV_EMV_HokLlines.AllowUserToAddRows = False
        DGV_EMV_HokLlines.AllowUserToDeleteRows = False
        DGV_EMV_HokLlines.AllowUserToResizeRows = False
        DGV_EMV_HokLlines.BackgroundColor = System.Drawing.Color.White
        DGV_EMV_HokLlines.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DGV_EMV_HokLlines.Location = New System.Drawing.Point(18, 88)
        DGV_EMV_HokLlines.MultiSelect = False
        DGV_EMV_HokLlines.Name = "DGV_EMV_HokLlines"
        DGV_EMV_HokLlines.ReadOnly = True
        DGV_EMV_HokLlines.RightToLeft = System.Windows.Forms.RightToLeft.No
        DGV_EMV_HokLlines.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DGV_EMV_HokLlines.Size = New System.Drawing.Size(751, 228)
        DGV_EMV_HokLlines.TabIndex = 55
        '
        'chkEMV_HokRelease
        '
        chkEMV_HokRelease.AutoSize = True
        chkEMV_HokRelease.Enabled = False
        chkEMV_HokRelease.Location = New System.Drawing.Point(674, 338)
        chkEMV_HokRelease.Name = "chkEMV_HokRelease"
        chkEMV_HokRelease.Size = New System.Drawing.Size(95, 17)
        chkEMV_HokRelease.TabIndex = 57
        chkEMV_HokRelease.Text = "שחרר לביצוע"
        chkEMV_HokRelease.UseVisualStyleBackColor = True
        '
        'lblCounter
        '
        lblCounter.Location = New System.Drawing.Point(693, 319)
        lblCounter.Name = "lblCounter"
        lblCounter.Size = New System.Drawing.Size(79, 13)
        lblCounter.TabIndex = 56
        lblCounter.Text = "0"
        '
        'PanelHokindicator3
        '
        PanelHokindicator3.BackColor = System.Drawing.Color.Tomato
        PanelHokindicator3.Location = New System.Drawing.Point(242, 372)
        PanelHokindicator3.Name = "PanelHokindicator3"
        PanelHokindicator3.Size = New System.Drawing.Size(25, 25)
        PanelHokindicator3.TabIndex = 54
        PanelHokindicator3.Visible = False
        '
        'PanelHokindicator2
        '
        PanelHokindicator2.BackColor = System.Drawing.Color.Tomato
        PanelHokindicator2.Location = New System.Drawing.Point(213, 372)
        PanelHokindicator2.Name = "PanelHokindicator2"
        PanelHokindicator2.Size = New System.Drawing.Size(25, 25)
        PanelHokindicator2.TabIndex = 53
        PanelHokindicator2.Visible = False
        '
        'PanelHokindicator1
        '
        PanelHokindicator1.BackColor = System.Drawing.Color.Tomato
        PanelHokindicator1.Location = New System.Drawing.Point(183, 372)
        PanelHokindicator1.Name = "PanelHokindicator1"
        PanelHokindicator1.Size = New System.Drawing.Size(25, 25)
        PanelHokindicator1.TabIndex = 52
        PanelHokindicator1.Visible = False
        '
        'chkEmvLoopDetailed
        '
        chkEmvLoopDetailed.AutoSize = True
        chkEmvLoopDetailed.Location = New System.Drawing.Point(11, 244)
        chkEmvLoopDetailed.Name = "chkEmvLoopDetailed"
        chkEmvLoopDetailed.Size = New System.Drawing.Size(93, 17)
        chkEmvLoopDetailed.TabIndex = 51
        chkEmvLoopDetailed.Text = "פירוט ביניים"
        chkEmvLoopDetailed.UseVisualStyleBackColor = True
        chkEmvLoopDetailed.Visible = False
        '
        'lblLines_n_Limit
        '
        lblLines_n_Limit.AutoSize = True
        lblLines_n_Limit.Location = New System.Drawing.Point(15, 44)
        lblLines_n_Limit.Name = "lblLines_n_Limit"
        lblLines_n_Limit.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblLines_n_Limit.Size = New System.Drawing.Size(13, 13)
        lblLines_n_Limit.TabIndex = 50
        lblLines_n_Limit.Text = "0"
        '
        'Label17
        '
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label17.ForeColor = System.Drawing.Color.OrangeRed
        Label17.Location = New System.Drawing.Point(18, 9)
        Label17.Name = "Label17"
        Label17.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label17.Size = New System.Drawing.Size(751, 33)
        Label17.TabIndex = 49
        Label17.Text = "העברת קובץ מרובה עסקאות / הוראות קבע"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHover
        '
        lblHover.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblHover.ForeColor = System.Drawing.Color.OrangeRed
        lblHover.Location = New System.Drawing.Point(6, 223)
        lblHover.Name = "lblHover"
        lblHover.Size = New System.Drawing.Size(98, 18)
        lblHover.TabIndex = 48
        lblHover.Text = "הסבר על הכפתור" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "עבור עם העכבר על הכפתורים וכאן תופיע שורת ה" & _
    "סבר על תפקידו ומשמעותו של" & " כל כפתור"
        lblHover.Visible = False
        '
        'btnExternalReview
        '
        btnExternalReview.Location = New System.Drawing.Point(17, 325)
        btnExternalReview.Name = "btnExternalReview"
        btnExternalReview.Size = New System.Drawing.Size(123, 35)
        btnExternalReview.TabIndex = 47
        btnExternalReview.Text = "הצג תוצאות הפעלה אחרונה"
        btnExternalReview.UseVisualStyleBackColor = True
        '
        'lblLineCounter
        '
        lblLineCounter.AutoSize = True
        lblLineCounter.Location = New System.Drawing.Point(130, 44)
        lblLineCounter.Name = "lblLineCounter"
        lblLineCounter.Size = New System.Drawing.Size(13, 13)
        lblLineCounter.TabIndex = 45
        lblLineCounter.Text = "0"
        lblLineCounter.Visible = False
        '
        'btnExternalFileANS
        '
        btnExternalFileANS.Enabled = False
        btnExternalFileANS.Location = New System.Drawing.Point(6, 182)
        btnExternalFileANS.Name = "btnExternalFileANS"
        btnExternalFileANS.Size = New System.Drawing.Size(98, 38)
        btnExternalFileANS.TabIndex = 44
        btnExternalFileANS.Text = "בדוק תוצאה"
        btnExternalFileANS.UseVisualStyleBackColor = True
        btnExternalFileANS.Visible = False
        '
        'lbExternalFile
        '
        lbExternalFile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lbExternalFile.FormattingEnabled = True
        lbExternalFile.ItemHeight = 16
        lbExternalFile.Location = New System.Drawing.Point(110, 132)
        lbExternalFile.Name = "lbExternalFile"
        lbExternalFile.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        lbExternalFile.Size = New System.Drawing.Size(34, 132)
        lbExternalFile.TabIndex = 43
        lbExternalFile.TabStop = False
        lbExternalFile.Visible = False
        '
        'btnExternalFileLoader
        '
        btnExternalFileLoader.Location = New System.Drawing.Point(624, 59)
        btnExternalFileLoader.Name = "btnExternalFileLoader"
        btnExternalFileLoader.Size = New System.Drawing.Size(26, 23)
        btnExternalFileLoader.TabIndex = 42
        btnExternalFileLoader.Text = "..."
        btnExternalFileLoader.UseVisualStyleBackColor = True
        '
        'txtExternalFile
        '
        txtExternalFile.Enabled = False
        txtExternalFile.Location = New System.Drawing.Point(17, 60)
        txtExternalFile.Name = "txtExternalFile"
        txtExternalFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtExternalFile.Size = New System.Drawing.Size(601, 20)
        txtExternalFile.TabIndex = 41
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(656, 63)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(116, 13)
        Label18.TabIndex = 40
        Label18.Text = "קובץ חיובים לקליטה"
        '
        'btnExternalFile
        '
        btnExternalFile.Enabled = False
        btnExternalFile.Location = New System.Drawing.Point(322, 325)
        btnExternalFile.Name = "btnExternalFile"
        btnExternalFile.Size = New System.Drawing.Size(123, 35)
        btnExternalFile.TabIndex = 39
        btnExternalFile.Text = "שגר קובץ לביצוע"
        btnExternalFile.UseVisualStyleBackColor = True
        '
        'TabJ5
        '
        TabJ5.BackColor = System.Drawing.Color.White
        TabJ5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabJ5.Controls.Add(lblHokLinesInFile)
        TabJ5.Controls.Add(lblHokFileType)
        TabJ5.Controls.Add(btnOpenHokFile)
        TabJ5.Controls.Add(btnOpenContainerFolder)
        TabJ5.Controls.Add(btnNewHokFile)
        TabJ5.Controls.Add(btnExistingHokFile)
        TabJ5.Controls.Add(Label43)
        TabJ5.Controls.Add(Label4)
        TabJ5.Controls.Add(lblFileName)
        TabJ5.Controls.Add(lblWorkFolder)
        TabJ5.Controls.Add(panelHOKinit)
        TabJ5.Controls.Add(btnCleanJ5)
        TabJ5.Controls.Add(btnDoitJ5)
        TabJ5.Controls.Add(Label21)
        TabJ5.Location = New System.Drawing.Point(4, 22)
        TabJ5.Name = "TabJ5"
        TabJ5.Size = New System.Drawing.Size(781, 402)
        TabJ5.TabIndex = 3
        TabJ5.Text = "הקמת הוראת קבע"
        '
        'lblHokLinesInFile
        '
        lblHokLinesInFile.AutoSize = True
        lblHokLinesInFile.Location = New System.Drawing.Point(17, 39)
        lblHokLinesInFile.Name = "lblHokLinesInFile"
        lblHokLinesInFile.Size = New System.Drawing.Size(13, 13)
        lblHokLinesInFile.TabIndex = 66
        lblHokLinesInFile.Text = "0"
        '
        'lblHokFileType
        '
        lblHokFileType.BackColor = System.Drawing.Color.Transparent
        lblHokFileType.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblHokFileType.ForeColor = System.Drawing.Color.Teal
        lblHokFileType.Location = New System.Drawing.Point(229, 325)
        lblHokFileType.Name = "lblHokFileType"
        lblHokFileType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        lblHokFileType.Size = New System.Drawing.Size(314, 38)
        lblHokFileType.TabIndex = 65
        lblHokFileType.Text = "קובץ חדש"
        lblHokFileType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOpenHokFile
        '
        btnOpenHokFile.Location = New System.Drawing.Point(549, 325)
        btnOpenHokFile.Name = "btnOpenHokFile"
        btnOpenHokFile.Size = New System.Drawing.Size(98, 38)
        btnOpenHokFile.TabIndex = 64
        btnOpenHokFile.TabStop = False
        btnOpenHokFile.Text = "פתח קובץ חיובים"
        btnOpenHokFile.UseVisualStyleBackColor = True
        btnOpenHokFile.Visible = False
        '
        'btnOpenContainerFolder
        '
        btnOpenContainerFolder.Location = New System.Drawing.Point(653, 325)
        btnOpenContainerFolder.Name = "btnOpenContainerFolder"
        btnOpenContainerFolder.Size = New System.Drawing.Size(98, 38)
        btnOpenContainerFolder.TabIndex = 63
        btnOpenContainerFolder.TabStop = False
        btnOpenContainerFolder.Text = "פתח מחיצת איחסון"
        btnOpenContainerFolder.UseVisualStyleBackColor = True
        '
        'btnNewHokFile
        '
        btnNewHokFile.Location = New System.Drawing.Point(549, 61)
        btnNewHokFile.Name = "btnNewHokFile"
        btnNewHokFile.Size = New System.Drawing.Size(98, 38)
        btnNewHokFile.TabIndex = 62
        btnNewHokFile.TabStop = False
        btnNewHokFile.Text = "קובץ חדש"
        btnNewHokFile.UseVisualStyleBackColor = True
        '
        'btnExistingHokFile
        '
        btnExistingHokFile.Location = New System.Drawing.Point(653, 61)
        btnExistingHokFile.Name = "btnExistingHokFile"
        btnExistingHokFile.Size = New System.Drawing.Size(98, 38)
        btnExistingHokFile.TabIndex = 61
        btnExistingHokFile.TabStop = False
        btnExistingHokFile.Text = "קובץ קיים"
        btnExistingHokFile.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Location = New System.Drawing.Point(431, 87)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(92, 13)
        Label43.TabIndex = 60
        Label43.Text = "שם קובץ חיובים"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(443, 61)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(80, 13)
        Label4.TabIndex = 59
        Label4.Text = "מחיצת איחסון"
        '
        'lblFileName
        '
        lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblFileName.Enabled = False
        lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblFileName.Location = New System.Drawing.Point(21, 81)
        lblFileName.Name = "lblFileName"
        lblFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblFileName.Size = New System.Drawing.Size(404, 23)
        lblFileName.TabIndex = 58
        lblFileName.Text = "FileName"
        lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWorkFolder
        '
        lblWorkFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblWorkFolder.Enabled = False
        lblWorkFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        lblWorkFolder.Location = New System.Drawing.Point(21, 55)
        lblWorkFolder.Name = "lblWorkFolder"
        lblWorkFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblWorkFolder.Size = New System.Drawing.Size(404, 23)
        lblWorkFolder.TabIndex = 57
        lblWorkFolder.Text = "WorkFolder"
        lblWorkFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelHOKinit
        '
        panelHOKinit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        panelHOKinit.Controls.Add(txtPrivRefJ5)
        panelHOKinit.Controls.Add(Label46)
        panelHOKinit.Controls.Add(btnBridanexFillJ5)
        panelHOKinit.Controls.Add(Label47)
        panelHOKinit.Controls.Add(Label45)
        panelHOKinit.Controls.Add(chkHokInitTOKEN)
        panelHOKinit.Controls.Add(Label23)
        panelHOKinit.Controls.Add(Label20)
        panelHOKinit.Controls.Add(Label19)
        panelHOKinit.Controls.Add(Label22)
        panelHOKinit.Controls.Add(Label24)
        panelHOKinit.Controls.Add(txtIDj5)
        panelHOKinit.Controls.Add(txtTransSumJ5)
        panelHOKinit.Controls.Add(txtExpiryJ5)
        panelHOKinit.Controls.Add(txtCardNumJ5)
        panelHOKinit.Controls.Add(txtCvv2J5)
        panelHOKinit.Location = New System.Drawing.Point(21, 112)
        panelHOKinit.Name = "panelHOKinit"
        panelHOKinit.Size = New System.Drawing.Size(730, 207)
        panelHOKinit.TabIndex = 56
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label46.Location = New System.Drawing.Point(546, 173)
        Label46.Name = "Label46"
        Label46.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label46.Size = New System.Drawing.Size(101, 17)
        Label46.TabIndex = 1523
        Label46.Text = "אסמכתא פרטית"
        '
        'btnBridanexFillJ5
        '
        btnBridanexFillJ5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        btnBridanexFillJ5.ForeColor = System.Drawing.Color.Red
        btnBridanexFillJ5.Location = New System.Drawing.Point(32, 57)
        btnBridanexFillJ5.Name = "btnBridanexFillJ5"
        btnBridanexFillJ5.Size = New System.Drawing.Size(75, 23)
        btnBridanexFillJ5.TabIndex = 1522
        btnBridanexFillJ5.TabStop = False
        btnBridanexFillJ5.Text = "Bridanex Fill"
        btnBridanexFillJ5.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label47.Location = New System.Drawing.Point(206, 97)
        Label47.Name = "Label47"
        Label47.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label47.Size = New System.Drawing.Size(32, 17)
        Label47.TabIndex = 1521
        Label47.Text = "ת.ז."
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label45.Location = New System.Drawing.Point(548, 59)
        Label45.Name = "Label45"
        Label45.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label45.Size = New System.Drawing.Size(58, 17)
        Label45.TabIndex = 1520
        Label45.Text = "(MMYY)"
        '
        'chkHokInitTOKEN
        '
        chkHokInitTOKEN.AutoSize = True
        chkHokInitTOKEN.Enabled = False
        chkHokInitTOKEN.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        chkHokInitTOKEN.Location = New System.Drawing.Point(492, 35)
        chkHokInitTOKEN.Name = "chkHokInitTOKEN"
        chkHokInitTOKEN.Size = New System.Drawing.Size(152, 21)
        chkHokInitTOKEN.TabIndex = 65
        chkHokInitTOKEN.TabStop = False
        chkHokInitTOKEN.Text = "יצור אסימון (TOKEN)"
        chkHokInitTOKEN.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label23.Location = New System.Drawing.Point(577, 135)
        Label23.Name = "Label23"
        Label23.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label23.Size = New System.Drawing.Size(70, 17)
        Label23.TabIndex = 63
        Label23.Text = "סכום לחיוב"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label20.Location = New System.Drawing.Point(520, 97)
        Label20.Name = "Label20"
        Label20.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label20.Size = New System.Drawing.Size(55, 17)
        Label20.TabIndex = 62
        Label20.Text = "(CVV2)"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label19.Location = New System.Drawing.Point(583, 97)
        Label19.Name = "Label19"
        Label19.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label19.Size = New System.Drawing.Size(64, 17)
        Label19.TabIndex = 61
        Label19.Text = "קוד אימות"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label22.Location = New System.Drawing.Point(609, 59)
        Label22.Name = "Label22"
        Label22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label22.Size = New System.Drawing.Size(38, 17)
        Label22.TabIndex = 59
        Label22.Text = "תוקף"
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label24.Location = New System.Drawing.Point(565, 17)
        Label24.Name = "Label24"
        Label24.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label24.Size = New System.Drawing.Size(82, 17)
        Label24.TabIndex = 56
        Label24.Text = "מספר כרטיס"
        '
        'btnCleanJ5
        '
        btnCleanJ5.Location = New System.Drawing.Point(125, 325)
        btnCleanJ5.Name = "btnCleanJ5"
        btnCleanJ5.Size = New System.Drawing.Size(98, 38)
        btnCleanJ5.TabIndex = 54
        btnCleanJ5.TabStop = False
        btnCleanJ5.Text = "נקה"
        btnCleanJ5.UseVisualStyleBackColor = True
        '
        'btnDoitJ5
        '
        btnDoitJ5.Location = New System.Drawing.Point(21, 325)
        btnDoitJ5.Name = "btnDoitJ5"
        btnDoitJ5.Size = New System.Drawing.Size(98, 38)
        btnDoitJ5.TabIndex = 51
        btnDoitJ5.TabStop = False
        btnDoitJ5.Text = "בצע"
        btnDoitJ5.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Label21.BackColor = System.Drawing.Color.Transparent
        Label21.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label21.ForeColor = System.Drawing.Color.OrangeRed
        Label21.Location = New System.Drawing.Point(3, 8)
        Label21.Name = "Label21"
        Label21.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label21.Size = New System.Drawing.Size(773, 33)
        Label21.TabIndex = 50
        Label21.Text = "הקמת הוראת קבע חדשה"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabToken
        '
        TabToken.BackColor = System.Drawing.Color.White
        TabToken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabToken.Controls.Add(btnRetrievePanToken)
        TabToken.Controls.Add(btnTokenKillALL)
        TabToken.Controls.Add(btnTokenQuery)
        TabToken.Controls.Add(Label28)
        TabToken.Controls.Add(btnTokenUpdPAN)
        TabToken.Controls.Add(btnTokenDelByPAN)
        TabToken.Controls.Add(btnTokenDelByToken)
        TabToken.Controls.Add(btnTokenCreate)
        TabToken.Controls.Add(txtToken)
        TabToken.Controls.Add(Label27)
        TabToken.Controls.Add(Label26)
        TabToken.Controls.Add(Label25)
        TabToken.Controls.Add(KtxtTokenAltPAN)
        TabToken.Controls.Add(KtxtCardNumToken)
        TabToken.Location = New System.Drawing.Point(4, 22)
        TabToken.Name = "TabToken"
        TabToken.Size = New System.Drawing.Size(781, 402)
        TabToken.TabIndex = 5
        TabToken.Text = "אסימונים"
        '
        'btnRetrievePanToken
        '
        btnRetrievePanToken.Location = New System.Drawing.Point(47, 316)
        btnRetrievePanToken.Name = "btnRetrievePanToken"
        btnRetrievePanToken.Size = New System.Drawing.Size(107, 38)
        btnRetrievePanToken.TabIndex = 65
        btnRetrievePanToken.Text = "איחזור" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "כרטיס / אסימון"
        btnRetrievePanToken.UseVisualStyleBackColor = True
        '
        'btnTokenKillALL
        '
        btnTokenKillALL.Location = New System.Drawing.Point(22, 252)
        btnTokenKillALL.Name = "btnTokenKillALL"
        btnTokenKillALL.Size = New System.Drawing.Size(107, 38)
        btnTokenKillALL.TabIndex = 64
        btnTokenKillALL.Text = "מחיקת האסימונים"
        btnTokenKillALL.UseVisualStyleBackColor = True
        btnTokenKillALL.Visible = False
        '
        'btnTokenQuery
        '
        btnTokenQuery.Location = New System.Drawing.Point(163, 316)
        btnTokenQuery.Name = "btnTokenQuery"
        btnTokenQuery.Size = New System.Drawing.Size(107, 38)
        btnTokenQuery.TabIndex = 63
        btnTokenQuery.Text = "תישאול אסימונים"
        btnTokenQuery.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label28.Location = New System.Drawing.Point(632, 203)
        Label28.Name = "Label28"
        Label28.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label28.Size = New System.Drawing.Size(85, 16)
        Label28.TabIndex = 61
        Label28.Text = "כרטיס חלופי"
        '
        'btnTokenUpdPAN
        '
        btnTokenUpdPAN.Location = New System.Drawing.Point(279, 316)
        btnTokenUpdPAN.Name = "btnTokenUpdPAN"
        btnTokenUpdPAN.Size = New System.Drawing.Size(107, 38)
        btnTokenUpdPAN.TabIndex = 60
        btnTokenUpdPAN.Text = "עדכן מספר כרטיס"
        btnTokenUpdPAN.UseVisualStyleBackColor = True
        '
        'btnTokenDelByPAN
        '
        btnTokenDelByPAN.Location = New System.Drawing.Point(395, 316)
        btnTokenDelByPAN.Name = "btnTokenDelByPAN"
        btnTokenDelByPAN.Size = New System.Drawing.Size(107, 38)
        btnTokenDelByPAN.TabIndex = 59
        btnTokenDelByPAN.Text = "מחק לפי כרטיס"
        btnTokenDelByPAN.UseVisualStyleBackColor = True
        '
        'btnTokenDelByToken
        '
        btnTokenDelByToken.Location = New System.Drawing.Point(511, 316)
        btnTokenDelByToken.Name = "btnTokenDelByToken"
        btnTokenDelByToken.Size = New System.Drawing.Size(107, 38)
        btnTokenDelByToken.TabIndex = 58
        btnTokenDelByToken.Text = "מחק לפי אסימון"
        btnTokenDelByToken.UseVisualStyleBackColor = True
        '
        'btnTokenCreate
        '
        btnTokenCreate.Location = New System.Drawing.Point(627, 316)
        btnTokenCreate.Name = "btnTokenCreate"
        btnTokenCreate.Size = New System.Drawing.Size(107, 38)
        btnTokenCreate.TabIndex = 57
        btnTokenCreate.Text = "יצר אסימון"
        btnTokenCreate.UseVisualStyleBackColor = True
        '
        'txtToken
        '
        txtToken.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        txtToken.Location = New System.Drawing.Point(127, 129)
        txtToken.MaxLength = 0
        txtToken.Name = "txtToken"
        txtToken.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtToken.Size = New System.Drawing.Size(485, 33)
        txtToken.TabIndex = 55
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label27.Location = New System.Drawing.Point(668, 140)
        Label27.Name = "Label27"
        Label27.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label27.Size = New System.Drawing.Size(49, 16)
        Label27.TabIndex = 54
        Label27.Text = "אסימון"
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label26.Location = New System.Drawing.Point(630, 94)
        Label26.Name = "Label26"
        Label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label26.Size = New System.Drawing.Size(87, 16)
        Label26.TabIndex = 52
        Label26.Text = "מספר כרטיס"
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Label25.ForeColor = System.Drawing.Color.OrangeRed
        Label25.Location = New System.Drawing.Point(206, 10)
        Label25.Name = "Label25"
        Label25.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Label25.Size = New System.Drawing.Size(380, 33)
        Label25.TabIndex = 51
        Label25.Text = "טיפול  באסימונים (Tokens)"
    End Sub
End Class
