Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtExpiryJ5.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtExpiryJ5.RegularExpression = Nothing
        Me.txtExpiryJ5.RegularExpressionErrorMessage = Nothing
        Me.txtExpiryJ5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExpiryJ5.ShowMessage = False
        Me.txtExpiryJ5.Size = New System.Drawing.Size(97, 32)
        Me.txtExpiryJ5.TabIndex = 1517
        Me.ToolTip1.SetToolTip(Me.txtExpiryJ5, "3 ספרות בגב הכרטיס")
        Me.txtCardNumJ5.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCardNumJ5.BackColor = System.Drawing.Color.White
        Me.txtCardNumJ5.CustomInputTypeString = Nothing
        Me.txtCardNumJ5.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCardNumJ5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCardNumJ5.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtCardNumJ5.IsValidated = False
        Me.txtCardNumJ5.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCardNumJ5.Location = New System.Drawing.Point(32, 9)
        Me.txtCardNumJ5.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCardNumJ5.MandatoryField = False
        Me.txtCardNumJ5.MaxLength = 40
        Me.txtCardNumJ5.Name = "txtCardNumJ5"
        Me.txtCardNumJ5.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCardNumJ5.RegularExpression = Nothing
        Me.txtCardNumJ5.RegularExpressionErrorMessage = Nothing
        Me.txtCardNumJ5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCardNumJ5.ShowMessage = False
        Me.txtCardNumJ5.Size = New System.Drawing.Size(434, 32)
        Me.txtCardNumJ5.TabIndex = 1516
        Me.ToolTip1.SetToolTip(Me.txtCardNumJ5, "מספר כרטיס")
        Me.txtCvv2J5.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtCvv2J5.BackColor = System.Drawing.Color.White
        Me.txtCvv2J5.CustomInputTypeString = Nothing
        Me.txtCvv2J5.EnterFocusColor = System.Drawing.Color.Yellow
        Me.txtCvv2J5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtCvv2J5.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.txtCvv2J5.IsValidated = False
        Me.txtCvv2J5.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtCvv2J5.Location = New System.Drawing.Point(369, 89)
        Me.txtCvv2J5.MandatoryColor = System.Drawing.Color.Empty
        Me.txtCvv2J5.MandatoryField = False
        Me.txtCvv2J5.MaxLength = 4
        Me.txtCvv2J5.Name = "txtCvv2J5"
        Me.txtCvv2J5.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtCvv2J5.RegularExpression = Nothing
        Me.txtCvv2J5.RegularExpressionErrorMessage = Nothing
        Me.txtCvv2J5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCvv2J5.ShowMessage = False
        Me.txtCvv2J5.Size = New System.Drawing.Size(97, 32)
        Me.txtCvv2J5.TabIndex = 1518
        Me.ToolTip1.SetToolTip(Me.txtCvv2J5, "3 ספרות בגב הכרטיס")
        Me.KtxtTokenAltPAN.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtTokenAltPAN.CustomInputTypeString = Nothing
        Me.KtxtTokenAltPAN.EnterFocusColor = System.Drawing.Color.Empty
        Me.KtxtTokenAltPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.KtxtTokenAltPAN.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtTokenAltPAN.IsValidated = False
        Me.KtxtTokenAltPAN.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtTokenAltPAN.Location = New System.Drawing.Point(327, 193)
        Me.KtxtTokenAltPAN.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtTokenAltPAN.MandatoryField = False
        Me.KtxtTokenAltPAN.MaxLength = 16
        Me.KtxtTokenAltPAN.Name = "KtxtTokenAltPAN"
        Me.KtxtTokenAltPAN.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtTokenAltPAN.RegularExpression = Nothing
        Me.KtxtTokenAltPAN.RegularExpressionErrorMessage = Nothing
        Me.KtxtTokenAltPAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtTokenAltPAN.ShowMessage = False
        Me.KtxtTokenAltPAN.Size = New System.Drawing.Size(285, 31)
        Me.KtxtTokenAltPAN.TabIndex = 56
        Me.KtxtCardNumToken.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtCardNumToken.CustomInputTypeString = Nothing
        Me.KtxtCardNumToken.EnterFocusColor = System.Drawing.Color.Empty
        Me.KtxtCardNumToken.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.KtxtCardNumToken.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtCardNumToken.IsValidated = False
        Me.KtxtCardNumToken.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtCardNumToken.Location = New System.Drawing.Point(327, 84)
        Me.KtxtCardNumToken.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtCardNumToken.MandatoryField = False
        Me.KtxtCardNumToken.MaxLength = 16
        Me.KtxtCardNumToken.Name = "KtxtCardNumToken"
        Me.KtxtCardNumToken.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtCardNumToken.RegularExpression = Nothing
        Me.KtxtCardNumToken.RegularExpressionErrorMessage = Nothing
        Me.KtxtCardNumToken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtCardNumToken.ShowMessage = False
        Me.KtxtCardNumToken.Size = New System.Drawing.Size(285, 31)
        Me.KtxtCardNumToken.TabIndex = 54
        Me.txt_FlexTimeOut.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txt_FlexTimeOut.CustomInputTypeString = Nothing
        Me.txt_FlexTimeOut.EnterFocusColor = System.Drawing.Color.White
        Me.txt_FlexTimeOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txt_FlexTimeOut.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txt_FlexTimeOut.IsValidated = False
        Me.txt_FlexTimeOut.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txt_FlexTimeOut.Location = New System.Drawing.Point(621, 351)
        Me.txt_FlexTimeOut.MandatoryColor = System.Drawing.Color.Empty
        Me.txt_FlexTimeOut.MandatoryField = False
        Me.txt_FlexTimeOut.MaxLength = 2
        Me.txt_FlexTimeOut.Name = "txt_FlexTimeOut"
        Me.txt_FlexTimeOut.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txt_FlexTimeOut.RegularExpression = Nothing
        Me.txt_FlexTimeOut.RegularExpressionErrorMessage = Nothing
        Me.txt_FlexTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_FlexTimeOut.ShowMessage = True
        Me.txt_FlexTimeOut.Size = New System.Drawing.Size(50, 20)
        Me.txt_FlexTimeOut.TabIndex = 146
        Me.txt_FlexTimeOut.Text = "15"
        Me.txtPOSnum.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.txtPOSnum.CustomInputTypeString = Nothing
        Me.txtPOSnum.EnterFocusColor = System.Drawing.Color.White
        Me.txtPOSnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtPOSnum.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.IntegerNumeric
        Me.txtPOSnum.IsValidated = False
        Me.txtPOSnum.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPOSnum.Location = New System.Drawing.Point(621, 330)
        Me.txtPOSnum.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPOSnum.MandatoryField = False
        Me.txtPOSnum.MaxLength = 3
        Me.txtPOSnum.Name = "txtPOSnum"
        Me.txtPOSnum.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.txtPOSnum.RegularExpression = Nothing
        Me.txtPOSnum.RegularExpressionErrorMessage = Nothing
        Me.txtPOSnum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPOSnum.ShowMessage = True
        Me.txtPOSnum.Size = New System.Drawing.Size(50, 20)
        Me.txtPOSnum.TabIndex = 133
        Me.txtPOSnum.Text = "100"
        Me.KtxtVAT.AutoFormat = KTextBox.KTB_AUTOFORMAT_SETTINGS.None
        Me.KtxtVAT.CustomInputTypeString = Nothing
        Me.KtxtVAT.EnterFocusColor = System.Drawing.Color.White
        Me.KtxtVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.KtxtVAT.InputType = KTextBox.KTB_INPUTTYPES_SETTINGS.Normal
        Me.KtxtVAT.IsValidated = False
        Me.KtxtVAT.LeaveFocusColor = System.Drawing.Color.Empty
        Me.KtxtVAT.Location = New System.Drawing.Point(-17, 282)
        Me.KtxtVAT.MandatoryColor = System.Drawing.Color.Empty
        Me.KtxtVAT.MandatoryField = False
        Me.KtxtVAT.MaxLength = 5
        Me.KtxtVAT.Name = "KtxtVAT"
        Me.KtxtVAT.Precision = KTextBox.KTB_PRECISION_SETTINGS.None
        Me.KtxtVAT.RegularExpression = Nothing
        Me.KtxtVAT.RegularExpressionErrorMessage = Nothing
        Me.KtxtVAT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KtxtVAT.ShowMessage = True
        Me.KtxtVAT.Size = New System.Drawing.Size(61, 20)
        Me.KtxtVAT.TabIndex = 119
        Me.KtxtVAT.Visible = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(840, 636)
        Me.Controls.Add(Me.lblDB_ViewOnly)
        Me.Controls.Add(Me.lbl_AccountNum)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblSystemMessage)
        Me.Controls.Add(Me.lblBigDemoWarning)
        Me.Controls.Add(Me.pic_LockSys)
        Me.Controls.Add(Me.lblEMV_ErrorMSG)
        Me.Controls.Add(Me.lblPriorityJ)
        Me.Controls.Add(Me.lblQA)
        Me.Controls.Add(Me.lblSystemType)
        Me.Controls.Add(Me.lblDebuggerMode)
        Me.Controls.Add(Me.lblTerminalsNums)
        Me.Controls.Add(Me.lblDemoWarning)
        Me.Controls.Add(Me.lblWsURL)
        Me.Controls.Add(Me.lblUpdateFound)
        Me.Controls.Add(Me.lblInvSys)
        Me.Controls.Add(Me.lblLoadSW)
        Me.Controls.Add(Me.lblLicType)
        Me.Controls.Add(Me.lblRealTerminalNum)
        Me.Controls.Add(Me.chkLockTerminals)
        Me.Controls.Add(Me.cmbTerminalsList)
        Me.Controls.Add(Me.link2TELNERA)
        Me.Controls.Add(Me.lblTransID)
        Me.Controls.Add(Me.cmbTerminalsPasswords)
        Me.Controls.Add(Me.lblPriorityIntIN)
        Me.Controls.Add(Me.lblTerminalName)
        Me.Controls.Add(Me.lblPriorityLABEL)
        Me.Controls.Add(Me.cmbRealTerminalNum)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarbeRio-EMV"
        Me.TabControl1.ResumeLayout(False)
        Me.EMV.ResumeLayout(False)
        Me.EMV.PerformLayout()
        Me.PanelEMV_Regular.ResumeLayout(False)
        Me.PanelEMV_Regular.PerformLayout()
        CType(Me.btnEMV_ChangeDirection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Addendum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Takziv.ResumeLayout(False)
        Me.Pnl_Takziv.PerformLayout()
        Me.PanelEMV_Tashlumim.ResumeLayout(False)
        Me.PanelEMV_Tashlumim.PerformLayout()
        Me.PanelEMV_TransMsg.ResumeLayout(False)
        Me.TransResults.ResumeLayout(False)
        Me.TransResultsPanel.ResumeLayout(False)
        Me.TransResultsPanel.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ServerDB.ResumeLayout(False)
        Me.ServerDB.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDOWN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Extended.ResumeLayout(False)
        Me.Extended.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabTransFile.ResumeLayout(False)
        Me.TabTransFile.PerformLayout()
        CType(Me.DGV_EMV_HokLlines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabJ5.ResumeLayout(False)
        Me.TabJ5.PerformLayout()
        Me.panelHOKinit.ResumeLayout(False)
        Me.panelHOKinit.PerformLayout()
        Me.TabToken.ResumeLayout(False)
        Me.TabToken.PerformLayout()
        Me.TabClients.ResumeLayout(False)
        CType(Me.DGVCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabExport.ResumeLayout(False)
        Me.TabExport.PerformLayout()
        Me.Settings.ResumeLayout(False)
        Me.Settings.PerformLayout()
        Me.SettingsPanel.ResumeLayout(False)
        Me.SettingsPanel.PerformLayout()
        Me.Service.ResumeLayout(False)
        Me.Service.PerformLayout()
        Me.About.ResumeLayout(False)
        Me.About.PerformLayout()
        CType(Me.BrandPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrandPic_ValteVan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrandPic_RenvevikLin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrandPic_Telnera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_LockSys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
