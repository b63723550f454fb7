Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_AlrmHndl_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd2 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_SndTyp_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_InpTyp_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GrpEdit_Snd2 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_SndTyp_Snd2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_GrphEdit_Snd2 As System.Windows.Forms.Button
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN04 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN03 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN02 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN01 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents NumUpDwn_LowAlrm_Snd1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_VltLim_Unt2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_VltLim_Unt1 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_CurTrf As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_GnCTSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnCTPrm_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnCTPrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnCTPrm As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_NomVal2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnNomFrq2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomFrq2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomFrq2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVlt2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVlt2 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_VltUnbSts As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnUnBlVlt_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnUnBlVlt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnUnBlVlt As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnUnBlVlt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnBlAct As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_GnUnBlAct As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBx_Cnfg_Gens_CurUnbSts As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnUnBlCurAct As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_GnUnBlCurAct As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_GnUnBlCur_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnUnBlCur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnUnBlCur As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnUnBlCur As System.Windows.Forms.Label
    Friend WithEvents TbPg_MainsCnfgTmr As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgTmr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_Tmrs As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnLnWait_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOvrLd_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnLnWait_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLd_Tmr As System.Windows.Forms.NumericUpDown
End Class
End Namespace
