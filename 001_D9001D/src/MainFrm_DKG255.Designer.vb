Namespace D9001D
Partial Class MainFrm_DKG255
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_DKG255))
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
        Me.Lbl_State_Val = New System.Windows.Forms.Label()
        Me.TblLytPnl_Gen_PhtN = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Gen_Val_Freq = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Val_Rpm = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Val_AvgVolt = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_Freq = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_Rpm = New System.Windows.Forms.Label()
        Me.Lbl_Gen_Nm_V_AvgVolt = New System.Windows.Forms.Label()
        Me.Lbl_Measurements = New System.Windows.Forms.Label()
        Me.TbPg_Calibration = New System.Windows.Forms.TabPage()
        Me.GrpBox_Commands = New System.Windows.Forms.GroupBox()
        Me.NumUpDwn_SaveConfig = New System.Windows.Forms.NumericUpDown()
        Me.lbl_SaveConfig = New System.Windows.Forms.Label()
        Me.NumUpDwn_RestoreConfig = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_RestoreConfig = New System.Windows.Forms.Label()
        Me.GrpBox_Droop = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lbl_AuxSpeed = New System.Windows.Forms.Label()
        Me.TrckBr_AuxSpeed = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_TrimGain = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_AuxSpeed = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_TrimGain = New System.Windows.Forms.TrackBar()
        Me.Lbl_TrimGain = New System.Windows.Forms.Label()
        Me.Lbl_DroopGain = New System.Windows.Forms.Label()
        Me.TrckBr_DroopGain = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_DroopGain = New System.Windows.Forms.NumericUpDown()
        Me.CmbBx_TrimEnable = New System.Windows.Forms.ComboBox()
        Me.Lbl_TrimEnable = New System.Windows.Forms.Label()
        Me.CmbBx_AuxEnable = New System.Windows.Forms.ComboBox()
        Me.Lbl_AuxEnable = New System.Windows.Forms.Label()
        Me.GrpBox_PID = New System.Windows.Forms.GroupBox()
        Me.CmbBx_PIDAutoSetup = New System.Windows.Forms.ComboBox()
        Me.lbl_PIDAutoSetup = New System.Windows.Forms.Label()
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
        Me.GrpBox_SpeedRPM = New System.Windows.Forms.GroupBox()
        Me.Lbl_RunningRPM = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TrckBr_RunningRPM = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_RunningRPM = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_CrankingRPM = New System.Windows.Forms.Label()
        Me.TrckBr_CrankingRPM = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_CrankingRPM = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbl_OverspeedDelayTimer = New System.Windows.Forms.Label()
        Me.TrckBr_OverspeedDelayTimer = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_OverspeedDelayTimer = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lbl_ImmediateOverspeedLimit = New System.Windows.Forms.Label()
        Me.TrckBr_ImmediateOverspeedLimit = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_ImmediateOverspeedLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Lbl_NominalSpeed = New System.Windows.Forms.Label()
        Me.TrckBr_NominalSpeed = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_DelayedOverspeedLimit = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_NominalSpeed = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_DelayedOverspeedLimit = New System.Windows.Forms.TrackBar()
        Me.Lbl_DelayedOverspeedLimit = New System.Windows.Forms.Label()
        Me.Lbl_IdleSpeed = New System.Windows.Forms.Label()
        Me.TrckBr_IdleSpeed = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_IdleSpeed = New System.Windows.Forms.NumericUpDown()
        Me.GrpBox_GeneralSettings = New System.Windows.Forms.GroupBox()
        Me.Lbl_ActuatorMinimumValue = New System.Windows.Forms.Label()
        Me.TrckBr_ActuatorMinimumValue = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_ActuatorMinimumValue = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lbl_ActuatorMaximumValue = New System.Windows.Forms.Label()
        Me.TrckBr_ActuatorMaximumValue = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_ActuatorMaximumValue = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_SpeedRampingRPM = New System.Windows.Forms.Label()
        Me.TrckBr_SpeedRampingRPM = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_SpeedRampingRPM = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_35 = New System.Windows.Forms.Label()
        Me.Lbl_CrankTeethCount = New System.Windows.Forms.Label()
        Me.TrckBr_CrankTeethCount = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_RunningRPMFuel = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_CrankTeethCount = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_RunningRPMFuel = New System.Windows.Forms.TrackBar()
        Me.Lbl_RunningRPMFuel = New System.Windows.Forms.Label()
        Me.Lbl_StartingRPMFuel = New System.Windows.Forms.Label()
        Me.TrckBr_StartingRPMFuel = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_StartingRPMFuel = New System.Windows.Forms.NumericUpDown()
        Me.ChckBx_RpmReadFromCanBus = New System.Windows.Forms.CheckBox()
        Me.Lbl_LowBatteryVoltage = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrckBr_LowBatteryVoltage = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_LowBatteryVoltage = New System.Windows.Forms.NumericUpDown()
        Me.TlTip_CnfgIO = New System.Windows.Forms.ToolTip(Me.components)
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnFactorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAlarmsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.TblLytPnl_Gen_PhtN.SuspendLayout()
        Me.TbPg_Calibration.SuspendLayout()
        Me.GrpBox_Commands.SuspendLayout()
        CType(Me.NumUpDwn_SaveConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_RestoreConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Droop.SuspendLayout()
        CType(Me.TrckBr_AuxSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TrimGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_AuxSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_TrimGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_DroopGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DroopGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_PID.SuspendLayout()
        CType(Me.TrckBr_DifferentialGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DifferentialGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_GlobalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IntegralGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_GlobalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IntegralGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_ProportionalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ProportionalGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_SpeedRPM.SuspendLayout()
        CType(Me.TrckBr_RunningRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_RunningRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_CrankingRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_CrankingRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_OverspeedDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_OverspeedDelayTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_ImmediateOverspeedLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ImmediateOverspeedLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_NominalSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DelayedOverspeedLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_NominalSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_DelayedOverspeedLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IdleSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IdleSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_GeneralSettings.SuspendLayout()
        CType(Me.TrckBr_ActuatorMinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ActuatorMinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_ActuatorMaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ActuatorMaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_SpeedRampingRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_SpeedRampingRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_CrankTeethCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_RunningRPMFuel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_CrankTeethCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_RunningRPMFuel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_StartingRPMFuel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_StartingRPMFuel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_LowBatteryVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_LowBatteryVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TbPg_Scada.Controls.Add(Me.Lbl_State_Val)
        Me.TbPg_Scada.Controls.Add(Me.TblLytPnl_Gen_PhtN)
        Me.TbPg_Scada.Controls.Add(Me.Lbl_Measurements)
        Me.TbPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Scada.Name = "TbPg_Scada"
        Me.TbPg_Scada.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Scada.TabIndex = 41
        Me.TbPg_Scada.Text = "Measurements"
        Me.TbPg_Scada.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Salmon
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(374, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 25)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "State"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_State_Val
        '
        Me.Lbl_State_Val.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_State_Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_State_Val.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_State_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_State_Val.Location = New System.Drawing.Point(374, 44)
        Me.Lbl_State_Val.Name = "Lbl_State_Val"
        Me.Lbl_State_Val.Size = New System.Drawing.Size(319, 49)
        Me.Lbl_State_Val.TabIndex = 22
        Me.Lbl_State_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TblLytPnl_Gen_PhtN
        '
        Me.TblLytPnl_Gen_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_PhtN.ColumnCount = 3
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_Freq, 2, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_Rpm, 1, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_AvgVolt, 0, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_Freq, 2, 0)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_Rpm, 1, 0)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_AvgVolt, 0, 0)
        Me.TblLytPnl_Gen_PhtN.Location = New System.Drawing.Point(19, 44)
        Me.TblLytPnl_Gen_PhtN.Name = "TblLytPnl_Gen_PhtN"
        Me.TblLytPnl_Gen_PhtN.RowCount = 2
        Me.TblLytPnl_Gen_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtN.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_PhtN.TabIndex = 7
        '
        'Lbl_Gen_Val_Freq
        '
        Me.Lbl_Gen_Val_Freq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_Freq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Freq.Location = New System.Drawing.Point(214, 25)
        Me.Lbl_Gen_Val_Freq.Name = "Lbl_Gen_Val_Freq"
        Me.Lbl_Gen_Val_Freq.Size = New System.Drawing.Size(101, 24)
        Me.Lbl_Gen_Val_Freq.TabIndex = 7
        Me.Lbl_Gen_Val_Freq.Text = "0.0 Hz"
        Me.Lbl_Gen_Val_Freq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_Rpm
        '
        Me.Lbl_Gen_Val_Rpm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_Rpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Rpm.Location = New System.Drawing.Point(109, 25)
        Me.Lbl_Gen_Val_Rpm.Name = "Lbl_Gen_Val_Rpm"
        Me.Lbl_Gen_Val_Rpm.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Gen_Val_Rpm.TabIndex = 6
        Me.Lbl_Gen_Val_Rpm.Text = "0.0 Rpm"
        Me.Lbl_Gen_Val_Rpm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_AvgVolt
        '
        Me.Lbl_Gen_Val_AvgVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_AvgVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_AvgVolt.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_AvgVolt.Name = "Lbl_Gen_Val_AvgVolt"
        Me.Lbl_Gen_Val_AvgVolt.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Gen_Val_AvgVolt.TabIndex = 5
        Me.Lbl_Gen_Val_AvgVolt.Text = "0.0 V"
        Me.Lbl_Gen_Val_AvgVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_Freq
        '
        Me.Lbl_Gen_Nm_Freq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_Freq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Freq.Location = New System.Drawing.Point(214, 1)
        Me.Lbl_Gen_Nm_Freq.Name = "Lbl_Gen_Nm_Freq"
        Me.Lbl_Gen_Nm_Freq.Size = New System.Drawing.Size(101, 23)
        Me.Lbl_Gen_Nm_Freq.TabIndex = 4
        Me.Lbl_Gen_Nm_Freq.Text = "Freq"
        Me.Lbl_Gen_Nm_Freq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_Rpm
        '
        Me.Lbl_Gen_Nm_Rpm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_Rpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Rpm.Location = New System.Drawing.Point(109, 1)
        Me.Lbl_Gen_Nm_Rpm.Name = "Lbl_Gen_Nm_Rpm"
        Me.Lbl_Gen_Nm_Rpm.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Gen_Nm_Rpm.TabIndex = 3
        Me.Lbl_Gen_Nm_Rpm.Text = "Rpm"
        Me.Lbl_Gen_Nm_Rpm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_AvgVolt
        '
        Me.Lbl_Gen_Nm_V_AvgVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_AvgVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_AvgVolt.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_V_AvgVolt.Name = "Lbl_Gen_Nm_V_AvgVolt"
        Me.Lbl_Gen_Nm_V_AvgVolt.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Gen_Nm_V_AvgVolt.TabIndex = 2
        Me.Lbl_Gen_Nm_V_AvgVolt.Text = "Avg Volt"
        Me.Lbl_Gen_Nm_V_AvgVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Measurements
        '
        Me.Lbl_Measurements.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Measurements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Measurements.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Measurements.Location = New System.Drawing.Point(19, 14)
        Me.Lbl_Measurements.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Measurements.Name = "Lbl_Measurements"
        Me.Lbl_Measurements.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Measurements.TabIndex = 8
        Me.Lbl_Measurements.Text = "AvgVolt-Rpm-Freq"
        Me.Lbl_Measurements.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_Calibration
        '
        Me.TbPg_Calibration.AutoScroll = True
        Me.TbPg_Calibration.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Commands)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Droop)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_PID)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_SpeedRPM)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_GeneralSettings)
        Me.TbPg_Calibration.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Calibration.Name = "TbPg_Calibration"
        Me.TbPg_Calibration.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Calibration.TabIndex = 42
        Me.TbPg_Calibration.Text = "Parameters"
        Me.TbPg_Calibration.UseVisualStyleBackColor = True
        '
        'GrpBox_Commands
        '
        Me.GrpBox_Commands.Controls.Add(Me.NumUpDwn_SaveConfig)
        Me.GrpBox_Commands.Controls.Add(Me.lbl_SaveConfig)
        Me.GrpBox_Commands.Controls.Add(Me.NumUpDwn_RestoreConfig)
        Me.GrpBox_Commands.Controls.Add(Me.Lbl_RestoreConfig)
        Me.GrpBox_Commands.Location = New System.Drawing.Point(17, 877)
        Me.GrpBox_Commands.Name = "GrpBox_Commands"
        Me.GrpBox_Commands.Size = New System.Drawing.Size(720, 55)
        Me.GrpBox_Commands.TabIndex = 90
        Me.GrpBox_Commands.TabStop = False
        Me.GrpBox_Commands.Text = "Commands"
        '
        'NumUpDwn_SaveConfig
        '
        Me.NumUpDwn_SaveConfig.Location = New System.Drawing.Point(611, 17)
        Me.NumUpDwn_SaveConfig.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumUpDwn_SaveConfig.Name = "NumUpDwn_SaveConfig"
        Me.NumUpDwn_SaveConfig.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_SaveConfig.TabIndex = 90
        '
        'lbl_SaveConfig
        '
        Me.lbl_SaveConfig.AutoSize = True
        Me.lbl_SaveConfig.Location = New System.Drawing.Point(514, 21)
        Me.lbl_SaveConfig.Name = "lbl_SaveConfig"
        Me.lbl_SaveConfig.Size = New System.Drawing.Size(65, 13)
        Me.lbl_SaveConfig.TabIndex = 89
        Me.lbl_SaveConfig.Text = "Save Config"
        '
        'NumUpDwn_RestoreConfig
        '
        Me.NumUpDwn_RestoreConfig.Location = New System.Drawing.Point(110, 20)
        Me.NumUpDwn_RestoreConfig.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumUpDwn_RestoreConfig.Name = "NumUpDwn_RestoreConfig"
        Me.NumUpDwn_RestoreConfig.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_RestoreConfig.TabIndex = 1
        '
        'Lbl_RestoreConfig
        '
        Me.Lbl_RestoreConfig.AutoSize = True
        Me.Lbl_RestoreConfig.Location = New System.Drawing.Point(13, 24)
        Me.Lbl_RestoreConfig.Name = "Lbl_RestoreConfig"
        Me.Lbl_RestoreConfig.Size = New System.Drawing.Size(77, 13)
        Me.Lbl_RestoreConfig.TabIndex = 0
        Me.Lbl_RestoreConfig.Text = "Restore Config"
        '
        'GrpBox_Droop
        '
        Me.GrpBox_Droop.Controls.Add(Me.Label3)
        Me.GrpBox_Droop.Controls.Add(Me.Label9)
        Me.GrpBox_Droop.Controls.Add(Me.Label10)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_AuxSpeed)
        Me.GrpBox_Droop.Controls.Add(Me.TrckBr_AuxSpeed)
        Me.GrpBox_Droop.Controls.Add(Me.NumUpDwn_TrimGain)
        Me.GrpBox_Droop.Controls.Add(Me.NumUpDwn_AuxSpeed)
        Me.GrpBox_Droop.Controls.Add(Me.TrckBr_TrimGain)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_TrimGain)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_DroopGain)
        Me.GrpBox_Droop.Controls.Add(Me.TrckBr_DroopGain)
        Me.GrpBox_Droop.Controls.Add(Me.NumUpDwn_DroopGain)
        Me.GrpBox_Droop.Controls.Add(Me.CmbBx_TrimEnable)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_TrimEnable)
        Me.GrpBox_Droop.Controls.Add(Me.CmbBx_AuxEnable)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_AuxEnable)
        Me.GrpBox_Droop.Location = New System.Drawing.Point(17, 709)
        Me.GrpBox_Droop.Name = "GrpBox_Droop"
        Me.GrpBox_Droop.Size = New System.Drawing.Size(720, 160)
        Me.GrpBox_Droop.TabIndex = 86
        Me.GrpBox_Droop.TabStop = False
        Me.GrpBox_Droop.Text = "Aux-Droop-Trim"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(556, 81)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(556, 53)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "% / A"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(556, 22)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 112
        Me.Label10.Text = "RPM"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AuxSpeed
        '
        Me.Lbl_AuxSpeed.AutoSize = True
        Me.Lbl_AuxSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AuxSpeed.Location = New System.Drawing.Point(13, 25)
        Me.Lbl_AuxSpeed.Name = "Lbl_AuxSpeed"
        Me.Lbl_AuxSpeed.Size = New System.Drawing.Size(59, 13)
        Me.Lbl_AuxSpeed.TabIndex = 105
        Me.Lbl_AuxSpeed.Text = "Aux Speed"
        Me.Lbl_AuxSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_AuxSpeed
        '
        Me.TrckBr_AuxSpeed.AutoSize = False
        Me.TrckBr_AuxSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_AuxSpeed.Location = New System.Drawing.Point(206, 20)
        Me.TrckBr_AuxSpeed.Maximum = 300
        Me.TrckBr_AuxSpeed.Minimum = 10
        Me.TrckBr_AuxSpeed.Name = "TrckBr_AuxSpeed"
        Me.TrckBr_AuxSpeed.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_AuxSpeed.TabIndex = 103
        Me.TrckBr_AuxSpeed.TickFrequency = 5
        Me.TrckBr_AuxSpeed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_AuxSpeed.Value = 300
        '
        'NumUpDwn_TrimGain
        '
        Me.NumUpDwn_TrimGain.Location = New System.Drawing.Point(476, 76)
        Me.NumUpDwn_TrimGain.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_TrimGain.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumUpDwn_TrimGain.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_TrimGain.Name = "NumUpDwn_TrimGain"
        Me.NumUpDwn_TrimGain.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TrimGain.TabIndex = 110
        Me.NumUpDwn_TrimGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TrimGain.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumUpDwn_AuxSpeed
        '
        Me.NumUpDwn_AuxSpeed.Location = New System.Drawing.Point(476, 20)
        Me.NumUpDwn_AuxSpeed.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_AuxSpeed.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_AuxSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_AuxSpeed.Name = "NumUpDwn_AuxSpeed"
        Me.NumUpDwn_AuxSpeed.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_AuxSpeed.TabIndex = 104
        Me.NumUpDwn_AuxSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_AuxSpeed.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'TrckBr_TrimGain
        '
        Me.TrckBr_TrimGain.AutoSize = False
        Me.TrckBr_TrimGain.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_TrimGain.Location = New System.Drawing.Point(206, 76)
        Me.TrckBr_TrimGain.Maximum = 20
        Me.TrckBr_TrimGain.Minimum = 5
        Me.TrckBr_TrimGain.Name = "TrckBr_TrimGain"
        Me.TrckBr_TrimGain.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_TrimGain.TabIndex = 109
        Me.TrckBr_TrimGain.TickFrequency = 5
        Me.TrckBr_TrimGain.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_TrimGain.Value = 10
        '
        'Lbl_TrimGain
        '
        Me.Lbl_TrimGain.AutoSize = True
        Me.Lbl_TrimGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_TrimGain.Location = New System.Drawing.Point(13, 81)
        Me.Lbl_TrimGain.Name = "Lbl_TrimGain"
        Me.Lbl_TrimGain.Size = New System.Drawing.Size(52, 13)
        Me.Lbl_TrimGain.TabIndex = 111
        Me.Lbl_TrimGain.Text = "Trim Gain"
        Me.Lbl_TrimGain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_DroopGain
        '
        Me.Lbl_DroopGain.AutoSize = True
        Me.Lbl_DroopGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DroopGain.Location = New System.Drawing.Point(13, 53)
        Me.Lbl_DroopGain.Name = "Lbl_DroopGain"
        Me.Lbl_DroopGain.Size = New System.Drawing.Size(61, 13)
        Me.Lbl_DroopGain.TabIndex = 108
        Me.Lbl_DroopGain.Text = "Droop Gain"
        Me.Lbl_DroopGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_DroopGain
        '
        Me.TrckBr_DroopGain.AutoSize = False
        Me.TrckBr_DroopGain.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_DroopGain.Location = New System.Drawing.Point(206, 48)
        Me.TrckBr_DroopGain.Maximum = 100
        Me.TrckBr_DroopGain.Minimum = 1
        Me.TrckBr_DroopGain.Name = "TrckBr_DroopGain"
        Me.TrckBr_DroopGain.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_DroopGain.TabIndex = 106
        Me.TrckBr_DroopGain.TickFrequency = 5
        Me.TrckBr_DroopGain.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_DroopGain.Value = 4
        '
        'NumUpDwn_DroopGain
        '
        Me.NumUpDwn_DroopGain.Location = New System.Drawing.Point(476, 48)
        Me.NumUpDwn_DroopGain.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_DroopGain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DroopGain.Name = "NumUpDwn_DroopGain"
        Me.NumUpDwn_DroopGain.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DroopGain.TabIndex = 107
        Me.NumUpDwn_DroopGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DroopGain.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'CmbBx_TrimEnable
        '
        Me.CmbBx_TrimEnable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_TrimEnable.FormattingEnabled = True
        Me.CmbBx_TrimEnable.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.CmbBx_TrimEnable.Location = New System.Drawing.Point(560, 120)
        Me.CmbBx_TrimEnable.Name = "CmbBx_TrimEnable"
        Me.CmbBx_TrimEnable.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_TrimEnable.TabIndex = 87
        '
        'Lbl_TrimEnable
        '
        Me.Lbl_TrimEnable.AutoSize = True
        Me.Lbl_TrimEnable.Location = New System.Drawing.Point(442, 124)
        Me.Lbl_TrimEnable.Name = "Lbl_TrimEnable"
        Me.Lbl_TrimEnable.Size = New System.Drawing.Size(63, 13)
        Me.Lbl_TrimEnable.TabIndex = 86
        Me.Lbl_TrimEnable.Text = "Trim Enable"
        '
        'CmbBx_AuxEnable
        '
        Me.CmbBx_AuxEnable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_AuxEnable.FormattingEnabled = True
        Me.CmbBx_AuxEnable.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.CmbBx_AuxEnable.Location = New System.Drawing.Point(127, 120)
        Me.CmbBx_AuxEnable.Name = "CmbBx_AuxEnable"
        Me.CmbBx_AuxEnable.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_AuxEnable.TabIndex = 81
        '
        'Lbl_AuxEnable
        '
        Me.Lbl_AuxEnable.AutoSize = True
        Me.Lbl_AuxEnable.Location = New System.Drawing.Point(13, 124)
        Me.Lbl_AuxEnable.Name = "Lbl_AuxEnable"
        Me.Lbl_AuxEnable.Size = New System.Drawing.Size(61, 13)
        Me.Lbl_AuxEnable.TabIndex = 80
        Me.Lbl_AuxEnable.Text = "Aux Enable"
        '
        'GrpBox_PID
        '
        Me.GrpBox_PID.Controls.Add(Me.CmbBx_PIDAutoSetup)
        Me.GrpBox_PID.Controls.Add(Me.lbl_PIDAutoSetup)
        Me.GrpBox_PID.Controls.Add(Me.Lbl_DifferentialGain)
        Me.GrpBox_PID.Controls.Add(Me.TrckBr_DifferentialGain)
        Me.GrpBox_PID.Controls.Add(Me.NumUpDwn_DifferentialGain)
        Me.GrpBox_PID.Controls.Add(Me.Lbl_GlobalGain)
        Me.GrpBox_PID.Controls.Add(Me.TrckBr_GlobalGain)
        Me.GrpBox_PID.Controls.Add(Me.NumUpDwn_IntegralGain)
        Me.GrpBox_PID.Controls.Add(Me.NumUpDwn_GlobalGain)
        Me.GrpBox_PID.Controls.Add(Me.TrckBr_IntegralGain)
        Me.GrpBox_PID.Controls.Add(Me.Lbl_IntegralGain)
        Me.GrpBox_PID.Controls.Add(Me.Lbl_ProportionalGain)
        Me.GrpBox_PID.Controls.Add(Me.TrckBr_ProportionalGain)
        Me.GrpBox_PID.Controls.Add(Me.NumUpDwn_ProportionalGain)
        Me.GrpBox_PID.Location = New System.Drawing.Point(17, 519)
        Me.GrpBox_PID.Name = "GrpBox_PID"
        Me.GrpBox_PID.Size = New System.Drawing.Size(720, 182)
        Me.GrpBox_PID.TabIndex = 85
        Me.GrpBox_PID.TabStop = False
        Me.GrpBox_PID.Text = "PID"
        '
        'CmbBx_PIDAutoSetup
        '
        Me.CmbBx_PIDAutoSetup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_PIDAutoSetup.FormattingEnabled = True
        Me.CmbBx_PIDAutoSetup.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.CmbBx_PIDAutoSetup.Location = New System.Drawing.Point(213, 138)
        Me.CmbBx_PIDAutoSetup.Name = "CmbBx_PIDAutoSetup"
        Me.CmbBx_PIDAutoSetup.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_PIDAutoSetup.TabIndex = 93
        '
        'lbl_PIDAutoSetup
        '
        Me.lbl_PIDAutoSetup.AutoSize = True
        Me.lbl_PIDAutoSetup.Location = New System.Drawing.Point(13, 145)
        Me.lbl_PIDAutoSetup.Name = "lbl_PIDAutoSetup"
        Me.lbl_PIDAutoSetup.Size = New System.Drawing.Size(81, 13)
        Me.lbl_PIDAutoSetup.TabIndex = 92
        Me.lbl_PIDAutoSetup.Text = "PID Auto Setup"
        '
        'Lbl_DifferentialGain
        '
        Me.Lbl_DifferentialGain.AutoSize = True
        Me.Lbl_DifferentialGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DifferentialGain.Location = New System.Drawing.Point(13, 106)
        Me.Lbl_DifferentialGain.Name = "Lbl_DifferentialGain"
        Me.Lbl_DifferentialGain.Size = New System.Drawing.Size(82, 13)
        Me.Lbl_DifferentialGain.TabIndex = 91
        Me.Lbl_DifferentialGain.Text = "Differential Gain"
        Me.Lbl_DifferentialGain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_DifferentialGain
        '
        Me.TrckBr_DifferentialGain.AutoSize = False
        Me.TrckBr_DifferentialGain.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_DifferentialGain.Location = New System.Drawing.Point(206, 101)
        Me.TrckBr_DifferentialGain.Maximum = 999
        Me.TrckBr_DifferentialGain.Name = "TrckBr_DifferentialGain"
        Me.TrckBr_DifferentialGain.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_DifferentialGain.TabIndex = 89
        Me.TrckBr_DifferentialGain.TickFrequency = 5
        Me.TrckBr_DifferentialGain.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_DifferentialGain.Value = 40
        '
        'NumUpDwn_DifferentialGain
        '
        Me.NumUpDwn_DifferentialGain.Location = New System.Drawing.Point(476, 101)
        Me.NumUpDwn_DifferentialGain.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_DifferentialGain.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_DifferentialGain.Name = "NumUpDwn_DifferentialGain"
        Me.NumUpDwn_DifferentialGain.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DifferentialGain.TabIndex = 90
        Me.NumUpDwn_DifferentialGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DifferentialGain.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Lbl_GlobalGain
        '
        Me.Lbl_GlobalGain.AutoSize = True
        Me.Lbl_GlobalGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_GlobalGain.Location = New System.Drawing.Point(13, 22)
        Me.Lbl_GlobalGain.Name = "Lbl_GlobalGain"
        Me.Lbl_GlobalGain.Size = New System.Drawing.Size(62, 13)
        Me.Lbl_GlobalGain.TabIndex = 81
        Me.Lbl_GlobalGain.Text = "Global Gain"
        Me.Lbl_GlobalGain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_GlobalGain
        '
        Me.TrckBr_GlobalGain.AutoSize = False
        Me.TrckBr_GlobalGain.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_GlobalGain.Location = New System.Drawing.Point(206, 17)
        Me.TrckBr_GlobalGain.Maximum = 999
        Me.TrckBr_GlobalGain.Minimum = 1
        Me.TrckBr_GlobalGain.Name = "TrckBr_GlobalGain"
        Me.TrckBr_GlobalGain.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_GlobalGain.TabIndex = 79
        Me.TrckBr_GlobalGain.TickFrequency = 5
        Me.TrckBr_GlobalGain.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_GlobalGain.Value = 20
        '
        'NumUpDwn_IntegralGain
        '
        Me.NumUpDwn_IntegralGain.Location = New System.Drawing.Point(476, 73)
        Me.NumUpDwn_IntegralGain.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_IntegralGain.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_IntegralGain.Name = "NumUpDwn_IntegralGain"
        Me.NumUpDwn_IntegralGain.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_IntegralGain.TabIndex = 86
        Me.NumUpDwn_IntegralGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_IntegralGain.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumUpDwn_GlobalGain
        '
        Me.NumUpDwn_GlobalGain.Location = New System.Drawing.Point(476, 17)
        Me.NumUpDwn_GlobalGain.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_GlobalGain.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_GlobalGain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_GlobalGain.Name = "NumUpDwn_GlobalGain"
        Me.NumUpDwn_GlobalGain.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_GlobalGain.TabIndex = 80
        Me.NumUpDwn_GlobalGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_GlobalGain.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'TrckBr_IntegralGain
        '
        Me.TrckBr_IntegralGain.AutoSize = False
        Me.TrckBr_IntegralGain.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_IntegralGain.Location = New System.Drawing.Point(206, 73)
        Me.TrckBr_IntegralGain.Maximum = 999
        Me.TrckBr_IntegralGain.Name = "TrckBr_IntegralGain"
        Me.TrckBr_IntegralGain.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_IntegralGain.TabIndex = 85
        Me.TrckBr_IntegralGain.TickFrequency = 5
        Me.TrckBr_IntegralGain.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_IntegralGain.Value = 50
        '
        'Lbl_IntegralGain
        '
        Me.Lbl_IntegralGain.AutoSize = True
        Me.Lbl_IntegralGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_IntegralGain.Location = New System.Drawing.Point(13, 78)
        Me.Lbl_IntegralGain.Name = "Lbl_IntegralGain"
        Me.Lbl_IntegralGain.Size = New System.Drawing.Size(67, 13)
        Me.Lbl_IntegralGain.TabIndex = 87
        Me.Lbl_IntegralGain.Text = "Integral Gain"
        Me.Lbl_IntegralGain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_ProportionalGain
        '
        Me.Lbl_ProportionalGain.AutoSize = True
        Me.Lbl_ProportionalGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ProportionalGain.Location = New System.Drawing.Point(13, 50)
        Me.Lbl_ProportionalGain.Name = "Lbl_ProportionalGain"
        Me.Lbl_ProportionalGain.Size = New System.Drawing.Size(88, 13)
        Me.Lbl_ProportionalGain.TabIndex = 84
        Me.Lbl_ProportionalGain.Text = "Proportional Gain"
        Me.Lbl_ProportionalGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_ProportionalGain
        '
        Me.TrckBr_ProportionalGain.AutoSize = False
        Me.TrckBr_ProportionalGain.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_ProportionalGain.Location = New System.Drawing.Point(206, 45)
        Me.TrckBr_ProportionalGain.Maximum = 999
        Me.TrckBr_ProportionalGain.Name = "TrckBr_ProportionalGain"
        Me.TrckBr_ProportionalGain.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_ProportionalGain.TabIndex = 82
        Me.TrckBr_ProportionalGain.TickFrequency = 5
        Me.TrckBr_ProportionalGain.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_ProportionalGain.Value = 100
        '
        'NumUpDwn_ProportionalGain
        '
        Me.NumUpDwn_ProportionalGain.Location = New System.Drawing.Point(476, 45)
        Me.NumUpDwn_ProportionalGain.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_ProportionalGain.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_ProportionalGain.Name = "NumUpDwn_ProportionalGain"
        Me.NumUpDwn_ProportionalGain.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ProportionalGain.TabIndex = 83
        Me.NumUpDwn_ProportionalGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ProportionalGain.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GrpBox_SpeedRPM
        '
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_RunningRPM)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label16)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_RunningRPM)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_RunningRPM)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label4)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label5)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_CrankingRPM)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_CrankingRPM)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_CrankingRPM)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label6)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_OverspeedDelayTimer)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_OverspeedDelayTimer)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_OverspeedDelayTimer)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label7)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_ImmediateOverspeedLimit)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_ImmediateOverspeedLimit)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_ImmediateOverspeedLimit)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label24)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Label26)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_NominalSpeed)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_NominalSpeed)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_DelayedOverspeedLimit)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_NominalSpeed)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_DelayedOverspeedLimit)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_DelayedOverspeedLimit)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.Lbl_IdleSpeed)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.TrckBr_IdleSpeed)
        Me.GrpBox_SpeedRPM.Controls.Add(Me.NumUpDwn_IdleSpeed)
        Me.GrpBox_SpeedRPM.Location = New System.Drawing.Point(17, 281)
        Me.GrpBox_SpeedRPM.Name = "GrpBox_SpeedRPM"
        Me.GrpBox_SpeedRPM.Size = New System.Drawing.Size(720, 230)
        Me.GrpBox_SpeedRPM.TabIndex = 81
        Me.GrpBox_SpeedRPM.TabStop = False
        Me.GrpBox_SpeedRPM.Text = "Speed-RPM"
        '
        'Lbl_RunningRPM
        '
        Me.Lbl_RunningRPM.AutoSize = True
        Me.Lbl_RunningRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RunningRPM.Location = New System.Drawing.Point(15, 197)
        Me.Lbl_RunningRPM.Name = "Lbl_RunningRPM"
        Me.Lbl_RunningRPM.Size = New System.Drawing.Size(74, 13)
        Me.Lbl_RunningRPM.TabIndex = 129
        Me.Lbl_RunningRPM.Text = "Running RPM"
        Me.Lbl_RunningRPM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(558, 195)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 130
        Me.Label16.Text = "RPM"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_RunningRPM
        '
        Me.TrckBr_RunningRPM.AutoSize = False
        Me.TrckBr_RunningRPM.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_RunningRPM.Location = New System.Drawing.Point(208, 192)
        Me.TrckBr_RunningRPM.Maximum = 1000
        Me.TrckBr_RunningRPM.Minimum = 300
        Me.TrckBr_RunningRPM.Name = "TrckBr_RunningRPM"
        Me.TrckBr_RunningRPM.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_RunningRPM.TabIndex = 127
        Me.TrckBr_RunningRPM.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_RunningRPM.Value = 400
        '
        'NumUpDwn_RunningRPM
        '
        Me.NumUpDwn_RunningRPM.Location = New System.Drawing.Point(478, 192)
        Me.NumUpDwn_RunningRPM.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_RunningRPM.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_RunningRPM.Minimum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_RunningRPM.Name = "NumUpDwn_RunningRPM"
        Me.NumUpDwn_RunningRPM.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_RunningRPM.TabIndex = 128
        Me.NumUpDwn_RunningRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_RunningRPM.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(558, 82)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 126
        Me.Label4.Text = "%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(558, 54)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "RPM"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_CrankingRPM
        '
        Me.Lbl_CrankingRPM.AutoSize = True
        Me.Lbl_CrankingRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_CrankingRPM.Location = New System.Drawing.Point(15, 168)
        Me.Lbl_CrankingRPM.Name = "Lbl_CrankingRPM"
        Me.Lbl_CrankingRPM.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_CrankingRPM.TabIndex = 123
        Me.Lbl_CrankingRPM.Text = "Cranking RPM"
        Me.Lbl_CrankingRPM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_CrankingRPM
        '
        Me.TrckBr_CrankingRPM.AutoSize = False
        Me.TrckBr_CrankingRPM.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_CrankingRPM.Location = New System.Drawing.Point(208, 163)
        Me.TrckBr_CrankingRPM.Maximum = 300
        Me.TrckBr_CrankingRPM.Name = "TrckBr_CrankingRPM"
        Me.TrckBr_CrankingRPM.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_CrankingRPM.TabIndex = 121
        Me.TrckBr_CrankingRPM.TickFrequency = 5
        Me.TrckBr_CrankingRPM.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_CrankingRPM.Value = 10
        '
        'NumUpDwn_CrankingRPM
        '
        Me.NumUpDwn_CrankingRPM.Location = New System.Drawing.Point(478, 163)
        Me.NumUpDwn_CrankingRPM.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_CrankingRPM.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_CrankingRPM.Name = "NumUpDwn_CrankingRPM"
        Me.NumUpDwn_CrankingRPM.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_CrankingRPM.TabIndex = 122
        Me.NumUpDwn_CrankingRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_CrankingRPM.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(558, 166)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "RPM"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_OverspeedDelayTimer
        '
        Me.Lbl_OverspeedDelayTimer.AutoSize = True
        Me.Lbl_OverspeedDelayTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_OverspeedDelayTimer.Location = New System.Drawing.Point(15, 139)
        Me.Lbl_OverspeedDelayTimer.Name = "Lbl_OverspeedDelayTimer"
        Me.Lbl_OverspeedDelayTimer.Size = New System.Drawing.Size(118, 13)
        Me.Lbl_OverspeedDelayTimer.TabIndex = 119
        Me.Lbl_OverspeedDelayTimer.Text = "Overspeed Delay Timer"
        Me.Lbl_OverspeedDelayTimer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_OverspeedDelayTimer
        '
        Me.TrckBr_OverspeedDelayTimer.AutoSize = False
        Me.TrckBr_OverspeedDelayTimer.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_OverspeedDelayTimer.Location = New System.Drawing.Point(208, 134)
        Me.TrckBr_OverspeedDelayTimer.Minimum = 1
        Me.TrckBr_OverspeedDelayTimer.Name = "TrckBr_OverspeedDelayTimer"
        Me.TrckBr_OverspeedDelayTimer.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_OverspeedDelayTimer.TabIndex = 117
        Me.TrckBr_OverspeedDelayTimer.TickFrequency = 5
        Me.TrckBr_OverspeedDelayTimer.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_OverspeedDelayTimer.Value = 5
        '
        'NumUpDwn_OverspeedDelayTimer
        '
        Me.NumUpDwn_OverspeedDelayTimer.Location = New System.Drawing.Point(478, 134)
        Me.NumUpDwn_OverspeedDelayTimer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_OverspeedDelayTimer.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_OverspeedDelayTimer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_OverspeedDelayTimer.Name = "NumUpDwn_OverspeedDelayTimer"
        Me.NumUpDwn_OverspeedDelayTimer.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_OverspeedDelayTimer.TabIndex = 118
        Me.NumUpDwn_OverspeedDelayTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_OverspeedDelayTimer.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(558, 137)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 120
        Me.Label7.Text = "Sec"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ImmediateOverspeedLimit
        '
        Me.Lbl_ImmediateOverspeedLimit.AutoSize = True
        Me.Lbl_ImmediateOverspeedLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ImmediateOverspeedLimit.Location = New System.Drawing.Point(15, 110)
        Me.Lbl_ImmediateOverspeedLimit.Name = "Lbl_ImmediateOverspeedLimit"
        Me.Lbl_ImmediateOverspeedLimit.Size = New System.Drawing.Size(134, 13)
        Me.Lbl_ImmediateOverspeedLimit.TabIndex = 115
        Me.Lbl_ImmediateOverspeedLimit.Text = "Immediate Overspeed Limit"
        Me.Lbl_ImmediateOverspeedLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_ImmediateOverspeedLimit
        '
        Me.TrckBr_ImmediateOverspeedLimit.AutoSize = False
        Me.TrckBr_ImmediateOverspeedLimit.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_ImmediateOverspeedLimit.Location = New System.Drawing.Point(208, 105)
        Me.TrckBr_ImmediateOverspeedLimit.Maximum = 200
        Me.TrckBr_ImmediateOverspeedLimit.Minimum = 110
        Me.TrckBr_ImmediateOverspeedLimit.Name = "TrckBr_ImmediateOverspeedLimit"
        Me.TrckBr_ImmediateOverspeedLimit.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_ImmediateOverspeedLimit.TabIndex = 113
        Me.TrckBr_ImmediateOverspeedLimit.TickFrequency = 5
        Me.TrckBr_ImmediateOverspeedLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_ImmediateOverspeedLimit.Value = 120
        '
        'NumUpDwn_ImmediateOverspeedLimit
        '
        Me.NumUpDwn_ImmediateOverspeedLimit.Location = New System.Drawing.Point(478, 105)
        Me.NumUpDwn_ImmediateOverspeedLimit.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_ImmediateOverspeedLimit.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumUpDwn_ImmediateOverspeedLimit.Minimum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.NumUpDwn_ImmediateOverspeedLimit.Name = "NumUpDwn_ImmediateOverspeedLimit"
        Me.NumUpDwn_ImmediateOverspeedLimit.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ImmediateOverspeedLimit.TabIndex = 114
        Me.NumUpDwn_ImmediateOverspeedLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ImmediateOverspeedLimit.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(558, 108)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 13)
        Me.Label24.TabIndex = 116
        Me.Label24.Text = "%"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(558, 23)
        Me.Label26.Margin = New System.Windows.Forms.Padding(3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 112
        Me.Label26.Text = "RPM"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_NominalSpeed
        '
        Me.Lbl_NominalSpeed.AutoSize = True
        Me.Lbl_NominalSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_NominalSpeed.Location = New System.Drawing.Point(15, 26)
        Me.Lbl_NominalSpeed.Name = "Lbl_NominalSpeed"
        Me.Lbl_NominalSpeed.Size = New System.Drawing.Size(79, 13)
        Me.Lbl_NominalSpeed.TabIndex = 105
        Me.Lbl_NominalSpeed.Text = "Nominal Speed"
        Me.Lbl_NominalSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_NominalSpeed
        '
        Me.TrckBr_NominalSpeed.AutoSize = False
        Me.TrckBr_NominalSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_NominalSpeed.Location = New System.Drawing.Point(208, 21)
        Me.TrckBr_NominalSpeed.Maximum = 2000
        Me.TrckBr_NominalSpeed.Minimum = 1000
        Me.TrckBr_NominalSpeed.Name = "TrckBr_NominalSpeed"
        Me.TrckBr_NominalSpeed.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_NominalSpeed.TabIndex = 103
        Me.TrckBr_NominalSpeed.TickFrequency = 5
        Me.TrckBr_NominalSpeed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_NominalSpeed.Value = 1500
        '
        'NumUpDwn_DelayedOverspeedLimit
        '
        Me.NumUpDwn_DelayedOverspeedLimit.Location = New System.Drawing.Point(478, 77)
        Me.NumUpDwn_DelayedOverspeedLimit.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_DelayedOverspeedLimit.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumUpDwn_DelayedOverspeedLimit.Minimum = New Decimal(New Integer() {105, 0, 0, 0})
        Me.NumUpDwn_DelayedOverspeedLimit.Name = "NumUpDwn_DelayedOverspeedLimit"
        Me.NumUpDwn_DelayedOverspeedLimit.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DelayedOverspeedLimit.TabIndex = 110
        Me.NumUpDwn_DelayedOverspeedLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DelayedOverspeedLimit.Value = New Decimal(New Integer() {110, 0, 0, 0})
        '
        'NumUpDwn_NominalSpeed
        '
        Me.NumUpDwn_NominalSpeed.Location = New System.Drawing.Point(478, 21)
        Me.NumUpDwn_NominalSpeed.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_NominalSpeed.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumUpDwn_NominalSpeed.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_NominalSpeed.Name = "NumUpDwn_NominalSpeed"
        Me.NumUpDwn_NominalSpeed.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_NominalSpeed.TabIndex = 104
        Me.NumUpDwn_NominalSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_NominalSpeed.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'TrckBr_DelayedOverspeedLimit
        '
        Me.TrckBr_DelayedOverspeedLimit.AutoSize = False
        Me.TrckBr_DelayedOverspeedLimit.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_DelayedOverspeedLimit.Location = New System.Drawing.Point(208, 77)
        Me.TrckBr_DelayedOverspeedLimit.Maximum = 200
        Me.TrckBr_DelayedOverspeedLimit.Minimum = 105
        Me.TrckBr_DelayedOverspeedLimit.Name = "TrckBr_DelayedOverspeedLimit"
        Me.TrckBr_DelayedOverspeedLimit.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_DelayedOverspeedLimit.TabIndex = 109
        Me.TrckBr_DelayedOverspeedLimit.TickFrequency = 5
        Me.TrckBr_DelayedOverspeedLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_DelayedOverspeedLimit.Value = 110
        '
        'Lbl_DelayedOverspeedLimit
        '
        Me.Lbl_DelayedOverspeedLimit.AutoSize = True
        Me.Lbl_DelayedOverspeedLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DelayedOverspeedLimit.Location = New System.Drawing.Point(15, 82)
        Me.Lbl_DelayedOverspeedLimit.Name = "Lbl_DelayedOverspeedLimit"
        Me.Lbl_DelayedOverspeedLimit.Size = New System.Drawing.Size(125, 13)
        Me.Lbl_DelayedOverspeedLimit.TabIndex = 111
        Me.Lbl_DelayedOverspeedLimit.Text = "Delayed Overspeed Limit"
        Me.Lbl_DelayedOverspeedLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_IdleSpeed
        '
        Me.Lbl_IdleSpeed.AutoSize = True
        Me.Lbl_IdleSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_IdleSpeed.Location = New System.Drawing.Point(15, 54)
        Me.Lbl_IdleSpeed.Name = "Lbl_IdleSpeed"
        Me.Lbl_IdleSpeed.Size = New System.Drawing.Size(58, 13)
        Me.Lbl_IdleSpeed.TabIndex = 108
        Me.Lbl_IdleSpeed.Text = "Idle Speed"
        Me.Lbl_IdleSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_IdleSpeed
        '
        Me.TrckBr_IdleSpeed.AutoSize = False
        Me.TrckBr_IdleSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_IdleSpeed.Location = New System.Drawing.Point(208, 49)
        Me.TrckBr_IdleSpeed.Maximum = 1500
        Me.TrckBr_IdleSpeed.Minimum = 500
        Me.TrckBr_IdleSpeed.Name = "TrckBr_IdleSpeed"
        Me.TrckBr_IdleSpeed.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_IdleSpeed.TabIndex = 106
        Me.TrckBr_IdleSpeed.TickFrequency = 5
        Me.TrckBr_IdleSpeed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_IdleSpeed.Value = 900
        '
        'NumUpDwn_IdleSpeed
        '
        Me.NumUpDwn_IdleSpeed.Location = New System.Drawing.Point(478, 49)
        Me.NumUpDwn_IdleSpeed.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_IdleSpeed.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.NumUpDwn_IdleSpeed.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumUpDwn_IdleSpeed.Name = "NumUpDwn_IdleSpeed"
        Me.NumUpDwn_IdleSpeed.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_IdleSpeed.TabIndex = 107
        Me.NumUpDwn_IdleSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_IdleSpeed.Value = New Decimal(New Integer() {900, 0, 0, 0})
        '
        'GrpBox_GeneralSettings
        '
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_ActuatorMinimumValue)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_ActuatorMinimumValue)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_ActuatorMinimumValue)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Label13)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_ActuatorMaximumValue)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_ActuatorMaximumValue)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_ActuatorMaximumValue)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Label11)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Label12)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Label1)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_SpeedRampingRPM)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_SpeedRampingRPM)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_SpeedRampingRPM)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_35)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_CrankTeethCount)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_CrankTeethCount)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_RunningRPMFuel)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_CrankTeethCount)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_RunningRPMFuel)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_RunningRPMFuel)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_StartingRPMFuel)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_StartingRPMFuel)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_StartingRPMFuel)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.ChckBx_RpmReadFromCanBus)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Lbl_LowBatteryVoltage)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.Label8)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.TrckBr_LowBatteryVoltage)
        Me.GrpBox_GeneralSettings.Controls.Add(Me.NumUpDwn_LowBatteryVoltage)
        Me.GrpBox_GeneralSettings.Location = New System.Drawing.Point(17, 9)
        Me.GrpBox_GeneralSettings.Name = "GrpBox_GeneralSettings"
        Me.GrpBox_GeneralSettings.Size = New System.Drawing.Size(720, 262)
        Me.GrpBox_GeneralSettings.TabIndex = 80
        Me.GrpBox_GeneralSettings.TabStop = False
        Me.GrpBox_GeneralSettings.Text = "General Settings"
        '
        'Lbl_ActuatorMinimumValue
        '
        Me.Lbl_ActuatorMinimumValue.AutoSize = True
        Me.Lbl_ActuatorMinimumValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ActuatorMinimumValue.Location = New System.Drawing.Point(14, 196)
        Me.Lbl_ActuatorMinimumValue.Name = "Lbl_ActuatorMinimumValue"
        Me.Lbl_ActuatorMinimumValue.Size = New System.Drawing.Size(121, 13)
        Me.Lbl_ActuatorMinimumValue.TabIndex = 125
        Me.Lbl_ActuatorMinimumValue.Text = "Actuator Minimum Value"
        Me.Lbl_ActuatorMinimumValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_ActuatorMinimumValue
        '
        Me.TrckBr_ActuatorMinimumValue.AutoSize = False
        Me.TrckBr_ActuatorMinimumValue.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_ActuatorMinimumValue.Location = New System.Drawing.Point(207, 191)
        Me.TrckBr_ActuatorMinimumValue.Maximum = 50
        Me.TrckBr_ActuatorMinimumValue.Name = "TrckBr_ActuatorMinimumValue"
        Me.TrckBr_ActuatorMinimumValue.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_ActuatorMinimumValue.TabIndex = 123
        Me.TrckBr_ActuatorMinimumValue.TickFrequency = 5
        Me.TrckBr_ActuatorMinimumValue.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_ActuatorMinimumValue
        '
        Me.NumUpDwn_ActuatorMinimumValue.Location = New System.Drawing.Point(477, 191)
        Me.NumUpDwn_ActuatorMinimumValue.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_ActuatorMinimumValue.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumUpDwn_ActuatorMinimumValue.Name = "NumUpDwn_ActuatorMinimumValue"
        Me.NumUpDwn_ActuatorMinimumValue.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ActuatorMinimumValue.TabIndex = 124
        Me.NumUpDwn_ActuatorMinimumValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(557, 194)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 126
        Me.Label13.Text = "%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ActuatorMaximumValue
        '
        Me.Lbl_ActuatorMaximumValue.AutoSize = True
        Me.Lbl_ActuatorMaximumValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ActuatorMaximumValue.Location = New System.Drawing.Point(14, 167)
        Me.Lbl_ActuatorMaximumValue.Name = "Lbl_ActuatorMaximumValue"
        Me.Lbl_ActuatorMaximumValue.Size = New System.Drawing.Size(124, 13)
        Me.Lbl_ActuatorMaximumValue.TabIndex = 121
        Me.Lbl_ActuatorMaximumValue.Text = "Actuator Maximum Value"
        Me.Lbl_ActuatorMaximumValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_ActuatorMaximumValue
        '
        Me.TrckBr_ActuatorMaximumValue.AutoSize = False
        Me.TrckBr_ActuatorMaximumValue.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_ActuatorMaximumValue.Location = New System.Drawing.Point(207, 162)
        Me.TrckBr_ActuatorMaximumValue.Maximum = 100
        Me.TrckBr_ActuatorMaximumValue.Minimum = 30
        Me.TrckBr_ActuatorMaximumValue.Name = "TrckBr_ActuatorMaximumValue"
        Me.TrckBr_ActuatorMaximumValue.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_ActuatorMaximumValue.TabIndex = 119
        Me.TrckBr_ActuatorMaximumValue.TickFrequency = 5
        Me.TrckBr_ActuatorMaximumValue.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_ActuatorMaximumValue.Value = 100
        '
        'NumUpDwn_ActuatorMaximumValue
        '
        Me.NumUpDwn_ActuatorMaximumValue.Location = New System.Drawing.Point(477, 162)
        Me.NumUpDwn_ActuatorMaximumValue.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_ActuatorMaximumValue.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumUpDwn_ActuatorMaximumValue.Name = "NumUpDwn_ActuatorMaximumValue"
        Me.NumUpDwn_ActuatorMaximumValue.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ActuatorMaximumValue.TabIndex = 120
        Me.NumUpDwn_ActuatorMaximumValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ActuatorMaximumValue.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(557, 165)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(556, 81)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 118
        Me.Label12.Text = "%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(556, 53)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_SpeedRampingRPM
        '
        Me.Lbl_SpeedRampingRPM.AutoSize = True
        Me.Lbl_SpeedRampingRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_SpeedRampingRPM.Location = New System.Drawing.Point(13, 109)
        Me.Lbl_SpeedRampingRPM.Name = "Lbl_SpeedRampingRPM"
        Me.Lbl_SpeedRampingRPM.Size = New System.Drawing.Size(110, 13)
        Me.Lbl_SpeedRampingRPM.TabIndex = 115
        Me.Lbl_SpeedRampingRPM.Text = "Speed Ramping RPM"
        Me.Lbl_SpeedRampingRPM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_SpeedRampingRPM
        '
        Me.TrckBr_SpeedRampingRPM.AutoSize = False
        Me.TrckBr_SpeedRampingRPM.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_SpeedRampingRPM.Location = New System.Drawing.Point(206, 104)
        Me.TrckBr_SpeedRampingRPM.Maximum = 9999
        Me.TrckBr_SpeedRampingRPM.Minimum = 10
        Me.TrckBr_SpeedRampingRPM.Name = "TrckBr_SpeedRampingRPM"
        Me.TrckBr_SpeedRampingRPM.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_SpeedRampingRPM.TabIndex = 113
        Me.TrckBr_SpeedRampingRPM.TickFrequency = 5
        Me.TrckBr_SpeedRampingRPM.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_SpeedRampingRPM.Value = 200
        '
        'NumUpDwn_SpeedRampingRPM
        '
        Me.NumUpDwn_SpeedRampingRPM.Location = New System.Drawing.Point(476, 104)
        Me.NumUpDwn_SpeedRampingRPM.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_SpeedRampingRPM.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumUpDwn_SpeedRampingRPM.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_SpeedRampingRPM.Name = "NumUpDwn_SpeedRampingRPM"
        Me.NumUpDwn_SpeedRampingRPM.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_SpeedRampingRPM.TabIndex = 114
        Me.NumUpDwn_SpeedRampingRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_SpeedRampingRPM.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Lbl_35
        '
        Me.Lbl_35.AutoSize = True
        Me.Lbl_35.Location = New System.Drawing.Point(556, 107)
        Me.Lbl_35.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_35.Name = "Lbl_35"
        Me.Lbl_35.Size = New System.Drawing.Size(53, 13)
        Me.Lbl_35.TabIndex = 116
        Me.Lbl_35.Text = "Rpm/Sec"
        Me.Lbl_35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_CrankTeethCount
        '
        Me.Lbl_CrankTeethCount.AutoSize = True
        Me.Lbl_CrankTeethCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_CrankTeethCount.Location = New System.Drawing.Point(13, 25)
        Me.Lbl_CrankTeethCount.Name = "Lbl_CrankTeethCount"
        Me.Lbl_CrankTeethCount.Size = New System.Drawing.Size(97, 13)
        Me.Lbl_CrankTeethCount.TabIndex = 105
        Me.Lbl_CrankTeethCount.Text = "Crank Teeth Count"
        Me.Lbl_CrankTeethCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_CrankTeethCount
        '
        Me.TrckBr_CrankTeethCount.AutoSize = False
        Me.TrckBr_CrankTeethCount.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_CrankTeethCount.Location = New System.Drawing.Point(206, 20)
        Me.TrckBr_CrankTeethCount.Maximum = 500
        Me.TrckBr_CrankTeethCount.Minimum = 2
        Me.TrckBr_CrankTeethCount.Name = "TrckBr_CrankTeethCount"
        Me.TrckBr_CrankTeethCount.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_CrankTeethCount.TabIndex = 103
        Me.TrckBr_CrankTeethCount.TickFrequency = 5
        Me.TrckBr_CrankTeethCount.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_CrankTeethCount.Value = 100
        '
        'NumUpDwn_RunningRPMFuel
        '
        Me.NumUpDwn_RunningRPMFuel.Location = New System.Drawing.Point(476, 76)
        Me.NumUpDwn_RunningRPMFuel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_RunningRPMFuel.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumUpDwn_RunningRPMFuel.Minimum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.NumUpDwn_RunningRPMFuel.Name = "NumUpDwn_RunningRPMFuel"
        Me.NumUpDwn_RunningRPMFuel.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_RunningRPMFuel.TabIndex = 110
        Me.NumUpDwn_RunningRPMFuel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_RunningRPMFuel.Value = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'NumUpDwn_CrankTeethCount
        '
        Me.NumUpDwn_CrankTeethCount.Location = New System.Drawing.Point(476, 20)
        Me.NumUpDwn_CrankTeethCount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_CrankTeethCount.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumUpDwn_CrankTeethCount.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumUpDwn_CrankTeethCount.Name = "NumUpDwn_CrankTeethCount"
        Me.NumUpDwn_CrankTeethCount.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_CrankTeethCount.TabIndex = 104
        Me.NumUpDwn_CrankTeethCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_CrankTeethCount.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'TrckBr_RunningRPMFuel
        '
        Me.TrckBr_RunningRPMFuel.AutoSize = False
        Me.TrckBr_RunningRPMFuel.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_RunningRPMFuel.Location = New System.Drawing.Point(206, 76)
        Me.TrckBr_RunningRPMFuel.Maximum = 200
        Me.TrckBr_RunningRPMFuel.Minimum = 110
        Me.TrckBr_RunningRPMFuel.Name = "TrckBr_RunningRPMFuel"
        Me.TrckBr_RunningRPMFuel.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_RunningRPMFuel.TabIndex = 109
        Me.TrckBr_RunningRPMFuel.TickFrequency = 5
        Me.TrckBr_RunningRPMFuel.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_RunningRPMFuel.Value = 125
        '
        'Lbl_RunningRPMFuel
        '
        Me.Lbl_RunningRPMFuel.AutoSize = True
        Me.Lbl_RunningRPMFuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RunningRPMFuel.Location = New System.Drawing.Point(13, 81)
        Me.Lbl_RunningRPMFuel.Name = "Lbl_RunningRPMFuel"
        Me.Lbl_RunningRPMFuel.Size = New System.Drawing.Size(97, 13)
        Me.Lbl_RunningRPMFuel.TabIndex = 111
        Me.Lbl_RunningRPMFuel.Text = "Running RPM Fuel"
        Me.Lbl_RunningRPMFuel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_StartingRPMFuel
        '
        Me.Lbl_StartingRPMFuel.AutoSize = True
        Me.Lbl_StartingRPMFuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_StartingRPMFuel.Location = New System.Drawing.Point(13, 53)
        Me.Lbl_StartingRPMFuel.Name = "Lbl_StartingRPMFuel"
        Me.Lbl_StartingRPMFuel.Size = New System.Drawing.Size(93, 13)
        Me.Lbl_StartingRPMFuel.TabIndex = 108
        Me.Lbl_StartingRPMFuel.Text = "Starting RPM Fuel"
        Me.Lbl_StartingRPMFuel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_StartingRPMFuel
        '
        Me.TrckBr_StartingRPMFuel.AutoSize = False
        Me.TrckBr_StartingRPMFuel.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_StartingRPMFuel.Location = New System.Drawing.Point(206, 48)
        Me.TrckBr_StartingRPMFuel.Maximum = 100
        Me.TrckBr_StartingRPMFuel.Minimum = 5
        Me.TrckBr_StartingRPMFuel.Name = "TrckBr_StartingRPMFuel"
        Me.TrckBr_StartingRPMFuel.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_StartingRPMFuel.TabIndex = 106
        Me.TrckBr_StartingRPMFuel.TickFrequency = 5
        Me.TrckBr_StartingRPMFuel.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_StartingRPMFuel.Value = 45
        '
        'NumUpDwn_StartingRPMFuel
        '
        Me.NumUpDwn_StartingRPMFuel.Location = New System.Drawing.Point(476, 48)
        Me.NumUpDwn_StartingRPMFuel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_StartingRPMFuel.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_StartingRPMFuel.Name = "NumUpDwn_StartingRPMFuel"
        Me.NumUpDwn_StartingRPMFuel.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_StartingRPMFuel.TabIndex = 107
        Me.NumUpDwn_StartingRPMFuel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_StartingRPMFuel.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'ChckBx_RpmReadFromCanBus
        '
        Me.ChckBx_RpmReadFromCanBus.AutoSize = True
        Me.ChckBx_RpmReadFromCanBus.Location = New System.Drawing.Point(17, 229)
        Me.ChckBx_RpmReadFromCanBus.Name = "ChckBx_RpmReadFromCanBus"
        Me.ChckBx_RpmReadFromCanBus.Size = New System.Drawing.Size(143, 17)
        Me.ChckBx_RpmReadFromCanBus.TabIndex = 85
        Me.ChckBx_RpmReadFromCanBus.Text = "Rpm Read From CanBus"
        Me.ChckBx_RpmReadFromCanBus.UseVisualStyleBackColor = True
        '
        'Lbl_LowBatteryVoltage
        '
        Me.Lbl_LowBatteryVoltage.AutoSize = True
        Me.Lbl_LowBatteryVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_LowBatteryVoltage.Location = New System.Drawing.Point(13, 138)
        Me.Lbl_LowBatteryVoltage.Name = "Lbl_LowBatteryVoltage"
        Me.Lbl_LowBatteryVoltage.Size = New System.Drawing.Size(102, 13)
        Me.Lbl_LowBatteryVoltage.TabIndex = 78
        Me.Lbl_LowBatteryVoltage.Text = "Low Battery Voltage"
        Me.Lbl_LowBatteryVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(556, 136)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Vdc"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_LowBatteryVoltage
        '
        Me.TrckBr_LowBatteryVoltage.AutoSize = False
        Me.TrckBr_LowBatteryVoltage.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_LowBatteryVoltage.Location = New System.Drawing.Point(206, 133)
        Me.TrckBr_LowBatteryVoltage.Maximum = 30
        Me.TrckBr_LowBatteryVoltage.Minimum = 2
        Me.TrckBr_LowBatteryVoltage.Name = "TrckBr_LowBatteryVoltage"
        Me.TrckBr_LowBatteryVoltage.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_LowBatteryVoltage.TabIndex = 76
        Me.TrckBr_LowBatteryVoltage.TickFrequency = 5
        Me.TrckBr_LowBatteryVoltage.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_LowBatteryVoltage.Value = 8
        '
        'NumUpDwn_LowBatteryVoltage
        '
        Me.NumUpDwn_LowBatteryVoltage.Location = New System.Drawing.Point(476, 133)
        Me.NumUpDwn_LowBatteryVoltage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_LowBatteryVoltage.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumUpDwn_LowBatteryVoltage.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumUpDwn_LowBatteryVoltage.Name = "NumUpDwn_LowBatteryVoltage"
        Me.NumUpDwn_LowBatteryVoltage.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_LowBatteryVoltage.TabIndex = 77
        Me.NumUpDwn_LowBatteryVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_LowBatteryVoltage.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'TlTip_CnfgIO
        '
        Me.TlTip_CnfgIO.AutoPopDelay = 10000
        Me.TlTip_CnfgIO.InitialDelay = 500
        Me.TlTip_CnfgIO.ReshowDelay = 100
        '
        'MnStrp_Main
        '
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1008, 24)
        Me.MnStrp_Main.TabIndex = 4
        Me.MnStrp_Main.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = Global.My.Resources.Resources.ExitIcon
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = Global.My.Resources.Resources.Information
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReturnFactorySettingsToolStripMenuItem, Me.ResetAlarmsToolStripMenuItem, Me.ResetAllToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ReturnFactorySettingsToolStripMenuItem
        '
        Me.ReturnFactorySettingsToolStripMenuItem.Name = "ReturnFactorySettingsToolStripMenuItem"
        Me.ReturnFactorySettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ReturnFactorySettingsToolStripMenuItem.Text = "Return Factory Settings"
        '
        'ResetAlarmsToolStripMenuItem
        '
        Me.ResetAlarmsToolStripMenuItem.Name = "ResetAlarmsToolStripMenuItem"
        Me.ResetAlarmsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ResetAlarmsToolStripMenuItem.Text = "Reset Alarms"
        '
        'ResetAllToolStripMenuItem
        '
        Me.ResetAllToolStripMenuItem.Name = "ResetAllToolStripMenuItem"
        Me.ResetAllToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ResetAllToolStripMenuItem.Text = "Reset All"
        '
        'TlStrp_MainBot
        '
        Me.TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpLbl5_ConSts, Me.TlStrpLbl6_ConSts, Me.ToolStripSeparator2, Me.TlStrpLbl3_ConSts, Me.TlStrpLbl4_ConSts, Me.ToolStripSeparator1, Me.TlStrpLbl1_ConSts, Me.TlStrpLbl1_DeviceID, Me.TlStrpSprtr4, Me.TlStrpPrgrssBr, Me.TlStrpLbl2_ConSts, Me.TlStrpSprtr1, Me.TlStrpLbl_CnctType, Me.ToolStripSeparator3, Me.TlStrpLbl1_DataSts, Me.TlStrp_ReadState})
        Me.TlStrp_MainBot.Location = New System.Drawing.Point(0, 482)
        Me.TlStrp_MainBot.Name = "TlStrp_MainBot"
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1008, 25)
        Me.TlStrp_MainBot.TabIndex = 5
        Me.TlStrp_MainBot.Text = "ToolStrip1"
        '
        'TlStrpLbl5_ConSts
        '
        Me.TlStrpLbl5_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl5_ConSts.Name = "TlStrpLbl5_ConSts"
        Me.TlStrpLbl5_ConSts.Size = New System.Drawing.Size(66, 22)
        Me.TlStrpLbl5_ConSts.Text = "Data Ready"
        '
        'TlStrpLbl6_ConSts
        '
        Me.TlStrpLbl6_ConSts.AutoSize = False
        Me.TlStrpLbl6_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl6_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl6_ConSts.Name = "TlStrpLbl6_ConSts"
        Me.TlStrpLbl6_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl3_ConSts
        '
        Me.TlStrpLbl3_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl3_ConSts.Name = "TlStrpLbl3_ConSts"
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(19, 22)
        Me.TlStrpLbl3_ConSts.Text = "Tx"
        '
        'TlStrpLbl4_ConSts
        '
        Me.TlStrpLbl4_ConSts.AutoSize = False
        Me.TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        Me.TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_ConSts
        '
        Me.TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(19, 22)
        Me.TlStrpLbl1_ConSts.Text = "Rx"
        Me.TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpLbl1_DeviceID
        '
        Me.TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpLbl1_DeviceID.AutoSize = False
        Me.TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        Me.TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        Me.TlStrpLbl1_DeviceID.Text = "Device ID :"
        Me.TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr4
        '
        Me.TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr4.Name = "TlStrpSprtr4"
        Me.TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpPrgrssBr
        '
        Me.TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpPrgrssBr.AutoSize = False
        Me.TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(100, 20)
        Me.TlStrpPrgrssBr.Step = 1
        Me.TlStrpPrgrssBr.Visible = False
        '
        'TlStrpLbl2_ConSts
        '
        Me.TlStrpLbl2_ConSts.AutoSize = False
        Me.TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        Me.TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        Me.TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr1
        '
        Me.TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TlStrpSprtr1.Name = "TlStrpSprtr1"
        Me.TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl_CnctType
        '
        Me.TlStrpLbl_CnctType.AutoSize = False
        Me.TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        Me.TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_DataSts
        '
        Me.TlStrpLbl1_DataSts.AutoSize = False
        Me.TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        Me.TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        Me.TlStrpLbl1_DataSts.Text = "No Connections             "
        Me.TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrp_ReadState
        '
        Me.TlStrp_ReadState.AutoSize = False
        Me.TlStrp_ReadState.Name = "TlStrp_ReadState"
        Me.TlStrp_ReadState.Size = New System.Drawing.Size(180, 22)
        '
        'MainFrm_DKG255
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1008, 507)
        Me.Controls.Add(Me.SpltCntnr_Main)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 545)
        Me.Name = "MainFrm_DKG255"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rainbow Plus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SpltCntnr_Main.Panel1.ResumeLayout(False)
        Me.SpltCntnr_Main.Panel2.ResumeLayout(False)
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltCntnr_Main.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.TbCntrl_MainsCnfg.ResumeLayout(False)
        Me.TbPg_Scada.ResumeLayout(False)
        Me.TblLytPnl_Gen_PhtN.ResumeLayout(False)
        Me.TbPg_Calibration.ResumeLayout(False)
        Me.GrpBox_Commands.ResumeLayout(False)
        Me.GrpBox_Commands.PerformLayout()
        CType(Me.NumUpDwn_SaveConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_RestoreConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Droop.ResumeLayout(False)
        Me.GrpBox_Droop.PerformLayout()
        CType(Me.TrckBr_AuxSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TrimGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AuxSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_TrimGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_DroopGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DroopGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_PID.ResumeLayout(False)
        Me.GrpBox_PID.PerformLayout()
        CType(Me.TrckBr_DifferentialGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DifferentialGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_GlobalGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IntegralGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_GlobalGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IntegralGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_ProportionalGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ProportionalGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_SpeedRPM.ResumeLayout(False)
        Me.GrpBox_SpeedRPM.PerformLayout()
        CType(Me.TrckBr_RunningRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_RunningRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_CrankingRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_CrankingRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_OverspeedDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_OverspeedDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_ImmediateOverspeedLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ImmediateOverspeedLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_NominalSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DelayedOverspeedLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_NominalSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_DelayedOverspeedLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IdleSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IdleSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_GeneralSettings.ResumeLayout(False)
        Me.GrpBox_GeneralSettings.PerformLayout()
        CType(Me.TrckBr_ActuatorMinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ActuatorMinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_ActuatorMaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ActuatorMaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_SpeedRampingRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_SpeedRampingRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_CrankTeethCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_RunningRPMFuel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_CrankTeethCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_RunningRPMFuel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_StartingRPMFuel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_StartingRPMFuel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_LowBatteryVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_LowBatteryVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
