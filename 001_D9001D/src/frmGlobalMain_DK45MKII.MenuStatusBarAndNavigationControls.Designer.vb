Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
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
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Scada As System.Windows.Forms.Panel
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_DigitalIn As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_General As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Alarms As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Eventlog As System.Windows.Forms.TabPage
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    Friend WithEvents Color_Dialog As System.Windows.Forms.ColorDialog
    Friend WithEvents TabPg_Engine As System.Windows.Forms.TabPage
End Class
End Namespace
