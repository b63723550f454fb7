Namespace D9001D
Partial Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    Friend WithEvents SpltCntnr_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents TlTip_CnfgIO As System.Windows.Forms.ToolTip
    Friend WithEvents TlStrpSprtr2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpSprtr3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbCntrl_MainsCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents TbPg_Communication As System.Windows.Forms.TabPage
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemBootMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnFactorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestartDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbPg_Test As System.Windows.Forms.TabPage
    Friend WithEvents TbCntrl_Test As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_RTC_Test As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigInpOut_Test As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Modem_Test As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_RS485_Test As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeGet As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DtTmPckr_Cnfg_DvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_DvTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Cnfg_Mdl_TimeGet As System.Windows.Forms.Button
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
End Class
End Namespace
