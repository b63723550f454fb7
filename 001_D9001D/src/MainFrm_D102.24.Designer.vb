Namespace D9001D
Partial Class MainFrm_D102
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_GnrlEng_Val_C_OilTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_Bar_OilPrs As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_C_EngTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_OilTempC As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_OilPrsBar As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_EngTempC As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_Rpm_EngSpd As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_V_BatV As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_EngSpd As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_BatV As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alarm_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Auto As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Stop As System.Windows.Forms.Button
End Class
End Namespace
