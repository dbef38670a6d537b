<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerCard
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblToolTip = New System.Windows.Forms.Label()
        Me.pnlCC = New System.Windows.Forms.Panel()
        Me.KtxtCardHolderID = New GarbeRio.KTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.KtxtCardHolderName = New GarbeRio.KTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.KtxtLastExecMonth = New GarbeRio.KTextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.KtxtLastProcessingDate = New GarbeRio.KTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnJ5 = New System.Windows.Forms.Button()
        Me.btnPAN = New System.Windows.Forms.Button()
        Me.btnToken = New System.Windows.Forms.Button()
        Me.chkToken = New System.Windows.Forms.CheckBox()
        Me.KtxtApprovalCode = New GarbeRio.KTextBox()
        Me.KtxtExpiry = New GarbeRio.KTextBox()
        Me.KtxtPAN = New GarbeRio.KTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlCustomerInfo = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbTerminalNum = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.KtxtDEC = New GarbeRio.KTextBox()
        Me.KtxtNOV = New GarbeRio.KTextBox()
        Me.KtxtOCT = New GarbeRio.KTextBox()
        Me.KtxtSEP = New GarbeRio.KTextBox()
        Me.KtxtAUG = New GarbeRio.KTextBox()
        Me.KtxtJUL = New GarbeRio.KTextBox()
        Me.KtxtJUN = New GarbeRio.KTextBox()
        Me.KtxtMAY = New GarbeRio.KTextBox()
        Me.KtxtAPR = New GarbeRio.KTextBox()
        Me.KtxtMAR = New GarbeRio.KTextBox()
        Me.KtxtFEB = New GarbeRio.KTextBox()
        Me.KtxtJAN = New GarbeRio.KTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.KtxtFreeText = New GarbeRio.KTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.KtxtAddress = New GarbeRio.KTextBox()
        Me.KtxtMobile = New GarbeRio.KTextBox()
        Me.KtxtLandLine = New GarbeRio.KTextBox()
        Me.KtxtEmail = New GarbeRio.KTextBox()
        Me.KtxtID = New GarbeRio.KTextBox()
        Me.KtxtCustomerID = New GarbeRio.KTextBox()
        Me.KtxtCustomerName = New GarbeRio.KTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.cmbPaymentMethod = New System.Windows.Forms.ComboBox()
        Me.lblOpDesc = New System.Windows.Forms.Label()
        Me.lblActiveWarning = New System.Windows.Forms.Label()
        Me.chkDeleteCustomer = New System.Windows.Forms.CheckBox()
        Me.btnDeleteCustomer = New System.Windows.Forms.Button()
        Me.timerDeleteCustomer = New System.Windows.Forms.Timer(Me.components)
        Me.btnBridanexFillCard = New System.Windows.Forms.Button()
        Me.KtxtTelneraCustomerID = New GarbeRio.KTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.pnlCC.SuspendLayout()
        Me.pnlCustomerInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.CausesValidation = False
        Me.btnOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(193, 606)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(104, 47)
        Me.btnOK.TabIndex = 0
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "אשר"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(318, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(207, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "כרטיס נתוני לקוח"
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(689, 606)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCancel.Size = New System.Drawing.Size(104, 47)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "בטל"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblToolTip
        '
        Me.lblToolTip.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblToolTip.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblToolTip.Location = New System.Drawing.Point(187, 580)
        Me.lblToolTip.Name = "lblToolTip"
        Me.lblToolTip.Size = New System.Drawing.Size(617, 23)
        Me.lblToolTip.TabIndex = 34
        Me.lblToolTip.Text = "lblToolTip"
        Me.lblToolTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCC
        '
        Me.pnlCC.Controls.Add(Me.KtxtCardHolderID)
        Me.pnlCC.Controls.Add(Me.Label30)
        Me.pnlCC.Controls.Add(Me.KtxtCardHolderName)
        Me.pnlCC.Controls.Add(Me.Label2)
        Me.pnlCC.Controls.Add(Me.KtxtLastExecMonth)
        Me.pnlCC.Controls.Add(Me.btnDelete)
        Me.pnlCC.Controls.Add(Me.KtxtLastProcessingDate)
        Me.pnlCC.Controls.Add(Me.Label13)
        Me.pnlCC.Controls.Add(Me.btnJ5)
        Me.pnlCC.Controls.Add(Me.btnPAN)
        Me.pnlCC.Controls.Add(Me.btnToken)
        Me.pnlCC.Controls.Add(Me.chkToken)
        Me.pnlCC.Controls.Add(Me.KtxtApprovalCode)
        Me.pnlCC.Controls.Add(Me.KtxtExpiry)
        Me.pnlCC.Controls.Add(Me.KtxtPAN)
        Me.pnlCC.Controls.Add(Me.Label14)
        Me.pnlCC.Controls.Add(Me.Label12)
        Me.pnlCC.Location = New System.Drawing.Point(187, 438)
        Me.pnlCC.Name = "pnlCC"
        Me.pnlCC.Size = New System.Drawing.Size(617, 139)
        Me.pnlCC.TabIndex = 36
        '
        'KtxtCardHolderID
        '
        Me.KtxtCardHolderID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtCardHolderID.CustomInputTypeString = Nothing
        Me.KtxtCardHolderID.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtCardHolderID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.KtxtCardHolderID.IsValidated = False
        Me.KtxtCardHolderID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtCardHolderID.Location = New System.Drawing.Point(321, 36)
        Me.KtxtCardHolderID.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtCardHolderID.MandatoryField = False
        Me.KtxtCardHolderID.MaxLength = 9
        Me.KtxtCardHolderID.Name = "KtxtCardHolderID"
        Me.KtxtCardHolderID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtCardHolderID.RegularExpression = Nothing
        Me.KtxtCardHolderID.RegularExpressionErrorMessage = Nothing
        Me.KtxtCardHolderID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtCardHolderID.ShowMessage = True
        Me.KtxtCardHolderID.Size = New System.Drawing.Size(144, 20)
        Me.KtxtCardHolderID.TabIndex = 53
        Me.KtxtCardHolderID.Text = "123456782"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(581, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(25, 13)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "ת.ז."
        '
        'KtxtCardHolderName
        '
        Me.KtxtCardHolderName.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtCardHolderName.CustomInputTypeString = Nothing
        Me.KtxtCardHolderName.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtCardHolderName.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtCardHolderName.IsValidated = False
        Me.KtxtCardHolderName.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtCardHolderName.Location = New System.Drawing.Point(69, 12)
        Me.KtxtCardHolderName.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtCardHolderName.MandatoryField = False
        Me.KtxtCardHolderName.MaxLength = 25
        Me.KtxtCardHolderName.Name = "KtxtCardHolderName"
        Me.KtxtCardHolderName.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtCardHolderName.RegularExpression = Nothing
        Me.KtxtCardHolderName.RegularExpressionErrorMessage = Nothing
        Me.KtxtCardHolderName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.KtxtCardHolderName.ShowMessage = True
        Me.KtxtCardHolderName.Size = New System.Drawing.Size(396, 20)
        Me.KtxtCardHolderName.TabIndex = 52
        Me.KtxtCardHolderName.Text = "ישראל ישראלי"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(517, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "שם בעל הכרטיס"
        '
        'KtxtLastExecMonth
        '
        Me.KtxtLastExecMonth.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtLastExecMonth.CustomInputTypeString = Nothing
        Me.KtxtLastExecMonth.Enabled = False
        Me.KtxtLastExecMonth.EnterFocusColor = System.Drawing.Color.Empty
        Me.KtxtLastExecMonth.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtLastExecMonth.IsValidated = False
        Me.KtxtLastExecMonth.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtLastExecMonth.Location = New System.Drawing.Point(140, 114)
        Me.KtxtLastExecMonth.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtLastExecMonth.MandatoryField = False
        Me.KtxtLastExecMonth.Name = "KtxtLastExecMonth"
        Me.KtxtLastExecMonth.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtLastExecMonth.RegularExpression = Nothing
        Me.KtxtLastExecMonth.RegularExpressionErrorMessage = Nothing
        Me.KtxtLastExecMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtLastExecMonth.ShowMessage = True
        Me.KtxtLastExecMonth.Size = New System.Drawing.Size(32, 20)
        Me.KtxtLastExecMonth.TabIndex = 48
        Me.KtxtLastExecMonth.TabStop = False
        Me.KtxtLastExecMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(6, 87)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(166, 21)
        Me.btnDelete.TabIndex = 47
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "מחק אסימון"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'KtxtLastProcessingDate
        '
        Me.KtxtLastProcessingDate.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtLastProcessingDate.CustomInputTypeString = Nothing
        Me.KtxtLastProcessingDate.Enabled = False
        Me.KtxtLastProcessingDate.EnterFocusColor = System.Drawing.Color.Empty
        Me.KtxtLastProcessingDate.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtLastProcessingDate.IsValidated = False
        Me.KtxtLastProcessingDate.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtLastProcessingDate.Location = New System.Drawing.Point(6, 114)
        Me.KtxtLastProcessingDate.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtLastProcessingDate.MandatoryField = False
        Me.KtxtLastProcessingDate.Name = "KtxtLastProcessingDate"
        Me.KtxtLastProcessingDate.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtLastProcessingDate.RegularExpression = Nothing
        Me.KtxtLastProcessingDate.RegularExpressionErrorMessage = Nothing
        Me.KtxtLastProcessingDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtLastProcessingDate.ShowMessage = True
        Me.KtxtLastProcessingDate.Size = New System.Drawing.Size(128, 20)
        Me.KtxtLastProcessingDate.TabIndex = 46
        Me.KtxtLastProcessingDate.TabStop = False
        Me.KtxtLastProcessingDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(490, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 13)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "תוקף הכרטיס (MMYY)"
        '
        'btnJ5
        '
        Me.btnJ5.Location = New System.Drawing.Point(240, 113)
        Me.btnJ5.Name = "btnJ5"
        Me.btnJ5.Size = New System.Drawing.Size(75, 21)
        Me.btnJ5.TabIndex = 44
        Me.btnJ5.TabStop = False
        Me.btnJ5.Text = "אישור J5"
        Me.btnJ5.UseVisualStyleBackColor = True
        '
        'btnPAN
        '
        Me.btnPAN.Location = New System.Drawing.Point(92, 60)
        Me.btnPAN.Name = "btnPAN"
        Me.btnPAN.Size = New System.Drawing.Size(80, 21)
        Me.btnPAN.TabIndex = 43
        Me.btnPAN.TabStop = False
        Me.btnPAN.Text = "מספר כרטיס"
        Me.btnPAN.UseVisualStyleBackColor = True
        '
        'btnToken
        '
        Me.btnToken.Location = New System.Drawing.Point(6, 60)
        Me.btnToken.Name = "btnToken"
        Me.btnToken.Size = New System.Drawing.Size(80, 21)
        Me.btnToken.TabIndex = 42
        Me.btnToken.TabStop = False
        Me.btnToken.Text = "אסימון"
        Me.btnToken.UseVisualStyleBackColor = True
        '
        'chkToken
        '
        Me.chkToken.AutoSize = True
        Me.chkToken.Enabled = False
        Me.chkToken.Location = New System.Drawing.Point(173, 64)
        Me.chkToken.Name = "chkToken"
        Me.chkToken.Size = New System.Drawing.Size(63, 17)
        Me.chkToken.TabIndex = 41
        Me.chkToken.Text = "אסימון"
        Me.chkToken.UseVisualStyleBackColor = True
        '
        'KtxtApprovalCode
        '
        Me.KtxtApprovalCode.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtApprovalCode.CustomInputTypeString = Nothing
        Me.KtxtApprovalCode.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtApprovalCode.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtApprovalCode.IsValidated = False
        Me.KtxtApprovalCode.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtApprovalCode.Location = New System.Drawing.Point(321, 114)
        Me.KtxtApprovalCode.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtApprovalCode.MandatoryField = False
        Me.KtxtApprovalCode.MaxLength = 8
        Me.KtxtApprovalCode.Name = "KtxtApprovalCode"
        Me.KtxtApprovalCode.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtApprovalCode.RegularExpression = Nothing
        Me.KtxtApprovalCode.RegularExpressionErrorMessage = Nothing
        Me.KtxtApprovalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtApprovalCode.ShowMessage = True
        Me.KtxtApprovalCode.Size = New System.Drawing.Size(144, 20)
        Me.KtxtApprovalCode.TabIndex = 56
        Me.KtxtApprovalCode.Text = "12345678"
        '
        'KtxtExpiry
        '
        Me.KtxtExpiry.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtExpiry.CustomInputTypeString = Nothing
        Me.KtxtExpiry.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtExpiry.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.KtxtExpiry.IsValidated = False
        Me.KtxtExpiry.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtExpiry.Location = New System.Drawing.Point(321, 88)
        Me.KtxtExpiry.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtExpiry.MandatoryField = False
        Me.KtxtExpiry.MaxLength = 4
        Me.KtxtExpiry.Name = "KtxtExpiry"
        Me.KtxtExpiry.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtExpiry.RegularExpression = Nothing
        Me.KtxtExpiry.RegularExpressionErrorMessage = Nothing
        Me.KtxtExpiry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtExpiry.ShowMessage = True
        Me.KtxtExpiry.Size = New System.Drawing.Size(144, 20)
        Me.KtxtExpiry.TabIndex = 55
        Me.KtxtExpiry.Text = "1215"
        '
        'KtxtPAN
        '
        Me.KtxtPAN.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtPAN.CustomInputTypeString = Nothing
        Me.KtxtPAN.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtPAN.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.KtxtPAN.IsValidated = False
        Me.KtxtPAN.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtPAN.Location = New System.Drawing.Point(242, 62)
        Me.KtxtPAN.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtPAN.MandatoryField = False
        Me.KtxtPAN.MaxLength = 33
        Me.KtxtPAN.Name = "KtxtPAN"
        Me.KtxtPAN.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtPAN.RegularExpression = Nothing
        Me.KtxtPAN.RegularExpressionErrorMessage = Nothing
        Me.KtxtPAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtPAN.ShowMessage = False
        Me.KtxtPAN.Size = New System.Drawing.Size(223, 20)
        Me.KtxtPAN.TabIndex = 54
        Me.KtxtPAN.Text = "24927627"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(524, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "קוד אישור (J5)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(489, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "מספר כרטיס / אסימון"
        '
        'pnlCustomerInfo
        '
        Me.pnlCustomerInfo.Controls.Add(Me.Label31)
        Me.pnlCustomerInfo.Controls.Add(Me.cmbTerminalNum)
        Me.pnlCustomerInfo.Controls.Add(Me.Label29)
        Me.pnlCustomerInfo.Controls.Add(Me.Label28)
        Me.pnlCustomerInfo.Controls.Add(Me.Label27)
        Me.pnlCustomerInfo.Controls.Add(Me.Label21)
        Me.pnlCustomerInfo.Controls.Add(Me.Label22)
        Me.pnlCustomerInfo.Controls.Add(Me.Label23)
        Me.pnlCustomerInfo.Controls.Add(Me.Label24)
        Me.pnlCustomerInfo.Controls.Add(Me.Label25)
        Me.pnlCustomerInfo.Controls.Add(Me.Label26)
        Me.pnlCustomerInfo.Controls.Add(Me.Label20)
        Me.pnlCustomerInfo.Controls.Add(Me.Label19)
        Me.pnlCustomerInfo.Controls.Add(Me.Label18)
        Me.pnlCustomerInfo.Controls.Add(Me.Label17)
        Me.pnlCustomerInfo.Controls.Add(Me.Label16)
        Me.pnlCustomerInfo.Controls.Add(Me.Label10)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtDEC)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtNOV)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtOCT)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtSEP)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtAUG)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtJUL)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtJUN)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtMAY)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtAPR)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtMAR)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtFEB)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtJAN)
        Me.pnlCustomerInfo.Controls.Add(Me.Label11)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtFreeText)
        Me.pnlCustomerInfo.Controls.Add(Me.Label15)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtAddress)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtMobile)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtLandLine)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtEmail)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtID)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtCustomerID)
        Me.pnlCustomerInfo.Controls.Add(Me.KtxtCustomerName)
        Me.pnlCustomerInfo.Controls.Add(Me.Label9)
        Me.pnlCustomerInfo.Controls.Add(Me.Label8)
        Me.pnlCustomerInfo.Controls.Add(Me.Label7)
        Me.pnlCustomerInfo.Controls.Add(Me.Label6)
        Me.pnlCustomerInfo.Controls.Add(Me.Label5)
        Me.pnlCustomerInfo.Controls.Add(Me.Label4)
        Me.pnlCustomerInfo.Controls.Add(Me.Label3)
        Me.pnlCustomerInfo.Location = New System.Drawing.Point(187, 35)
        Me.pnlCustomerInfo.Name = "pnlCustomerInfo"
        Me.pnlCustomerInfo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlCustomerInfo.Size = New System.Drawing.Size(617, 398)
        Me.pnlCustomerInfo.TabIndex = 37
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(511, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label31.Size = New System.Drawing.Size(95, 13)
        Me.Label31.TabIndex = 71
        Me.Label31.Text = "פרטי מסוף מחייב"
        '
        'cmbTerminalNum
        '
        Me.cmbTerminalNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminalNum.ForeColor = System.Drawing.Color.Black
        Me.cmbTerminalNum.FormattingEnabled = True
        Me.cmbTerminalNum.Items.AddRange(New Object() {"כרטיס אשראי", "אחר"})
        Me.cmbTerminalNum.Location = New System.Drawing.Point(69, 11)
        Me.cmbTerminalNum.Name = "cmbTerminalNum"
        Me.cmbTerminalNum.Size = New System.Drawing.Size(396, 21)
        Me.cmbTerminalNum.TabIndex = 69
        Me.cmbTerminalNum.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(496, 378)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 13)
        Me.Label29.TabIndex = 68
        Me.Label29.Text = "לפי האמור בהגדרות"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(476, 365)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(130, 13)
        Me.Label28.TabIndex = 67
        Me.Label28.Text = "חישוב סכום סופי לחיוב"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(508, 352)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98, 13)
        Me.Label27.TabIndex = 66
        Me.Label27.Text = "כל החיובים בש""ח"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(92, 349)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 65
        Me.Label21.Text = "דצמבר"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(156, 349)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "נובמבר"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(215, 349)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 63
        Me.Label23.Text = "אוקטובר"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(286, 349)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "ספטמבר"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(356, 349)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 13)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "אוגוסט"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(439, 349)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 13)
        Me.Label26.TabIndex = 60
        Me.Label26.Text = "יולי"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(106, 309)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 59
        Me.Label20.Text = "יוני"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(173, 309)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 58
        Me.Label19.Text = "מאי"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(227, 309)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "אפריל"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(306, 309)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "מרץ"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(355, 309)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "פברואר"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(432, 309)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "ינואר"
        '
        'KtxtDEC
        '
        Me.KtxtDEC.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtDEC.CustomInputTypeString = Nothing
        Me.KtxtDEC.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtDEC.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtDEC.IsValidated = False
        Me.KtxtDEC.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtDEC.Location = New System.Drawing.Point(69, 365)
        Me.KtxtDEC.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtDEC.MandatoryField = False
        Me.KtxtDEC.MaxLength = 10
        Me.KtxtDEC.Name = "KtxtDEC"
        Me.KtxtDEC.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtDEC.RegularExpression = Nothing
        Me.KtxtDEC.RegularExpressionErrorMessage = Nothing
        Me.KtxtDEC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtDEC.ShowMessage = True
        Me.KtxtDEC.Size = New System.Drawing.Size(61, 20)
        Me.KtxtDEC.TabIndex = 51
        Me.KtxtDEC.Text = "10"
        '
        'KtxtNOV
        '
        Me.KtxtNOV.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtNOV.CustomInputTypeString = Nothing
        Me.KtxtNOV.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtNOV.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtNOV.IsValidated = False
        Me.KtxtNOV.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtNOV.Location = New System.Drawing.Point(136, 365)
        Me.KtxtNOV.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtNOV.MandatoryField = False
        Me.KtxtNOV.MaxLength = 10
        Me.KtxtNOV.Name = "KtxtNOV"
        Me.KtxtNOV.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtNOV.RegularExpression = Nothing
        Me.KtxtNOV.RegularExpressionErrorMessage = Nothing
        Me.KtxtNOV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtNOV.ShowMessage = True
        Me.KtxtNOV.Size = New System.Drawing.Size(61, 20)
        Me.KtxtNOV.TabIndex = 50
        Me.KtxtNOV.Text = "10"
        '
        'KtxtOCT
        '
        Me.KtxtOCT.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtOCT.CustomInputTypeString = Nothing
        Me.KtxtOCT.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtOCT.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtOCT.IsValidated = False
        Me.KtxtOCT.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtOCT.Location = New System.Drawing.Point(203, 365)
        Me.KtxtOCT.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtOCT.MandatoryField = False
        Me.KtxtOCT.MaxLength = 10
        Me.KtxtOCT.Name = "KtxtOCT"
        Me.KtxtOCT.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtOCT.RegularExpression = Nothing
        Me.KtxtOCT.RegularExpressionErrorMessage = Nothing
        Me.KtxtOCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtOCT.ShowMessage = True
        Me.KtxtOCT.Size = New System.Drawing.Size(61, 20)
        Me.KtxtOCT.TabIndex = 49
        Me.KtxtOCT.Text = "10"
        '
        'KtxtSEP
        '
        Me.KtxtSEP.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtSEP.CustomInputTypeString = Nothing
        Me.KtxtSEP.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtSEP.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtSEP.IsValidated = False
        Me.KtxtSEP.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtSEP.Location = New System.Drawing.Point(270, 365)
        Me.KtxtSEP.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtSEP.MandatoryField = False
        Me.KtxtSEP.MaxLength = 10
        Me.KtxtSEP.Name = "KtxtSEP"
        Me.KtxtSEP.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtSEP.RegularExpression = Nothing
        Me.KtxtSEP.RegularExpressionErrorMessage = Nothing
        Me.KtxtSEP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtSEP.ShowMessage = True
        Me.KtxtSEP.Size = New System.Drawing.Size(61, 20)
        Me.KtxtSEP.TabIndex = 48
        Me.KtxtSEP.Text = "10"
        '
        'KtxtAUG
        '
        Me.KtxtAUG.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtAUG.CustomInputTypeString = Nothing
        Me.KtxtAUG.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtAUG.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtAUG.IsValidated = False
        Me.KtxtAUG.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtAUG.Location = New System.Drawing.Point(337, 365)
        Me.KtxtAUG.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtAUG.MandatoryField = False
        Me.KtxtAUG.MaxLength = 10
        Me.KtxtAUG.Name = "KtxtAUG"
        Me.KtxtAUG.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtAUG.RegularExpression = Nothing
        Me.KtxtAUG.RegularExpressionErrorMessage = Nothing
        Me.KtxtAUG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtAUG.ShowMessage = True
        Me.KtxtAUG.Size = New System.Drawing.Size(61, 20)
        Me.KtxtAUG.TabIndex = 47
        Me.KtxtAUG.Text = "10"
        '
        'KtxtJUL
        '
        Me.KtxtJUL.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtJUL.CustomInputTypeString = Nothing
        Me.KtxtJUL.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtJUL.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtJUL.IsValidated = False
        Me.KtxtJUL.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtJUL.Location = New System.Drawing.Point(404, 365)
        Me.KtxtJUL.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtJUL.MandatoryField = False
        Me.KtxtJUL.MaxLength = 10
        Me.KtxtJUL.Name = "KtxtJUL"
        Me.KtxtJUL.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtJUL.RegularExpression = Nothing
        Me.KtxtJUL.RegularExpressionErrorMessage = Nothing
        Me.KtxtJUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtJUL.ShowMessage = True
        Me.KtxtJUL.Size = New System.Drawing.Size(61, 20)
        Me.KtxtJUL.TabIndex = 46
        Me.KtxtJUL.Text = "10"
        '
        'KtxtJUN
        '
        Me.KtxtJUN.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtJUN.CustomInputTypeString = Nothing
        Me.KtxtJUN.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtJUN.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtJUN.IsValidated = False
        Me.KtxtJUN.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtJUN.Location = New System.Drawing.Point(69, 325)
        Me.KtxtJUN.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtJUN.MandatoryField = False
        Me.KtxtJUN.MaxLength = 10
        Me.KtxtJUN.Name = "KtxtJUN"
        Me.KtxtJUN.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtJUN.RegularExpression = Nothing
        Me.KtxtJUN.RegularExpressionErrorMessage = Nothing
        Me.KtxtJUN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtJUN.ShowMessage = True
        Me.KtxtJUN.Size = New System.Drawing.Size(61, 20)
        Me.KtxtJUN.TabIndex = 45
        Me.KtxtJUN.Text = "10"
        '
        'KtxtMAY
        '
        Me.KtxtMAY.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtMAY.CustomInputTypeString = Nothing
        Me.KtxtMAY.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtMAY.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtMAY.IsValidated = False
        Me.KtxtMAY.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtMAY.Location = New System.Drawing.Point(136, 325)
        Me.KtxtMAY.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtMAY.MandatoryField = False
        Me.KtxtMAY.MaxLength = 10
        Me.KtxtMAY.Name = "KtxtMAY"
        Me.KtxtMAY.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtMAY.RegularExpression = Nothing
        Me.KtxtMAY.RegularExpressionErrorMessage = Nothing
        Me.KtxtMAY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtMAY.ShowMessage = True
        Me.KtxtMAY.Size = New System.Drawing.Size(61, 20)
        Me.KtxtMAY.TabIndex = 44
        Me.KtxtMAY.Text = "10"
        '
        'KtxtAPR
        '
        Me.KtxtAPR.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtAPR.CustomInputTypeString = Nothing
        Me.KtxtAPR.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtAPR.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtAPR.IsValidated = False
        Me.KtxtAPR.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtAPR.Location = New System.Drawing.Point(203, 325)
        Me.KtxtAPR.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtAPR.MandatoryField = False
        Me.KtxtAPR.MaxLength = 10
        Me.KtxtAPR.Name = "KtxtAPR"
        Me.KtxtAPR.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtAPR.RegularExpression = Nothing
        Me.KtxtAPR.RegularExpressionErrorMessage = Nothing
        Me.KtxtAPR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtAPR.ShowMessage = True
        Me.KtxtAPR.Size = New System.Drawing.Size(61, 20)
        Me.KtxtAPR.TabIndex = 43
        Me.KtxtAPR.Text = "10"
        '
        'KtxtMAR
        '
        Me.KtxtMAR.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtMAR.CustomInputTypeString = Nothing
        Me.KtxtMAR.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtMAR.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtMAR.IsValidated = False
        Me.KtxtMAR.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtMAR.Location = New System.Drawing.Point(270, 325)
        Me.KtxtMAR.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtMAR.MandatoryField = False
        Me.KtxtMAR.MaxLength = 10
        Me.KtxtMAR.Name = "KtxtMAR"
        Me.KtxtMAR.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtMAR.RegularExpression = Nothing
        Me.KtxtMAR.RegularExpressionErrorMessage = Nothing
        Me.KtxtMAR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtMAR.ShowMessage = True
        Me.KtxtMAR.Size = New System.Drawing.Size(61, 20)
        Me.KtxtMAR.TabIndex = 42
        Me.KtxtMAR.Text = "10"
        '
        'KtxtFEB
        '
        Me.KtxtFEB.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtFEB.CustomInputTypeString = Nothing
        Me.KtxtFEB.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtFEB.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtFEB.IsValidated = False
        Me.KtxtFEB.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtFEB.Location = New System.Drawing.Point(337, 325)
        Me.KtxtFEB.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtFEB.MandatoryField = False
        Me.KtxtFEB.MaxLength = 10
        Me.KtxtFEB.Name = "KtxtFEB"
        Me.KtxtFEB.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtFEB.RegularExpression = Nothing
        Me.KtxtFEB.RegularExpressionErrorMessage = Nothing
        Me.KtxtFEB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtFEB.ShowMessage = True
        Me.KtxtFEB.Size = New System.Drawing.Size(61, 20)
        Me.KtxtFEB.TabIndex = 41
        Me.KtxtFEB.Text = "10"
        '
        'KtxtJAN
        '
        Me.KtxtJAN.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtJAN.CustomInputTypeString = Nothing
        Me.KtxtJAN.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtJAN.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.DecimalNumeric
        Me.KtxtJAN.IsValidated = False
        Me.KtxtJAN.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtJAN.Location = New System.Drawing.Point(404, 325)
        Me.KtxtJAN.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtJAN.MandatoryField = False
        Me.KtxtJAN.MaxLength = 10
        Me.KtxtJAN.Name = "KtxtJAN"
        Me.KtxtJAN.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.KtxtJAN.RegularExpression = Nothing
        Me.KtxtJAN.RegularExpressionErrorMessage = Nothing
        Me.KtxtJAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtJAN.ShowMessage = True
        Me.KtxtJAN.Size = New System.Drawing.Size(61, 20)
        Me.KtxtJAN.TabIndex = 40
        Me.KtxtJAN.Text = "10"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(510, 328)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 13)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "סכום חיוב חודשי"
        '
        'KtxtFreeText
        '
        Me.KtxtFreeText.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtFreeText.CustomInputTypeString = Nothing
        Me.KtxtFreeText.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtFreeText.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtFreeText.IsValidated = False
        Me.KtxtFreeText.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtFreeText.Location = New System.Drawing.Point(69, 238)
        Me.KtxtFreeText.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtFreeText.MandatoryField = False
        Me.KtxtFreeText.MaxLength = 100
        Me.KtxtFreeText.Multiline = True
        Me.KtxtFreeText.Name = "KtxtFreeText"
        Me.KtxtFreeText.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtFreeText.RegularExpression = Nothing
        Me.KtxtFreeText.RegularExpressionErrorMessage = Nothing
        Me.KtxtFreeText.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.KtxtFreeText.ShowMessage = True
        Me.KtxtFreeText.Size = New System.Drawing.Size(396, 47)
        Me.KtxtFreeText.TabIndex = 39
        Me.KtxtFreeText.Text = "קוקוריקו תרנגול"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(535, 241)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "טקסט חופשי"
        '
        'KtxtAddress
        '
        Me.KtxtAddress.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtAddress.CustomInputTypeString = Nothing
        Me.KtxtAddress.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtAddress.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtAddress.IsValidated = False
        Me.KtxtAddress.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtAddress.Location = New System.Drawing.Point(69, 185)
        Me.KtxtAddress.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtAddress.MandatoryField = False
        Me.KtxtAddress.MaxLength = 50
        Me.KtxtAddress.Multiline = True
        Me.KtxtAddress.Name = "KtxtAddress"
        Me.KtxtAddress.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtAddress.RegularExpression = Nothing
        Me.KtxtAddress.RegularExpressionErrorMessage = Nothing
        Me.KtxtAddress.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.KtxtAddress.ShowMessage = True
        Me.KtxtAddress.Size = New System.Drawing.Size(396, 47)
        Me.KtxtAddress.TabIndex = 38
        Me.KtxtAddress.Text = "רחוב הדוגמה 1"
        '
        'KtxtMobile
        '
        Me.KtxtMobile.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtMobile.CustomInputTypeString = Nothing
        Me.KtxtMobile.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtMobile.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.KtxtMobile.IsValidated = False
        Me.KtxtMobile.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtMobile.Location = New System.Drawing.Point(69, 159)
        Me.KtxtMobile.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtMobile.MandatoryField = False
        Me.KtxtMobile.MaxLength = 10
        Me.KtxtMobile.Name = "KtxtMobile"
        Me.KtxtMobile.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtMobile.RegularExpression = Nothing
        Me.KtxtMobile.RegularExpressionErrorMessage = Nothing
        Me.KtxtMobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtMobile.ShowMessage = True
        Me.KtxtMobile.Size = New System.Drawing.Size(144, 20)
        Me.KtxtMobile.TabIndex = 37
        Me.KtxtMobile.Text = "0500000000"
        '
        'KtxtLandLine
        '
        Me.KtxtLandLine.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtLandLine.CustomInputTypeString = Nothing
        Me.KtxtLandLine.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtLandLine.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.KtxtLandLine.IsValidated = False
        Me.KtxtLandLine.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtLandLine.Location = New System.Drawing.Point(321, 159)
        Me.KtxtLandLine.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtLandLine.MandatoryField = False
        Me.KtxtLandLine.MaxLength = 10
        Me.KtxtLandLine.Name = "KtxtLandLine"
        Me.KtxtLandLine.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtLandLine.RegularExpression = Nothing
        Me.KtxtLandLine.RegularExpressionErrorMessage = Nothing
        Me.KtxtLandLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtLandLine.ShowMessage = True
        Me.KtxtLandLine.Size = New System.Drawing.Size(144, 20)
        Me.KtxtLandLine.TabIndex = 36
        Me.KtxtLandLine.Text = "030000000"
        '
        'KtxtEmail
        '
        Me.KtxtEmail.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtEmail.CustomInputTypeString = Nothing
        Me.KtxtEmail.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtEmail.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.EmailAddress
        Me.KtxtEmail.IsValidated = True
        Me.KtxtEmail.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtEmail.Location = New System.Drawing.Point(69, 130)
        Me.KtxtEmail.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtEmail.MandatoryField = False
        Me.KtxtEmail.MaxLength = 25
        Me.KtxtEmail.Name = "KtxtEmail"
        Me.KtxtEmail.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtEmail.RegularExpression = Nothing
        Me.KtxtEmail.RegularExpressionErrorMessage = Nothing
        Me.KtxtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtEmail.ShowMessage = True
        Me.KtxtEmail.Size = New System.Drawing.Size(396, 20)
        Me.KtxtEmail.TabIndex = 35
        Me.KtxtEmail.Text = "customer@mail.example"
        '
        'KtxtID
        '
        Me.KtxtID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtID.CustomInputTypeString = Nothing
        Me.KtxtID.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.KtxtID.IsValidated = False
        Me.KtxtID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtID.Location = New System.Drawing.Point(321, 101)
        Me.KtxtID.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtID.MandatoryField = False
        Me.KtxtID.MaxLength = 9
        Me.KtxtID.Name = "KtxtID"
        Me.KtxtID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtID.RegularExpression = Nothing
        Me.KtxtID.RegularExpressionErrorMessage = Nothing
        Me.KtxtID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtID.ShowMessage = True
        Me.KtxtID.Size = New System.Drawing.Size(144, 20)
        Me.KtxtID.TabIndex = 34
        Me.KtxtID.Text = "123456782"
        '
        'KtxtCustomerID
        '
        Me.KtxtCustomerID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtCustomerID.CustomInputTypeString = Nothing
        Me.KtxtCustomerID.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtCustomerID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtCustomerID.IsValidated = False
        Me.KtxtCustomerID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtCustomerID.Location = New System.Drawing.Point(321, 72)
        Me.KtxtCustomerID.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtCustomerID.MandatoryField = False
        Me.KtxtCustomerID.MaxLength = 15
        Me.KtxtCustomerID.Name = "KtxtCustomerID"
        Me.KtxtCustomerID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtCustomerID.RegularExpression = Nothing
        Me.KtxtCustomerID.RegularExpressionErrorMessage = Nothing
        Me.KtxtCustomerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtCustomerID.ShowMessage = True
        Me.KtxtCustomerID.Size = New System.Drawing.Size(144, 20)
        Me.KtxtCustomerID.TabIndex = 33
        Me.KtxtCustomerID.Text = "1234567890"
        '
        'KtxtCustomerName
        '
        Me.KtxtCustomerName.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtCustomerName.CustomInputTypeString = Nothing
        Me.KtxtCustomerName.EnterFocusColor = System.Drawing.Color.Yellow
        Me.KtxtCustomerName.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtCustomerName.IsValidated = False
        Me.KtxtCustomerName.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtCustomerName.Location = New System.Drawing.Point(69, 43)
        Me.KtxtCustomerName.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtCustomerName.MandatoryField = False
        Me.KtxtCustomerName.MaxLength = 25
        Me.KtxtCustomerName.Name = "KtxtCustomerName"
        Me.KtxtCustomerName.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtCustomerName.RegularExpression = Nothing
        Me.KtxtCustomerName.RegularExpressionErrorMessage = Nothing
        Me.KtxtCustomerName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.KtxtCustomerName.ShowMessage = True
        Me.KtxtCustomerName.Size = New System.Drawing.Size(396, 20)
        Me.KtxtCustomerName.TabIndex = 32
        Me.KtxtCustomerName.Text = "ישראל ישראלי"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(566, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "כתובת"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(219, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "טלפון נייד"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(568, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "טלפון"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(520, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "דואר אלקטרוני"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(550, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "ת.ז. / ח.פ."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(543, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "מספר לקוח"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(547, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "שם הלקוח"
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(31, 112)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(52, 17)
        Me.chkActive.TabIndex = 38
        Me.chkActive.TabStop = False
        Me.chkActive.Text = "פעיל"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'cmbPaymentMethod
        '
        Me.cmbPaymentMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaymentMethod.ForeColor = System.Drawing.Color.Black
        Me.cmbPaymentMethod.FormattingEnabled = True
        Me.cmbPaymentMethod.Items.AddRange(New Object() {"כרטיס אשראי", "אחר"})
        Me.cmbPaymentMethod.Location = New System.Drawing.Point(31, 450)
        Me.cmbPaymentMethod.Name = "cmbPaymentMethod"
        Me.cmbPaymentMethod.Size = New System.Drawing.Size(125, 21)
        Me.cmbPaymentMethod.TabIndex = 39
        Me.cmbPaymentMethod.TabStop = False
        '
        'lblOpDesc
        '
        Me.lblOpDesc.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblOpDesc.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblOpDesc.Location = New System.Drawing.Point(31, 43)
        Me.lblOpDesc.Name = "lblOpDesc"
        Me.lblOpDesc.Size = New System.Drawing.Size(125, 25)
        Me.lblOpDesc.TabIndex = 40
        Me.lblOpDesc.Text = "תיאור פעולה"
        Me.lblOpDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblActiveWarning
        '
        Me.lblActiveWarning.BackColor = System.Drawing.Color.DarkOrange
        Me.lblActiveWarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblActiveWarning.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblActiveWarning.ForeColor = System.Drawing.Color.LawnGreen
        Me.lblActiveWarning.Location = New System.Drawing.Point(350, 606)
        Me.lblActiveWarning.Name = "lblActiveWarning"
        Me.lblActiveWarning.Size = New System.Drawing.Size(283, 47)
        Me.lblActiveWarning.TabIndex = 41
        Me.lblActiveWarning.Text = "לקוח לא פעיל"
        Me.lblActiveWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDeleteCustomer
        '
        Me.chkDeleteCustomer.AutoSize = True
        Me.chkDeleteCustomer.Location = New System.Drawing.Point(31, 340)
        Me.chkDeleteCustomer.Name = "chkDeleteCustomer"
        Me.chkDeleteCustomer.Size = New System.Drawing.Size(125, 17)
        Me.chkDeleteCustomer.TabIndex = 42
        Me.chkDeleteCustomer.TabStop = False
        Me.chkDeleteCustomer.Text = "שחרר כפתור מחיקה"
        Me.chkDeleteCustomer.UseVisualStyleBackColor = True
        '
        'btnDeleteCustomer
        '
        Me.btnDeleteCustomer.BackColor = System.Drawing.Color.Gray
        Me.btnDeleteCustomer.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnDeleteCustomer.Location = New System.Drawing.Point(31, 363)
        Me.btnDeleteCustomer.Name = "btnDeleteCustomer"
        Me.btnDeleteCustomer.Size = New System.Drawing.Size(125, 63)
        Me.btnDeleteCustomer.TabIndex = 43
        Me.btnDeleteCustomer.TabStop = False
        Me.btnDeleteCustomer.Text = "מחק כרטיס לקוח"
        Me.btnDeleteCustomer.UseVisualStyleBackColor = False
        '
        'timerDeleteCustomer
        '
        Me.timerDeleteCustomer.Interval = 3000
        '
        'btnBridanexFillCard
        '
        Me.btnBridanexFillCard.BackColor = System.Drawing.Color.Red
        Me.btnBridanexFillCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnBridanexFillCard.ForeColor = System.Drawing.Color.Yellow
        Me.btnBridanexFillCard.Location = New System.Drawing.Point(12, 618)
        Me.btnBridanexFillCard.Name = "btnBridanexFillCard"
        Me.btnBridanexFillCard.Size = New System.Drawing.Size(125, 55)
        Me.btnBridanexFillCard.TabIndex = 44
        Me.btnBridanexFillCard.TabStop = False
        Me.btnBridanexFillCard.Text = "מלא פרטים"
        Me.btnBridanexFillCard.UseVisualStyleBackColor = False
        Me.btnBridanexFillCard.Visible = False
        '
        'KtxtTelneraCustomerID
        '
        Me.KtxtTelneraCustomerID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtTelneraCustomerID.CustomInputTypeString = Nothing
        Me.KtxtTelneraCustomerID.Enabled = False
        Me.KtxtTelneraCustomerID.EnterFocusColor = System.Drawing.Color.Empty
        Me.KtxtTelneraCustomerID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtTelneraCustomerID.IsValidated = False
        Me.KtxtTelneraCustomerID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtTelneraCustomerID.Location = New System.Drawing.Point(31, 78)
        Me.KtxtTelneraCustomerID.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtTelneraCustomerID.MandatoryField = False
        Me.KtxtTelneraCustomerID.Name = "KtxtTelneraCustomerID"
        Me.KtxtTelneraCustomerID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtTelneraCustomerID.RegularExpression = Nothing
        Me.KtxtTelneraCustomerID.RegularExpressionErrorMessage = Nothing
        Me.KtxtTelneraCustomerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtTelneraCustomerID.ShowMessage = True
        Me.KtxtTelneraCustomerID.Size = New System.Drawing.Size(125, 20)
        Me.KtxtTelneraCustomerID.TabIndex = 3
        Me.KtxtTelneraCustomerID.TabStop = False
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label32.Location = New System.Drawing.Point(187, 656)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(617, 23)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "כל השדות בטופס זה הם שדות חובה"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCustomerCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(843, 685)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.btnBridanexFillCard)
        Me.Controls.Add(Me.btnDeleteCustomer)
        Me.Controls.Add(Me.chkDeleteCustomer)
        Me.Controls.Add(Me.lblActiveWarning)
        Me.Controls.Add(Me.lblOpDesc)
        Me.Controls.Add(Me.cmbPaymentMethod)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.pnlCustomerInfo)
        Me.Controls.Add(Me.pnlCC)
        Me.Controls.Add(Me.KtxtTelneraCustomerID)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblToolTip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomerCard"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "כרטיס לקוח"
        Me.pnlCC.ResumeLayout(False)
        Me.pnlCC.PerformLayout()
        Me.pnlCustomerInfo.ResumeLayout(False)
        Me.pnlCustomerInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents KtxtTelneraCustomerID As GarbeRio.KTextBox
    Friend WithEvents lblToolTip As System.Windows.Forms.Label
    Friend WithEvents pnlCC As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnJ5 As System.Windows.Forms.Button
    Friend WithEvents btnPAN As System.Windows.Forms.Button
    Friend WithEvents btnToken As System.Windows.Forms.Button
    Friend WithEvents chkToken As System.Windows.Forms.CheckBox
    Friend WithEvents KtxtApprovalCode As GarbeRio.KTextBox
    Friend WithEvents KtxtExpiry As GarbeRio.KTextBox
    Friend WithEvents KtxtPAN As GarbeRio.KTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlCustomerInfo As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents KtxtDEC As GarbeRio.KTextBox
    Friend WithEvents KtxtNOV As GarbeRio.KTextBox
    Friend WithEvents KtxtOCT As GarbeRio.KTextBox
    Friend WithEvents KtxtSEP As GarbeRio.KTextBox
    Friend WithEvents KtxtAUG As GarbeRio.KTextBox
    Friend WithEvents KtxtJUL As GarbeRio.KTextBox
    Friend WithEvents KtxtJUN As GarbeRio.KTextBox
    Friend WithEvents KtxtMAY As GarbeRio.KTextBox
    Friend WithEvents KtxtAPR As GarbeRio.KTextBox
    Friend WithEvents KtxtMAR As GarbeRio.KTextBox
    Friend WithEvents KtxtFEB As GarbeRio.KTextBox
    Friend WithEvents KtxtJAN As GarbeRio.KTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents KtxtFreeText As GarbeRio.KTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents KtxtAddress As GarbeRio.KTextBox
    Friend WithEvents KtxtMobile As GarbeRio.KTextBox
    Friend WithEvents KtxtLandLine As GarbeRio.KTextBox
    Friend WithEvents KtxtEmail As GarbeRio.KTextBox
    Friend WithEvents KtxtID As GarbeRio.KTextBox
    Friend WithEvents KtxtCustomerID As GarbeRio.KTextBox
    Friend WithEvents KtxtCustomerName As GarbeRio.KTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPaymentMethod As System.Windows.Forms.ComboBox
    Friend WithEvents lblOpDesc As System.Windows.Forms.Label
    Friend WithEvents lblActiveWarning As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkDeleteCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents btnDeleteCustomer As System.Windows.Forms.Button
    Friend WithEvents timerDeleteCustomer As System.Windows.Forms.Timer
    Friend WithEvents btnBridanexFillCard As System.Windows.Forms.Button
    Friend WithEvents KtxtLastProcessingDate As GarbeRio.KTextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents KtxtLastExecMonth As GarbeRio.KTextBox
    Friend WithEvents KtxtCardHolderName As GarbeRio.KTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents KtxtCardHolderID As GarbeRio.KTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cmbTerminalNum As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
End Class
