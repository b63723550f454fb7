Namespace D9001D
Partial Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_MnLVltLim1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val2 As System.Windows.Forms.Label
    Friend WithEvents Label228 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val As System.Windows.Forms.Label
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_GnNomFrq3 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVlt3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label222 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomFrq3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents Label224 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVlt3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label229 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val2 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val1 As System.Windows.Forms.Label
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val1 As System.Windows.Forms.Label
    Friend WithEvents Btn_SetMainsTotalKWh As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKVArhInd As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKVArhCap As System.Windows.Forms.Button
    Friend WithEvents Btn_SetExportedKWh As System.Windows.Forms.Button
    Friend WithEvents Btn_SetFuelCounter As System.Windows.Forms.Button
    Friend WithEvents TbPg_GensetCnfgCircuitBraker As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_CircuitBraket_Timers As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.TrackBar
End Class
End Namespace
