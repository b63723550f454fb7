Namespace D9001D
Partial Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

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
End Class
End Namespace
