Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Gnrl_Engn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alrms As System.Windows.Forms.Label
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbPg_GensCnfgMulLoad As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_MulLd As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnMulLdDly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadAddWait As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadAddWait As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnMulLdDly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdSb1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadAdd As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadAdd As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdSb1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdAd1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadSubstract As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadSubstraction As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdAd1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdSb5_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadAddStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadAddStart As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdSb5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdAd5_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadSubstractionWait As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadSubstractionWait As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdAd5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdSb4_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadSubstractionStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadSubstractionStart As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdSb4 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_BckLghOffTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_BckLghOffTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_BckLghOffTmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_BckLghOffTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_EvntGnsOffLd As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntEngStr As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntEngStp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntGnsOnLd As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_DevCnfgDataLog As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_DtLog_Period As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_DtLogPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_DtLogPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_DtLogPeriod As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DtLogPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_BatChrg As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_ChrgTmr_Unt As System.Windows.Forms.Label
End Class
End Namespace
