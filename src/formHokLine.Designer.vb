<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formHokLine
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
        Me.txtPrivRef = New GarbeRio.KTextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtTransSum = New GarbeRio.KTextBox()
        Me.txtExpiry = New GarbeRio.KTextBox()
        Me.txtCardNum = New GarbeRio.KTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblLineNumber = New System.Windows.Forms.Label()
        Me.btnDelLine = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPrivRef
        '
        Me.txtPrivRef.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtPrivRef.BackColor = System.Drawing.Color.White
        Me.txtPrivRef.CustomInputTypeString = Nothing
        Me.txtPrivRef.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtPrivRef.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtPrivRef.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtPrivRef.IsValidated = False
        Me.txtPrivRef.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPrivRef.Location = New System.Drawing.Point(37, 250)
        Me.txtPrivRef.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPrivRef.MandatoryField = False
        Me.txtPrivRef.MaxLength = 40
        Me.txtPrivRef.Name = "txtPrivRef"
        Me.txtPrivRef.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtPrivRef.RegularExpression = Nothing
        Me.txtPrivRef.RegularExpressionErrorMessage = Nothing
        Me.txtPrivRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrivRef.ShowMessage = False
        Me.txtPrivRef.Size = New System.Drawing.Size(434, 32)
        Me.txtPrivRef.TabIndex = 1533
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label46.Location = New System.Drawing.Point(479, 258)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label46.Size = New System.Drawing.Size(101, 17)
        Me.Label46.TabIndex = 1538
        Me.Label46.Text = "אסמכתא פרטית"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label45.Location = New System.Drawing.Point(481, 180)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label45.Size = New System.Drawing.Size(58, 17)
        Me.Label45.TabIndex = 1534
        Me.Label45.Text = "(MMYY)"
        '
        'txtTransSum
        '
        Me.txtTransSum.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtTransSum.BackColor = System.Drawing.Color.White
        Me.txtTransSum.CustomInputTypeString = Nothing
        Me.txtTransSum.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtTransSum.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTransSum.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Currency
        Me.txtTransSum.IsValidated = False
        Me.txtTransSum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtTransSum.Location = New System.Drawing.Point(268, 211)
        Me.txtTransSum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtTransSum.MandatoryField = False
        Me.txtTransSum.MaxLength = 9
        Me.txtTransSum.Name = "txtTransSum"
        Me.txtTransSum.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.TwoDecimal
        Me.txtTransSum.RegularExpression = Nothing
        Me.txtTransSum.RegularExpressionErrorMessage = Nothing
        Me.txtTransSum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTransSum.ShowMessage = False
        Me.txtTransSum.Size = New System.Drawing.Size(203, 32)
        Me.txtTransSum.TabIndex = 1532
        '
        'txtExpiry
        '
        Me.txtExpiry.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtExpiry.BackColor = System.Drawing.Color.White
        Me.txtExpiry.CustomInputTypeString = Nothing
        Me.txtExpiry.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtExpiry.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtExpiry.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txtExpiry.IsValidated = False
        Me.txtExpiry.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtExpiry.Location = New System.Drawing.Point(374, 172)
        Me.txtExpiry.MandatoryColor = System.Drawing.Color.Empty
        Me.txtExpiry.MandatoryField = False
        Me.txtExpiry.MaxLength = 4
        Me.txtExpiry.Name = "txtExpiry"
        Me.txtExpiry.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtExpiry.RegularExpression = Nothing
        Me.txtExpiry.RegularExpressionErrorMessage = Nothing
        Me.txtExpiry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExpiry.ShowMessage = False
        Me.txtExpiry.Size = New System.Drawing.Size(97, 32)
        Me.txtExpiry.TabIndex = 1531
        '
        'txtCardNum
        '
        Me.txtCardNum.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCardNum.BackColor = System.Drawing.Color.White
        Me.txtCardNum.CustomInputTypeString = Nothing
        Me.txtCardNum.Enabled = False
        Me.txtCardNum.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCardNum.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCardNum.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txtCardNum.IsValidated = False
        Me.txtCardNum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCardNum.Location = New System.Drawing.Point(37, 133)
        Me.txtCardNum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCardNum.MandatoryField = False
        Me.txtCardNum.MaxLength = 19
        Me.txtCardNum.Name = "txtCardNum"
        Me.txtCardNum.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCardNum.RegularExpression = Nothing
        Me.txtCardNum.RegularExpressionErrorMessage = Nothing
        Me.txtCardNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCardNum.ShowMessage = False
        Me.txtCardNum.Size = New System.Drawing.Size(434, 32)
        Me.txtCardNum.TabIndex = 1530
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label23.Location = New System.Drawing.Point(510, 219)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label23.Size = New System.Drawing.Size(70, 17)
        Me.Label23.TabIndex = 1528
        Me.Label23.Text = "סכום לחיוב"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label22.Location = New System.Drawing.Point(542, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label22.Size = New System.Drawing.Size(38, 17)
        Me.Label22.TabIndex = 1525
        Me.Label22.Text = "תוקף"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label24.Location = New System.Drawing.Point(498, 141)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label24.Size = New System.Drawing.Size(82, 17)
        Me.Label24.TabIndex = 1524
        Me.Label24.Text = "מספר כרטיס"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(590, 38)
        Me.Label1.TabIndex = 1539
        Me.Label1.Text = "נתוני שורת הוראת קבע"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(37, 172)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 40)
        Me.btnCancel.TabIndex = 1540
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "בטל"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(482, 325)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(95, 40)
        Me.btnEdit.TabIndex = 1541
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "עריכה"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.Location = New System.Drawing.Point(37, 88)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(434, 23)
        Me.lblFileName.TabIndex = 1542
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLineNumber
        '
        Me.lblLineNumber.Location = New System.Drawing.Point(478, 88)
        Me.lblLineNumber.Name = "lblLineNumber"
        Me.lblLineNumber.Size = New System.Drawing.Size(99, 23)
        Me.lblLineNumber.TabIndex = 1543
        Me.lblLineNumber.Text = "0"
        Me.lblLineNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDelLine
        '
        Me.btnDelLine.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnDelLine.Location = New System.Drawing.Point(37, 325)
        Me.btnDelLine.Name = "btnDelLine"
        Me.btnDelLine.Size = New System.Drawing.Size(95, 40)
        Me.btnDelLine.TabIndex = 1544
        Me.btnDelLine.TabStop = False
        Me.btnDelLine.Text = "מחק שורה"
        Me.btnDelLine.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSave.Location = New System.Drawing.Point(381, 325)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 40)
        Me.btnSave.TabIndex = 1545
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "שמור"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'formHokLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 392)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDelLine)
        Me.Controls.Add(Me.lblLineNumber)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPrivRef)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.txtTransSum)
        Me.Controls.Add(Me.txtExpiry)
        Me.Controls.Add(Me.txtCardNum)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label24)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formHokLine"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPrivRef As GarbeRio.KTextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtTransSum As GarbeRio.KTextBox
    Friend WithEvents txtExpiry As GarbeRio.KTextBox
    Friend WithEvents txtCardNum As GarbeRio.KTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblLineNumber As System.Windows.Forms.Label
    Friend WithEvents btnDelLine As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
