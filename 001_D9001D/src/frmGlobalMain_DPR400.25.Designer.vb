Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label575 As System.Windows.Forms.Label
    Friend WithEvents Label576 As System.Windows.Forms.Label
    Friend WithEvents Label577 As System.Windows.Forms.Label
    Friend WithEvents Label578 As System.Windows.Forms.Label
    Friend WithEvents Label564 As System.Windows.Forms.Label
    Friend WithEvents Label565 As System.Windows.Forms.Label
    Friend WithEvents Label566 As System.Windows.Forms.Label
    Friend WithEvents Label567 As System.Windows.Forms.Label
    Friend WithEvents Label568 As System.Windows.Forms.Label
    Friend WithEvents Label569 As System.Windows.Forms.Label
    Friend WithEvents Label570 As System.Windows.Forms.Label
    Friend WithEvents Label571 As System.Windows.Forms.Label
    Friend WithEvents Label572 As System.Windows.Forms.Label
    Friend WithEvents Label573 As System.Windows.Forms.Label
    Friend WithEvents Label544 As System.Windows.Forms.Label
    Friend WithEvents Label545 As System.Windows.Forms.Label
    Friend WithEvents Label546 As System.Windows.Forms.Label
    Friend WithEvents Label547 As System.Windows.Forms.Label
    Friend WithEvents Label548 As System.Windows.Forms.Label
    Friend WithEvents BtnReadMatrix As System.Windows.Forms.Button
    Friend WithEvents DataGrid_Matix As System.Windows.Forms.DataGridView
    Friend WithEvents Pnl_IEC104 As System.Windows.Forms.Panel
    Friend WithEvents Tab_IEC104 As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_CommonSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Measurement As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Protection As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Extra As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Command As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_IEC104 As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_IEC104 As System.Windows.Forms.TreeView
    Friend WithEvents GrpBx_CommonSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_IEC104_SboTimeout_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_IEC104_DeadBand_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_IEC104_Period_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_IEC104_SboTimeout As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC104_SboTimeout As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC104_SboTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC104_DeadBand As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC104_DeadBand As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC104_DeadBand As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC104_Period As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC104_Period As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_IEC104_Period As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_IEC104_IOA3 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_IEC104_IOA3 As System.Windows.Forms.Label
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
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button

End Class
End Namespace
