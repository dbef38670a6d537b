<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_UserLogin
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.lbl_Msg = New System.Windows.Forms.Label()
        Me.cmb_Terminals = New System.Windows.Forms.ComboBox()
        Me.cmb_Passwords = New System.Windows.Forms.ComboBox()
        Me.cmb_Names = New System.Windows.Forms.ComboBox()
        Me.txt_TerminalPassword = New KTextBox()
        Me.txt_TerminalNumber = New KTextBox()
        Me.cmb_PickList = New System.Windows.Forms.ComboBox()
        Me.lbl_ManagetUser = New System.Windows.Forms.Label()
        Me.lblManagerPassword = New System.Windows.Forms.Label()
        Me.lbl_Counter = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Teal
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(652, 50)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "זיהוי משתמש"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(391, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "מספר מסוף / שם משתמש"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(546, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 26)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "סיסמא"
        '
        'btn_OK
        '
        Me.btn_OK.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(86, 387)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(130, 51)
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "אישור"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'lbl_Msg
        '
        Me.lbl_Msg.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Msg.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_Msg.Location = New System.Drawing.Point(86, 301)
        Me.lbl_Msg.Name = "lbl_Msg"
        Me.lbl_Msg.Size = New System.Drawing.Size(525, 23)
        Me.lbl_Msg.TabIndex = 6
        Me.lbl_Msg.Text = "lbl_Msg"
        Me.lbl_Msg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_Terminals
        '
        Me.cmb_Terminals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Terminals.FormattingEnabled = True
        Me.cmb_Terminals.Location = New System.Drawing.Point(227, 417)
        Me.cmb_Terminals.Name = "cmb_Terminals"
        Me.cmb_Terminals.Size = New System.Drawing.Size(100, 21)
        Me.cmb_Terminals.TabIndex = 8
        Me.cmb_Terminals.Visible = False
        '
        'cmb_Passwords
        '
        Me.cmb_Passwords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Passwords.FormattingEnabled = True
        Me.cmb_Passwords.Location = New System.Drawing.Point(332, 417)
        Me.cmb_Passwords.Name = "cmb_Passwords"
        Me.cmb_Passwords.Size = New System.Drawing.Size(100, 21)
        Me.cmb_Passwords.TabIndex = 9
        Me.cmb_Passwords.Visible = False
        '
        'cmb_Names
        '
        Me.cmb_Names.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Names.FormattingEnabled = True
        Me.cmb_Names.Location = New System.Drawing.Point(439, 417)
        Me.cmb_Names.Name = "cmb_Names"
        Me.cmb_Names.Size = New System.Drawing.Size(100, 21)
        Me.cmb_Names.TabIndex = 10
        Me.cmb_Names.Visible = False
        '
        'txt_TerminalPassword
        '
        Me.txt_TerminalPassword.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_TerminalPassword.CustomInputTypeString = Nothing
        Me.txt_TerminalPassword.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txt_TerminalPassword.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_TerminalPassword.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txt_TerminalPassword.IsValidated = False
        Me.txt_TerminalPassword.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalPassword.Location = New System.Drawing.Point(86, 205)
        Me.txt_TerminalPassword.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_TerminalPassword.MandatoryField = False
        Me.txt_TerminalPassword.Name = "txt_TerminalPassword"
        Me.txt_TerminalPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_TerminalPassword.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_TerminalPassword.RegularExpression = Nothing
        Me.txt_TerminalPassword.RegularExpressionErrorMessage = Nothing
        Me.txt_TerminalPassword.ShowMessage = True
        Me.txt_TerminalPassword.Size = New System.Drawing.Size(290, 33)
        Me.txt_TerminalPassword.TabIndex = 1
        '
        'txt_TerminalNumber
        '
        Me.txt_TerminalNumber.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_TerminalNumber.CustomInputTypeString = Nothing
        Me.txt_TerminalNumber.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txt_TerminalNumber.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_TerminalNumber.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txt_TerminalNumber.IsValidated = False
        Me.txt_TerminalNumber.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_TerminalNumber.Location = New System.Drawing.Point(86, 147)
        Me.txt_TerminalNumber.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_TerminalNumber.MandatoryField = False
        Me.txt_TerminalNumber.Name = "txt_TerminalNumber"
        Me.txt_TerminalNumber.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_TerminalNumber.RegularExpression = Nothing
        Me.txt_TerminalNumber.RegularExpressionErrorMessage = Nothing
        Me.txt_TerminalNumber.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_TerminalNumber.ShowMessage = True
        Me.txt_TerminalNumber.Size = New System.Drawing.Size(290, 33)
        Me.txt_TerminalNumber.TabIndex = 0
        '
        'cmb_PickList
        '
        Me.cmb_PickList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PickList.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmb_PickList.FormattingEnabled = True
        Me.cmb_PickList.Location = New System.Drawing.Point(86, 92)
        Me.cmb_PickList.Name = "cmb_PickList"
        Me.cmb_PickList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmb_PickList.Size = New System.Drawing.Size(525, 34)
        Me.cmb_PickList.TabIndex = 11
        Me.cmb_PickList.TabStop = False
        '
        'lbl_ManagetUser
        '
        Me.lbl_ManagetUser.AutoSize = True
        Me.lbl_ManagetUser.Location = New System.Drawing.Point(224, 387)
        Me.lbl_ManagetUser.Name = "lbl_ManagetUser"
        Me.lbl_ManagetUser.Size = New System.Drawing.Size(74, 13)
        Me.lbl_ManagetUser.TabIndex = 12
        Me.lbl_ManagetUser.Text = "Manager User"
        Me.lbl_ManagetUser.Visible = False
        '
        'lblManagerPassword
        '
        Me.lblManagerPassword.AutoSize = True
        Me.lblManagerPassword.Location = New System.Drawing.Point(427, 387)
        Me.lblManagerPassword.Name = "lblManagerPassword"
        Me.lblManagerPassword.Size = New System.Drawing.Size(98, 13)
        Me.lblManagerPassword.TabIndex = 13
        Me.lblManagerPassword.Text = "Manager Password"
        Me.lblManagerPassword.Visible = False
        '
        'lbl_Counter
        '
        Me.lbl_Counter.AutoSize = True
        Me.lbl_Counter.Font = New System.Drawing.Font("Calibri", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Counter.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_Counter.Location = New System.Drawing.Point(575, 387)
        Me.lbl_Counter.Name = "lbl_Counter"
        Me.lbl_Counter.Size = New System.Drawing.Size(36, 42)
        Me.lbl_Counter.TabIndex = 14
        Me.lbl_Counter.Text = "5"
        '
        'Form_UserLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 488)
        Me.Controls.Add(Me.lbl_Counter)
        Me.Controls.Add(Me.lblManagerPassword)
        Me.Controls.Add(Me.lbl_ManagetUser)
        Me.Controls.Add(Me.cmb_PickList)
        Me.Controls.Add(Me.cmb_Names)
        Me.Controls.Add(Me.cmb_Passwords)
        Me.Controls.Add(Me.cmb_Terminals)
        Me.Controls.Add(Me.txt_TerminalPassword)
        Me.Controls.Add(Me.lbl_Msg)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_TerminalNumber)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_UserLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_TerminalNumber As KTextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lbl_Msg As System.Windows.Forms.Label
    Friend WithEvents txt_TerminalPassword As KTextBox
    Friend WithEvents cmb_Terminals As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Passwords As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Names As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_PickList As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ManagetUser As System.Windows.Forms.Label
    Friend WithEvents lblManagerPassword As System.Windows.Forms.Label
    Friend WithEvents lbl_Counter As System.Windows.Forms.Label
End Class
