Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Smpl As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_IDly As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN01 As System.Windows.Forms.ComboBox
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
    Friend WithEvents TblLytPnl_DigOUTStdCnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTStdCnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTStdCnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT4 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT04 As System.Windows.Forms.ComboBox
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

End Class
End Namespace
