Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Alarm_Val_ShtDwn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_ShtDwn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_LdDmp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_LdDmp As System.Windows.Forms.Label
    Friend WithEvents TlStrpSprtr2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpSprtr3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Lbl_Mains_Nm_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents THDChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Btn_THD_Graph_Scl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_THD_Graph_Scl_Dwn As System.Windows.Forms.Button
    Friend WithEvents ScopeChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Btn_Scope_Graph_Scl_Dwn As System.Windows.Forms.Button
    Friend WithEvents Btn_Scope_Graph_Scl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaswordProtectionTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbCntrl_CommCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbCntrl_GensCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_GensCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgVolt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_VltLim As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_GnHVltShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnHVltShd As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnHVltWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnHVltWrn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnVltLim_UntPrc As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnLVltShd As System.Windows.Forms.TrackBar
End Class
End Namespace
