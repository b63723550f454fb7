Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltHighAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ElcInpVoltHighAlrm1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcInpVoltLowAlrm1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltLowAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltHighAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_InpVoltAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_ElcInpVoltAlrmTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcInpVoltHighAlrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcInpVoltLowAlrm As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_InpAlrmTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltAlrmTime As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltLowAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_InpVoltLowAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_InpVoltHighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltHighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents TbPg_GensCnfgOutVolt As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ElcOutVoltAlrmTime2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcOutVoltLowAlrm2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltLowAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltHighAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ElcOutVoltAlrmTime1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcOutVoltLowAlrm1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltLowAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltHighAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_OutVoltAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_ElcOutVoltAlrmTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcOutVoltHighAlrm As System.Windows.Forms.Label
End Class
End Namespace
