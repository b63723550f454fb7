Namespace D9001D
Partial Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    'NOTE: El Procedimiento siguiente es necesario para el Diseñador de Windows Forms
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_D10))
        Label6.TabIndex = 88
        Label6.Text = "V-AC"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_NominalVoltage
        '
        Lbl_NominalVoltage.AutoSize = True
        Lbl_NominalVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_NominalVoltage.Location = New System.Drawing.Point(13, 22)
        Lbl_NominalVoltage.Name = "Lbl_NominalVoltage"
        Lbl_NominalVoltage.Size = New System.Drawing.Size(84, 13)
        Lbl_NominalVoltage.TabIndex = 81
        Lbl_NominalVoltage.Text = "Nominal Voltage"
        Lbl_NominalVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_NominalVoltage
        '
        TrckBr_NominalVoltage.AutoSize = False
        TrckBr_NominalVoltage.BackColor = System.Drawing.SystemColors.Window
        TrckBr_NominalVoltage.Location = New System.Drawing.Point(206, 17)
        TrckBr_NominalVoltage.Maximum = 484
        TrckBr_NominalVoltage.Minimum = 90
        TrckBr_NominalVoltage.Name = "TrckBr_NominalVoltage"
        TrckBr_NominalVoltage.Size = New System.Drawing.Size(260, 25)
        TrckBr_NominalVoltage.TabIndex = 79
        TrckBr_NominalVoltage.TickFrequency = 5
        TrckBr_NominalVoltage.TickStyle = System.Windows.Forms.TickStyle.None
        TrckBr_NominalVoltage.Value = 230
        '
        'NumUpDwn_AlternatorHighVoltShutdownLim
        '
        NumUpDwn_AlternatorHighVoltShutdownLim.Location = New System.Drawing.Point(476, 73)
        NumUpDwn_AlternatorHighVoltShutdownLim.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        NumUpDwn_AlternatorHighVoltShutdownLim.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        NumUpDwn_AlternatorHighVoltShutdownLim.Minimum = New Decimal(New Integer() {110, 0, 0, 0})
        NumUpDwn_AlternatorHighVoltShutdownLim.Name = "NumUpDwn_AlternatorHighVoltShutdownLim"
        NumUpDwn_AlternatorHighVoltShutdownLim.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_AlternatorHighVoltShutdownLim.TabIndex = 86
        NumUpDwn_AlternatorHighVoltShutdownLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumUpDwn_AlternatorHighVoltShutdownLim.Value = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'NumUpDwn_NominalVoltage
        '
        NumUpDwn_NominalVoltage.Location = New System.Drawing.Point(476, 17)
        NumUpDwn_NominalVoltage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        NumUpDwn_NominalVoltage.Maximum = New Decimal(New Integer() {484, 0, 0, 0})
        NumUpDwn_NominalVoltage.Minimum = New Decimal(New Integer() {90, 0, 0, 0})
        NumUpDwn_NominalVoltage.Name = "NumUpDwn_NominalVoltage"
        NumUpDwn_NominalVoltage.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_NominalVoltage.TabIndex = 80
        NumUpDwn_NominalVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumUpDwn_NominalVoltage.Value = New Decimal(New Integer() {230, 0, 0, 0})
        '
        'TrckBr_AlternatorHighVoltShutdownLim
        '
        TrckBr_AlternatorHighVoltShutdownLim.AutoSize = False
        TrckBr_AlternatorHighVoltShutdownLim.BackColor = System.Drawing.SystemColors.Window
        TrckBr_AlternatorHighVoltShutdownLim.Location = New System.Drawing.Point(206, 73)
        TrckBr_AlternatorHighVoltShutdownLim.Maximum = 200
        TrckBr_AlternatorHighVoltShutdownLim.Minimum = 110
        TrckBr_AlternatorHighVoltShutdownLim.Name = "TrckBr_AlternatorHighVoltShutdownLim"
        TrckBr_AlternatorHighVoltShutdownLim.Size = New System.Drawing.Size(260, 25)
        TrckBr_AlternatorHighVoltShutdownLim.TabIndex = 85
        TrckBr_AlternatorHighVoltShutdownLim.TickFrequency = 5
        TrckBr_AlternatorHighVoltShutdownLim.TickStyle = System.Windows.Forms.TickStyle.None
        TrckBr_AlternatorHighVoltShutdownLim.Value = 125
        '
        'Lbl_AlternatorHighVoltShutdownLim
        '
        Lbl_AlternatorHighVoltShutdownLim.AutoSize = True
        Lbl_AlternatorHighVoltShutdownLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_AlternatorHighVoltShutdownLim.Location = New System.Drawing.Point(13, 78)
        Lbl_AlternatorHighVoltShutdownLim.Name = "Lbl_AlternatorHighVoltShutdownLim"
        Lbl_AlternatorHighVoltShutdownLim.Size = New System.Drawing.Size(191, 13)
        Lbl_AlternatorHighVoltShutdownLim.TabIndex = 87
        Lbl_AlternatorHighVoltShutdownLim.Text = "Alternator High Voltage Shutdown Limit"
        Lbl_AlternatorHighVoltShutdownLim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_AlternatorHighVoltWarnLim
        '
        Lbl_AlternatorHighVoltWarnLim.AutoSize = True
        Lbl_AlternatorHighVoltWarnLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_AlternatorHighVoltWarnLim.Location = New System.Drawing.Point(13, 50)
        Lbl_AlternatorHighVoltWarnLim.Name = "Lbl_AlternatorHighVoltWarnLim"
        Lbl_AlternatorHighVoltWarnLim.Size = New System.Drawing.Size(186, 13)
        Lbl_AlternatorHighVoltWarnLim.TabIndex = 84
        Lbl_AlternatorHighVoltWarnLim.Text = "Alternator High Voltage Warning Limit "
        Lbl_AlternatorHighVoltWarnLim.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_AlternatorHighVoltWarnLim
        '
        TrckBr_AlternatorHighVoltWarnLim.AutoSize = False
        TrckBr_AlternatorHighVoltWarnLim.BackColor = System.Drawing.SystemColors.Window
        TrckBr_AlternatorHighVoltWarnLim.Location = New System.Drawing.Point(206, 45)
        TrckBr_AlternatorHighVoltWarnLim.Maximum = 200
        TrckBr_AlternatorHighVoltWarnLim.Minimum = 105
        TrckBr_AlternatorHighVoltWarnLim.Name = "TrckBr_AlternatorHighVoltWarnLim"
        TrckBr_AlternatorHighVoltWarnLim.Size = New System.Drawing.Size(260, 25)
        TrckBr_AlternatorHighVoltWarnLim.TabIndex = 82
        TrckBr_AlternatorHighVoltWarnLim.TickFrequency = 5
        TrckBr_AlternatorHighVoltWarnLim.TickStyle = System.Windows.Forms.TickStyle.None
        TrckBr_AlternatorHighVoltWarnLim.Value = 120
        '
        'NumUpDwn_AlternatorHighVoltWarnLim
        '
        NumUpDwn_AlternatorHighVoltWarnLim.Location = New System.Drawing.Point(476, 45)
        NumUpDwn_AlternatorHighVoltWarnLim.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        NumUpDwn_AlternatorHighVoltWarnLim.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        NumUpDwn_AlternatorHighVoltWarnLim.Minimum = New Decimal(New Integer() {105, 0, 0, 0})
        NumUpDwn_AlternatorHighVoltWarnLim.Name = "NumUpDwn_AlternatorHighVoltWarnLim"
        NumUpDwn_AlternatorHighVoltWarnLim.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_AlternatorHighVoltWarnLim.TabIndex = 83
        NumUpDwn_AlternatorHighVoltWarnLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumUpDwn_AlternatorHighVoltWarnLim.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'GrpBox_GeneralSettings
        '
        GrpBox_GeneralSettings.Controls.Add(ChckBx_SyncInputEnable)
        GrpBox_GeneralSettings.Controls.Add(ChckBx_AuxInputEnable)
        GrpBox_GeneralSettings.Controls.Add(CmbBx_RegulationTopology)
        GrpBox_GeneralSettings.Controls.Add(Lbl_RegulationTopology)
        GrpBox_GeneralSettings.Controls.Add(Lbl_SoftStartTimer)
        GrpBox_GeneralSettings.Controls.Add(Label8)
        GrpBox_GeneralSettings.Controls.Add(TrckBr_SoftStartTimer)
        GrpBox_GeneralSettings.Controls.Add(NumUpDwn_SoftStartTimer)
        GrpBox_GeneralSettings.Location = New System.Drawing.Point(17, 9)
        GrpBox_GeneralSettings.Name = "GrpBox_GeneralSettings"
        GrpBox_GeneralSettings.Size = New System.Drawing.Size(720, 108)
        GrpBox_GeneralSettings.TabIndex = 80
        GrpBox_GeneralSettings.TabStop = False
        GrpBox_GeneralSettings.Text = "General Settings"
        '
        'ChckBx_SyncInputEnable
        '
        ChckBx_SyncInputEnable.AutoSize = True
        ChckBx_SyncInputEnable.Location = New System.Drawing.Point(475, 62)
        ChckBx_SyncInputEnable.Name = "ChckBx_SyncInputEnable"
        ChckBx_SyncInputEnable.Size = New System.Drawing.Size(118, 17)
        ChckBx_SyncInputEnable.TabIndex = 86
        ChckBx_SyncInputEnable.Text = "SYNC Input Enable"
        ChckBx_SyncInputEnable.UseVisualStyleBackColor = True
        '
        'ChckBx_AuxInputEnable
        '
        ChckBx_AuxInputEnable.AutoSize = True
        ChckBx_AuxInputEnable.Location = New System.Drawing.Point(475, 84)
        ChckBx_AuxInputEnable.Name = "ChckBx_AuxInputEnable"
        ChckBx_AuxInputEnable.Size = New System.Drawing.Size(111, 17)
        ChckBx_AuxInputEnable.TabIndex = 85
        ChckBx_AuxInputEnable.Text = "AUX Input Enable"
        ChckBx_AuxInputEnable.UseVisualStyleBackColor = True
        '
        'CmbBx_RegulationTopology
        '
        CmbBx_RegulationTopology.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CmbBx_RegulationTopology.FormattingEnabled = True
        CmbBx_RegulationTopology.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        CmbBx_RegulationTopology.Location = New System.Drawing.Point(214, 62)
        CmbBx_RegulationTopology.Name = "CmbBx_RegulationTopology"
        CmbBx_RegulationTopology.Size = New System.Drawing.Size(121, 21)
        CmbBx_RegulationTopology.TabIndex = 81
        '
        'Lbl_RegulationTopology
        '
        Lbl_RegulationTopology.AutoSize = True
        Lbl_RegulationTopology.Location = New System.Drawing.Point(13, 66)
        Lbl_RegulationTopology.Name = "Lbl_RegulationTopology"
        Lbl_RegulationTopology.Size = New System.Drawing.Size(105, 13)
        Lbl_RegulationTopology.TabIndex = 80
        Lbl_RegulationTopology.Text = "Regulation Topology"
        '
        'Lbl_SoftStartTimer
        '
        Lbl_SoftStartTimer.AutoSize = True
        Lbl_SoftStartTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_SoftStartTimer.Location = New System.Drawing.Point(12, 28)
        Lbl_SoftStartTimer.Name = "Lbl_SoftStartTimer"
        Lbl_SoftStartTimer.Size = New System.Drawing.Size(80, 13)
        Lbl_SoftStartTimer.TabIndex = 78
        Lbl_SoftStartTimer.Text = "Soft Start Timer"
        Lbl_SoftStartTimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(555, 26)
        Label8.Margin = New System.Windows.Forms.Padding(3)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(26, 13)
        Label8.TabIndex = 79
        Label8.Text = "Sec"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_SoftStartTimer
        '
        TrckBr_SoftStartTimer.AutoSize = False
        TrckBr_SoftStartTimer.BackColor = System.Drawing.SystemColors.Window
        TrckBr_SoftStartTimer.Location = New System.Drawing.Point(205, 23)
        TrckBr_SoftStartTimer.Maximum = 20
        TrckBr_SoftStartTimer.Name = "TrckBr_SoftStartTimer"
        TrckBr_SoftStartTimer.Size = New System.Drawing.Size(260, 25)
        TrckBr_SoftStartTimer.TabIndex = 76
        TrckBr_SoftStartTimer.TickFrequency = 5
        TrckBr_SoftStartTimer.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_SoftStartTimer
        '
        NumUpDwn_SoftStartTimer.Location = New System.Drawing.Point(475, 23)
        NumUpDwn_SoftStartTimer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        NumUpDwn_SoftStartTimer.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        NumUpDwn_SoftStartTimer.Name = "NumUpDwn_SoftStartTimer"
        NumUpDwn_SoftStartTimer.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_SoftStartTimer.TabIndex = 77
        NumUpDwn_SoftStartTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TlTip_CnfgIO
        '
        TlTip_CnfgIO.AutoPopDelay = 10000
        TlTip_CnfgIO.InitialDelay = 500
        TlTip_CnfgIO.ReshowDelay = MBPollTimeMin
        '
        'MnStrp_Main
        '
        MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {FileToolStripMenuItem, HelpToolStripMenuItem, ToolsToolStripMenuItem})
        MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        MnStrp_Main.Name = "MnStrp_Main"
        MnStrp_Main.Size = New System.Drawing.Size(1008, 24)
        MnStrp_Main.TabIndex = 4
        MnStrp_Main.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ExitToolStripMenuItem})
        FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        ExitToolStripMenuItem.Image = Global.My.Resources.Resources.ExitIcon
        ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {AboutToolStripMenuItem})
        HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        AboutToolStripMenuItem.Image = Global.My.Resources.Resources.Information
        AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        AboutToolStripMenuItem.Text = "About"
        '
        'ToolsToolStripMenuItem
        '
        ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripMenuItemBootMode, ResetPIDAndDevicStateToolStripMenuItem, ReturnFactorySettingsToolStripMenuItem, ResetAlarmsToolStripMenuItem, RestartDeviceToolStripMenuItem})
        ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        ToolsToolStripMenuItem.Text = "Tools"
        '
        'ToolStripMenuItemBootMode
        '
        ToolStripMenuItemBootMode.Name = "ToolStripMenuItemBootMode"
        ToolStripMenuItemBootMode.Size = New System.Drawing.Size(209, 22)
        ToolStripMenuItemBootMode.Text = "Boot Mode"
        '
        'ResetPIDAndDevicStateToolStripMenuItem
        '
        ResetPIDAndDevicStateToolStripMenuItem.Name = "ResetPIDAndDevicStateToolStripMenuItem"
        ResetPIDAndDevicStateToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        ResetPIDAndDevicStateToolStripMenuItem.Text = "Reset PID And Devic State"
        '
        'ReturnFactorySettingsToolStripMenuItem
        '
        ReturnFactorySettingsToolStripMenuItem.Name = "ReturnFactorySettingsToolStripMenuItem"
        ReturnFactorySettingsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        ReturnFactorySettingsToolStripMenuItem.Text = "Return Factory Settings"
        '
        'ResetAlarmsToolStripMenuItem
        '
        ResetAlarmsToolStripMenuItem.Name = "ResetAlarmsToolStripMenuItem"
        ResetAlarmsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        ResetAlarmsToolStripMenuItem.Text = "Reset Alarms"
        '
        'RestartDeviceToolStripMenuItem
        '
        RestartDeviceToolStripMenuItem.Name = "RestartDeviceToolStripMenuItem"
        RestartDeviceToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        RestartDeviceToolStripMenuItem.Text = "Restart Device"
        '
        'TlStrp_MainBot
        '
        TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {TlStrpLbl5_ConSts, TlStrpLbl6_ConSts, ToolStripSeparator2, TlStrpLbl3_ConSts, TlStrpLbl4_ConSts, ToolStripSeparator1, TlStrpLbl1_ConSts, TlStrpLbl1_DeviceID, TlStrpSprtr4, TlStrpPrgrssBr, TlStrpLbl2_ConSts, TlStrpSprtr1, TlStrpLbl_CnctType, ToolStripSeparator3, TlStrpLbl1_DataSts, TlStrp_ReadState})
        TlStrp_MainBot.Location = New System.Drawing.Point(0, 482)
        TlStrp_MainBot.Name = "TlStrp_MainBot"
        TlStrp_MainBot.Size = New System.Drawing.Size(1008, 25)
        TlStrp_MainBot.TabIndex = 5
        TlStrp_MainBot.Text = "ToolStrip1"
        '
        'TlStrpLbl5_ConSts
        '
        TlStrpLbl5_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl5_ConSts.Name = "TlStrpLbl5_ConSts"
        TlStrpLbl5_ConSts.Size = New System.Drawing.Size(66, 22)
        TlStrpLbl5_ConSts.Text = "Data Ready"
        '
        'TlStrpLbl6_ConSts
        '
        TlStrpLbl6_ConSts.AutoSize = False
        TlStrpLbl6_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl6_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl6_ConSts.Name = "TlStrpLbl6_ConSts"
        TlStrpLbl6_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl3_ConSts
        '
        TlStrpLbl3_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        TlStrpLbl3_ConSts.Name = "TlStrpLbl3_ConSts"
        TlStrpLbl3_ConSts.Size = New System.Drawing.Size(18, 22)
        TlStrpLbl3_ConSts.Text = "Tx"
        '
        'TlStrpLbl4_ConSts
        '
        TlStrpLbl4_ConSts.AutoSize = False
        TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_ConSts
        '
        TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        TlStrpLbl1_ConSts.Size = New System.Drawing.Size(19, 22)
        TlStrpLbl1_ConSts.Text = "Rx"
        TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpLbl1_DeviceID
        '
        TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        TlStrpLbl1_DeviceID.AutoSize = False
        TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        TlStrpLbl1_DeviceID.Text = "Device ID :"
        TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr4
        '
        TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        TlStrpSprtr4.Name = "TlStrpSprtr4"
        TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpPrgrssBr
        '
        TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        TlStrpPrgrssBr.AutoSize = False
        TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        TlStrpPrgrssBr.Size = New System.Drawing.Size(MBPollTimeMin, 20)
        TlStrpPrgrssBr.Step = 1
        TlStrpPrgrssBr.Visible = False
        '
        'TlStrpLbl2_ConSts
        '
        TlStrpLbl2_ConSts.AutoSize = False
        TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr1
        '
        TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        TlStrpSprtr1.Name = "TlStrpSprtr1"
        TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl_CnctType
        '
        TlStrpLbl_CnctType.AutoSize = False
        TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_DataSts
        '
        TlStrpLbl1_DataSts.AutoSize = False
        TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        TlStrpLbl1_DataSts.Text = "No Connections             "
        TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrp_ReadState
        '
        TlStrp_ReadState.AutoSize = False
        TlStrp_ReadState.Name = "TlStrp_ReadState"
        TlStrp_ReadState.Size = New System.Drawing.Size(180, 22)
        '
        'MainFrm_D10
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
        Me.Name = "MainFrm_D10"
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
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TblLytPnl_Main_P.ResumeLayout(False)
        Me.TblLytPnl_Engine_EngTemp.ResumeLayout(False)
        Me.TblLytPnl_Gen_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Gen_PhtN.ResumeLayout(False)
        Me.TbPg_Calibration.ResumeLayout(False)
        Me.GrpBox_Commands.ResumeLayout(False)
        Me.GrpBox_Commands.PerformLayout()
        CType(Me.NumUpDwn_RestoreConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Temperature.ResumeLayout(False)
        Me.GrpBox_Temperature.PerformLayout()
        CType(Me.TrckBr_AlternatorTempHighLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AlternatorTempHighLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_TempAlarmDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TempAlarmDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_DevInternalTempHighLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DevInternalTempHighLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Knee_Frequenty.ResumeLayout(False)
        Me.GrpBox_Knee_Frequenty.PerformLayout()
        CType(Me.TrckBr_KneeSetpoint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_KneeSetpoint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_KneeRecoveryRampRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_KneeRecoveryRampRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_LowFrequencyAlarmDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_LowFrequencyAlarmDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_KneeSetpoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_KneeSetpoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_KneeTargetVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_KneeTargetVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Excitation_Current.ResumeLayout(False)
        Me.GrpBox_Excitation_Current.PerformLayout()
        CType(Me.TrckBr_ExcitationCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ExcitationCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_AlternatorCurrentTransRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AlternatorCurrentTransRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_ExcAltCurrAlarmDelayTmr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ExcAltCurrAlarmDelayTmr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_AlternatorCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AlternatorCurrentHighAlarmLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_MaximumExcitationCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_MaximumExcitationCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_MinimumExcitationCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_MinimumExcitationCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Droop.ResumeLayout(False)
        Me.GrpBox_Droop.PerformLayout()
        CType(Me.TrckBr_MaximumDroopCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_MaximumDroopCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_DroopVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DroopVoltage, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.GrpBox_Comm.ResumeLayout(False)
        Me.GrpBox_Comm.PerformLayout()
        CType(Me.NumUpDwn_SlvAdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Voltage.ResumeLayout(False)
        Me.GrpBox_Voltage.PerformLayout()
        CType(Me.TrckBr_TrimVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TrimVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_SoftStartThresholdVolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_SoftStartThresholdVolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_AlternatorHighVoltDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AlternatorHighVoltDelayTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_NominalVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AlternatorHighVoltShutdownLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_NominalVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_AlternatorHighVoltShutdownLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_AlternatorHighVoltWarnLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_AlternatorHighVoltWarnLim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_GeneralSettings.ResumeLayout(False)
        Me.GrpBox_GeneralSettings.PerformLayout()
        CType(Me.TrckBr_SoftStartTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_SoftStartTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
