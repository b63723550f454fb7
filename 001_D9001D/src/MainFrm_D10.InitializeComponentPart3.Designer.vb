Namespace D9001D
Partial Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'TrckBr_AlternatorCurrentTransRatio
        '
        Me.TrckBr_AlternatorCurrentTransRatio.Name = "TrckBr_AlternatorCurrentTransRatio"
        Me.TrckBr_AlternatorCurrentTransRatio.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_AlternatorCurrentTransRatio.TabIndex = 97
        Me.TrckBr_AlternatorCurrentTransRatio.TickFrequency = 5
        Me.TrckBr_AlternatorCurrentTransRatio.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_AlternatorCurrentTransRatio.Value = MBPollTimeMin
        '
        'NumUpDwn_AlternatorCurrentTransRatio
        '
        Me.NumUpDwn_AlternatorCurrentTransRatio.Location = New System.Drawing.Point(476, 159)
        Me.NumUpDwn_AlternatorCurrentTransRatio.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_AlternatorCurrentTransRatio.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_AlternatorCurrentTransRatio.Name = "NumUpDwn_AlternatorCurrentTransRatio"
        Me.NumUpDwn_AlternatorCurrentTransRatio.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_AlternatorCurrentTransRatio.TabIndex = 98
        Me.NumUpDwn_AlternatorCurrentTransRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_AlternatorCurrentTransRatio.Value = New Decimal(New Integer() {MBPollTimeMin, 0, 0, 0})
        '
        'Lbl_ExcAltCurrAlarmDelayTmr
        '
        Me.Lbl_ExcAltCurrAlarmDelayTmr.AutoSize = True
        Me.Lbl_ExcAltCurrAlarmDelayTmr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ExcAltCurrAlarmDelayTmr.Location = New System.Drawing.Point(13, 135)
        Me.Lbl_ExcAltCurrAlarmDelayTmr.Name = "Lbl_ExcAltCurrAlarmDelayTmr"
        Me.Lbl_ExcAltCurrAlarmDelayTmr.Size = New System.Drawing.Size(144, 13)
        Me.Lbl_ExcAltCurrAlarmDelayTmr.TabIndex = 95
        Me.Lbl_ExcAltCurrAlarmDelayTmr.Text = "Exc/Alt Curr Alarm Delay Tmr"
        Me.Lbl_ExcAltCurrAlarmDelayTmr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_ExcAltCurrAlarmDelayTmr
        '
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.AutoSize = False
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.Location = New System.Drawing.Point(206, 130)
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.Maximum = 240
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.Name = "TrckBr_ExcAltCurrAlarmDelayTmr"
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.TabIndex = 93
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.TickFrequency = 5
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_ExcAltCurrAlarmDelayTmr.Value = 1
        '
        'NumUpDwn_ExcAltCurrAlarmDelayTmr
        '
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.Location = New System.Drawing.Point(476, 130)
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.Name = "NumUpDwn_ExcAltCurrAlarmDelayTmr"
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.TabIndex = 94
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ExcAltCurrAlarmDelayTmr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(556, 133)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(26, 13)
        Me.Label18.TabIndex = 96
        Me.Label18.Text = "Sec"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AlternatorCurrentHighAlarmLimit
        '
        Me.Lbl_AlternatorCurrentHighAlarmLimit.AutoSize = True
        Me.Lbl_AlternatorCurrentHighAlarmLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AlternatorCurrentHighAlarmLimit.Location = New System.Drawing.Point(13, 106)
        Me.Lbl_AlternatorCurrentHighAlarmLimit.Name = "Lbl_AlternatorCurrentHighAlarmLimit"
        Me.Lbl_AlternatorCurrentHighAlarmLimit.Size = New System.Drawing.Size(167, 13)
        Me.Lbl_AlternatorCurrentHighAlarmLimit.TabIndex = 91
        Me.Lbl_AlternatorCurrentHighAlarmLimit.Text = "Alternator Current High Alarm Limit"
        Me.Lbl_AlternatorCurrentHighAlarmLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_AlternatorCurrentHighAlarmLimit
        '
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.AutoSize = False
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.Location = New System.Drawing.Point(206, 101)
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.Maximum = 999
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.Name = "TrckBr_AlternatorCurrentHighAlarmLimit"
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.TabIndex = 89
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.TickFrequency = 5
        Me.TrckBr_AlternatorCurrentHighAlarmLimit.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_AlternatorCurrentHighAlarmLimit
        '
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.Location = New System.Drawing.Point(476, 101)
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.Name = "NumUpDwn_AlternatorCurrentHighAlarmLimit"
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.TabIndex = 90
        Me.NumUpDwn_AlternatorCurrentHighAlarmLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(556, 104)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 13)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = "A"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(556, 19)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_MaximumExcitationCurrent
        '
        Me.Lbl_MaximumExcitationCurrent.AutoSize = True
        Me.Lbl_MaximumExcitationCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_MaximumExcitationCurrent.Location = New System.Drawing.Point(13, 22)
        Me.Lbl_MaximumExcitationCurrent.Name = "Lbl_MaximumExcitationCurrent"
        Me.Lbl_MaximumExcitationCurrent.Size = New System.Drawing.Size(137, 13)
        Me.Lbl_MaximumExcitationCurrent.TabIndex = 81
        Me.Lbl_MaximumExcitationCurrent.Text = "Maximum Excitation Current"
        Me.Lbl_MaximumExcitationCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_MaximumExcitationCurrent
        '
        Me.TrckBr_MaximumExcitationCurrent.AutoSize = False
        Me.TrckBr_MaximumExcitationCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_MaximumExcitationCurrent.Location = New System.Drawing.Point(206, 17)
        Me.TrckBr_MaximumExcitationCurrent.Maximum = MBPollTimeMin
        Me.TrckBr_MaximumExcitationCurrent.Minimum = 30
        Me.TrckBr_MaximumExcitationCurrent.Name = "TrckBr_MaximumExcitationCurrent"
        Me.TrckBr_MaximumExcitationCurrent.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_MaximumExcitationCurrent.TabIndex = 79
        Me.TrckBr_MaximumExcitationCurrent.TickFrequency = 5
        Me.TrckBr_MaximumExcitationCurrent.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_MaximumExcitationCurrent.Value = MBPollTimeMin
        '
        'NumUpDwn_MaximumExcitationCurrent
        '
        Me.NumUpDwn_MaximumExcitationCurrent.Location = New System.Drawing.Point(476, 17)
        Me.NumUpDwn_MaximumExcitationCurrent.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_MaximumExcitationCurrent.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumUpDwn_MaximumExcitationCurrent.Name = "NumUpDwn_MaximumExcitationCurrent"
        Me.NumUpDwn_MaximumExcitationCurrent.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_MaximumExcitationCurrent.TabIndex = 80
        Me.NumUpDwn_MaximumExcitationCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_MaximumExcitationCurrent.Value = New Decimal(New Integer() {MBPollTimeMin, 0, 0, 0})
        '
        'Lbl_ExcitationCurrentHighAlarmLimit
        '
        Me.Lbl_ExcitationCurrentHighAlarmLimit.AutoSize = True
        Me.Lbl_ExcitationCurrentHighAlarmLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ExcitationCurrentHighAlarmLimit.Location = New System.Drawing.Point(13, 78)
        Me.Lbl_ExcitationCurrentHighAlarmLimit.Name = "Lbl_ExcitationCurrentHighAlarmLimit"
        Me.Lbl_ExcitationCurrentHighAlarmLimit.Size = New System.Drawing.Size(168, 13)
        Me.Lbl_ExcitationCurrentHighAlarmLimit.TabIndex = 87
        Me.Lbl_ExcitationCurrentHighAlarmLimit.Text = "Excitation Current High Alarm Limit"
        Me.Lbl_ExcitationCurrentHighAlarmLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_MinimumExcitationCurrent
        '
        Me.Lbl_MinimumExcitationCurrent.AutoSize = True
        Me.Lbl_MinimumExcitationCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_MinimumExcitationCurrent.Location = New System.Drawing.Point(13, 50)
        Me.Lbl_MinimumExcitationCurrent.Name = "Lbl_MinimumExcitationCurrent"
        Me.Lbl_MinimumExcitationCurrent.Size = New System.Drawing.Size(134, 13)
        Me.Lbl_MinimumExcitationCurrent.TabIndex = 84
        Me.Lbl_MinimumExcitationCurrent.Text = "Minimum Excitation Current"
        Me.Lbl_MinimumExcitationCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_MinimumExcitationCurrent
        '
        Me.TrckBr_MinimumExcitationCurrent.AutoSize = False
        Me.TrckBr_MinimumExcitationCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_MinimumExcitationCurrent.Location = New System.Drawing.Point(206, 45)
        Me.TrckBr_MinimumExcitationCurrent.Maximum = 90
        Me.TrckBr_MinimumExcitationCurrent.Name = "TrckBr_MinimumExcitationCurrent"
        Me.TrckBr_MinimumExcitationCurrent.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_MinimumExcitationCurrent.TabIndex = 82
        Me.TrckBr_MinimumExcitationCurrent.TickFrequency = 5
        Me.TrckBr_MinimumExcitationCurrent.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_MinimumExcitationCurrent
        '
        Me.NumUpDwn_MinimumExcitationCurrent.Location = New System.Drawing.Point(476, 45)
        Me.NumUpDwn_MinimumExcitationCurrent.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_MinimumExcitationCurrent.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NumUpDwn_MinimumExcitationCurrent.Name = "NumUpDwn_MinimumExcitationCurrent"
        Me.NumUpDwn_MinimumExcitationCurrent.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_MinimumExcitationCurrent.TabIndex = 83
        Me.NumUpDwn_MinimumExcitationCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GrpBox_Droop
        '
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_MaximumDroopCurrent)
        Me.GrpBox_Droop.Controls.Add(Me.Label9)
        Me.GrpBox_Droop.Controls.Add(Me.TrckBr_MaximumDroopCurrent)
        Me.GrpBox_Droop.Controls.Add(Me.NumUpDwn_MaximumDroopCurrent)
        Me.GrpBox_Droop.Controls.Add(Me.CmbBx_DroopEnable)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_DroopEnable)
        Me.GrpBox_Droop.Controls.Add(Me.Lbl_DroopVoltage)
        Me.GrpBox_Droop.Controls.Add(Me.Label16)
        Me.GrpBox_Droop.Controls.Add(Me.TrckBr_DroopVoltage)
        Me.GrpBox_Droop.Controls.Add(Me.NumUpDwn_DroopVoltage)
        Me.GrpBox_Droop.Location = New System.Drawing.Point(17, 481)
        Me.GrpBox_Droop.Name = "GrpBox_Droop"
        Me.GrpBox_Droop.Size = New System.Drawing.Size(720, 127)
        Me.GrpBox_Droop.TabIndex = 86
        Me.GrpBox_Droop.TabStop = False
        Me.GrpBox_Droop.Text = "Droop"
        '
        'Lbl_MaximumDroopCurrent
        '
        Me.Lbl_MaximumDroopCurrent.AutoSize = True
        Me.Lbl_MaximumDroopCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_MaximumDroopCurrent.Location = New System.Drawing.Point(13, 60)
        Me.Lbl_MaximumDroopCurrent.Name = "Lbl_MaximumDroopCurrent"
        Me.Lbl_MaximumDroopCurrent.Size = New System.Drawing.Size(120, 13)
        Me.Lbl_MaximumDroopCurrent.TabIndex = 84
        Me.Lbl_MaximumDroopCurrent.Text = "Maximum Droop Current"
        Me.Lbl_MaximumDroopCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(556, 58)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "A"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_MaximumDroopCurrent
        '
        Me.TrckBr_MaximumDroopCurrent.AutoSize = False
        Me.TrckBr_MaximumDroopCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_MaximumDroopCurrent.Location = New System.Drawing.Point(206, 55)
        Me.TrckBr_MaximumDroopCurrent.Maximum = 999
        Me.TrckBr_MaximumDroopCurrent.Minimum = 1
        Me.TrckBr_MaximumDroopCurrent.Name = "TrckBr_MaximumDroopCurrent"
        Me.TrckBr_MaximumDroopCurrent.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_MaximumDroopCurrent.TabIndex = 82
        Me.TrckBr_MaximumDroopCurrent.TickFrequency = 5
        Me.TrckBr_MaximumDroopCurrent.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_MaximumDroopCurrent.Value = 500
        '
        'NumUpDwn_MaximumDroopCurrent
        '
        Me.NumUpDwn_MaximumDroopCurrent.Location = New System.Drawing.Point(476, 55)
        Me.NumUpDwn_MaximumDroopCurrent.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_MaximumDroopCurrent.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumUpDwn_MaximumDroopCurrent.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_MaximumDroopCurrent.Name = "NumUpDwn_MaximumDroopCurrent"
        Me.NumUpDwn_MaximumDroopCurrent.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_MaximumDroopCurrent.TabIndex = 83
        Me.NumUpDwn_MaximumDroopCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_MaximumDroopCurrent.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'CmbBx_DroopEnable
        '
        Me.CmbBx_DroopEnable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_DroopEnable.FormattingEnabled = True
        Me.CmbBx_DroopEnable.Items.AddRange(New Object() {"0", "1", "2"})
        Me.CmbBx_DroopEnable.Location = New System.Drawing.Point(214, 90)
        Me.CmbBx_DroopEnable.Name = "CmbBx_DroopEnable"
        Me.CmbBx_DroopEnable.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_DroopEnable.TabIndex = 81
        '
        'Lbl_DroopEnable
        '
        Me.Lbl_DroopEnable.AutoSize = True
        Me.Lbl_DroopEnable.Location = New System.Drawing.Point(13, 94)
        Me.Lbl_DroopEnable.Name = "Lbl_DroopEnable"
        Me.Lbl_DroopEnable.Size = New System.Drawing.Size(72, 13)
        Me.Lbl_DroopEnable.TabIndex = 80
        Me.Lbl_DroopEnable.Text = "Droop Enable"
        '
        'Lbl_DroopVoltage
        '
        Me.Lbl_DroopVoltage.AutoSize = True
        Me.Lbl_DroopVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DroopVoltage.Location = New System.Drawing.Point(12, 28)
        Me.Lbl_DroopVoltage.Name = "Lbl_DroopVoltage"
        Me.Lbl_DroopVoltage.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_DroopVoltage.TabIndex = 78
        Me.Lbl_DroopVoltage.Text = "Droop Voltage"
        Me.Lbl_DroopVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(555, 26)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 79
        Me.Label16.Text = "V-AC"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_DroopVoltage
        '
        Me.TrckBr_DroopVoltage.AutoSize = False
        Me.TrckBr_DroopVoltage.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_DroopVoltage.Location = New System.Drawing.Point(205, 23)
        Me.TrckBr_DroopVoltage.Maximum = 300
        Me.TrckBr_DroopVoltage.Minimum = 1
        Me.TrckBr_DroopVoltage.Name = "TrckBr_DroopVoltage"
        Me.TrckBr_DroopVoltage.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_DroopVoltage.TabIndex = 76
        Me.TrckBr_DroopVoltage.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_DroopVoltage.Value = 10
        '
        'NumUpDwn_DroopVoltage
        '
        Me.NumUpDwn_DroopVoltage.Location = New System.Drawing.Point(475, 23)
        Me.NumUpDwn_DroopVoltage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_DroopVoltage.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_DroopVoltage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DroopVoltage.Name = "NumUpDwn_DroopVoltage"
        Me.NumUpDwn_DroopVoltage.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DroopVoltage.TabIndex = 77
        Me.NumUpDwn_DroopVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DroopVoltage.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GrpBox_PID
        '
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
        Me.GrpBox_PID.Location = New System.Drawing.Point(17, 334)
        Me.GrpBox_PID.Name = "GrpBox_PID"
        Me.GrpBox_PID.Size = New System.Drawing.Size(720, 136)
        Me.GrpBox_PID.TabIndex = 85
        Me.GrpBox_PID.TabStop = False
        Me.GrpBox_PID.Text = "PID"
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
        Me.TrckBr_DifferentialGain.Value = 300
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
        Me.NumUpDwn_DifferentialGain.Value = New Decimal(New Integer() {300, 0, 0, 0})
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
        Me.TrckBr_GlobalGain.Value = 90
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
        Me.NumUpDwn_IntegralGain.Value = New Decimal(New Integer() {200, 0, 0, 0})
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
        Me.NumUpDwn_GlobalGain.Value = New Decimal(New Integer() {90, 0, 0, 0})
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
        Me.TrckBr_IntegralGain.Value = 200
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
        Me.TrckBr_ProportionalGain.Value = 400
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
        Me.NumUpDwn_ProportionalGain.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'GrpBox_Comm
        '
        Me.GrpBox_Comm.Controls.Add(Me.ChckBx_CanbusControlEnable)
        Me.GrpBox_Comm.Controls.Add(Me.CmbBx_BaudRate)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_BaudRate)
        Me.GrpBox_Comm.Controls.Add(Me.NumUpDwn_SlvAdr)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_SlaveAdr)
        Me.GrpBox_Comm.Location = New System.Drawing.Point(17, 1143)
        Me.GrpBox_Comm.Name = "GrpBox_Comm"
        Me.GrpBox_Comm.Size = New System.Drawing.Size(720, 89)
        Me.GrpBox_Comm.TabIndex = 83
        Me.GrpBox_Comm.TabStop = False
        Me.GrpBox_Comm.Text = "Communication"
        '
        'ChckBx_CanbusControlEnable
        '
        Me.ChckBx_CanbusControlEnable.AutoSize = True
        Me.ChckBx_CanbusControlEnable.Location = New System.Drawing.Point(558, 59)
        Me.ChckBx_CanbusControlEnable.Name = "ChckBx_CanbusControlEnable"
        Me.ChckBx_CanbusControlEnable.Size = New System.Drawing.Size(134, 17)
        Me.ChckBx_CanbusControlEnable.TabIndex = 87
        Me.ChckBx_CanbusControlEnable.Text = "Canbus Control Enable"
        Me.ChckBx_CanbusControlEnable.UseVisualStyleBackColor = True
        '
        'CmbBx_BaudRate
        '
        Me.CmbBx_BaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_BaudRate.FormattingEnabled = True
        Me.CmbBx_BaudRate.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600"})
        Me.CmbBx_BaudRate.Location = New System.Drawing.Point(558, 16)
        Me.CmbBx_BaudRate.Name = "CmbBx_BaudRate"
        Me.CmbBx_BaudRate.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_BaudRate.TabIndex = 7
        '
        'Lbl_BaudRate
        '
        Me.Lbl_BaudRate.AutoSize = True
        Me.Lbl_BaudRate.Location = New System.Drawing.Point(463, 21)
        Me.Lbl_BaudRate.Name = "Lbl_BaudRate"
        Me.Lbl_BaudRate.Size = New System.Drawing.Size(58, 13)
        Me.Lbl_BaudRate.TabIndex = 6
        Me.Lbl_BaudRate.Text = "Baud Rate"
        '
        'NumUpDwn_SlvAdr
        '
        Me.NumUpDwn_SlvAdr.Location = New System.Drawing.Point(110, 20)
        Me.NumUpDwn_SlvAdr.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_SlvAdr.Name = "NumUpDwn_SlvAdr"
        Me.NumUpDwn_SlvAdr.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_SlvAdr.TabIndex = 1
        '
        'Lbl_SlaveAdr
        '
        Me.Lbl_SlaveAdr.AutoSize = True
        Me.Lbl_SlaveAdr.Location = New System.Drawing.Point(13, 24)
        Me.Lbl_SlaveAdr.Name = "Lbl_SlaveAdr"
        Me.Lbl_SlaveAdr.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_SlaveAdr.TabIndex = 0
        Me.Lbl_SlaveAdr.Text = "Slave Address"
        '
        'GrpBox_Voltage
        '
        Me.GrpBox_Voltage.Controls.Add(Me.Label12)
        Me.GrpBox_Voltage.Controls.Add(Me.Label1)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_TrimVoltage)
        Me.GrpBox_Voltage.Controls.Add(Me.TrckBr_TrimVoltage)
        Me.GrpBox_Voltage.Controls.Add(Me.NumUpDwn_TrimVoltage)
        Me.GrpBox_Voltage.Controls.Add(Me.Label13)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_SoftStartThresholdVolt)
        Me.GrpBox_Voltage.Controls.Add(Me.TrckBr_SoftStartThresholdVolt)
        Me.GrpBox_Voltage.Controls.Add(Me.NumUpDwn_SoftStartThresholdVolt)
        Me.GrpBox_Voltage.Controls.Add(Me.Label11)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_AlternatorHighVoltDelayTimer)
        Me.GrpBox_Voltage.Controls.Add(Me.TrckBr_AlternatorHighVoltDelayTimer)
        Me.GrpBox_Voltage.Controls.Add(Me.NumUpDwn_AlternatorHighVoltDelayTimer)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_35)
        Me.GrpBox_Voltage.Controls.Add(Me.Label6)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_NominalVoltage)
        Me.GrpBox_Voltage.Controls.Add(Me.TrckBr_NominalVoltage)
        Me.GrpBox_Voltage.Controls.Add(Me.NumUpDwn_AlternatorHighVoltShutdownLim)
        Me.GrpBox_Voltage.Controls.Add(Me.NumUpDwn_NominalVoltage)
        Me.GrpBox_Voltage.Controls.Add(Me.TrckBr_AlternatorHighVoltShutdownLim)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_AlternatorHighVoltShutdownLim)
        Me.GrpBox_Voltage.Controls.Add(Me.Lbl_AlternatorHighVoltWarnLim)
        Me.GrpBox_Voltage.Controls.Add(Me.TrckBr_AlternatorHighVoltWarnLim)
        Me.GrpBox_Voltage.Controls.Add(Me.NumUpDwn_AlternatorHighVoltWarnLim)
        Me.GrpBox_Voltage.Location = New System.Drawing.Point(17, 129)
        Me.GrpBox_Voltage.Name = "GrpBox_Voltage"
        Me.GrpBox_Voltage.Size = New System.Drawing.Size(720, 193)
        Me.GrpBox_Voltage.TabIndex = 81
        Me.GrpBox_Voltage.TabStop = False
        Me.GrpBox_Voltage.Text = "Voltage"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(556, 78)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 102
        Me.Label12.Text = "%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(556, 50)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_TrimVoltage
        '
        Me.Lbl_TrimVoltage.AutoSize = True
        Me.Lbl_TrimVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_TrimVoltage.Location = New System.Drawing.Point(13, 164)
        Me.Lbl_TrimVoltage.Name = "Lbl_TrimVoltage"
        Me.Lbl_TrimVoltage.Size = New System.Drawing.Size(66, 13)
        Me.Lbl_TrimVoltage.TabIndex = 99
        Me.Lbl_TrimVoltage.Text = "Trim Voltage"
        Me.Lbl_TrimVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_TrimVoltage
        '
        Me.TrckBr_TrimVoltage.AutoSize = False
        Me.TrckBr_TrimVoltage.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_TrimVoltage.Location = New System.Drawing.Point(206, 159)
        Me.TrckBr_TrimVoltage.Maximum = 300
        Me.TrckBr_TrimVoltage.Name = "TrckBr_TrimVoltage"
        Me.TrckBr_TrimVoltage.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_TrimVoltage.TabIndex = 97
        Me.TrckBr_TrimVoltage.TickFrequency = 5
        Me.TrckBr_TrimVoltage.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_TrimVoltage.Value = 10
        '
        'NumUpDwn_TrimVoltage
        '
        Me.NumUpDwn_TrimVoltage.Location = New System.Drawing.Point(476, 159)
        Me.NumUpDwn_TrimVoltage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_TrimVoltage.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_TrimVoltage.Name = "NumUpDwn_TrimVoltage"
        Me.NumUpDwn_TrimVoltage.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TrimVoltage.TabIndex = 98
        Me.NumUpDwn_TrimVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TrimVoltage.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(556, 162)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = MBPollTimeMin
        Me.Label13.Text = "V-AC"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_SoftStartThresholdVolt
        '
        Me.Lbl_SoftStartThresholdVolt.AutoSize = True
        Me.Lbl_SoftStartThresholdVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_SoftStartThresholdVolt.Location = New System.Drawing.Point(13, 135)
        Me.Lbl_SoftStartThresholdVolt.Name = "Lbl_SoftStartThresholdVolt"
        Me.Lbl_SoftStartThresholdVolt.Size = New System.Drawing.Size(140, 13)
        Me.Lbl_SoftStartThresholdVolt.TabIndex = 95
        Me.Lbl_SoftStartThresholdVolt.Text = "Soft Start Threshold Voltage"
        Me.Lbl_SoftStartThresholdVolt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_SoftStartThresholdVolt
        '
        Me.TrckBr_SoftStartThresholdVolt.AutoSize = False
        Me.TrckBr_SoftStartThresholdVolt.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_SoftStartThresholdVolt.Location = New System.Drawing.Point(206, 130)
        Me.TrckBr_SoftStartThresholdVolt.Maximum = 200
        Me.TrckBr_SoftStartThresholdVolt.Name = "TrckBr_SoftStartThresholdVolt"
        Me.TrckBr_SoftStartThresholdVolt.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_SoftStartThresholdVolt.TabIndex = 93
        Me.TrckBr_SoftStartThresholdVolt.TickFrequency = 5
        Me.TrckBr_SoftStartThresholdVolt.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_SoftStartThresholdVolt.Value = 60
        '
        'NumUpDwn_SoftStartThresholdVolt
        '
        Me.NumUpDwn_SoftStartThresholdVolt.Location = New System.Drawing.Point(476, 130)
        Me.NumUpDwn_SoftStartThresholdVolt.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_SoftStartThresholdVolt.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumUpDwn_SoftStartThresholdVolt.Name = "NumUpDwn_SoftStartThresholdVolt"
        Me.NumUpDwn_SoftStartThresholdVolt.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_SoftStartThresholdVolt.TabIndex = 94
        Me.NumUpDwn_SoftStartThresholdVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_SoftStartThresholdVolt.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(556, 133)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 96
        Me.Label11.Text = "V-AC"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AlternatorHighVoltDelayTimer
        '
        Me.Lbl_AlternatorHighVoltDelayTimer.AutoSize = True
        Me.Lbl_AlternatorHighVoltDelayTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AlternatorHighVoltDelayTimer.Location = New System.Drawing.Point(13, 106)
        Me.Lbl_AlternatorHighVoltDelayTimer.Name = "Lbl_AlternatorHighVoltDelayTimer"
        Me.Lbl_AlternatorHighVoltDelayTimer.Size = New System.Drawing.Size(175, 13)
        Me.Lbl_AlternatorHighVoltDelayTimer.TabIndex = 91
        Me.Lbl_AlternatorHighVoltDelayTimer.Text = "Alternator High Voltage Delay Timer"
        Me.Lbl_AlternatorHighVoltDelayTimer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_AlternatorHighVoltDelayTimer
        '
        Me.TrckBr_AlternatorHighVoltDelayTimer.AutoSize = False
        Me.TrckBr_AlternatorHighVoltDelayTimer.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_AlternatorHighVoltDelayTimer.Location = New System.Drawing.Point(206, 101)
        Me.TrckBr_AlternatorHighVoltDelayTimer.Minimum = 1
        Me.TrckBr_AlternatorHighVoltDelayTimer.Name = "TrckBr_AlternatorHighVoltDelayTimer"
        Me.TrckBr_AlternatorHighVoltDelayTimer.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_AlternatorHighVoltDelayTimer.TabIndex = 89
        Me.TrckBr_AlternatorHighVoltDelayTimer.TickFrequency = 5
        Me.TrckBr_AlternatorHighVoltDelayTimer.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_AlternatorHighVoltDelayTimer.Value = 7
        '
        'NumUpDwn_AlternatorHighVoltDelayTimer
        '
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Location = New System.Drawing.Point(476, 101)
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Name = "NumUpDwn_AlternatorHighVoltDelayTimer"
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.TabIndex = 90
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_AlternatorHighVoltDelayTimer.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Lbl_35
        '
        Me.Lbl_35.AutoSize = True
        Me.Lbl_35.Location = New System.Drawing.Point(556, 104)
        Me.Lbl_35.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_35.Name = "Lbl_35"
        Me.Lbl_35.Size = New System.Drawing.Size(26, 13)
        Me.Lbl_35.TabIndex = 92
        Me.Lbl_35.Text = "Sec"
        Me.Lbl_35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(556, 19)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
    End Sub
End Class
End Namespace
