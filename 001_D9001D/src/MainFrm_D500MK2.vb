' Declares part of a Windows Forms class's controls as Friend WithEvents fields, so other code in
' the assembly can reach them and this class's methods can bind to their events with Handles
' clauses. Each field is Nothing until something assigns it, and reassigning a WithEvents field
' moves its Handles-clause handlers to the new object.
Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Labels whose names share a stem come in _Val1 and _Val2 pairs, so a change to one stem
    ''' usually means touching both fields.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Numbered names such as Label232 carry no meaning in code, so refer to them exactly as they
    ''' stand.
    ''' </summary>
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each of these five buttons raises its own Click event, which a method in this class can
    ''' handle through a Handles clause.
    ''' </summary>
    Friend WithEvents Btn_SetMainsTotalKWh As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKVArhInd As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKVArhCap As System.Windows.Forms.Button
    Friend WithEvents Btn_SetExportedKWh As System.Windows.Forms.Button
    Friend WithEvents Btn_SetFuelCounter As System.Windows.Forms.Button
    Friend WithEvents TbPg_GensetCnfgCircuitBraker As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_CircuitBraket_Timers As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each timer stem (OpClFl, UVCoil, OpPls, ClPls) has four controls: a unit label, a caption
    ''' label, a NumericUpDown and a TrackBar.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' The Trns timer is declared apart from the other four but follows the same four-control
    ''' pattern.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, so code reading this box must allow for that.
    ''' </summary>
    Friend WithEvents CmbBx_GensetCBAuxAlarmLevel As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_Cnfg_EMailOnEngineRunStop As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsOnEngineRunStop As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_MainsContactorBlock As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents Label243 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
    Friend WithEvents Label245 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so code that needs an integer from it must convert it.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
