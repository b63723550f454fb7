Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_Eng_TmpPr1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_TmpPr1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_Temp2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Eng_HighTempWarn2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_FanOffTemp2 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_FanOffTemp2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_FanOffTemp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_FanOnTemp2 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_FanOnTemp2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_FanOnTemp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_OffsetTemp2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_OffsetTemp2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_OffsetTemp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_LowTmpAlrm2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_LowTmpAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_LowTmpAlrm2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_highTmpAlrm2 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_HighTmpAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_HighTmpAlrm2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_TmpPr2 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_TmpPr2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_TmpPr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_Temp3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Eng_HighTempWarn3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_FanOffTemp3 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_FanOffTemp3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_FanOffTemp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_FanOnTemp3 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_FanOnTemp3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_FanOnTemp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_OffsetTemp3 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_OffsetTemp3 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_OffsetTemp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_LowTmpAlrm3 As System.Windows.Forms.Label

End Class
End Namespace
