Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_MdmSlct As Label
    Friend WithEvents GrpBx_Cnfg_Comm_Apn As GroupBox
    Friend WithEvents Lbl_Cnfg_ApnNm As Label
    Friend WithEvents MskdTxtBx_Cnfg_ApnUsrNm As MaskedTextBox
    Friend WithEvents Lbl_Cnfg_ApnUsrNm As Label
    Friend WithEvents MskdTxtBx_Cnfg_ApnNm As MaskedTextBox
    Friend WithEvents TbPg_EngineCnfgL1 As TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_MBAdr As GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_MiscGsm As GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_MsgSrvcNum As MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_SimCPin As MaskedTextBox
    Friend WithEvents Lbl_Cnfg_MsgSrvcNum As Label
    Friend WithEvents Lbl_Cnfg_SimCPin As Label
    Friend WithEvents Lbl_Cnfg_ApnUsrPsw As Label
    Friend WithEvents MskdTxtBx_Cnfg_ApnUsrPsw As MaskedTextBox
    Friend WithEvents CmbBx_HarmChnIx As ComboBox
    Friend WithEvents Lbl_ScdHarmChnSlct As Label
    Friend WithEvents NumUpDwn_Cnfg_ModBusAdr As NumericUpDown
    Friend WithEvents Lbl_Cnfg_ModBusAdr As Label
    Friend WithEvents GrpBx_Cnfg_Comm_WebRfsh As GroupBox
    Friend WithEvents Lbl_Cnfg_WebRfrsh As Label
    Friend WithEvents NumUpDwn_Cnfg_WebRfrsh As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_WebRfrsh As TrackBar
    Friend WithEvents Lbl_Cnfg_WebRfrsh_Unt As Label
    Friend WithEvents TbPg_EngineCnfgL3 As TabPage
    Friend WithEvents TbPg_ComCnfgOpt2 As TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_UsrIPAdr As GroupBox
    Friend WithEvents Lbl_Cnfg_UsrIpAdr3 As Label
    Friend WithEvents Lbl_Cnfg_UsrIpAdr2 As Label
    Friend WithEvents Lbl_Cnfg_UsrIpAdr1 As Label
    Friend WithEvents GrpBx_Cnfg_Comm_RbwIPAdr As GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr2 As MaskedTextBox
    Friend WithEvents Lbl_Cnfg_RbwSrvrPort1 As Label
    Friend WithEvents Lbl_Cnfg_RbwSrvrAdr2 As Label
    Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr1 As MaskedTextBox
    Friend WithEvents Lbl_Cnfg_RbwSrvrAdr1 As Label
    Friend WithEvents Lbl_Cnfg_RbwRfrsh As Label
    Friend WithEvents NumUpDwn_Cnfg_RbwRfrsh As NumericUpDown
    Friend WithEvents TrckBr_Cnfg_RbwRfrsh As TrackBar
    Friend WithEvents Lbl_Cnfg_RbwRfrsh_Unt As Label
    Friend WithEvents TbPg_GensCnfgDsp As TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_Misc As GroupBox
    Friend WithEvents ChckBx_Cnfg_SmsOnIPChng As CheckBox
    Friend WithEvents ChckBx_Cnfg_GprsEnb As CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsEnb As CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsOnMnChng As CheckBox
    Friend WithEvents BtMdTlStrpMnItm As ToolStripMenuItem
    Friend WithEvents GrpBx_Cnfg_Comm_EngStr As GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_SiteId As MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SiteId As Label
    Friend WithEvents MskdTxtBx_Cnfg_EngSrlNum As MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EngSrlNum As Label
    Friend WithEvents GrpBx_Cnfg_Comm_Web As GroupBox
    Friend WithEvents ChckBx_Cnfg_WebCntrl As CheckBox
    Friend WithEvents Lbl_Cnfg_WebSrvrPort As Label
    Friend WithEvents NumUpDwn_Cnfg_WebSrvrPort As NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_ModBusTcpPort As NumericUpDown
    Friend WithEvents Lbl_Cnfg_ModBusTcpPort As Label
    Friend WithEvents TbCntrl_DevCnfg As TabControl
End Class
End Namespace
