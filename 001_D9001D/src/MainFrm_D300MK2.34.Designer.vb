Namespace D9001D
    Partial Class MainFrm_D300MK2
        Inherits System.Windows.Forms.Form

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
        Friend WithEvents TrckBr_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.TrackBar
        Friend WithEvents TrckBr_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.TrackBar
        Friend WithEvents TrckBr_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.TrackBar
        Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr_Unt As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.NumericUpDown
        Friend WithEvents TrckBr_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.TrackBar
        Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.Label
        Friend WithEvents Label199 As System.Windows.Forms.Label
        Friend WithEvents CmbBx_GensetCBAuxAlarmLevel As System.Windows.Forms.ComboBox
        Friend WithEvents ChckBx_Cnfg_EMailOnEngineRunStop As System.Windows.Forms.CheckBox
        Friend WithEvents ChckBx_Cnfg_SmsOnEngineRunStop As System.Windows.Forms.CheckBox
        Friend WithEvents TbPg_MainsContactorBlock As System.Windows.Forms.TabPage
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents Label233 As System.Windows.Forms.Label
        Friend WithEvents Label236 As System.Windows.Forms.Label
        Friend WithEvents Label237 As System.Windows.Forms.Label
        Friend WithEvents Label240 As System.Windows.Forms.Label
        Friend WithEvents Label241 As System.Windows.Forms.Label
        Friend WithEvents Label243 As System.Windows.Forms.Label
        Friend WithEvents Label244 As System.Windows.Forms.Label
        Friend WithEvents Label245 As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_CntcUVCoil_Tmr2 As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_CntcOpnPls_Tmr2 As System.Windows.Forms.NumericUpDown
    End Class
End Namespace
