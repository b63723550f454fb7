Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_FrqLLim_Val1 As Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val As Label
    Friend WithEvents Label242 As Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val As Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_GnNomFrq3 As TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVlt3 As TrackBar
    Friend WithEvents Label222 As Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomFrq3 As NumericUpDown
    Friend WithEvents Label223 As Label
    Friend WithEvents Label224 As Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVlt3 As NumericUpDown
    Friend WithEvents Label229 As Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val2 As Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val2 As Label
    Friend WithEvents Label238 As Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val2 As Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val2 As Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val1 As Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val1 As Label
    Friend WithEvents Label232 As Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val1 As Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val1 As Label
    Friend WithEvents Btn_SetMainsTotalKWh As Button
    Friend WithEvents Btn_SetMainsTotalKVArhInd As Button
    Friend WithEvents Btn_SetMainsTotalKVArhCap As Button
    Friend WithEvents Btn_SetExportedKWh As Button
    Friend WithEvents Btn_SetFuelCounter As Button
    Friend WithEvents TbPg_GensetCnfgCircuitBraker As TabPage
    Friend WithEvents GrpBx_CircuitBraket_Timers As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt As Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt As Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr_Unt As Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr_Unt As Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr As Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr As Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr As Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr As Label
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpClFl_Tmr As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcUVCoil_Tmr As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpPls_Tmr As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcClPls_Tmr As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnCntcOpClFl_Tmr As TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcUVCoil_Tmr As TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcOpPls_Tmr As TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcClPls_Tmr As TrackBar
    Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr_Unt As Label
End Class
End Namespace
