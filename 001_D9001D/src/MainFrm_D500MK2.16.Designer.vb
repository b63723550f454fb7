Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GrpBx_AlrmLvl_Snd4 As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_HighAlrm_Snd4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_HighAlrm_Snd4 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_HighWarn_Snd4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_HighAlrmEnb_Snd4 As System.Windows.Forms.CheckBox
    Friend WithEvents NumUpDwn_LowWarn_Snd4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_HighWarn_Snd4 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_LowAlrm_Snd4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_LowAlrmEnb_Snd4 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowWarn_Snd4 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_HighWarnEnb_Snd4 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowAlrm_Snd4 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LowWarnEnb_Snd4 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_AlrmUnit2_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd4 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Str_Snd4 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_HighAlrm_Snd4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_LowAlrm_Snd4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrName_Snd4 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_SndName_Snd4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_StrHiAlrm_Snd4 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Alrm_Snd4 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_AlrmTyp_Snd4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_AlrmHndl_Snd4 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_AlrmTyp_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmHndl_Snd4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd4 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd4 As System.Windows.Forms.GroupBox
End Class
End Namespace
