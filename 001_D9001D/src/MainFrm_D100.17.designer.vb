Namespace D9001D
Partial Class MainFrm_D100
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents NumUpDwn_Cnfg_Frq_CrnkCt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_ChrgVlt_CrnkCt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Rpm_CrnkCt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Frq_CrnkCt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Vlt_CrnkCt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ChrgVlt_CrnkCt_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Rpm_CrnkCt_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Vlt_CrnkCt_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Frq_CrnkCt_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Vlt_CrnkCt As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Vlt_CrnkCt As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_Crnk As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_RestTmr_Crnk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Tmr_Crnk As System.Windows.Forms.Label
End Class
End Namespace
