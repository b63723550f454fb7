Namespace D9001D
Partial Class MainFrm_D100
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents MskdTxtBx_Cnfg_SimCPin As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_MsgSrvcNum As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SimCPin As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ApnUsrPsw As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_ApnUsrPsw As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_HarmChnIx As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ScdHarmChnSlct As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val2_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val2_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Val2_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AnIN_Cap_Val2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_ModBusAdr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_ModBusAdr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_WebRfsh As System.Windows.Forms.GroupBox
    Friend WithEvents TbPg_EngineCnfgChrg As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Eng_ChrgVltFl As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_VFlDly_Chrg_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_VFlDly_Chrg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_VFlDly_Chrg As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_VFlDly_Chrg As System.Windows.Forms.TrackBar
    Friend WithEvents GrpBx_Cnfg_Eng_ChrgVlt As System.Windows.Forms.GroupBox
End Class
End Namespace
