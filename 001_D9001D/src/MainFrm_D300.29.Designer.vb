Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_MultiLoadAddStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadAddStart As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdSb5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdAd5_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadSubstractionWait As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadSubstractionWait As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdAd5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdSb4_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MultiLoadSubstractionStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBrCntrl_MultiLoadSubstractionStart As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdSb4 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_BckLghOffTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_BckLghOffTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_BckLghOffTmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_BckLghOffTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_EvntGnsOffLd As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntEngStr As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntEngStp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntGnsOnLd As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_DevCnfgDataLog As System.Windows.Forms.TabPage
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

End Class
End Namespace
