Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_PhasePGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_PhaseGlobalGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TbPg_AnalogOutputs As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchAVROutputs As System.Windows.Forms.GroupBox
    Friend WithEvents trcBr_AVROutDroop As System.Windows.Forms.TrackBar
    Friend WithEvents chkBx_AVRReversePolarity As System.Windows.Forms.CheckBox
    Friend WithEvents chkBx_AVRControlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents chkBx_AVRDroopEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_AVROutDroop As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_AVROutRestPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_AVROutRestPoint As System.Windows.Forms.TrackBar
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_AVROutHighLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_AVROutHighLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_AVROutLowLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_AVROutLowLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents GrBxCnt_SynchGovernorOutputs As System.Windows.Forms.GroupBox
    Friend WithEvents chkBx_GovernorReversePolarity As System.Windows.Forms.CheckBox
    Friend WithEvents chkBx_GovernorControlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents chkBx_GovernorDroopEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GovernorOutDroop As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GovernorOutDroop As System.Windows.Forms.TrackBar
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GovernorOutRestPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GovernorOutRestPoint As System.Windows.Forms.TrackBar
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GovernorOutHighLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GovernorOutHighLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GovernorOutLowLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GovernorOutLowLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents TbPg_SoftTransfer As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchSoftTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents chkBx_SoftTransferEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_RampOffLowLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_RampOffLowLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_RampOnHighLimit As System.Windows.Forms.NumericUpDown
End Class
End Namespace
