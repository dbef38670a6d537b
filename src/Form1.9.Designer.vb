Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkUsernamePassword As System.Windows.Forms.CheckBox
    Friend WithEvents btnUsernamePassword As System.Windows.Forms.Button
    Friend WithEvents pic_LockSys As System.Windows.Forms.PictureBox
    Friend WithEvents chkDefaultCNP As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ReloadFileTransResults As System.Windows.Forms.Button
    Friend WithEvents lbl_TransID As System.Windows.Forms.Label
    Friend WithEvents lbl_tPassword As System.Windows.Forms.Label
    Friend WithEvents chkNoWhatsNew As System.Windows.Forms.CheckBox
    Friend WithEvents btn_DefaultFileFolder As System.Windows.Forms.Button
    Friend WithEvents txt_DefaultFileFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSystemMessage As System.Windows.Forms.Label
    Friend WithEvents btn_LocateIdentifyPinPad As System.Windows.Forms.Button
    Friend WithEvents btn_DeletePinPadINI As System.Windows.Forms.Button
    Friend WithEvents lbl_PrivRefWarn As System.Windows.Forms.Label
    Friend WithEvents btn_Zeev As System.Windows.Forms.Button
    Friend WithEvents btn_FlexInquiry As System.Windows.Forms.Button
    Friend WithEvents chk_FLEX_Reminder As System.Windows.Forms.CheckBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txt_FlexTimeOut As GarbeRio.KTextBox
    Friend WithEvents lbl_FlexReminder As System.Windows.Forms.Label
    Friend WithEvents chk_FLEX_Server As System.Windows.Forms.CheckBox
    Friend WithEvents Pnl_Takziv As System.Windows.Forms.Panel
    Friend WithEvents btn_TakzivOK As System.Windows.Forms.Button
    Friend WithEvents txt_TakzivNum As GarbeRio.KTextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lbl_TakzivName As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_PrivateRemark As System.Windows.Forms.Label
    Friend WithEvents btn_Addendum As System.Windows.Forms.PictureBox
    Friend WithEvents btnEMV_ChangeDirection As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_CardName As System.Windows.Forms.Label
    Friend WithEvents radio_ByAccount As System.Windows.Forms.RadioButton
    Friend WithEvents radio_ByTerminal As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_AccountNum As System.Windows.Forms.Label
    Friend WithEvents lblExternalFile As System.Windows.Forms.Label

End Class
