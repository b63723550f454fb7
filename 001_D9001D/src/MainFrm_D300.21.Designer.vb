Namespace D9001D
    Partial Class MainFrm_D300
        Inherits System.Windows.Forms.Form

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
        Friend WithEvents ChckBx_Cnfg_SmsOnIPChng As System.Windows.Forms.CheckBox
        Friend WithEvents ChckBx_Cnfg_GprsEnb As System.Windows.Forms.CheckBox
        Friend WithEvents ChckBx_Cnfg_SmsEnb As System.Windows.Forms.CheckBox
        Friend WithEvents ChckBx_Cnfg_SmsOnMnChng As System.Windows.Forms.CheckBox
        Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents GrpBx_Cnfg_Comm_EngStr As System.Windows.Forms.GroupBox
        Friend WithEvents MskdTxtBx_Cnfg_SiteId As System.Windows.Forms.MaskedTextBox
        Friend WithEvents Lbl_Cnfg_SiteId As System.Windows.Forms.Label
        Friend WithEvents MskdTxtBx_Cnfg_EngSrlNum As System.Windows.Forms.MaskedTextBox
        Friend WithEvents Lbl_Cnfg_EngSrlNum As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_ModBusTcpPort As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_ModBusTcpPort As System.Windows.Forms.Label
        Friend WithEvents TbCntrl_DevCnfg As System.Windows.Forms.TabControl
        Friend WithEvents TbPg_DevCnfgFnct As System.Windows.Forms.TabPage
        Friend WithEvents GrpBx_Cnfg_Mdl_UntFnc As System.Windows.Forms.GroupBox
        Friend WithEvents CmbBx_Cnfg_UntFnctntly As System.Windows.Forms.ComboBox
        Friend WithEvents Lbl_Cnfg_UntFnctnlty As System.Windows.Forms.Label
        Friend WithEvents GrpBx_Cnfg_Mdl_CTLctn As System.Windows.Forms.GroupBox
        Friend WithEvents RdBtn_Cnfg_CTLctn_Load As System.Windows.Forms.RadioButton
        Friend WithEvents RdBtn_Cnfg_CTLctn_Gens As System.Windows.Forms.RadioButton
        Friend WithEvents TbPg_DevCnfgScr As System.Windows.Forms.TabPage
        Friend WithEvents GrpBx_Cnfg_Mdl_Scrn1 As System.Windows.Forms.GroupBox
        Friend WithEvents TrckBr_Cnfg_ScrnScrlTmr As System.Windows.Forms.TrackBar
        Friend WithEvents TrckBr_Cnfg_LcdCntrst As System.Windows.Forms.TrackBar
        Friend WithEvents Lbl_Cnfg_ScrnScrlTmr_Unt As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_LcdCntrst As System.Windows.Forms.Label
    End Class
End Namespace
