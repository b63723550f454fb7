Namespace D9001D
Partial Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPg_RectifierAvgTot As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Rec2_Val_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Nm_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Rec3_Val_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Nm_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tbl_Rectifier1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Rec1_Val_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Val_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec1_Nm_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel

End Class
End Namespace
