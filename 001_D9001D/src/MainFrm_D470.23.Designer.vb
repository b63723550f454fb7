Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeLowLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L3_SpeedCntrlRangeHighLim As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeHighLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L3_NormRangeLowLim As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L3_NormRangeLowLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L3_NormRangeHighLim As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L3_NormRangeHighLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L3_OutVolt As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L3_OutVolt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L3_OutVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_Temp1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Eng_HighTempWarn1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_FanOffTemp1 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_FanOffTemp1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_FanOffTemp1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_FanOnTemp1 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_FanOnTemp1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_FanOnTemp1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_OffsetTemp1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_OffsetTemp1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_OffsetTemp1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_LowTmpAlrm1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_LowTmpAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_LowTmpAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_highTmpAlrm1 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_HighTmpAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_HighTmpAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_TmpPr1 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
End Class
End Namespace
