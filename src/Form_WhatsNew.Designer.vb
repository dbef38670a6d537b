<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_WhatsNew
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
        Me.rtb_TextBox = New System.Windows.Forms.RichTextBox()
        Me.chk_DontShowAgain = New System.Windows.Forms.CheckBox()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'rtb_TextBox
        '
        Me.rtb_TextBox.BackColor = System.Drawing.Color.White
        Me.rtb_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtb_TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rtb_TextBox.Location = New System.Drawing.Point(33, 50)
        Me.rtb_TextBox.Margin = New System.Windows.Forms.Padding(5)
        Me.rtb_TextBox.Name = "rtb_TextBox"
        Me.rtb_TextBox.ReadOnly = True
        Me.rtb_TextBox.Size = New System.Drawing.Size(825, 588)
        Me.rtb_TextBox.TabIndex = 0
        Me.rtb_TextBox.Text = ""
        '
        'chk_DontShowAgain
        '
        Me.chk_DontShowAgain.AutoSize = True
        Me.chk_DontShowAgain.Location = New System.Drawing.Point(33, 667)
        Me.chk_DontShowAgain.Name = "chk_DontShowAgain"
        Me.chk_DontShowAgain.Size = New System.Drawing.Size(93, 17)
        Me.chk_DontShowAgain.TabIndex = 1
        Me.chk_DontShowAgain.Text = "אל תציג שוב"
        Me.chk_DontShowAgain.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(783, 663)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "סגור"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'lbl_Header
        '
        Me.lbl_Header.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl_Header.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_Header.Location = New System.Drawing.Point(33, 6)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Size = New System.Drawing.Size(825, 38)
        Me.lbl_Header.TabIndex = 3
        Me.lbl_Header.Text = "כותרת"
        Me.lbl_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_WhatsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(891, 701)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.chk_DontShowAgain)
        Me.Controls.Add(Me.rtb_TextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_WhatsNew"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtb_TextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents chk_DontShowAgain As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
End Class
