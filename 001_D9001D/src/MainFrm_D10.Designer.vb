Namespace D9001D
Partial Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'Lbl_Gen_Val_V_L12
        '
        Me.Lbl_Gen_Val_V_L12.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_V_L12.TabIndex = 5
        Me.Lbl_Gen_Val_V_L12.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L31
        '
        Me.Lbl_Gen_Nm_V_L31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L31.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_V_L31.Name = "Lbl_Gen_Nm_V_L31"
        Me.Lbl_Gen_Nm_V_L31.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_V_L31.TabIndex = 4
        Me.Lbl_Gen_Nm_V_L31.Text = "L3-1"
        Me.Lbl_Gen_Nm_V_L31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L23
        '
        Me.Lbl_Gen_Nm_V_L23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L23.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_V_L23.Name = "Lbl_Gen_Nm_V_L23"
        Me.Lbl_Gen_Nm_V_L23.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_V_L23.TabIndex = 3
        Me.Lbl_Gen_Nm_V_L23.Text = "L2-3"
        Me.Lbl_Gen_Nm_V_L23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L12
        '
        Me.Lbl_Gen_Nm_V_L12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L12.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_V_L12.Name = "Lbl_Gen_Nm_V_L12"
        Me.Lbl_Gen_Nm_V_L12.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_V_L12.TabIndex = 2
        Me.Lbl_Gen_Nm_V_L12.Text = "L1-2"
        Me.Lbl_Gen_Nm_V_L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_PhtPh
        '
        Me.Lbl_Gen_Cap_PhtPh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Gen_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_PhtPh.Location = New System.Drawing.Point(14, 115)
        Me.Lbl_Gen_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_PhtPh.Name = "Lbl_Gen_Cap_PhtPh"
        Me.Lbl_Gen_Cap_PhtPh.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Gen_Cap_PhtPh.TabIndex = 8
        Me.Lbl_Gen_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Gen_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_PhtN
        '
        Me.TblLytPnl_Gen_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_PhtN.ColumnCount = 3
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_V_L3N, 2, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_V_L2N, 1, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_V_L1N, 0, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_L3N, 2, 0)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_L2N, 1, 0)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_L1N, 0, 0)
        Me.TblLytPnl_Gen_PhtN.Location = New System.Drawing.Point(14, 45)
        Me.TblLytPnl_Gen_PhtN.Name = "TblLytPnl_Gen_PhtN"
        Me.TblLytPnl_Gen_PhtN.RowCount = 2
        Me.TblLytPnl_Gen_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtN.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_PhtN.TabIndex = 5
        '
        'Lbl_Gen_Val_V_L3N
        '
        Me.Lbl_Gen_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L3N.Location = New System.Drawing.Point(214, 25)
        Me.Lbl_Gen_Val_V_L3N.Name = "Lbl_Gen_Val_V_L3N"
        Me.Lbl_Gen_Val_V_L3N.Size = New System.Drawing.Size(101, 24)
        Me.Lbl_Gen_Val_V_L3N.TabIndex = 7
        Me.Lbl_Gen_Val_V_L3N.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L2N
        '
        Me.Lbl_Gen_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L2N.Location = New System.Drawing.Point(109, 25)
        Me.Lbl_Gen_Val_V_L2N.Name = "Lbl_Gen_Val_V_L2N"
        Me.Lbl_Gen_Val_V_L2N.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Gen_Val_V_L2N.TabIndex = 6
        Me.Lbl_Gen_Val_V_L2N.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L1N
        '
        Me.Lbl_Gen_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L1N.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_V_L1N.Name = "Lbl_Gen_Val_V_L1N"
        Me.Lbl_Gen_Val_V_L1N.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Gen_Val_V_L1N.TabIndex = 5
        Me.Lbl_Gen_Val_V_L1N.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L3N
        '
        Me.Lbl_Gen_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L3N.Location = New System.Drawing.Point(214, 1)
        Me.Lbl_Gen_Nm_V_L3N.Name = "Lbl_Gen_Nm_V_L3N"
        Me.Lbl_Gen_Nm_V_L3N.Size = New System.Drawing.Size(101, 23)
        Me.Lbl_Gen_Nm_V_L3N.TabIndex = 4
        Me.Lbl_Gen_Nm_V_L3N.Text = "L3-N"
        Me.Lbl_Gen_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L2N
        '
        Me.Lbl_Gen_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L2N.Location = New System.Drawing.Point(109, 1)
        Me.Lbl_Gen_Nm_V_L2N.Name = "Lbl_Gen_Nm_V_L2N"
        Me.Lbl_Gen_Nm_V_L2N.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Gen_Nm_V_L2N.TabIndex = 3
        Me.Lbl_Gen_Nm_V_L2N.Text = "L2-N"
        Me.Lbl_Gen_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L1N
        '
        Me.Lbl_Gen_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L1N.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_V_L1N.Name = "Lbl_Gen_Nm_V_L1N"
        Me.Lbl_Gen_Nm_V_L1N.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Gen_Nm_V_L1N.TabIndex = 2
        Me.Lbl_Gen_Nm_V_L1N.Text = "L1-N"
        Me.Lbl_Gen_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_PhtN
        '
        Me.Lbl_Gen_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Gen_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_PhtN.Location = New System.Drawing.Point(14, 15)
        Me.Lbl_Gen_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_PhtN.Name = "Lbl_Gen_Cap_PhtN"
        Me.Lbl_Gen_Cap_PhtN.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Gen_Cap_PhtN.TabIndex = 6
        Me.Lbl_Gen_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Gen_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_Calibration
        '
        Me.TbPg_Calibration.AutoScroll = True
        Me.TbPg_Calibration.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Commands)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Temperature)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Knee_Frequenty)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Excitation_Current)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Droop)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_PID)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Comm)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Voltage)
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
        Me.GrpBox_Commands.Controls.Add(Me.ChckBx_SaveConfig)
        Me.GrpBox_Commands.Controls.Add(Me.NumUpDwn_RestoreConfig)
        Me.GrpBox_Commands.Controls.Add(Me.Lbl_RestoreConfig)
        Me.GrpBox_Commands.Location = New System.Drawing.Point(17, 1241)
        Me.GrpBox_Commands.Name = "GrpBox_Commands"
        Me.GrpBox_Commands.Size = New System.Drawing.Size(720, 55)
        Me.GrpBox_Commands.TabIndex = 90
        Me.GrpBox_Commands.TabStop = False
        Me.GrpBox_Commands.Text = "Commands"
        '
        'ChckBx_SaveConfig
        '
        Me.ChckBx_SaveConfig.AutoSize = True
        Me.ChckBx_SaveConfig.Location = New System.Drawing.Point(558, 23)
        Me.ChckBx_SaveConfig.Name = "ChckBx_SaveConfig"
        Me.ChckBx_SaveConfig.Size = New System.Drawing.Size(116, 17)
        Me.ChckBx_SaveConfig.TabIndex = 88
        Me.ChckBx_SaveConfig.Text = "Save Configuration"
        Me.ChckBx_SaveConfig.UseVisualStyleBackColor = True
        '
        'NumUpDwn_RestoreConfig
        '
        Me.NumUpDwn_RestoreConfig.Location = New System.Drawing.Point(110, 20)
        Me.NumUpDwn_RestoreConfig.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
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
        'GrpBox_Temperature
        '
        Me.GrpBox_Temperature.Controls.Add(Me.CmbBx_AlternatorTempSensorType)
        Me.GrpBox_Temperature.Controls.Add(Me.Lbl_AlternatorTempSensorType)
        Me.GrpBox_Temperature.Controls.Add(Me.Label19)
        Me.GrpBox_Temperature.Controls.Add(Me.Label23)
        Me.GrpBox_Temperature.Controls.Add(Me.Lbl_AlternatorTempHighLimit)
        Me.GrpBox_Temperature.Controls.Add(Me.TrckBr_AlternatorTempHighLimit)
        Me.GrpBox_Temperature.Controls.Add(Me.NumUpDwn_AlternatorTempHighLimit)
        Me.GrpBox_Temperature.Controls.Add(Me.Lbl_TempAlarmDelayTimer)
        Me.GrpBox_Temperature.Controls.Add(Me.TrckBr_TempAlarmDelayTimer)
        Me.GrpBox_Temperature.Controls.Add(Me.NumUpDwn_TempAlarmDelayTimer)
        Me.GrpBox_Temperature.Controls.Add(Me.Lbl_DevInternalTempHighLimit)
        Me.GrpBox_Temperature.Controls.Add(Me.TrckBr_DevInternalTempHighLimit)
        Me.GrpBox_Temperature.Controls.Add(Me.NumUpDwn_DevInternalTempHighLimit)
        Me.GrpBox_Temperature.Controls.Add(Me.Label28)
        Me.GrpBox_Temperature.Location = New System.Drawing.Point(17, 998)
        Me.GrpBox_Temperature.Name = "GrpBox_Temperature"
        Me.GrpBox_Temperature.Size = New System.Drawing.Size(720, 136)
        Me.GrpBox_Temperature.TabIndex = 89
        Me.GrpBox_Temperature.TabStop = False
        Me.GrpBox_Temperature.Text = "Temperature"
        '
        'CmbBx_AlternatorTempSensorType
        '
        Me.CmbBx_AlternatorTempSensorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_AlternatorTempSensorType.FormattingEnabled = True
        Me.CmbBx_AlternatorTempSensorType.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.CmbBx_AlternatorTempSensorType.Location = New System.Drawing.Point(216, 103)
        Me.CmbBx_AlternatorTempSensorType.Name = "CmbBx_AlternatorTempSensorType"
        Me.CmbBx_AlternatorTempSensorType.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_AlternatorTempSensorType.TabIndex = 126
        '
        'Lbl_AlternatorTempSensorType
        '
        Me.Lbl_AlternatorTempSensorType.AutoSize = True
        Me.Lbl_AlternatorTempSensorType.Location = New System.Drawing.Point(15, 107)
        Me.Lbl_AlternatorTempSensorType.Name = "Lbl_AlternatorTempSensorType"
        Me.Lbl_AlternatorTempSensorType.Size = New System.Drawing.Size(178, 13)
        Me.Lbl_AlternatorTempSensorType.TabIndex = 125
        Me.Lbl_AlternatorTempSensorType.Text = "Alternator Temperature Sensor Type"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(558, 78)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 124
        Me.Label19.Text = "Sec"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(558, 47)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 13)
        Me.Label23.TabIndex = 123
        Me.Label23.Text = "°C"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AlternatorTempHighLimit
        '
        Me.Lbl_AlternatorTempHighLimit.AutoSize = True
        Me.Lbl_AlternatorTempHighLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AlternatorTempHighLimit.Location = New System.Drawing.Point(15, 50)
        Me.Lbl_AlternatorTempHighLimit.Name = "Lbl_AlternatorTempHighLimit"
        Me.Lbl_AlternatorTempHighLimit.Size = New System.Drawing.Size(164, 13)
        Me.Lbl_AlternatorTempHighLimit.TabIndex = 119
        Me.Lbl_AlternatorTempHighLimit.Text = "Alternator Temperature High Limit"
        Me.Lbl_AlternatorTempHighLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_AlternatorTempHighLimit
        '
        Me.TrckBr_AlternatorTempHighLimit.AutoSize = False
        Me.TrckBr_AlternatorTempHighLimit.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_AlternatorTempHighLimit.Location = New System.Drawing.Point(208, 45)
        Me.TrckBr_AlternatorTempHighLimit.Maximum = 200
        Me.TrckBr_AlternatorTempHighLimit.Name = "TrckBr_AlternatorTempHighLimit"
        Me.TrckBr_AlternatorTempHighLimit.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_AlternatorTempHighLimit.SmallChange = 5
        Me.TrckBr_AlternatorTempHighLimit.TabIndex = 117
        Me.TrckBr_AlternatorTempHighLimit.TickFrequency = 5
        Me.TrckBr_AlternatorTempHighLimit.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_AlternatorTempHighLimit
        '
        Me.NumUpDwn_AlternatorTempHighLimit.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_AlternatorTempHighLimit.Location = New System.Drawing.Point(478, 45)
        Me.NumUpDwn_AlternatorTempHighLimit.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_AlternatorTempHighLimit.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumUpDwn_AlternatorTempHighLimit.Name = "NumUpDwn_AlternatorTempHighLimit"
        Me.NumUpDwn_AlternatorTempHighLimit.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_AlternatorTempHighLimit.TabIndex = 118
        Me.NumUpDwn_AlternatorTempHighLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TempAlarmDelayTimer
        '
        Me.Lbl_TempAlarmDelayTimer.AutoSize = True
        Me.Lbl_TempAlarmDelayTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_TempAlarmDelayTimer.Location = New System.Drawing.Point(15, 78)
        Me.Lbl_TempAlarmDelayTimer.Name = "Lbl_TempAlarmDelayTimer"
        Me.Lbl_TempAlarmDelayTimer.Size = New System.Drawing.Size(155, 13)
        Me.Lbl_TempAlarmDelayTimer.TabIndex = 122
        Me.Lbl_TempAlarmDelayTimer.Text = "Temperature Alarm Delay Timer"
        Me.Lbl_TempAlarmDelayTimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_TempAlarmDelayTimer
        '
        Me.TrckBr_TempAlarmDelayTimer.AutoSize = False
        Me.TrckBr_TempAlarmDelayTimer.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_TempAlarmDelayTimer.Location = New System.Drawing.Point(208, 73)
        Me.TrckBr_TempAlarmDelayTimer.Maximum = 600
        Me.TrckBr_TempAlarmDelayTimer.Name = "TrckBr_TempAlarmDelayTimer"
        Me.TrckBr_TempAlarmDelayTimer.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_TempAlarmDelayTimer.TabIndex = 120
        Me.TrckBr_TempAlarmDelayTimer.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_TempAlarmDelayTimer.Value = 3
        '
        'NumUpDwn_TempAlarmDelayTimer
        '
        Me.NumUpDwn_TempAlarmDelayTimer.Location = New System.Drawing.Point(478, 73)
        Me.NumUpDwn_TempAlarmDelayTimer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_TempAlarmDelayTimer.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumUpDwn_TempAlarmDelayTimer.Name = "NumUpDwn_TempAlarmDelayTimer"
        Me.NumUpDwn_TempAlarmDelayTimer.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TempAlarmDelayTimer.TabIndex = 121
        Me.NumUpDwn_TempAlarmDelayTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TempAlarmDelayTimer.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Lbl_DevInternalTempHighLimit
        '
        Me.Lbl_DevInternalTempHighLimit.AutoSize = True
        Me.Lbl_DevInternalTempHighLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DevInternalTempHighLimit.Location = New System.Drawing.Point(14, 22)
        Me.Lbl_DevInternalTempHighLimit.Name = "Lbl_DevInternalTempHighLimit"
        Me.Lbl_DevInternalTempHighLimit.Size = New System.Drawing.Size(191, 13)
        Me.Lbl_DevInternalTempHighLimit.TabIndex = 115
        Me.Lbl_DevInternalTempHighLimit.Text = "Device Internal Temperature High Limit"
        Me.Lbl_DevInternalTempHighLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_DevInternalTempHighLimit
        '
        Me.TrckBr_DevInternalTempHighLimit.AutoSize = False
        Me.TrckBr_DevInternalTempHighLimit.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_DevInternalTempHighLimit.Location = New System.Drawing.Point(207, 17)
        Me.TrckBr_DevInternalTempHighLimit.Maximum = 200
        Me.TrckBr_DevInternalTempHighLimit.Name = "TrckBr_DevInternalTempHighLimit"
        Me.TrckBr_DevInternalTempHighLimit.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_DevInternalTempHighLimit.TabIndex = 113
        Me.TrckBr_DevInternalTempHighLimit.TickFrequency = 5
        Me.TrckBr_DevInternalTempHighLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_DevInternalTempHighLimit.Value = 100
        '
        'NumUpDwn_DevInternalTempHighLimit
        '
        Me.NumUpDwn_DevInternalTempHighLimit.Location = New System.Drawing.Point(477, 17)
        Me.NumUpDwn_DevInternalTempHighLimit.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_DevInternalTempHighLimit.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumUpDwn_DevInternalTempHighLimit.Name = "NumUpDwn_DevInternalTempHighLimit"
        Me.NumUpDwn_DevInternalTempHighLimit.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DevInternalTempHighLimit.TabIndex = 114
        Me.NumUpDwn_DevInternalTempHighLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevInternalTempHighLimit.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(557, 20)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 13)
        Me.Label28.TabIndex = 116
        Me.Label28.Text = "°C"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpBox_Knee_Frequenty
        '
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.TrckBr_KneeSetpoint2)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.NumUpDwn_KneeSetpoint2)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Label17)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Lbl_KneeSetpoint2)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Label15)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Label25)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Lbl_KneeRecoveryRampRate)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.TrckBr_KneeRecoveryRampRate)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.NumUpDwn_KneeRecoveryRampRate)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Lbl_LowFrequencyAlarmDelayTimer)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.TrckBr_LowFrequencyAlarmDelayTimer)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.NumUpDwn_LowFrequencyAlarmDelayTimer)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.TrckBr_KneeSetpoint1)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.NumUpDwn_KneeSetpoint1)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Label14)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Lbl_KneeTargetVoltage)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.TrckBr_KneeTargetVoltage)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.NumUpDwn_KneeTargetVoltage)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Label22)
        Me.GrpBox_Knee_Frequenty.Controls.Add(Me.Lbl_KneeSetpoint1)
        Me.GrpBox_Knee_Frequenty.Location = New System.Drawing.Point(17, 821)
        Me.GrpBox_Knee_Frequenty.Name = "GrpBox_Knee_Frequenty"
        Me.GrpBox_Knee_Frequenty.Size = New System.Drawing.Size(720, 168)
        Me.GrpBox_Knee_Frequenty.TabIndex = 88
        Me.GrpBox_Knee_Frequenty.TabStop = False
        Me.GrpBox_Knee_Frequenty.Text = "Knee-Frequenty"
        '
        'TrckBr_KneeSetpoint2
        '
        Me.TrckBr_KneeSetpoint2.AutoSize = False
        Me.TrckBr_KneeSetpoint2.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_KneeSetpoint2.LargeChange = 10
        Me.TrckBr_KneeSetpoint2.Location = New System.Drawing.Point(206, 45)
        Me.TrckBr_KneeSetpoint2.Maximum = 999
        Me.TrckBr_KneeSetpoint2.Name = "TrckBr_KneeSetpoint2"
        Me.TrckBr_KneeSetpoint2.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_KneeSetpoint2.TabIndex = 115
        Me.TrckBr_KneeSetpoint2.TickFrequency = 5
        Me.TrckBr_KneeSetpoint2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_KneeSetpoint2.Value = 40
        '
        'NumUpDwn_KneeSetpoint2
        '
        Me.NumUpDwn_KneeSetpoint2.DecimalPlaces = 1
        Me.NumUpDwn_KneeSetpoint2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_KneeSetpoint2.Location = New System.Drawing.Point(476, 45)
        Me.NumUpDwn_KneeSetpoint2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_KneeSetpoint2.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.NumUpDwn_KneeSetpoint2.Name = "NumUpDwn_KneeSetpoint2"
        Me.NumUpDwn_KneeSetpoint2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_KneeSetpoint2.TabIndex = 116
        Me.NumUpDwn_KneeSetpoint2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_KneeSetpoint2.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(556, 50)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 13)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "Hz"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_KneeSetpoint2
        '
        Me.Lbl_KneeSetpoint2.AutoSize = True
        Me.Lbl_KneeSetpoint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_KneeSetpoint2.Location = New System.Drawing.Point(13, 50)
        Me.Lbl_KneeSetpoint2.Name = "Lbl_KneeSetpoint2"
        Me.Lbl_KneeSetpoint2.Size = New System.Drawing.Size(83, 13)
        Me.Lbl_KneeSetpoint2.TabIndex = 113
        Me.Lbl_KneeSetpoint2.Text = "Knee Setpoint-2"
        Me.Lbl_KneeSetpoint2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(557, 135)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "Sec"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(557, 104)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(36, 13)
        Me.Label25.TabIndex = 111
        Me.Label25.Text = "V/sec"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_KneeRecoveryRampRate
        '
        Me.Lbl_KneeRecoveryRampRate.AutoSize = True
        Me.Lbl_KneeRecoveryRampRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_KneeRecoveryRampRate.Location = New System.Drawing.Point(14, 107)
        Me.Lbl_KneeRecoveryRampRate.Name = "Lbl_KneeRecoveryRampRate"
        Me.Lbl_KneeRecoveryRampRate.Size = New System.Drawing.Size(138, 13)
        Me.Lbl_KneeRecoveryRampRate.TabIndex = 107
        Me.Lbl_KneeRecoveryRampRate.Text = "Knee Recovery Ramp Rate"
        Me.Lbl_KneeRecoveryRampRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_KneeRecoveryRampRate
        '
        Me.TrckBr_KneeRecoveryRampRate.AutoSize = False
        Me.TrckBr_KneeRecoveryRampRate.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_KneeRecoveryRampRate.Location = New System.Drawing.Point(207, 102)
        Me.TrckBr_KneeRecoveryRampRate.Maximum = 300
        Me.TrckBr_KneeRecoveryRampRate.Name = "TrckBr_KneeRecoveryRampRate"
        Me.TrckBr_KneeRecoveryRampRate.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_KneeRecoveryRampRate.SmallChange = 5
        Me.TrckBr_KneeRecoveryRampRate.TabIndex = 105
        Me.TrckBr_KneeRecoveryRampRate.TickFrequency = 5
        Me.TrckBr_KneeRecoveryRampRate.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_KneeRecoveryRampRate
        '
        Me.NumUpDwn_KneeRecoveryRampRate.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_KneeRecoveryRampRate.Location = New System.Drawing.Point(477, 102)
        Me.NumUpDwn_KneeRecoveryRampRate.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_KneeRecoveryRampRate.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_KneeRecoveryRampRate.Name = "NumUpDwn_KneeRecoveryRampRate"
        Me.NumUpDwn_KneeRecoveryRampRate.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_KneeRecoveryRampRate.TabIndex = 106
        Me.NumUpDwn_KneeRecoveryRampRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_LowFrequencyAlarmDelayTimer
        '
        Me.Lbl_LowFrequencyAlarmDelayTimer.AutoSize = True
        Me.Lbl_LowFrequencyAlarmDelayTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_LowFrequencyAlarmDelayTimer.Location = New System.Drawing.Point(14, 135)
        Me.Lbl_LowFrequencyAlarmDelayTimer.Name = "Lbl_LowFrequencyAlarmDelayTimer"
        Me.Lbl_LowFrequencyAlarmDelayTimer.Size = New System.Drawing.Size(168, 13)
        Me.Lbl_LowFrequencyAlarmDelayTimer.TabIndex = 110
        Me.Lbl_LowFrequencyAlarmDelayTimer.Text = "Low Frequency Alarm Delay Timer"
        Me.Lbl_LowFrequencyAlarmDelayTimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_LowFrequencyAlarmDelayTimer
        '
        Me.TrckBr_LowFrequencyAlarmDelayTimer.AutoSize = False
        Me.TrckBr_LowFrequencyAlarmDelayTimer.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_LowFrequencyAlarmDelayTimer.Location = New System.Drawing.Point(207, 130)
        Me.TrckBr_LowFrequencyAlarmDelayTimer.Maximum = 240
        Me.TrckBr_LowFrequencyAlarmDelayTimer.Name = "TrckBr_LowFrequencyAlarmDelayTimer"
        Me.TrckBr_LowFrequencyAlarmDelayTimer.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_LowFrequencyAlarmDelayTimer.TabIndex = 108
        Me.TrckBr_LowFrequencyAlarmDelayTimer.TickFrequency = 5
        Me.TrckBr_LowFrequencyAlarmDelayTimer.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_LowFrequencyAlarmDelayTimer.Value = 1
        '
        'NumUpDwn_LowFrequencyAlarmDelayTimer
        '
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.Location = New System.Drawing.Point(477, 130)
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.Name = "NumUpDwn_LowFrequencyAlarmDelayTimer"
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.TabIndex = 109
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_LowFrequencyAlarmDelayTimer.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrckBr_KneeSetpoint1
        '
        Me.TrckBr_KneeSetpoint1.AutoSize = False
        Me.TrckBr_KneeSetpoint1.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_KneeSetpoint1.LargeChange = 10
        Me.TrckBr_KneeSetpoint1.Location = New System.Drawing.Point(206, 17)
        Me.TrckBr_KneeSetpoint1.Maximum = 999
        Me.TrckBr_KneeSetpoint1.Name = "TrckBr_KneeSetpoint1"
        Me.TrckBr_KneeSetpoint1.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_KneeSetpoint1.TabIndex = 103
        Me.TrckBr_KneeSetpoint1.TickFrequency = 5
        Me.TrckBr_KneeSetpoint1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_KneeSetpoint1.Value = 48
        '
        'NumUpDwn_KneeSetpoint1
        '
        Me.NumUpDwn_KneeSetpoint1.DecimalPlaces = 1
        Me.NumUpDwn_KneeSetpoint1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_KneeSetpoint1.Location = New System.Drawing.Point(476, 17)
        Me.NumUpDwn_KneeSetpoint1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_KneeSetpoint1.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.NumUpDwn_KneeSetpoint1.Name = "NumUpDwn_KneeSetpoint1"
        Me.NumUpDwn_KneeSetpoint1.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_KneeSetpoint1.TabIndex = 104
        Me.NumUpDwn_KneeSetpoint1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_KneeSetpoint1.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(556, 22)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "Hz"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_KneeTargetVoltage
        '
        Me.Lbl_KneeTargetVoltage.AutoSize = True
        Me.Lbl_KneeTargetVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_KneeTargetVoltage.Location = New System.Drawing.Point(13, 79)
        Me.Lbl_KneeTargetVoltage.Name = "Lbl_KneeTargetVoltage"
        Me.Lbl_KneeTargetVoltage.Size = New System.Drawing.Size(105, 13)
        Me.Lbl_KneeTargetVoltage.TabIndex = 95
        Me.Lbl_KneeTargetVoltage.Text = "Knee Target Voltage"
        Me.Lbl_KneeTargetVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_KneeTargetVoltage
        '
        Me.TrckBr_KneeTargetVoltage.AutoSize = False
        Me.TrckBr_KneeTargetVoltage.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_KneeTargetVoltage.Location = New System.Drawing.Point(206, 74)
        Me.TrckBr_KneeTargetVoltage.Maximum = 999
        Me.TrckBr_KneeTargetVoltage.Name = "TrckBr_KneeTargetVoltage"
        Me.TrckBr_KneeTargetVoltage.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_KneeTargetVoltage.TabIndex = 93
        Me.TrckBr_KneeTargetVoltage.TickFrequency = 5
        Me.TrckBr_KneeTargetVoltage.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_KneeTargetVoltage.Value = 200
        '
        'NumUpDwn_KneeTargetVoltage
        '
        Me.NumUpDwn_KneeTargetVoltage.Location = New System.Drawing.Point(476, 74)
        Me.NumUpDwn_KneeTargetVoltage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_KneeTargetVoltage.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_KneeTargetVoltage.Name = "NumUpDwn_KneeTargetVoltage"
        Me.NumUpDwn_KneeTargetVoltage.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_KneeTargetVoltage.TabIndex = 94
        Me.NumUpDwn_KneeTargetVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_KneeTargetVoltage.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(556, 77)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 13)
        Me.Label22.TabIndex = 96
        Me.Label22.Text = "V-AC"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_KneeSetpoint1
        '
        Me.Lbl_KneeSetpoint1.AutoSize = True
        Me.Lbl_KneeSetpoint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_KneeSetpoint1.Location = New System.Drawing.Point(13, 22)
        Me.Lbl_KneeSetpoint1.Name = "Lbl_KneeSetpoint1"
        Me.Lbl_KneeSetpoint1.Size = New System.Drawing.Size(83, 13)
        Me.Lbl_KneeSetpoint1.TabIndex = 87
        Me.Lbl_KneeSetpoint1.Text = "Knee Setpoint-1"
        Me.Lbl_KneeSetpoint1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBox_Excitation_Current
        '
        Me.GrpBox_Excitation_Current.Controls.Add(Me.TrckBr_ExcitationCurrentHighAlarmLimit)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.NumUpDwn_ExcitationCurrentHighAlarmLimit)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Label3)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Label10)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Lbl_AlternatorCurrentTransRatio)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.TrckBr_AlternatorCurrentTransRatio)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.NumUpDwn_AlternatorCurrentTransRatio)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Lbl_ExcAltCurrAlarmDelayTmr)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.TrckBr_ExcAltCurrAlarmDelayTmr)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.NumUpDwn_ExcAltCurrAlarmDelayTmr)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Label18)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Lbl_AlternatorCurrentHighAlarmLimit)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.TrckBr_AlternatorCurrentHighAlarmLimit)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.NumUpDwn_AlternatorCurrentHighAlarmLimit)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Label20)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Label21)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Lbl_MaximumExcitationCurrent)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.TrckBr_MaximumExcitationCurrent)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.NumUpDwn_MaximumExcitationCurrent)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Lbl_ExcitationCurrentHighAlarmLimit)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.Lbl_MinimumExcitationCurrent)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.TrckBr_MinimumExcitationCurrent)
        Me.GrpBox_Excitation_Current.Controls.Add(Me.NumUpDwn_MinimumExcitationCurrent)
        Me.GrpBox_Excitation_Current.Location = New System.Drawing.Point(17, 620)
        Me.GrpBox_Excitation_Current.Name = "GrpBox_Excitation_Current"
        Me.GrpBox_Excitation_Current.Size = New System.Drawing.Size(720, 193)
        Me.GrpBox_Excitation_Current.TabIndex = 87
        Me.GrpBox_Excitation_Current.TabStop = False
        Me.GrpBox_Excitation_Current.Text = "Excitation-Current"
        '
        'TrckBr_ExcitationCurrentHighAlarmLimit
        '
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.AutoSize = False
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.LargeChange = 10
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.Location = New System.Drawing.Point(206, 73)
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.Maximum = 150
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.Name = "TrckBr_ExcitationCurrentHighAlarmLimit"
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.TabIndex = 103
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.TickFrequency = 5
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_ExcitationCurrentHighAlarmLimit.Value = 10
        '
        'NumUpDwn_ExcitationCurrentHighAlarmLimit
        '
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.DecimalPlaces = 1
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Location = New System.Drawing.Point(476, 73)
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Name = "NumUpDwn_ExcitationCurrentHighAlarmLimit"
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.TabIndex = 104
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ExcitationCurrentHighAlarmLimit.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(556, 78)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(556, 50)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = "%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AlternatorCurrentTransRatio
        '
        Me.Lbl_AlternatorCurrentTransRatio.AutoSize = True
        Me.Lbl_AlternatorCurrentTransRatio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AlternatorCurrentTransRatio.Location = New System.Drawing.Point(13, 164)
        Me.Lbl_AlternatorCurrentTransRatio.Name = "Lbl_AlternatorCurrentTransRatio"
        Me.Lbl_AlternatorCurrentTransRatio.Size = New System.Drawing.Size(150, 13)
        Me.Lbl_AlternatorCurrentTransRatio.TabIndex = 99
        Me.Lbl_AlternatorCurrentTransRatio.Text = "Alternator Current Trans. Ratio"
        Me.Lbl_AlternatorCurrentTransRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_AlternatorCurrentTransRatio
        '
        Me.TrckBr_AlternatorCurrentTransRatio.AutoSize = False
        Me.TrckBr_AlternatorCurrentTransRatio.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_AlternatorCurrentTransRatio.Location = New System.Drawing.Point(206, 159)
        Me.TrckBr_AlternatorCurrentTransRatio.Maximum = 999
    End Sub

End Class
End Namespace
