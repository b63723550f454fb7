Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents ChckBx_Cnfg_RmtLckEn As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Synch_BusbrRdy_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Synch_BusbrRdy_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Synch_BusbrRdy_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Synch_BusbrRdy_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MsgDly_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939 As System.Windows.Forms.Label
    Friend WithEvents cmbBx_VoltDiffChck As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_VoltDiffChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_ExpPowRamp_Unt As System.Windows.Forms.Label

End Class
End Namespace
