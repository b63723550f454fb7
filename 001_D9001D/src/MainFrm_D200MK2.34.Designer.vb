Namespace D9001D
Partial Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Lbl_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.Label
    Friend WithEvents ChckBx_CanDisECMSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_SpeedTggl_J1939 As System.Windows.Forms.CheckBox
    Friend WithEvents NumUpDwn_Cnfg_FMIMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FMIMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FMIMask_J1939 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SPNMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SPNMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SPNMask_J1939 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents TbPg_DevCnfgRmtBattery As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_RmtBatt1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
End Class
End Namespace
