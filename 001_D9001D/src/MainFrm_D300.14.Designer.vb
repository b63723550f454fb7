Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_IdlHldOf_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg__GsSlnd_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_IdlHldOf_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg__GsSlnd_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IdlHldOf_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ColFnOvrRn_Tmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_ColFnOvrRn_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_ColFnOvrRn_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_ColFnOvrRn_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_BatVltFail_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_BatVltFail_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_BatVltFail_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_BatVltFail_Tmr As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Gens_LdShd As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GnLdShAdSbDly_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdShAdDly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnLdShAdSbDly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnLdShAdSbDly As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnLdShAdDly As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GnLdShAdSbDly As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnLdShAdDly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdShAdDly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdShHLim_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnLdShHLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnLdShHLim As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdShHLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLdShLLim_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnLdShLLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnLdShLLim As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnLdShLLim As System.Windows.Forms.Label
    Friend WithEvents TbPg_EngineCnfgSpd As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_Cnfg_FlTmr_Rpm_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlTmr_Rpm As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlTmr_Rpm As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlTmr_Rpm As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_Rpm As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_ShtDwnHLim_Rpm As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_WrnHLim_Rpm As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_WrnLLim_Rpm As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_ShtDwnHLim_Rpm As System.Windows.Forms.NumericUpDown
End Class
End Namespace
