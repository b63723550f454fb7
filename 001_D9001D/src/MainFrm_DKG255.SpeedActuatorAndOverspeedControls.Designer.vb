Namespace D9001D
Partial Class MainFrm_DKG255
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_RestoreConfig As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_RestoreConfig As System.Windows.Forms.Label
    Friend WithEvents ResetAlarmsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_SpeedRampingRPM As System.Windows.Forms.Label
    Friend WithEvents TrckBr_SpeedRampingRPM As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_SpeedRampingRPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_CrankTeethCount As System.Windows.Forms.Label
    Friend WithEvents TrckBr_CrankTeethCount As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_RunningRPMFuel As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_CrankTeethCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_RunningRPMFuel As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_RunningRPMFuel As System.Windows.Forms.Label
    Friend WithEvents Lbl_StartingRPMFuel As System.Windows.Forms.Label
    Friend WithEvents TrckBr_StartingRPMFuel As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_StartingRPMFuel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ActuatorMinimumValue As System.Windows.Forms.Label
    Friend WithEvents TrckBr_ActuatorMinimumValue As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_ActuatorMinimumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_ActuatorMaximumValue As System.Windows.Forms.Label
    Friend WithEvents TrckBr_ActuatorMaximumValue As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_ActuatorMaximumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_RunningRPM As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_RunningRPM As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_RunningRPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_CrankingRPM As System.Windows.Forms.Label
    Friend WithEvents TrckBr_CrankingRPM As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_CrankingRPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OverspeedDelayTimer As System.Windows.Forms.Label
    Friend WithEvents TrckBr_OverspeedDelayTimer As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_OverspeedDelayTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_ImmediateOverspeedLimit As System.Windows.Forms.Label
    Friend WithEvents TrckBr_ImmediateOverspeedLimit As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_ImmediateOverspeedLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_NominalSpeed As System.Windows.Forms.Label
    Friend WithEvents TrckBr_NominalSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_DelayedOverspeedLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_NominalSpeed As System.Windows.Forms.NumericUpDown
End Class
End Namespace
