Namespace D9001D
Partial Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_UserOutputs_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_5 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_6 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_7 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_8 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_9 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_11 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_13 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_14 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_15 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_16 As System.Windows.Forms.Label
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lbl_Cntrs_Cnt_No18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No16 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No15 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelCounter_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelCounter_Val As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_FlCounters As System.Windows.Forms.GroupBox
    Friend WithEvents nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.TrackBar
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_FuelCounterPulsesFromMPU As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_FuelVolumeUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn2_ValLL As System.Windows.Forms.Label

    Friend WithEvents GrpBx_Cnfg_Comm_AnnIPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_RmtBatt1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumptionEcu_Str As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TbPg_DevCnfgRmtBattery As System.Windows.Forms.TabPage
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
End Class
End Namespace
