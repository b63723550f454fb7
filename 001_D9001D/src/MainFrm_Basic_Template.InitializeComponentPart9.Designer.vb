Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(1.0R, 0.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, 0.0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(3.0R, 0.0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(4.0R, 0.0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(5.0R, 0.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(6.0R, 0.0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(7.0R, 0.0R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(8.0R, 0.0R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(9.0R, 0.0R)
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(10.0R, 0.0R)
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(11.0R, 0.0R)
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(12.0R, 0.0R)
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(13.0R, 0.0R)
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(14.0R, 0.0R)
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(15.0R, 0.0R)
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(16.0R, 0.0R)
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(17.0R, 0.0R)
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(18.0R, 0.0R)
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(19.0R, 0.0R)
        Dim DataPoint21 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(20.0R, 0.0R)
        Dim DataPoint22 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(21.0R, 0.0R)
        Dim DataPoint23 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(22.0R, 0.0R)
        Dim DataPoint24 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(23.0R, 0.0R)
        Dim DataPoint25 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(24.0R, 0.0R)
        Dim DataPoint26 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(25.0R, 0.0R)
        Dim DataPoint27 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(26.0R, 0.0R)
        Dim DataPoint28 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(27.0R, 0.0R)
        Dim DataPoint29 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(28.0R, 0.0R)
        Dim DataPoint30 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(29.0R, 0.0R)
        Dim DataPoint31 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(30.0R, 0.0R)
        Dim DataPoint32 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(31.0R, 0.0R)
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.Color = System.Drawing.Color.Red
        Series1.LabelForeColor = System.Drawing.Color.White
        Series1.LabelFormat = "0.0"
        Series1.Legend = "Legend1"
        Series1.MarkerSize = 4
        Series1.Name = "Series1"
        DataPoint2.AxisLabel = ""
        DataPoint2.Color = System.Drawing.Color.Blue
        DataPoint2.IsValueShownAsLabel = True
        DataPoint2.Label = ""
        DataPoint2.LabelAngle = 0
        DataPoint2.LabelForeColor = System.Drawing.Color.White
        DataPoint4.IsValueShownAsLabel = True
        DataPoint6.IsValueShownAsLabel = True
        DataPoint8.IsValueShownAsLabel = True
        DataPoint10.IsValueShownAsLabel = True
        DataPoint12.IsValueShownAsLabel = True
        DataPoint14.IsValueShownAsLabel = True
        DataPoint16.IsValueShownAsLabel = True
        DataPoint18.IsValueShownAsLabel = True
        DataPoint20.IsValueShownAsLabel = True
        DataPoint22.IsValueShownAsLabel = True
        DataPoint24.IsValueShownAsLabel = True
        DataPoint26.IsValueShownAsLabel = True
        DataPoint28.IsValueShownAsLabel = True
        DataPoint30.IsValueShownAsLabel = True
        DataPoint32.IsValueShownAsLabel = True
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.Points.Add(DataPoint5)
        Series1.Points.Add(DataPoint6)
        Series1.Points.Add(DataPoint7)
        Series1.Points.Add(DataPoint8)
        Series1.Points.Add(DataPoint9)
        Series1.Points.Add(DataPoint10)
        Series1.Points.Add(DataPoint11)
        Series1.Points.Add(DataPoint12)
        Series1.Points.Add(DataPoint13)
        Series1.Points.Add(DataPoint14)
        Series1.Points.Add(DataPoint15)
        Series1.Points.Add(DataPoint16)
        Series1.Points.Add(DataPoint17)
        Series1.Points.Add(DataPoint18)
        Series1.Points.Add(DataPoint19)
        Series1.Points.Add(DataPoint20)
        Series1.Points.Add(DataPoint21)
        Series1.Points.Add(DataPoint22)
        Series1.Points.Add(DataPoint23)
        Series1.Points.Add(DataPoint24)
        Series1.Points.Add(DataPoint25)
        Series1.Points.Add(DataPoint26)
        Series1.Points.Add(DataPoint27)
        Series1.Points.Add(DataPoint28)
        Series1.Points.Add(DataPoint29)
        Series1.Points.Add(DataPoint30)
        Series1.Points.Add(DataPoint31)
        Series1.Points.Add(DataPoint32)
        Series1.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.No
        Series1.SmartLabelStyle.CalloutBackColor = System.Drawing.Color.Empty
        Series1.SmartLabelStyle.CalloutLineAnchorCapStyle = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.None
        Series1.SmartLabelStyle.CalloutLineColor = System.Drawing.Color.Empty
        Series1.SmartLabelStyle.CalloutLineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Me.THDChart.Series.Add(Series1)
        Me.THDChart.Size = New System.Drawing.Size(375, 275)
        Me.THDChart.TabIndex = 5
        Me.THDChart.Text = "Chart1"
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Title4.Name = "Ttl_Harmonic"
        Title4.Text = "Harmonic Channel"
        Me.THDChart.Titles.Add(Title4)
        '
        'Lbl_Harm_Cap_Chn
        '
        Me.Lbl_Harm_Cap_Chn.BackColor = System.Drawing.Color.IndianRed
        Me.Lbl_Harm_Cap_Chn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Harm_Cap_Chn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Harm_Cap_Chn.Location = New System.Drawing.Point(15, 20)
        Me.Lbl_Harm_Cap_Chn.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Harm_Cap_Chn.Name = "Lbl_Harm_Cap_Chn"
        Me.Lbl_Harm_Cap_Chn.Size = New System.Drawing.Size(755, 25)
        Me.Lbl_Harm_Cap_Chn.TabIndex = 4
        Me.Lbl_Harm_Cap_Chn.Text = "Channel "
        Me.Lbl_Harm_Cap_Chn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_AlarmScd
        '
        Me.TbPg_AlarmScd.Controls.Add(Me.Lbl_Alarm_Cap_Wrn)
        Me.TbPg_AlarmScd.Controls.Add(Me.Lbl_Alarm_Val_Wrn)
        Me.TbPg_AlarmScd.Controls.Add(Me.Lbl_Alarm_Cap_LdDmp)
        Me.TbPg_AlarmScd.Controls.Add(Me.Lbl_Alarm_Val_LdDmp)
        Me.TbPg_AlarmScd.Controls.Add(Me.Lbl_Alarm_Cap_ShtDwn)
        Me.TbPg_AlarmScd.Controls.Add(Me.Lbl_Alarm_Val_ShtDwn)
        Me.TbPg_AlarmScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_AlarmScd.Name = "TbPg_AlarmScd"
        Me.TbPg_AlarmScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_AlarmScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_AlarmScd.TabIndex = 8
        Me.TbPg_AlarmScd.Tag = "8"
        Me.TbPg_AlarmScd.Text = "Alarms"
        Me.TbPg_AlarmScd.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Me.Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Me.Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(15, 320)
        Me.Lbl_Alarm_Cap_Wrn.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Wrn.Name = "Lbl_Alarm_Cap_Wrn"
        Me.Lbl_Alarm_Cap_Wrn.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Wrn.TabIndex = 11
        Me.Lbl_Alarm_Cap_Wrn.Text = "Warning"
        Me.Lbl_Alarm_Cap_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Wrn
        '
        Me.Lbl_Alarm_Val_Wrn.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Wrn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(15, 350)
        Me.Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
        Me.Lbl_Alarm_Val_Wrn.Size = New System.Drawing.Size(360, MBPollTimeMin)
        Me.Lbl_Alarm_Val_Wrn.TabIndex = 10
        Me.Lbl_Alarm_Val_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_LdDmp
        '
        Me.Lbl_Alarm_Cap_LdDmp.BackColor = System.Drawing.Color.Orange
        Me.Lbl_Alarm_Cap_LdDmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_LdDmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_LdDmp.Location = New System.Drawing.Point(15, 170)
        Me.Lbl_Alarm_Cap_LdDmp.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_LdDmp.Name = "Lbl_Alarm_Cap_LdDmp"
        Me.Lbl_Alarm_Cap_LdDmp.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_LdDmp.TabIndex = 9
        Me.Lbl_Alarm_Cap_LdDmp.Text = "Load Dump"
        Me.Lbl_Alarm_Cap_LdDmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_LdDmp
        '
        Me.Lbl_Alarm_Val_LdDmp.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_LdDmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_LdDmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_LdDmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_LdDmp.Location = New System.Drawing.Point(15, 200)
        Me.Lbl_Alarm_Val_LdDmp.Name = "Lbl_Alarm_Val_LdDmp"
        Me.Lbl_Alarm_Val_LdDmp.Size = New System.Drawing.Size(360, MBPollTimeMin)
        Me.Lbl_Alarm_Val_LdDmp.TabIndex = 8
        Me.Lbl_Alarm_Val_LdDmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_ShtDwn
        '
        Me.Lbl_Alarm_Cap_ShtDwn.BackColor = System.Drawing.Color.Red
        Me.Lbl_Alarm_Cap_ShtDwn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_ShtDwn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_ShtDwn.Location = New System.Drawing.Point(15, 20)
        Me.Lbl_Alarm_Cap_ShtDwn.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_ShtDwn.Name = "Lbl_Alarm_Cap_ShtDwn"
        Me.Lbl_Alarm_Cap_ShtDwn.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_ShtDwn.TabIndex = 7
        Me.Lbl_Alarm_Cap_ShtDwn.Text = "Shut Down"
        Me.Lbl_Alarm_Cap_ShtDwn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_ShtDwn
        '
        Me.Lbl_Alarm_Val_ShtDwn.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_ShtDwn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_ShtDwn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_ShtDwn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_ShtDwn.Location = New System.Drawing.Point(15, 50)
        Me.Lbl_Alarm_Val_ShtDwn.Name = "Lbl_Alarm_Val_ShtDwn"
        Me.Lbl_Alarm_Val_ShtDwn.Size = New System.Drawing.Size(360, MBPollTimeMin)
        Me.Lbl_Alarm_Val_ShtDwn.TabIndex = 0
        Me.Lbl_Alarm_Val_ShtDwn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbCntrl_MainsCnfg
        '
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_MainsCnfgCnt)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_MainsCnfgTmr)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_MainsCnfgVolt)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_MainsCnfgFrq)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_MainsContactorBlock)
        Me.TbCntrl_MainsCnfg.ItemSize = New System.Drawing.Size(47, 18)
        Me.TbCntrl_MainsCnfg.Location = New System.Drawing.Point(0, 0)
        Me.TbCntrl_MainsCnfg.Name = "TbCntrl_MainsCnfg"
        Me.TbCntrl_MainsCnfg.SelectedIndex = 0
        Me.TbCntrl_MainsCnfg.Size = New System.Drawing.Size(907, 661)
        Me.TbCntrl_MainsCnfg.TabIndex = 9
        '
        'TbPg_MainsCnfgCnt
        '
        Me.TbPg_MainsCnfgCnt.Controls.Add(Me.GrpBx_Cnfg_Mains_ConTyp)
        Me.TbPg_MainsCnfgCnt.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_MainsCnfgCnt.Name = "TbPg_MainsCnfgCnt"
        Me.TbPg_MainsCnfgCnt.Size = New System.Drawing.Size(899, 635)
        Me.TbPg_MainsCnfgCnt.TabIndex = 41
        Me.TbPg_MainsCnfgCnt.Text = "Topology"
        Me.TbPg_MainsCnfgCnt.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mains_ConTyp
        '
        Me.GrpBx_Cnfg_Mains_ConTyp.Controls.Add(Me.ChckBx_Cnfg_Mains_PhsOrdr)
        Me.GrpBx_Cnfg_Mains_ConTyp.Controls.Add(Me.PctrBx_Cnfg_Mains_ConTyp)
        Me.GrpBx_Cnfg_Mains_ConTyp.Controls.Add(Me.CmbBx_Cnfg_Mains_ConTyp)
        Me.GrpBx_Cnfg_Mains_ConTyp.Location = New System.Drawing.Point(15, 20)
        Me.GrpBx_Cnfg_Mains_ConTyp.Name = "GrpBx_Cnfg_Mains_ConTyp"
        Me.GrpBx_Cnfg_Mains_ConTyp.Size = New System.Drawing.Size(340, 345)
        Me.GrpBx_Cnfg_Mains_ConTyp.TabIndex = 0
        Me.GrpBx_Cnfg_Mains_ConTyp.TabStop = False
        Me.GrpBx_Cnfg_Mains_ConTyp.Text = "Connection Type"
        '
        'ChckBx_Cnfg_Mains_PhsOrdr
        '
        Me.ChckBx_Cnfg_Mains_PhsOrdr.AutoSize = True
        Me.ChckBx_Cnfg_Mains_PhsOrdr.Location = New System.Drawing.Point(90, 25)
        Me.ChckBx_Cnfg_Mains_PhsOrdr.Name = "ChckBx_Cnfg_Mains_PhsOrdr"
        Me.ChckBx_Cnfg_Mains_PhsOrdr.Size = New System.Drawing.Size(119, 17)
        Me.ChckBx_Cnfg_Mains_PhsOrdr.TabIndex = 0
        Me.ChckBx_Cnfg_Mains_PhsOrdr.Text = "Phase Order Check"
        Me.ChckBx_Cnfg_Mains_PhsOrdr.UseVisualStyleBackColor = True
        '
        'PctrBx_Cnfg_Mains_ConTyp
        '
        Me.PctrBx_Cnfg_Mains_ConTyp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_Cnfg_Mains_ConTyp.Location = New System.Drawing.Point(20, 90)
        Me.PctrBx_Cnfg_Mains_ConTyp.Name = "PctrBx_Cnfg_Mains_ConTyp"
        Me.PctrBx_Cnfg_Mains_ConTyp.Size = New System.Drawing.Size(300, 235)
        Me.PctrBx_Cnfg_Mains_ConTyp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctrBx_Cnfg_Mains_ConTyp.TabIndex = 79
        Me.PctrBx_Cnfg_Mains_ConTyp.TabStop = False
        '
        'CmbBx_Cnfg_Mains_ConTyp
        '
        Me.CmbBx_Cnfg_Mains_ConTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Cnfg_Mains_ConTyp.FormattingEnabled = True
        Me.CmbBx_Cnfg_Mains_ConTyp.Items.AddRange(New Object() {"2 Phase, 3 Wire L1-L2", "2 Phase, 3 Wire L1-L3", "3 Phase, 3 Wire", "3 Phase, 3 Wire L1-L2 CT", "3 Phase, 3 Wire L1-L3 CT", "3 Phase, 4 Wire Star", "3 Phase, 4 Wire Delta", "Single Phase, 2 Wire"})
        Me.CmbBx_Cnfg_Mains_ConTyp.Location = New System.Drawing.Point(90, 55)
        Me.CmbBx_Cnfg_Mains_ConTyp.Name = "CmbBx_Cnfg_Mains_ConTyp"
        Me.CmbBx_Cnfg_Mains_ConTyp.Size = New System.Drawing.Size(160, 21)
        Me.CmbBx_Cnfg_Mains_ConTyp.TabIndex = 1
        '
        'TbPg_MainsCnfgTmr
        '
        Me.TbPg_MainsCnfgTmr.Controls.Add(Me.GrpBx_Cnfg_Mains_Tmrs)
        Me.TbPg_MainsCnfgTmr.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_MainsCnfgTmr.Name = "TbPg_MainsCnfgTmr"
        Me.TbPg_MainsCnfgTmr.Size = New System.Drawing.Size(899, 635)
        Me.TbPg_MainsCnfgTmr.TabIndex = 40
        Me.TbPg_MainsCnfgTmr.Text = "Timers"
        Me.TbPg_MainsCnfgTmr.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mains_Tmrs
        '
        Me.GrpBx_Cnfg_Mains_Tmrs.BackColor = System.Drawing.Color.Transparent
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.Lbl_Cnfg_MnVltFl_Tmr_Unt)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.NumUpDwn_Cnfg_MnFrqFl_Tmr)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.TrckBr_Cnfg_MnFrqFl_Tmr)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.NumUpDwn_Cnfg_MnVltFl_Tmr)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.Lbl_Cnfg_MnFrqFl_Tmr)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.TrckBr_Cnfg_MnVltFl_Tmr)
        Me.GrpBx_Cnfg_Mains_Tmrs.Controls.Add(Me.Lbl_Cnfg_MnVltFl_Tmr)
        Me.GrpBx_Cnfg_Mains_Tmrs.Location = New System.Drawing.Point(15, 20)
        Me.GrpBx_Cnfg_Mains_Tmrs.Name = "GrpBx_Cnfg_Mains_Tmrs"
        Me.GrpBx_Cnfg_Mains_Tmrs.Size = New System.Drawing.Size(595, 95)
        Me.GrpBx_Cnfg_Mains_Tmrs.TabIndex = 0
        Me.GrpBx_Cnfg_Mains_Tmrs.TabStop = False
        Me.GrpBx_Cnfg_Mains_Tmrs.Text = "Timers"
        '
        'Lbl_Cnfg_MnFrqFl_Tmr_Unt
        '
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.AutoSize = True
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.Location = New System.Drawing.Point(515, 57)
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.Name = "Lbl_Cnfg_MnFrqFl_Tmr_Unt"
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.Size = New System.Drawing.Size(24, 13)
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.TabIndex = 54
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.Text = "sec"
        Me.Lbl_Cnfg_MnFrqFl_Tmr_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnVltFl_Tmr_Unt
        '
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.AutoSize = True
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.Location = New System.Drawing.Point(515, 27)
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.Name = "Lbl_Cnfg_MnVltFl_Tmr_Unt"
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.Size = New System.Drawing.Size(24, 13)
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.TabIndex = 54
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.Text = "sec"
        Me.Lbl_Cnfg_MnVltFl_Tmr_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_MnFrqFl_Tmr
        '
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Location = New System.Drawing.Point(435, 55)
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Name = "NumUpDwn_Cnfg_MnFrqFl_Tmr"
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.TabIndex = 3
        Me.NumUpDwn_Cnfg_MnFrqFl_Tmr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_MnFrqFl_Tmr
        '
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.AutoSize = False
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.Location = New System.Drawing.Point(167, 55)
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.Name = "TrckBr_Cnfg_MnFrqFl_Tmr"
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.TabIndex = 2
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.TickFrequency = 5
        Me.TrckBr_Cnfg_MnFrqFl_Tmr.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_Cnfg_MnVltFl_Tmr
        '
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.Location = New System.Drawing.Point(435, 25)
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.Name = "NumUpDwn_Cnfg_MnVltFl_Tmr"
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.TabIndex = 1
        Me.NumUpDwn_Cnfg_MnVltFl_Tmr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cnfg_MnFrqFl_Tmr
        '
        Me.Lbl_Cnfg_MnFrqFl_Tmr.AutoSize = True
        Me.Lbl_Cnfg_MnFrqFl_Tmr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_MnFrqFl_Tmr.Location = New System.Drawing.Point(15, 57)
        Me.Lbl_Cnfg_MnFrqFl_Tmr.Name = "Lbl_Cnfg_MnFrqFl_Tmr"
        Me.Lbl_Cnfg_MnFrqFl_Tmr.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_Cnfg_MnFrqFl_Tmr.TabIndex = 51
        Me.Lbl_Cnfg_MnFrqFl_Tmr.Text = "Frequency Fail"
        Me.Lbl_Cnfg_MnFrqFl_Tmr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_Cnfg_MnVltFl_Tmr
        '
        Me.TrckBr_Cnfg_MnVltFl_Tmr.AutoSize = False
        Me.TrckBr_Cnfg_MnVltFl_Tmr.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_MnVltFl_Tmr.Location = New System.Drawing.Point(167, 25)
        Me.TrckBr_Cnfg_MnVltFl_Tmr.Name = "TrckBr_Cnfg_MnVltFl_Tmr"
        Me.TrckBr_Cnfg_MnVltFl_Tmr.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_MnVltFl_Tmr.TabIndex = 0
        Me.TrckBr_Cnfg_MnVltFl_Tmr.TickFrequency = 5
        Me.TrckBr_Cnfg_MnVltFl_Tmr.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_Cnfg_MnVltFl_Tmr
        '
        Me.Lbl_Cnfg_MnVltFl_Tmr.AutoSize = True
        Me.Lbl_Cnfg_MnVltFl_Tmr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_MnVltFl_Tmr.Location = New System.Drawing.Point(15, 27)
        Me.Lbl_Cnfg_MnVltFl_Tmr.Name = "Lbl_Cnfg_MnVltFl_Tmr"
        Me.Lbl_Cnfg_MnVltFl_Tmr.Size = New System.Drawing.Size(62, 13)
        Me.Lbl_Cnfg_MnVltFl_Tmr.TabIndex = 51
        Me.Lbl_Cnfg_MnVltFl_Tmr.Text = "Voltage Fail"
        Me.Lbl_Cnfg_MnVltFl_Tmr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_MainsCnfgVolt
        '
        Me.TbPg_MainsCnfgVolt.Controls.Add(Me.GrpBx_Cnfg_Mains_VltFail)
        Me.TbPg_MainsCnfgVolt.Controls.Add(Me.GrpBx_Cnfg_Mains_VltLim)
        Me.TbPg_MainsCnfgVolt.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_MainsCnfgVolt.Name = "TbPg_MainsCnfgVolt"
        Me.TbPg_MainsCnfgVolt.Size = New System.Drawing.Size(899, 635)
        Me.TbPg_MainsCnfgVolt.TabIndex = 37
        Me.TbPg_MainsCnfgVolt.Text = "Voltage"
        Me.TbPg_MainsCnfgVolt.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mains_VltFail
        '
        Me.GrpBx_Cnfg_Mains_VltFail.Controls.Add(Me.Lbl_Cnfg_MnVltFl_Unt)
        Me.GrpBx_Cnfg_Mains_VltFail.Controls.Add(Me.NumUpDwn_Cnfg_MnVltFl)
        Me.GrpBx_Cnfg_Mains_VltFail.Controls.Add(Me.TrckBr_Cnfg_MnVltFl)
        Me.GrpBx_Cnfg_Mains_VltFail.Controls.Add(Me.Lbl_Cnfg_MnVltFl)
        Me.GrpBx_Cnfg_Mains_VltFail.Location = New System.Drawing.Point(15, 328)
        Me.GrpBx_Cnfg_Mains_VltFail.Name = "GrpBx_Cnfg_Mains_VltFail"
        Me.GrpBx_Cnfg_Mains_VltFail.Size = New System.Drawing.Size(572, 65)
        Me.GrpBx_Cnfg_Mains_VltFail.TabIndex = 1
        Me.GrpBx_Cnfg_Mains_VltFail.TabStop = False
        Me.GrpBx_Cnfg_Mains_VltFail.Text = "Voltage Fail"
        '
        'Lbl_Cnfg_MnVltFl_Unt
        '
        Me.Lbl_Cnfg_MnVltFl_Unt.AutoSize = True
        Me.Lbl_Cnfg_MnVltFl_Unt.Location = New System.Drawing.Point(515, 27)
        Me.Lbl_Cnfg_MnVltFl_Unt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltFl_Unt.Name = "Lbl_Cnfg_MnVltFl_Unt"
        Me.Lbl_Cnfg_MnVltFl_Unt.Size = New System.Drawing.Size(24, 13)
        Me.Lbl_Cnfg_MnVltFl_Unt.TabIndex = 54
        Me.Lbl_Cnfg_MnVltFl_Unt.Text = "sec"
        Me.Lbl_Cnfg_MnVltFl_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_MnVltFl
        '
        Me.NumUpDwn_Cnfg_MnVltFl.Location = New System.Drawing.Point(435, 25)
        Me.NumUpDwn_Cnfg_MnVltFl.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_MnVltFl.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_Cnfg_MnVltFl.Name = "NumUpDwn_Cnfg_MnVltFl"
        Me.NumUpDwn_Cnfg_MnVltFl.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_MnVltFl.TabIndex = 1
        Me.NumUpDwn_Cnfg_MnVltFl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_MnVltFl
        '
        Me.TrckBr_Cnfg_MnVltFl.AutoSize = False
        Me.TrckBr_Cnfg_MnVltFl.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_MnVltFl.Location = New System.Drawing.Point(165, 25)
        Me.TrckBr_Cnfg_MnVltFl.Name = "TrckBr_Cnfg_MnVltFl"
        Me.TrckBr_Cnfg_MnVltFl.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_MnVltFl.TabIndex = 0
        Me.TrckBr_Cnfg_MnVltFl.TickFrequency = 5
        Me.TrckBr_Cnfg_MnVltFl.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_Cnfg_MnVltFl
        '
        Me.Lbl_Cnfg_MnVltFl.AutoSize = True
        Me.Lbl_Cnfg_MnVltFl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_MnVltFl.Location = New System.Drawing.Point(101, 26)
        Me.Lbl_Cnfg_MnVltFl.Name = "Lbl_Cnfg_MnVltFl"
        Me.Lbl_Cnfg_MnVltFl.Size = New System.Drawing.Size(33, 13)
        Me.Lbl_Cnfg_MnVltFl.TabIndex = 51
        Me.Lbl_Cnfg_MnVltFl.Text = "Timer"
        Me.Lbl_Cnfg_MnVltFl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Mains_VltLim
        '
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp2_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim2_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim2_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp2_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label218)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label219)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim2_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim2_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp1_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim1_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim1_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp1_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label209)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label211)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim1_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim1_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label189)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label190)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Label191)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.TrckBr_Cnfg_MnHVltLim)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.NumUpDwn_Cnfg_MnHVltLim)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnVltDrp_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.NumUpDwn_Cnfg_MnVltDrp)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.TrckBr_Cnfg_MnVltDrp)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnHVltLim)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_VltLim_Unt2)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_VltLim_Unt1)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim_ValLL)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_VltLim_UntPrc)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.Lbl_Cnfg_MnLVltLim_ValLN)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.NumUpDwn_Cnfg_MnLVltLim)
        Me.GrpBx_Cnfg_Mains_VltLim.Controls.Add(Me.TrckBr_Cnfg_MnLVltLim)
        Me.GrpBx_Cnfg_Mains_VltLim.Location = New System.Drawing.Point(15, 20)
        Me.GrpBx_Cnfg_Mains_VltLim.Name = "GrpBx_Cnfg_Mains_VltLim"
        Me.GrpBx_Cnfg_Mains_VltLim.Size = New System.Drawing.Size(725, 302)
        Me.GrpBx_Cnfg_Mains_VltLim.TabIndex = 0
        Me.GrpBx_Cnfg_Mains_VltLim.TabStop = False
        Me.GrpBx_Cnfg_Mains_VltLim.Text = "Voltage Limit"
        '
        'Lbl_Cnfg_MnVltDrp2_ValLL
        '
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.Location = New System.Drawing.Point(632, 264)
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.Name = "Lbl_Cnfg_MnVltDrp2_ValLL"
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.TabIndex = MBPollTimeMin
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnVltDrp2_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnHVltLim2_ValLL
        '
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.Location = New System.Drawing.Point(632, 234)
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.Name = "Lbl_Cnfg_MnHVltLim2_ValLL"
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.TabIndex = 95
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnHVltLim2_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnHVltLim2_ValLN
        '
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.Location = New System.Drawing.Point(542, 234)
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.Name = "Lbl_Cnfg_MnHVltLim2_ValLN"
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.TabIndex = 93
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnHVltLim2_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnVltDrp2_ValLN
        '
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.Location = New System.Drawing.Point(542, 264)
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.Name = "Lbl_Cnfg_MnVltDrp2_ValLN"
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.TabIndex = 99
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnVltDrp2_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label218
        '
        Me.Label218.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label218.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label218.Location = New System.Drawing.Point(632, 175)
        Me.Label218.Margin = New System.Windows.Forms.Padding(3)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(80, 24)
        Me.Label218.TabIndex = 98
        Me.Label218.Text = "V3 Ph - Ph"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label219
        '
        Me.Label219.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label219.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label219.Location = New System.Drawing.Point(541, 175)
        Me.Label219.Margin = New System.Windows.Forms.Padding(3)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(80, 24)
        Me.Label219.TabIndex = 97
        Me.Label219.Text = "V3 Ph - N"
        Me.Label219.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim2_ValLL
        '
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.Location = New System.Drawing.Point(632, 204)
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.Name = "Lbl_Cnfg_MnLVltLim2_ValLL"
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.TabIndex = 96
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnLVltLim2_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim2_ValLN
        '
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.Location = New System.Drawing.Point(542, 204)
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.Name = "Lbl_Cnfg_MnLVltLim2_ValLN"
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.TabIndex = 94
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnLVltLim2_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnVltDrp1_ValLL
        '
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.Location = New System.Drawing.Point(451, 264)
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.Name = "Lbl_Cnfg_MnVltDrp1_ValLL"
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.TabIndex = 92
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnVltDrp1_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnHVltLim1_ValLL
        '
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.Location = New System.Drawing.Point(451, 234)
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.Name = "Lbl_Cnfg_MnHVltLim1_ValLL"
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.TabIndex = 87
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnHVltLim1_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnHVltLim1_ValLN
        '
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.Location = New System.Drawing.Point(361, 234)
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.Name = "Lbl_Cnfg_MnHVltLim1_ValLN"
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.TabIndex = 85
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnHVltLim1_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnVltDrp1_ValLN
        '
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.Location = New System.Drawing.Point(361, 264)
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.Name = "Lbl_Cnfg_MnVltDrp1_ValLN"
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.TabIndex = 91
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnVltDrp1_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label209
        '
        Me.Label209.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label209.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label209.Location = New System.Drawing.Point(451, 175)
        Me.Label209.Margin = New System.Windows.Forms.Padding(3)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(80, 24)
        Me.Label209.TabIndex = 90
        Me.Label209.Text = "V2 Ph - Ph"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label211
        '
        Me.Label211.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label211.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label211.Location = New System.Drawing.Point(360, 175)
        Me.Label211.Margin = New System.Windows.Forms.Padding(3)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(80, 24)
        Me.Label211.TabIndex = 89
        Me.Label211.Text = "V2 Ph - N"
        Me.Label211.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim1_ValLL
        '
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.Location = New System.Drawing.Point(451, 204)
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.Name = "Lbl_Cnfg_MnLVltLim1_ValLL"
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.TabIndex = 88
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnLVltLim1_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim1_ValLN
        '
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.Location = New System.Drawing.Point(361, 204)
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.Name = "Lbl_Cnfg_MnLVltLim1_ValLN"
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.TabIndex = 86
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.Text = "0,0"
    End Sub


End Class
End Namespace
