Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChckBx_HighWarnEnb_Snd7 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowAlrm_Snd7 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LowWarnEnb_Snd7 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_AlrmUnit2_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowAlrm_Snd7 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Str_Snd7 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_HighAlrm_Snd7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_LowAlrm_Snd7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrName_Snd7 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_SndName_Snd7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_StrHiAlrm_Snd7 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Alrm_Snd7 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_AlrmTyp_Snd7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_AlrmHndl_Snd7 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_AlrmTyp_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmHndl_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd7 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd7 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_SndTyp_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_InpTyp_Snd7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GrpEdit_Snd7 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_SndTyp_Snd7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd7 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_GrphEdit_Snd7 As System.Windows.Forms.Button

    Friend WithEvents GrpBx_AlrmLvl_Snd8 As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_HighAlrm_Snd8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_HighAlrm_Snd8 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_HighWarn_Snd8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_HighAlrmEnb_Snd8 As System.Windows.Forms.CheckBox
    Friend WithEvents NumUpDwn_LowWarn_Snd8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_HighWarn_Snd8 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_LowAlrm_Snd8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_LowAlrmEnb_Snd8 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowWarn_Snd8 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_HighWarnEnb_Snd8 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowAlrm_Snd8 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LowWarnEnb_Snd8 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_AlrmUnit2_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowAlrm_Snd8 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Str_Snd8 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_HighAlrm_Snd8 As System.Windows.Forms.MaskedTextBox

End Class
End Namespace
