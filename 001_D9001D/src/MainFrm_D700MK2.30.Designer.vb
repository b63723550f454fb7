Namespace D9001D
Partial Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkCutOil As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_CrnkCtWOilPrs As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_DlyOilPrs_CrnkC As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_DlyOilPrs_CrnkC As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_DlyOilPrs_CrnkC_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_DlyOilPrs_CrnkC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_RestTmr_Crnk_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Tmr_Crnk_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_RestTmr_Crnk As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Tmr_Crnk As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_RestTmr_Crnk As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Tmr_Crnk As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_OvrSpdOvrSht_Rpm_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm As System.Windows.Forms.NumericUpDown
End Class
End Namespace
