Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GrpBx_Cnfg_Comm_RS232 As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBx_Cnfg_Comm_AnnIPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_AnnIpPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_AnnIpPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_AnnIpPnt1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_AnnIpAdr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_AlrmMuteTime As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Elc_AlrmMuteTime As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Elc_AlrmMuteTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcAlarmMuteTime As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Elc_Op As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_PhSeqEnb As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Elc_OpTmr As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Elc_KWTickPulse As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Elc_KWTickPulse As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Elc_KWTickpulse As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Elc_RstrtMinMax As System.Windows.Forms.CheckBox
    Friend WithEvents NumUpDwn_Cnfg_ElcCurTrns As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_ElcCurTrns As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_ElcCurTrns As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Elc_Counters As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Elc_Rst_InpCnt2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_Rst_KvarhCap_Cnt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_Rst_InpCnt1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_Rst_KvarhInd_Cnt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_RstKwhCnt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Elc_Rst_KwhExp_Cnt As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_GensCnfgInpVolt As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ElcInpVoltHighAlrm2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ElcInpVoltLowAlrm2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Elc_InpVoltLowAlrm2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2 As System.Windows.Forms.NumericUpDown

End Class
End Namespace
