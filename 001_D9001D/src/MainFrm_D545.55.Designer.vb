Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents NumUpDwn_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcUVCoil_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcOpnPls_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label247 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Mains_ContactorBlockOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_MainsCBAuxAlarmLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label231 As System.Windows.Forms.Label
    Friend WithEvents Label230 As System.Windows.Forms.Label
    Friend WithEvents NmUpDown_Longitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents NmUpDown_Latitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.Label
End Class
End Namespace
