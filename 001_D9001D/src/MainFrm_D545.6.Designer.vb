Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    Friend WithEvents GrpBx_Cnfg_Eng_BatVltLim As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ShtDwnHVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnHVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_ShtDwnHVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_WrnHVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_WrnHVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_WrnHVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_ShtDwnLVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_ShtDwnLVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnLVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_WrnLVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_WrnLVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents TbCntrl_SndCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_Snd1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd2Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd3Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd4Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd5Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd6Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd7Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Snd8Cnfg As System.Windows.Forms.TabPage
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

End Class
End Namespace
