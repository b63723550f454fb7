Namespace D9001D
Partial Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_VFlDly_Chrg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_VFlDly_Chrg As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_VFlDly_Chrg As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Eng_ChrgVlt As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_ChrgVlt_Inp As System.Windows.Forms.CheckBox
    Friend WithEvents TrckBr_Cnfg_VFlWrn_Chrg As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_VFlWrn_Chrg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_VFlWrn_Chrg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_VFlShtDwn_Chrg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_VFlShtDwn_Chrg_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_VFlWrn_Chrg_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_VFlShtDwn_Chrg As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_VFlShtDwn_Chrg As System.Windows.Forms.NumericUpDown
    Friend WithEvents TbPg_ComCnfgOpt2 As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_RbwIPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_RbwSrvrPort1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_RbwSrvrAdr2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_RbwRfrsh As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_RbwRfrsh As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_RbwRfrsh As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_RbwRfrsh_Unt As System.Windows.Forms.Label
    Friend WithEvents TbPg_GensCnfgDsp As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_DispVals As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_CrnkCVlt_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_CrnkCVlt_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_CrnkCVlt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_HysVlt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_NVlt2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_NVlt1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltTrns_DspVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_CrnkCVlt_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnTrfRatio_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnPrmVal_Cap As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_Misc As System.Windows.Forms.GroupBox
End Class
End Namespace
