' Declares part of the form class MainFrm_D545, holding its labels, a track bar, tab pages, group
' boxes and a check box as Friend WithEvents fields. Because they are WithEvents, other parts of
' this partial class can attach handlers with Handles clauses, and assigning a new control to a
' field moves those handlers to it. Friend access lets other code in the same assembly reach each
' control directly. Nothing is assigned here, so every field is Nothing until set.
Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

	Friend WithEvents Lbl_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_RbwRfrsh As System.Windows.Forms.Label
	''' <summary>
	''' The only track bar declared here. Its Value stays an integer between its Minimum and
	''' Maximum, and Scroll or ValueChanged can be handled through the WithEvents binding.
	''' </summary>
	Friend WithEvents TrckBr_Cnfg_RbwRfrsh As System.Windows.Forms.TrackBar
	Friend WithEvents Lbl_Cnfg_RbwRfrsh_Unt As System.Windows.Forms.Label
	''' <summary>
	''' A TabPage shows only after it is added to a TabControl's TabPages collection.
	''' </summary>
	Friend WithEvents TbPg_GensCnfgDsp As System.Windows.Forms.TabPage
	''' <summary>
	''' Controls placed inside a GroupBox move, hide and disable together with it.
	''' </summary>
	Friend WithEvents GrpBx_Cnfg_Gens_DispVals As System.Windows.Forms.GroupBox
	Friend WithEvents Lbl_Cnfg_CrnkCVlt_DspUnt As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DispVals_CrnkCVlt As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnVltHys_DspUnt As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DispVals_HysVlt As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnNomVlt2_DspUnt As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DispVals_NVlt2 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnNomVlt1_DspUnt As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DispVals_NVlt1 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_Eq4 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_Eq3 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_Eq2 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_Eq1 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_x4 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_x3 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_x2 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_x1 As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnDspVal_Cap As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnTrfRatio_Cap As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_GnPrmVal_Cap As System.Windows.Forms.Label
	Friend WithEvents GrpBx_Cnfg_Comm_Misc As System.Windows.Forms.GroupBox
	''' <summary>
	''' The only check box here; CheckedChanged is its usual event to handle.
	''' </summary>
	Friend WithEvents ChckBx_Cnfg_SmsOnIPChng As System.Windows.Forms.CheckBox
	Friend WithEvents TbPg_ComCnfgDns As System.Windows.Forms.TabPage
	Friend WithEvents GrpBx_Cnfg_Comm_EngStr As System.Windows.Forms.GroupBox
	Friend WithEvents Lbl_Cnfg_SiteId As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_EngSrlNum As System.Windows.Forms.Label
	Friend WithEvents GrpBx_Cnfg_Comm_DNS As System.Windows.Forms.GroupBox
	Friend WithEvents Lblx_Cnfg_DnsUsrPsw As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_PingAddr As System.Windows.Forms.Label
	Friend WithEvents Lblx_Cnfg_DnsUsrNm As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DnsDmnNm As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DnsMmbrs As System.Windows.Forms.Label
	Friend WithEvents Lbl_Cnfg_DnsIpCnfrm As System.Windows.Forms.Label
	Friend WithEvents GrpBx_Cnfg_Comm_Web As System.Windows.Forms.GroupBox
#End Region
End Class
End Namespace
