Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_Eng_LowTmpAlrm3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_LowTmpAlrm3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_highTmpAlrm3 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_HighTmpAlrm3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_HighTmpAlrm3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_TmpPr3 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_TmpPr3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_TmpPr3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_FlCounters As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_FuelCntType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_FuelCntType As System.Windows.Forms.Label
    Friend WithEvents CmbBx_FuelVolumeUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_FuelCounterPulsesFromMPU As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Eng_Idle As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Eng_BypassRelOnInpWarn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_MotorIdleRelOff As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Eng_MotIdleInpVoltMaxLim As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_MotIdleInpVoltMaxLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_MotIdleInpVoltMinLim As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_MotIdleInpVoltMinLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_MotIdleAlrmTmr As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_MotIdleAlrmTmr As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_NightMode As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_NightModNR_LowLim As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_NightModNR_LowLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_NightModNR_LowLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_NightModNR_HighLim As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_NightModNR_HighLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_NightModNR_HighLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_NightModOutVolt As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_NightModOutVolt As System.Windows.Forms.TrackBar
End Class
End Namespace
