Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    Friend WithEvents MskdTxtBx_SndName_Snd8 As MaskedTextBox
    Friend WithEvents Lbl_StrLoAlrm_Snd8 As Label
    Friend WithEvents Lbl_StrHiAlrm_Snd8 As Label
    Friend WithEvents GrpBx_Alrm_Snd8 As GroupBox
    Friend WithEvents CmbBx_AlrmTyp_Snd8 As ComboBox
    Friend WithEvents CmbBx_OpnAlrm_Snd8 As ComboBox
    Friend WithEvents CmbBx_AlrmHndl_Snd8 As ComboBox
    Friend WithEvents Lbl_AlrmTyp_Snd8 As Label
    Friend WithEvents Lbl_AlrmHndl_Snd8 As Label
    Friend WithEvents Lbl_OpnSndAlrm_Snd8 As Label
    Friend WithEvents GrpBx_Typ_Snd8 As GroupBox
    Friend WithEvents Lbl_SndTyp_Snd8 As Label
    Friend WithEvents Lbl_InpTyp_Snd8 As Label
    Friend WithEvents Lbl_GrpEdit_Snd8 As Label
    Friend WithEvents CmbBx_SndTyp_Snd8 As ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd8 As ComboBox
    Friend WithEvents Btn_GrphEdit_Snd8 As Button
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN06 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN05 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN04 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN03 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN02 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN01 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN20 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN19 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN18 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN17 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN16 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN15 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN13 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN14 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN28 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN27 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN26 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN25 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN24 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN23 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN22 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN21 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN36 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN35 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN34 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN33 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN32 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN31 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN30 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN29 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN44 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN43 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN42 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN41 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN40 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN39 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN38 As MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN37 As MaskedTextBox
    Friend WithEvents TbPg_DigOUTLedCnfg As TabPage
    Friend WithEvents TblLytPnl_DigOUTLedCnfg_Tbl As TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed01 As ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_Led03 As Label
    Friend WithEvents Lbl_DigOUTCnfg_No_Led02 As Label
    Friend WithEvents Lbl_DigOUTCnfg_No_Led01 As Label
End Class
End Namespace
