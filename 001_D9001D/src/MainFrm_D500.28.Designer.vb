Namespace D9001D
Partial Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_DispVals_CrnkCVlt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_HysVlt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_NVlt2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_DspUnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DispVals_NVlt1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltTrns_DspVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Eq1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_x1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_CrnkCVlt_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDspVal_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnTrfRatio_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnPrmVal_Cap As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_Misc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_SmsOnIPChng As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_GprsEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsOnMnChng As System.Windows.Forms.CheckBox
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbPg_ComCnfgDns As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_EngStr As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_SiteId As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SiteId As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EngSrlNum As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EngSrlNum As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_DNS As System.Windows.Forms.GroupBox
    Friend WithEvents Lblx_Cnfg_DnsUsrPsw As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_DnsUsrPsw As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_PingAddr As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_PingAddr As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lblx_Cnfg_DnsUsrNm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DnsDmnNm As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_DnsUsrNm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_DnsDmnNm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_DnsMmbrs As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_DnsMmbrs As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_DnsIpCnfrm As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_DnsIpCnfrm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GrpBx_Cnfg_Comm_Web As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_WebCntrl As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_WebSrvrPort As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_WebSrvrPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_ModBusTcpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_ModBusTcpPort As System.Windows.Forms.Label
    Friend WithEvents TbCntrl_DevCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_DevCnfgFnct As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_UntFnc As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_Cnfg_UntFnctntly As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_UntFnctnlty As System.Windows.Forms.Label
End Class
End Namespace
