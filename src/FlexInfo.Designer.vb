<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlexInfo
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbl_TerminalID = New System.Windows.Forms.Label()
        Me.lbl_Server = New System.Windows.Forms.Label()
        Me.lbl_SHVA_TerminalNum = New System.Windows.Forms.Label()
        Me.lbl_SHVA_TerminalName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_TerminalNum = New System.Windows.Forms.Label()
        Me.lbl_TerminalPassword = New System.Windows.Forms.Label()
        Me.lbl_WaitMsg = New System.Windows.Forms.Label()
        Me.lbl_Time = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(378, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "מזהה מסוף"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(378, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "הגדרת שרת"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(377, 230)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "מספר מסוף"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(390, 283)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "שם מסוף"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button1.Location = New System.Drawing.Point(79, 376)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 42)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "רענן"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbl_TerminalID
        '
        Me.lbl_TerminalID.AutoSize = True
        Me.lbl_TerminalID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_TerminalID.Location = New System.Drawing.Point(76, 124)
        Me.lbl_TerminalID.Name = "lbl_TerminalID"
        Me.lbl_TerminalID.Size = New System.Drawing.Size(98, 18)
        Me.lbl_TerminalID.TabIndex = 5
        Me.lbl_TerminalID.Text = "lbl_TerminalID"
        '
        'lbl_Server
        '
        Me.lbl_Server.AutoSize = True
        Me.lbl_Server.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Server.Location = New System.Drawing.Point(76, 177)
        Me.lbl_Server.Name = "lbl_Server"
        Me.lbl_Server.Size = New System.Drawing.Size(71, 18)
        Me.lbl_Server.TabIndex = 6
        Me.lbl_Server.Text = "lbl_Server"
        '
        'lbl_SHVA_TerminalNum
        '
        Me.lbl_SHVA_TerminalNum.AutoSize = True
        Me.lbl_SHVA_TerminalNum.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_SHVA_TerminalNum.Location = New System.Drawing.Point(76, 230)
        Me.lbl_SHVA_TerminalNum.Name = "lbl_SHVA_TerminalNum"
        Me.lbl_SHVA_TerminalNum.Size = New System.Drawing.Size(155, 18)
        Me.lbl_SHVA_TerminalNum.TabIndex = 7
        Me.lbl_SHVA_TerminalNum.Text = "lbl_SHVA_TerminalNum"
        '
        'lbl_SHVA_TerminalName
        '
        Me.lbl_SHVA_TerminalName.AutoSize = True
        Me.lbl_SHVA_TerminalName.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_SHVA_TerminalName.Location = New System.Drawing.Point(76, 283)
        Me.lbl_SHVA_TerminalName.Name = "lbl_SHVA_TerminalName"
        Me.lbl_SHVA_TerminalName.Size = New System.Drawing.Size(162, 18)
        Me.lbl_SHVA_TerminalName.TabIndex = 8
        Me.lbl_SHVA_TerminalName.Text = "lbl_SHVA_TerminalName"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label5.Location = New System.Drawing.Point(12, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(511, 38)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "תיחקור מסופון FLEX"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TerminalNum
        '
        Me.lbl_TerminalNum.AutoSize = True
        Me.lbl_TerminalNum.Location = New System.Drawing.Point(212, 376)
        Me.lbl_TerminalNum.Name = "lbl_TerminalNum"
        Me.lbl_TerminalNum.Size = New System.Drawing.Size(85, 13)
        Me.lbl_TerminalNum.TabIndex = 10
        Me.lbl_TerminalNum.Text = "lbl_TerminalNum"
        Me.lbl_TerminalNum.Visible = False
        '
        'lbl_TerminalPassword
        '
        Me.lbl_TerminalPassword.AutoSize = True
        Me.lbl_TerminalPassword.Location = New System.Drawing.Point(303, 376)
        Me.lbl_TerminalPassword.Name = "lbl_TerminalPassword"
        Me.lbl_TerminalPassword.Size = New System.Drawing.Size(109, 13)
        Me.lbl_TerminalPassword.TabIndex = 11
        Me.lbl_TerminalPassword.Text = "lbl_TerminalPassword"
        Me.lbl_TerminalPassword.Visible = False
        '
        'lbl_WaitMsg
        '
        Me.lbl_WaitMsg.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_WaitMsg.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_WaitMsg.Location = New System.Drawing.Point(12, 322)
        Me.lbl_WaitMsg.Name = "lbl_WaitMsg"
        Me.lbl_WaitMsg.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_WaitMsg.Size = New System.Drawing.Size(511, 38)
        Me.lbl_WaitMsg.TabIndex = 12
        Me.lbl_WaitMsg.Text = "מתחקר מסופון FLEX. נא להמתין..."
        Me.lbl_WaitMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_WaitMsg.Visible = False
        '
        'lbl_Time
        '
        Me.lbl_Time.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Time.Location = New System.Drawing.Point(215, 400)
        Me.lbl_Time.Name = "lbl_Time"
        Me.lbl_Time.Size = New System.Drawing.Size(302, 18)
        Me.lbl_Time.TabIndex = 13
        Me.lbl_Time.Text = "0:0:0"
        Me.lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlexInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 435)
        Me.Controls.Add(Me.lbl_Time)
        Me.Controls.Add(Me.lbl_WaitMsg)
        Me.Controls.Add(Me.lbl_TerminalPassword)
        Me.Controls.Add(Me.lbl_TerminalNum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl_SHVA_TerminalName)
        Me.Controls.Add(Me.lbl_SHVA_TerminalNum)
        Me.Controls.Add(Me.lbl_Server)
        Me.Controls.Add(Me.lbl_TerminalID)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FlexInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FlexInfo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbl_TerminalID As System.Windows.Forms.Label
    Friend WithEvents lbl_Server As System.Windows.Forms.Label
    Friend WithEvents lbl_SHVA_TerminalNum As System.Windows.Forms.Label
    Friend WithEvents lbl_SHVA_TerminalName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_TerminalNum As System.Windows.Forms.Label
    Friend WithEvents lbl_TerminalPassword As System.Windows.Forms.Label
    Friend WithEvents lbl_WaitMsg As System.Windows.Forms.Label
    Friend WithEvents lbl_Time As System.Windows.Forms.Label
End Class
