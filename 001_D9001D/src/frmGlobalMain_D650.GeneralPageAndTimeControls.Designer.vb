Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Output_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label346 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Right As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Left As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_Mains As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gnrl_BatteryBankTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BatteryBankTemp_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_AmbientTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_AmbientTemp_Val As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BatterySoc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens1Press_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_ChargeLoad As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_ChargeLoad_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BattVoltAmp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BattVoltAmp_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_P1_P2_Val As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alarm_Val As System.Windows.Forms.Label
    Friend WithEvents PctrBx_AlrmIcn As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_GnrlInp_Nm_Freq As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Rpm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents TabPg_Time As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Time As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Time_Val_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
End Class
End Namespace
