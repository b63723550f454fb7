Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_IEC104_IOA3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC104_CA1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC104_CA1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC104_CA1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC104_CA2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC104_CA2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC104_CA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmbBx_IEC104_TimeType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_IEC104_TimeType As System.Windows.Forms.Label
    Friend WithEvents CmbBx_IEC104_TimeTag As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_IEC104_TimeTag As System.Windows.Forms.Label
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_QT32 As System.Windows.Forms.Label
    Friend WithEvents Label622 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_NCur As System.Windows.Forms.Label
    Friend WithEvents RestartDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tab_IEC103 As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_CommonSettings103 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox92 As System.Windows.Forms.GroupBox
    Friend WithEvents Label549 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_IEC103_INF As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC103_INF As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC103_INF As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC103_FUN As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC103_FUN As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC103_FUN As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC103_PER As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC103_PER As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC103_PER As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC103_CA As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC103_CA As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC103_CA As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPg_Protection103 As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Command103 As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_IEC103 As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_IEC103 As System.Windows.Forms.TreeView
    Friend WithEvents BtnClearScreen As System.Windows.Forms.Button
    Friend WithEvents TabPage49 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl13 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage50 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox89 As System.Windows.Forms.GroupBox
    Friend WithEvents Label525 As System.Windows.Forms.Label
    Friend WithEvents Label527 As System.Windows.Forms.Label
    Friend WithEvents Label530 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown285 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar285 As System.Windows.Forms.TrackBar
    Friend WithEvents Label531 As System.Windows.Forms.Label
End Class
End Namespace
