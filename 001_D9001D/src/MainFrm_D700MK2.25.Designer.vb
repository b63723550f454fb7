Namespace D9001D
Partial Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_Chk_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_IdlSpd_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Chk_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_IdlSpd_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Chk_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_StpSlnd_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_StpSlnd_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_StpSlnd_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_StpSlnd_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FlWait_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_RpmFail_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlWait_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_ColDwn_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_FlWait_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_RpmFail_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_FlWait_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EngHt_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_RpmFail_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_WtSqCrnk_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_RpmFail_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Crnk_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ColDwn_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EngHt_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WtSqCrnk_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Crnk_Tmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_ColDwn_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_EngHt_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_WtSqCrnk_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Crnk_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_ColDwn_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_EngHt_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_WtSqCrnk_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Crnk_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Prht_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Prht_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Prht_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Prht_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg__GsSlnd_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IdlHldOf_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg__GsSlnd_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_IdlHldOf_Tmr As System.Windows.Forms.NumericUpDown
End Class
End Namespace
