Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents trcBr_RampOnHighLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kVArRamp As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kVArRamp As System.Windows.Forms.TrackBar
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kWRamp As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kWRamp As System.Windows.Forms.TrackBar
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_SoftTransferTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_SoftTransferTimer As System.Windows.Forms.TrackBar
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents TbPg_LoadSharing As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchLoadSharing As System.Windows.Forms.GroupBox
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetRunStopDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetRunStopDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetDelayedStop As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetDelayedStop As System.Windows.Forms.TrackBar
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetQuickStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetQuickStart As System.Windows.Forms.TrackBar
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetDelayedStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetDelayedStart As System.Windows.Forms.TrackBar
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_LoadManagmentInhibitDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_LoadManagmentInhibitDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_kVArShareDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_kVArShareDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
End Class
End Namespace
