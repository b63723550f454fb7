Namespace D9001D

Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Rpm3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Rpm3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Rpm2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Rpm2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Rpm2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Rpm2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnHLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLLim_Rpm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnHLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLLim_Rpm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents Label219 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val2 As System.Windows.Forms.Label
    Friend WithEvents Label228 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
End Class

End Namespace
