Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Mains_Nm_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents Btn_WriteEventsToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadEventLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Dgv_Events As System.Windows.Forms.DataGridView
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
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_VoltIm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_CurrImb As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_VoltImb As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_CurrImb As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_VoltImb_CurrImb As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_C_T1_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T1_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T1_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T1_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_DiffT_12_13 As System.Windows.Forms.Label
    Friend WithEvents TabPg_Counters As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_ServiceE As D9001D.usrCounter
    Friend WithEvents UsrCnt_ServiceA As D9001D.usrCounter
    Friend WithEvents Btn_Counters_ServA_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_ServD_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_ServC_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_ServB_Reset As System.Windows.Forms.Button
    Friend WithEvents UsrCnt_ServiceB As D9001D.usrCounter
    Friend WithEvents UsrCnt_ServiceC As D9001D.usrCounter
    Friend WithEvents UsrCnt_ServiceD As D9001D.usrCounter
    Friend WithEvents Btn_Counters_ServE_Reset As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_RunHour As D9001D.usrCounter
    Friend WithEvents Btn_Counters_RunHour_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_MotorStarHour_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_LoadHour_Reset As System.Windows.Forms.Button
    Friend WithEvents UsrCnt_LoadHour As D9001D.usrCounter
    Friend WithEvents UsrCnt_MotorStrHour As D9001D.usrCounter
    Friend WithEvents Lbl_Input_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_3 As System.Windows.Forms.Label
    Friend WithEvents TabPg_DigitalOut As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_5 As System.Windows.Forms.Label

End Class
End Namespace
