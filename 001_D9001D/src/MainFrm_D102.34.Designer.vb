Namespace D9001D
Partial Class MainFrm_D102
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Cnfg_WklySch_Wed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Tue As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_LclTmZn As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_LclTmZn_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Tm_LclTmZn As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Cnfg_DtLog_Period As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_DtLogPeriod_Unt As System.Windows.Forms.Label

End Class
End Namespace
