Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

  Friend WithEvents Lbl_Gen_Val_A_NCur As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Val_Hz_NA As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Val_Pf_L3 As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Val_Pf_L2 As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Nm_Pf_Tot As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Nm_A_NCur As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Nm_Hz_NA As System.Windows.Forms.Label
  Friend WithEvents Lbl_Gen_Val_Pf_L1 As System.Windows.Forms.Label

  Friend WithEvents Lbl_Gen_Val_Pf_Tot As System.Windows.Forms.Label

  Friend WithEvents Lbl_Gen_Cap_FrqNCur As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Gen_FrqNCur As System.Windows.Forms.TableLayoutPanel

  Friend WithEvents Lbl_Mains_Cap_FrqNCur As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel

  Friend WithEvents Lbl_Engine_Cap_OilTemp As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Cap_EngTemp As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Engine_EngTemp As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_Engine_Val_F_EngTemp As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Val_C_EngTemp As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Cap_OilPrs As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Engine_OilPrs As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_Engine_Val_Psi_OilPrs As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Val_Bar_OilPrs As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Cap_EngSpd As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Engine_EngSpd As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_Engine_Val_Rpm_EngSpd As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Cap_FlLvl As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Engine_FLvl As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_Engine_Val_Prc_FlLvl As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Cap_BatV As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Engine_BatV As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_Engine_Val_V_BatV As System.Windows.Forms.Label
  Friend WithEvents TblLytPnl_Engine_OilTemp As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_Engine_Val_F_OilTemp As System.Windows.Forms.Label
  Friend WithEvents Lbl_Engine_Val_C_OilTemp As System.Windows.Forms.Label

  Friend WithEvents TblLytPnl_AnIN_Tbl As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Lbl_AnIN_No_IN3 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_No_IN2 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_No_IN1 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Cap_Val As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Cap_Fnc As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Cap_No As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Fnc_IN2 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Fnc_IN3 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Fnc_IN1 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Val_IN3 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Val_IN2 As System.Windows.Forms.Label
  Friend WithEvents Lbl_AnIN_Val_IN1 As System.Windows.Forms.Label

  Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView

  Friend WithEvents Btn_Scd_Evnt_Write As System.Windows.Forms.Button
  Friend WithEvents Btn_Scd_Evnt_Read As System.Windows.Forms.Button

  Friend WithEvents TlTip_CnfgIO As System.Windows.Forms.ToolTip
  Friend WithEvents Lbl_Harm_Cap_Chn As System.Windows.Forms.Label
  Friend WithEvents Lbl_Alarm_Val_ShtDwn As System.Windows.Forms.Label
  Friend WithEvents Lbl_Alarm_Cap_ShtDwn As System.Windows.Forms.Label
  Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
  Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
  Friend WithEvents Lbl_Alarm_Cap_LdDmp As System.Windows.Forms.Label
  Friend WithEvents Lbl_Alarm_Val_LdDmp As System.Windows.Forms.Label
  Friend WithEvents TlStrpSprtr2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents TlStrpSprtr3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents Lbl_Mains_Nm_kW_Tot As System.Windows.Forms.Label
  Friend WithEvents Lbl_Mains_Nm_kVA_Tot As System.Windows.Forms.Label
  Friend WithEvents Lbl_Mains_Val_kVA_Tot As System.Windows.Forms.Label
  Friend WithEvents Lbl_Mains_Val_kW_Tot As System.Windows.Forms.Label
  Friend WithEvents Lbl_Mains_Nm_kVAr_Tot As System.Windows.Forms.Label
  Friend WithEvents Lbl_Mains_Val_kVAr_Tot As System.Windows.Forms.Label
End Class
End Namespace
