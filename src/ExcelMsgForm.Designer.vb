<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcelMsgForm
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
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblXLfn = New System.Windows.Forms.Label()
        Me.btnOpenXL = New System.Windows.Forms.Button()
        Me.btnSendMail = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHeader.Location = New System.Drawing.Point(12, 9)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(478, 36)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "יצוא נתונים לאקסל הסתיים בהצלחה"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblMsg.Location = New System.Drawing.Point(12, 71)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(478, 102)
        Me.lblMsg.TabIndex = 2
        Me.lblMsg.Text = "כותרת"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(390, 230)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 40)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "סגור"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblXLfn
        '
        Me.lblXLfn.Location = New System.Drawing.Point(18, 294)
        Me.lblXLfn.Name = "lblXLfn"
        Me.lblXLfn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXLfn.Size = New System.Drawing.Size(475, 16)
        Me.lblXLfn.TabIndex = 6
        Me.lblXLfn.Text = "Label1"
        '
        'btnOpenXL
        '
        Me.btnOpenXL.Location = New System.Drawing.Point(12, 230)
        Me.btnOpenXL.Name = "btnOpenXL"
        Me.btnOpenXL.Size = New System.Drawing.Size(100, 40)
        Me.btnOpenXL.TabIndex = 7
        Me.btnOpenXL.Text = "פתח באקסל"
        Me.btnOpenXL.UseVisualStyleBackColor = True
        '
        'btnSendMail
        '
        Me.btnSendMail.Location = New System.Drawing.Point(118, 230)
        Me.btnSendMail.Name = "btnSendMail"
        Me.btnSendMail.Size = New System.Drawing.Size(100, 40)
        Me.btnSendMail.TabIndex = 8
        Me.btnSendMail.Text = "שלח בדוא""ל"
        Me.btnSendMail.UseVisualStyleBackColor = True
        '
        'ExcelMsgForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(502, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSendMail)
        Me.Controls.Add(Me.btnOpenXL)
        Me.Controls.Add(Me.lblXLfn)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ExcelMsgForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblXLfn As System.Windows.Forms.Label
    Friend WithEvents btnOpenXL As System.Windows.Forms.Button
    Friend WithEvents btnSendMail As System.Windows.Forms.Button
End Class
