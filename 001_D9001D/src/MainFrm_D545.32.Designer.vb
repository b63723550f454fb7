Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChckBx_Cnfg_WebCntrl As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_WebSrvrPort As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_WebSrvrPort As System.Windows.Forms.NumericUpDown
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
    Friend WithEvents Lbl_Cnfg_ScrnScrlTmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_LcdCntrst As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_ScrnScrlTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Mdl_RtcAdj As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_RtcCoef As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_RtcCoef As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_RtcCoef As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_Scrn2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_StsPrmptEn As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_GDefDsply As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Lng As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Lng As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GDefDsply As System.Windows.Forms.Label
    Friend WithEvents TbPg_DevCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_EvntLog As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_EvntPgmEnt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntPrdc As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntLdDmp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntWrn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMdChng As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMnFail As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntShtDwn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMnRstr As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Mdl_Misc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_BzrEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_WrnBfrStrt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_OilPrsSwPr As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_LtchAllWrn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_DlydSimMain As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_DevCnfgTmr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_AlrmTmr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_FlshRlyOff_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOff As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOff As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_IntAlrmRly As System.Windows.Forms.CheckBox
End Class
End Namespace
