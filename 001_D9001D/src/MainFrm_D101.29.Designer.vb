Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_RmtLckEn As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MsgDly_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_FuelCntType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_FuelCntType As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkOilPump As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Module_Tmrs_Dual As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Module_Tmrs_DualEqAging As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Val As System.Windows.Forms.Label
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteLngToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
End Class
End Namespace
