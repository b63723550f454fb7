Namespace D9001D
    Partial Class MainFrm_D470
        Inherits System.Windows.Forms.Form

        Friend WithEvents TrckBr_Cnfg_Eng_L1_NormRangeLowLim As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L1_NormRangeHighLim As System.Windows.Forms.Label
        Friend WithEvents Label31 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L1_NormRangeHighLim As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L1_OutVolt As System.Windows.Forms.Label
        Friend WithEvents Label34 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L1_OutVolt As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L1_OutVolt As System.Windows.Forms.NumericUpDown
        Friend WithEvents GrpBx_Cnfg_Eng_L2 As System.Windows.Forms.GroupBox
        Friend WithEvents Lbl_Cnfg_Eng_L2_MotorSpeed As System.Windows.Forms.Label
        Friend WithEvents Label25 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L2_MotorSpeed As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L2_MotorSpeed As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L2_SpeedCntrlRangeLowLim As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeLowLim As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L2_SpeedCntrlRangeHighLim As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L2_SpeedCntrlRangeHighLim As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L2_NormRangeLowLim As System.Windows.Forms.Label
        Friend WithEvents Label33 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L2_NormRangeLowLim As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L2_NormRangeHighLim As System.Windows.Forms.Label
        Friend WithEvents Label36 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L2_NormRangeHighLim As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L2_OutVolt As System.Windows.Forms.Label
        Friend WithEvents Label38 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L2_OutVolt As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L2_OutVolt As System.Windows.Forms.NumericUpDown
        Friend WithEvents GrpBx_Cnfg_Eng_L3 As System.Windows.Forms.GroupBox
        Friend WithEvents Lbl_Cnfg_Eng_L3_MotorSpeed As System.Windows.Forms.Label
        Friend WithEvents Label27 As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_Eng_L3_MotorSpeed As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_Eng_L3_MotorSpeed As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_Eng_L3_SpeedCntrlRangeLowLim As System.Windows.Forms.Label
    End Class
End Namespace
