Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Mains_Nm_kVAr_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_S As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_S As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_kVA_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVA_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVA_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_Q As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_Q As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_kVAr_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVAr_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVAr_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_P As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_P As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_Cur As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_Cur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_V_L31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Pf As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Pf As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_Pf_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_NCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_Pf As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_Pf As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Nm_Pf_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Pf_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Pf_L1 As System.Windows.Forms.Label

End Class
End Namespace
