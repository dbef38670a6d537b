<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formModularityFlexPairAuthenticate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formModularityFlexPairAuthenticate))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_TerminalNum4Flex = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.txt_TerminalID = New GarbeRio.KTextBox()
        Me.txt_TerminalNum = New GarbeRio.KTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txt_PosName = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txt_OTP = New System.Windows.Forms.TextBox()
        Me.btn_Authenticate = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btn_Pair = New System.Windows.Forms.Button()
        Me.lbl_TermnalNumErrorMsg = New System.Windows.Forms.Label()
        Me.txt_TerminalNum4Flex = New GarbeRio.KTextBox()
        Me.lbl_TerminalPassword4Flex = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Teal
        Me.Label3.Location = New System.Drawing.Point(12, -2)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(776, 49)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "צימוד ואימות מסופון FlexPinpad"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TerminalNum4Flex
        '
        Me.lbl_TerminalNum4Flex.AutoSize = True
        Me.lbl_TerminalNum4Flex.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_TerminalNum4Flex.Location = New System.Drawing.Point(176, 68)
        Me.lbl_TerminalNum4Flex.Name = "lbl_TerminalNum4Flex"
        Me.lbl_TerminalNum4Flex.Size = New System.Drawing.Size(169, 19)
        Me.lbl_TerminalNum4Flex.TabIndex = 76
        Me.lbl_TerminalNum4Flex.Text = "TerminalNum 4 FLEX"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Clear)
        Me.Panel1.Controls.Add(Me.txt_TerminalID)
        Me.Panel1.Controls.Add(Me.txt_TerminalNum)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.txt_PosName)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.txt_OTP)
        Me.Panel1.Controls.Add(Me.btn_Authenticate)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.btn_Pair)
        Me.Panel1.Location = New System.Drawing.Point(12, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 472)
        Me.Panel1.TabIndex = 77
        '
        'btn_Clear
        '
        Me.btn_Clear.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_Clear.Location = New System.Drawing.Point(333, 329)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(140, 40)
        Me.btn_Clear.TabIndex = 93
        Me.btn_Clear.TabStop = False
        Me.btn_Clear.Text = "Clear"
        Me.btn_Clear.UseVisualStyleBackColor = True
        '
        'txt_TerminalID
        '
        Me.txt_TerminalID.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_TerminalID.CustomInputTypeString = Nothing
        Me.txt_TerminalID.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_TerminalID.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_TerminalID.IsValidated = False
        Me.txt_TerminalID.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalID.Location = New System.Drawing.Point(154, 129)
        Me.txt_TerminalID.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_TerminalID.MandatoryField = False
        Me.txt_TerminalID.MaxLength = 10
        Me.txt_TerminalID.Name = "txt_TerminalID"
        Me.txt_TerminalID.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_TerminalID.RegularExpression = Nothing
        Me.txt_TerminalID.RegularExpressionErrorMessage = Nothing
        Me.txt_TerminalID.ShowMessage = False
        Me.txt_TerminalID.Size = New System.Drawing.Size(246, 26)
        Me.txt_TerminalID.TabIndex = 77
        '
        'txt_TerminalNum
        '
        Me.txt_TerminalNum.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_TerminalNum.CustomInputTypeString = Nothing
        Me.txt_TerminalNum.Enabled = False
        Me.txt_TerminalNum.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_TerminalNum.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_TerminalNum.IsValidated = False
        Me.txt_TerminalNum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalNum.Location = New System.Drawing.Point(154, 89)
        Me.txt_TerminalNum.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_TerminalNum.MandatoryField = False
        Me.txt_TerminalNum.MaxLength = 10
        Me.txt_TerminalNum.Name = "txt_TerminalNum"
        Me.txt_TerminalNum.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_TerminalNum.RegularExpression = Nothing
        Me.txt_TerminalNum.RegularExpressionErrorMessage = Nothing
        Me.txt_TerminalNum.ShowMessage = True
        Me.txt_TerminalNum.Size = New System.Drawing.Size(246, 26)
        Me.txt_TerminalNum.TabIndex = 76
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.Location = New System.Drawing.Point(410, 415)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 40)
        Me.Button2.TabIndex = 92
        Me.Button2.TabStop = False
        Me.Button2.Text = "טען מחדש"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button1.Location = New System.Drawing.Point(254, 415)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 40)
        Me.Button1.TabIndex = 91
        Me.Button1.TabStop = False
        Me.Button1.Text = "שמור נתונים"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(435, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(302, 136)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(37, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 19)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "TerminalNum"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label2.Location = New System.Drawing.Point(476, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(264, 32)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "שלב #2 - אימות צימוד"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(84, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(271, 32)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "שלב #1 - צימוד מסופון"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label42.Location = New System.Drawing.Point(37, 174)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 19)
        Me.Label42.TabIndex = 86
        Me.Label42.Text = "PosName"
        '
        'txt_PosName
        '
        Me.txt_PosName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_PosName.Location = New System.Drawing.Point(154, 171)
        Me.txt_PosName.Name = "txt_PosName"
        Me.txt_PosName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_PosName.Size = New System.Drawing.Size(246, 26)
        Me.txt_PosName.TabIndex = 78
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label41.Location = New System.Drawing.Point(505, 90)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 19)
        Me.Label41.TabIndex = 85
        Me.Label41.Text = "OTP"
        '
        'txt_OTP
        '
        Me.txt_OTP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_OTP.Location = New System.Drawing.Point(581, 87)
        Me.txt_OTP.Name = "txt_OTP"
        Me.txt_OTP.Size = New System.Drawing.Size(135, 26)
        Me.txt_OTP.TabIndex = 79
        '
        'btn_Authenticate
        '
        Me.btn_Authenticate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_Authenticate.Location = New System.Drawing.Point(546, 329)
        Me.btn_Authenticate.Name = "btn_Authenticate"
        Me.btn_Authenticate.Size = New System.Drawing.Size(140, 40)
        Me.btn_Authenticate.TabIndex = 84
        Me.btn_Authenticate.TabStop = False
        Me.btn_Authenticate.Text = "Authenticate"
        Me.btn_Authenticate.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label40.Location = New System.Drawing.Point(37, 215)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(55, 19)
        Me.Label40.TabIndex = 83
        Me.Label40.Text = "PosID"
        Me.Label40.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label39.Location = New System.Drawing.Point(37, 133)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 19)
        Me.Label39.TabIndex = 82
        Me.Label39.Text = "TerminalID"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label38.Location = New System.Drawing.Point(37, 257)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 19)
        Me.Label38.TabIndex = 81
        Me.Label38.Text = "ClientID"
        Me.Label38.Visible = False
        '
        'btn_Pair
        '
        Me.btn_Pair.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_Pair.Location = New System.Drawing.Point(117, 329)
        Me.btn_Pair.Name = "btn_Pair"
        Me.btn_Pair.Size = New System.Drawing.Size(140, 40)
        Me.btn_Pair.TabIndex = 80
        Me.btn_Pair.TabStop = False
        Me.btn_Pair.Text = "Pair"
        Me.btn_Pair.UseVisualStyleBackColor = True
        '
        'lbl_TermnalNumErrorMsg
        '
        Me.lbl_TermnalNumErrorMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_TermnalNumErrorMsg.Location = New System.Drawing.Point(12, 108)
        Me.lbl_TermnalNumErrorMsg.Name = "lbl_TermnalNumErrorMsg"
        Me.lbl_TermnalNumErrorMsg.Size = New System.Drawing.Size(776, 23)
        Me.lbl_TermnalNumErrorMsg.TabIndex = 78
        Me.lbl_TermnalNumErrorMsg.Text = "הודעת שגיאה"
        Me.lbl_TermnalNumErrorMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_TerminalNum4Flex
        '
        Me.txt_TerminalNum4Flex.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_TerminalNum4Flex.CustomInputTypeString = Nothing
        Me.txt_TerminalNum4Flex.EnterFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalNum4Flex.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_TerminalNum4Flex.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_TerminalNum4Flex.IsValidated = False
        Me.txt_TerminalNum4Flex.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalNum4Flex.Location = New System.Drawing.Point(351, 58)
        Me.txt_TerminalNum4Flex.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_TerminalNum4Flex.MandatoryField = False
        Me.txt_TerminalNum4Flex.MaxLength = 10
        Me.txt_TerminalNum4Flex.Name = "txt_TerminalNum4Flex"
        Me.txt_TerminalNum4Flex.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_TerminalNum4Flex.RegularExpression = Nothing
        Me.txt_TerminalNum4Flex.RegularExpressionErrorMessage = Nothing
        Me.txt_TerminalNum4Flex.ShowMessage = True
        Me.txt_TerminalNum4Flex.Size = New System.Drawing.Size(246, 38)
        Me.txt_TerminalNum4Flex.TabIndex = 74
        '
        'lbl_TerminalPassword4Flex
        '
        Me.lbl_TerminalPassword4Flex.AutoSize = True
        Me.lbl_TerminalPassword4Flex.Location = New System.Drawing.Point(13, 34)
        Me.lbl_TerminalPassword4Flex.Name = "lbl_TerminalPassword4Flex"
        Me.lbl_TerminalPassword4Flex.Size = New System.Drawing.Size(134, 13)
        Me.lbl_TerminalPassword4Flex.TabIndex = 79
        Me.lbl_TerminalPassword4Flex.Text = "lbl_TerminalPassword4Flex"
        Me.lbl_TerminalPassword4Flex.Visible = False
        '
        'formModularityFlexPairAuthenticate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 616)
        Me.Controls.Add(Me.lbl_TerminalPassword4Flex)
        Me.Controls.Add(Me.lbl_TermnalNumErrorMsg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_TerminalNum4Flex)
        Me.Controls.Add(Me.txt_TerminalNum4Flex)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formModularityFlexPairAuthenticate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Flex Pinpad Pair & Authenticate"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_TerminalNum4Flex As GarbeRio.KTextBox
    Friend WithEvents lbl_TerminalNum4Flex As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents txt_TerminalID As GarbeRio.KTextBox
    Friend WithEvents txt_TerminalNum As GarbeRio.KTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txt_PosName As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txt_OTP As System.Windows.Forms.TextBox
    Friend WithEvents btn_Authenticate As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btn_Pair As System.Windows.Forms.Button
    Friend WithEvents lbl_TermnalNumErrorMsg As System.Windows.Forms.Label
    Friend WithEvents lbl_TerminalPassword4Flex As System.Windows.Forms.Label
End Class
