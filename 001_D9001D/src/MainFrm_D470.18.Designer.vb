Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_ElcOutVoltLowAlrm As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutAlrmTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltAlrmTime As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltLowAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutVoltLowAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_OutVoltHighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_OutVoltHighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_Freq1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_FreqAlrmLock1 As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_FreqAlrmTime1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_FreqHighAlrm1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_FreqLowAlrm1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_FreqAlrmTime1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_FreqAlrmTime1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_FreqLowAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_FreqLowAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_FreqHighAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_FreqHighAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_Cur1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Elc_CurrHighAlrm1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrHighAlrm1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_CurrHighAlrm1 As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_Cur As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_CurrAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_CurrAlrmTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_CurrHighAlrm As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrAlrmTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_CurrAlrmTime As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_CurrHighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrHighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Elc_Cur3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Elc_CurrHighAlrm3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrHighAlrm3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_CurrHighAlrm3 As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_Cur2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Elc_CurrHighAlrm2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrHighAlrm2 As System.Windows.Forms.NumericUpDown

End Class
End Namespace
