Namespace D9001D
Partial Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOff As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOff As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_IntAlrmRly As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_FlshRlyOn_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_AlrmRly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOn As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AlrmRly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_AlrmRly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_AlrmRly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FltHldOf_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FltHldOf As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FltHldOf As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FltHldOf As System.Windows.Forms.Label
    Friend WithEvents TbPg_DevCnfgExc As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_Exrc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_MdExrOnLd As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay7 As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_Cnfg_MdExrEnb As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrPrd As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_MdExrPrd As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay6 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrWk6 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk5 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk4 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay2 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrWk2 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_Cnfg_MdExrWk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ExrStrTm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ExrDrtTm As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk1 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_Cnfg_MdExrDay As System.Windows.Forms.Label
    Friend WithEvents TbPg_DevCnfgSchdl As System.Windows.Forms.TabPage
End Class
End Namespace
