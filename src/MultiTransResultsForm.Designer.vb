<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiTransResultsForm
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
        Me.lblHeaderOK = New System.Windows.Forms.Label()
        Me.lblOK = New System.Windows.Forms.Label()
        Me.lbOK = New System.Windows.Forms.ListBox()
        Me.lblOKfn = New System.Windows.Forms.Label()
        Me.lblHeaderFAIL = New System.Windows.Forms.Label()
        Me.lblFAIL = New System.Windows.Forms.Label()
        Me.lbFAIL = New System.Windows.Forms.ListBox()
        Me.lblFAILfn = New System.Windows.Forms.Label()
        Me.lblHeaderANS = New System.Windows.Forms.Label()
        Me.lblANSfn = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblHeaderOK
        '
        Me.lblHeaderOK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHeaderOK.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblHeaderOK.Location = New System.Drawing.Point(468, 9)
        Me.lblHeaderOK.Name = "lblHeaderOK"
        Me.lblHeaderOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHeaderOK.Size = New System.Drawing.Size(280, 25)
        Me.lblHeaderOK.TabIndex = 0
        Me.lblHeaderOK.Text = "עסקאות שעברו בהצלחה"
        Me.lblHeaderOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOK
        '
        Me.lblOK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblOK.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblOK.Location = New System.Drawing.Point(388, 9)
        Me.lblOK.Name = "lblOK"
        Me.lblOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOK.Size = New System.Drawing.Size(76, 25)
        Me.lblOK.TabIndex = 1
        Me.lblOK.Text = "0"
        Me.lblOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbOK
        '
        Me.lbOK.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbOK.FormattingEnabled = True
        Me.lbOK.HorizontalScrollbar = True
        Me.lbOK.IntegralHeight = False
        Me.lbOK.Location = New System.Drawing.Point(388, 40)
        Me.lbOK.Name = "lbOK"
        Me.lbOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbOK.Size = New System.Drawing.Size(360, 340)
        Me.lbOK.TabIndex = 2
        '
        'lblOKfn
        '
        Me.lblOKfn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblOKfn.Location = New System.Drawing.Point(388, 385)
        Me.lblOKfn.Name = "lblOKfn"
        Me.lblOKfn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOKfn.Size = New System.Drawing.Size(360, 30)
        Me.lblOKfn.TabIndex = 3
        Me.lblOKfn.Text = ""
        Me.lblOKfn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeaderFAIL
        '
        Me.lblHeaderFAIL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHeaderFAIL.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHeaderFAIL.Location = New System.Drawing.Point(92, 9)
        Me.lblHeaderFAIL.Name = "lblHeaderFAIL"
        Me.lblHeaderFAIL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHeaderFAIL.Size = New System.Drawing.Size(280, 25)
        Me.lblHeaderFAIL.TabIndex = 4
        Me.lblHeaderFAIL.Text = "עסקאות שנכשלו"
        Me.lblHeaderFAIL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFAIL
        '
        Me.lblFAIL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFAIL.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblFAIL.Location = New System.Drawing.Point(12, 9)
        Me.lblFAIL.Name = "lblFAIL"
        Me.lblFAIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFAIL.Size = New System.Drawing.Size(76, 25)
        Me.lblFAIL.TabIndex = 5
        Me.lblFAIL.Text = "0"
        Me.lblFAIL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbFAIL
        '
        Me.lbFAIL.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbFAIL.FormattingEnabled = True
        Me.lbFAIL.HorizontalScrollbar = True
        Me.lbFAIL.IntegralHeight = False
        Me.lbFAIL.Location = New System.Drawing.Point(12, 40)
        Me.lbFAIL.Name = "lbFAIL"
        Me.lbFAIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbFAIL.Size = New System.Drawing.Size(360, 340)
        Me.lbFAIL.TabIndex = 6
        '
        'lblFAILfn
        '
        Me.lblFAILfn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFAILfn.Location = New System.Drawing.Point(12, 385)
        Me.lblFAILfn.Name = "lblFAILfn"
        Me.lblFAILfn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFAILfn.Size = New System.Drawing.Size(360, 30)
        Me.lblFAILfn.TabIndex = 7
        Me.lblFAILfn.Text = ""
        Me.lblFAILfn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeaderANS
        '
        Me.lblHeaderANS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHeaderANS.Location = New System.Drawing.Point(628, 420)
        Me.lblHeaderANS.Name = "lblHeaderANS"
        Me.lblHeaderANS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHeaderANS.Size = New System.Drawing.Size(120, 20)
        Me.lblHeaderANS.TabIndex = 8
        Me.lblHeaderANS.Text = "קובץ תשובות"
        Me.lblHeaderANS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblANSfn
        '
        Me.lblANSfn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblANSfn.Location = New System.Drawing.Point(12, 420)
        Me.lblANSfn.Name = "lblANSfn"
        Me.lblANSfn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblANSfn.Size = New System.Drawing.Size(610, 20)
        Me.lblANSfn.TabIndex = 9
        Me.lblANSfn.Text = ""
        Me.lblANSfn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnClose.Location = New System.Drawing.Point(648, 450)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 40)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "סגור"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'MultiTransResultsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblANSfn)
        Me.Controls.Add(Me.lblHeaderANS)
        Me.Controls.Add(Me.lblFAILfn)
        Me.Controls.Add(Me.lbFAIL)
        Me.Controls.Add(Me.lblFAIL)
        Me.Controls.Add(Me.lblHeaderFAIL)
        Me.Controls.Add(Me.lblOKfn)
        Me.Controls.Add(Me.lbOK)
        Me.Controls.Add(Me.lblOK)
        Me.Controls.Add(Me.lblHeaderOK)
        Me.AcceptButton = Me.btnClose
        Me.CancelButton = Me.btnClose
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "תוצאות קובץ מרובה עסקאות"
        Me.Name = "MultiTransResultsForm"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHeaderOK As System.Windows.Forms.Label
    Friend WithEvents lblOK As System.Windows.Forms.Label
    Friend WithEvents lbOK As System.Windows.Forms.ListBox
    Friend WithEvents lblOKfn As System.Windows.Forms.Label
    Friend WithEvents lblHeaderFAIL As System.Windows.Forms.Label
    Friend WithEvents lblFAIL As System.Windows.Forms.Label
    Friend WithEvents lbFAIL As System.Windows.Forms.ListBox
    Friend WithEvents lblFAILfn As System.Windows.Forms.Label
    Friend WithEvents lblHeaderANS As System.Windows.Forms.Label
    Friend WithEvents lblANSfn As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
