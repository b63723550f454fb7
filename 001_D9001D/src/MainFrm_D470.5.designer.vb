Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT19 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT20 As System.Windows.Forms.Label
    Friend WithEvents TbPg_DigOUTExt2Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTExt2Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT40 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT39 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT38 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT37 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT40 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT39 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT38 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT37 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT36 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTExt2Cnfg_Cap_Fnc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt2Cnfg_Cap_No2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT25 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt2Cnfg_Cap_Fnc1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTExt2Cnfg_Cap_No1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT32 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT28 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT31 As System.Windows.Forms.ComboBox

End Class
End Namespace
