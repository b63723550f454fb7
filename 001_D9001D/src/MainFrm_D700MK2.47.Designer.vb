Namespace D9001D
Partial Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents nmUpDown_kVArShareIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kVArShareIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kVArSharePGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kVArSharePGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kVArShareGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kVArShareGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kWShareDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kWShareDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kWShareIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kWShareIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kWSharePGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kWSharePGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kWShareGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kWShareGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents TbPg_PeakLopping As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchPeakLopping As System.Windows.Forms.GroupBox
    Friend WithEvents chkBx_PeakLoppingEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_PeakLoppingDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_PeakLoppingDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_PeakLoppingStopPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_PeakLoppingStopPower As System.Windows.Forms.TrackBar
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_PeakLoppingStartPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_PeakLoppingStartPower As System.Windows.Forms.TrackBar
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_PeakLoppingMaxMainsPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_PeakLoppingMaxMainsPower As System.Windows.Forms.TrackBar
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents TbPg_PowerExport As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchPowerExport As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MainsReactivePowerRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MainsReactivePowerRate As System.Windows.Forms.TrackBar
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
End Class
End Namespace
