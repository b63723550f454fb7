Namespace D9001D
Partial Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TbPg_DevCnfgSchdl As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Schdl_SunAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_SatAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_FriAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_ThuAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_WedAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_TueAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_SunAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_SatAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_FriAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_ThuAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_WedAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_TueAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_MonAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_MonAllOn As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Cnfg_Mdl_WklySch As System.Windows.Forms.GroupBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sun As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sat As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Fri As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Thu As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Wed As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Tue As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Mon As System.Windows.Forms.Label
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Mon As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Sat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Fri As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Sun As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Thu As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Wed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Tue As System.Windows.Forms.Label
    Friend WithEvents TbPg_DevCnfgTime As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents GrpBx_Cnfg_Mdl_FnctMisc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_RvrsCTDir As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EmrBckUp As System.Windows.Forms.CheckBox
End Class
End Namespace
