Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaswordProtectionTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMangmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_Scada As System.Windows.Forms.TreeView
    Friend WithEvents TabPg_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Scada As System.Windows.Forms.Panel
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    Friend WithEvents Color_Dialog As System.Windows.Forms.ColorDialog
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_General As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Main_P As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V1N As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Q As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V3 As System.Windows.Forms.Label

End Class
End Namespace
