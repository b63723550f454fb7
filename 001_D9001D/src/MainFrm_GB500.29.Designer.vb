Namespace D9001D
Partial Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    Friend WithEvents GrpBx_Cnfg_DtLog_Period As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_DtLogPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_DtLogPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_DtLogPeriod As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DtLogPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_BatChrg As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_ChrgTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Eng_BatChrgTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Eng_BatChrgTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Eng_BatChrgTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Eng_ChrgVlt_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Eng_BatChrgVlt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Eng_BatChrgVlt As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_Eng_BatChrgVlt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FillOutTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FillOutTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FillOutTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FillOutTmr As System.Windows.Forms.Label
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
    Friend WithEvents TabCntrl_Scada_Input As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_8 As System.Windows.Forms.Label
End Class
End Namespace
