Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents MskdTxtBx_Cnfg_EMailPswrd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailServer As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailPswrd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAccnt As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAccnt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailPort As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SmtpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TbPg_CntrsScd As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Counters_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cntrs_DigInImpact2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_DigInImpact1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GnrlSrvToHr2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GnrlSrvToHr1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToMin3_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToMin1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngRunHr_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_Cnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToMin1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToMin3_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GnrlSrvToHr1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GnrlSrvToHr2_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Gen_DigInImpact1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Gen_DigInImpact2_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngRunHr_Str As System.Windows.Forms.Label
    Friend WithEvents Btn_Rst_SrvToMin3 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_DigInImpact2 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_DigInImpact1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GnrlSrvToHr2 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GnrlSrvToHr1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_SrvToMin1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_AllCntrs As System.Windows.Forms.Button
    Friend WithEvents Lbl_Cntrs_Cap_Rst As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No10 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_RbwSrvrPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_RbwSrvrPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_RbwSrvrPort2 As System.Windows.Forms.Label
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lbl_Cnfg_UsrIp1Pnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp3Pnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp3Pnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp3Pnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp2Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp2Pnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp2Oct3 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
