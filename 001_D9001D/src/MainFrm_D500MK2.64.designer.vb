Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Rec_RecKwDot3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot3_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Rec_RecRpmDot3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Rec_RecRpmDot3 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot2_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Rec_RecKwDot2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Rec_RecKwDot2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot2_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Rec_RecRpmDot2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Rec_RecRpmDot2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot2 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Dc_PID As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Dc_PID_DGain_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_PID_DGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_PID_DGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_PID_DGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_PID_IGain_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_PID_IGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_PID_IGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_PID_IGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_PID_PGain_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_PID_PGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_PID_PGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_PID_PGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_PID_VoltGGain_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_PID_VoltGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_PID_VoltGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_PID_VoltGGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_PID_RpmGGain_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_PID_RpmGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_PID_RpmGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_PID_RpmGGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_PID_CurrGGain_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_PID_CurrGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_PID_CurrGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_PID_CurrGGain As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Dc_Alarm As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Dc_Alarm_HighVoltShut_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_Alarm_HighVoltShut As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Alarm_HighVoltShut As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Alarm_HighVoltShut As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Alarm_HighVoltWarn_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDw_Alarm_HighVoltWarn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Alarm_HighVoltWarn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Alarm_HighVoltWarn As System.Windows.Forms.Label
End Class
End Namespace
