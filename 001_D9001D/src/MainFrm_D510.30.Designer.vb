Namespace D9001D
    Partial Class MainFrm_D510
        Inherits System.Windows.Forms.Form

        Friend WithEvents MskdTxtBx_Cnfg_MsgSrvcNum As System.Windows.Forms.MaskedTextBox
        Friend WithEvents MskdTxtBx_Cnfg_SimCPin As System.Windows.Forms.MaskedTextBox
        Friend WithEvents Lbl_Cnfg_MsgSrvcNum As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_SimCPin As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_ApnUsrPsw As System.Windows.Forms.Label
        Friend WithEvents MskdTxtBx_Cnfg_ApnUsrPsw As System.Windows.Forms.MaskedTextBox
        Friend WithEvents CmbBx_HarmChnIx As System.Windows.Forms.ComboBox
        Friend WithEvents Lbl_ScdHarmChnSlct As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN8 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN7 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN6 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN5 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN4 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Val2_IN1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_AnIN_Cap_Val2 As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_ModBusAdr As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_ModBusAdr As System.Windows.Forms.Label
        Friend WithEvents GrpBx_Cnfg_Comm_WebRfsh As System.Windows.Forms.GroupBox
        Friend WithEvents Lbl_Cnfg_WebRfrsh As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_WebRfrsh As System.Windows.Forms.NumericUpDown
        Friend WithEvents TrckBr_Cnfg_WebRfrsh As System.Windows.Forms.TrackBar
        Friend WithEvents Lbl_Cnfg_WebRfrsh_Unt As System.Windows.Forms.Label
        Friend WithEvents TbPg_EngineCnfgChrg As System.Windows.Forms.TabPage
        Friend WithEvents GrpBx_Cnfg_Eng_ChrgVltFl As System.Windows.Forms.GroupBox
        Friend WithEvents Lbl_Cnfg_VFlDly_Chrg_Unt As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_VFlDly_Chrg As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_VFlDly_Chrg As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_VFlDly_Chrg As System.Windows.Forms.TrackBar
        Friend WithEvents GrpBx_Cnfg_Eng_ChrgVlt As System.Windows.Forms.GroupBox
        Friend WithEvents ChckBx_Cnfg_ChrgVlt_Inp As System.Windows.Forms.CheckBox
        Friend WithEvents TrckBr_Cnfg_VFlWrn_Chrg As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_VFlWrn_Chrg As System.Windows.Forms.NumericUpDown
        Friend WithEvents Lbl_Cnfg_VFlWrn_Chrg As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_VFlShtDwn_Chrg As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_VFlShtDwn_Chrg_Unt As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_VFlWrn_Chrg_Unt As System.Windows.Forms.Label
        Friend WithEvents TrckBr_Cnfg_VFlShtDwn_Chrg As System.Windows.Forms.TrackBar
        Friend WithEvents NumUpDwn_Cnfg_VFlShtDwn_Chrg As System.Windows.Forms.NumericUpDown
        Friend WithEvents TbPg_ComCnfgOpt2 As System.Windows.Forms.TabPage
        Friend WithEvents GrpBx_Cnfg_Comm_UsrIPAdr As System.Windows.Forms.GroupBox
        Friend WithEvents Lbl_Cnfg_UsrIpAdr3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_UsrIpAdr2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_UsrIpAdr1 As System.Windows.Forms.Label
        Friend WithEvents GrpBx_Cnfg_Comm_RbwIPAdr As System.Windows.Forms.GroupBox
        Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr2 As System.Windows.Forms.MaskedTextBox
        Friend WithEvents Lbl_Cnfg_RbwSrvrPort1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_RbwSrvrAdr2 As System.Windows.Forms.Label
        Friend WithEvents MskdTxtBx_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.MaskedTextBox
        Friend WithEvents Lbl_Cnfg_RbwSrvrAdr1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Cnfg_RbwRfrsh As System.Windows.Forms.Label
        Friend WithEvents NumUpDwn_Cnfg_RbwRfrsh As System.Windows.Forms.NumericUpDown
        Friend WithEvents TrckBr_Cnfg_RbwRfrsh As System.Windows.Forms.TrackBar
    End Class
End Namespace
