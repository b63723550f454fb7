Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelCounter_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelCounter_Val As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_BusbarFailureTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_BusbarFailureTimer As System.Windows.Forms.TrackBar
    Friend WithEvents Label83 As System.Windows.Forms.Label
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
    Friend WithEvents Lbl_Cnfg_GnLVltShd2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltLim_UntLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltLim_UntLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnOvrCur3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOvrCur3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt3_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt3_Dsp As System.Windows.Forms.Label

End Class
End Namespace
