Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT35 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT33 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT34 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT36 As System.Windows.Forms.Label
    Friend WithEvents TbPg_ComCnfgGsm As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgEthr As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgRS485 As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_Ethr As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_EthrntEnb As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Comm_RS485 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_Cnfg_Rs485_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_Cnfg_Rs485Enb As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_Rs485_Baud As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_GrpEdit_Snd1 As System.Windows.Forms.Label
    Friend WithEvents Btn_GrphEdit_Snd1 As System.Windows.Forms.Button
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN04 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN03 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN02 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN01 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TbPg_DigOUTLedCnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTLedCnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_Led02 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_Led01 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTLedCnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTLedCnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed02 As System.Windows.Forms.ComboBox
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TbPg_EngineCnfgMotor As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgLoad As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_VltTrf As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_GnVltTrns As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnVltTrns As System.Windows.Forms.Label
    Friend WithEvents TbPg_GensCnfgCnt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Gens_ConTyp As System.Windows.Forms.GroupBox
    Friend WithEvents PctrBx_Cnfg_Gens_ConTyp As System.Windows.Forms.PictureBox
    Friend WithEvents CmbBx_Cnfg_Gens_ConTyp As System.Windows.Forms.ComboBox
    Friend WithEvents TrckBr_Cnfg_GnVltTrns As System.Windows.Forms.TrackBar
    Friend WithEvents TbPg_EngineCnfgL0 As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgTemp1 As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgTemp2 As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgTemp3 As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_SmsNo As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_MsgNum2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_MsgNum3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_MsgNum1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgNum3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgNum4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgNum2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_MsgNum4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_MsgNum1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GrpBx_Cnfg_Comm_IPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_IpSubMsk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GwyIpAdr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_NtwIpAdr As System.Windows.Forms.Label
    Friend WithEvents TbPg_ComCnfgOpt1 As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_Mdm As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_Cnfg_MdmSlct As System.Windows.Forms.ComboBox
End Class
End Namespace
