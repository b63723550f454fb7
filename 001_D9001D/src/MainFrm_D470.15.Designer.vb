Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_UserOutputs_8 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_9 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_11 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_13 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_14 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_15 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_16 As System.Windows.Forms.Label
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_ReSetMainsTotalKWh As System.Windows.Forms.Button
    Friend WithEvents Btn_ReSetMainsTotalKVArhInd As System.Windows.Forms.Button
    Friend WithEvents Btn_ReSetMainsTotalKVArhCap As System.Windows.Forms.Button
    Friend WithEvents ChckBx_Cnfg_EMailOnEngineRunStop As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsOnEngineRunStop As System.Windows.Forms.CheckBox
    Friend WithEvents Label231 As System.Windows.Forms.Label
    Friend WithEvents Label230 As System.Windows.Forms.Label
    Friend WithEvents NmUpDown_Longitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents NmUpDown_Latitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Cnfg_Module_Tmrs_Dual As System.Windows.Forms.GroupBox
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteLngToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Eng_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Eng_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GrpBx_Cnfg_Mdl_LclTmZn As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_LclTmZn_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Tm_LclTmZn As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_GSMLocActive As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_DisStopLoadDump As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_MdbMstrAct As System.Windows.Forms.CheckBox
End Class
End Namespace
