Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Output_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label346 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents Btn_Counters_ServicesAll_Reset As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_Mains As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gnrl_Sens1Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens1Temp_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens2Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens2Temp_Val As System.Windows.Forms.Label
End Class
End Namespace
