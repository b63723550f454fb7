Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents NumUpDwn_ExpPowRamp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_ExpPowRamp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_ExpPowRamp As System.Windows.Forms.Label
    Friend WithEvents Lbl_FreqBarrier_Unt As System.Windows.Forms.Label
    Friend WithEvents Label249 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_FreqBarrier As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_FreqBarrier As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_FreqBarrier As System.Windows.Forms.Label
    Friend WithEvents Lbl_MinExpPow_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MinExpPow As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_MinExpPow As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_MinExpPow As System.Windows.Forms.Label
    Friend WithEvents Lbl_ExpPowFactor_Type As System.Windows.Forms.Label
    Friend WithEvents Lbl_ExpPowFactor_Value As System.Windows.Forms.Label
    Friend WithEvents Btn_ExpPowFactor_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_ExpPowFactor_Up As System.Windows.Forms.Button
    Friend WithEvents TrckBr_ExpPowFactor As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_ExpPowFactor As System.Windows.Forms.Label
    Friend WithEvents TbPg_MainsCnfgCurr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mains_CurTrf As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_MainsCTPrm As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MainsCTPrm_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MainsCTPrm As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_MainsCTPrm As System.Windows.Forms.Label
    Friend WithEvents CmbBx_FuelCntType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_FuelCntType As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkOilPump As System.Windows.Forms.GroupBox
End Class
End Namespace
