<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_UsernamePassword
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_UsernamePasswordResults = New System.Windows.Forms.Label()
        Me.lbl_uPassword = New System.Windows.Forms.Label()
        Me.lbl_uName = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Password = New GarbeRio.KTextBox()
        Me.txt_Username = New GarbeRio.KTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lbl_UsernamePasswordResults)
        Me.Panel1.Controls.Add(Me.lbl_uPassword)
        Me.Panel1.Controls.Add(Me.lbl_uName)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txt_Password)
        Me.Panel1.Controls.Add(Me.txt_Username)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbl_Title)
        Me.Panel1.Location = New System.Drawing.Point(13, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Panel1.Size = New System.Drawing.Size(613, 350)
        Me.Panel1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(607, 33)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "הזנת שם משתמש וסיסמא"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label3.Location = New System.Drawing.Point(83, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(455, 23)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "שים לב - הסיסמא חייבת להיות מדוייקת כולל אותיות גדולות או קטנות בהתאם"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UsernamePasswordResults
        '
        Me.lbl_UsernamePasswordResults.AutoSize = True
        Me.lbl_UsernamePasswordResults.Location = New System.Drawing.Point(299, 300)
        Me.lbl_UsernamePasswordResults.Name = "lbl_UsernamePasswordResults"
        Me.lbl_UsernamePasswordResults.Size = New System.Drawing.Size(13, 13)
        Me.lbl_UsernamePasswordResults.TabIndex = 20
        Me.lbl_UsernamePasswordResults.Text = "0"
        Me.lbl_UsernamePasswordResults.Visible = False
        '
        'lbl_uPassword
        '
        Me.lbl_uPassword.AutoSize = True
        Me.lbl_uPassword.Location = New System.Drawing.Point(79, 220)
        Me.lbl_uPassword.Name = "lbl_uPassword"
        Me.lbl_uPassword.Size = New System.Drawing.Size(59, 13)
        Me.lbl_uPassword.TabIndex = 19
        Me.lbl_uPassword.Text = "uPassword"
        Me.lbl_uPassword.Visible = False
        '
        'lbl_uName
        '
        Me.lbl_uName.AutoSize = True
        Me.lbl_uName.Location = New System.Drawing.Point(75, 164)
        Me.lbl_uName.Name = "lbl_uName"
        Me.lbl_uName.Size = New System.Drawing.Size(41, 13)
        Me.lbl_uName.TabIndex = 18
        Me.lbl_uName.Text = "uName"
        Me.lbl_uName.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Red
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.Location = New System.Drawing.Point(79, 282)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(151, 45)
        Me.Button2.TabIndex = 16
        Me.Button2.TabStop = False
        Me.Button2.Text = "בטל"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.ForestGreen
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button1.Location = New System.Drawing.Point(387, 282)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(151, 45)
        Me.Button1.TabIndex = 15
        Me.Button1.TabStop = False
        Me.Button1.Text = "אשר"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(482, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 24)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "סיסמא"
        '
        'txt_Password
        '
        Me.txt_Password.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Password.CustomInputTypeString = Nothing
        Me.txt_Password.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txt_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_Password.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txt_Password.IsValidated = False
        Me.txt_Password.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Password.Location = New System.Drawing.Point(79, 188)
        Me.txt_Password.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Password.MandatoryField = False
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Password.RegularExpression = Nothing
        Me.txt_Password.RegularExpressionErrorMessage = Nothing
        Me.txt_Password.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Password.ShowMessage = True
        Me.txt_Password.Size = New System.Drawing.Size(277, 29)
        Me.txt_Password.TabIndex = 13
        '
        'txt_Username
        '
        Me.txt_Username.AutoFormat = GarbeRio.KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_Username.CustomInputTypeString = Nothing
        Me.txt_Username.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txt_Username.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_Username.InputType = GarbeRio.KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txt_Username.IsValidated = False
        Me.txt_Username.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_Username.Location = New System.Drawing.Point(79, 132)
        Me.txt_Username.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_Username.MandatoryField = False
        Me.txt_Username.Name = "txt_Username"
        Me.txt_Username.Precision = GarbeRio.KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_Username.RegularExpression = Nothing
        Me.txt_Username.RegularExpressionErrorMessage = Nothing
        Me.txt_Username.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Username.ShowMessage = True
        Me.txt_Username.Size = New System.Drawing.Size(277, 29)
        Me.txt_Username.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(447, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "שם משתמש"
        '
        'lbl_Title
        '
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Title.Location = New System.Drawing.Point(79, 45)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(459, 68)
        Me.lbl_Title.TabIndex = 17
        Me.lbl_Title.Text = "Label3"
        '
        'Form_UsernamePassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(636, 374)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_UsernamePassword"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UsernamePasswordResults As System.Windows.Forms.Label
    Friend WithEvents lbl_uPassword As System.Windows.Forms.Label
    Friend WithEvents lbl_uName As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Password As GarbeRio.KTextBox
    Friend WithEvents txt_Username As GarbeRio.KTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
