Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TbPg_ComCnfgWifi As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgEthr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_WIFI As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_WifiPass As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_WifiPass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_SSID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SSID As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_RS485 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_MdbMstrAct As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_Rs485_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Rs485_Baud As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_Rs485Enb As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Comm_Eth_SNTP As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_SNTP_RfrshRt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SNTP_RfrshRt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SNTP_RfrshRt As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SNTP_RfrshRt_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPPort2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SNTPPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SNTPPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_SNTPAdr2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SNTPPort1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPAdr2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_SNTPAdr1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SNTPAdr1 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_IPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_NtwIpPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_NtwIpPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_NtwIpPnt1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IpSubMsk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GwyIpAdr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_NtwIpAdr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_Ethr As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_EthrntGtwyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EthrntEnb As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnUnbVltTmr As System.Windows.Forms.TrackBar
End Class
End Namespace
