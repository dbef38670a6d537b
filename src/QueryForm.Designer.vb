<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryForm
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkEnd = New System.Windows.Forms.CheckBox()
        Me.chkStart = New System.Windows.Forms.CheckBox()
        Me.dpEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dpStart = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Header1 = New System.Windows.Forms.Label()
        Me.txtPrivRef = New System.Windows.Forms.TextBox()
        Me.txtSumStart = New System.Windows.Forms.TextBox()
        Me.txtSumEnd = New System.Windows.Forms.TextBox()
        Me.txtCardNum = New System.Windows.Forms.TextBox()
        Me.txtTransID = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVirtualTerminalNUM = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(432, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 18)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = " עד סכום"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label6.Location = New System.Drawing.Point(418, 273)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 18)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "החל מסכום"
        '
        'chkEnd
        '
        Me.chkEnd.AutoSize = True
        Me.chkEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkEnd.Location = New System.Drawing.Point(353, 228)
        Me.chkEnd.Name = "chkEnd"
        Me.chkEnd.Size = New System.Drawing.Size(15, 14)
        Me.chkEnd.TabIndex = 47
        Me.chkEnd.TabStop = False
        Me.chkEnd.UseVisualStyleBackColor = True
        '
        'chkStart
        '
        Me.chkStart.AutoSize = True
        Me.chkStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkStart.Location = New System.Drawing.Point(353, 202)
        Me.chkStart.Name = "chkStart"
        Me.chkStart.Size = New System.Drawing.Size(15, 14)
        Me.chkStart.TabIndex = 46
        Me.chkStart.TabStop = False
        Me.chkStart.UseVisualStyleBackColor = True
        '
        'dpEnd
        '
        Me.dpEnd.Location = New System.Drawing.Point(118, 228)
        Me.dpEnd.Name = "dpEnd"
        Me.dpEnd.Size = New System.Drawing.Size(229, 20)
        Me.dpEnd.TabIndex = 53
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(422, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 18)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = " עד תאריך"
        '
        'dpStart
        '
        Me.dpStart.Location = New System.Drawing.Point(118, 202)
        Me.dpStart.Name = "dpStart"
        Me.dpStart.Size = New System.Drawing.Size(229, 20)
        Me.dpStart.TabIndex = 52
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(408, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 18)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "החל מתאריך"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(388, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 18)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "אסמכתא פרטית"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(315, 456)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(119, 34)
        Me.btnCancel.TabIndex = 40
        Me.btnCancel.Text = "בטל"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(409, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 18)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "מספר כרטיס"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(155, 456)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(119, 34)
        Me.btnOK.TabIndex = 38
        Me.btnOK.Text = "אשר"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Header1
        '
        Me.Header1.AutoSize = True
        Me.Header1.BackColor = System.Drawing.Color.Transparent
        Me.Header1.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Header1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Header1.Location = New System.Drawing.Point(53, 9)
        Me.Header1.Name = "Header1"
        Me.Header1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Header1.Size = New System.Drawing.Size(506, 33)
        Me.Header1.TabIndex = 37
        Me.Header1.Text = "סינון נתונים לשליפה מבסיס הנתונים"
        '
        'txtPrivRef
        '
        Me.txtPrivRef.Location = New System.Drawing.Point(118, 160)
        Me.txtPrivRef.MaxLength = 19
        Me.txtPrivRef.Name = "txtPrivRef"
        Me.txtPrivRef.Size = New System.Drawing.Size(229, 20)
        Me.txtPrivRef.TabIndex = 51
        '
        'txtSumStart
        '
        Me.txtSumStart.Location = New System.Drawing.Point(247, 273)
        Me.txtSumStart.MaxLength = 10
        Me.txtSumStart.Name = "txtSumStart"
        Me.txtSumStart.Size = New System.Drawing.Size(100, 20)
        Me.txtSumStart.TabIndex = 54
        '
        'txtSumEnd
        '
        Me.txtSumEnd.Location = New System.Drawing.Point(247, 299)
        Me.txtSumEnd.MaxLength = 10
        Me.txtSumEnd.Name = "txtSumEnd"
        Me.txtSumEnd.Size = New System.Drawing.Size(100, 20)
        Me.txtSumEnd.TabIndex = 55
        '
        'txtCardNum
        '
        Me.txtCardNum.Location = New System.Drawing.Point(247, 132)
        Me.txtCardNum.MaxLength = 4
        Me.txtCardNum.Name = "txtCardNum"
        Me.txtCardNum.Size = New System.Drawing.Size(100, 20)
        Me.txtCardNum.TabIndex = 50
        '
        'txtTransID
        '
        Me.txtTransID.Location = New System.Drawing.Point(53, 339)
        Me.txtTransID.MaxLength = 36
        Me.txtTransID.Name = "txtTransID"
        Me.txtTransID.Size = New System.Drawing.Size(294, 20)
        Me.txtTransID.TabIndex = 56
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label7.Location = New System.Drawing.Point(413, 339)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 18)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "מזהה עסקה"
        '
        'txtVirtualTerminalNUM
        '
        Me.txtVirtualTerminalNUM.Location = New System.Drawing.Point(247, 403)
        Me.txtVirtualTerminalNUM.MaxLength = 7
        Me.txtVirtualTerminalNUM.Name = "txtVirtualTerminalNUM"
        Me.txtVirtualTerminalNUM.Size = New System.Drawing.Size(100, 20)
        Me.txtVirtualTerminalNUM.TabIndex = 57
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.Location = New System.Drawing.Point(416, 403)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 18)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "מסוף מבצע"
        '
        'txtUID
        '
        Me.txtUID.Location = New System.Drawing.Point(53, 365)
        Me.txtUID.MaxLength = 36
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(294, 20)
        Me.txtUID.TabIndex = 58
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.Location = New System.Drawing.Point(422, 365)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(71, 18)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "מזהה UID"
        '
        'QueryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Wheat
        Me.ClientSize = New System.Drawing.Size(608, 527)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtUID)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVirtualTerminalNUM)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTransID)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCardNum)
        Me.Controls.Add(Me.txtSumEnd)
        Me.Controls.Add(Me.txtSumStart)
        Me.Controls.Add(Me.txtPrivRef)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkEnd)
        Me.Controls.Add(Me.chkStart)
        Me.Controls.Add(Me.dpEnd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dpStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Header1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "QueryForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkEnd As System.Windows.Forms.CheckBox
    Friend WithEvents chkStart As System.Windows.Forms.CheckBox
    Friend WithEvents dpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Header1 As System.Windows.Forms.Label
    Friend WithEvents txtPrivRef As System.Windows.Forms.TextBox
    Friend WithEvents txtSumStart As System.Windows.Forms.TextBox
    Friend WithEvents txtSumEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtCardNum As System.Windows.Forms.TextBox
    Friend WithEvents txtTransID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVirtualTerminalNUM As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtUID As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
