Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    Friend WithEvents GrpBx_Cnfg_Comm_Smtp As System.Windows.Forms.GroupBox

    Friend WithEvents MskdTxtBx_Cnfg_EMailServer2 As System.Windows.Forms.MaskedTextBox


    Friend WithEvents Lbl_Cnfg_EMailPort As System.Windows.Forms.Label


    Friend WithEvents NumUpDwn_Cnfg_SmtpPort As System.Windows.Forms.NumericUpDown

    Friend WithEvents MskdTxtBx_Cnfg_EMailServer1 As System.Windows.Forms.MaskedTextBox

    Friend WithEvents MskdTxtBx_Cnfg_EMailPswrd As System.Windows.Forms.MaskedTextBox


    Friend WithEvents Lbl_Cnfg_EMailServer As System.Windows.Forms.Label


    Friend WithEvents Lbl_Cnfg_EMailPswrd As System.Windows.Forms.Label


    Friend WithEvents Lbl_Cnfg_EMailAccnt As System.Windows.Forms.Label

    Friend WithEvents MskdTxtBx_Cnfg_EMailAccnt As System.Windows.Forms.MaskedTextBox

    Friend WithEvents GrpBx_Cnfg_Comm_EMail As System.Windows.Forms.GroupBox


    Friend WithEvents ChckBx_Cnfg_EMailOnEngineRunStop As System.Windows.Forms.CheckBox


    Friend WithEvents ChckBx_Cnfg_EMailOnMainsChange As System.Windows.Forms.CheckBox


    Friend WithEvents Lbl_Cnfg_EMailAtA3 As System.Windows.Forms.Label


    Friend WithEvents Lbl_Cnfg_EMailAtA2 As System.Windows.Forms.Label

    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3b As System.Windows.Forms.MaskedTextBox

    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3a As System.Windows.Forms.MaskedTextBox

    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2b As System.Windows.Forms.MaskedTextBox

    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2a As System.Windows.Forms.MaskedTextBox

    Friend WithEvents Lbl_Cnfg_EMailAdrs3 As System.Windows.Forms.Label

    Friend WithEvents Lbl_Cnfg_EMailAdrs2 As System.Windows.Forms.Label

    Friend WithEvents ChckBx_Cnfg_EMailOnIPChng As System.Windows.Forms.CheckBox


    Friend WithEvents Lbl_Cnfg_EMailAtA1 As System.Windows.Forms.Label


    Friend WithEvents Lbl_Cnfg_EMailAdrs1 As System.Windows.Forms.Label

    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1b As System.Windows.Forms.MaskedTextBox

    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1a As System.Windows.Forms.MaskedTextBox

    Friend WithEvents GrpBx_Cnfg_Comm_RS485 As System.Windows.Forms.GroupBox


    Friend WithEvents ChckBx_Cnfg_MdbMstrAct As System.Windows.Forms.CheckBox

    Friend WithEvents CmbBx_Cnfg_Rs485_Baud As System.Windows.Forms.ComboBox


    Friend WithEvents Lbl_Cnfg_Rs485_Baud As System.Windows.Forms.Label


    Friend WithEvents ChckBx_Cnfg_Rs485Enb As System.Windows.Forms.CheckBox

    Friend WithEvents GrpBx_Cnfg_Comm_WIFI As System.Windows.Forms.GroupBox

    Friend WithEvents Lbl_Cnfg_WifiPass As System.Windows.Forms.Label

    Friend WithEvents MskdTxtBx_Cnfg_WifiPass As System.Windows.Forms.MaskedTextBox

    Friend WithEvents MskdTxtBx_Cnfg_SSID As System.Windows.Forms.MaskedTextBox

    Friend WithEvents Lbl_Cnfg_SSID As System.Windows.Forms.Label

    Friend WithEvents TbPg_ComCnfgEthr As System.Windows.Forms.TabPage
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
    Friend WithEvents GrpBx_Cnfg_Comm_IPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SubMskPnt1 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GwyIpPnt3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct2 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
