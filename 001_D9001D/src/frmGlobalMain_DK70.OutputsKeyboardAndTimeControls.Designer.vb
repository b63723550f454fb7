Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_PnlBtn_Stop As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Run As System.Windows.Forms.Label
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Right As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Stop As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Left As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Run As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_Mains As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Gnrl_Alrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alarm_Val As System.Windows.Forms.Label
    Friend WithEvents PctrBx_AlrmIcn As System.Windows.Forms.PictureBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents PctrBx_Lcd As System.Windows.Forms.PictureBox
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
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TblLytPnl_Main_P As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_L2 As System.Windows.Forms.Label
End Class
End Namespace
