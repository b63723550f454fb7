Namespace D9001D
Partial Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_SndTyp_Snd4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_InpTyp_Snd4 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_GrphEdit_Snd4 As System.Windows.Forms.Button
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
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN38 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN37 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TbPg_DigOUTLedCnfg As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_DigOUTLedCnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_Led03 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_Led02 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_Led01 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTLedCnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTLedCnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_Led04 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed02 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUTLed04 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Val_LowAlrm_Snd4 As System.Windows.Forms.Label
End Class
End Namespace
