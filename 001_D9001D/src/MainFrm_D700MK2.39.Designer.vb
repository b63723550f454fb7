Namespace D9001D
Partial Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Scd_UsrPg_Prm8 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm6 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm1 As System.Windows.Forms.ComboBox
    Friend WithEvents TblLytPnl_Engine_ChrgV As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_V_ChrgV As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_ChrgV As System.Windows.Forms.Label
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lbl_Cnfg_UsrIp1Pnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp3Pnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp3Pnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp3Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp3Pnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp2Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp2Pnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp2Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_UsrIp2Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp2Pnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp2Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp2Pnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp1Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp1Pnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp1Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_UsrIp1Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_UsrIp1Pnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_UsrIp1Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_NtwIpPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_NtwIpPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_NtwIpPnt1 As System.Windows.Forms.Label
    Friend WithEvents TbPg_General As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Gnrl_Mains As System.Windows.Forms.GroupBox
End Class
End Namespace
