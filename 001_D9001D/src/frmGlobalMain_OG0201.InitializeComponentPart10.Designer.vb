Imports D9001D

Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Dim DataGridViewCellStyle303 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle301 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Lbl_Mains_Val_A_I2
        '
        Lbl_Mains_Val_A_I2.Location = New System.Drawing.Point(135, 25)
        Lbl_Mains_Val_A_I2.Name = "Lbl_Mains_Val_A_I2"
        Lbl_Mains_Val_A_I2.Size = New System.Drawing.Size(124, 24)
        Lbl_Mains_Val_A_I2.TabIndex = 6
        Lbl_Mains_Val_A_I2.Text = "0.0 A"
        Lbl_Mains_Val_A_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I1
        '
        Lbl_Mains_Val_A_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_A_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_A_I1.Location = New System.Drawing.Point(4, 25)
        Lbl_Mains_Val_A_I1.Name = "Lbl_Mains_Val_A_I1"
        Lbl_Mains_Val_A_I1.Size = New System.Drawing.Size(124, 24)
        Lbl_Mains_Val_A_I1.TabIndex = 5
        Lbl_Mains_Val_A_I1.Text = "0.0 A"
        Lbl_Mains_Val_A_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I3
        '
        Lbl_Mains_Nm_A_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Nm_A_I3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_A_I3.Location = New System.Drawing.Point(266, 1)
        Lbl_Mains_Nm_A_I3.Name = "Lbl_Mains_Nm_A_I3"
        Lbl_Mains_Nm_A_I3.Size = New System.Drawing.Size(124, 23)
        Lbl_Mains_Nm_A_I3.TabIndex = 4
        Lbl_Mains_Nm_A_I3.Text = "I3"
        Lbl_Mains_Nm_A_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I2
        '
        Lbl_Mains_Nm_A_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Nm_A_I2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_A_I2.Location = New System.Drawing.Point(135, 1)
        Lbl_Mains_Nm_A_I2.Name = "Lbl_Mains_Nm_A_I2"
        Lbl_Mains_Nm_A_I2.Size = New System.Drawing.Size(124, 23)
        Lbl_Mains_Nm_A_I2.TabIndex = 3
        Lbl_Mains_Nm_A_I2.Text = "I2"
        Lbl_Mains_Nm_A_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I1
        '
        Lbl_Mains_Nm_A_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Nm_A_I1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_A_I1.Location = New System.Drawing.Point(4, 1)
        Lbl_Mains_Nm_A_I1.Name = "Lbl_Mains_Nm_A_I1"
        Lbl_Mains_Nm_A_I1.Size = New System.Drawing.Size(124, 23)
        Lbl_Mains_Nm_A_I1.TabIndex = 2
        Lbl_Mains_Nm_A_I1.Text = "I1"
        Lbl_Mains_Nm_A_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_IN
        '
        Lbl_Mains_Nm_A_IN.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Nm_A_IN.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Mains_Nm_A_IN.Location = New System.Drawing.Point(397, 1)
        Lbl_Mains_Nm_A_IN.Name = "Lbl_Mains_Nm_A_IN"
        Lbl_Mains_Nm_A_IN.Size = New System.Drawing.Size(124, 23)
        Lbl_Mains_Nm_A_IN.TabIndex = 8
        Lbl_Mains_Nm_A_IN.Text = "G"
        Lbl_Mains_Nm_A_IN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_IN
        '
        Lbl_Mains_Val_A_IN.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_A_IN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Lbl_Mains_Val_A_IN.Location = New System.Drawing.Point(397, 25)
        Lbl_Mains_Val_A_IN.Name = "Lbl_Mains_Val_A_IN"
        Lbl_Mains_Val_A_IN.Size = New System.Drawing.Size(124, 24)
        Lbl_Mains_Val_A_IN.TabIndex = 9
        Lbl_Mains_Val_A_IN.Text = "0.0 A"
        Lbl_Mains_Val_A_IN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqNCur
        '
        Lbl_Mains_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Mains_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_FrqNCur.Location = New System.Drawing.Point(18, 223)
        Lbl_Mains_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_FrqNCur.Name = "Lbl_Mains_Cap_FrqNCur"
        Lbl_Mains_Cap_FrqNCur.Size = New System.Drawing.Size(525, 25)
        Lbl_Mains_Cap_FrqNCur.TabIndex = 18
        Lbl_Mains_Cap_FrqNCur.Text = "Frequency / Neutral Current"
        Lbl_Mains_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Cur
        '
        Lbl_Mains_Cap_Cur.BackColor = System.Drawing.Color.DarkKhaki
        Lbl_Mains_Cap_Cur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_Cur.Location = New System.Drawing.Point(562, 320)
        Lbl_Mains_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_Cur.Name = "Lbl_Mains_Cap_Cur"
        Lbl_Mains_Cap_Cur.Size = New System.Drawing.Size(525, 25)
        Lbl_Mains_Cap_Cur.TabIndex = 17
        Lbl_Mains_Cap_Cur.Text = "Rough Currents"
        Lbl_Mains_Cap_Cur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Q
        '
        Lbl_Mains_Cap_Q.BackColor = System.Drawing.Color.YellowGreen
        Lbl_Mains_Cap_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_Q.Location = New System.Drawing.Point(562, 122)
        Lbl_Mains_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_Q.Name = "Lbl_Mains_Cap_Q"
        Lbl_Mains_Cap_Q.Size = New System.Drawing.Size(525, 25)
        Lbl_Mains_Cap_Q.TabIndex = 11
        Lbl_Mains_Cap_Q.Text = "Reactive Power (Q)"
        Lbl_Mains_Cap_Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_P
        '
        Lbl_Mains_Cap_P.BackColor = System.Drawing.Color.YellowGreen
        Lbl_Mains_Cap_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_P.Location = New System.Drawing.Point(562, 22)
        Lbl_Mains_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_P.Name = "Lbl_Mains_Cap_P"
        Lbl_Mains_Cap_P.Size = New System.Drawing.Size(525, 25)
        Lbl_Mains_Cap_P.TabIndex = 14
        Lbl_Mains_Cap_P.Text = "Active Power (P)"
        Lbl_Mains_Cap_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSlateGray
        Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(525, 25)
        Lbl_Mains_Cap_PhtN.TabIndex = 13
        Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Alarms
        '
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Cap_Wrn)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Val_Wrn)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Cap_Alarm)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Val_Alarm)
        TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        TabPg_Alarms.Name = "TabPg_Alarms"
        TabPg_Alarms.Size = New System.Drawing.Size(1134, 683)
        TabPg_Alarms.TabIndex = 3
        TabPg_Alarms.Text = "Alarms"
        TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(19, 298)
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
        Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(19, 328)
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
        Lbl_Alarm_Cap_Alarm.Location = New System.Drawing.Point(19, 22)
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
        Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(19, 52)
        Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
        Lbl_Alarm_Val_Alarm.TabIndex = 12
        Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Counters
        '
        TabPg_Counters.Controls.Add(Label696)
        TabPg_Counters.Controls.Add(TableLayoutPanel4)
        TabPg_Counters.Location = New System.Drawing.Point(4, 22)
        TabPg_Counters.Name = "TabPg_Counters"
        TabPg_Counters.Padding = New System.Windows.Forms.Padding(3)
        TabPg_Counters.Size = New System.Drawing.Size(1134, 683)
        TabPg_Counters.TabIndex = 5
        TabPg_Counters.Text = "Counters"
        TabPg_Counters.UseVisualStyleBackColor = True
        '
        'Label696
        '
        Label696.BackColor = System.Drawing.Color.PowderBlue
        Label696.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label696.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label696.Location = New System.Drawing.Point(19, 22)
        Label696.Margin = New System.Windows.Forms.Padding(3)
        Label696.Name = "Label696"
        Label696.Size = New System.Drawing.Size(252, 25)
        Label696.TabIndex = 24
        Label696.Text = "Counters"
        Label696.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel4.Controls.Add(UsrCnt_kWhExp_1, 0, 1)
        TableLayoutPanel4.Controls.Add(UsrCnt_kWhImp_1, 0, 0)
        TableLayoutPanel4.Controls.Add(UsrCnt_kVArhInd_1, 0, 2)
        TableLayoutPanel4.Controls.Add(UsrCnt_kVArhCap_1, 0, 3)
        TableLayoutPanel4.Controls.Add(UsrCnt_InputCounter2, 0, 4)
        TableLayoutPanel4.Location = New System.Drawing.Point(18, 49)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.RowCount = 5
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel4.Size = New System.Drawing.Size(300, 325)
        TableLayoutPanel4.TabIndex = 23
        '
        'TabPg_Eventlog
        '
        TabPg_Eventlog.Controls.Add(Btn_WriteEventsToFile)
        TabPg_Eventlog.Controls.Add(Btn_ReadEventLogFromDevice)
        TabPg_Eventlog.Controls.Add(Dgv_Events)
        TabPg_Eventlog.Location = New System.Drawing.Point(4, 22)
        TabPg_Eventlog.Name = "TabPg_Eventlog"
        TabPg_Eventlog.Padding = New System.Windows.Forms.Padding(3)
        TabPg_Eventlog.Size = New System.Drawing.Size(1134, 683)
        TabPg_Eventlog.TabIndex = 4
        TabPg_Eventlog.Text = "Event Log"
        TabPg_Eventlog.UseVisualStyleBackColor = True
        '
        'Btn_WriteEventsToFile
        '
        Btn_WriteEventsToFile.Enabled = False
        Btn_WriteEventsToFile.Location = New System.Drawing.Point(178, 475)
        Btn_WriteEventsToFile.Name = "Btn_WriteEventsToFile"
        Btn_WriteEventsToFile.Size = New System.Drawing.Size(147, 23)
        Btn_WriteEventsToFile.TabIndex = 5
        Btn_WriteEventsToFile.Text = "Write Events To File"
        Btn_WriteEventsToFile.UseVisualStyleBackColor = True
        '
        'Btn_ReadEventLogFromDevice
        '
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_ReadEventLogFromDevice.Location = New System.Drawing.Point(12, 475)
        Btn_ReadEventLogFromDevice.Name = "Btn_ReadEventLogFromDevice"
        Btn_ReadEventLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Btn_ReadEventLogFromDevice.TabIndex = 4
        Btn_ReadEventLogFromDevice.Text = "Read Events From Device"
        Btn_ReadEventLogFromDevice.UseVisualStyleBackColor = True
        '
        'Dgv_Events
        '
        Dgv_Events.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Dgv_Events.Location = New System.Drawing.Point(13, 15)
        Dgv_Events.Name = "Dgv_Events"
        DataGridViewCellStyle303.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle303.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Dgv_Events.RowsDefaultCellStyle = DataGridViewCellStyle303
        Dgv_Events.RowTemplate.Height = 55
        Dgv_Events.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Dgv_Events.Size = New System.Drawing.Size(960, 451)
        Dgv_Events.TabIndex = 3
        '
        'TabPg_Matrix
        '
        TabPg_Matrix.AutoScroll = True
        TabPg_Matrix.Controls.Add(Pnl_Matrix)
        TabPg_Matrix.Location = New System.Drawing.Point(4, 22)
        TabPg_Matrix.Name = "TabPg_Matrix"
        TabPg_Matrix.Size = New System.Drawing.Size(1134, 683)
        TabPg_Matrix.TabIndex = 6
        TabPg_Matrix.Text = "Matrix"
        TabPg_Matrix.UseVisualStyleBackColor = True
        '
        'Pnl_Matrix
        '
        Pnl_Matrix.AutoScroll = True
        Pnl_Matrix.Controls.Add(BtnClearScreen)
        Pnl_Matrix.Controls.Add(DataGrid_Matix)
        Pnl_Matrix.Controls.Add(GroupBox73)
        Pnl_Matrix.Controls.Add(BtnWriteMatrix)
        Pnl_Matrix.Controls.Add(BtnReadMatrix)
        Pnl_Matrix.Cursor = System.Windows.Forms.Cursors.Arrow
        Pnl_Matrix.Dock = System.Windows.Forms.DockStyle.Fill
        Pnl_Matrix.ForeColor = System.Drawing.Color.Black
        Pnl_Matrix.Location = New System.Drawing.Point(0, 0)
        Pnl_Matrix.Name = "Pnl_Matrix"
        Pnl_Matrix.Size = New System.Drawing.Size(1134, 683)
        Pnl_Matrix.TabIndex = 4
        '
        'BtnClearScreen
        '
        BtnClearScreen.Location = New System.Drawing.Point(968, 109)
        BtnClearScreen.Name = "BtnClearScreen"
        BtnClearScreen.Size = New System.Drawing.Size(140, 23)
        BtnClearScreen.TabIndex = 108
        BtnClearScreen.Text = "Clear Screen"
        BtnClearScreen.UseVisualStyleBackColor = True
        '
        'DataGrid_Matix
        '
        DataGrid_Matix.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle301.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle301.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle301.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle301.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle301.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle301.SelectionForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle301.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGrid_Matix.DefaultCellStyle = DataGridViewCellStyle301
        DataGrid_Matix.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        DataGrid_Matix.Location = New System.Drawing.Point(18, 51)
        DataGrid_Matix.Name = "DataGrid_Matix"
        DataGrid_Matix.ReadOnly = True
        DataGrid_Matix.RowHeadersWidth = 80
        DataGrid_Matix.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGrid_Matix.Size = New System.Drawing.Size(944, 828)
        DataGrid_Matix.TabIndex = 106
        '
        'GroupBox73
        '
        GroupBox73.Controls.Add(Label626)
        GroupBox73.Controls.Add(Label625)
        GroupBox73.Controls.Add(Label624)
        GroupBox73.Controls.Add(Label623)
        GroupBox73.Location = New System.Drawing.Point(969, 135)
        GroupBox73.Name = "GroupBox73"
        GroupBox73.Size = New System.Drawing.Size(140, 63)
        GroupBox73.TabIndex = 105
        GroupBox73.TabStop = False
        '
        'Label626
        '
        Label626.AutoSize = True
        Label626.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label626.ForeColor = System.Drawing.Color.Black
        Label626.Location = New System.Drawing.Point(29, 37)
        Label626.Name = "Label626"
        Label626.Size = New System.Drawing.Size(77, 13)
        Label626.TabIndex = 3
        Label626.Text = "( Latch Matrix )"
        '
        'Label625
        '
        Label625.AutoSize = True
        Label625.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label625.ForeColor = System.Drawing.Color.Black
        Label625.Location = New System.Drawing.Point(29, 12)
        Label625.Name = "Label625"
        Label625.Size = New System.Drawing.Size(47, 13)
        Label625.TabIndex = 2
        Label625.Text = "( Matrix )"
        '
        'Label624
        '
        Label624.AutoSize = True
        Label624.ForeColor = System.Drawing.Color.Red
        Label624.Location = New System.Drawing.Point(6, 39)
        Label624.Name = "Label624"
        Label624.Size = New System.Drawing.Size(16, 13)
        Label624.TabIndex = 1
        Label624.Text = "▣"
        '
        'Label623
        '
        Label623.AutoSize = True
        Label623.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label623.ForeColor = System.Drawing.Color.Red
        Label623.Location = New System.Drawing.Point(6, 7)
        Label623.Name = "Label623"
        Label623.Size = New System.Drawing.Size(13, 18)
        Label623.TabIndex = 0
        Label623.Text = "▪"
        '
        'BtnWriteMatrix
        '
        BtnWriteMatrix.Enabled = False
        BtnWriteMatrix.Location = New System.Drawing.Point(968, 80)
        BtnWriteMatrix.Name = "BtnWriteMatrix"
        BtnWriteMatrix.Size = New System.Drawing.Size(140, 23)
        BtnWriteMatrix.TabIndex = 94
        BtnWriteMatrix.Text = "Write MatrixTo Device"
        BtnWriteMatrix.UseVisualStyleBackColor = True
        '
        'BtnReadMatrix
        '
        BtnReadMatrix.Location = New System.Drawing.Point(968, 51)
        BtnReadMatrix.Name = "BtnReadMatrix"
        BtnReadMatrix.Size = New System.Drawing.Size(140, 23)
        BtnReadMatrix.TabIndex = 4
        BtnReadMatrix.Text = "Read Matrix From Device"
        BtnReadMatrix.UseVisualStyleBackColor = True
        '
        'Pnl_Main
        '
        Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Pnl_Main.Name = "Pnl_Main"
        Pnl_Main.Size = New System.Drawing.Size(1142, 709)
        Pnl_Main.TabIndex = 0
        '
        'Pnl_IEC103
        '
        Pnl_IEC103.Controls.Add(Tab_IEC103)
        Pnl_IEC103.Dock = System.Windows.Forms.DockStyle.Fill
        Pnl_IEC103.Location = New System.Drawing.Point(0, 0)
        Pnl_IEC103.Name = "Pnl_IEC103"
        Pnl_IEC103.Size = New System.Drawing.Size(1142, 709)
        Pnl_IEC103.TabIndex = 3
        '
        'Tab_IEC103
        '
        Tab_IEC103.Controls.Add(TabPg_CommonSettings103)
        Tab_IEC103.Controls.Add(TabPg_Protection103)
        Tab_IEC103.Controls.Add(TabPg_Command103)
        Tab_IEC103.Dock = System.Windows.Forms.DockStyle.Fill
        Tab_IEC103.Location = New System.Drawing.Point(0, 0)
        Tab_IEC103.Name = "Tab_IEC103"
        Tab_IEC103.SelectedIndex = 0
        Tab_IEC103.Size = New System.Drawing.Size(1142, 709)
        Tab_IEC103.TabIndex = 1
        '
        'TabPg_CommonSettings103
        '
        TabPg_CommonSettings103.Controls.Add(GroupBox92)
        TabPg_CommonSettings103.Location = New System.Drawing.Point(4, 22)
        TabPg_CommonSettings103.Name = "TabPg_CommonSettings103"
        TabPg_CommonSettings103.Padding = New System.Windows.Forms.Padding(3)
        TabPg_CommonSettings103.Size = New System.Drawing.Size(1134, 683)
        TabPg_CommonSettings103.TabIndex = 0
        TabPg_CommonSettings103.Text = "Common Settings"
        TabPg_CommonSettings103.UseVisualStyleBackColor = True
        '
        'GroupBox92
        '
        GroupBox92.Controls.Add(Label549)
        GroupBox92.Controls.Add(TrckBr_IEC103_INF)
        GroupBox92.Controls.Add(Lbl_IEC103_INF)
        GroupBox92.Controls.Add(NumUpDwn_IEC103_INF)
        GroupBox92.Controls.Add(TrckBr_IEC103_FUN)
        GroupBox92.Controls.Add(Lbl_IEC103_FUN)
        GroupBox92.Controls.Add(NumUpDwn_IEC103_FUN)
        GroupBox92.Controls.Add(TrckBr_IEC103_PER)
        GroupBox92.Controls.Add(Lbl_IEC103_PER)
        GroupBox92.Controls.Add(NumUpDwn_IEC103_PER)
        GroupBox92.Controls.Add(TrckBr_IEC103_CA)
        GroupBox92.Controls.Add(Lbl_IEC103_CA)
        GroupBox92.Controls.Add(NumUpDwn_IEC103_CA)
        GroupBox92.Location = New System.Drawing.Point(20, 15)
        GroupBox92.Name = "GroupBox92"
        GroupBox92.Size = New System.Drawing.Size(800, 174)
        GroupBox92.TabIndex = 0
        GroupBox92.TabStop = False
        GroupBox92.Text = "Common Settings"
        '
        'Label549
        '
        Label549.AutoSize = True
        Label549.Location = New System.Drawing.Point(498, 59)
        Label549.Name = "Label549"
        Label549.Size = New System.Drawing.Size(24, 13)
        Label549.TabIndex = 49
        Label549.Text = "sec"
        Label549.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrckBr_IEC103_INF
        '
        TrckBr_IEC103_INF.AutoSize = False
        TrckBr_IEC103_INF.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC103_INF.Location = New System.Drawing.Point(144, 125)
        TrckBr_IEC103_INF.Maximum = 65535
        TrckBr_IEC103_INF.Name = "TrckBr_IEC103_INF"
        TrckBr_IEC103_INF.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC103_INF.TabIndex = 40
        TrckBr_IEC103_INF.TickFrequency = 5
        TrckBr_IEC103_INF.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC103_INF
        '
        Lbl_IEC103_INF.AutoSize = True
        Lbl_IEC103_INF.Location = New System.Drawing.Point(24, 127)
        Lbl_IEC103_INF.Name = "Lbl_IEC103_INF"
        Lbl_IEC103_INF.Size = New System.Drawing.Size(63, 13)
        Lbl_IEC103_INF.TabIndex = 42
        Lbl_IEC103_INF.Text = "INF (MEAS)"
        Lbl_IEC103_INF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC103_INF
        '
        NumUpDwn_IEC103_INF.Location = New System.Drawing.Point(414, 125)
        NumUpDwn_IEC103_INF.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        NumUpDwn_IEC103_INF.Name = "NumUpDwn_IEC103_INF"
        NumUpDwn_IEC103_INF.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC103_INF.TabIndex = 41
        NumUpDwn_IEC103_INF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC103_FUN
        '
        TrckBr_IEC103_FUN.AutoSize = False
        TrckBr_IEC103_FUN.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC103_FUN.Location = New System.Drawing.Point(144, 91)
        TrckBr_IEC103_FUN.Maximum = 255
        TrckBr_IEC103_FUN.Name = "TrckBr_IEC103_FUN"
        TrckBr_IEC103_FUN.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC103_FUN.TabIndex = 37
        TrckBr_IEC103_FUN.TickFrequency = 5
        TrckBr_IEC103_FUN.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC103_FUN
        '
        Lbl_IEC103_FUN.AutoSize = True
        Lbl_IEC103_FUN.Location = New System.Drawing.Point(24, 93)
        Lbl_IEC103_FUN.Name = "Lbl_IEC103_FUN"
        Lbl_IEC103_FUN.Size = New System.Drawing.Size(68, 13)
        Lbl_IEC103_FUN.TabIndex = 39
        Lbl_IEC103_FUN.Text = "FUN (MEAS)"
        Lbl_IEC103_FUN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC103_FUN
        '
        NumUpDwn_IEC103_FUN.Location = New System.Drawing.Point(414, 91)
        NumUpDwn_IEC103_FUN.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NumUpDwn_IEC103_FUN.Name = "NumUpDwn_IEC103_FUN"
        NumUpDwn_IEC103_FUN.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC103_FUN.TabIndex = 38
        NumUpDwn_IEC103_FUN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC103_PER
        '
        TrckBr_IEC103_PER.AutoSize = False
        TrckBr_IEC103_PER.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC103_PER.Location = New System.Drawing.Point(144, 57)
        TrckBr_IEC103_PER.Maximum = 65535
        TrckBr_IEC103_PER.Name = "TrckBr_IEC103_PER"
        TrckBr_IEC103_PER.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC103_PER.TabIndex = 34
        TrckBr_IEC103_PER.TickFrequency = 5
        TrckBr_IEC103_PER.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC103_PER
        '
        Lbl_IEC103_PER.AutoSize = True
        Lbl_IEC103_PER.Location = New System.Drawing.Point(24, 59)
        Lbl_IEC103_PER.Name = "Lbl_IEC103_PER"
        Lbl_IEC103_PER.Size = New System.Drawing.Size(29, 13)
        Lbl_IEC103_PER.TabIndex = 36
        Lbl_IEC103_PER.Text = "PER"
        Lbl_IEC103_PER.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC103_PER
        '
        NumUpDwn_IEC103_PER.Location = New System.Drawing.Point(414, 57)
        NumUpDwn_IEC103_PER.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        NumUpDwn_IEC103_PER.Name = "NumUpDwn_IEC103_PER"
        NumUpDwn_IEC103_PER.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC103_PER.TabIndex = 35
        NumUpDwn_IEC103_PER.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC103_CA
        '
        TrckBr_IEC103_CA.AutoSize = False
        TrckBr_IEC103_CA.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC103_CA.Location = New System.Drawing.Point(144, 23)
        TrckBr_IEC103_CA.Maximum = 255
        TrckBr_IEC103_CA.Name = "TrckBr_IEC103_CA"
        TrckBr_IEC103_CA.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC103_CA.TabIndex = 31
        TrckBr_IEC103_CA.TickFrequency = 5
        TrckBr_IEC103_CA.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC103_CA
        '
        Lbl_IEC103_CA.AutoSize = True
        Lbl_IEC103_CA.Location = New System.Drawing.Point(24, 25)
        Lbl_IEC103_CA.Name = "Lbl_IEC103_CA"
        Lbl_IEC103_CA.Size = New System.Drawing.Size(21, 13)
        Lbl_IEC103_CA.TabIndex = 33
        Lbl_IEC103_CA.Text = "CA"
        Lbl_IEC103_CA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC103_CA
        '
        NumUpDwn_IEC103_CA.Location = New System.Drawing.Point(414, 23)
        NumUpDwn_IEC103_CA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NumUpDwn_IEC103_CA.Name = "NumUpDwn_IEC103_CA"
        NumUpDwn_IEC103_CA.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC103_CA.TabIndex = 32
        NumUpDwn_IEC103_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPg_Protection103
        '
        TabPg_Protection103.AutoScroll = True
        TabPg_Protection103.Location = New System.Drawing.Point(4, 22)
        TabPg_Protection103.Name = "TabPg_Protection103"
        TabPg_Protection103.Padding = New System.Windows.Forms.Padding(3)
        TabPg_Protection103.Size = New System.Drawing.Size(1134, 683)
        TabPg_Protection103.TabIndex = 1
        TabPg_Protection103.Text = "Protection"
        TabPg_Protection103.UseVisualStyleBackColor = True
        '
        'TabPg_Command103
        '
        TabPg_Command103.AutoScroll = True
        TabPg_Command103.Location = New System.Drawing.Point(4, 22)
        TabPg_Command103.Name = "TabPg_Command103"
        TabPg_Command103.Size = New System.Drawing.Size(1134, 683)
        TabPg_Command103.TabIndex = 2
        TabPg_Command103.Text = "Command"
        TabPg_Command103.UseVisualStyleBackColor = True
        '
        'Pnl_IEC104
        '
        Pnl_IEC104.Controls.Add(Tab_IEC104)
        Pnl_IEC104.Dock = System.Windows.Forms.DockStyle.Fill
        Pnl_IEC104.Location = New System.Drawing.Point(0, 0)
        Pnl_IEC104.Name = "Pnl_IEC104"
        Pnl_IEC104.Size = New System.Drawing.Size(1142, 709)
        Pnl_IEC104.TabIndex = 3
        '
        'Tab_IEC104
        '
        Tab_IEC104.Controls.Add(TabPg_CommonSettings)
        Tab_IEC104.Controls.Add(TabPg_Measurement)
        Tab_IEC104.Controls.Add(TabPg_Protection)
        Tab_IEC104.Controls.Add(TabPg_Extra)
        Tab_IEC104.Controls.Add(TabPg_Command)
        Tab_IEC104.Dock = System.Windows.Forms.DockStyle.Fill
        Tab_IEC104.Location = New System.Drawing.Point(0, 0)
        Tab_IEC104.Name = "Tab_IEC104"
        Tab_IEC104.SelectedIndex = 0
        Tab_IEC104.Size = New System.Drawing.Size(1142, 709)
        Tab_IEC104.TabIndex = 0
        '
        'TabPg_CommonSettings
        '
        TabPg_CommonSettings.Controls.Add(GrpBx_CommonSettings)
        TabPg_CommonSettings.Location = New System.Drawing.Point(4, 22)
        TabPg_CommonSettings.Name = "TabPg_CommonSettings"
        TabPg_CommonSettings.Padding = New System.Windows.Forms.Padding(3)
        TabPg_CommonSettings.Size = New System.Drawing.Size(1134, 683)
        TabPg_CommonSettings.TabIndex = 0
        TabPg_CommonSettings.Text = "Common Settings"
        TabPg_CommonSettings.UseVisualStyleBackColor = True
        '
        'GrpBx_CommonSettings
        '
        GrpBx_CommonSettings.Controls.Add(CmbBx_IEC104_TimeType)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_TimeType)
        GrpBx_CommonSettings.Controls.Add(CmbBx_IEC104_TimeTag)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_TimeTag)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_SboTimeout_Unt)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_DeadBand_Unt)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_Period_Unt)
        GrpBx_CommonSettings.Controls.Add(TrckBr_IEC104_SboTimeout)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_SboTimeout)
        GrpBx_CommonSettings.Controls.Add(NumUpDwn_IEC104_SboTimeout)
        GrpBx_CommonSettings.Controls.Add(TrckBr_IEC104_DeadBand)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_DeadBand)
        GrpBx_CommonSettings.Controls.Add(NumUpDwn_IEC104_DeadBand)
        GrpBx_CommonSettings.Controls.Add(TrckBr_IEC104_Period)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_Period)
        GrpBx_CommonSettings.Controls.Add(NumUpDwn_IEC104_Period)
        GrpBx_CommonSettings.Controls.Add(TrckBr_IEC104_IOA3)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_IOA3)
        GrpBx_CommonSettings.Controls.Add(NumUpDwn_IEC104_IOA3)
        GrpBx_CommonSettings.Controls.Add(TrckBr_IEC104_CA1)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_CA1)
        GrpBx_CommonSettings.Controls.Add(NumUpDwn_IEC104_CA1)
        GrpBx_CommonSettings.Controls.Add(TrckBr_IEC104_CA2)
        GrpBx_CommonSettings.Controls.Add(Lbl_IEC104_CA2)
        GrpBx_CommonSettings.Controls.Add(NumUpDwn_IEC104_CA2)
        GrpBx_CommonSettings.Location = New System.Drawing.Point(20, 15)
        GrpBx_CommonSettings.Name = "GrpBx_CommonSettings"
        GrpBx_CommonSettings.Size = New System.Drawing.Size(800, 313)
        GrpBx_CommonSettings.TabIndex = 0
        GrpBx_CommonSettings.TabStop = False
        GrpBx_CommonSettings.Text = "Common Settings"
        '
        'CmbBx_IEC104_TimeType
        '
        CmbBx_IEC104_TimeType.DisplayMember = "0"
        CmbBx_IEC104_TimeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CmbBx_IEC104_TimeType.FormattingEnabled = True
        CmbBx_IEC104_TimeType.Items.AddRange(New Object() {"UTC", "Local"})
        CmbBx_IEC104_TimeType.Location = New System.Drawing.Point(151, 267)
        CmbBx_IEC104_TimeType.Name = "CmbBx_IEC104_TimeType"
        CmbBx_IEC104_TimeType.Size = New System.Drawing.Size(120, 21)
        CmbBx_IEC104_TimeType.TabIndex = 78
        '
        'Lbl_IEC104_TimeType
        '
        Lbl_IEC104_TimeType.AutoSize = True
        Lbl_IEC104_TimeType.Location = New System.Drawing.Point(24, 271)
        Lbl_IEC104_TimeType.Name = "Lbl_IEC104_TimeType"
        Lbl_IEC104_TimeType.Size = New System.Drawing.Size(64, 13)
        Lbl_IEC104_TimeType.TabIndex = 79
        Lbl_IEC104_TimeType.Text = "TIME TYPE"
        Lbl_IEC104_TimeType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_IEC104_TimeTag
        '
        CmbBx_IEC104_TimeTag.DisplayMember = "0"
        CmbBx_IEC104_TimeTag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CmbBx_IEC104_TimeTag.FormattingEnabled = True
        CmbBx_IEC104_TimeTag.Items.AddRange(New Object() {"None", "CP24Time2a", "CP56Time2a"})
        CmbBx_IEC104_TimeTag.Location = New System.Drawing.Point(151, 230)
        CmbBx_IEC104_TimeTag.Name = "CmbBx_IEC104_TimeTag"
        CmbBx_IEC104_TimeTag.Size = New System.Drawing.Size(120, 21)
        CmbBx_IEC104_TimeTag.TabIndex = 76
        '
        'Lbl_IEC104_TimeTag
        '
        Lbl_IEC104_TimeTag.AutoSize = True
        Lbl_IEC104_TimeTag.Location = New System.Drawing.Point(24, 234)
        Lbl_IEC104_TimeTag.Name = "Lbl_IEC104_TimeTag"
        Lbl_IEC104_TimeTag.Size = New System.Drawing.Size(58, 13)
        Lbl_IEC104_TimeTag.TabIndex = 77
        Lbl_IEC104_TimeTag.Text = "TIME TAG"
        Lbl_IEC104_TimeTag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_IEC104_SboTimeout_Unt
        '
        Lbl_IEC104_SboTimeout_Unt.AutoSize = True
        Lbl_IEC104_SboTimeout_Unt.Location = New System.Drawing.Point(499, 194)
        Lbl_IEC104_SboTimeout_Unt.Name = "Lbl_IEC104_SboTimeout_Unt"
        Lbl_IEC104_SboTimeout_Unt.Size = New System.Drawing.Size(24, 13)
        Lbl_IEC104_SboTimeout_Unt.TabIndex = 51
        Lbl_IEC104_SboTimeout_Unt.Text = "sec"
        Lbl_IEC104_SboTimeout_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_IEC104_DeadBand_Unt
        '
        Lbl_IEC104_DeadBand_Unt.AutoSize = True
        Lbl_IEC104_DeadBand_Unt.Location = New System.Drawing.Point(499, 163)
        Lbl_IEC104_DeadBand_Unt.Name = "Lbl_IEC104_DeadBand_Unt"
        Lbl_IEC104_DeadBand_Unt.Size = New System.Drawing.Size(15, 13)
        Lbl_IEC104_DeadBand_Unt.TabIndex = 50
        Lbl_IEC104_DeadBand_Unt.Text = "%"
        Lbl_IEC104_DeadBand_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_IEC104_Period_Unt
        '
        Lbl_IEC104_Period_Unt.AutoSize = True
        Lbl_IEC104_Period_Unt.Location = New System.Drawing.Point(499, 127)
        Lbl_IEC104_Period_Unt.Name = "Lbl_IEC104_Period_Unt"
        Lbl_IEC104_Period_Unt.Size = New System.Drawing.Size(24, 13)
        Lbl_IEC104_Period_Unt.TabIndex = 49
        Lbl_IEC104_Period_Unt.Text = "sec"
        Lbl_IEC104_Period_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrckBr_IEC104_SboTimeout
        '
        TrckBr_IEC104_SboTimeout.AutoSize = False
        TrckBr_IEC104_SboTimeout.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC104_SboTimeout.Location = New System.Drawing.Point(144, 193)
        TrckBr_IEC104_SboTimeout.Maximum = 65535
        TrckBr_IEC104_SboTimeout.Name = "TrckBr_IEC104_SboTimeout"
        TrckBr_IEC104_SboTimeout.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC104_SboTimeout.TabIndex = 46
        TrckBr_IEC104_SboTimeout.TickFrequency = 5
        TrckBr_IEC104_SboTimeout.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC104_SboTimeout
        '
        Lbl_IEC104_SboTimeout.AutoSize = True
        Lbl_IEC104_SboTimeout.Location = New System.Drawing.Point(24, 195)
        Lbl_IEC104_SboTimeout.Name = "Lbl_IEC104_SboTimeout"
        Lbl_IEC104_SboTimeout.Size = New System.Drawing.Size(81, 13)
        Lbl_IEC104_SboTimeout.TabIndex = 48
        Lbl_IEC104_SboTimeout.Text = "SBO TIMEOUT"
        Lbl_IEC104_SboTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC104_SboTimeout
        '
        NumUpDwn_IEC104_SboTimeout.Location = New System.Drawing.Point(414, 193)
        NumUpDwn_IEC104_SboTimeout.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        NumUpDwn_IEC104_SboTimeout.Name = "NumUpDwn_IEC104_SboTimeout"
        NumUpDwn_IEC104_SboTimeout.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC104_SboTimeout.TabIndex = 47
        NumUpDwn_IEC104_SboTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC104_DeadBand
        '
        TrckBr_IEC104_DeadBand.AutoSize = False
        TrckBr_IEC104_DeadBand.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC104_DeadBand.Location = New System.Drawing.Point(144, 159)
        TrckBr_IEC104_DeadBand.Maximum = 100
        TrckBr_IEC104_DeadBand.Name = "TrckBr_IEC104_DeadBand"
        TrckBr_IEC104_DeadBand.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC104_DeadBand.TabIndex = 43
        TrckBr_IEC104_DeadBand.TickFrequency = 5
        TrckBr_IEC104_DeadBand.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC104_DeadBand
        '
        Lbl_IEC104_DeadBand.AutoSize = True
        Lbl_IEC104_DeadBand.Location = New System.Drawing.Point(24, 161)
        Lbl_IEC104_DeadBand.Name = "Lbl_IEC104_DeadBand"
        Lbl_IEC104_DeadBand.Size = New System.Drawing.Size(67, 13)
        Lbl_IEC104_DeadBand.TabIndex = 45
        Lbl_IEC104_DeadBand.Text = "DEADBAND"
        Lbl_IEC104_DeadBand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC104_DeadBand
        '
        NumUpDwn_IEC104_DeadBand.Location = New System.Drawing.Point(414, 159)
        NumUpDwn_IEC104_DeadBand.Name = "NumUpDwn_IEC104_DeadBand"
        NumUpDwn_IEC104_DeadBand.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC104_DeadBand.TabIndex = 44
        NumUpDwn_IEC104_DeadBand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC104_Period
        '
        TrckBr_IEC104_Period.AutoSize = False
        TrckBr_IEC104_Period.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC104_Period.Location = New System.Drawing.Point(144, 125)
        TrckBr_IEC104_Period.Maximum = 65535
        TrckBr_IEC104_Period.Name = "TrckBr_IEC104_Period"
        TrckBr_IEC104_Period.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC104_Period.TabIndex = 40
        TrckBr_IEC104_Period.TickFrequency = 5
        TrckBr_IEC104_Period.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC104_Period
        '
        Lbl_IEC104_Period.AutoSize = True
        Lbl_IEC104_Period.Location = New System.Drawing.Point(24, 127)
        Lbl_IEC104_Period.Name = "Lbl_IEC104_Period"
        Lbl_IEC104_Period.Size = New System.Drawing.Size(48, 13)
        Lbl_IEC104_Period.TabIndex = 42
        Lbl_IEC104_Period.Text = "PERIOD"
        Lbl_IEC104_Period.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC104_Period
        '
        NumUpDwn_IEC104_Period.Location = New System.Drawing.Point(414, 125)
        NumUpDwn_IEC104_Period.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        NumUpDwn_IEC104_Period.Name = "NumUpDwn_IEC104_Period"
        NumUpDwn_IEC104_Period.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC104_Period.TabIndex = 41
        NumUpDwn_IEC104_Period.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC104_IOA3
        '
        TrckBr_IEC104_IOA3.AutoSize = False
        TrckBr_IEC104_IOA3.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC104_IOA3.Location = New System.Drawing.Point(144, 91)
        TrckBr_IEC104_IOA3.Maximum = 255
        TrckBr_IEC104_IOA3.Name = "TrckBr_IEC104_IOA3"
        TrckBr_IEC104_IOA3.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC104_IOA3.TabIndex = 37
        TrckBr_IEC104_IOA3.TickFrequency = 5
        TrckBr_IEC104_IOA3.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC104_IOA3
        '
        Lbl_IEC104_IOA3.AutoSize = True
        Lbl_IEC104_IOA3.Location = New System.Drawing.Point(24, 93)
        Lbl_IEC104_IOA3.Name = "Lbl_IEC104_IOA3"
        Lbl_IEC104_IOA3.Size = New System.Drawing.Size(31, 13)
        Lbl_IEC104_IOA3.TabIndex = 39
        Lbl_IEC104_IOA3.Text = "IOA3"
        Lbl_IEC104_IOA3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC104_IOA3
        '
        NumUpDwn_IEC104_IOA3.Location = New System.Drawing.Point(414, 91)
        NumUpDwn_IEC104_IOA3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NumUpDwn_IEC104_IOA3.Name = "NumUpDwn_IEC104_IOA3"
        NumUpDwn_IEC104_IOA3.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_IEC104_IOA3.TabIndex = 38
        NumUpDwn_IEC104_IOA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC104_CA1
        '
        TrckBr_IEC104_CA1.AutoSize = False
        TrckBr_IEC104_CA1.BackColor = System.Drawing.SystemColors.Window
        TrckBr_IEC104_CA1.Location = New System.Drawing.Point(144, 57)
        TrckBr_IEC104_CA1.Maximum = 255
        TrckBr_IEC104_CA1.Name = "TrckBr_IEC104_CA1"
        TrckBr_IEC104_CA1.Size = New System.Drawing.Size(260, 25)
        TrckBr_IEC104_CA1.TabIndex = 34
        TrckBr_IEC104_CA1.TickFrequency = 5
        TrckBr_IEC104_CA1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC104_CA1
        '
        Lbl_IEC104_CA1.AutoSize = True
        Lbl_IEC104_CA1.Location = New System.Drawing.Point(24, 59)
        Lbl_IEC104_CA1.Name = "Lbl_IEC104_CA1"
        Lbl_IEC104_CA1.Size = New System.Drawing.Size(27, 13)
        Lbl_IEC104_CA1.TabIndex = 36
        Lbl_IEC104_CA1.Text = "CA1"
        Lbl_IEC104_CA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC104_CA1
        '
        NumUpDwn_IEC104_CA1.Location = New System.Drawing.Point(414, 57)
    End Sub

End Class
End Namespace
