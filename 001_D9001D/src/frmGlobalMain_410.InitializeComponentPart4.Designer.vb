Namespace D9001D
Partial Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4() 
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        '
        'Btn_SelectTHDColor4
        '
        Me.Btn_SelectTHDColor4.Size = New Global.System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor4.TabIndex = 4
        Me.Btn_SelectTHDColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor6
        '
        Me.Btn_SelectTHDColor6.Location = New Global.System.Drawing.Point(19, 157)
        Me.Btn_SelectTHDColor6.Name = "Btn_SelectTHDColor6"
        Me.Btn_SelectTHDColor6.Size = New Global.System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor6.TabIndex = 4
        Me.Btn_SelectTHDColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor2
        '
        Me.Btn_SelectTHDColor2.Location = New Global.System.Drawing.Point(19, 66)
        Me.Btn_SelectTHDColor2.Name = "Btn_SelectTHDColor2"
        Me.Btn_SelectTHDColor2.Size = New Global.System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor2.TabIndex = 4
        Me.Btn_SelectTHDColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor3
        '
        Me.Btn_SelectTHDColor3.Location = New Global.System.Drawing.Point(19, 89)
        Me.Btn_SelectTHDColor3.Name = "Btn_SelectTHDColor3"
        Me.Btn_SelectTHDColor3.Size = New Global.System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor3.TabIndex = 4
        Me.Btn_SelectTHDColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor1
        '
        Me.Btn_SelectTHDColor1.Location = New Global.System.Drawing.Point(19, 43)
        Me.Btn_SelectTHDColor1.Name = "Btn_SelectTHDColor1"
        Me.Btn_SelectTHDColor1.Size = New Global.System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor1.TabIndex = 4
        Me.Btn_SelectTHDColor1.UseVisualStyleBackColor = True
        '
        'Chk_THD_I3
        '
        Me.Chk_THD_I3.AutoSize = True
        Me.Chk_THD_I3.Location = New Global.System.Drawing.Point(45, 205)
        Me.Chk_THD_I3.Name = "Chk_THD_I3"
        Me.Chk_THD_I3.Size = New Global.System.Drawing.Size(35, 17)
        Me.Chk_THD_I3.TabIndex = 2
        Me.Chk_THD_I3.Text = "I3"
        Me.Chk_THD_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor
        '
        Me.Btn_SelectTHDColor.Location = New Global.System.Drawing.Point(19, 21)
        Me.Btn_SelectTHDColor.Name = "Btn_SelectTHDColor"
        Me.Btn_SelectTHDColor.Size = New Global.System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor.TabIndex = 4
        Me.Btn_SelectTHDColor.UseVisualStyleBackColor = True
        '
        'Chk_THD_U31
        '
        Me.Chk_THD_U31.AutoSize = True
        Me.Chk_THD_U31.Location = New Global.System.Drawing.Point(45, 137)
        Me.Chk_THD_U31.Name = "Chk_THD_U31"
        Me.Chk_THD_U31.Size = New Global.System.Drawing.Size(46, 17)
        Me.Chk_THD_U31.TabIndex = 2
        Me.Chk_THD_U31.Text = "U31"
        Me.Chk_THD_U31.UseVisualStyleBackColor = True
        '
        'Chk_THD_I2
        '
        Me.Chk_THD_I2.AutoSize = True
        Me.Chk_THD_I2.Location = New Global.System.Drawing.Point(45, 182)
        Me.Chk_THD_I2.Name = "Chk_THD_I2"
        Me.Chk_THD_I2.Size = New Global.System.Drawing.Size(35, 17)
        Me.Chk_THD_I2.TabIndex = 1
        Me.Chk_THD_I2.Text = "I2"
        Me.Chk_THD_I2.UseVisualStyleBackColor = True
        '
        'Chk_THD_U23
        '
        Me.Chk_THD_U23.AutoSize = True
        Me.Chk_THD_U23.Location = New Global.System.Drawing.Point(45, 114)
        Me.Chk_THD_U23.Name = "Chk_THD_U23"
        Me.Chk_THD_U23.Size = New Global.System.Drawing.Size(46, 17)
        Me.Chk_THD_U23.TabIndex = 1
        Me.Chk_THD_U23.Text = "U23"
        Me.Chk_THD_U23.UseVisualStyleBackColor = True
        '
        'Chk_THD_I1
        '
        Me.Chk_THD_I1.AutoSize = True
        Me.Chk_THD_I1.Location = New Global.System.Drawing.Point(45, 159)
        Me.Chk_THD_I1.Name = "Chk_THD_I1"
        Me.Chk_THD_I1.Size = New Global.System.Drawing.Size(35, 17)
        Me.Chk_THD_I1.TabIndex = 0
        Me.Chk_THD_I1.Text = "I1"
        Me.Chk_THD_I1.UseVisualStyleBackColor = True
        '
        'Chk_THD_V3
        '
        Me.Chk_THD_V3.AutoSize = True
        Me.Chk_THD_V3.Location = New Global.System.Drawing.Point(45, 69)
        Me.Chk_THD_V3.Name = "Chk_THD_V3"
        Me.Chk_THD_V3.Size = New Global.System.Drawing.Size(39, 17)
        Me.Chk_THD_V3.TabIndex = 2
        Me.Chk_THD_V3.Text = "V3"
        Me.Chk_THD_V3.UseVisualStyleBackColor = True
        '
        'Chk_THD_U12
        '
        Me.Chk_THD_U12.AutoSize = True
        Me.Chk_THD_U12.Location = New Global.System.Drawing.Point(45, 91)
        Me.Chk_THD_U12.Name = "Chk_THD_U12"
        Me.Chk_THD_U12.Size = New Global.System.Drawing.Size(46, 17)
        Me.Chk_THD_U12.TabIndex = 0
        Me.Chk_THD_U12.Text = "U12"
        Me.Chk_THD_U12.UseVisualStyleBackColor = True
        '
        'Chk_THD_V2
        '
        Me.Chk_THD_V2.AutoSize = True
        Me.Chk_THD_V2.Location = New Global.System.Drawing.Point(45, 46)
        Me.Chk_THD_V2.Name = "Chk_THD_V2"
        Me.Chk_THD_V2.Size = New Global.System.Drawing.Size(39, 17)
        Me.Chk_THD_V2.TabIndex = 1
        Me.Chk_THD_V2.Text = "V2"
        Me.Chk_THD_V2.UseVisualStyleBackColor = True
        '
        'Chk_THD_V1
        '
        Me.Chk_THD_V1.AutoSize = True
        Me.Chk_THD_V1.Location = New Global.System.Drawing.Point(45, 23)
        Me.Chk_THD_V1.Name = "Chk_THD_V1"
        Me.Chk_THD_V1.Size = New Global.System.Drawing.Size(39, 17)
        Me.Chk_THD_V1.TabIndex = 0
        Me.Chk_THD_V1.Text = "V1"
        Me.Chk_THD_V1.UseVisualStyleBackColor = True
        '
        'Chart_THD
        '
        Me.Chart_THD.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Chart_THD.BorderlineColor = Global.System.Drawing.Color.DimGray
        Me.Chart_THD.BorderSkin.BorderColor = Global.System.Drawing.Color.Empty
        Me.Chart_THD.BorderSkin.PageColor = Global.System.Drawing.Color.Empty
        ChartArea5.Name = "ChartArea1"
        Me.Chart_THD.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.Chart_THD.Legends.Add(Legend5)
        Me.Chart_THD.Location = New Global.System.Drawing.Point(29, 24)
        Me.Chart_THD.Name = "Chart_THD"
        Me.Chart_THD.Size = New Global.System.Drawing.Size(579, 371)
        Me.Chart_THD.TabIndex = 3
        Me.Chart_THD.Text = "Chart2"
        Title5.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 11.25!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title5.Name = "Ttl_THD"
        Title5.Text = "Harmonics"
        Me.Chart_THD.Titles.Add(Title5)
        '
        'Btn_ReadHarmonics2
        '
        Me.Btn_ReadHarmonics2.Location = New Global.System.Drawing.Point(614, 404)
        Me.Btn_ReadHarmonics2.Name = "Btn_ReadHarmonics2"
        Me.Btn_ReadHarmonics2.Size = New Global.System.Drawing.Size(88, 54)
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
        Me.TabPg_Alarms.Location = New Global.System.Drawing.Point(4, 22)
        Me.TabPg_Alarms.Name = "TabPg_Alarms"
        Me.TabPg_Alarms.Size = New Global.System.Drawing.Size(1228, 651)
        Me.TabPg_Alarms.TabIndex = 3
        Me.TabPg_Alarms.Text = "Alarms"
        Me.TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Me.Lbl_Alarm_Cap_Wrn.BackColor = Global.System.Drawing.Color.Yellow
        Me.Lbl_Alarm_Cap_Wrn.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Wrn.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Wrn.Location = New Global.System.Drawing.Point(25, 305)
        Me.Lbl_Alarm_Cap_Wrn.Margin = New Global.System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Wrn.Name = "Lbl_Alarm_Cap_Wrn"
        Me.Lbl_Alarm_Cap_Wrn.Size = New Global.System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Wrn.TabIndex = 17
        Me.Lbl_Alarm_Cap_Wrn.Text = "Warning"
        Me.Lbl_Alarm_Cap_Wrn.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Wrn
        '
        Me.Lbl_Alarm_Val_Wrn.BackColor = Global.System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Wrn.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Wrn.Cursor = Global.System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Wrn.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Wrn.Location = New Global.System.Drawing.Point(25, 335)
        Me.Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
        Me.Lbl_Alarm_Val_Wrn.Size = New Global.System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Wrn.TabIndex = 16
        Me.Lbl_Alarm_Val_Wrn.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_Alarm
        '
        Me.Lbl_Alarm_Cap_Alarm.BackColor = Global.System.Drawing.Color.Red
        Me.Lbl_Alarm_Cap_Alarm.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Alarm.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Alarm.Location = New Global.System.Drawing.Point(26, 29)
        Me.Lbl_Alarm_Cap_Alarm.Margin = New Global.System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Alarm.Name = "Lbl_Alarm_Cap_Alarm"
        Me.Lbl_Alarm_Cap_Alarm.Size = New Global.System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Alarm.TabIndex = 13
        Me.Lbl_Alarm_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Alarm_Cap_Alarm.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Alarm
        '
        Me.Lbl_Alarm_Val_Alarm.BackColor = Global.System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Alarm.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Alarm.Cursor = Global.System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Alarm.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Alarm.Location = New Global.System.Drawing.Point(25, 59)
        Me.Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Me.Lbl_Alarm_Val_Alarm.Size = New Global.System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Alarm.TabIndex = 12
        Me.Lbl_Alarm_Val_Alarm.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Counters
        '
        Me.TabPg_Counters.Controls.Add(Me.TabCnt_Counters)
        Me.TabPg_Counters.Location = New Global.System.Drawing.Point(4, 22)
        Me.TabPg_Counters.Name = "TabPg_Counters"
        Me.TabPg_Counters.Size = New Global.System.Drawing.Size(1228, 651)
        Me.TabPg_Counters.TabIndex = 4
        Me.TabPg_Counters.Text = "Counters"
        Me.TabPg_Counters.UseVisualStyleBackColor = True
        '
        'TabCnt_Counters
        '
        Me.TabCnt_Counters.Controls.Add(Me.TabPg_Cnt)
        Me.TabCnt_Counters.Controls.Add(Me.TabPg_Mins)
        Me.TabCnt_Counters.Controls.Add(Me.TabPg_Demand)
        Me.TabCnt_Counters.Dock = Global.System.Windows.Forms.DockStyle.Fill
        Me.TabCnt_Counters.Location = New Global.System.Drawing.Point(0, 0)
        Me.TabCnt_Counters.Name = "TabCnt_Counters"
        Me.TabCnt_Counters.SelectedIndex = 0
        Me.TabCnt_Counters.Size = New Global.System.Drawing.Size(1228, 651)
        Me.TabCnt_Counters.TabIndex = 0
        '
        'TabPg_Cnt
        '
        Me.TabPg_Cnt.AutoScroll = True
        Me.TabPg_Cnt.Controls.Add(Me.Label2)
        Me.TabPg_Cnt.Controls.Add(Me.Label1)
        Me.TabPg_Cnt.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_Cnt.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPg_Cnt.Location = New Global.System.Drawing.Point(4, 22)
        Me.TabPg_Cnt.Name = "TabPg_Cnt"
        Me.TabPg_Cnt.Padding = New Global.System.Windows.Forms.Padding(3)
        Me.TabPg_Cnt.Size = New Global.System.Drawing.Size(1220, 625)
        Me.TabPg_Cnt.TabIndex = 0
        Me.TabPg_Cnt.Text = "Counters"
        Me.TabPg_Cnt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New Global.System.Drawing.Point(326, 22)
        Me.Label2.Margin = New Global.System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Global.System.Drawing.Size(300, 25)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Counters 2"
        Me.Label2.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New Global.System.Drawing.Point(20, 22)
        Me.Label1.Margin = New Global.System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Global.System.Drawing.Size(300, 25)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Counters 1"
        Me.Label1.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New Global.System.Windows.Forms.ColumnStyle(Global.System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New Global.System.Windows.Forms.ColumnStyle(Global.System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kWhExp_2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kWhImp_2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kVArhInd_2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kVArCap2_Set, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kVArhCap_2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kVArInd2_Set, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kWImp2_Set, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kWExp2_Set, 1, 1)
        Me.TableLayoutPanel1.Location = New Global.System.Drawing.Point(326, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.Size = New Global.System.Drawing.Size(300, 325)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'UsrCnt_kWhExp_2
        '
        Me.UsrCnt_kWhExp_2.AutoSize = True
        Me.UsrCnt_kWhExp_2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhExp_2.CounterName = "kWh Exported 2"
        Me.UsrCnt_kWhExp_2.CounterValue = Nothing
        Me.UsrCnt_kWhExp_2.Location = New Global.System.Drawing.Point(3, 68)
        Me.UsrCnt_kWhExp_2.Name = "UsrCnt_kWhExp_2"
        Me.UsrCnt_kWhExp_2.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhExp_2.TabIndex = 18
        Me.UsrCnt_kWhExp_2.UnitName = "kWh"
        '
        'UsrCnt_kWhImp_2
        '
        Me.UsrCnt_kWhImp_2.AutoSize = True
        Me.UsrCnt_kWhImp_2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhImp_2.CounterName = "kWh Imported 2"
        Me.UsrCnt_kWhImp_2.CounterValue = Nothing
        Me.UsrCnt_kWhImp_2.Location = New Global.System.Drawing.Point(3, 3)
        Me.UsrCnt_kWhImp_2.Name = "UsrCnt_kWhImp_2"
        Me.UsrCnt_kWhImp_2.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhImp_2.TabIndex = 0
        Me.UsrCnt_kWhImp_2.UnitName = "kWh"
        '
        'UsrCnt_kVArhInd_2
        '
        Me.UsrCnt_kVArhInd_2.AutoSize = True
        Me.UsrCnt_kVArhInd_2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhInd_2.CounterName = "kVArh Inductive 2"
        Me.UsrCnt_kVArhInd_2.CounterValue = Nothing
        Me.UsrCnt_kVArhInd_2.Location = New Global.System.Drawing.Point(3, 133)
        Me.UsrCnt_kVArhInd_2.Name = "UsrCnt_kVArhInd_2"
        Me.UsrCnt_kVArhInd_2.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhInd_2.TabIndex = 19
        Me.UsrCnt_kVArhInd_2.UnitName = "kVArh"
        '
        'Btn_Counters_kVArCap2_Set
        '
        Me.Btn_Counters_kVArCap2_Set.Location = New Global.System.Drawing.Point(258, 198)
        Me.Btn_Counters_kVArCap2_Set.Name = "Btn_Counters_kVArCap2_Set"
        Me.Btn_Counters_kVArCap2_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArCap2_Set.TabIndex = 8
        Me.Btn_Counters_kVArCap2_Set.Text = "SET"
        Me.Btn_Counters_kVArCap2_Set.UseVisualStyleBackColor = True
        '
        'UsrCnt_kVArhCap_2
        '
        Me.UsrCnt_kVArhCap_2.AutoSize = True
        Me.UsrCnt_kVArhCap_2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhCap_2.CounterName = "kVArh Capative 2"
        Me.UsrCnt_kVArhCap_2.CounterValue = Nothing
        Me.UsrCnt_kVArhCap_2.Location = New Global.System.Drawing.Point(3, 198)
        Me.UsrCnt_kVArhCap_2.Name = "UsrCnt_kVArhCap_2"
        Me.UsrCnt_kVArhCap_2.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhCap_2.TabIndex = 20
        Me.UsrCnt_kVArhCap_2.UnitName = "kVArh"
        '
        'Btn_Counters_kVArInd2_Set
        '
        Me.Btn_Counters_kVArInd2_Set.Location = New Global.System.Drawing.Point(258, 133)
        Me.Btn_Counters_kVArInd2_Set.Name = "Btn_Counters_kVArInd2_Set"
        Me.Btn_Counters_kVArInd2_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArInd2_Set.TabIndex = 8
        Me.Btn_Counters_kVArInd2_Set.Text = "SET"
        Me.Btn_Counters_kVArInd2_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWImp2_Set
        '
        Me.Btn_Counters_kWImp2_Set.Location = New Global.System.Drawing.Point(258, 3)
        Me.Btn_Counters_kWImp2_Set.Name = "Btn_Counters_kWImp2_Set"
        Me.Btn_Counters_kWImp2_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWImp2_Set.TabIndex = 8
        Me.Btn_Counters_kWImp2_Set.Text = "SET"
        Me.Btn_Counters_kWImp2_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWExp2_Set
        '
        Me.Btn_Counters_kWExp2_Set.Location = New Global.System.Drawing.Point(258, 68)
        Me.Btn_Counters_kWExp2_Set.Name = "Btn_Counters_kWExp2_Set"
        Me.Btn_Counters_kWExp2_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWExp2_Set.TabIndex = 8
        Me.Btn_Counters_kWExp2_Set.Text = "SET"
        Me.Btn_Counters_kWExp2_Set.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New Global.System.Windows.Forms.ColumnStyle(Global.System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New Global.System.Windows.Forms.ColumnStyle(Global.System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kWhExp_1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kWhImp_1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kVArhInd_1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kWImp1_Set, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kVArCap1_Set, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kVArhCap_1, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kVArInd1_Set, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kWExp1_Set, 1, 1)
        Me.TableLayoutPanel4.Location = New Global.System.Drawing.Point(20, 50)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.Size = New Global.System.Drawing.Size(300, 325)
        Me.TableLayoutPanel4.TabIndex = 17
        '
        'UsrCnt_kWhExp_1
        '
        Me.UsrCnt_kWhExp_1.AutoSize = True
        Me.UsrCnt_kWhExp_1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhExp_1.CounterName = "kWh Exported 1"
        Me.UsrCnt_kWhExp_1.CounterValue = Nothing
        Me.UsrCnt_kWhExp_1.Location = New Global.System.Drawing.Point(3, 68)
        Me.UsrCnt_kWhExp_1.Name = "UsrCnt_kWhExp_1"
        Me.UsrCnt_kWhExp_1.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhExp_1.TabIndex = 18
        Me.UsrCnt_kWhExp_1.UnitName = "kWh"
        '
        'UsrCnt_kWhImp_1
        '
        Me.UsrCnt_kWhImp_1.AutoSize = True
        Me.UsrCnt_kWhImp_1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhImp_1.CounterName = "kWh Imported 1"
        Me.UsrCnt_kWhImp_1.CounterValue = "0.0"
        Me.UsrCnt_kWhImp_1.Location = New Global.System.Drawing.Point(3, 3)
        Me.UsrCnt_kWhImp_1.Name = "UsrCnt_kWhImp_1"
        Me.UsrCnt_kWhImp_1.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhImp_1.TabIndex = 0
        Me.UsrCnt_kWhImp_1.UnitName = "kWh"
        '
        'UsrCnt_kVArhInd_1
        '
        Me.UsrCnt_kVArhInd_1.AutoSize = True
        Me.UsrCnt_kVArhInd_1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhInd_1.CounterName = "kVArh Inductive 1"
        Me.UsrCnt_kVArhInd_1.CounterValue = Nothing
        Me.UsrCnt_kVArhInd_1.Location = New Global.System.Drawing.Point(3, 133)
        Me.UsrCnt_kVArhInd_1.Name = "UsrCnt_kVArhInd_1"
        Me.UsrCnt_kVArhInd_1.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhInd_1.TabIndex = 19
        Me.UsrCnt_kVArhInd_1.UnitName = "kVArh"
        '
        'Btn_Counters_kWImp1_Set
        '
        Me.Btn_Counters_kWImp1_Set.Location = New Global.System.Drawing.Point(258, 3)
        Me.Btn_Counters_kWImp1_Set.Name = "Btn_Counters_kWImp1_Set"
        Me.Btn_Counters_kWImp1_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWImp1_Set.TabIndex = 8
        Me.Btn_Counters_kWImp1_Set.Text = "SET"
        Me.Btn_Counters_kWImp1_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kVArCap1_Set
        '
        Me.Btn_Counters_kVArCap1_Set.Location = New Global.System.Drawing.Point(258, 198)
        Me.Btn_Counters_kVArCap1_Set.Name = "Btn_Counters_kVArCap1_Set"
        Me.Btn_Counters_kVArCap1_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArCap1_Set.TabIndex = 8
        Me.Btn_Counters_kVArCap1_Set.Text = "SET"
        Me.Btn_Counters_kVArCap1_Set.UseVisualStyleBackColor = True
        '
        'UsrCnt_kVArhCap_1
        '
        Me.UsrCnt_kVArhCap_1.AutoSize = True
        Me.UsrCnt_kVArhCap_1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhCap_1.CounterName = "kVArh Capative 1"
        Me.UsrCnt_kVArhCap_1.CounterValue = Nothing
        Me.UsrCnt_kVArhCap_1.Location = New Global.System.Drawing.Point(3, 198)
        Me.UsrCnt_kVArhCap_1.Name = "UsrCnt_kVArhCap_1"
        Me.UsrCnt_kVArhCap_1.Size = New Global.System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhCap_1.TabIndex = 20
        Me.UsrCnt_kVArhCap_1.UnitName = "kVArh"
        '
        'Btn_Counters_kVArInd1_Set
        '
        Me.Btn_Counters_kVArInd1_Set.Location = New Global.System.Drawing.Point(258, 133)
        Me.Btn_Counters_kVArInd1_Set.Name = "Btn_Counters_kVArInd1_Set"
        Me.Btn_Counters_kVArInd1_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArInd1_Set.TabIndex = 8
        Me.Btn_Counters_kVArInd1_Set.Text = "SET"
        Me.Btn_Counters_kVArInd1_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWExp1_Set
        '
        Me.Btn_Counters_kWExp1_Set.Location = New Global.System.Drawing.Point(258, 68)
        Me.Btn_Counters_kWExp1_Set.Name = "Btn_Counters_kWExp1_Set"
        Me.Btn_Counters_kWExp1_Set.Size = New Global.System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWExp1_Set.TabIndex = 8
        Me.Btn_Counters_kWExp1_Set.Text = "SET"
        Me.Btn_Counters_kWExp1_Set.UseVisualStyleBackColor = True
        '
        'TabPg_Mins
        '
        Me.TabPg_Mins.AutoScroll = True
        Me.TabPg_Mins.Controls.Add(Me.Btn_Reset_MaxCounters)
        Me.TabPg_Mins.Controls.Add(Me.Label4)
        Me.TabPg_Mins.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPg_Mins.Controls.Add(Me.Btn_Reset_MinCounters)
        Me.TabPg_Mins.Controls.Add(Me.Label11)
        Me.TabPg_Mins.Location = New Global.System.Drawing.Point(4, 22)
        Me.TabPg_Mins.Name = "TabPg_Mins"
        Me.TabPg_Mins.Padding = New Global.System.Windows.Forms.Padding(3)
        Me.TabPg_Mins.Size = New Global.System.Drawing.Size(1220, 625)
        Me.TabPg_Mins.TabIndex = 1
        Me.TabPg_Mins.Text = "Minimums"
        Me.TabPg_Mins.UseVisualStyleBackColor = True
        '
        'Btn_Reset_MaxCounters
        '
        Me.Btn_Reset_MaxCounters.Location = New Global.System.Drawing.Point(276, 1041)
        Me.Btn_Reset_MaxCounters.Name = "Btn_Reset_MaxCounters"
        Me.Btn_Reset_MaxCounters.Size = New Global.System.Drawing.Size(257, 23)
        Me.Btn_Reset_MaxCounters.TabIndex = 22
        Me.Btn_Reset_MaxCounters.Text = "Reset Maximum Counters"
        Me.Btn_Reset_MaxCounters.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New Global.System.Drawing.Font("Microsoft Sans Serif", 9.75!, Global.System.Drawing.FontStyle.Bold, Global.System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New Global.System.Drawing.Point(279, 29)
        Me.Label4.Margin = New Global.System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Global.System.Drawing.Size(254, 25)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Maximum Values"
        Me.Label4.TextAlign = Global.System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New Global.System.Windows.Forms.ColumnStyle(Global.System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New Global.System.Windows.Forms.ColumnStyle(Global.System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_V1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_V2, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_V3, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_IAvg, 0, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_I3, 0, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_I2, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_I1, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_U12, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_U23, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_U31, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_Freq, 0, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kWhImp, 0, 11)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kWhExp, 0, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kVArInd, 0, 13)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kVArCap, 0, 14)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_V1, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_V2, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_V3, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_U12, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_U23, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_U31, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_I1, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_I2, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_I3, 1, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_IAvg, 1, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_Freq, 1, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kWhImp, 1, 11)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kWhExp, 1, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kVArInd, 1, 13)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kVArCap, 1, 14)
        Me.TableLayoutPanel6.Location = New Global.System.Drawing.Point(16, 60)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 15
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New Global.System.Windows.Forms.RowStyle(Global.System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.Size = New Global.System.Drawing.Size(520, 975)
        Me.TableLayoutPanel6.TabIndex = 20
        '
        'Usrcnt_Min_V1
        '
        Me.Usrcnt_Min_V1.AutoSize = True
        Me.Usrcnt_Min_V1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_V1.CounterName = "V1"
        Me.Usrcnt_Min_V1.CounterValue = Nothing
        Me.Usrcnt_Min_V1.Location = New Global.System.Drawing.Point(3, 3)
        Me.Usrcnt_Min_V1.Name = "Usrcnt_Min_V1"
        Me.Usrcnt_Min_V1.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_V1.TabIndex = 0
        Me.Usrcnt_Min_V1.UnitName = "V"
        '
        'Usrcnt_Min_V2
        '
        Me.Usrcnt_Min_V2.AutoSize = True
        Me.Usrcnt_Min_V2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_V2.CounterName = "V2"
        Me.Usrcnt_Min_V2.CounterValue = Nothing
        Me.Usrcnt_Min_V2.Location = New Global.System.Drawing.Point(3, 68)
        Me.Usrcnt_Min_V2.Name = "Usrcnt_Min_V2"
        Me.Usrcnt_Min_V2.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_V2.TabIndex = 2
        Me.Usrcnt_Min_V2.UnitName = "V"
        '
        'Usrcnt_Min_V3
        '
        Me.Usrcnt_Min_V3.AutoSize = True
        Me.Usrcnt_Min_V3.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_V3.CounterName = "V3"
        Me.Usrcnt_Min_V3.CounterValue = Nothing
        Me.Usrcnt_Min_V3.Location = New Global.System.Drawing.Point(3, 133)
        Me.Usrcnt_Min_V3.Name = "Usrcnt_Min_V3"
        Me.Usrcnt_Min_V3.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_V3.TabIndex = 3
        Me.Usrcnt_Min_V3.UnitName = "V"
        '
        'Usrcnt_Min_IAvg
        '
        Me.Usrcnt_Min_IAvg.AutoSize = True
        Me.Usrcnt_Min_IAvg.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_IAvg.CounterName = "I Avrage"
        Me.Usrcnt_Min_IAvg.CounterValue = Nothing
        Me.Usrcnt_Min_IAvg.Location = New Global.System.Drawing.Point(3, 588)
        Me.Usrcnt_Min_IAvg.Name = "Usrcnt_Min_IAvg"
        Me.Usrcnt_Min_IAvg.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_IAvg.TabIndex = 11
        Me.Usrcnt_Min_IAvg.UnitName = "A"
        '
        'Usrcnt_Min_I3
        '
        Me.Usrcnt_Min_I3.AutoSize = True
        Me.Usrcnt_Min_I3.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_I3.CounterName = "I3"
        Me.Usrcnt_Min_I3.CounterValue = Nothing
        Me.Usrcnt_Min_I3.Location = New Global.System.Drawing.Point(3, 523)
        Me.Usrcnt_Min_I3.Name = "Usrcnt_Min_I3"
        Me.Usrcnt_Min_I3.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_I3.TabIndex = 12
        Me.Usrcnt_Min_I3.UnitName = "A"
        '
        'Usrcnt_Min_I2
        '
        Me.Usrcnt_Min_I2.AutoSize = True
        Me.Usrcnt_Min_I2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_I2.CounterName = "I2"
        Me.Usrcnt_Min_I2.CounterValue = Nothing
        Me.Usrcnt_Min_I2.Location = New Global.System.Drawing.Point(3, 458)
        Me.Usrcnt_Min_I2.Name = "Usrcnt_Min_I2"
        Me.Usrcnt_Min_I2.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_I2.TabIndex = 5
        Me.Usrcnt_Min_I2.UnitName = "A"
        '
        'Usrcnt_Min_I1
        '
        Me.Usrcnt_Min_I1.AutoSize = True
        Me.Usrcnt_Min_I1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_I1.CounterName = "I1"
        Me.Usrcnt_Min_I1.CounterValue = Nothing
        Me.Usrcnt_Min_I1.Location = New Global.System.Drawing.Point(3, 393)
        Me.Usrcnt_Min_I1.Name = "Usrcnt_Min_I1"
        Me.Usrcnt_Min_I1.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_I1.TabIndex = 4
        Me.Usrcnt_Min_I1.UnitName = "A"
        '
        'Usrcnt_Min_U12
        '
        Me.Usrcnt_Min_U12.AutoSize = True
        Me.Usrcnt_Min_U12.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_U12.CounterName = "U12"
        Me.Usrcnt_Min_U12.CounterValue = Nothing
        Me.Usrcnt_Min_U12.Location = New Global.System.Drawing.Point(3, 198)
        Me.Usrcnt_Min_U12.Name = "Usrcnt_Min_U12"
        Me.Usrcnt_Min_U12.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_U12.TabIndex = 1
        Me.Usrcnt_Min_U12.UnitName = "V"
        '
        'Usrcnt_Min_U23
        '
        Me.Usrcnt_Min_U23.AutoSize = True
        Me.Usrcnt_Min_U23.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_U23.CounterName = "U23"
        Me.Usrcnt_Min_U23.CounterValue = Nothing
        Me.Usrcnt_Min_U23.Location = New Global.System.Drawing.Point(3, 263)
        Me.Usrcnt_Min_U23.Name = "Usrcnt_Min_U23"
        Me.Usrcnt_Min_U23.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_U23.TabIndex = 14
        Me.Usrcnt_Min_U23.UnitName = "V"
        '
        'Usrcnt_Min_U31
        '
        Me.Usrcnt_Min_U31.AutoSize = True
        Me.Usrcnt_Min_U31.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_U31.CounterName = "U31"
        Me.Usrcnt_Min_U31.CounterValue = Nothing
        Me.Usrcnt_Min_U31.Location = New Global.System.Drawing.Point(3, 328)
        Me.Usrcnt_Min_U31.Name = "Usrcnt_Min_U31"
        Me.Usrcnt_Min_U31.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_U31.TabIndex = 13
        Me.Usrcnt_Min_U31.UnitName = "V"
        '
        'Usrcnt_Min_Freq
        '
        Me.Usrcnt_Min_Freq.AutoSize = True
        Me.Usrcnt_Min_Freq.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_Freq.CounterName = "Frequency"
        Me.Usrcnt_Min_Freq.CounterValue = Nothing
        Me.Usrcnt_Min_Freq.Location = New Global.System.Drawing.Point(3, 653)
        Me.Usrcnt_Min_Freq.Name = "Usrcnt_Min_Freq"
        Me.Usrcnt_Min_Freq.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_Freq.TabIndex = 15
        Me.Usrcnt_Min_Freq.UnitName = "Hz"
        '
        'Usrcnt_Min_kWhImp
        '
        Me.Usrcnt_Min_kWhImp.AutoSize = True
        Me.Usrcnt_Min_kWhImp.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kWhImp.CounterName = "kWh imported"
        Me.Usrcnt_Min_kWhImp.CounterValue = Nothing
        Me.Usrcnt_Min_kWhImp.Location = New Global.System.Drawing.Point(3, 718)
        Me.Usrcnt_Min_kWhImp.Name = "Usrcnt_Min_kWhImp"
        Me.Usrcnt_Min_kWhImp.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kWhImp.TabIndex = 16
        Me.Usrcnt_Min_kWhImp.UnitName = "kWh"
        '
        'Usrcnt_Min_kWhExp
        '
        Me.Usrcnt_Min_kWhExp.AutoSize = True
        Me.Usrcnt_Min_kWhExp.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kWhExp.CounterName = "kWh Exported"
        Me.Usrcnt_Min_kWhExp.CounterValue = Nothing
        Me.Usrcnt_Min_kWhExp.Location = New Global.System.Drawing.Point(3, 783)
        Me.Usrcnt_Min_kWhExp.Name = "Usrcnt_Min_kWhExp"
        Me.Usrcnt_Min_kWhExp.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kWhExp.TabIndex = 17
        Me.Usrcnt_Min_kWhExp.UnitName = "kWh"
        '
        'Usrcnt_Min_kVArInd
        '
        Me.Usrcnt_Min_kVArInd.AutoSize = True
        Me.Usrcnt_Min_kVArInd.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kVArInd.CounterName = "kVAr Inductive"
        Me.Usrcnt_Min_kVArInd.CounterValue = Nothing
        Me.Usrcnt_Min_kVArInd.Location = New Global.System.Drawing.Point(3, 848)
        Me.Usrcnt_Min_kVArInd.Name = "Usrcnt_Min_kVArInd"
        Me.Usrcnt_Min_kVArInd.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kVArInd.TabIndex = 18
        Me.Usrcnt_Min_kVArInd.UnitName = "kVArh"
        '
        'Usrcnt_Min_kVArCap
        '
        Me.Usrcnt_Min_kVArCap.AutoSize = True
        Me.Usrcnt_Min_kVArCap.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kVArCap.CounterName = "kVAr Capacitive"
        Me.Usrcnt_Min_kVArCap.CounterValue = Nothing
        Me.Usrcnt_Min_kVArCap.Location = New Global.System.Drawing.Point(3, 913)
        Me.Usrcnt_Min_kVArCap.Name = "Usrcnt_Min_kVArCap"
        Me.Usrcnt_Min_kVArCap.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kVArCap.TabIndex = 19
        Me.Usrcnt_Min_kVArCap.UnitName = "kVArh"
        '
        'Usrcnt_Max_V1
        '
        Me.Usrcnt_Max_V1.AutoSize = True
        Me.Usrcnt_Max_V1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_V1.CounterName = " "
        Me.Usrcnt_Max_V1.CounterValue = Nothing
        Me.Usrcnt_Max_V1.Location = New Global.System.Drawing.Point(263, 3)
        Me.Usrcnt_Max_V1.Name = "Usrcnt_Max_V1"
        Me.Usrcnt_Max_V1.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_V1.TabIndex = 20
        Me.Usrcnt_Max_V1.UnitName = "V"
        '
        'Usrcnt_Max_V2
        '
        Me.Usrcnt_Max_V2.AutoSize = True
        Me.Usrcnt_Max_V2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_V2.CounterName = " "
        Me.Usrcnt_Max_V2.CounterValue = Nothing
        Me.Usrcnt_Max_V2.Location = New Global.System.Drawing.Point(263, 68)
        Me.Usrcnt_Max_V2.Name = "Usrcnt_Max_V2"
        Me.Usrcnt_Max_V2.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_V2.TabIndex = 21
        Me.Usrcnt_Max_V2.UnitName = "V"
        '
        'Usrcnt_Max_V3
        '
        Me.Usrcnt_Max_V3.AutoSize = True
        Me.Usrcnt_Max_V3.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_V3.CounterName = " "
        Me.Usrcnt_Max_V3.CounterValue = Nothing
        Me.Usrcnt_Max_V3.Location = New Global.System.Drawing.Point(263, 133)
        Me.Usrcnt_Max_V3.Name = "Usrcnt_Max_V3"
        Me.Usrcnt_Max_V3.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_V3.TabIndex = 22
        Me.Usrcnt_Max_V3.UnitName = "V"
        '
        'Usrcnt_Max_U12
        '
        Me.Usrcnt_Max_U12.AutoSize = True
        Me.Usrcnt_Max_U12.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_U12.CounterName = " "
        Me.Usrcnt_Max_U12.CounterValue = Nothing
        Me.Usrcnt_Max_U12.Location = New Global.System.Drawing.Point(263, 198)
        Me.Usrcnt_Max_U12.Name = "Usrcnt_Max_U12"
        Me.Usrcnt_Max_U12.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_U12.TabIndex = 23
        Me.Usrcnt_Max_U12.UnitName = "V"
        '
        'Usrcnt_Max_U23
        '
        Me.Usrcnt_Max_U23.AutoSize = True
        Me.Usrcnt_Max_U23.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_U23.CounterName = " "
        Me.Usrcnt_Max_U23.CounterValue = Nothing
        Me.Usrcnt_Max_U23.Location = New Global.System.Drawing.Point(263, 263)
        Me.Usrcnt_Max_U23.Name = "Usrcnt_Max_U23"
        Me.Usrcnt_Max_U23.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_U23.TabIndex = 24
        Me.Usrcnt_Max_U23.UnitName = "V"
        '
        'Usrcnt_Max_U31
        '
        Me.Usrcnt_Max_U31.AutoSize = True
        Me.Usrcnt_Max_U31.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_U31.CounterName = " "
        Me.Usrcnt_Max_U31.CounterValue = Nothing
        Me.Usrcnt_Max_U31.Location = New Global.System.Drawing.Point(263, 328)
        Me.Usrcnt_Max_U31.Name = "Usrcnt_Max_U31"
        Me.Usrcnt_Max_U31.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_U31.TabIndex = 25
        Me.Usrcnt_Max_U31.UnitName = "V"
        '
        'Usrcnt_Max_I1
        '
        Me.Usrcnt_Max_I1.AutoSize = True
        Me.Usrcnt_Max_I1.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_I1.CounterName = " "
        Me.Usrcnt_Max_I1.CounterValue = Nothing
        Me.Usrcnt_Max_I1.Location = New Global.System.Drawing.Point(263, 393)
        Me.Usrcnt_Max_I1.Name = "Usrcnt_Max_I1"
        Me.Usrcnt_Max_I1.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_I1.TabIndex = 26
        Me.Usrcnt_Max_I1.UnitName = "A"
        '
        'Usrcnt_Max_I2
        '
        Me.Usrcnt_Max_I2.AutoSize = True
        Me.Usrcnt_Max_I2.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_I2.CounterName = " "
        Me.Usrcnt_Max_I2.CounterValue = Nothing
        Me.Usrcnt_Max_I2.Location = New Global.System.Drawing.Point(263, 458)
        Me.Usrcnt_Max_I2.Name = "Usrcnt_Max_I2"
        Me.Usrcnt_Max_I2.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_I2.TabIndex = 27
        Me.Usrcnt_Max_I2.UnitName = "A"
        '
        'Usrcnt_Max_I3
        '
        Me.Usrcnt_Max_I3.AutoSize = True
        Me.Usrcnt_Max_I3.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_I3.CounterName = " "
        Me.Usrcnt_Max_I3.CounterValue = Nothing
        Me.Usrcnt_Max_I3.Location = New Global.System.Drawing.Point(263, 523)
        Me.Usrcnt_Max_I3.Name = "Usrcnt_Max_I3"
        Me.Usrcnt_Max_I3.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_I3.TabIndex = 28
        Me.Usrcnt_Max_I3.UnitName = "A"
        '
        'Usrcnt_Max_IAvg
        '
        Me.Usrcnt_Max_IAvg.AutoSize = True
        Me.Usrcnt_Max_IAvg.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_IAvg.CounterName = " "
        Me.Usrcnt_Max_IAvg.CounterValue = Nothing
        Me.Usrcnt_Max_IAvg.Location = New Global.System.Drawing.Point(263, 588)
        Me.Usrcnt_Max_IAvg.Name = "Usrcnt_Max_IAvg"
        Me.Usrcnt_Max_IAvg.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_IAvg.TabIndex = 29
        Me.Usrcnt_Max_IAvg.UnitName = "A"
        '
        'Usrcnt_Max_Freq
        '
        Me.Usrcnt_Max_Freq.AutoSize = True
        Me.Usrcnt_Max_Freq.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_Freq.CounterName = " "
        Me.Usrcnt_Max_Freq.CounterValue = Nothing
        Me.Usrcnt_Max_Freq.Location = New Global.System.Drawing.Point(263, 653)
        Me.Usrcnt_Max_Freq.Name = "Usrcnt_Max_Freq"
        Me.Usrcnt_Max_Freq.Size = New Global.System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_Freq.TabIndex = 30
        Me.Usrcnt_Max_Freq.UnitName = "Hz"
        '
        'Usrcnt_Max_kWhImp
        '
        Me.Usrcnt_Max_kWhImp.AutoSize = True
        Me.Usrcnt_Max_kWhImp.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kWhImp.CounterName = " "

    End Sub
End Class
End Namespace
