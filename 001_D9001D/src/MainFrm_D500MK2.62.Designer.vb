Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChckBx_Dc_UncontrolledChargeActive As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Dc_Opt_MustStartVolt_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_MustStartVolt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Opt_MustStartVolt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Opt_MustStartVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Opt_StartChangeTimeThreshold_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_StartChangeTimeThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Opt_StartChangeTimeThreshold As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_StartChangeTimeThreshold As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Opt_MaxChargeCurrent As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_MaxChargeCurrent_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_MaxChargeCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Opt_MaxChargeCurrent As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Opt_MaxChargeTime As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_MaxChargeTime_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_MaxChargeTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Opt_MaxChargeTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_NomChargeVoltage_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_NomChargeVoltage As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Opt_NomChargeVoltage As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Opt_NomChargeVoltage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Opt_MaxBatTemp_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_MaxBatTemp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Opt_MaxBatTemp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_MAxBatTemp As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Dc_Opt_Boost As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Dc_Opt_StopCurrPer_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_StopCurrPer As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Opt_StopCurrPer As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_StopCurrPer As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_NomBoostVolt_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_NomBoostVolt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Opt_NomBoostVolt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Opt_NomBoostVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Opt_BoostExecTime As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_BoostExecTime_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_BoostExecTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Opt_BoostExecTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_BoostStartCurrent_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_BoostStartCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Opt_BoostStartCurrent As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_BoostStartCurrent As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Dc_Opt_BoostEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Dc_Opt_RPM As System.Windows.Forms.GroupBox

End Class
End Namespace
