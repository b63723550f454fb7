Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Dc_Opt_RpmHighLim As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_RpmHighLim_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_RpmHighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Opt_RpmHighLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Opt_IdleSpeedRpm_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Opt_IdleSpeedRpm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Opt_IdleSpeedRpm As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Opt_IdleSpeedRpm As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Dc_Rectifier As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot1_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Rec_RecRpmDot1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Rec_RecRpmDot1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot1_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Rec_RecKwDot1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Rec_RecKwDot1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Rec_RecKwDot6_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot6 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Rec_RecKwDot6 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Rec_RecKwDot6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot6_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Rec_RecRpmDot6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Rec_RecRpmDot6 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot5_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot5 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Rec_RecKwDot5 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Rec_RecKwDot5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot5_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Rec_RecRpmDot5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Rec_RecRpmDot5 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot4_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot4 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Rec_RecKwDot4 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Rec_RecKwDot4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot4_Unit As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Rec_RecRpmDot4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Dc_Rec_RecRpmDot4 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Dc_Rec_RecRpmDot4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot3_Unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dc_Rec_RecKwDot3 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Dc_Rec_RecKwDot3 As System.Windows.Forms.TrackBar
End Class
End Namespace
