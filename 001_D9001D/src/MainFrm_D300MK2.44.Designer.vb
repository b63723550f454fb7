Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbBx_Cnfg_MdmConnectionType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_MdmConnectionType As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnOvrLdCapacitiveLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdInductiveLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdReactiveTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOverCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbCurTmr As System.Windows.Forms.TrackBar
End Class
End Namespace
