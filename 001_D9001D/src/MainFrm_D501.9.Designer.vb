Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt2Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt2Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt2Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN22 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN23 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN24 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN25 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN26 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN27 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_DigINExt3Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigINExt3Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN35 As System.Windows.Forms.ComboBox
End Class
End Namespace
