Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_Elc_CurrHighAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_PowFac As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_LoadRlyPFAlrm As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_PFAlrmDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_PFIndAlrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_PFCapAlrm As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_PFAlrmDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_PFAlrmDur As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_PFLowAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_PFLowAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_PFhighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_PFhighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_ReacPow As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_LoadRlyRactAlrm As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_RactAlrmDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_RactIndAlrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_RactCapAlrm As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_RactAlrmDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_RactAlrmDur As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_RactPowLowAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_RactPowLowAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_RactPowhighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_RactPowhighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Elc_AcPow As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_ActAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_LoadRlyActAlrm As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_AcAlrmDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_AcPowhighAlrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_AcPowLowAlrm As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Elc_AcAlrmDur As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_AcAlrmDur As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Elc_AcPowLowAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_AcPowLowAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Elc_AcPowhighAlrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Elc_AcPowhighAlrm As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_Elc_PFAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_RactAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Elc_THD_V As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_THDVAlrmLock As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_LoadRlyThdvAlrm As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Elc_ThdvAlrmDur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Elc_ThdvHighAlrm As System.Windows.Forms.Label
End Class
End Namespace
