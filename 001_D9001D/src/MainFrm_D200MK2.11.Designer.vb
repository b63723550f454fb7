Namespace D9001D
Partial Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_GnVltTrns As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_Hyst As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnVltHys_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnVltHys As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnVltHys As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mains_VltFail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MnVltFl_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MnVltFl As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MnVltFl As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MnVltFl As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mains_FrqFail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_FrqFlTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FrqFlTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FrqFlTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FrqFlTmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnVltFlTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnVltFlTmr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_FrqFail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnFrqFlTmr_Val As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnFrqFlTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnFrqFlTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnFrqFlTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOvrLdTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOvrLdTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnOvrLdTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnRvPwTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnRvPwTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnRvPwTmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnRvPwTmr As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Gens_VltFail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnVltFlTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnVltFlTmr As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Eng_BatVltFail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_VFlTmr_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_VFlTmr_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_VFlTmr_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_VFlTmr_Bat As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_NomVal1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_GnNomFrq1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVlt1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomFrq1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomFrq1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomFrq1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVlt1 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
