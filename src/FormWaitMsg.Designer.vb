<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWaitMsg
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
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMSG
        '
        Me.lblMSG.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMSG.ForeColor = System.Drawing.Color.Teal
        Me.lblMSG.Location = New System.Drawing.Point(12, 12)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMSG.Size = New System.Drawing.Size(521, 200)
        Me.lblMSG.TabIndex = 0
        Me.lblMSG.Text = "נא להמתין..."
        Me.lblMSG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormWaitMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(545, 224)
        Me.Controls.Add(Me.lblMSG)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FormWaitMsg"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMSG As System.Windows.Forms.Label
End Class
