Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Btn_SelectTHDColor9
        '
        Me.Btn_SelectTHDColor9.UseVisualStyleBackColor = True
        '
        'Chk_THD_I9
        '
        Me.Chk_THD_I9.AutoSize = True
        Me.Chk_THD_I9.Location = New System.Drawing.Point(129, 137)
        Me.Chk_THD_I9.Name = "Chk_THD_I9"
        Me.Chk_THD_I9.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I9.TabIndex = 22
        Me.Chk_THD_I9.Text = "I9"
        Me.Chk_THD_I9.UseVisualStyleBackColor = True
        '
        'Chk_THD_I11
        '
        Me.Chk_THD_I11.AutoSize = True
        Me.Chk_THD_I11.Location = New System.Drawing.Point(129, 182)
        Me.Chk_THD_I11.Name = "Chk_THD_I11"
        Me.Chk_THD_I11.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I11.TabIndex = 21
        Me.Chk_THD_I11.Text = "I11"
        Me.Chk_THD_I11.UseVisualStyleBackColor = True
        '
        'Chk_THD_I8
        '
        Me.Chk_THD_I8.AutoSize = True
        Me.Chk_THD_I8.Location = New System.Drawing.Point(129, 114)
        Me.Chk_THD_I8.Name = "Chk_THD_I8"
        Me.Chk_THD_I8.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I8.TabIndex = 19
        Me.Chk_THD_I8.Text = "I8"
        Me.Chk_THD_I8.UseVisualStyleBackColor = True
        '
        'Chk_THD_I10
        '
        Me.Chk_THD_I10.AutoSize = True
        Me.Chk_THD_I10.Location = New System.Drawing.Point(129, 159)
        Me.Chk_THD_I10.Name = "Chk_THD_I10"
        Me.Chk_THD_I10.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I10.TabIndex = 17
        Me.Chk_THD_I10.Text = "I10"
        Me.Chk_THD_I10.UseVisualStyleBackColor = True
        '
        'Chk_THD_I6
        '
        Me.Chk_THD_I6.AutoSize = True
        Me.Chk_THD_I6.Location = New System.Drawing.Point(129, 69)
        Me.Chk_THD_I6.Name = "Chk_THD_I6"
        Me.Chk_THD_I6.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I6.TabIndex = 23
        Me.Chk_THD_I6.Text = "I6"
        Me.Chk_THD_I6.UseVisualStyleBackColor = True
        '
        'Chk_THD_I7
        '
        Me.Chk_THD_I7.AutoSize = True
        Me.Chk_THD_I7.Location = New System.Drawing.Point(129, 91)
        Me.Chk_THD_I7.Name = "Chk_THD_I7"
        Me.Chk_THD_I7.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I7.TabIndex = 16
        Me.Chk_THD_I7.Text = "I7"
        Me.Chk_THD_I7.UseVisualStyleBackColor = True
        '
        'Chk_THD_I5
        '
        Me.Chk_THD_I5.AutoSize = True
        Me.Chk_THD_I5.Location = New System.Drawing.Point(129, 46)
        Me.Chk_THD_I5.Name = "Chk_THD_I5"
        Me.Chk_THD_I5.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I5.TabIndex = 20
        Me.Chk_THD_I5.Text = "I5"
        Me.Chk_THD_I5.UseVisualStyleBackColor = True
        '
        'Chk_THD_I4
        '
        Me.Chk_THD_I4.AutoSize = True
        Me.Chk_THD_I4.Location = New System.Drawing.Point(129, 23)
        Me.Chk_THD_I4.Name = "Chk_THD_I4"
        Me.Chk_THD_I4.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I4.TabIndex = 18
        Me.Chk_THD_I4.Text = "I4"
        Me.Chk_THD_I4.UseVisualStyleBackColor = True
        '
        'Btn_THD_Scl_Down
        '
        Me.Btn_THD_Scl_Down.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_THD_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Me.Btn_THD_Scl_Down.Name = "Btn_THD_Scl_Down"
        Me.Btn_THD_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Me.Btn_THD_Scl_Down.TabIndex = 15
        Me.Btn_THD_Scl_Down.Text = "q"
        Me.Btn_THD_Scl_Down.UseVisualStyleBackColor = True
        '
        'Btn_THD_Scl_Up
        '
        Me.Btn_THD_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_THD_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_THD_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_THD_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Me.Btn_THD_Scl_Up.Name = "Btn_THD_Scl_Up"
        Me.Btn_THD_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_THD_Scl_Up.TabIndex = 14
        Me.Btn_THD_Scl_Up.Text = "p"
        Me.Btn_THD_Scl_Up.UseVisualStyleBackColor = False
        '
        'Btn_SelectTHDColor8
        '
        Me.Btn_SelectTHDColor8.Location = New System.Drawing.Point(19, 202)
        Me.Btn_SelectTHDColor8.Name = "Btn_SelectTHDColor8"
        Me.Btn_SelectTHDColor8.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor8.TabIndex = 4
        Me.Btn_SelectTHDColor8.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor7
        '
        Me.Btn_SelectTHDColor7.Location = New System.Drawing.Point(19, 179)
        Me.Btn_SelectTHDColor7.Name = "Btn_SelectTHDColor7"
        Me.Btn_SelectTHDColor7.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor7.TabIndex = 4
        Me.Btn_SelectTHDColor7.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor5
        '
        Me.Btn_SelectTHDColor5.Location = New System.Drawing.Point(19, 134)
        Me.Btn_SelectTHDColor5.Name = "Btn_SelectTHDColor5"
        Me.Btn_SelectTHDColor5.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor5.TabIndex = 4
        Me.Btn_SelectTHDColor5.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor4
        '
        Me.Btn_SelectTHDColor4.Location = New System.Drawing.Point(19, 111)
        Me.Btn_SelectTHDColor4.Name = "Btn_SelectTHDColor4"
        Me.Btn_SelectTHDColor4.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor4.TabIndex = 4
        Me.Btn_SelectTHDColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor6
        '
        Me.Btn_SelectTHDColor6.Location = New System.Drawing.Point(19, 157)
        Me.Btn_SelectTHDColor6.Name = "Btn_SelectTHDColor6"
        Me.Btn_SelectTHDColor6.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor6.TabIndex = 4
        Me.Btn_SelectTHDColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor2
        '
        Me.Btn_SelectTHDColor2.Location = New System.Drawing.Point(19, 66)
        Me.Btn_SelectTHDColor2.Name = "Btn_SelectTHDColor2"
        Me.Btn_SelectTHDColor2.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor2.TabIndex = 4
        Me.Btn_SelectTHDColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor3
        '
        Me.Btn_SelectTHDColor3.Location = New System.Drawing.Point(19, 89)
        Me.Btn_SelectTHDColor3.Name = "Btn_SelectTHDColor3"
        Me.Btn_SelectTHDColor3.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor3.TabIndex = 4
        Me.Btn_SelectTHDColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor1
        '
        Me.Btn_SelectTHDColor1.Location = New System.Drawing.Point(19, 43)
        Me.Btn_SelectTHDColor1.Name = "Btn_SelectTHDColor1"
        Me.Btn_SelectTHDColor1.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor1.TabIndex = 4
        Me.Btn_SelectTHDColor1.UseVisualStyleBackColor = True
        '
        'Chk_THD_I3
        '
        Me.Chk_THD_I3.AutoSize = True
        Me.Chk_THD_I3.Location = New System.Drawing.Point(45, 205)
        Me.Chk_THD_I3.Name = "Chk_THD_I3"
        Me.Chk_THD_I3.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I3.TabIndex = 2
        Me.Chk_THD_I3.Text = "I3"
        Me.Chk_THD_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor
        '
        Me.Btn_SelectTHDColor.Location = New System.Drawing.Point(19, 21)
        Me.Btn_SelectTHDColor.Name = "Btn_SelectTHDColor"
        Me.Btn_SelectTHDColor.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor.TabIndex = 4
        Me.Btn_SelectTHDColor.UseVisualStyleBackColor = True
        '
        'Chk_THD_U31
        '
        Me.Chk_THD_U31.AutoSize = True
        Me.Chk_THD_U31.Location = New System.Drawing.Point(45, 137)
        Me.Chk_THD_U31.Name = "Chk_THD_U31"
        Me.Chk_THD_U31.Size = New System.Drawing.Size(46, 17)
        Me.Chk_THD_U31.TabIndex = 2
        Me.Chk_THD_U31.Text = "U31"
        Me.Chk_THD_U31.UseVisualStyleBackColor = True
        '
        'Chk_THD_I2
        '
        Me.Chk_THD_I2.AutoSize = True
        Me.Chk_THD_I2.Location = New System.Drawing.Point(45, 182)
        Me.Chk_THD_I2.Name = "Chk_THD_I2"
        Me.Chk_THD_I2.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I2.TabIndex = 1
        Me.Chk_THD_I2.Text = "I2"
        Me.Chk_THD_I2.UseVisualStyleBackColor = True
        '
        'Chk_THD_U23
        '
        Me.Chk_THD_U23.AutoSize = True
        Me.Chk_THD_U23.Location = New System.Drawing.Point(45, 114)
        Me.Chk_THD_U23.Name = "Chk_THD_U23"
        Me.Chk_THD_U23.Size = New System.Drawing.Size(46, 17)
        Me.Chk_THD_U23.TabIndex = 1
        Me.Chk_THD_U23.Text = "U23"
        Me.Chk_THD_U23.UseVisualStyleBackColor = True
        '
        'Chk_THD_I1
        '
        Me.Chk_THD_I1.AutoSize = True
        Me.Chk_THD_I1.Location = New System.Drawing.Point(45, 159)
        Me.Chk_THD_I1.Name = "Chk_THD_I1"
        Me.Chk_THD_I1.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I1.TabIndex = 0
        Me.Chk_THD_I1.Text = "I1"
        Me.Chk_THD_I1.UseVisualStyleBackColor = True
        '
        'Chk_THD_V3
        '
        Me.Chk_THD_V3.AutoSize = True
        Me.Chk_THD_V3.Location = New System.Drawing.Point(45, 69)
        Me.Chk_THD_V3.Name = "Chk_THD_V3"
        Me.Chk_THD_V3.Size = New System.Drawing.Size(39, 17)
        Me.Chk_THD_V3.TabIndex = 2
        Me.Chk_THD_V3.Text = "V3"
        Me.Chk_THD_V3.UseVisualStyleBackColor = True
        '
        'Chk_THD_U12
        '
        Me.Chk_THD_U12.AutoSize = True
        Me.Chk_THD_U12.Location = New System.Drawing.Point(45, 91)
        Me.Chk_THD_U12.Name = "Chk_THD_U12"
        Me.Chk_THD_U12.Size = New System.Drawing.Size(46, 17)
        Me.Chk_THD_U12.TabIndex = 0
        Me.Chk_THD_U12.Text = "U12"
        Me.Chk_THD_U12.UseVisualStyleBackColor = True
        '
        'Chk_THD_V2
        '
        Me.Chk_THD_V2.AutoSize = True
        Me.Chk_THD_V2.Location = New System.Drawing.Point(45, 46)
        Me.Chk_THD_V2.Name = "Chk_THD_V2"
        Me.Chk_THD_V2.Size = New System.Drawing.Size(39, 17)
        Me.Chk_THD_V2.TabIndex = 1
        Me.Chk_THD_V2.Text = "V2"
        Me.Chk_THD_V2.UseVisualStyleBackColor = True
        '
        'Chk_THD_V1
        '
        Me.Chk_THD_V1.AutoSize = True
        Me.Chk_THD_V1.Location = New System.Drawing.Point(45, 23)
        Me.Chk_THD_V1.Name = "Chk_THD_V1"
        Me.Chk_THD_V1.Size = New System.Drawing.Size(39, 17)
        Me.Chk_THD_V1.TabIndex = 0
        Me.Chk_THD_V1.Text = "V1"
        Me.Chk_THD_V1.UseVisualStyleBackColor = True
        '
        'Chart_THD
        '
        Me.Chart_THD.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Chart_THD.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart_THD.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.Chart_THD.BorderSkin.PageColor = System.Drawing.Color.Empty
        ChartArea1.Name = "ChartArea1"
        Me.Chart_THD.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart_THD.Legends.Add(Legend1)
        Me.Chart_THD.Location = New System.Drawing.Point(29, 24)
        Me.Chart_THD.Name = "Chart_THD"
        Me.Chart_THD.Size = New System.Drawing.Size(579, 371)
        Me.Chart_THD.TabIndex = 3
        Me.Chart_THD.Text = "Chart2"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Ttl_THD"
        Title3.Text = "Harmonics"
        Me.Chart_THD.Titles.Add(Title3)
        '
        'Btn_ReadHarmonics2
        '
        Me.Btn_ReadHarmonics2.Location = New System.Drawing.Point(614, 404)
        Me.Btn_ReadHarmonics2.Name = "Btn_ReadHarmonics2"
        Me.Btn_ReadHarmonics2.Size = New System.Drawing.Size(88, 54)
        Me.Btn_ReadHarmonics2.TabIndex = 3
        Me.Btn_ReadHarmonics2.Text = "Read Enable/Disable"
        Me.Btn_ReadHarmonics2.UseVisualStyleBackColor = True
        Me.Btn_ReadHarmonics2.Visible = False
        '
        'TabPg_Alarms
        '
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Wrn)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Wrn)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Alarm)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Alarm)
        Me.TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Alarms.Name = "TabPg_Alarms"
        Me.TabPg_Alarms.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Alarms.TabIndex = 3
        Me.TabPg_Alarms.Text = "Alarms"
        Me.TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Me.Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Me.Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(25, 305)
        Me.Lbl_Alarm_Cap_Wrn.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Wrn.Name = "Lbl_Alarm_Cap_Wrn"
        Me.Lbl_Alarm_Cap_Wrn.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Wrn.TabIndex = 17
        Me.Lbl_Alarm_Cap_Wrn.Text = "Warning"
        Me.Lbl_Alarm_Cap_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Wrn
        '
        Me.Lbl_Alarm_Val_Wrn.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Wrn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(25, 335)
        Me.Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
        Me.Lbl_Alarm_Val_Wrn.Size = New System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Wrn.TabIndex = 16
        Me.Lbl_Alarm_Val_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_Alarm
        '
        Me.Lbl_Alarm_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Alarm_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Alarm.Location = New System.Drawing.Point(26, 29)
        Me.Lbl_Alarm_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Alarm.Name = "Lbl_Alarm_Cap_Alarm"
        Me.Lbl_Alarm_Cap_Alarm.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Alarm.TabIndex = 13
        Me.Lbl_Alarm_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Alarm_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Alarm
        '
        Me.Lbl_Alarm_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(25, 59)
        Me.Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Me.Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Alarm.TabIndex = 12
        Me.Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DataLog
        '
        Me.TabPg_DataLog.Controls.Add(Me.Btn_WriteDataLogToFile)
        Me.TabPg_DataLog.Controls.Add(Me.Btn_ReadDataLogFromDevice)
        Me.TabPg_DataLog.Controls.Add(Me.Dgv_DataLog)
        Me.TabPg_DataLog.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DataLog.Name = "TabPg_DataLog"
        Me.TabPg_DataLog.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_DataLog.TabIndex = 7
        Me.TabPg_DataLog.Text = "Data Log"
        Me.TabPg_DataLog.UseVisualStyleBackColor = True
        '
        'Btn_WriteDataLogToFile
        '
        Me.Btn_WriteDataLogToFile.Enabled = False
        Me.Btn_WriteDataLogToFile.Location = New System.Drawing.Point(181, 521)
        Me.Btn_WriteDataLogToFile.Name = "Btn_WriteDataLogToFile"
        Me.Btn_WriteDataLogToFile.Size = New System.Drawing.Size(147, 23)
        Me.Btn_WriteDataLogToFile.TabIndex = 3
        Me.Btn_WriteDataLogToFile.Text = "Write Log To File"
        Me.Btn_WriteDataLogToFile.UseVisualStyleBackColor = True
        '
        'Btn_ReadDataLogFromDevice
        '
        Me.Btn_ReadDataLogFromDevice.Enabled = False
        Me.Btn_ReadDataLogFromDevice.Location = New System.Drawing.Point(15, 521)
        Me.Btn_ReadDataLogFromDevice.Name = "Btn_ReadDataLogFromDevice"
        Me.Btn_ReadDataLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Me.Btn_ReadDataLogFromDevice.TabIndex = 2
        Me.Btn_ReadDataLogFromDevice.Text = "Read Log From Device"
        Me.Btn_ReadDataLogFromDevice.UseVisualStyleBackColor = True
        '
        'Dgv_DataLog
        '
        Me.Dgv_DataLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_DataLog.Location = New System.Drawing.Point(15, 14)
        Me.Dgv_DataLog.Name = "Dgv_DataLog"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_DataLog.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv_DataLog.RowTemplate.Height = 44
        Me.Dgv_DataLog.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_DataLog.Size = New System.Drawing.Size(960, 484)
        Me.Dgv_DataLog.TabIndex = 1
        '
        'Pnl_Main
        '
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Main.TabIndex = 0
        '
        'Tmr_Scada
        '
        Me.Tmr_Scada.Interval = 500
        '
        'frmGlobalMain_430
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1496, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Name = "frmGlobalMain_430"
        Me.Text = "Rainbow Plus DKM-430"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.PnlMain.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.Main_TabLeft.ResumeLayout(False)
        Me.TabPg_Scada.ResumeLayout(False)
        Me.TabPg_Parameters.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.Pnl_Scada.ResumeLayout(False)
        Me.Tab_Scada.ResumeLayout(False)
        Me.TabPg_General.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TabPg_Channels.ResumeLayout(False)
        Me.TabCnt_Channels.ResumeLayout(False)
        Me.TabPg_Channel1.ResumeLayout(False)
        Me.TblLyoutPnl_Channel1_2.ResumeLayout(False)
        Me.TblLyoutPnl_Channel1_1.ResumeLayout(False)
        Me.TabPg_Channel2.ResumeLayout(False)
        Me.TblLyoutPnl_Channel2_2.ResumeLayout(False)
        Me.TblLyoutPnl_Channel2_1.ResumeLayout(False)
        Me.TabPg_Channel3.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TabPg_Channel4.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TabPg_Channel5.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TabPg_Channel6.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TabPg_Channel7.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TabPg_Channel8.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.TabPg_Channel9.ResumeLayout(False)
        Me.TableLayoutPanel22.ResumeLayout(False)
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TabPg_Channel10.ResumeLayout(False)
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TabPg_Channel11.ResumeLayout(False)
        Me.TableLayoutPanel26.ResumeLayout(False)
        Me.TableLayoutPanel27.ResumeLayout(False)
        Me.TabPg_Channel12.ResumeLayout(False)
        Me.TableLayoutPanel28.ResumeLayout(False)
        Me.TableLayoutPanel29.ResumeLayout(False)
        Me.TabPg_Channel13.ResumeLayout(False)
        Me.TableLayoutPanel30.ResumeLayout(False)
        Me.TableLayoutPanel31.ResumeLayout(False)
        Me.TabPg_Channel14.ResumeLayout(False)
        Me.TableLayoutPanel32.ResumeLayout(False)
        Me.TableLayoutPanel33.ResumeLayout(False)
        Me.TabPg_Channel15.ResumeLayout(False)
        Me.TableLayoutPanel34.ResumeLayout(False)
        Me.TableLayoutPanel35.ResumeLayout(False)
        Me.TabPg_Channel16.ResumeLayout(False)
        Me.TableLayoutPanel36.ResumeLayout(False)
        Me.TableLayoutPanel37.ResumeLayout(False)
        Me.TabPg_Channel17.ResumeLayout(False)
        Me.TableLayoutPanel38.ResumeLayout(False)
        Me.TableLayoutPanel39.ResumeLayout(False)
        Me.TabPg_Channel18.ResumeLayout(False)
        Me.TableLayoutPanel40.ResumeLayout(False)
        Me.TableLayoutPanel41.ResumeLayout(False)
        Me.TabPg_Channel19.ResumeLayout(False)
        Me.TableLayoutPanel42.ResumeLayout(False)
        Me.TableLayoutPanel43.ResumeLayout(False)
        Me.TabPg_Channel20.ResumeLayout(False)
        Me.TableLayoutPanel44.ResumeLayout(False)
        Me.TableLayoutPanel45.ResumeLayout(False)
        Me.TabPg_Channel21.ResumeLayout(False)
        Me.TableLayoutPanel46.ResumeLayout(False)
        Me.TableLayoutPanel47.ResumeLayout(False)
        Me.TabPg_Channel22.ResumeLayout(False)
        Me.TableLayoutPanel48.ResumeLayout(False)
        Me.TableLayoutPanel49.ResumeLayout(False)
        Me.TabPg_Channel23.ResumeLayout(False)
        Me.TableLayoutPanel50.ResumeLayout(False)
        Me.TableLayoutPanel51.ResumeLayout(False)
        Me.TabPg_Channel24.ResumeLayout(False)
        Me.TableLayoutPanel52.ResumeLayout(False)
        Me.TableLayoutPanel53.ResumeLayout(False)
        Me.TabPg_Channel25.ResumeLayout(False)
        Me.TableLayoutPanel54.ResumeLayout(False)
        Me.TableLayoutPanel55.ResumeLayout(False)
        Me.TabPg_Channel26.ResumeLayout(False)
        Me.TableLayoutPanel56.ResumeLayout(False)
        Me.TableLayoutPanel57.ResumeLayout(False)
        Me.TabPg_Channel27.ResumeLayout(False)
        Me.TableLayoutPanel58.ResumeLayout(False)
        Me.TableLayoutPanel59.ResumeLayout(False)
        Me.TabPg_Channel28.ResumeLayout(False)
        Me.TableLayoutPanel60.ResumeLayout(False)
        Me.TableLayoutPanel61.ResumeLayout(False)
        Me.TabPg_Channel29.ResumeLayout(False)
        Me.TableLayoutPanel62.ResumeLayout(False)
        Me.TableLayoutPanel63.ResumeLayout(False)
        Me.TabPg_Channel30.ResumeLayout(False)
        Me.TableLayoutPanel64.ResumeLayout(False)
        Me.TableLayoutPanel65.ResumeLayout(False)
        Me.TabPg_DigitalIO.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        Me.Panel_Input_1.ResumeLayout(False)
        Me.TabPg_Scope.ResumeLayout(False)
        Me.Grp_Harmonics_Channel_Selected.ResumeLayout(False)
        Me.Grp_Harmonics_Channel_Selected.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Harmonics.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Chart_THD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_DataLog.ResumeLayout(False)
        CType(Me.Dgv_DataLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
