Namespace D9001D
Partial Class MainFrm_D500
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents ChckBx_Cnfg_MdbMstrAct As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Comm_Eth_SNTP As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_SNTP_RfrshRt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SNTP_RfrshRt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SNTP_RfrshRt As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SNTP_RfrshRt_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPPort2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SNTPPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SNTPPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_SNTPAdr2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SNTPPort1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPAdr2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_SNTPAdr1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SNTPAdr1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.TrackBar
End Class
End Namespace
