Namespace D9001D
Partial Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    Friend WithEvents DtTmPckr_ExrStrTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_Cnfg_MdExrWk As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrWk1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk4 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_ExrStrTm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ExrDrtTm As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay6 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk6 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay4 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_MdExrDay As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay2 As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_Cnfg_MdExrOnLd As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_MdExrEnb As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_MdExrPrd As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_MdExrPrd As System.Windows.Forms.Label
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
End Class
End Namespace
