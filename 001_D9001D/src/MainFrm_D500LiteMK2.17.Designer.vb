Namespace D9001D
Partial Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_ChrgVlt_CrnkCt As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Rpm_CrnkCt As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Frq_CrnkCt As NumericUpDown
    Friend WithEvents Lbl_Cnfg_ChrgVlt_CrnkCt As Label
    Friend WithEvents Lbl_Cnfg_Rpm_CrnkCt As Label
    Friend WithEvents Lbl_Cnfg_Frq_CrnkCt As Label
    Friend WithEvents Lbl_Cnfg_Vlt_CrnkCt As Label
    Friend WithEvents Lbl_Cnfg_ChrgVlt_CrnkCt_Unt As Label
    Friend WithEvents Lbl_Cnfg_Rpm_CrnkCt_Unt As Label
    Friend WithEvents Lbl_Cnfg_Vlt_CrnkCt_Unt As Label
    Friend WithEvents Lbl_Cnfg_Frq_CrnkCt_Unt As Label
    Friend WithEvents TrckBr_Cnfg_Vlt_CrnkCt As TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Vlt_CrnkCt As NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Eng_Crnk As GroupBox
    Friend WithEvents Lbl_Cnfg_RestTmr_Crnk As Label
    Friend WithEvents Lbl_Cnfg_Tmr_Crnk As Label
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkCutOil As GroupBox
    Friend WithEvents ChckBx_CrnkCtWOilPrs As CheckBox
    Friend WithEvents Lbl_Cnfg_DlyOilPrs_CrnkC As Label
    Friend WithEvents TrckBr_Cnfg_DlyOilPrs_CrnkC As TrackBar
    Friend WithEvents Lbl_Cnfg_DlyOilPrs_CrnkC_Unt As Label
    Friend WithEvents NumUpDwn_Cnfg_DlyOilPrs_CrnkC As NumericUpDown
    Friend WithEvents Lbl_Cnfg_RestTmr_Crnk_Unt As Label
    Friend WithEvents Lbl_Cnfg_Tmr_Crnk_Unt As Label
    Friend WithEvents NumUpDwn_Cnfg_RestTmr_Crnk As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Tmr_Crnk As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_RestTmr_Crnk As TrackBar
    Friend WithEvents TrckBr_Cnfg_Tmr_Crnk As TrackBar
    Friend WithEvents Lbl_Cnfg_OvrSpdOvrSht_Rpm_Unt As Label
    Friend WithEvents NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_OvrSpdOvrSht_Rpm As TrackBar
    Friend WithEvents Lbl_Cnfg_OvrSpdOvrSht_Rpm As Label
    Friend WithEvents GrpBx_Cnfg_Eng_Heat As GroupBox
    Friend WithEvents Lbl_Cnfg_HtTemp_Unt As Label
    Friend WithEvents NumUpDwn_Cnfg_HtTemp As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_HtTemp As TrackBar
    Friend WithEvents Lbl_Cnfg_HtTemp As Label
    Friend WithEvents GrpBx_Cnfg_Eng_Strts As GroupBox
    Friend WithEvents NumUpDwn_Cnfg_StrtNum As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_StrtNum As TrackBar
    Friend WithEvents Lbl_Cnfg_StrtNum As Label
    Friend WithEvents GrpBx_Cnfg_Eng_HeatMth As GroupBox
    Friend WithEvents RdBtn_Cnfg_HtMth_Tmp As RadioButton
    Friend WithEvents RdBtn_Cnfg_HtMth_Tmr As RadioButton
    Friend WithEvents Lbl_Cnfg_MnVltDrp_ValLL As Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp As Label
End Class
End Namespace
