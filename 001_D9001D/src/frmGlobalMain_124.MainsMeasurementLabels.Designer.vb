Namespace D9001D
Partial Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Mains_Nm_kW_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V1N As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Q As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_S As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Cur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_A_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_I1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Pf As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Pf_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_V3 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Pf As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqNCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Cur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_S As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Q As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_P As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents Btn_WriteEventsToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadEventLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Dgv_Events As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label

End Class
End Namespace
