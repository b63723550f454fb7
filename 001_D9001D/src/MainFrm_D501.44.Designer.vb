Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrckBr_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MsgDly_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_FuelCntType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_FuelCntType As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkOilPump As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Module_Tmrs_Dual As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_Module_Tmrs_DualEqAging As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cntrs_Cnt_No19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_SetFuelConsumption As System.Windows.Forms.Button
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteLngToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_CTSec As System.Windows.Forms.CheckBox
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Eng_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Eng_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_GnrlMains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GrpBx_Cnfg_Eng_Srv_Opt As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Eng_Srv_Opt_MntDone As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_StpStsScr As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Mdl_LclTmZn As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_LclTmZn_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Tm_LclTmZn As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_Srvc3_Rst As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Srvc2_Rst As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Srvc1_Rst As System.Windows.Forms.CheckBox
    Friend WithEvents PicBx_UntFunct As System.Windows.Forms.PictureBox
    Friend WithEvents ChckBx_Cnfg_GSMLocActive As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_DisStopLoadDump As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_GnOvrLdWarnLimit_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.NumericUpDown
End Class
End Namespace
