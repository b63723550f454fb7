Namespace D9001D
Partial Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Smpl As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_IDly As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Cntc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Alrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Ltch As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN33 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN34 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN36 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN35 As System.Windows.Forms.ComboBox
End Class
End Namespace
