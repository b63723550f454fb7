Namespace D9001D
Partial Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents MskdTxtBx_LowAlrm_Snd8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrName_Snd8 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_SndName_Snd8 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_StrHiAlrm_Snd8 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Alrm_Snd8 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbBx_AlrmTyp_Snd8 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd8 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_AlrmHndl_Snd8 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_AlrmTyp_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AlrmHndl_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd8 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Typ_Snd8 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_SndTyp_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_InpTyp_Snd8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GrpEdit_Snd8 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_SndTyp_Snd8 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd8 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_GrphEdit_Snd8 As System.Windows.Forms.Button
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN08 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN07 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN06 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN05 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN04 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN03 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN02 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN01 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN12 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN11 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN10 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN09 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN20 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN19 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN18 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN17 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN16 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN15 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN13 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN14 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN28 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN27 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN26 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN25 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN24 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN23 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN22 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN21 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN36 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN35 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN34 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN33 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN32 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN31 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN30 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN29 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN44 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN43 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN42 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN41 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN40 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN39 As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
