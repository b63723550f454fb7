Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents trcBr_ReversePowerLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_ParallelCheckDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_ParallelCheckDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents GrBxCnt_SynchNominalVoltage As System.Windows.Forms.GroupBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalVoltageDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalVoltageDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalVoltageIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalVoltageIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalVoltageGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalVoltagePGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalVoltagePGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalVoltageGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents GrBxCnt_SynchNominalFrequency As System.Windows.Forms.GroupBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalFrequencyDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalFrequencyDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalFrequencyIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalFrequencyIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalFrequencyPGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalFrequencyPGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NominalFrequencyGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_NominalFrequencyGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents GrBxCnt_SynchVoltageGains As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_VoltageDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_VoltageDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_VoltageIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_VoltageIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_VoltageGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_VoltagePGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
End Namespace
