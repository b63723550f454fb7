Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_Rpm1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Rpm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Rpm1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Rpm1 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_J1939Tmp As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_HAirShd_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_HAir_J1939_AlrmL As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_HAirWrn_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_HAirWrn_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_HAirWrn_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_HAirWrn_J1939 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_HAirShd_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_HAirShd_J1939 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_HAirShd_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_HAir_J1939_AlrmL As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_J1939Cool As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_LColShd_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_LCol_J1939_AlrmL As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_LColWrn_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_LColWrn_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_LColWrn_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg__LColWrn_J1939 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_LColShd_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg__LColShd_J1939 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg__LColShd_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_LCol_J1939_AlrmL As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_J1939 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_EngBrnd_J1939 As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_CanEnb_J1939 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_EngBrnd_J1939 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_EcuTyp_J1939 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_EcuTyp_J1939 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_J1939Spd As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_SpdAdj_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SpdAdj_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SpdAdj_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SpdAdj_J1939 As System.Windows.Forms.Label
    Friend WithEvents TbPg_EngineCnfgFuel As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgCool As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgFan As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Eng_Cooler As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_TOf_Colr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_TOn_Colr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_TOn_Colr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_TOn_Colr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_TOn_Colr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_TOf_Colr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_TOf_Colr As System.Windows.Forms.Label
End Class
End Namespace
