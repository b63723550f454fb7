Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_Eng_PerReg As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_PerReg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_PerReg_Unit As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_L0 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_L0_MotorSpeed As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L0_MotorSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L0_MotorSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L0_SpeedCntrlRangeLowLim As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeLowLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L0_SpeedCntrlRangeHighLim As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L0_SpeedCntrlRangeHighLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L0_NormRangeLowLim As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L0_NormRangeLowLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L0_NormRangeHighLim As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L0_NormRangeHighLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L0_OutVolt As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L0_OutVolt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L0_OutVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_L1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_L1_MotorSpeed As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L1_MotorSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L1_MotorSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L1_SpeedCntrlRangeLowLim As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeLowLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L1_SpeedCntrlRangeHighLim As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_L1_SpeedCntrlRangeHighLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_L1_NormRangeLowLim As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
End Class
End Namespace
