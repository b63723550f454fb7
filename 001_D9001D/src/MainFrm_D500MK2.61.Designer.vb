Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GrpBx_Cnfg_Gens_CurEarth As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnEarthCurAlmLvl As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_GnEarthCurAlmLvl As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_GnEarthCurFltDly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnEarthCurFltDly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnEarthCurFltDly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnEarthCurFltDly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnEarthCurAlmLmt_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnEarthCurAlmLmt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnEarthCurAlmLmt As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnEarthCurAlmLmt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnEarthCurChn As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_GnEarthCurChn As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_GnEarthCurRatio_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnEarthCurRatio As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnEarthCurRatio As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnEarthCurRatio As System.Windows.Forms.Label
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
End Class
End Namespace
