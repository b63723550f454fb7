Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_GnrlInp_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_Vavg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_Vavg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_I_CurrAvg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_I_CurrAvg As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqAvgCurrAvgVolt As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_C_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_t1_t5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_C_T2_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T3_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T2_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T3_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_DiffT_24_34 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_C_T2_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T1_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T2_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T1_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_DiffT_23_14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_C_T5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_T5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_B_P2_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_B_P1_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_B_P1_P2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_B_P2_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_B_P1_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_B_P1_P2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_B_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_B_P2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_B_P1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_B_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_B_P2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_B_P1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_p1p3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_GnrlInp_Nm_C_T1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T4 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_C_T14 As System.Windows.Forms.Label

End Class
End Namespace
