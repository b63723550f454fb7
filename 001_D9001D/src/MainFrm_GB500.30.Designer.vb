Namespace D9001D
Partial Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Input_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TabCntrl_Scada_Output As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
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
    Friend WithEvents Btn_UserOutputs_4 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_3 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_2 As System.Windows.Forms.Button
    Friend WithEvents PctBx_UserOutputs_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents PctBx_UserOutputs_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_4 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_UserOutputs_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No16 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No15 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_str As System.Windows.Forms.Label
End Class
End Namespace
