Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TbPg_UpDownPlsOutput As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Synch_UpDownPlsOutput As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_VoltPulseDelay_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_VoltPulseDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_VoltPulseDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_VoltPulseDelay As System.Windows.Forms.Label
    Friend WithEvents Lbl_VoltPulseMax_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_VoltPulseMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_VoltPulseMax As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_VoltPulseMax As System.Windows.Forms.Label
    Friend WithEvents Lbl_VoltPulseMin_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_VoltPulseMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_VoltPulseMin As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_VoltPulseMin As System.Windows.Forms.Label
    Friend WithEvents Lbl_SpeedPulseDelay_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_SpeedPulseDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_SpeedPulseDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_SpeedPulseDelay As System.Windows.Forms.Label
    Friend WithEvents Lbl_SpeedPulseMax_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_SpeedPulseMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_SpeedPulseMax As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_SpeedPulseMax As System.Windows.Forms.Label
    Friend WithEvents Lbl_SpeedPulseMin_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_SpeedPulseMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_SpeedPulseMin As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_SpeedPulseMin As System.Windows.Forms.Label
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
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_1 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
