Namespace D9001D
Partial Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    Friend WithEvents TbPg_DigOUTStdCnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTStdCnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTStdCnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTStdCnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT03 As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_ComCnfgGsm As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_AlrmLvl_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_AlrmUnit2_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Str_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_HighAlrm_Snd3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_LowAlrm_Snd3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrName_Snd3 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_SndName_Snd3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_StrHiAlrm_Snd3 As System.Windows.Forms.Label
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
End Class
End Namespace
