Namespace D9001D
Partial Class MainFrm_D200
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Btn_Pnl_Test As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Run As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Pnl_MC As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_GC As System.Windows.Forms.Button
    Friend WithEvents PctrBx_Lcd As System.Windows.Forms.PictureBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents PctrBx_SnglLine As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_PnlBtn_Stop As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Auto As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Run As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Test As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Mains As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_DaySrv1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_HrsSrv1 As System.Windows.Forms.Label
End Class
End Namespace
