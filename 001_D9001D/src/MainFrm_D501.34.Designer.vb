Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region " Event Calls "

    Friend WithEvents PctrBx_GnsIcn As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_GnrlGens_Val_TotkWh As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_TotkWh As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_kVar_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Mains As System.Windows.Forms.Label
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
#End Region

End Class
End Namespace
