Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MaxFrequencyDifference As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MaxFrequencyDifferenc As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_ContactorTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_ContactorTimer As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_SynchronizationTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_SychronizationTimer As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_ReversePower As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_ReversePower As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TbPg_SynchronizationOptions As System.Windows.Forms.TabPage
    Friend WithEvents GrBxCnt_SynchCommunication As System.Windows.Forms.GroupBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetNumberInSystem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cmbBx_DatalinkBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_DatalinkAdress As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrBxCnt_SynchOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBx_LoadManagmentMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents cmbBx_ExcitationLossAlarm As System.Windows.Forms.ComboBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_DeadBusbarLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_DeadBusbarLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_NumberOfMainSyncUnitsInSystem As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbBx_MinimumGensetFailAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents cmbBx_InsufficientStartupPowerAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MultiGensetStartUpPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MultiGensetStartUpPower As System.Windows.Forms.TrackBar
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_MasterChangeDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_MasterChangeDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_DeviceRunStopPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetReactivePowerRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetReactivePowerRate As System.Windows.Forms.TrackBar
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetActivePowerRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetActivePowerRate As System.Windows.Forms.TrackBar
    Friend WithEvents Label32 As System.Windows.Forms.Label

End Class
End Namespace
