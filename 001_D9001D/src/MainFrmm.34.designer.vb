Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TbPg_ComCnfgEmail As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_EMail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_EMailAtA3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAtA2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailAdrs3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs2 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_EMailOnIPChng As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_EMailAtA1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs1 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_PingPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_PingPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_PingPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_PingPeriod As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_Smtp As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailPswrd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailServer As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailPswrd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAccnt As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAccnt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailPort As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SmtpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TblLytPnl_Engine_CnpTemp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_F_CnpTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Val_C_CnpTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_CnpTemp As System.Windows.Forms.Label
    Friend WithEvents TbPg_CntrsScd As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Counters_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cntrs_EngSrvToDay1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarC_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarI_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkW_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngRunHr_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensCrnk_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensRun_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_Cnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensCrnk_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngRunHr_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkW_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarI_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarC_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensRun_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr3_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr2_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay2_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay3_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr3_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay3_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_Rst_GenRun As System.Windows.Forms.Button
End Class
End Namespace
