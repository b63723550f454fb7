Namespace D9001D
Partial Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Chk_THD_U31.UseVisualStyleBackColor = True
        '
        'Chk_THD_I2
        '
        Chk_THD_I2.AutoSize = True
        Chk_THD_I2.Location = New System.Drawing.Point(45, 182)
        Chk_THD_I2.Name = "Chk_THD_I2"
        Chk_THD_I2.Size = New System.Drawing.Size(35, 17)
        Chk_THD_I2.TabIndex = 1
        Chk_THD_I2.Text = "I2"
        Chk_THD_I2.UseVisualStyleBackColor = True
        '
        'Chk_THD_U23
        '
        Chk_THD_U23.AutoSize = True
        Chk_THD_U23.Location = New System.Drawing.Point(45, 114)
        Chk_THD_U23.Name = "Chk_THD_U23"
        Chk_THD_U23.Size = New System.Drawing.Size(46, 17)
        Chk_THD_U23.TabIndex = 1
        Chk_THD_U23.Text = "U23"
        Chk_THD_U23.UseVisualStyleBackColor = True
        '
        'Chk_THD_I1
        '
        Chk_THD_I1.AutoSize = True
        Chk_THD_I1.Location = New System.Drawing.Point(45, 159)
        Chk_THD_I1.Name = "Chk_THD_I1"
        Chk_THD_I1.Size = New System.Drawing.Size(35, 17)
        Chk_THD_I1.TabIndex = 0
        Chk_THD_I1.Text = "I1"
        Chk_THD_I1.UseVisualStyleBackColor = True
        '
        'Chk_THD_V3
        '
        Chk_THD_V3.AutoSize = True
        Chk_THD_V3.Location = New System.Drawing.Point(45, 69)
        Chk_THD_V3.Name = "Chk_THD_V3"
        Chk_THD_V3.Size = New System.Drawing.Size(39, 17)
        Chk_THD_V3.TabIndex = 2
        Chk_THD_V3.Text = "V3"
        Chk_THD_V3.UseVisualStyleBackColor = True
        '
        'Chk_THD_U12
        '
        Chk_THD_U12.AutoSize = True
        Chk_THD_U12.Location = New System.Drawing.Point(45, 91)
        Chk_THD_U12.Name = "Chk_THD_U12"
        Chk_THD_U12.Size = New System.Drawing.Size(46, 17)
        Chk_THD_U12.TabIndex = 0
        Chk_THD_U12.Text = "U12"
        Chk_THD_U12.UseVisualStyleBackColor = True
        '
        'Chk_THD_V2
        '
        Chk_THD_V2.AutoSize = True
        Chk_THD_V2.Location = New System.Drawing.Point(45, 46)
        Chk_THD_V2.Name = "Chk_THD_V2"
        Chk_THD_V2.Size = New System.Drawing.Size(39, 17)
        Chk_THD_V2.TabIndex = 1
        Chk_THD_V2.Text = "V2"
        Chk_THD_V2.UseVisualStyleBackColor = True
        '
        'Chk_THD_V1
        '
        Chk_THD_V1.AutoSize = True
        Chk_THD_V1.Location = New System.Drawing.Point(45, 23)
        Chk_THD_V1.Name = "Chk_THD_V1"
        Chk_THD_V1.Size = New System.Drawing.Size(39, 17)
        Chk_THD_V1.TabIndex = 0
        Chk_THD_V1.Text = "V1"
        Chk_THD_V1.UseVisualStyleBackColor = True
        '
        'Chart_THD
        '
        Chart_THD.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Chart_THD.BorderlineColor = System.Drawing.Color.DimGray
        Chart_THD.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Chart_THD.BorderSkin.PageColor = System.Drawing.Color.Empty
        ChartArea1.Name = "ChartArea1"
        Chart_THD.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Chart_THD.Legends.Add(Legend1)
        Chart_THD.Location = New System.Drawing.Point(29, 24)
        Chart_THD.Name = "Chart_THD"
        Chart_THD.Size = New System.Drawing.Size(579, 371)
        Chart_THD.TabIndex = 3
        Chart_THD.Text = "Chart2"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Ttl_THD"
        Title2.Text = "Harmonics"
        Chart_THD.Titles.Add(Title2)
        '
        'Btn_ReadHarmonics2
        '
        Btn_ReadHarmonics2.Location = New System.Drawing.Point(614, 404)
        Btn_ReadHarmonics2.Name = "Btn_ReadHarmonics2"
        Btn_ReadHarmonics2.Size = New System.Drawing.Size(88, 54)
        Btn_ReadHarmonics2.TabIndex = 3
        Btn_ReadHarmonics2.Text = "Read Enable/Disable"
        Btn_ReadHarmonics2.UseVisualStyleBackColor = True
        Btn_ReadHarmonics2.Visible = False
        '
        'TabPg_Alarms
        '
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Cap_Wrn)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Val_Wrn)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Cap_Alarm)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Val_Alarm)
        TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        TabPg_Alarms.Name = "TabPg_Alarms"
        TabPg_Alarms.Size = New System.Drawing.Size(1228, 651)
        TabPg_Alarms.TabIndex = 3
        TabPg_Alarms.Text = "Alarms"
        TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(25, 305)
        Lbl_Alarm_Cap_Wrn.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Alarm_Cap_Wrn.Name = "Lbl_Alarm_Cap_Wrn"
        Lbl_Alarm_Cap_Wrn.Size = New System.Drawing.Size(360, 25)
        Lbl_Alarm_Cap_Wrn.TabIndex = 17
        Lbl_Alarm_Cap_Wrn.Text = "Warning"
        Lbl_Alarm_Cap_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Wrn
        '
        Lbl_Alarm_Val_Wrn.BackColor = System.Drawing.Color.Gainsboro
        Lbl_Alarm_Val_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Alarm_Val_Wrn.Cursor = System.Windows.Forms.Cursors.Default
        Lbl_Alarm_Val_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(25, 335)
        Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
        Lbl_Alarm_Val_Wrn.Size = New System.Drawing.Size(360, 243)
        Lbl_Alarm_Val_Wrn.TabIndex = 16
        Lbl_Alarm_Val_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_Alarm
        '
        Lbl_Alarm_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Lbl_Alarm_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Alarm_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Alarm_Cap_Alarm.Location = New System.Drawing.Point(26, 29)
        Lbl_Alarm_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Alarm_Cap_Alarm.Name = "Lbl_Alarm_Cap_Alarm"
        Lbl_Alarm_Cap_Alarm.Size = New System.Drawing.Size(360, 25)
        Lbl_Alarm_Cap_Alarm.TabIndex = 13
        Lbl_Alarm_Cap_Alarm.Text = "Alarm"
        Lbl_Alarm_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Alarm
        '
        Lbl_Alarm_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Lbl_Alarm_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Alarm_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Lbl_Alarm_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(25, 59)
        Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
        Lbl_Alarm_Val_Alarm.TabIndex = 12
        Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Counters
        '
        TabPg_Counters.Controls.Add(TabCnt_Counters)
        TabPg_Counters.Location = New System.Drawing.Point(4, 22)
        TabPg_Counters.Name = "TabPg_Counters"
        TabPg_Counters.Size = New System.Drawing.Size(1228, 651)
        TabPg_Counters.TabIndex = 4
        TabPg_Counters.Text = "Counters"
        TabPg_Counters.UseVisualStyleBackColor = True
        '
        'TabCnt_Counters
        '
        TabCnt_Counters.Controls.Add(TabPg_Cnt)
        TabCnt_Counters.Controls.Add(TabPg_Mins)
        TabCnt_Counters.Controls.Add(TabPg_Demand)
        TabCnt_Counters.Dock = System.Windows.Forms.DockStyle.Fill
        TabCnt_Counters.Location = New System.Drawing.Point(0, 0)
        TabCnt_Counters.Name = "TabCnt_Counters"
        TabCnt_Counters.SelectedIndex = 0
        TabCnt_Counters.Size = New System.Drawing.Size(1228, 651)
        TabCnt_Counters.TabIndex = 0
        '
        'TabPg_Cnt
        '
        TabPg_Cnt.AutoScroll = True
        TabPg_Cnt.Controls.Add(Label3)
        TabPg_Cnt.Controls.Add(Label2)
        TabPg_Cnt.Controls.Add(Label1)
        TabPg_Cnt.Controls.Add(TableLayoutPanel5)
        TabPg_Cnt.Controls.Add(TableLayoutPanel1)
        TabPg_Cnt.Controls.Add(TableLayoutPanel4)
        TabPg_Cnt.Location = New System.Drawing.Point(4, 22)
        TabPg_Cnt.Name = "TabPg_Cnt"
        TabPg_Cnt.Padding = New System.Windows.Forms.Padding(3)
        TabPg_Cnt.Size = New System.Drawing.Size(1220, 625)
        TabPg_Cnt.TabIndex = 0
        TabPg_Cnt.Text = "Counters"
        TabPg_Cnt.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label3.Location = New System.Drawing.Point(632, 22)
        Label3.Margin = New System.Windows.Forms.Padding(3)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(255, 25)
        Label3.TabIndex = 22
        Label3.Text = "Daily Counters"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label2.Location = New System.Drawing.Point(326, 22)
        Label2.Margin = New System.Windows.Forms.Padding(3)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(300, 25)
        Label2.TabIndex = 21
        Label2.Text = "Counters 2"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label1.Location = New System.Drawing.Point(20, 22)
        Label1.Margin = New System.Windows.Forms.Padding(3)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(300, 25)
        Label1.TabIndex = 20
        Label1.Text = "Counters 1"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        TableLayoutPanel5.ColumnCount = 1
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Controls.Add(UsrCnt_Daily_kVArInd, 0, 1)
        TableLayoutPanel5.Controls.Add(UsrCnt_Daily_kWh, 0, 0)
        TableLayoutPanel5.Controls.Add(UsrCnt_Daily_kVArCap, 0, 2)
        TableLayoutPanel5.Controls.Add(UsrCnt_InputCounter2, 0, 3)
        TableLayoutPanel5.Controls.Add(UsrCnt_InputCounter1, 0, 4)
        TableLayoutPanel5.Location = New System.Drawing.Point(632, 50)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 6
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.Size = New System.Drawing.Size(255, 325)
        TableLayoutPanel5.TabIndex = 19
        '
        'UsrCnt_Daily_kVArInd
        '
        UsrCnt_Daily_kVArInd.AutoSize = True
        UsrCnt_Daily_kVArInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Daily_kVArInd.CounterName = "Daily kVArh Inductive"
        UsrCnt_Daily_kVArInd.CounterValue = Nothing
        UsrCnt_Daily_kVArInd.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Daily_kVArInd.Name = "UsrCnt_Daily_kVArInd"
        UsrCnt_Daily_kVArInd.Size = New System.Drawing.Size(249, 59)
        UsrCnt_Daily_kVArInd.TabIndex = 18
        UsrCnt_Daily_kVArInd.UnitName = "kVArh"
        '
        'UsrCnt_Daily_kWh
        '
        UsrCnt_Daily_kWh.AutoSize = True
        UsrCnt_Daily_kWh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Daily_kWh.CounterName = "Daily kWh"
        UsrCnt_Daily_kWh.CounterValue = Nothing
        UsrCnt_Daily_kWh.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Daily_kWh.Name = "UsrCnt_Daily_kWh"
        UsrCnt_Daily_kWh.Size = New System.Drawing.Size(249, 59)
        UsrCnt_Daily_kWh.TabIndex = 0
        UsrCnt_Daily_kWh.UnitName = Nothing
        '
        'UsrCnt_Daily_kVArCap
        '
        UsrCnt_Daily_kVArCap.AutoSize = True
        UsrCnt_Daily_kVArCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Daily_kVArCap.CounterName = "Daily kVArh Capacitive"
        UsrCnt_Daily_kVArCap.CounterValue = Nothing
        UsrCnt_Daily_kVArCap.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Daily_kVArCap.Name = "UsrCnt_Daily_kVArCap"
        UsrCnt_Daily_kVArCap.Size = New System.Drawing.Size(249, 59)
        UsrCnt_Daily_kVArCap.TabIndex = 19
        UsrCnt_Daily_kVArCap.UnitName = "kVArh"
        '
        'UsrCnt_InputCounter2
        '
        UsrCnt_InputCounter2.AutoSize = True
        UsrCnt_InputCounter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_InputCounter2.CounterName = "Input Counter 1"
        UsrCnt_InputCounter2.CounterValue = Nothing
        UsrCnt_InputCounter2.Location = New System.Drawing.Point(3, 198)
        UsrCnt_InputCounter2.Name = "UsrCnt_InputCounter2"
        UsrCnt_InputCounter2.Size = New System.Drawing.Size(249, 59)
        UsrCnt_InputCounter2.TabIndex = 20
        UsrCnt_InputCounter2.UnitName = " "
        '
        'UsrCnt_InputCounter1
        '
        UsrCnt_InputCounter1.AutoSize = True
        UsrCnt_InputCounter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_InputCounter1.CounterName = "Input Counter 2"
        UsrCnt_InputCounter1.CounterValue = Nothing
        UsrCnt_InputCounter1.Location = New System.Drawing.Point(3, 263)
        UsrCnt_InputCounter1.Name = "UsrCnt_InputCounter1"
        UsrCnt_InputCounter1.Size = New System.Drawing.Size(249, 59)
        UsrCnt_InputCounter1.TabIndex = 20
        UsrCnt_InputCounter1.UnitName = " "
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel1.Controls.Add(UsrCnt_kWhExp_2, 0, 1)
        TableLayoutPanel1.Controls.Add(UsrCnt_kWhImp_2, 0, 0)
        TableLayoutPanel1.Controls.Add(UsrCnt_kVArhInd_2, 0, 2)
        TableLayoutPanel1.Controls.Add(Btn_Counters_kVArCap2_Set, 1, 3)
        TableLayoutPanel1.Controls.Add(UsrCnt_kVArhCap_2, 0, 3)
        TableLayoutPanel1.Controls.Add(Btn_Counters_kVArInd2_Set, 1, 2)
        TableLayoutPanel1.Controls.Add(Btn_Counters_kWImp2_Set, 1, 0)
        TableLayoutPanel1.Controls.Add(Btn_Counters_kWExp2_Set, 1, 1)
        TableLayoutPanel1.Location = New System.Drawing.Point(326, 50)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 5
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(300, 325)
        TableLayoutPanel1.TabIndex = 18
        '
        'UsrCnt_kWhExp_2
        '
        UsrCnt_kWhExp_2.AutoSize = True
        UsrCnt_kWhExp_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kWhExp_2.CounterName = "kWh Exported 2"
        UsrCnt_kWhExp_2.CounterValue = Nothing
        UsrCnt_kWhExp_2.Location = New System.Drawing.Point(3, 68)
        UsrCnt_kWhExp_2.Name = "UsrCnt_kWhExp_2"
        UsrCnt_kWhExp_2.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kWhExp_2.TabIndex = 18
        UsrCnt_kWhExp_2.UnitName = "kWh"
        '
        'UsrCnt_kWhImp_2
        '
        UsrCnt_kWhImp_2.AutoSize = True
        UsrCnt_kWhImp_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kWhImp_2.CounterName = "kWh Imported 2"
        UsrCnt_kWhImp_2.CounterValue = Nothing
        UsrCnt_kWhImp_2.Location = New System.Drawing.Point(3, 3)
        UsrCnt_kWhImp_2.Name = "UsrCnt_kWhImp_2"
        UsrCnt_kWhImp_2.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kWhImp_2.TabIndex = 0
        UsrCnt_kWhImp_2.UnitName = "kWh"
        '
        'UsrCnt_kVArhInd_2
        '
        UsrCnt_kVArhInd_2.AutoSize = True
        UsrCnt_kVArhInd_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kVArhInd_2.CounterName = "kVArh Inductive 2"
        UsrCnt_kVArhInd_2.CounterValue = Nothing
        UsrCnt_kVArhInd_2.Location = New System.Drawing.Point(3, 133)
        UsrCnt_kVArhInd_2.Name = "UsrCnt_kVArhInd_2"
        UsrCnt_kVArhInd_2.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kVArhInd_2.TabIndex = 19
        UsrCnt_kVArhInd_2.UnitName = "kVArh"
        '
        'Btn_Counters_kVArCap2_Set
        '
        Btn_Counters_kVArCap2_Set.Location = New System.Drawing.Point(258, 198)
        Btn_Counters_kVArCap2_Set.Name = "Btn_Counters_kVArCap2_Set"
        Btn_Counters_kVArCap2_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kVArCap2_Set.TabIndex = 8
        Btn_Counters_kVArCap2_Set.Text = "SET"
        Btn_Counters_kVArCap2_Set.UseVisualStyleBackColor = True
        '
        'UsrCnt_kVArhCap_2
        '
        UsrCnt_kVArhCap_2.AutoSize = True
        UsrCnt_kVArhCap_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kVArhCap_2.CounterName = "kVArh Capative 2"
        UsrCnt_kVArhCap_2.CounterValue = Nothing
        UsrCnt_kVArhCap_2.Location = New System.Drawing.Point(3, 198)
        UsrCnt_kVArhCap_2.Name = "UsrCnt_kVArhCap_2"
        UsrCnt_kVArhCap_2.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kVArhCap_2.TabIndex = 20
        UsrCnt_kVArhCap_2.UnitName = "kVArh"
        '
        'Btn_Counters_kVArInd2_Set
        '
        Btn_Counters_kVArInd2_Set.Location = New System.Drawing.Point(258, 133)
        Btn_Counters_kVArInd2_Set.Name = "Btn_Counters_kVArInd2_Set"
        Btn_Counters_kVArInd2_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kVArInd2_Set.TabIndex = 8
        Btn_Counters_kVArInd2_Set.Text = "SET"
        Btn_Counters_kVArInd2_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWImp2_Set
        '
        Btn_Counters_kWImp2_Set.Location = New System.Drawing.Point(258, 3)
        Btn_Counters_kWImp2_Set.Name = "Btn_Counters_kWImp2_Set"
        Btn_Counters_kWImp2_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kWImp2_Set.TabIndex = 8
        Btn_Counters_kWImp2_Set.Text = "SET"
        Btn_Counters_kWImp2_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWExp2_Set
        '
        Btn_Counters_kWExp2_Set.Location = New System.Drawing.Point(258, 68)
        Btn_Counters_kWExp2_Set.Name = "Btn_Counters_kWExp2_Set"
        Btn_Counters_kWExp2_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kWExp2_Set.TabIndex = 8
        Btn_Counters_kWExp2_Set.Text = "SET"
        Btn_Counters_kWExp2_Set.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel4.Controls.Add(UsrCnt_kWhExp_1, 0, 1)
        TableLayoutPanel4.Controls.Add(UsrCnt_kWhImp_1, 0, 0)
        TableLayoutPanel4.Controls.Add(UsrCnt_kVArhInd_1, 0, 2)
        TableLayoutPanel4.Controls.Add(Btn_Counters_kWImp1_Set, 1, 0)
        TableLayoutPanel4.Controls.Add(Btn_Counters_kVArCap1_Set, 1, 3)
        TableLayoutPanel4.Controls.Add(UsrCnt_kVArhCap_1, 0, 3)
        TableLayoutPanel4.Controls.Add(Btn_Counters_kVArInd1_Set, 1, 2)
        TableLayoutPanel4.Controls.Add(Btn_Counters_kWExp1_Set, 1, 1)
        TableLayoutPanel4.Location = New System.Drawing.Point(20, 50)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.RowCount = 5
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.Size = New System.Drawing.Size(300, 325)
        TableLayoutPanel4.TabIndex = 17
        '
        'UsrCnt_kWhExp_1
        '
        UsrCnt_kWhExp_1.AutoSize = True
        UsrCnt_kWhExp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kWhExp_1.CounterName = "kWh Exported 1"
        UsrCnt_kWhExp_1.CounterValue = Nothing
        UsrCnt_kWhExp_1.Location = New System.Drawing.Point(3, 68)
        UsrCnt_kWhExp_1.Name = "UsrCnt_kWhExp_1"
        UsrCnt_kWhExp_1.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kWhExp_1.TabIndex = 18
        UsrCnt_kWhExp_1.UnitName = "kWh"
        '
        'UsrCnt_kWhImp_1
        '
        UsrCnt_kWhImp_1.AutoSize = True
        UsrCnt_kWhImp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kWhImp_1.CounterName = "kWh Imported 1"
        UsrCnt_kWhImp_1.CounterValue = "0.0"
        UsrCnt_kWhImp_1.Location = New System.Drawing.Point(3, 3)
        UsrCnt_kWhImp_1.Name = "UsrCnt_kWhImp_1"
        UsrCnt_kWhImp_1.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kWhImp_1.TabIndex = 0
        UsrCnt_kWhImp_1.UnitName = "kWh"
        '
        'UsrCnt_kVArhInd_1
        '
        UsrCnt_kVArhInd_1.AutoSize = True
        UsrCnt_kVArhInd_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kVArhInd_1.CounterName = "kVArh Inductive 1"
        UsrCnt_kVArhInd_1.CounterValue = Nothing
        UsrCnt_kVArhInd_1.Location = New System.Drawing.Point(3, 133)
        UsrCnt_kVArhInd_1.Name = "UsrCnt_kVArhInd_1"
        UsrCnt_kVArhInd_1.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kVArhInd_1.TabIndex = 19
        UsrCnt_kVArhInd_1.UnitName = "kVArh"
        '
        'Btn_Counters_kWImp1_Set
        '
        Btn_Counters_kWImp1_Set.Location = New System.Drawing.Point(258, 3)
        Btn_Counters_kWImp1_Set.Name = "Btn_Counters_kWImp1_Set"
        Btn_Counters_kWImp1_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kWImp1_Set.TabIndex = 8
        Btn_Counters_kWImp1_Set.Text = "SET"
        Btn_Counters_kWImp1_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kVArCap1_Set
        '
        Btn_Counters_kVArCap1_Set.Location = New System.Drawing.Point(258, 198)
        Btn_Counters_kVArCap1_Set.Name = "Btn_Counters_kVArCap1_Set"
        Btn_Counters_kVArCap1_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kVArCap1_Set.TabIndex = 8
        Btn_Counters_kVArCap1_Set.Text = "SET"
        Btn_Counters_kVArCap1_Set.UseVisualStyleBackColor = True
        '
        'UsrCnt_kVArhCap_1
        '
        UsrCnt_kVArhCap_1.AutoSize = True
        UsrCnt_kVArhCap_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_kVArhCap_1.CounterName = "kVArh Capative 1"
        UsrCnt_kVArhCap_1.CounterValue = Nothing
        UsrCnt_kVArhCap_1.Location = New System.Drawing.Point(3, 198)
        UsrCnt_kVArhCap_1.Name = "UsrCnt_kVArhCap_1"
        UsrCnt_kVArhCap_1.Size = New System.Drawing.Size(249, 59)
        UsrCnt_kVArhCap_1.TabIndex = 20
        UsrCnt_kVArhCap_1.UnitName = "kVArh"
        '
        'Btn_Counters_kVArInd1_Set
        '
        Btn_Counters_kVArInd1_Set.Location = New System.Drawing.Point(258, 133)
        Btn_Counters_kVArInd1_Set.Name = "Btn_Counters_kVArInd1_Set"
        Btn_Counters_kVArInd1_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kVArInd1_Set.TabIndex = 8
        Btn_Counters_kVArInd1_Set.Text = "SET"
        Btn_Counters_kVArInd1_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWExp1_Set
        '
        Btn_Counters_kWExp1_Set.Location = New System.Drawing.Point(258, 68)
        Btn_Counters_kWExp1_Set.Name = "Btn_Counters_kWExp1_Set"
        Btn_Counters_kWExp1_Set.Size = New System.Drawing.Size(39, 23)
        Btn_Counters_kWExp1_Set.TabIndex = 8
        Btn_Counters_kWExp1_Set.Text = "SET"
        Btn_Counters_kWExp1_Set.UseVisualStyleBackColor = True
        '
        'TabPg_Mins
        '
        TabPg_Mins.AutoScroll = True
        TabPg_Mins.Controls.Add(Btn_Reset_MaxCounters)
        TabPg_Mins.Controls.Add(Label4)
        TabPg_Mins.Controls.Add(TableLayoutPanel6)
        TabPg_Mins.Controls.Add(Btn_Reset_MinCounters)
        TabPg_Mins.Controls.Add(Label11)
        TabPg_Mins.Location = New System.Drawing.Point(4, 22)
        TabPg_Mins.Name = "TabPg_Mins"
        TabPg_Mins.Padding = New System.Windows.Forms.Padding(3)
        TabPg_Mins.Size = New System.Drawing.Size(1220, 625)
        TabPg_Mins.TabIndex = 1
        TabPg_Mins.Text = "Minimums"
        TabPg_Mins.UseVisualStyleBackColor = True
        '
        'Btn_Reset_MaxCounters
        '
        Btn_Reset_MaxCounters.Location = New System.Drawing.Point(276, 1041)
        Btn_Reset_MaxCounters.Name = "Btn_Reset_MaxCounters"
        Btn_Reset_MaxCounters.Size = New System.Drawing.Size(257, 23)
        Btn_Reset_MaxCounters.TabIndex = 22
        Btn_Reset_MaxCounters.Text = "Reset Maximum Counters"
        Btn_Reset_MaxCounters.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label4.Location = New System.Drawing.Point(279, 29)
        Label4.Margin = New System.Windows.Forms.Padding(3)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(254, 25)
        Label4.TabIndex = 21
        Label4.Text = "Maximum Values"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        TableLayoutPanel6.ColumnCount = 2
        TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_V1, 0, 0)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_V2, 0, 1)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_V3, 0, 2)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_IAvg, 0, 9)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_I3, 0, 8)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_I2, 0, 7)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_I1, 0, 6)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_U12, 0, 3)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_U23, 0, 4)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_U31, 0, 5)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_Freq, 0, 10)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_kWhImp, 0, 11)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_kWhExp, 0, 12)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_kVArInd, 0, 13)
        TableLayoutPanel6.Controls.Add(Usrcnt_Min_kVArCap, 0, 14)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_V1, 1, 0)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_V2, 1, 1)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_V3, 1, 2)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_U12, 1, 3)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_U23, 1, 4)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_U31, 1, 5)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_I1, 1, 6)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_I2, 1, 7)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_I3, 1, 8)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_IAvg, 1, 9)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_Freq, 1, 10)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_kWhImp, 1, 11)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_kWhExp, 1, 12)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_kVArInd, 1, 13)
        TableLayoutPanel6.Controls.Add(Usrcnt_Max_kVArCap, 1, 14)
        TableLayoutPanel6.Location = New System.Drawing.Point(16, 60)
        TableLayoutPanel6.Name = "TableLayoutPanel6"
        TableLayoutPanel6.RowCount = 15
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.Size = New System.Drawing.Size(520, 975)
        TableLayoutPanel6.TabIndex = 20
        '
        'Usrcnt_Min_V1
        '
        Usrcnt_Min_V1.AutoSize = True
        Usrcnt_Min_V1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_V1.CounterName = "V1"
        Usrcnt_Min_V1.CounterValue = Nothing
        Usrcnt_Min_V1.Location = New System.Drawing.Point(3, 3)
        Usrcnt_Min_V1.Name = "Usrcnt_Min_V1"
        Usrcnt_Min_V1.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_V1.TabIndex = 0
        Usrcnt_Min_V1.UnitName = "V"
        '
        'Usrcnt_Min_V2
        '
        Usrcnt_Min_V2.AutoSize = True
        Usrcnt_Min_V2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_V2.CounterName = "V2"
        Usrcnt_Min_V2.CounterValue = Nothing
        Usrcnt_Min_V2.Location = New System.Drawing.Point(3, 68)
        Usrcnt_Min_V2.Name = "Usrcnt_Min_V2"
        Usrcnt_Min_V2.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_V2.TabIndex = 2
        Usrcnt_Min_V2.UnitName = "V"
        '
        'Usrcnt_Min_V3
        '
        Usrcnt_Min_V3.AutoSize = True
        Usrcnt_Min_V3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_V3.CounterName = "V3"
        Usrcnt_Min_V3.CounterValue = Nothing
        Usrcnt_Min_V3.Location = New System.Drawing.Point(3, 133)
        Usrcnt_Min_V3.Name = "Usrcnt_Min_V3"
        Usrcnt_Min_V3.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_V3.TabIndex = 3
        Usrcnt_Min_V3.UnitName = "V"
        '
        'Usrcnt_Min_IAvg
        '
        Usrcnt_Min_IAvg.AutoSize = True
        Usrcnt_Min_IAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_IAvg.CounterName = "I Avrage"
        Usrcnt_Min_IAvg.CounterValue = Nothing
        Usrcnt_Min_IAvg.Location = New System.Drawing.Point(3, 588)
        Usrcnt_Min_IAvg.Name = "Usrcnt_Min_IAvg"
        Usrcnt_Min_IAvg.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_IAvg.TabIndex = 11
        Usrcnt_Min_IAvg.UnitName = "A"
        '
        'Usrcnt_Min_I3
        '
        Usrcnt_Min_I3.AutoSize = True
        Usrcnt_Min_I3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_I3.CounterName = "I3"
        Usrcnt_Min_I3.CounterValue = Nothing
        Usrcnt_Min_I3.Location = New System.Drawing.Point(3, 523)
        Usrcnt_Min_I3.Name = "Usrcnt_Min_I3"
        Usrcnt_Min_I3.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_I3.TabIndex = 12
        Usrcnt_Min_I3.UnitName = "A"
        '
        'Usrcnt_Min_I2
        '
        Usrcnt_Min_I2.AutoSize = True
        Usrcnt_Min_I2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_I2.CounterName = "I2"
        Usrcnt_Min_I2.CounterValue = Nothing
        Usrcnt_Min_I2.Location = New System.Drawing.Point(3, 458)
        Usrcnt_Min_I2.Name = "Usrcnt_Min_I2"
        Usrcnt_Min_I2.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_I2.TabIndex = 5
        Usrcnt_Min_I2.UnitName = "A"
        '
        'Usrcnt_Min_I1
        '
        Usrcnt_Min_I1.AutoSize = True
        Usrcnt_Min_I1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_I1.CounterName = "I1"
        Usrcnt_Min_I1.CounterValue = Nothing
        Usrcnt_Min_I1.Location = New System.Drawing.Point(3, 393)
        Usrcnt_Min_I1.Name = "Usrcnt_Min_I1"
        Usrcnt_Min_I1.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_I1.TabIndex = 4
        Usrcnt_Min_I1.UnitName = "A"
        '
        'Usrcnt_Min_U12
        '
        Usrcnt_Min_U12.AutoSize = True
        Usrcnt_Min_U12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_U12.CounterName = "U12"
        Usrcnt_Min_U12.CounterValue = Nothing
        Usrcnt_Min_U12.Location = New System.Drawing.Point(3, 198)
        Usrcnt_Min_U12.Name = "Usrcnt_Min_U12"
        Usrcnt_Min_U12.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_U12.TabIndex = 1
        Usrcnt_Min_U12.UnitName = "V"
        '
        'Usrcnt_Min_U23
        '
        Usrcnt_Min_U23.AutoSize = True
        Usrcnt_Min_U23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_U23.CounterName = "U23"
        Usrcnt_Min_U23.CounterValue = Nothing
        Usrcnt_Min_U23.Location = New System.Drawing.Point(3, 263)
        Usrcnt_Min_U23.Name = "Usrcnt_Min_U23"
        Usrcnt_Min_U23.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_U23.TabIndex = 14
        Usrcnt_Min_U23.UnitName = "V"
        '
        'Usrcnt_Min_U31
        '
        Usrcnt_Min_U31.AutoSize = True
        Usrcnt_Min_U31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_U31.CounterName = "U31"
        Usrcnt_Min_U31.CounterValue = Nothing
        Usrcnt_Min_U31.Location = New System.Drawing.Point(3, 328)
        Usrcnt_Min_U31.Name = "Usrcnt_Min_U31"
        Usrcnt_Min_U31.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_U31.TabIndex = 13
        Usrcnt_Min_U31.UnitName = "V"
        '
        'Usrcnt_Min_Freq
        '
        Usrcnt_Min_Freq.AutoSize = True
        Usrcnt_Min_Freq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_Freq.CounterName = "Frequency"
        Usrcnt_Min_Freq.CounterValue = Nothing
        Usrcnt_Min_Freq.Location = New System.Drawing.Point(3, 653)
        Usrcnt_Min_Freq.Name = "Usrcnt_Min_Freq"
        Usrcnt_Min_Freq.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_Freq.TabIndex = 15
        Usrcnt_Min_Freq.UnitName = "Hz"
        '
        'Usrcnt_Min_kWhImp
        '
        Usrcnt_Min_kWhImp.AutoSize = True
        Usrcnt_Min_kWhImp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_kWhImp.CounterName = "kWh imported"
        Usrcnt_Min_kWhImp.CounterValue = Nothing
        Usrcnt_Min_kWhImp.Location = New System.Drawing.Point(3, 718)
        Usrcnt_Min_kWhImp.Name = "Usrcnt_Min_kWhImp"
        Usrcnt_Min_kWhImp.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_kWhImp.TabIndex = 16
        Usrcnt_Min_kWhImp.UnitName = "kWh"
        '
        'Usrcnt_Min_kWhExp
        '
        Usrcnt_Min_kWhExp.AutoSize = True
        Usrcnt_Min_kWhExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_kWhExp.CounterName = "kWh Exported"
        Usrcnt_Min_kWhExp.CounterValue = Nothing
        Usrcnt_Min_kWhExp.Location = New System.Drawing.Point(3, 783)
        Usrcnt_Min_kWhExp.Name = "Usrcnt_Min_kWhExp"
        Usrcnt_Min_kWhExp.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_kWhExp.TabIndex = 17
        Usrcnt_Min_kWhExp.UnitName = "kWh"
        '
        'Usrcnt_Min_kVArInd
        '
        Usrcnt_Min_kVArInd.AutoSize = True
        Usrcnt_Min_kVArInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_kVArInd.CounterName = "kVAr Inductive"
        Usrcnt_Min_kVArInd.CounterValue = Nothing
        Usrcnt_Min_kVArInd.Location = New System.Drawing.Point(3, 848)
        Usrcnt_Min_kVArInd.Name = "Usrcnt_Min_kVArInd"
        Usrcnt_Min_kVArInd.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_kVArInd.TabIndex = 18
        Usrcnt_Min_kVArInd.UnitName = "kVArh"
        '
        'Usrcnt_Min_kVArCap
        '
        Usrcnt_Min_kVArCap.AutoSize = True
        Usrcnt_Min_kVArCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Min_kVArCap.CounterName = "kVAr Capacitive"
        Usrcnt_Min_kVArCap.CounterValue = Nothing
        Usrcnt_Min_kVArCap.Location = New System.Drawing.Point(3, 913)
        Usrcnt_Min_kVArCap.Name = "Usrcnt_Min_kVArCap"
        Usrcnt_Min_kVArCap.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Min_kVArCap.TabIndex = 19
        Usrcnt_Min_kVArCap.UnitName = "kVArh"
        '
        'Usrcnt_Max_V1
        '
        Usrcnt_Max_V1.AutoSize = True
        Usrcnt_Max_V1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_V1.CounterName = " "
        Usrcnt_Max_V1.CounterValue = Nothing
        Usrcnt_Max_V1.Location = New System.Drawing.Point(263, 3)
        Usrcnt_Max_V1.Name = "Usrcnt_Max_V1"
        Usrcnt_Max_V1.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_V1.TabIndex = 20
        Usrcnt_Max_V1.UnitName = "V"
        '
        'Usrcnt_Max_V2
        '
        Usrcnt_Max_V2.AutoSize = True
        Usrcnt_Max_V2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_V2.CounterName = " "
        Usrcnt_Max_V2.CounterValue = Nothing
        Usrcnt_Max_V2.Location = New System.Drawing.Point(263, 68)
        Usrcnt_Max_V2.Name = "Usrcnt_Max_V2"
        Usrcnt_Max_V2.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_V2.TabIndex = 21
        Usrcnt_Max_V2.UnitName = "V"
        '
        'Usrcnt_Max_V3
        '
        Usrcnt_Max_V3.AutoSize = True
        Usrcnt_Max_V3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_V3.CounterName = " "
        Usrcnt_Max_V3.CounterValue = Nothing
        Usrcnt_Max_V3.Location = New System.Drawing.Point(263, 133)
        Usrcnt_Max_V3.Name = "Usrcnt_Max_V3"
        Usrcnt_Max_V3.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_V3.TabIndex = 22
        Usrcnt_Max_V3.UnitName = "V"
        '
        'Usrcnt_Max_U12
        '
        Usrcnt_Max_U12.AutoSize = True
        Usrcnt_Max_U12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_U12.CounterName = " "
        Usrcnt_Max_U12.CounterValue = Nothing
        Usrcnt_Max_U12.Location = New System.Drawing.Point(263, 198)
        Usrcnt_Max_U12.Name = "Usrcnt_Max_U12"
        Usrcnt_Max_U12.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_U12.TabIndex = 23
        Usrcnt_Max_U12.UnitName = "V"
        '
        'Usrcnt_Max_U23
        '
        Usrcnt_Max_U23.AutoSize = True
        Usrcnt_Max_U23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_U23.CounterName = " "
        Usrcnt_Max_U23.CounterValue = Nothing
        Usrcnt_Max_U23.Location = New System.Drawing.Point(263, 263)
        Usrcnt_Max_U23.Name = "Usrcnt_Max_U23"
        Usrcnt_Max_U23.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_U23.TabIndex = 24
        Usrcnt_Max_U23.UnitName = "V"
        '
        'Usrcnt_Max_U31
        '
        Usrcnt_Max_U31.AutoSize = True
        Usrcnt_Max_U31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_U31.CounterName = " "
        Usrcnt_Max_U31.CounterValue = Nothing
        Usrcnt_Max_U31.Location = New System.Drawing.Point(263, 328)
        Usrcnt_Max_U31.Name = "Usrcnt_Max_U31"
        Usrcnt_Max_U31.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_U31.TabIndex = 25
        Usrcnt_Max_U31.UnitName = "V"
        '
        'Usrcnt_Max_I1
        '
        Usrcnt_Max_I1.AutoSize = True
        Usrcnt_Max_I1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_I1.CounterName = " "
        Usrcnt_Max_I1.CounterValue = Nothing
        Usrcnt_Max_I1.Location = New System.Drawing.Point(263, 393)
        Usrcnt_Max_I1.Name = "Usrcnt_Max_I1"
        Usrcnt_Max_I1.Size = New System.Drawing.Size(254, 59)
        Usrcnt_Max_I1.TabIndex = 26
        Usrcnt_Max_I1.UnitName = "A"
        '
        'Usrcnt_Max_I2
        '
        Usrcnt_Max_I2.AutoSize = True
        Usrcnt_Max_I2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Usrcnt_Max_I2.CounterName = " "
        Usrcnt_Max_I2.CounterValue = Nothing
    End Sub
End Class
End Namespace
