Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents TbCntrl_GensCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_GensCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgVolt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgFrq As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgCur As System.Windows.Forms.TabPage
    Friend WithEvents TbCntrl_EngineCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_EngineCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgL2 As System.Windows.Forms.TabPage
    Friend WithEvents TbCntrl_SndCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_Snd1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbCntrl_DigINCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_DigINStd1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigINStd1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Smpl As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Alrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Ltch As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN4 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents TbCntrl_DigOUTCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_DigOUTStdCnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTStdCnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTStdCnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTStdCnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT02 As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_DigOUTExt1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTExt1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT24 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT22 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT21 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT09 As System.Windows.Forms.ComboBox
End Class
End Namespace
