Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_DigINExt4Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigINExt4Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN44 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN44 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_Smpl As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN44 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_IDly As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN44 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_Cntc As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN44 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_Alrm As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN44 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_Ltch As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN43 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN43 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN42 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN43 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN41 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN43 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN42 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN43 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN40 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN39 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN41 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN38 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN42 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN37 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt4Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN42 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN40 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN41 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN37 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN39 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN38 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN42 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN38 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN39 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN41 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN37 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN40 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN40 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN41 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN42 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN39 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN43 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN41 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN44 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN38 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN40 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN37 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN38 As System.Windows.Forms.ComboBox
End Class
End Namespace
