Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_Elc_ThdvHighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_ThdvHighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_ThdvAlrmDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_ThdvAlrmDur As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_THD_I As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_THDIAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_LoadRlyThdiAlrm As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_ThdiAlrmDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_ThdiHighAlrm As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_ThdiHighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_ThdiHighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_ThdiAlrmDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_ThdiAlrmDur As System.Windows.Forms.TrackBar
    Friend WithEvents TbPg_GensCnfgGenVolt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Elc_VoltUnb As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_VoltUnbLock As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_LoadRlyVoltUnb As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_VoltUnbDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_VoltUnbAlrm As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_VoltUnbAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_VoltUnbAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_VoltUnbDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_VoltUnbDur As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_CurrUnb As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_CurrUnbLock As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_LoadRlyCurrUnb As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_CurrUnbDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_CurrUnbAlrm As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_CurrUnbAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrUnbAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_CurrUnbDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_CurrUnbDur As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_MinVolt As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Elc_MinVolt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_MinVolt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_MinVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Elc_MinCurr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Elc_MinCurr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_MinCurr As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_MinCurr As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_PerReg As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_PerReg As Label
End Class
End Namespace
