<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleanOldTokens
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
        Me.lblRemainingTokens = New System.Windows.Forms.Label()
        Me.lblUsedTokens = New System.Windows.Forms.Label()
        Me.lblTotalTokens = New System.Windows.Forms.Label()
        Me.cmbDays2Clean = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTerminalInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(623, 43)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "מחיקת אסימונים ישנים"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(398, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "מכסת אסימונים כללית"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(425, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "אסימונים בשימוש"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(392, 217)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "יתרת אסימונים לשימוש"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemainingTokens
        '
        Me.lblRemainingTokens.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblRemainingTokens.Location = New System.Drawing.Point(143, 217)
        Me.lblRemainingTokens.Name = "lblRemainingTokens"
        Me.lblRemainingTokens.Size = New System.Drawing.Size(145, 18)
        Me.lblRemainingTokens.TabIndex = 6
        Me.lblRemainingTokens.Text = "0"
        Me.lblRemainingTokens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUsedTokens
        '
        Me.lblUsedTokens.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblUsedTokens.Location = New System.Drawing.Point(143, 175)
        Me.lblUsedTokens.Name = "lblUsedTokens"
        Me.lblUsedTokens.Size = New System.Drawing.Size(145, 18)
        Me.lblUsedTokens.TabIndex = 5
        Me.lblUsedTokens.Text = "0"
        Me.lblUsedTokens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalTokens
        '
        Me.lblTotalTokens.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTotalTokens.Location = New System.Drawing.Point(143, 133)
        Me.lblTotalTokens.Name = "lblTotalTokens"
        Me.lblTotalTokens.Size = New System.Drawing.Size(145, 18)
        Me.lblTotalTokens.TabIndex = 4
        Me.lblTotalTokens.Text = "0"
        Me.lblTotalTokens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDays2Clean
        '
        Me.cmbDays2Clean.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDays2Clean.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbDays2Clean.FormattingEnabled = True
        Me.cmbDays2Clean.Items.AddRange(New Object() {"90", "180", "360"})
        Me.cmbDays2Clean.Location = New System.Drawing.Point(233, 271)
        Me.cmbDays2Clean.Name = "cmbDays2Clean"
        Me.cmbDays2Clean.Size = New System.Drawing.Size(55, 26)
        Me.cmbDays2Clean.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.Location = New System.Drawing.Point(341, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 18)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "מחק אסימונים שלא היו בשימוש"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.Location = New System.Drawing.Point(193, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 18)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "ימים"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTerminalInfo
        '
        Me.lblTerminalInfo.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTerminalInfo.ForeColor = System.Drawing.Color.Teal
        Me.lblTerminalInfo.Location = New System.Drawing.Point(12, 52)
        Me.lblTerminalInfo.Name = "lblTerminalInfo"
        Me.lblTerminalInfo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTerminalInfo.Size = New System.Drawing.Size(623, 43)
        Me.lblTerminalInfo.TabIndex = 10
        Me.lblTerminalInfo.Text = "מספר - שם מסוף"
        Me.lblTerminalInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(12, 353)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 40)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "בצע"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmCleanOldTokens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 405)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTerminalInfo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbDays2Clean)
        Me.Controls.Add(Me.lblRemainingTokens)
        Me.Controls.Add(Me.lblUsedTokens)
        Me.Controls.Add(Me.lblTotalTokens)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCleanOldTokens"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCleanOldTokens"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblRemainingTokens As System.Windows.Forms.Label
    Friend WithEvents lblUsedTokens As System.Windows.Forms.Label
    Friend WithEvents lblTotalTokens As System.Windows.Forms.Label
    Friend WithEvents cmbDays2Clean As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTerminalInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
