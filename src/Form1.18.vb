Imports ClassEMVtrans
Imports ClassEmvTransResponse
Imports ClassLogo
Imports ClassParamJ5
Imports ClassTransData
Imports ClassTransResp
Imports Ionic.Zip
Imports KTextBox
Imports Microsoft.VisualBasic.CompilerServices
Imports ModelData
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports System.Management
Imports EmvInterface

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnSelfTransmit.Name = "btnSelfTransmit"
        Me.btnSelfTransmit.Size = New System.Drawing.Size(246, 44)
        Me.btnSelfTransmit.TabIndex = 60
        Me.btnSelfTransmit.TabStop = False
        Me.btnSelfTransmit.Text = "שידור עסקאות יזום"
        Me.btnSelfTransmit.UseVisualStyleBackColor = True
        '
        'btnGetLicense
        '
        Me.btnGetLicense.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGetLicense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnGetLicense.Location = New System.Drawing.Point(3, 446)
        Me.btnGetLicense.Name = "btnGetLicense"
        Me.btnGetLicense.Size = New System.Drawing.Size(158, 15)
        Me.btnGetLicense.TabIndex = 59
        Me.btnGetLicense.TabStop = False
        Me.btnGetLicense.Text = "הורד רישיון"
        Me.btnGetLicense.UseVisualStyleBackColor = True
        Me.btnGetLicense.Visible = False
        '
        'btnTestUnZip
        '
        Me.btnTestUnZip.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnTestUnZip.Location = New System.Drawing.Point(536, 16)
        Me.btnTestUnZip.Name = "btnTestUnZip"
        Me.btnTestUnZip.Size = New System.Drawing.Size(246, 44)
        Me.btnTestUnZip.TabIndex = 58
        Me.btnTestUnZip.TabStop = False
        Me.btnTestUnZip.Text = "עידכון תוכנה יזום"
        Me.btnTestUnZip.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.About.BackColor = System.Drawing.Color.White
        Me.About.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.About.Controls.Add(Me.btn_Bridanex)
        Me.About.Controls.Add(Me.btn_Bridanex_WhatsNew)
        Me.About.Controls.Add(Me.lblBrandEmail)
        Me.About.Controls.Add(Me.lblBrandPhone)
        Me.About.Controls.Add(Me.txtPrintersList)
        Me.About.Controls.Add(Me.lblShowPrinters)
        Me.About.Controls.Add(Me.lblBrandSlogen)
        Me.About.Controls.Add(Me.Label5)
        Me.About.Controls.Add(Me.Label6)
        Me.About.Controls.Add(Me.BrandPic)
        Me.About.Controls.Add(Me.BrandPic_RenvevikLin)
        Me.About.Controls.Add(Me.BrandPic_Telnera)
        Me.About.Controls.Add(Me.PictureBox2)
        Me.About.Location = New System.Drawing.Point(4, 22)
        Me.About.Name = "About"
        Me.About.Size = New System.Drawing.Size(806, 466)
        Me.About.TabIndex = 4
        Me.About.Text = "אודות"
        '
        'btn_Bridanex
        '
        Me.btn_Bridanex.Location = New System.Drawing.Point(4, 395)
        Me.btn_Bridanex.Name = "btn_Bridanex"
        Me.btn_Bridanex.Size = New System.Drawing.Size(75, 23)
        Me.btn_Bridanex.TabIndex = 65
        Me.btn_Bridanex.Text = "Bridanex"
        Me.btn_Bridanex.UseVisualStyleBackColor = True
        '
        'btn_Bridanex_WhatsNew
        '
        Me.btn_Bridanex_WhatsNew.Location = New System.Drawing.Point(4, 431)
        Me.btn_Bridanex_WhatsNew.Name = "btn_Bridanex_WhatsNew"
        Me.btn_Bridanex_WhatsNew.Size = New System.Drawing.Size(75, 23)
        Me.btn_Bridanex_WhatsNew.TabIndex = 64
        Me.btn_Bridanex_WhatsNew.Text = "מה חדש?"
        Me.btn_Bridanex_WhatsNew.UseVisualStyleBackColor = True
        '
        'lblBrandEmail
        '
        Me.lblBrandEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBrandEmail.Location = New System.Drawing.Point(197, 320)
        Me.lblBrandEmail.Name = "lblBrandEmail"
        Me.lblBrandEmail.Size = New System.Drawing.Size(406, 27)
        Me.lblBrandEmail.TabIndex = 63
        Me.lblBrandEmail.TabStop = True
        Me.lblBrandEmail.Text = "www.telnera.example"
        Me.lblBrandEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBrandPhone
        '
        Me.lblBrandPhone.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBrandPhone.Location = New System.Drawing.Point(197, 360)
        Me.lblBrandPhone.Name = "lblBrandPhone"
        Me.lblBrandPhone.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBrandPhone.Size = New System.Drawing.Size(406, 24)
        Me.lblBrandPhone.TabIndex = 62
        Me.lblBrandPhone.Text = "000-555-0100"
        Me.lblBrandPhone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrintersList
        '
        Me.txtPrintersList.Enabled = False
        Me.txtPrintersList.Location = New System.Drawing.Point(553, 397)
        Me.txtPrintersList.Multiline = True
        Me.txtPrintersList.Name = "txtPrintersList"
        Me.txtPrintersList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrintersList.Size = New System.Drawing.Size(233, 36)
        Me.txtPrintersList.TabIndex = 61
        Me.txtPrintersList.Visible = False
        '
        'lblShowPrinters
        '
        Me.lblShowPrinters.AutoSize = True
        Me.lblShowPrinters.Location = New System.Drawing.Point(719, 441)
        Me.lblShowPrinters.Name = "lblShowPrinters"
        Me.lblShowPrinters.Size = New System.Drawing.Size(70, 13)
        Me.lblShowPrinters.TabIndex = 60
        Me.lblShowPrinters.Text = "הצג מדפסות"
        '
        'lblBrandSlogen
        '
        Me.lblBrandSlogen.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBrandSlogen.Location = New System.Drawing.Point(197, 409)
        Me.lblBrandSlogen.Name = "lblBrandSlogen"
        Me.lblBrandSlogen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBrandSlogen.Size = New System.Drawing.Size(406, 24)
        Me.lblBrandSlogen.TabIndex = 54
        Me.lblBrandSlogen.Text = "עוד מוצר מבית אלפאטק"
        Me.lblBrandSlogen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(197, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(410, 24)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "מערכת מאובטחת לבצוע פעולות בכרטיסי אשראי"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(337, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(130, 34)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "GarbeRio"
        '
        'BrandPic
        '
        Me.BrandPic.Image = CType(resources.GetObject("BrandPic.Image"), System.Drawing.Image)
        Me.BrandPic.Location = New System.Drawing.Point(197, 100)
        Me.BrandPic.Name = "BrandPic"
        Me.BrandPic.Size = New System.Drawing.Size(406, 190)
        Me.BrandPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BrandPic.TabIndex = 55
        Me.BrandPic.TabStop = False
        '
        'BrandPic_RenvevikLin
        '
        Me.BrandPic_RenvevikLin.Image = CType(My.Resources.Resources.RenvevikLogo, System.Drawing.Image)
        Me.BrandPic_RenvevikLin.Location = New System.Drawing.Point(24, 84)
        Me.BrandPic_RenvevikLin.Name = "BrandPic_RenvevikLin"
        Me.BrandPic_RenvevikLin.Size = New System.Drawing.Size(406, 190)
        Me.BrandPic_RenvevikLin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BrandPic_RenvevikLin.TabIndex = 59
        Me.BrandPic_RenvevikLin.TabStop = False
        Me.BrandPic_RenvevikLin.Visible = False
        '
        'BrandPic_Telnera
        '
        Me.BrandPic_Telnera.Image = CType(resources.GetObject("BrandPic_Telnera.Image"), System.Drawing.Image)
        Me.BrandPic_Telnera.Location = New System.Drawing.Point(4, 38)
        Me.BrandPic_Telnera.Name = "BrandPic_Telnera"
        Me.BrandPic_Telnera.Size = New System.Drawing.Size(406, 190)
        Me.BrandPic_Telnera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BrandPic_Telnera.TabIndex = 58
        Me.BrandPic_Telnera.TabStop = False
        Me.BrandPic_Telnera.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(601, 280)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(185, 104)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 56
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'lblQA
        '
        Me.lblQA.BackColor = System.Drawing.Color.Yellow
        Me.lblQA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQA.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblQA.ForeColor = System.Drawing.Color.Red
        Me.lblQA.Location = New System.Drawing.Point(702, 546)
        Me.lblQA.Name = "lblQA"
        Me.lblQA.Size = New System.Drawing.Size(126, 25)
        Me.lblQA.TabIndex = 74
        Me.lblQA.Text = "QA WS URL"
        Me.lblQA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblQA.Visible = False
        '
        'lblEMV_ErrorMSG
        '
        Me.lblEMV_ErrorMSG.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblEMV_ErrorMSG.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblEMV_ErrorMSG.Location = New System.Drawing.Point(189, 540)
        Me.lblEMV_ErrorMSG.Name = "lblEMV_ErrorMSG"
        Me.lblEMV_ErrorMSG.Size = New System.Drawing.Size(441, 31)
        Me.lblEMV_ErrorMSG.TabIndex = 1515
        Me.lblEMV_ErrorMSG.Text = "הודעת שגיאה"
        Me.lblEMV_ErrorMSG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TransAnsTimer
        '
        Me.TransAnsTimer.Interval = 1000
        '
        'ErrorMsgTimer
        '
        Me.ErrorMsgTimer.Interval = 2500
        '
        'lblTransID
        '
        Me.lblTransID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTransID.Location = New System.Drawing.Point(12, 567)
        Me.lblTransID.Name = "lblTransID"
        Me.lblTransID.Size = New System.Drawing.Size(252, 20)
        Me.lblTransID.TabIndex = 43
        Me.lblTransID.Text = "TransID"
        Me.lblTransID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTransID.Visible = False
        '
        'lblPriorityLABEL
        '
        Me.lblPriorityLABEL.AutoSize = True
        Me.lblPriorityLABEL.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPriorityLABEL.Location = New System.Drawing.Point(12, 52)
        Me.lblPriorityLABEL.Name = "lblPriorityLABEL"
        Me.lblPriorityLABEL.Size = New System.Drawing.Size(49, 13)
        Me.lblPriorityLABEL.TabIndex = 44
        Me.lblPriorityLABEL.Text = "AutoPilot"
        Me.lblPriorityLABEL.Visible = False
        '
        'link2TELNERA
        '
        Me.link2TELNERA.AutoSize = True
        Me.link2TELNERA.Location = New System.Drawing.Point(12, 544)
        Me.link2TELNERA.Name = "link2TELNERA"
        Me.link2TELNERA.Size = New System.Drawing.Size(85, 13)
        Me.link2TELNERA.TabIndex = 46
        Me.link2TELNERA.TabStop = True
        Me.link2TELNERA.Text = "www.telnera.example"
        '
        'DemoTimer
        '
        Me.DemoTimer.Interval = 1000
        '
        'cmbTerminalsList
        '
        Me.cmbTerminalsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminalsList.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbTerminalsList.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmbTerminalsList.FormattingEnabled = True
        Me.cmbTerminalsList.Location = New System.Drawing.Point(401, 5)
        Me.cmbTerminalsList.Name = "cmbTerminalsList"
        Me.cmbTerminalsList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbTerminalsList.Size = New System.Drawing.Size(425, 35)
        Me.cmbTerminalsList.TabIndex = 49
        Me.cmbTerminalsList.TabStop = False
        '
        'cmbTerminalsPasswords
        '
        Me.cmbTerminalsPasswords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminalsPasswords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbTerminalsPasswords.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmbTerminalsPasswords.FormattingEnabled = True
        Me.cmbTerminalsPasswords.Location = New System.Drawing.Point(355, 544)
        Me.cmbTerminalsPasswords.Name = "cmbTerminalsPasswords"
        Me.cmbTerminalsPasswords.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbTerminalsPasswords.Size = New System.Drawing.Size(131, 21)
        Me.cmbTerminalsPasswords.TabIndex = 50
        Me.cmbTerminalsPasswords.TabStop = False
        Me.cmbTerminalsPasswords.Visible = False
        '
        'chkLockTerminals
        '
        Me.chkLockTerminals.AutoSize = True
        Me.chkLockTerminals.Location = New System.Drawing.Point(289, 5)
        Me.chkLockTerminals.Name = "chkLockTerminals"
        Me.chkLockTerminals.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLockTerminals.Size = New System.Drawing.Size(106, 17)
        Me.chkLockTerminals.TabIndex = 51
        Me.chkLockTerminals.TabStop = False
        Me.chkLockTerminals.Text = "נעל שינוי מסוף"
        Me.chkLockTerminals.UseVisualStyleBackColor = True
        '
        'ZikuyWarningTimer
        '
        Me.ZikuyWarningTimer.Interval = 1000
        '
        'lblPriorityIntIN
        '
        Me.lblPriorityIntIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPriorityIntIN.Location = New System.Drawing.Point(166, 566)
        Me.lblPriorityIntIN.Name = "lblPriorityIntIN"
        Me.lblPriorityIntIN.Size = New System.Drawing.Size(292, 20)
        Me.lblPriorityIntIN.TabIndex = 53
        Me.lblPriorityIntIN.Text = "Priority IntIN"
        Me.lblPriorityIntIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTerminalName
        '
        Me.lblTerminalName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTerminalName.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTerminalName.Location = New System.Drawing.Point(604, 571)
        Me.lblTerminalName.Name = "lblTerminalName"
        Me.lblTerminalName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTerminalName.Size = New System.Drawing.Size(54, 18)
        Me.lblTerminalName.TabIndex = 57
        Me.lblTerminalName.Text = "שם מסוף"
        Me.lblTerminalName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTerminalName.Visible = False
        '
        'lblDB_ViewOnly
        '
        Me.lblDB_ViewOnly.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDB_ViewOnly.ForeColor = System.Drawing.Color.Black
        Me.lblDB_ViewOnly.Location = New System.Drawing.Point(169, 3)
        Me.lblDB_ViewOnly.Name = "lblDB_ViewOnly"
        Me.lblDB_ViewOnly.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDB_ViewOnly.Size = New System.Drawing.Size(74, 18)
        Me.lblDB_ViewOnly.TabIndex = 60
        Me.lblDB_ViewOnly.Text = "ניהול בלבד"
        Me.lblDB_ViewOnly.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDB_ViewOnly.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'lblRealTerminalNum
        '
        Me.lblRealTerminalNum.AutoSize = True
        Me.lblRealTerminalNum.Location = New System.Drawing.Point(556, 566)
        Me.lblRealTerminalNum.Name = "lblRealTerminalNum"
        Me.lblRealTerminalNum.Size = New System.Drawing.Size(49, 13)
        Me.lblRealTerminalNum.TabIndex = 61
        Me.lblRealTerminalNum.Text = "0000000"
        '
        'lblLicType
        '
        Me.lblLicType.AutoSize = True
        Me.lblLicType.Location = New System.Drawing.Point(277, 547)
        Me.lblLicType.Name = "lblLicType"
        Me.lblLicType.Size = New System.Drawing.Size(22, 13)
        Me.lblLicType.TabIndex = 62
        Me.lblLicType.Text = "RP"
        Me.lblLicType.Visible = False
        '
        'swLoadTimer
        '
        Me.swLoadTimer.Interval = 3000
        '
        'lblLoadSW
        '
        Me.lblLoadSW.Location = New System.Drawing.Point(611, 568)
        Me.lblLoadSW.Name = "lblLoadSW"
        Me.lblLoadSW.Size = New System.Drawing.Size(85, 13)
        Me.lblLoadSW.TabIndex = 64
        Me.lblLoadSW.Text = "00:00"
        Me.lblLoadSW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoadSW.Visible = False
        '
        'lblUpdateFound
        '
        Me.lblUpdateFound.BackColor = System.Drawing.Color.Yellow
        Me.lblUpdateFound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpdateFound.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblUpdateFound.ForeColor = System.Drawing.Color.Red
        Me.lblUpdateFound.Location = New System.Drawing.Point(700, 586)
        Me.lblUpdateFound.Name = "lblUpdateFound"
        Me.lblUpdateFound.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUpdateFound.Size = New System.Drawing.Size(126, 17)
        Me.lblUpdateFound.TabIndex = 65
        Me.lblUpdateFound.Text = "נמצא עידכון למערכת"
        Me.lblUpdateFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUpdateFound.Visible = False
        '
        'lblInvSys
        '
        Me.lblInvSys.AutoSize = True
        Me.lblInvSys.Location = New System.Drawing.Point(206, 547)
        Me.lblInvSys.Name = "lblInvSys"
        Me.lblInvSys.Size = New System.Drawing.Size(25, 13)
        Me.lblInvSys.TabIndex = 66
        Me.lblInvSys.Text = "INV"
        '
        'TimerEMV_Zikuy
        '
        Me.TimerEMV_Zikuy.Interval = 1000
        '
        'lblWsURL
        '
        Me.lblWsURL.AutoSize = True
        Me.lblWsURL.Location = New System.Drawing.Point(13, 558)
        Me.lblWsURL.Name = "lblWsURL"
        Me.lblWsURL.Size = New System.Drawing.Size(45, 13)
        Me.lblWsURL.TabIndex = 67
        Me.lblWsURL.Text = "ws.URL"
        Me.lblWsURL.Visible = False
        '
        'lblDemoWarning
        '
        Me.lblDemoWarning.BackColor = System.Drawing.Color.Yellow
        Me.lblDemoWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDemoWarning.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDemoWarning.ForeColor = System.Drawing.Color.Red
        Me.lblDemoWarning.Location = New System.Drawing.Point(16, 39)
        Me.lblDemoWarning.Name = "lblDemoWarning"
        Me.lblDemoWarning.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDemoWarning.Size = New System.Drawing.Size(81, 26)
        Me.lblDemoWarning.TabIndex = 68
        Me.lblDemoWarning.Text = "הדגמה"
        Me.lblDemoWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDemoWarning.Visible = False
        '
        'lblDebuggerMode
        '
        Me.lblDebuggerMode.BackColor = System.Drawing.Color.Red
        Me.lblDebuggerMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebuggerMode.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDebuggerMode.ForeColor = System.Drawing.Color.Yellow
        Me.lblDebuggerMode.Location = New System.Drawing.Point(104, 39)
        Me.lblDebuggerMode.Name = "lblDebuggerMode"
        Me.lblDebuggerMode.Size = New System.Drawing.Size(166, 26)
        Me.lblDebuggerMode.TabIndex = 69
        Me.lblDebuggerMode.Text = "DebuggerMode"
        Me.lblDebuggerMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBigDemoWarning
        '
        Me.lblBigDemoWarning.BackColor = System.Drawing.Color.Yellow
        Me.lblBigDemoWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBigDemoWarning.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBigDemoWarning.ForeColor = System.Drawing.Color.Red
        Me.lblBigDemoWarning.Location = New System.Drawing.Point(12, 574)
        Me.lblBigDemoWarning.Name = "lblBigDemoWarning"
        Me.lblBigDemoWarning.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBigDemoWarning.Size = New System.Drawing.Size(816, 54)
        Me.lblBigDemoWarning.TabIndex = 70
        Me.lblBigDemoWarning.Text = "מערכת להדגמה בלבד - אין לבצע עסקאות אמת"
        Me.lblBigDemoWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTerminalsNums
        '
        Me.lblTerminalsNums.AutoSize = True
        Me.lblTerminalsNums.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTerminalsNums.Location = New System.Drawing.Point(12, 5)
        Me.lblTerminalsNums.Name = "lblTerminalsNums"
        Me.lblTerminalsNums.Size = New System.Drawing.Size(31, 15)
        Me.lblTerminalsNums.TabIndex = 71
        Me.lblTerminalsNums.Text = "0 - 0"
        Me.lblTerminalsNums.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbRealTerminalNum
        '
        Me.cmbRealTerminalNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRealTerminalNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbRealTerminalNum.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmbRealTerminalNum.FormattingEnabled = True
        Me.cmbRealTerminalNum.Location = New System.Drawing.Point(218, 600)
        Me.cmbRealTerminalNum.Name = "cmbRealTerminalNum"
        Me.cmbRealTerminalNum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbRealTerminalNum.Size = New System.Drawing.Size(131, 21)
        Me.cmbRealTerminalNum.TabIndex = 72
        Me.cmbRealTerminalNum.TabStop = False
        Me.cmbRealTerminalNum.Visible = False
        '
        'lblSystemType
        '
        Me.lblSystemType.AutoSize = True
        Me.lblSystemType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSystemType.Location = New System.Drawing.Point(270, 2)
        Me.lblSystemType.Name = "lblSystemType"
        Me.lblSystemType.Size = New System.Drawing.Size(20, 19)
        Me.lblSystemType.TabIndex = 73
        Me.lblSystemType.Text = "N"
        '
        'lblPriorityJ
        '
        Me.lblPriorityJ.AutoSize = True
        Me.lblPriorityJ.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblPriorityJ.Location = New System.Drawing.Point(249, 2)
        Me.lblPriorityJ.Name = "lblPriorityJ"
        Me.lblPriorityJ.Size = New System.Drawing.Size(16, 19)
        Me.lblPriorityJ.TabIndex = 75
        Me.lblPriorityJ.Text = "?"
        Me.lblPriorityJ.Visible = False
        '
        'lblSystemMessage
        '
        Me.lblSystemMessage.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSystemMessage.Location = New System.Drawing.Point(12, 136)
        Me.lblSystemMessage.Name = "lblSystemMessage"
        Me.lblSystemMessage.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSystemMessage.Size = New System.Drawing.Size(816, 335)
        Me.lblSystemMessage.TabIndex = 1517
        Me.lblSystemMessage.Text = "SystemMessage"
        Me.lblSystemMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic_LockSys
        '
        Me.pic_LockSys.Image = CType(My.Resources.Resources._348528567, System.Drawing.Image)
        Me.pic_LockSys.Location = New System.Drawing.Point(179, -1)
        Me.pic_LockSys.Name = "pic_LockSys"
        Me.pic_LockSys.Size = New System.Drawing.Size(64, 36)
        Me.pic_LockSys.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pic_LockSys.TabIndex = 1516
        Me.pic_LockSys.TabStop = False
        Me.pic_LockSys.Visible = False
        '
        'lbl_AccountNum
        '
        Me.lbl_AccountNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_AccountNum.Location = New System.Drawing.Point(299, 25)
        Me.lbl_AccountNum.Name = "lbl_AccountNum"
        Me.lbl_AccountNum.Size = New System.Drawing.Size(100, 23)
        Me.lbl_AccountNum.TabIndex = 1518
        Me.lbl_AccountNum.Text = "1234567890"
        Me.lbl_AccountNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtEMV_ID
        '
        Me.txtEMV_ID.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_ID.BackColor = System.Drawing.Color.White
        Me.txtEMV_ID.CustomInputTypeString = Nothing
        Me.txtEMV_ID.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_ID.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_ID.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_ID.IsValidated = False
        Me.txtEMV_ID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_ID.Location = New System.Drawing.Point(49, 54)
        Me.txtEMV_ID.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_ID.MandatoryField = False
        Me.txtEMV_ID.MaxLength = 9
        Me.txtEMV_ID.Name = "txtEMV_ID"
        Me.txtEMV_ID.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_ID.RegularExpression = Nothing
        Me.txtEMV_ID.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_ID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_ID.ShowMessage = False
        Me.txtEMV_ID.Size = New System.Drawing.Size(216, 39)
        Me.txtEMV_ID.TabIndex = 1508
        Me.txtEMV_ID.Text = "123456789"
        Me.ToolTip1.SetToolTip(Me.txtEMV_ID, "ת.ז. של בעל הכרטיס")
        '
        'txtEMV_PAN
        '
        Me.txtEMV_PAN.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_PAN.BackColor = System.Drawing.Color.White
        Me.txtEMV_PAN.CustomInputTypeString = Nothing
        Me.txtEMV_PAN.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_PAN.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_PAN.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_PAN.IsValidated = False
        Me.txtEMV_PAN.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_PAN.Location = New System.Drawing.Point(285, 10)
        Me.txtEMV_PAN.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_PAN.MandatoryField = False
        Me.txtEMV_PAN.MaxLength = 100
        Me.txtEMV_PAN.Name = "txtEMV_PAN"
        Me.txtEMV_PAN.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_PAN.RegularExpression = Nothing
        Me.txtEMV_PAN.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_PAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_PAN.ShowMessage = False
        Me.txtEMV_PAN.Size = New System.Drawing.Size(313, 39)
        Me.txtEMV_PAN.TabIndex = 1506
        Me.txtEMV_PAN.Text = "5555555555555555555"
        Me.ToolTip1.SetToolTip(Me.txtEMV_PAN, "מספר כרטיס")
        '
        'txtEMV_CVV2
        '
        Me.txtEMV_CVV2.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_CVV2.BackColor = System.Drawing.Color.White
        Me.txtEMV_CVV2.CustomInputTypeString = Nothing
        Me.txtEMV_CVV2.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_CVV2.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_CVV2.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_CVV2.IsValidated = False
        Me.txtEMV_CVV2.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_CVV2.Location = New System.Drawing.Point(501, 54)
        Me.txtEMV_CVV2.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_CVV2.MandatoryField = False
        Me.txtEMV_CVV2.MaxLength = 4
        Me.txtEMV_CVV2.Name = "txtEMV_CVV2"
        Me.txtEMV_CVV2.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_CVV2.RegularExpression = Nothing
        Me.txtEMV_CVV2.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_CVV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_CVV2.ShowMessage = False
        Me.txtEMV_CVV2.Size = New System.Drawing.Size(97, 39)
        Me.txtEMV_CVV2.TabIndex = 1507
        Me.txtEMV_CVV2.Text = "1234"
        Me.ToolTip1.SetToolTip(Me.txtEMV_CVV2, "3 ספרות בגב הכרטיס")
        '
        'txt_TakzivNum
        '
        Me.txt_TakzivNum.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_TakzivNum.CustomInputTypeString = Nothing
        Me.txt_TakzivNum.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txt_TakzivNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_TakzivNum.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.txt_TakzivNum.IsValidated = False
        Me.txt_TakzivNum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_TakzivNum.Location = New System.Drawing.Point(15, 6)
        Me.txt_TakzivNum.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_TakzivNum.MandatoryField = False
        Me.txt_TakzivNum.Name = "txt_TakzivNum"
        Me.txt_TakzivNum.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_TakzivNum.RegularExpression = Nothing
        Me.txt_TakzivNum.RegularExpressionErrorMessage = Nothing
        Me.txt_TakzivNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_TakzivNum.ShowMessage = True
        Me.txt_TakzivNum.Size = New System.Drawing.Size(224, 24)
        Me.txt_TakzivNum.TabIndex = 1
        '
        'txtCashBack
        '
        Me.txtCashBack.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCashBack.BackColor = System.Drawing.Color.White
        Me.txtCashBack.CustomInputTypeString = Nothing
        Me.txtCashBack.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCashBack.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCashBack.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtCashBack.IsValidated = False
        Me.txtCashBack.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCashBack.Location = New System.Drawing.Point(124, 266)
        Me.txtCashBack.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCashBack.MandatoryField = False
        Me.txtCashBack.MaxLength = 10
        Me.txtCashBack.Name = "txtCashBack"
        Me.txtCashBack.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCashBack.RegularExpression = Nothing
        Me.txtCashBack.RegularExpressionErrorMessage = Nothing
        Me.txtCashBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCashBack.ShowMessage = False
        Me.txtCashBack.Size = New System.Drawing.Size(148, 39)
        Me.txtCashBack.TabIndex = 1520
        Me.txtCashBack.TabStop = False
        Me.txtCashBack.Text = "123450.75"
        Me.ToolTip1.SetToolTip(Me.txtCashBack, "סכום העסקה לביצוע")
        Me.txtCashBack.Visible = False
        '
        'txtEMV_PrivRef
        '
        Me.txtEMV_PrivRef.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_PrivRef.BackColor = System.Drawing.Color.White
        Me.txtEMV_PrivRef.CustomInputTypeString = Nothing
        Me.txtEMV_PrivRef.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_PrivRef.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_PrivRef.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_PrivRef.IsValidated = False
        Me.txtEMV_PrivRef.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_PrivRef.Location = New System.Drawing.Point(177, 221)
        Me.txtEMV_PrivRef.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_PrivRef.MandatoryField = False
        Me.txtEMV_PrivRef.MaxLength = 37
        Me.txtEMV_PrivRef.Name = "txtEMV_PrivRef"
        Me.txtEMV_PrivRef.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_PrivRef.RegularExpression = Nothing
        Me.txtEMV_PrivRef.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_PrivRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEMV_PrivRef.ShowMessage = False
        Me.txtEMV_PrivRef.Size = New System.Drawing.Size(435, 39)
        Me.txtEMV_PrivRef.TabIndex = 1504
        Me.ToolTip1.SetToolTip(Me.txtEMV_PrivRef, "הערה")
        '
        'txtEMV_ApprovalCode
        '
        Me.txtEMV_ApprovalCode.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_ApprovalCode.BackColor = System.Drawing.Color.White
        Me.txtEMV_ApprovalCode.CustomInputTypeString = Nothing
        Me.txtEMV_ApprovalCode.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_ApprovalCode.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_ApprovalCode.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_ApprovalCode.IsValidated = False
        Me.txtEMV_ApprovalCode.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_ApprovalCode.Location = New System.Drawing.Point(428, 265)
        Me.txtEMV_ApprovalCode.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_ApprovalCode.MandatoryField = False
        Me.txtEMV_ApprovalCode.MaxLength = 7
        Me.txtEMV_ApprovalCode.Name = "txtEMV_ApprovalCode"
        Me.txtEMV_ApprovalCode.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_ApprovalCode.RegularExpression = Nothing
        Me.txtEMV_ApprovalCode.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_ApprovalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_ApprovalCode.ShowMessage = False
        Me.txtEMV_ApprovalCode.Size = New System.Drawing.Size(184, 39)
        Me.txtEMV_ApprovalCode.TabIndex = 1505
        Me.ToolTip1.SetToolTip(Me.txtEMV_ApprovalCode, "קוד אישור כפי שנתקבל מחברת האשראי")
        '
        'txtEMV_Tashlumim
        '
        Me.txtEMV_Tashlumim.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_Tashlumim.BackColor = System.Drawing.Color.White
        Me.txtEMV_Tashlumim.CustomInputTypeString = Nothing
        Me.txtEMV_Tashlumim.Enabled = False
        Me.txtEMV_Tashlumim.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_Tashlumim.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_Tashlumim.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_Tashlumim.IsValidated = False
        Me.txtEMV_Tashlumim.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_Tashlumim.Location = New System.Drawing.Point(560, 6)
        Me.txtEMV_Tashlumim.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_Tashlumim.MandatoryField = False
        Me.txtEMV_Tashlumim.MaxLength = 10
        Me.txtEMV_Tashlumim.Name = "txtEMV_Tashlumim"
        Me.txtEMV_Tashlumim.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_Tashlumim.RegularExpression = Nothing
        Me.txtEMV_Tashlumim.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_Tashlumim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_Tashlumim.ShowMessage = False
        Me.txtEMV_Tashlumim.Size = New System.Drawing.Size(45, 39)
        Me.txtEMV_Tashlumim.TabIndex = 1501
        Me.txtEMV_Tashlumim.Text = "1"
        Me.ToolTip1.SetToolTip(Me.txtEMV_Tashlumim, "מספר התשלומים")
        '
        'txtEMV_TashlumX
        '
        Me.txtEMV_TashlumX.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_TashlumX.BackColor = System.Drawing.Color.White
        Me.txtEMV_TashlumX.CustomInputTypeString = Nothing
        Me.txtEMV_TashlumX.Enabled = False
        Me.txtEMV_TashlumX.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_TashlumX.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_TashlumX.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_TashlumX.IsValidated = False
        Me.txtEMV_TashlumX.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_TashlumX.Location = New System.Drawing.Point(7, 6)
        Me.txtEMV_TashlumX.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_TashlumX.MandatoryField = False
        Me.txtEMV_TashlumX.MaxLength = 10
        Me.txtEMV_TashlumX.Name = "txtEMV_TashlumX"
        Me.txtEMV_TashlumX.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_TashlumX.RegularExpression = Nothing
        Me.txtEMV_TashlumX.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_TashlumX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_TashlumX.ShowMessage = False
        Me.txtEMV_TashlumX.Size = New System.Drawing.Size(100, 39)
        Me.txtEMV_TashlumX.TabIndex = 1503
        Me.ToolTip1.SetToolTip(Me.txtEMV_TashlumX, "סכום כל תשלום קבוע")
        '
        'txtEMV_Tashlum1
        '
        Me.txtEMV_Tashlum1.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_Tashlum1.BackColor = System.Drawing.Color.White
        Me.txtEMV_Tashlum1.CustomInputTypeString = Nothing
        Me.txtEMV_Tashlum1.Enabled = False
        Me.txtEMV_Tashlum1.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_Tashlum1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_Tashlum1.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_Tashlum1.IsValidated = False
        Me.txtEMV_Tashlum1.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_Tashlum1.Location = New System.Drawing.Point(268, 6)
        Me.txtEMV_Tashlum1.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_Tashlum1.MandatoryField = False
        Me.txtEMV_Tashlum1.MaxLength = 10
        Me.txtEMV_Tashlum1.Name = "txtEMV_Tashlum1"
        Me.txtEMV_Tashlum1.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_Tashlum1.RegularExpression = Nothing
        Me.txtEMV_Tashlum1.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_Tashlum1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_Tashlum1.ShowMessage = False
        Me.txtEMV_Tashlum1.Size = New System.Drawing.Size(100, 39)
        Me.txtEMV_Tashlum1.TabIndex = 1502
        Me.ToolTip1.SetToolTip(Me.txtEMV_Tashlum1, "סכום התשלום הראשון")
        '
        'txtEMV_TransSum
        '
        Me.txtEMV_TransSum.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtEMV_TransSum.BackColor = System.Drawing.Color.Yellow
        Me.txtEMV_TransSum.CustomInputTypeString = Nothing
        Me.txtEMV_TransSum.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtEMV_TransSum.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEMV_TransSum.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtEMV_TransSum.IsValidated = True
        Me.txtEMV_TransSum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtEMV_TransSum.Location = New System.Drawing.Point(554, 80)
        Me.txtEMV_TransSum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtEMV_TransSum.MandatoryField = False
        Me.txtEMV_TransSum.MaxLength = 10
        Me.txtEMV_TransSum.Name = "txtEMV_TransSum"
        Me.txtEMV_TransSum.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtEMV_TransSum.RegularExpression = Nothing
        Me.txtEMV_TransSum.RegularExpressionErrorMessage = Nothing
        Me.txtEMV_TransSum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEMV_TransSum.ShowMessage = False
        Me.txtEMV_TransSum.Size = New System.Drawing.Size(157, 39)
        Me.txtEMV_TransSum.TabIndex = 1500
        Me.txtEMV_TransSum.Text = "123450.75"
        Me.ToolTip1.SetToolTip(Me.txtEMV_TransSum, "סכום העסקה לביצוע")
        '
        'txtAsmachta2Query
        '
        Me.txtAsmachta2Query.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtAsmachta2Query.CustomInputTypeString = Nothing
        Me.txtAsmachta2Query.EnterFocusColor = System.Drawing.Color.White
        Me.txtAsmachta2Query.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtAsmachta2Query.IsValidated = False
        Me.txtAsmachta2Query.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtAsmachta2Query.Location = New System.Drawing.Point(98, 437)
        Me.txtAsmachta2Query.MandatoryColor = System.Drawing.Color.Empty
        Me.txtAsmachta2Query.MandatoryField = False
        Me.txtAsmachta2Query.MaxLength = 8
        Me.txtAsmachta2Query.Name = "txtAsmachta2Query"
        Me.txtAsmachta2Query.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtAsmachta2Query.RegularExpression = Nothing
        Me.txtAsmachta2Query.RegularExpressionErrorMessage = Nothing
        Me.txtAsmachta2Query.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAsmachta2Query.ShowMessage = True
        Me.txtAsmachta2Query.Size = New System.Drawing.Size(61, 20)
        Me.txtAsmachta2Query.TabIndex = 120
        '
        'txtPrivRefJ5
        '
        Me.txtPrivRefJ5.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtPrivRefJ5.BackColor = System.Drawing.Color.White
        Me.txtPrivRefJ5.CustomInputTypeString = Nothing
        Me.txtPrivRefJ5.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtPrivRefJ5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtPrivRefJ5.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtPrivRefJ5.IsValidated = False
        Me.txtPrivRefJ5.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPrivRefJ5.Location = New System.Drawing.Point(32, 165)
        Me.txtPrivRefJ5.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPrivRefJ5.MandatoryField = False
        Me.txtPrivRefJ5.MaxLength = 40
        Me.txtPrivRefJ5.Name = "txtPrivRefJ5"
        Me.txtPrivRefJ5.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtPrivRefJ5.RegularExpression = Nothing
        Me.txtPrivRefJ5.RegularExpressionErrorMessage = Nothing
        Me.txtPrivRefJ5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrivRefJ5.ShowMessage = False
        Me.txtPrivRefJ5.Size = New System.Drawing.Size(434, 32)
        Me.txtPrivRefJ5.TabIndex = 1521
        Me.ToolTip1.SetToolTip(Me.txtPrivRefJ5, "אסמכתא פרטית")
        '
        'txtIDj5
        '
        Me.txtIDj5.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtIDj5.BackColor = System.Drawing.Color.White
        Me.txtIDj5.CustomInputTypeString = Nothing
        Me.txtIDj5.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtIDj5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtIDj5.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtIDj5.IsValidated = False
        Me.txtIDj5.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtIDj5.Location = New System.Drawing.Point(32, 89)
        Me.txtIDj5.MandatoryColor = System.Drawing.Color.Empty
        Me.txtIDj5.MandatoryField = False
        Me.txtIDj5.MaxLength = 9
        Me.txtIDj5.Name = "txtIDj5"
        Me.txtIDj5.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtIDj5.RegularExpression = Nothing
        Me.txtIDj5.RegularExpressionErrorMessage = Nothing
        Me.txtIDj5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIDj5.ShowMessage = False
        Me.txtIDj5.Size = New System.Drawing.Size(168, 32)
        Me.txtIDj5.TabIndex = 1519
        Me.ToolTip1.SetToolTip(Me.txtIDj5, "3 ספרות בגב הכרטיס")
        '
        'txtTransSumJ5
        '
        Me.txtTransSumJ5.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtTransSumJ5.BackColor = System.Drawing.Color.White
        Me.txtTransSumJ5.CustomInputTypeString = Nothing
        Me.txtTransSumJ5.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtTransSumJ5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTransSumJ5.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtTransSumJ5.IsValidated = False
        Me.txtTransSumJ5.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtTransSumJ5.Location = New System.Drawing.Point(263, 127)
        Me.txtTransSumJ5.MandatoryColor = System.Drawing.Color.Empty
        Me.txtTransSumJ5.MandatoryField = False
        Me.txtTransSumJ5.MaxLength = 9
        Me.txtTransSumJ5.Name = "txtTransSumJ5"
        Me.txtTransSumJ5.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtTransSumJ5.RegularExpression = Nothing
        Me.txtTransSumJ5.RegularExpressionErrorMessage = Nothing
        Me.txtTransSumJ5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTransSumJ5.ShowMessage = False
        Me.txtTransSumJ5.Size = New System.Drawing.Size(203, 32)
        Me.txtTransSumJ5.TabIndex = 1520
        Me.ToolTip1.SetToolTip(Me.txtTransSumJ5, "3 ספרות בגב הכרטיס")
        '
        'txtExpiryJ5
        '
        Me.txtExpiryJ5.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtExpiryJ5.BackColor = System.Drawing.Color.White
        Me.txtExpiryJ5.CustomInputTypeString = Nothing
        Me.txtExpiryJ5.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtExpiryJ5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtExpiryJ5.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtExpiryJ5.IsValidated = False
        Me.txtExpiryJ5.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtExpiryJ5.Location = New System.Drawing.Point(369, 51)
        Me.txtExpiryJ5.MandatoryColor = System.Drawing.Color.Empty
        Me.txtExpiryJ5.MandatoryField = False
        Me.txtExpiryJ5.MaxLength = 4
        Me.txtExpiryJ5.Name = "txtExpiryJ5"
    End Sub

End Class
