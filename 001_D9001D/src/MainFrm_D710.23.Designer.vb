Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Cnfg_GnNomVlt1 As System.Windows.Forms.Label
    Friend WithEvents TbPg_GensCnfgCnt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_ConTyp As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Gens_PhsOrdr As System.Windows.Forms.CheckBox
    Friend WithEvents PctrBx_Cnfg_Gens_ConTyp As System.Windows.Forms.PictureBox
    Friend WithEvents CmbBx_Cnfg_Gens_ConTyp As System.Windows.Forms.ComboBox
    Friend WithEvents TrckBr_Cnfg_GnNomFrq2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVlt2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnVltTrns As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnVltHys As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnCTSec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCTSec_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnCTSec As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCTPrm As System.Windows.Forms.TrackBar
    Friend WithEvents TbPg_MainsCnfgCnt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mains_ConTyp As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Mains_PhsOrdr As System.Windows.Forms.CheckBox
    Friend WithEvents PctrBx_Cnfg_Mains_ConTyp As System.Windows.Forms.PictureBox
    Friend WithEvents CmbBx_Cnfg_Mains_ConTyp As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBx_Cnfg_Eng_Tmrs As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_IdlSpd_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Chk_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_IdlSpd_Tmr As System.Windows.Forms.NumericUpDown
End Class
End Namespace
