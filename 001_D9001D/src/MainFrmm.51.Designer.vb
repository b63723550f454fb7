Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Output_No_34 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_33 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_25 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_25 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_27 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_25 As System.Windows.Forms.Label
    Friend WithEvents Label447 As System.Windows.Forms.Label
    Friend WithEvents Label448 As System.Windows.Forms.Label
    Friend WithEvents Label449 As System.Windows.Forms.Label
    Friend WithEvents cmbBx_MultiGensetStartUpOption As System.Windows.Forms.ComboBox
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
    Friend WithEvents ChckBx_Cnfg_EMailOnMainsChange As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_CheckUnitNotTested As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_UsrPgOutputs As System.Windows.Forms.TabPage
    Friend WithEvents TblLayout_UserOutputs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Btn_UserOutputs_1 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_16 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_4 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_3 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_2 As System.Windows.Forms.Button
    Friend WithEvents PctBx_UserOutputs_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label78 As Label
    Friend WithEvents Btn_UserOutputs_15 As Button
    Friend WithEvents Btn_UserOutputs_14 As Button
    Friend WithEvents Btn_UserOutputs_13 As Button
    Friend WithEvents Btn_UserOutputs_12 As Button
    Friend WithEvents Btn_UserOutputs_11 As Button
    Friend WithEvents Btn_UserOutputs_10 As Button
End Class
End Namespace
