Namespace D9001D
Partial Class MainFrm_D102
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Output_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label346 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents btn_EngineRunHours_write As System.Windows.Forms.Button
    Friend WithEvents Lbl_Cntrs_Cnt_No13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Genset_On_Load_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Genset_On_Load_Val As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_SmsCommandsEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_OpenWithLastMode As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_PriotToTransfer_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_PriorToTransfer_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_PriorToTransfer_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_PriorToTransfer_Tmr As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_CheckAutoNotReady As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_CheckUnitNotTested As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_UsrPgOutputs As System.Windows.Forms.TabPage
End Class
End Namespace
