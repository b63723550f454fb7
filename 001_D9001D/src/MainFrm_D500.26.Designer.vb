Namespace D9001D
Partial Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_MnVltDrp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MnVltDrp As System.Windows.Forms.TrackBar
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
    Friend WithEvents Lbl_Cnfg_MdmSlct As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_Apn As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ApnNm As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_ApnUsrNm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_ApnUsrNm As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_ApnNm As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_GnHFrqShd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltWrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltWrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnHLim_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHLim_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLLim_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLLim_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents TbPg_EngineCnfgMpu As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Eng_MPU As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_LosSgnl_AlrmLvl As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_LosSgnlDly_Mpu_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_LosSgnlDly_Mpu As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_LosSgnlDly_Mpu As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_LosSgnlDly_Mpu As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_CrnkThtCnt_Mpu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_CrnkThtCnt_Mpu As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_CrnkThtCnt_Mpu As System.Windows.Forms.TrackBar
    Friend WithEvents ChckBx_LosSgnl_Chck As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_LosSgnl_AlrmLvl As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_RpmOvr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Eng_RpmFail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ShtDwnHVLim_Bat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHVLim_Bat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLVLim_Bat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLVLim_Bat As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_MBAdr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_MiscGsm As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_MsgSrvcNum As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
