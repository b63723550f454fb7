Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_FillOutTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FillOutTmr As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DtGrd_Col_EventNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Event As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Mode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MFrq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GFrq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GWatt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_GPf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OilPrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_FlLvl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OilTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_CnpyTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngSpd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_BatVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_ChrgVlt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_EngRunHours As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AirDifPrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbAirTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_ExGasTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_SPN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_FMI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbCntrl_Synchronization As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_NoBrakeTransfer As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_NoBrakeTransfer_Frame As System.Windows.Forms.GroupBox
    Friend WithEvents chkBx_NoBrakeTransferEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_PhaseOfset As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_PhaseOfset As System.Windows.Forms.TrackBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MaxAngleDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MaxAngleDifference As System.Windows.Forms.TrackBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MaxVoltageDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MaxVoltageDifference As System.Windows.Forms.TrackBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MaxFrequencyDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MaxFrequencyDifferenc As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_ContactorTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_ContactorTimer As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_SynchronizationTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_SychronizationTimer As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
