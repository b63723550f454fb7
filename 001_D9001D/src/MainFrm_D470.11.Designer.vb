Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_GnrlOut_Val_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Val_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Val_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Nm_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Nm_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlOut_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alarm_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_Pnl_Left As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Right As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Stop As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Run As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents PctrBx_Lcd As System.Windows.Forms.PictureBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
End Class
End Namespace
