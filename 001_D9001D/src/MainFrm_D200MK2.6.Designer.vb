Namespace D9001D
Partial Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_WrnLVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_WrnLVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents TbCntrl_SndCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_Snd1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd2Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd3Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbCntrl_DigINCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_DigINStd1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigINStd1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN05 As System.Windows.Forms.ComboBox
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

End Class
End Namespace
