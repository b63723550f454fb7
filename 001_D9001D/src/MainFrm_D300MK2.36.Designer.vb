Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_DevCnfgRmtBattery As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_RmtBatt1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TbPg_DigINExt1Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigINExt2Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigINExt3Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigINExt4Cnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigINExt1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN20 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN14 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN19 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN18 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN17 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN16 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN15 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN15 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN15 As System.Windows.Forms.ComboBox

End Class
End Namespace
