Namespace D9001D
Partial Class MainFrm_D100
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabCntrl_Scada_Input As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TabCntrl_Scada_Output As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_1 As System.Windows.Forms.Label
End Class
End Namespace
