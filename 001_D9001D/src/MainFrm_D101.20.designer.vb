Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents ChckBx_Cnfg_EvntLdDmp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntWrn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMdChng As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMnFail As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntShtDwn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMnRstr As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Mdl_Misc As System.Windows.Forms.GroupBox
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
    Friend WithEvents Lbl_Cnfg_FlshRlyOn_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_AlrmRly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOn As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AlrmRly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_AlrmRly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_AlrmRly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FltHldOf_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FltHldOf As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FltHldOf As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FltHldOf As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_FnctMisc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_RvrsCTDir As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EmrBckUp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_RemConEn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EngCntOnly As System.Windows.Forms.CheckBox
End Class
End Namespace
