Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN39 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN40 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN39 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN41 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN38 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN42 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN43 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN37 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN37 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN38 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN39 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN40 As System.Windows.Forms.ComboBox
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
    Friend WithEvents TbPg_DigOUTExt1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTExt1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT24 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT22 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT21 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT09 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT20 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTExt1Cnfg_Cap_Fnc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt1Cnfg_Cap_No2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt1Cnfg_Cap_Fnc1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt1Cnfg_Cap_No1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT15 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT16 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT10 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT11 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT12 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT13 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT14 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT15 As System.Windows.Forms.ComboBox
End Class
End Namespace
