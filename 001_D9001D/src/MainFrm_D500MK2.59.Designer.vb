Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TrckBr_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Module_Tmrs_Dual As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Module_Tmrs_DualEqAging As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cntrs_Cnt_No19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_SetFuelConsumption As System.Windows.Forms.Button
    Friend WithEvents TbPg_UpDownPlsOutput As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Synch_UpDownPlsOutput As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_VoltPulseDelay_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_VoltPulseDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_VoltPulseDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_VoltPulseDelay As System.Windows.Forms.Label
    Friend WithEvents Lbl_VoltPulseMax_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_VoltPulseMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_VoltPulseMax As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_VoltPulseMax As System.Windows.Forms.Label
    Friend WithEvents Lbl_VoltPulseMin_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_VoltPulseMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_VoltPulseMin As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_VoltPulseMin As System.Windows.Forms.Label
End Class
End Namespace
