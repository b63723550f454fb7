Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_UsrPg_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN12 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Scd_UsrPg_Prm12 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm11 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm10 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm9 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm8 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm6 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm1 As System.Windows.Forms.ComboBox
    Friend WithEvents TblLytPnl_Engine_ChrgV As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_V_ChrgV As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_ChrgV As System.Windows.Forms.Label
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TbPg_General As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Gnrl_Mains As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_GnrlMains_Val_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_Prc_FlLvl As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_FlLvl As System.Windows.Forms.Label
End Class
End Namespace
