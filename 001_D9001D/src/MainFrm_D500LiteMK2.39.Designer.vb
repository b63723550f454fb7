Namespace D9001D
Partial Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TbPg_DigOUTExt1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigOUTExt2Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTExt1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT24 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT22 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT21 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT07 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT15 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT20 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT18 As System.Windows.Forms.ComboBox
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
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT8 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT9 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT10 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT11 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT12 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT13 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT14 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT17 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT20 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_DigOUTExt2Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT38 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT37 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT34 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTExt2Cnfg_Cap_Fnc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt2Cnfg_Cap_No2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT26 As System.Windows.Forms.Label
End Class
End Namespace
