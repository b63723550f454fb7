Imports DT_Logo
Imports System.IO
Imports System.IO.Ports
Imports DK_MultiControls.DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

#Region "WIN_CONTROLS_VARIABLE"
    ''' <summary>
    ''' The main split keeps Panel1 fixed, so resizing the form only grows the tab side. Panel2
    ''' scrolls once it is smaller than 700 by 450 pixels.
    ''' </summary>
    Private WithEvents SpltCntnr_Main As System.Windows.Forms.SplitContainer
    Private WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    ''' <summary>
    ''' All four file and device buttons are anchored Bottom, Left and Right, so they stretch with
    ''' the panel width. Their tab order is Read From Device, Write To Device, Write To File, Read
    ''' From File, which does not match their top-to-bottom positions.
    ''' </summary>
    Private WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Private WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Private WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Private WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    ''' <summary>
    ''' The Measurements page is added before Calibration and SelectedIndex is 0, so the form opens
    ''' on Measurements. Swapping the Controls.Add calls changes which page opens first.
    ''' </summary>
    Private WithEvents TbCntrl_MainsCnfg As System.Windows.Forms.TabControl
    Private WithEvents TbPg_Calibration As System.Windows.Forms.TabPage
    Private WithEvents GrpBox_Commands As System.Windows.Forms.GroupBox
    Private WithEvents ChckBx_SaveConfig As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' InitializeComponent calls BeginInit on every NumericUpDown and TrackBar before setting their
    ''' properties. This lets Minimum, Maximum and Value be assigned in any order without being
    ''' clamped against each other, and a control added here needs the same call.
    ''' </summary>
    Private WithEvents NumUpDwn_RestoreConfig As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_RestoreConfig As System.Windows.Forms.Label
    Private WithEvents GrpBox_Temperature As System.Windows.Forms.GroupBox
    Private WithEvents CmbBx_AlternatorTempSensorType As System.Windows.Forms.ComboBox
    Private WithEvents Lbl_AlternatorTempSensorType As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Lbl_AlternatorTempHighLimit As System.Windows.Forms.Label
    Private WithEvents TrckBr_AlternatorTempHighLimit As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_AlternatorTempHighLimit As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_TempAlarmDelayTimer As System.Windows.Forms.Label
    Private WithEvents TrckBr_TempAlarmDelayTimer As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_TempAlarmDelayTimer As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_DevInternalTempHighLimit As System.Windows.Forms.Label
    Private WithEvents TrckBr_DevInternalTempHighLimit As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_DevInternalTempHighLimit As System.Windows.Forms.NumericUpDown
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents GrpBox_Knee_Frequenty As System.Windows.Forms.GroupBox
    Private WithEvents TrckBr_KneeSetpoint2 As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_KneeSetpoint2 As System.Windows.Forms.NumericUpDown
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Lbl_KneeSetpoint2 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents Lbl_KneeRecoveryRampRate As System.Windows.Forms.Label
    Private WithEvents TrckBr_KneeRecoveryRampRate As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_KneeRecoveryRampRate As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_LowFrequencyAlarmDelayTimer As System.Windows.Forms.Label
    Private WithEvents TrckBr_LowFrequencyAlarmDelayTimer As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_LowFrequencyAlarmDelayTimer As System.Windows.Forms.NumericUpDown
    Private WithEvents TrckBr_KneeSetpoint1 As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_KneeSetpoint1 As System.Windows.Forms.NumericUpDown
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Lbl_KneeTargetVoltage As System.Windows.Forms.Label
    Private WithEvents TrckBr_KneeTargetVoltage As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_KneeTargetVoltage As System.Windows.Forms.NumericUpDown
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Lbl_KneeSetpoint1 As System.Windows.Forms.Label
    Private WithEvents GrpBox_Excitation_Current As System.Windows.Forms.GroupBox
    Private WithEvents TrckBr_ExcitationCurrentHighAlarmLimit As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_ExcitationCurrentHighAlarmLimit As System.Windows.Forms.NumericUpDown
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Lbl_AlternatorCurrentTransRatio As System.Windows.Forms.Label
    Private WithEvents TrckBr_AlternatorCurrentTransRatio As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_AlternatorCurrentTransRatio As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_ExcAltCurrAlarmDelayTmr As System.Windows.Forms.Label
    Private WithEvents TrckBr_ExcAltCurrAlarmDelayTmr As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_ExcAltCurrAlarmDelayTmr As System.Windows.Forms.NumericUpDown
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Lbl_AlternatorCurrentHighAlarmLimit As System.Windows.Forms.Label
    Private WithEvents TrckBr_AlternatorCurrentHighAlarmLimit As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_AlternatorCurrentHighAlarmLimit As System.Windows.Forms.NumericUpDown
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Lbl_MaximumExcitationCurrent As System.Windows.Forms.Label
    Private WithEvents TrckBr_MaximumExcitationCurrent As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_MaximumExcitationCurrent As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_ExcitationCurrentHighAlarmLimit As System.Windows.Forms.Label
    Private WithEvents Lbl_MinimumExcitationCurrent As System.Windows.Forms.Label
    Private WithEvents TrckBr_MinimumExcitationCurrent As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_MinimumExcitationCurrent As System.Windows.Forms.NumericUpDown
    Private WithEvents GrpBox_Droop As System.Windows.Forms.GroupBox
    Private WithEvents Lbl_MaximumDroopCurrent As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents TrckBr_MaximumDroopCurrent As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_MaximumDroopCurrent As System.Windows.Forms.NumericUpDown
    Private WithEvents CmbBx_DroopEnable As System.Windows.Forms.ComboBox
    Private WithEvents Lbl_DroopEnable As System.Windows.Forms.Label
    Private WithEvents Lbl_DroopVoltage As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents TrckBr_DroopVoltage As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_DroopVoltage As System.Windows.Forms.NumericUpDown
    Private WithEvents GrpBox_PID As System.Windows.Forms.GroupBox
    Private WithEvents Lbl_DifferentialGain As System.Windows.Forms.Label
    Private WithEvents TrckBr_DifferentialGain As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_DifferentialGain As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_GlobalGain As System.Windows.Forms.Label
    Private WithEvents TrckBr_GlobalGain As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_IntegralGain As System.Windows.Forms.NumericUpDown
    Private WithEvents NumUpDwn_GlobalGain As System.Windows.Forms.NumericUpDown
    Private WithEvents TrckBr_IntegralGain As System.Windows.Forms.TrackBar
    Private WithEvents Lbl_IntegralGain As System.Windows.Forms.Label
    Private WithEvents Lbl_ProportionalGain As System.Windows.Forms.Label
    Private WithEvents TrckBr_ProportionalGain As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_ProportionalGain As System.Windows.Forms.NumericUpDown
    Private WithEvents GrpBox_Comm As System.Windows.Forms.GroupBox
    Private WithEvents ChckBx_CanbusControlEnable As System.Windows.Forms.CheckBox
    Private WithEvents CmbBx_BaudRate As System.Windows.Forms.ComboBox
    Private WithEvents Lbl_BaudRate As System.Windows.Forms.Label
    Private WithEvents NumUpDwn_SlvAdr As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_SlaveAdr As System.Windows.Forms.Label
    Private WithEvents GrpBox_Voltage As System.Windows.Forms.GroupBox
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Lbl_TrimVoltage As System.Windows.Forms.Label
    Private WithEvents TrckBr_TrimVoltage As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_TrimVoltage As System.Windows.Forms.NumericUpDown
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Lbl_SoftStartThresholdVolt As System.Windows.Forms.Label
    Private WithEvents TrckBr_SoftStartThresholdVolt As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_SoftStartThresholdVolt As System.Windows.Forms.NumericUpDown
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Lbl_AlternatorHighVoltDelayTimer As System.Windows.Forms.Label
    Private WithEvents TrckBr_AlternatorHighVoltDelayTimer As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_AlternatorHighVoltDelayTimer As System.Windows.Forms.NumericUpDown
    Private WithEvents Lbl_35 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Lbl_NominalVoltage As System.Windows.Forms.Label
    Private WithEvents TrckBr_NominalVoltage As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_AlternatorHighVoltShutdownLim As System.Windows.Forms.NumericUpDown
    Private WithEvents NumUpDwn_NominalVoltage As System.Windows.Forms.NumericUpDown
    Private WithEvents TrckBr_AlternatorHighVoltShutdownLim As System.Windows.Forms.TrackBar
    Private WithEvents Lbl_AlternatorHighVoltShutdownLim As System.Windows.Forms.Label
    Private WithEvents Lbl_AlternatorHighVoltWarnLim As System.Windows.Forms.Label
    Private WithEvents TrckBr_AlternatorHighVoltWarnLim As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_AlternatorHighVoltWarnLim As System.Windows.Forms.NumericUpDown
    Private WithEvents GrpBox_GeneralSettings As System.Windows.Forms.GroupBox
    Private WithEvents ChckBx_SyncInputEnable As System.Windows.Forms.CheckBox
    Private WithEvents ChckBx_AuxInputEnable As System.Windows.Forms.CheckBox
    Private WithEvents CmbBx_RegulationTopology As System.Windows.Forms.ComboBox
    Private WithEvents Lbl_RegulationTopology As System.Windows.Forms.Label
    Private WithEvents Lbl_SoftStartTimer As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents TrckBr_SoftStartTimer As System.Windows.Forms.TrackBar
    Private WithEvents NumUpDwn_SoftStartTimer As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The tooltip is built with Me.components, so it belongs to the form's component container
    ''' rather than the control tree.
    ''' </summary>
    Private WithEvents TlTip_CnfgIO As System.Windows.Forms.ToolTip
    Private WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Private WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItemBootMode As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Private WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Private WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Private WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Private WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts with no text and is sized 319 by 79, leaving room for several alarm lines under the
    ''' Alarms caption.
    ''' </summary>
    Private WithEvents Lbl_Alarm_Val_Alarm As System.Windows.Forms.Label
    Private WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' Row 0 holds the captions VLT, CUR, ECR and FRQ, and row 1 holds the matching values in the
    ''' same column order. A value must go in the same column as its caption.
    ''' </summary>
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Shows 0.0 Hz until another part of the form sets the live frequency.
    ''' </summary>
    Private WithEvents Lbl_Mains_Val__Hz_FRQ As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_FRQ As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_Val__A_ECR As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_Val__A_CUR As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_Val__V_VLT As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_ECR As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_CUR As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_VLT As System.Windows.Forms.Label
    Private WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' Same two-row layout as TableLayoutPanel1, with columns PFC, ACT, RCT and APR. The value
    ''' labels start at 0.00, 0.0 kW, 0.0 kVAr and 0.0 kVA.
    ''' </summary>
    Private WithEvents TblLytPnl_Main_P As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Lbl_Mains_Val_kVA_APR As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_APR As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_Val_kVAr_RCT As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_Val__kW_ACT As System.Windows.Forms.Label
    ''' <summary>
    ''' The power-factor value starts as 0.00 with no unit, unlike the other value labels.
    ''' </summary>
    Private WithEvents Lbl_Mains_Val_PFC As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_RCT As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_ACT As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_PFC As System.Windows.Forms.Label
    Private WithEvents Lbl_Mains_P As System.Windows.Forms.Label
    ''' <summary>
    ''' One row with two cells: Temp1 in column 0 under the Temperature-I caption, and Temp2 in
    ''' column 1 under the Temperature-II caption (Label31).
    ''' </summary>
    Private WithEvents TblLytPnl_Engine_EngTemp As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Lbl_Engine_Val_Temp2 As System.Windows.Forms.Label
    Private WithEvents Lbl_Engine_Val_Temp1 As System.Windows.Forms.Label
    Private WithEvents Lbl_Engine_Cap_EngTemp As System.Windows.Forms.Label
    ''' <summary>
    ''' Three columns with captions in row 0 and values in row 1. Column 1 pairs the caption
    ''' Lbl_Gen_Nm_V_L23 with the value Lbl_Gen_Val_V_L21, so match these by column, not by name.
    ''' </summary>
    Private WithEvents TblLytPnl_Gen_PhtPh As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Lbl_Gen_Val_V_L31 As System.Windows.Forms.Label
    ''' <summary>
    ''' Column 1 value cell, shown under the Lbl_Gen_Nm_V_L23 caption.
    ''' </summary>
    Private WithEvents Lbl_Gen_Val_V_L21 As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Val_V_L12 As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Nm_V_L31 As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Nm_V_L23 As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Nm_V_L12 As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Cap_PhtPh As System.Windows.Forms.Label
    Private WithEvents TblLytPnl_Gen_PhtN As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Lbl_Gen_Val_V_L3N As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Val_V_L2N As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Val_V_L1N As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Nm_V_L3N As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Nm_V_L2N As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Nm_V_L1N As System.Windows.Forms.Label
    Private WithEvents Lbl_Gen_Cap_PhtN As System.Windows.Forms.Label
    Private WithEvents ToolStripMenuItemCommands As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ResetPIDAndDevicStateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReturnFactorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ResetAlarmsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RestartDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TlStrpSprtr2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpSprtr3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpltCntnr_Main = New System.Windows.Forms.SplitContainer()
        Me.Pnl_MainConfig = New System.Windows.Forms.Panel()
        Me.Btn_RdFrmFile = New System.Windows.Forms.Button()
        Me.Btn_WrToFile = New System.Windows.Forms.Button()
        Me.Btn_WrToDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmDev = New System.Windows.Forms.Button()
        Me.TbCntrl_MainsCnfg = New System.Windows.Forms.TabControl()
        Me.TbPg_Scada = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Alarm = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val__Hz_FRQ = New System.Windows.Forms.Label()
        Me.Lbl_Mains_FRQ = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val__A_ECR = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val__A_CUR = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val__V_VLT = New System.Windows.Forms.Label()
        Me.Lbl_Mains_ECR = New System.Windows.Forms.Label()
        Me.Lbl_Mains_CUR = New System.Windows.Forms.Label()
        Me.Lbl_Mains_VLT = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_P = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_kVA_APR = New System.Windows.Forms.Label()
        Me.Lbl_Mains_APR = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_RCT = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val__kW_ACT = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_PFC = New System.Windows.Forms.Label()
        Me.Lbl_Mains_RCT = New System.Windows.Forms.Label()
        Me.Lbl_Mains_ACT = New System.Windows.Forms.Label()
        Me.Lbl_Mains_PFC = New System.Windows.Forms.Label()
        Me.Lbl_Mains_P = New System.Windows.Forms.Label()
        Me.TblLytPnl_Engine_EngTemp = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Engine_Val_Temp2 = New System.Windows.Forms.Label()
        Me.Lbl_Engine_Val_Temp1 = New System.Windows.Forms.Label()
        Me.Lbl_Engine_Cap_EngTemp = New System.Windows.Forms.Label()
        Me.TblLytPnl_Gen_PhtPh = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Gen_Val_V_L31 = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Val_V_L21 = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Val_V_L12 = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_L31 = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_L23 = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_L12 = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Cap_PhtPh = New System.Windows.Forms.Label()
        Me.TblLytPnl_Gen_PhtN = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Gen_Val_V_L3N = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Val_V_L2N = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Val_V_L1N = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_L3N = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_L2N = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_L1N = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Cap_PhtN = New System.Windows.Forms.Label()
        Me.TbPg_Calibration = New System.Windows.Forms.TabPage()
        Me.GrpBox_Commands = New System.Windows.Forms.GroupBox()
        Me.ChckBx_SaveConfig = New System.Windows.Forms.CheckBox()
        Me.NumUpDwn_RestoreConfig = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_RestoreConfig = New System.Windows.Forms.Label()
        Me.GrpBox_Temperature = New System.Windows.Forms.GroupBox()
        Me.CmbBx_AlternatorTempSensorType = New System.Windows.Forms.ComboBox()
        Me.Lbl_AlternatorTempSensorType = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Lbl_AlternatorTempHighLimit = New System.Windows.Forms.Label()
        Me.TrckBr_AlternatorTempHighLimit = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_AlternatorTempHighLimit = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TempAlarmDelayTimer = New System.Windows.Forms.Label()
        Me.TrckBr_TempAlarmDelayTimer = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_TempAlarmDelayTimer = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_DevInternalTempHighLimit = New System.Windows.Forms.Label()
        Me.TrckBr_DevInternalTempHighLimit = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_DevInternalTempHighLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GrpBox_Knee_Frequenty = New System.Windows.Forms.GroupBox()
        Me.TrckBr_KneeSetpoint2 = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_KneeSetpoint2 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Lbl_KneeSetpoint2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Lbl_KneeRecoveryRampRate = New System.Windows.Forms.Label()
        Me.TrckBr_KneeRecoveryRampRate = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_KneeRecoveryRampRate = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_LowFrequencyAlarmDelayTimer = New System.Windows.Forms.Label()
        Me.TrckBr_LowFrequencyAlarmDelayTimer = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_KneeSetpoint1 = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_KneeSetpoint1 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Lbl_KneeTargetVoltage = New System.Windows.Forms.Label()
        Me.TrckBr_KneeTargetVoltage = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_KneeTargetVoltage = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Lbl_KneeSetpoint1 = New System.Windows.Forms.Label()
        Me.GrpBox_Excitation_Current = New System.Windows.Forms.GroupBox()
        Me.TrckBr_ExcitationCurrentHighAlarmLimit = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lbl_AlternatorCurrentTransRatio = New System.Windows.Forms.Label()
        Me.TrckBr_AlternatorCurrentTransRatio = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_AlternatorCurrentTransRatio = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_ExcAltCurrAlarmDelayTmr = New System.Windows.Forms.Label()
        Me.TrckBr_ExcAltCurrAlarmDelayTmr = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lbl_AlternatorCurrentHighAlarmLimit = New System.Windows.Forms.Label()
        Me.TrckBr_AlternatorCurrentHighAlarmLimit = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Lbl_MaximumExcitationCurrent = New System.Windows.Forms.Label()
        Me.TrckBr_MaximumExcitationCurrent = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_MaximumExcitationCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_ExcitationCurrentHighAlarmLimit = New System.Windows.Forms.Label()
        Me.Lbl_MinimumExcitationCurrent = New System.Windows.Forms.Label()
        Me.TrckBr_MinimumExcitationCurrent = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_MinimumExcitationCurrent = New System.Windows.Forms.NumericUpDown()
        Me.GrpBox_Droop = New System.Windows.Forms.GroupBox()
        Me.Lbl_MaximumDroopCurrent = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TrckBr_MaximumDroopCurrent = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_MaximumDroopCurrent = New System.Windows.Forms.NumericUpDown()
        Me.CmbBx_DroopEnable = New System.Windows.Forms.ComboBox()
        Me.Lbl_DroopEnable = New System.Windows.Forms.Label()
        Me.Lbl_DroopVoltage = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TrckBr_DroopVoltage = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_DroopVoltage = New System.Windows.Forms.NumericUpDown()
        Me.GrpBox_PID = New System.Windows.Forms.GroupBox()
        Me.Lbl_DifferentialGain = New System.Windows.Forms.Label()
        Me.TrckBr_DifferentialGain = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_DifferentialGain = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_GlobalGain = New System.Windows.Forms.Label()
        Me.TrckBr_GlobalGain = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_IntegralGain = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_GlobalGain = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IntegralGain = New System.Windows.Forms.TrackBar()
        Me.Lbl_IntegralGain = New System.Windows.Forms.Label()
        Me.Lbl_ProportionalGain = New System.Windows.Forms.Label()
        Me.TrckBr_ProportionalGain = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_ProportionalGain = New System.Windows.Forms.NumericUpDown()
        Me.GrpBox_Comm = New System.Windows.Forms.GroupBox()
        Me.ChckBx_CanbusControlEnable = New System.Windows.Forms.CheckBox()
        Me.CmbBx_BaudRate = New System.Windows.Forms.ComboBox()
        Me.Lbl_BaudRate = New System.Windows.Forms.Label()
        Me.NumUpDwn_SlvAdr = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_SlaveAdr = New System.Windows.Forms.Label()
        Me.GrpBox_Voltage = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_TrimVoltage = New System.Windows.Forms.Label()
        Me.TrckBr_TrimVoltage = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_TrimVoltage = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lbl_SoftStartThresholdVolt = New System.Windows.Forms.Label()
        Me.TrckBr_SoftStartThresholdVolt = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_SoftStartThresholdVolt = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lbl_AlternatorHighVoltDelayTimer = New System.Windows.Forms.Label()
        Me.TrckBr_AlternatorHighVoltDelayTimer = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_AlternatorHighVoltDelayTimer = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_35 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbl_NominalVoltage = New System.Windows.Forms.Label()
        Me.TrckBr_NominalVoltage = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_AlternatorHighVoltShutdownLim = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_NominalVoltage = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_AlternatorHighVoltShutdownLim = New System.Windows.Forms.TrackBar()
        Me.Lbl_AlternatorHighVoltShutdownLim = New System.Windows.Forms.Label()
        Me.Lbl_AlternatorHighVoltWarnLim = New System.Windows.Forms.Label()
        Me.TrckBr_AlternatorHighVoltWarnLim = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_AlternatorHighVoltWarnLim = New System.Windows.Forms.NumericUpDown()
        Me.GrpBox_GeneralSettings = New System.Windows.Forms.GroupBox()
        Me.ChckBx_SyncInputEnable = New System.Windows.Forms.CheckBox()
        Me.ChckBx_AuxInputEnable = New System.Windows.Forms.CheckBox()
        Me.CmbBx_RegulationTopology = New System.Windows.Forms.ComboBox()
        Me.Lbl_RegulationTopology = New System.Windows.Forms.Label()
        Me.Lbl_SoftStartTimer = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrckBr_SoftStartTimer = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_SoftStartTimer = New System.Windows.Forms.NumericUpDown()
        Me.TlTip_CnfgIO = New System.Windows.Forms.ToolTip(Me.components)
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemBootMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetPIDAndDevicStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnFactorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAlarmsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlStrp_MainBot = New System.Windows.Forms.ToolStrip()
        Me.TlStrpLbl5_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl6_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl3_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl4_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl1_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl1_DeviceID = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpSprtr4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpPrgrssBr = New System.Windows.Forms.ToolStripProgressBar()
        Me.TlStrpLbl2_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpSprtr1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl_CnctType = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl1_DataSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrp_ReadState = New System.Windows.Forms.ToolStripLabel()
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpltCntnr_Main.Panel1.SuspendLayout()
        Me.SpltCntnr_Main.Panel2.SuspendLayout()
        Me.SpltCntnr_Main.SuspendLayout()
        Me.Pnl_MainConfig.SuspendLayout()
        Me.TbCntrl_MainsCnfg.SuspendLayout()
        Me.TbPg_Scada.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TblLytPnl_Main_P.SuspendLayout()
        Me.TblLytPnl_Engine_EngTemp.SuspendLayout()
        Me.TblLytPnl_Gen_PhtPh.SuspendLayout()
        Me.TblLytPnl_Gen_PhtN.SuspendLayout()
        Me.TbPg_Calibration.SuspendLayout()
        Me.GrpBox_Commands.SuspendLayout()
        CType(Me.NumUpDwn_RestoreConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Temperature.SuspendLayout()
        CType(Me.TrckBr_AlternatorTempHighLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AlternatorTempHighLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_TempAlarmDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TempAlarmDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_DevInternalTempHighLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DevInternalTempHighLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Knee_Frequenty.SuspendLayout()
        CType(Me.TrckBr_KneeSetpoint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_KneeSetpoint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_KneeRecoveryRampRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_KneeRecoveryRampRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_LowFrequencyAlarmDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_LowFrequencyAlarmDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_KneeSetpoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_KneeSetpoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_KneeTargetVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_KneeTargetVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Excitation_Current.SuspendLayout()
        CType(Me.TrckBr_ExcitationCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ExcitationCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_AlternatorCurrentTransRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AlternatorCurrentTransRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_ExcAltCurrAlarmDelayTmr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ExcAltCurrAlarmDelayTmr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_AlternatorCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AlternatorCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_MaximumExcitationCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_MaximumExcitationCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_MinimumExcitationCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_MinimumExcitationCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Droop.SuspendLayout()
        CType(Me.TrckBr_MaximumDroopCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_MaximumDroopCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_DroopVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DroopVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_PID.SuspendLayout()
        CType(Me.TrckBr_DifferentialGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DifferentialGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_GlobalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IntegralGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_GlobalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IntegralGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_ProportionalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ProportionalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Comm.SuspendLayout()
        CType(Me.NumUpDwn_SlvAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Voltage.SuspendLayout()
        CType(Me.TrckBr_TrimVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TrimVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_SoftStartThresholdVolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_SoftStartThresholdVolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_AlternatorHighVoltDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AlternatorHighVoltDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_NominalVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AlternatorHighVoltShutdownLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_NominalVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_AlternatorHighVoltShutdownLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_AlternatorHighVoltWarnLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AlternatorHighVoltWarnLim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_GeneralSettings.SuspendLayout()
        CType(Me.TrckBr_SoftStartTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_SoftStartTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnStrp_Main.SuspendLayout()
        Me.TlStrp_MainBot.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlStrpSprtr2
        '
        Me.TlStrpSprtr2.Name = "TlStrpSprtr2"
        Me.TlStrpSprtr2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpSprtr3
        '
        Me.TlStrpSprtr3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr3.Name = "TlStrpSprtr3"
        Me.TlStrpSprtr3.Size = New System.Drawing.Size(6, 25)
        '
        'SpltCntnr_Main
        '
        Me.SpltCntnr_Main.BackColor = System.Drawing.SystemColors.Control
        Me.SpltCntnr_Main.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpltCntnr_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpltCntnr_Main.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SpltCntnr_Main.Location = New System.Drawing.Point(0, 24)
        Me.SpltCntnr_Main.Name = "SpltCntnr_Main"
        '
        'SpltCntnr_Main.Panel1
        '
        Me.SpltCntnr_Main.Panel1.Controls.Add(Me.Pnl_MainConfig)
        '
        'SpltCntnr_Main.Panel2
        '
        Me.SpltCntnr_Main.Panel2.AutoScroll = True
        Me.SpltCntnr_Main.Panel2.AutoScrollMinSize = New System.Drawing.Size(700, 450)
        Me.SpltCntnr_Main.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SpltCntnr_Main.Panel2.Controls.Add(Me.TbCntrl_MainsCnfg)
        Me.SpltCntnr_Main.Size = New System.Drawing.Size(1008, 458)
        Me.SpltCntnr_Main.SplitterDistance = 200
        Me.SpltCntnr_Main.SplitterWidth = 3
        Me.SpltCntnr_Main.TabIndex = 3
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(7, 11)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(182, 159)
        Me.Pnl_MainConfig.TabIndex = 2
        '
        'Btn_RdFrmFile
        '
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(21, 45)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(138, 28)
        Me.Btn_RdFrmFile.TabIndex = 4
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToFile
        '
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Location = New System.Drawing.Point(21, 79)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(138, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Location = New System.Drawing.Point(21, 113)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(138, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmDev
        '
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(21, 11)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(138, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        '
        'TbCntrl_MainsCnfg
        '
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Scada)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Calibration)
        Me.TbCntrl_MainsCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbCntrl_MainsCnfg.ItemSize = New System.Drawing.Size(47, 18)
        Me.TbCntrl_MainsCnfg.Location = New System.Drawing.Point(0, 0)
        Me.TbCntrl_MainsCnfg.Name = "TbCntrl_MainsCnfg"
        Me.TbCntrl_MainsCnfg.SelectedIndex = 0
        Me.TbCntrl_MainsCnfg.Size = New System.Drawing.Size(801, 454)
        Me.TbCntrl_MainsCnfg.TabIndex = 9
        '
        'TbPg_Scada
        '
        Me.TbPg_Scada.AutoScroll = True
        Me.TbPg_Scada.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.TbPg_Scada.Controls.Add(Me.Label2)
        Me.TbPg_Scada.Controls.Add(Me.Lbl_Alarm_Val_Alarm)
        Me.TbPg_Scada.Controls.Add(Me.Label31)
        Me.TbPg_Scada.Controls.Add(Me.TableLayoutPanel1)
        Me.TbPg_Scada.Controls.Add(Me.Label30)
        Me.TbPg_Scada.Controls.Add(Me.TblLytPnl_Main_P)
        Me.TbPg_Scada.Controls.Add(Me.Lbl_Mains_P)
        Me.TbPg_Scada.Controls.Add(Me.TblLytPnl_Engine_EngTemp)
        Me.TbPg_Scada.Controls.Add(Me.Lbl_Engine_Cap_EngTemp)
        Me.TbPg_Scada.Controls.Add(Me.TblLytPnl_Gen_PhtPh)
        Me.TbPg_Scada.Controls.Add(Me.Lbl_Gen_Cap_PhtPh)
        Me.TbPg_Scada.Controls.Add(Me.TblLytPnl_Gen_PhtN)
        Me.TbPg_Scada.Controls.Add(Me.Lbl_Gen_Cap_PhtN)
        Me.TbPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Scada.Name = "TbPg_Scada"
        Me.TbPg_Scada.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Scada.TabIndex = 41
        Me.TbPg_Scada.Text = "Measurements"
        Me.TbPg_Scada.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 289)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 25)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Alarms"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Alarm
        '
        Me.Lbl_Alarm_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(14, 319)
        Me.Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Me.Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(319, 79)
        Me.Lbl_Alarm_Val_Alarm.TabIndex = 20
        Me.Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.OrangeRed
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label31.Location = New System.Drawing.Point(173, 214)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(160, 25)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "Temperature-II"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 354.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val__Hz_FRQ, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_FRQ, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val__A_ECR, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val__A_CUR, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val__V_VLT, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_ECR, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_CUR, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_VLT, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(345, 145)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'Lbl_Mains_Val__Hz_FRQ
        '
        Me.Lbl_Mains_Val__Hz_FRQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val__Hz_FRQ.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val__Hz_FRQ.Name = "Lbl_Mains_Val__Hz_FRQ"
        Me.Lbl_Mains_Val__Hz_FRQ.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val__Hz_FRQ.TabIndex = 8
        Me.Lbl_Mains_Val__Hz_FRQ.Text = "0.0 Hz"
        Me.Lbl_Mains_Val__Hz_FRQ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_FRQ
        '
        Me.Lbl_Mains_FRQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_FRQ.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_FRQ.Name = "Lbl_Mains_FRQ"
        Me.Lbl_Mains_FRQ.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_FRQ.TabIndex = 5
        Me.Lbl_Mains_FRQ.Text = "FRQ"
        Me.Lbl_Mains_FRQ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val__A_ECR
        '
        Me.Lbl_Mains_Val__A_ECR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val__A_ECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val__A_ECR.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val__A_ECR.Name = "Lbl_Mains_Val__A_ECR"
        Me.Lbl_Mains_Val__A_ECR.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val__A_ECR.TabIndex = 7
        Me.Lbl_Mains_Val__A_ECR.Text = "0.0 A"
        Me.Lbl_Mains_Val__A_ECR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val__A_CUR
        '
        Me.Lbl_Mains_Val__A_CUR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val__A_CUR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val__A_CUR.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val__A_CUR.Name = "Lbl_Mains_Val__A_CUR"
        Me.Lbl_Mains_Val__A_CUR.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val__A_CUR.TabIndex = 6
        Me.Lbl_Mains_Val__A_CUR.Text = "0.0 A"
        Me.Lbl_Mains_Val__A_CUR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val__V_VLT
        '
        Me.Lbl_Mains_Val__V_VLT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val__V_VLT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val__V_VLT.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val__V_VLT.Name = "Lbl_Mains_Val__V_VLT"
        Me.Lbl_Mains_Val__V_VLT.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val__V_VLT.TabIndex = 5
        Me.Lbl_Mains_Val__V_VLT.Text = "0.0 V"
        Me.Lbl_Mains_Val__V_VLT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_ECR
        '
        Me.Lbl_Mains_ECR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_ECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_ECR.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_ECR.Name = "Lbl_Mains_ECR"
        Me.Lbl_Mains_ECR.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_ECR.TabIndex = 4
        Me.Lbl_Mains_ECR.Text = "ECR"
        Me.Lbl_Mains_ECR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_CUR
        '
        Me.Lbl_Mains_CUR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_CUR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_CUR.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_CUR.Name = "Lbl_Mains_CUR"
        Me.Lbl_Mains_CUR.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_CUR.TabIndex = 3
        Me.Lbl_Mains_CUR.Text = "CUR"
        Me.Lbl_Mains_CUR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_VLT
        '
        Me.Lbl_Mains_VLT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_VLT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_VLT.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_VLT.Name = "Lbl_Mains_VLT"
        Me.Lbl_Mains_VLT.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_VLT.TabIndex = 2
        Me.Lbl_Mains_VLT.Text = "VLT"
        Me.Lbl_Mains_VLT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label30.Location = New System.Drawing.Point(345, 115)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(425, 25)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "Freq-Curr-Avr Volt"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_P
        '
        Me.TblLytPnl_Main_P.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_P.ColumnCount = 4
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 354.0!))
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kVA_APR, 3, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_APR, 3, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kVAr_RCT, 2, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val__kW_ACT, 1, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_PFC, 0, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_RCT, 2, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_ACT, 1, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_PFC, 0, 0)
        Me.TblLytPnl_Main_P.Location = New System.Drawing.Point(345, 45)
        Me.TblLytPnl_Main_P.Name = "TblLytPnl_Main_P"
        Me.TblLytPnl_Main_P.RowCount = 2
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_P.TabIndex = 15
        '
        'Lbl_Mains_Val_kVA_APR
        '
        Me.Lbl_Mains_Val_kVA_APR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_APR.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kVA_APR.Name = "Lbl_Mains_Val_kVA_APR"
        Me.Lbl_Mains_Val_kVA_APR.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_APR.TabIndex = 8
        Me.Lbl_Mains_Val_kVA_APR.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_APR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_APR
        '
        Me.Lbl_Mains_APR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_APR.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_APR.Name = "Lbl_Mains_APR"
        Me.Lbl_Mains_APR.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_APR.TabIndex = 5
        Me.Lbl_Mains_APR.Text = "APR"
        Me.Lbl_Mains_APR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_RCT
        '
        Me.Lbl_Mains_Val_kVAr_RCT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_RCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_RCT.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kVAr_RCT.Name = "Lbl_Mains_Val_kVAr_RCT"
        Me.Lbl_Mains_Val_kVAr_RCT.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_RCT.TabIndex = 7
        Me.Lbl_Mains_Val_kVAr_RCT.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_RCT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val__kW_ACT
        '
        Me.Lbl_Mains_Val__kW_ACT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val__kW_ACT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val__kW_ACT.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val__kW_ACT.Name = "Lbl_Mains_Val__kW_ACT"
        Me.Lbl_Mains_Val__kW_ACT.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val__kW_ACT.TabIndex = 6
        Me.Lbl_Mains_Val__kW_ACT.Text = "0.0 kW"
        Me.Lbl_Mains_Val__kW_ACT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_PFC
        '
        Me.Lbl_Mains_Val_PFC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_PFC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_PFC.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_PFC.Name = "Lbl_Mains_Val_PFC"
        Me.Lbl_Mains_Val_PFC.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_PFC.TabIndex = 5
        Me.Lbl_Mains_Val_PFC.Text = "0.00"
        Me.Lbl_Mains_Val_PFC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_RCT
        '
        Me.Lbl_Mains_RCT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_RCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_RCT.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_RCT.Name = "Lbl_Mains_RCT"
        Me.Lbl_Mains_RCT.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_RCT.TabIndex = 4
        Me.Lbl_Mains_RCT.Text = "RCT"
        Me.Lbl_Mains_RCT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_ACT
        '
        Me.Lbl_Mains_ACT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_ACT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_ACT.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_ACT.Name = "Lbl_Mains_ACT"
        Me.Lbl_Mains_ACT.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_ACT.TabIndex = 3
        Me.Lbl_Mains_ACT.Text = "ACT"
        Me.Lbl_Mains_ACT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_PFC
        '
        Me.Lbl_Mains_PFC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_PFC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_PFC.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_PFC.Name = "Lbl_Mains_PFC"
        Me.Lbl_Mains_PFC.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_PFC.TabIndex = 2
        Me.Lbl_Mains_PFC.Text = "PFC"
        Me.Lbl_Mains_PFC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_P
        '
        Me.Lbl_Mains_P.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_P.Location = New System.Drawing.Point(345, 15)
        Me.Lbl_Mains_P.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_P.Name = "Lbl_Mains_P"
        Me.Lbl_Mains_P.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_P.TabIndex = 16
        Me.Lbl_Mains_P.Text = "Power"
        Me.Lbl_Mains_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_EngTemp
        '
        Me.TblLytPnl_Engine_EngTemp.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_EngTemp.ColumnCount = 2
        Me.TblLytPnl_Engine_EngTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TblLytPnl_Engine_EngTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 331.0!))
        Me.TblLytPnl_Engine_EngTemp.Controls.Add(Me.Lbl_Engine_Val_Temp2, 1, 0)
        Me.TblLytPnl_Engine_EngTemp.Controls.Add(Me.Lbl_Engine_Val_Temp1, 0, 0)
        Me.TblLytPnl_Engine_EngTemp.Location = New System.Drawing.Point(14, 244)
        Me.TblLytPnl_Engine_EngTemp.Name = "TblLytPnl_Engine_EngTemp"
        Me.TblLytPnl_Engine_EngTemp.RowCount = 1
        Me.TblLytPnl_Engine_EngTemp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_EngTemp.Size = New System.Drawing.Size(319, 25)
        Me.TblLytPnl_Engine_EngTemp.TabIndex = 12
        '
        'Lbl_Engine_Val_Temp2
        '
        Me.Lbl_Engine_Val_Temp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_Temp2.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_Engine_Val_Temp2.Name = "Lbl_Engine_Val_Temp2"
        Me.Lbl_Engine_Val_Temp2.Size = New System.Drawing.Size(116, 23)
        Me.Lbl_Engine_Val_Temp2.TabIndex = 8
        Me.Lbl_Engine_Val_Temp2.Text = "0.0 °C"
        Me.Lbl_Engine_Val_Temp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Val_Temp1
        '
        Me.Lbl_Engine_Val_Temp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Engine_Val_Temp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_Temp1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_Temp1.Name = "Lbl_Engine_Val_Temp1"
        Me.Lbl_Engine_Val_Temp1.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Engine_Val_Temp1.TabIndex = 8
        Me.Lbl_Engine_Val_Temp1.Text = "0.0 °C"
        Me.Lbl_Engine_Val_Temp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_EngTemp
        '
        Me.Lbl_Engine_Cap_EngTemp.BackColor = System.Drawing.Color.OrangeRed
        Me.Lbl_Engine_Cap_EngTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_EngTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_EngTemp.Location = New System.Drawing.Point(14, 214)
        Me.Lbl_Engine_Cap_EngTemp.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_EngTemp.Name = "Lbl_Engine_Cap_EngTemp"
        Me.Lbl_Engine_Cap_EngTemp.Size = New System.Drawing.Size(160, 25)
        Me.Lbl_Engine_Cap_EngTemp.TabIndex = 13
        Me.Lbl_Engine_Cap_EngTemp.Text = "Temperature-I"
        Me.Lbl_Engine_Cap_EngTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_PhtPh
        '
        Me.TblLytPnl_Gen_PhtPh.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_PhtPh.ColumnCount = 3
        Me.TblLytPnl_Gen_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 354.0!))
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Val_V_L31, 2, 1)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Val_V_L21, 1, 1)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Val_V_L12, 0, 1)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Nm_V_L31, 2, 0)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Nm_V_L23, 1, 0)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Nm_V_L12, 0, 0)
        Me.TblLytPnl_Gen_PhtPh.Location = New System.Drawing.Point(14, 145)
        Me.TblLytPnl_Gen_PhtPh.Name = "TblLytPnl_Gen_PhtPh"
        Me.TblLytPnl_Gen_PhtPh.RowCount = 2
        Me.TblLytPnl_Gen_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtPh.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_PhtPh.TabIndex = 7
        '
        'Lbl_Gen_Val_V_L31
        '
        Me.Lbl_Gen_Val_V_L31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L31.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_V_L31.Name = "Lbl_Gen_Val_V_L31"
        Me.Lbl_Gen_Val_V_L31.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_V_L31.TabIndex = 7
        Me.Lbl_Gen_Val_V_L31.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L21
        '
        Me.Lbl_Gen_Val_V_L21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L21.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_V_L21.Name = "Lbl_Gen_Val_V_L21"
        Me.Lbl_Gen_Val_V_L21.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_V_L21.TabIndex = 6
        Me.Lbl_Gen_Val_V_L21.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L12
        '
        Me.Lbl_Gen_Val_V_L12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L12.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_V_L12.Name = "Lbl_Gen_Val_V_L12"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
End Namespace
