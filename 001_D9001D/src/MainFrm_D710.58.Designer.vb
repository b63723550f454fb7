Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TrckBr_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.TrackBar
End Class
End Namespace
