Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_GnOvrLd_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnLnWait_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLd_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLnWait_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOvrLd_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnRevPow_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnRevPow_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnRevPow_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnRevPow_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnFrqFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnFrqFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnFrqFl_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnVltFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnFrqFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnVltFl_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnVltFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mains_Tmrs As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MnFrqFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MnFrqFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MnFrqFl_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_MnVltFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_MnFrqFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_MnVltFl_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MnVltFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_Dlys As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnLdAdSb_Dly_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdAd_Dly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnLdAdSb_Dly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnLdAdSb_Dly As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnLdAd_Dly As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnLdAdSb_Dly As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnLdAd_Dly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdAd_Dly As System.Windows.Forms.Label

    Friend WithEvents TbPg_EngineCnfgTmr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_Over As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnOvrCurAct As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_GnOvrCurAct As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_GnOvrCur1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnOvrCur1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOvrCur1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnOvrCur1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOvrCurMul As System.Windows.Forms.Label
End Class
End Namespace
