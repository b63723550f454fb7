Namespace D9001D
Partial Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_LowWarn_Snd2 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_HighWarnEnb_Snd2 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowAlrm_Snd2 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LowWarnEnb_Snd2 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_AlrmUnit2_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowAlrm_Snd2 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Str_Snd2 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_HighAlrm_Snd2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_LowAlrm_Snd2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrName_Snd2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_SndName_Snd2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_StrHiAlrm_Snd2 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Alrm_Snd2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_AlrmTyp_Snd2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_AlrmHndl_Snd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_AlrmTyp_Snd2 As System.Windows.Forms.Label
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
End Class
End Namespace
