Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Mains_Val_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_Vavg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_Vavg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqNCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label346 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents TabPg_DataLog As System.Windows.Forms.TabPage
    Friend WithEvents Btn_WriteDataLogToFile As Button
    Friend WithEvents Btn_ReadDataLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Dgv_DataLog As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl_Mains_Nm_V_Uavg As Label
    Friend WithEvents Lbl_Mains_Val_V_Uavg As Label
    Friend WithEvents Btn_SelectColor35 As Button
    Friend WithEvents Btn_SelectColor34 As Button
    Friend WithEvents Btn_SelectColor32 As Button
    Friend WithEvents Btn_SelectColor31 As Button
    Friend WithEvents Btn_SelectColor33 As Button
    Friend WithEvents Btn_SelectColor29 As Button
    Friend WithEvents Btn_SelectColor30 As Button
    Friend WithEvents Btn_SelectColor28 As Button
    Friend WithEvents Chk_Harmonics_I30 As CheckBox
    Friend WithEvents Btn_SelectColor27 As Button
    Friend WithEvents Chk_Harmonics_I27 As CheckBox
    Friend WithEvents Chk_Harmonics_I29 As CheckBox
    Friend WithEvents Chk_Harmonics_I26 As CheckBox
    Friend WithEvents Chk_Harmonics_I28 As CheckBox
    Friend WithEvents Chk_Harmonics_I24 As CheckBox
    Friend WithEvents Chk_Harmonics_I25 As CheckBox
End Class
End Namespace
