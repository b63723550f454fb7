Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_MdExrDay6 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrWk6 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk5 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk4 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay2 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrWk2 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_Cnfg_MdExrWk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ExrStrTm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ExrDrtTm As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk1 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_Cnfg_MdExrDay As System.Windows.Forms.Label
    Friend WithEvents TbPg_DevCnfgTime As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChckBx_Cnfg_WebPrgrm As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_GprsGtWyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EthrntGtwyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_ComCnfgEmail As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_EMail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_EMailAtA3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAtA2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailAdrs3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs2 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_EMailOnIPChng As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_EMailAtA1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs1 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_PingPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_PingPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_PingPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_PingPeriod As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_Smtp As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer1 As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
