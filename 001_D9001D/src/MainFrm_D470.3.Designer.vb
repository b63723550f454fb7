Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Gen_Val_Pf_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_FrqNCur As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Cap_FrqNCur As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Scd_Evnt_Write As System.Windows.Forms.Button
    Friend WithEvents Btn_Scd_Evnt_Read As System.Windows.Forms.Button
    Friend WithEvents TlTip_CnfgIO As System.Windows.Forms.ToolTip
    Friend WithEvents Lbl_Harm_Cap_Chn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_ShtDwn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_ShtDwn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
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
End Class
End Namespace
