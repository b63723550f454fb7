Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents GrpBx_Alrm_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_AlrmTyp_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmHndl_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_SndTyp_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_GrphEdit_Snd3 As System.Windows.Forms.Button
    Friend WithEvents Lbl_SndTyp_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_InpTyp_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GrpEdit_Snd3 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_AlrmTyp_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_AlrmHndl_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_HighAlrmEnb_Snd3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_LowAlrmEnb_Snd3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_HighWarnEnb_Snd3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_LowWarnEnb_Snd3 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_HighAlrm_Snd3 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_HighWarn_Snd3 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_LowWarn_Snd3 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_LowAlrm_Snd3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_HighAlrm_Snd3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_HighWarn_Snd3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_LowWarn_Snd3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_LowAlrm_Snd3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_AlrmLvl_Snd1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_HighAlrm_Snd1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_HighAlrm_Snd1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_HighWarn_Snd1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_HighAlrmEnb_Snd1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumUpDwn_LowWarn_Snd1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_HighWarn_Snd1 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LowAlrmEnb_Snd1 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowWarn_Snd1 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_HighWarnEnb_Snd1 As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_LowAlrm_Snd1 As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LowWarnEnb_Snd1 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_AlrmUnit2_Snd1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowAlrm_Snd1 As System.Windows.Forms.Label
End Class
End Namespace
