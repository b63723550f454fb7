Namespace D9001D
Partial Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnLFrqShd As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnLFrqShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnLFrqWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnLFrqWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TbPg_GensCnfgCur As System.Windows.Forms.TabPage
    Friend WithEvents TbCntrl_MainsCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_MainsCnfgVolt As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mains_VltLim As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_MnLVltLim_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_VltLim_UntPrc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim_ValLN As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_MnHVltLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_MnHVltLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_MnHVltLim_ValLN As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MnLVltLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MnLVltLim As System.Windows.Forms.TrackBar
    Friend WithEvents TbPg_MainsCnfgFrq As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mains_FrqLim As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_FrqLLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLim_UntPrc As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_FrqHLim As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_FrqHLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FrqLLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FrqLLim As System.Windows.Forms.TrackBar
    Friend WithEvents TbCntrl_EngineCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_EngineCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgBat As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Eng_BatVltLim As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ShtDwnHVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnHVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_ShtDwnHVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_WrnHVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_WrnHVLim_Bat As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_WrnHVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_ShtDwnLVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnLVLim_Bat_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_ShtDwnLVLim_Bat As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnLVLim_Bat As System.Windows.Forms.NumericUpDown
End Class
End Namespace
