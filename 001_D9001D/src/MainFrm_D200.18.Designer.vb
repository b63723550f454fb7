Namespace D9001D
Partial Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_FnTOn_Cnpy_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FnTOn_Cnpy As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FnTOn_Cnpy As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FnTOn_Cnpy As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FnTOf_Cnpy As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_FnTOf_Cnpy As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_FnTOf_Cnpy As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Eng_AmbFan As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg__FnTOf_Amb_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FnTOn_Amb_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FnTOn_Amb As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FnTOn_Amb As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FnTOn_Amb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FnTOf_Amb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg__FnTOf_Amb As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_FnTOf_Amb As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Eng_FlPmp As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_HLim_Pmp_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_HLim_Pmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_HLim_Pmp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_HLim_Pmp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_LLim_Pmp_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_LLim_Pmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_LLim_Pmp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_LLim_Pmp As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_FlTnk As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Vlm_Tnk_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Vlm_Tnk As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Vlm_Tnk As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Vlm_Tnk As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_FlCns As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Hrly_Cnsmp_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Hrly_Cnsmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Hrly_Cnsmp As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Hrly_Cnsmp As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkCut As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_ChrgVlt_CrnkCt As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Rpm_CrnkCt As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Frq_CrnkCt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_ChrgVlt_CrnkCt As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Rpm_CrnkCt As System.Windows.Forms.NumericUpDown

End Class
End Namespace
