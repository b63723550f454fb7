Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_Eng_NightModOutVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents TbPg_EngineCnfgService As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Eng_ServWarnEn As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Eng_GenSer2Hour As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_GenSer2Hour As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_GenSer2Hour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_GenSer1Hour As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_GenSer1Hour As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_GenSer1Hour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_Mot3SerTime As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_Mot3SerTime As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_Mot3SerTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_Mot2SerTime As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_Mot2SerTime As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_Mot2SerTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Eng_Mot1SerTime As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_Eng_Mot1SerTime As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Eng_Mot1SerTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChckBx_Cnfg_Eng_ResWorkHours As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_ResGenSer2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_ResGenSer1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_ResMot3SerMet As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_ResMot2SerMet As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_ResMot1SerMet As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_RstSerCntrs As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Eng_SerWarnEn As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_GrpEdit_Snd3 As System.Windows.Forms.Label
    Friend WithEvents Btn_GrphEdit_Snd3 As System.Windows.Forms.Button
    Friend WithEvents Lbl_GrpEdit_Snd2 As System.Windows.Forms.Label
    Friend WithEvents Btn_GrphEdit_Snd2 As System.Windows.Forms.Button
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN05 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Swtc_DigIN03 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN03 As System.Windows.Forms.ComboBox
End Class
End Namespace
