Namespace D9001D
Partial Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val As System.Windows.Forms.Label
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_GnNomFrq3 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVlt3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label222 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomFrq3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents Label224 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVlt3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label229 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val2 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
End Class
End Namespace
