Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Cntc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Swtc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Alrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Ltch As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN8 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN07 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN08 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents TbCntrl_DigOUTCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_DigOUTStdCnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgGsm As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgRS485 As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_RS232 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_AlrmLvl_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_AlrmUnit2_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmUnit1_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_HighWarn_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowWarn_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_LowAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Str_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_HighAlrm_Snd3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_LowAlrm_Snd3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrName_Snd3 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_SndName_Snd3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_StrHiAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Alrm_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_AlrmTyp_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmHndl_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd3 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd3 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_SndTyp_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_GrphEdit_Snd3 As System.Windows.Forms.Button
    Friend WithEvents Lbl_SndTyp_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_InpTyp_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GrpEdit_Snd3 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_AlrmTyp_Snd3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd3 As System.Windows.Forms.ComboBox

End Class
End Namespace
