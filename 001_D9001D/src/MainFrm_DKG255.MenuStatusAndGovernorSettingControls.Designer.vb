Namespace D9001D
Partial Class MainFrm_DKG255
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
    Friend WithEvents TbPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents TbPg_Calibration As System.Windows.Forms.TabPage
    Friend WithEvents GrpBox_GeneralSettings As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBox_SpeedRPM As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_LowBatteryVoltage As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_LowBatteryVoltage As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_LowBatteryVoltage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChckBx_RpmReadFromCanBus As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBox_PID As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_DifferentialGain As System.Windows.Forms.Label
    Friend WithEvents TrckBr_DifferentialGain As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_DifferentialGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_GlobalGain As System.Windows.Forms.Label
    Friend WithEvents TrckBr_GlobalGain As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_IntegralGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_GlobalGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IntegralGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IntegralGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_ProportionalGain As System.Windows.Forms.Label
    Friend WithEvents TrckBr_ProportionalGain As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_ProportionalGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBox_Droop As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_AuxEnable As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_AuxEnable As System.Windows.Forms.Label
    Friend WithEvents GrpBox_Commands As System.Windows.Forms.GroupBox
End Class
End Namespace
