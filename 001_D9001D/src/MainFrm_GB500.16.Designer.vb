Namespace D9001D
Partial Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    Friend WithEvents TbPg_EngineCnfgCan As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgCrnk As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Eng_Srvc1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MtTSrvc1_Unt As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Srvc1_AlrmL As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_HrTSrvc1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_HrTSrvc1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_HrTSrvc1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_HrTSrvc1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MtTSrvc1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_MtTSrvc1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_MtTSrvc1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Srvc1_AlrmL As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_Srvc3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MtTSrvc3_Unt As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Srvc3_AlrmL As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_HrTSrvc3_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_HrTSrvc3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_HrTSrvc3 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_HrTSrvc3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MtTSrvc3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_MtTSrvc3 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_MtTSrvc3 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Srvc3_AlrmL As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_Srvc2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MtTSrvc2_Unt As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Srvc2_AlrmL As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_HrTSrvc2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_HrTSrvc2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_HrTSrvc2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_HrTSrvc2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MtTSrvc2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_MtTSrvc2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_MtTSrvc2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Srvc2_AlrmL As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_NomVal1 As System.Windows.Forms.GroupBox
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
End Class
End Namespace
