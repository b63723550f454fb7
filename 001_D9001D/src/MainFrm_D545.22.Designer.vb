Namespace D9001D
Partial Class MainFrm_D545
	Inherits System.Windows.Forms.Form

    Friend WithEvents GrpBx_Cnfg_Gens_OvrLd As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnOvrLdLDmp_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdLDmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOvrLdLDmp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnOvrLdLDmp As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_RevPow As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnRvPwLdDmp_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnRvPwLdDmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnRvPwLdDmp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnRvPwLdDmp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnRvPwWrn_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnRvPwWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnRvPwWrn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnRvPwWrn As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_VltTrf As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_GnVltTrns As System.Windows.Forms.NumericUpDown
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
End Class
End Namespace
