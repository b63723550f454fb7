Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_DK45MKII))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Lbl_Output_stt_4.Name = "Lbl_Output_stt_4"
        Lbl_Output_stt_4.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_stt_4.TabIndex = 78
        Lbl_Output_stt_4.Text = "N/A"
        Lbl_Output_stt_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_3
        '
        Lbl_Output_stt_3.BackColor = System.Drawing.Color.White
        Lbl_Output_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_stt_3.ForeColor = System.Drawing.Color.Black
        Lbl_Output_stt_3.Location = New System.Drawing.Point(480, 115)
        Lbl_Output_stt_3.Name = "Lbl_Output_stt_3"
        Lbl_Output_stt_3.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_stt_3.TabIndex = 77
        Lbl_Output_stt_3.Text = "N/A"
        Lbl_Output_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_4
        '
        Lbl_Output_fnc_4.BackColor = System.Drawing.Color.White
        Lbl_Output_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_fnc_4.ForeColor = System.Drawing.Color.Black
        Lbl_Output_fnc_4.Location = New System.Drawing.Point(170, 150)
        Lbl_Output_fnc_4.Name = "Lbl_Output_fnc_4"
        Lbl_Output_fnc_4.Size = New System.Drawing.Size(300, 30)
        Lbl_Output_fnc_4.TabIndex = 76
        Lbl_Output_fnc_4.Text = "Digital Output"
        Lbl_Output_fnc_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_3
        '
        Lbl_Output_fnc_3.BackColor = System.Drawing.Color.White
        Lbl_Output_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_fnc_3.ForeColor = System.Drawing.Color.Black
        Lbl_Output_fnc_3.Location = New System.Drawing.Point(170, 115)
        Lbl_Output_fnc_3.Name = "Lbl_Output_fnc_3"
        Lbl_Output_fnc_3.Size = New System.Drawing.Size(300, 30)
        Lbl_Output_fnc_3.TabIndex = 75
        Lbl_Output_fnc_3.Text = "Digital Output"
        Lbl_Output_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_4
        '
        Lbl_Output_No_4.BackColor = System.Drawing.Color.White
        Lbl_Output_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_No_4.ForeColor = System.Drawing.Color.Black
        Lbl_Output_No_4.Location = New System.Drawing.Point(10, 150)
        Lbl_Output_No_4.Name = "Lbl_Output_No_4"
        Lbl_Output_No_4.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_No_4.TabIndex = 74
        Lbl_Output_No_4.Text = "4"
        Lbl_Output_No_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_3
        '
        Lbl_Output_No_3.BackColor = System.Drawing.Color.White
        Lbl_Output_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_No_3.ForeColor = System.Drawing.Color.Black
        Lbl_Output_No_3.Location = New System.Drawing.Point(10, 115)
        Lbl_Output_No_3.Name = "Lbl_Output_No_3"
        Lbl_Output_No_3.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_No_3.TabIndex = 73
        Lbl_Output_No_3.Text = "3"
        Lbl_Output_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_2
        '
        Lbl_Output_stt_2.BackColor = System.Drawing.Color.White
        Lbl_Output_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_stt_2.ForeColor = System.Drawing.Color.Black
        Lbl_Output_stt_2.Location = New System.Drawing.Point(479, 79)
        Lbl_Output_stt_2.Name = "Lbl_Output_stt_2"
        Lbl_Output_stt_2.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_stt_2.TabIndex = 72
        Lbl_Output_stt_2.Text = "N/A"
        Lbl_Output_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_1
        '
        Lbl_Output_stt_1.BackColor = System.Drawing.Color.White
        Lbl_Output_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_stt_1.ForeColor = System.Drawing.Color.Black
        Lbl_Output_stt_1.Location = New System.Drawing.Point(479, 44)
        Lbl_Output_stt_1.Name = "Lbl_Output_stt_1"
        Lbl_Output_stt_1.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_stt_1.TabIndex = 71
        Lbl_Output_stt_1.Text = "N/A"
        Lbl_Output_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_2
        '
        Lbl_Output_fnc_2.BackColor = System.Drawing.Color.White
        Lbl_Output_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_fnc_2.ForeColor = System.Drawing.Color.Black
        Lbl_Output_fnc_2.Location = New System.Drawing.Point(169, 79)
        Lbl_Output_fnc_2.Name = "Lbl_Output_fnc_2"
        Lbl_Output_fnc_2.Size = New System.Drawing.Size(300, 30)
        Lbl_Output_fnc_2.TabIndex = 60
        Lbl_Output_fnc_2.Text = "Digital Output"
        Lbl_Output_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_1
        '
        Lbl_Output_fnc_1.BackColor = System.Drawing.Color.White
        Lbl_Output_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_fnc_1.ForeColor = System.Drawing.Color.Black
        Lbl_Output_fnc_1.Location = New System.Drawing.Point(169, 44)
        Lbl_Output_fnc_1.Name = "Lbl_Output_fnc_1"
        Lbl_Output_fnc_1.Size = New System.Drawing.Size(300, 30)
        Lbl_Output_fnc_1.TabIndex = 59
        Lbl_Output_fnc_1.Text = "Digital Output"
        Lbl_Output_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_2
        '
        Lbl_Output_No_2.BackColor = System.Drawing.Color.White
        Lbl_Output_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_No_2.ForeColor = System.Drawing.Color.Black
        Lbl_Output_No_2.Location = New System.Drawing.Point(9, 79)
        Lbl_Output_No_2.Name = "Lbl_Output_No_2"
        Lbl_Output_No_2.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_No_2.TabIndex = 48
        Lbl_Output_No_2.Text = "2"
        Lbl_Output_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_1
        '
        Lbl_Output_No_1.BackColor = System.Drawing.Color.White
        Lbl_Output_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Output_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Output_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Output_No_1.ForeColor = System.Drawing.Color.Black
        Lbl_Output_No_1.Location = New System.Drawing.Point(9, 44)
        Lbl_Output_No_1.Name = "Lbl_Output_No_1"
        Lbl_Output_No_1.Size = New System.Drawing.Size(150, 30)
        Lbl_Output_No_1.TabIndex = 47
        Lbl_Output_No_1.Text = "1"
        Lbl_Output_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label345
        '
        Label345.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Label345.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label345.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label345.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label345.ForeColor = System.Drawing.Color.Black
        Label345.Location = New System.Drawing.Point(479, 9)
        Label345.Name = "Label345"
        Label345.Size = New System.Drawing.Size(150, 30)
        Label345.TabIndex = 45
        Label345.Text = "State"
        Label345.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label346
        '
        Label346.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Label346.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label346.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label346.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label346.ForeColor = System.Drawing.Color.Black
        Label346.Location = New System.Drawing.Point(169, 9)
        Label346.Name = "Label346"
        Label346.Size = New System.Drawing.Size(300, 30)
        Label346.TabIndex = 44
        Label346.Text = "Function Name"
        Label346.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label347
        '
        Label347.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Label347.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label347.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label347.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label347.ForeColor = System.Drawing.Color.Black
        Label347.Location = New System.Drawing.Point(9, 9)
        Label347.Name = "Label347"
        Label347.Size = New System.Drawing.Size(150, 30)
        Label347.TabIndex = 43
        Label347.Text = "Output Number"
        Label347.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Alarms
        '
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Cap_Wrn)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Val_Wrn)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Cap_Alarm)
        TabPg_Alarms.Controls.Add(Lbl_Alarm_Val_Alarm)
        TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        TabPg_Alarms.Name = "TabPg_Alarms"
        TabPg_Alarms.Size = New System.Drawing.Size(1058, 651)
        TabPg_Alarms.TabIndex = 3
        TabPg_Alarms.Text = "Alarms"
        TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(19, 302)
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
        Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(19, 332)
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
        Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(19, 51)
        Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
        Lbl_Alarm_Val_Alarm.TabIndex = 12
        Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Counters
        '
        TabPg_Counters.Controls.Add(Btn_Counters_ServicesAll_Reset)
        TabPg_Counters.Controls.Add(Label2)
        TabPg_Counters.Controls.Add(TableLayoutPanel6)
        TabPg_Counters.Controls.Add(Label1)
        TabPg_Counters.Controls.Add(TableLayoutPanel5)
        TabPg_Counters.Location = New System.Drawing.Point(4, 22)
        TabPg_Counters.Name = "TabPg_Counters"
        TabPg_Counters.Size = New System.Drawing.Size(1058, 651)
        TabPg_Counters.TabIndex = 7
        TabPg_Counters.Text = "Counters"
        TabPg_Counters.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServicesAll_Reset
        '
        Btn_Counters_ServicesAll_Reset.Location = New System.Drawing.Point(19, 393)
        Btn_Counters_ServicesAll_Reset.Name = "Btn_Counters_ServicesAll_Reset"
        Btn_Counters_ServicesAll_Reset.Size = New System.Drawing.Size(235, 23)
        Btn_Counters_ServicesAll_Reset.TabIndex = 25
        Btn_Counters_ServicesAll_Reset.Text = "RESET ALL SERVICES"
        Btn_Counters_ServicesAll_Reset.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label2.Location = New System.Drawing.Point(370, 22)
        Label2.Margin = New System.Windows.Forms.Padding(3)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(300, 25)
        Label2.TabIndex = 24
        Label2.Text = "Counters"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel6.ColumnCount = 2
        TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        TableLayoutPanel6.Controls.Add(UsrCnt_RunHour, 0, 0)
        TableLayoutPanel6.Controls.Add(Btn_Counters_RunHour_Reset, 1, 0)
        TableLayoutPanel6.Controls.Add(Btn_Counters_MotorStarHour_Reset, 1, 2)
        TableLayoutPanel6.Controls.Add(Btn_Counters_LoadHour_Reset, 1, 1)
        TableLayoutPanel6.Controls.Add(UsrCnt_LoadHour, 0, 1)
        TableLayoutPanel6.Controls.Add(UsrCnt_MotorStrHour, 0, 2)
        TableLayoutPanel6.Location = New System.Drawing.Point(370, 49)
        TableLayoutPanel6.Name = "TableLayoutPanel6"
        TableLayoutPanel6.RowCount = 5
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel6.Size = New System.Drawing.Size(300, 338)
        TableLayoutPanel6.TabIndex = 23
        '
        'Btn_Counters_RunHour_Reset
        '
        Btn_Counters_RunHour_Reset.Location = New System.Drawing.Point(212, 4)
        Btn_Counters_RunHour_Reset.Name = "Btn_Counters_RunHour_Reset"
        Btn_Counters_RunHour_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_RunHour_Reset.TabIndex = 8
        Btn_Counters_RunHour_Reset.Text = "RESET"
        Btn_Counters_RunHour_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_MotorStarHour_Reset
        '
        Btn_Counters_MotorStarHour_Reset.Location = New System.Drawing.Point(212, 136)
        Btn_Counters_MotorStarHour_Reset.Name = "Btn_Counters_MotorStarHour_Reset"
        Btn_Counters_MotorStarHour_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_MotorStarHour_Reset.TabIndex = 8
        Btn_Counters_MotorStarHour_Reset.Text = "RESET"
        Btn_Counters_MotorStarHour_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_LoadHour_Reset
        '
        Btn_Counters_LoadHour_Reset.Location = New System.Drawing.Point(212, 70)
        Btn_Counters_LoadHour_Reset.Name = "Btn_Counters_LoadHour_Reset"
        Btn_Counters_LoadHour_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_LoadHour_Reset.TabIndex = 8
        Btn_Counters_LoadHour_Reset.Text = "RESET"
        Btn_Counters_LoadHour_Reset.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label1.Location = New System.Drawing.Point(19, 22)
        Label1.Margin = New System.Windows.Forms.Padding(3)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(300, 25)
        Label1.TabIndex = 22
        Label1.Text = "Services"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel5.ColumnCount = 2
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        TableLayoutPanel5.Controls.Add(UsrCnt_ServiceE, 0, 4)
        TableLayoutPanel5.Controls.Add(UsrCnt_ServiceA, 0, 0)
        TableLayoutPanel5.Controls.Add(Btn_Counters_ServA_Reset, 1, 0)
        TableLayoutPanel5.Controls.Add(Btn_Counters_ServD_Reset, 1, 3)
        TableLayoutPanel5.Controls.Add(Btn_Counters_ServC_Reset, 1, 2)
        TableLayoutPanel5.Controls.Add(Btn_Counters_ServB_Reset, 1, 1)
        TableLayoutPanel5.Controls.Add(UsrCnt_ServiceB, 0, 1)
        TableLayoutPanel5.Controls.Add(UsrCnt_ServiceC, 0, 2)
        TableLayoutPanel5.Controls.Add(UsrCnt_ServiceD, 0, 3)
        TableLayoutPanel5.Controls.Add(Btn_Counters_ServE_Reset, 1, 4)
        TableLayoutPanel5.Location = New System.Drawing.Point(19, 49)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 5
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel5.Size = New System.Drawing.Size(300, 338)
        TableLayoutPanel5.TabIndex = 21
        '
        'Btn_Counters_ServA_Reset
        '
        Btn_Counters_ServA_Reset.Location = New System.Drawing.Point(212, 4)
        Btn_Counters_ServA_Reset.Name = "Btn_Counters_ServA_Reset"
        Btn_Counters_ServA_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_ServA_Reset.TabIndex = 8
        Btn_Counters_ServA_Reset.Text = "RESET"
        Btn_Counters_ServA_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServD_Reset
        '
        Btn_Counters_ServD_Reset.Location = New System.Drawing.Point(212, 202)
        Btn_Counters_ServD_Reset.Name = "Btn_Counters_ServD_Reset"
        Btn_Counters_ServD_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_ServD_Reset.TabIndex = 8
        Btn_Counters_ServD_Reset.Text = "RESET"
        Btn_Counters_ServD_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServC_Reset
        '
        Btn_Counters_ServC_Reset.Location = New System.Drawing.Point(212, 136)
        Btn_Counters_ServC_Reset.Name = "Btn_Counters_ServC_Reset"
        Btn_Counters_ServC_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_ServC_Reset.TabIndex = 8
        Btn_Counters_ServC_Reset.Text = "RESET"
        Btn_Counters_ServC_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServB_Reset
        '
        Btn_Counters_ServB_Reset.Location = New System.Drawing.Point(212, 70)
        Btn_Counters_ServB_Reset.Name = "Btn_Counters_ServB_Reset"
        Btn_Counters_ServB_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_ServB_Reset.TabIndex = 8
        Btn_Counters_ServB_Reset.Text = "RESET"
        Btn_Counters_ServB_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServE_Reset
        '
        Btn_Counters_ServE_Reset.Location = New System.Drawing.Point(212, 268)
        Btn_Counters_ServE_Reset.Name = "Btn_Counters_ServE_Reset"
        Btn_Counters_ServE_Reset.Size = New System.Drawing.Size(54, 23)
        Btn_Counters_ServE_Reset.TabIndex = 13
        Btn_Counters_ServE_Reset.Text = "RESET"
        Btn_Counters_ServE_Reset.UseVisualStyleBackColor = True
        '
        'TabPg_Eventlog
        '
        TabPg_Eventlog.Controls.Add(Btn_WriteEventsToFile)
        TabPg_Eventlog.Controls.Add(Btn_ReadEventLogFromDevice)
        TabPg_Eventlog.Controls.Add(Dgv_Events)
        TabPg_Eventlog.Location = New System.Drawing.Point(4, 22)
        TabPg_Eventlog.Name = "TabPg_Eventlog"
        TabPg_Eventlog.Size = New System.Drawing.Size(1058, 651)
        TabPg_Eventlog.TabIndex = 5
        TabPg_Eventlog.Text = "Event Log"
        TabPg_Eventlog.UseVisualStyleBackColor = True
        '
        'Btn_WriteEventsToFile
        '
        Btn_WriteEventsToFile.Enabled = False
        Btn_WriteEventsToFile.Location = New System.Drawing.Point(181, 521)
        Btn_WriteEventsToFile.Name = "Btn_WriteEventsToFile"
        Btn_WriteEventsToFile.Size = New System.Drawing.Size(147, 23)
        Btn_WriteEventsToFile.TabIndex = 2
        Btn_WriteEventsToFile.Text = "Write Events To File"
        Btn_WriteEventsToFile.UseVisualStyleBackColor = True
        '
        'Btn_ReadEventLogFromDevice
        '
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_ReadEventLogFromDevice.Location = New System.Drawing.Point(15, 521)
        Btn_ReadEventLogFromDevice.Name = "Btn_ReadEventLogFromDevice"
        Btn_ReadEventLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Btn_ReadEventLogFromDevice.TabIndex = 1
        Btn_ReadEventLogFromDevice.Text = "Read Events From Device"
        Btn_ReadEventLogFromDevice.UseVisualStyleBackColor = True
        '
        'Dgv_Events
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Dgv_Events.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Dgv_Events.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Dgv_Events.DefaultCellStyle = DataGridViewCellStyle2
        Dgv_Events.Location = New System.Drawing.Point(15, 14)
        Dgv_Events.Name = "Dgv_Events"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Dgv_Events.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Dgv_Events.RowsDefaultCellStyle = DataGridViewCellStyle4
        Dgv_Events.RowTemplate.Height = 44
        Dgv_Events.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Dgv_Events.Size = New System.Drawing.Size(960, 484)
        Dgv_Events.TabIndex = 0
        '
        'Pnl_Main
        '
        Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Pnl_Main.Name = "Pnl_Main"
        Pnl_Main.Size = New System.Drawing.Size(1066, 677)
        Pnl_Main.TabIndex = 0
        '
        'Tmr_Scada
        '
        Tmr_Scada.Interval = 500
        '
        'UsrCnt_RunHour
        '
        UsrCnt_RunHour.AutoSize = True
        UsrCnt_RunHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RunHour.CounterName = "R-H"
        UsrCnt_RunHour.CounterValue = "0.0"
        UsrCnt_RunHour.Location = New System.Drawing.Point(4, 4)
        UsrCnt_RunHour.Name = "UsrCnt_RunHour"
        UsrCnt_RunHour.Size = New System.Drawing.Size(201, 59)
        UsrCnt_RunHour.TabIndex = 0
        UsrCnt_RunHour.UnitName = "H"
        '
        'UsrCnt_LoadHour
        '
        UsrCnt_LoadHour.AutoSize = True
        UsrCnt_LoadHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_LoadHour.CounterName = "L-H"
        UsrCnt_LoadHour.CounterValue = "0.0"
        UsrCnt_LoadHour.Location = New System.Drawing.Point(4, 70)
        UsrCnt_LoadHour.Name = "UsrCnt_LoadHour"
        UsrCnt_LoadHour.Size = New System.Drawing.Size(201, 59)
        UsrCnt_LoadHour.TabIndex = 9
        UsrCnt_LoadHour.UnitName = "H"
        '
        'UsrCnt_MotorStrHour
        '
        UsrCnt_MotorStrHour.AutoSize = True
        UsrCnt_MotorStrHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_MotorStrHour.CounterName = "M-S"
        UsrCnt_MotorStrHour.CounterValue = "0.0"
        UsrCnt_MotorStrHour.Location = New System.Drawing.Point(4, 136)
        UsrCnt_MotorStrHour.Name = "UsrCnt_MotorStrHour"
        UsrCnt_MotorStrHour.Size = New System.Drawing.Size(201, 59)
        UsrCnt_MotorStrHour.TabIndex = 10
        UsrCnt_MotorStrHour.UnitName = "H"
        '
        'UsrCnt_ServiceE
        '
        UsrCnt_ServiceE.AutoSize = True
        UsrCnt_ServiceE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_ServiceE.CounterName = "Service E"
        UsrCnt_ServiceE.CounterValue = "0.0"
        UsrCnt_ServiceE.Location = New System.Drawing.Point(4, 268)
        UsrCnt_ServiceE.Name = "UsrCnt_ServiceE"
        UsrCnt_ServiceE.Size = New System.Drawing.Size(201, 64)
        UsrCnt_ServiceE.TabIndex = 12
        UsrCnt_ServiceE.UnitName = "H"
        '
        'UsrCnt_ServiceA
        '
        UsrCnt_ServiceA.AutoSize = True
        UsrCnt_ServiceA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_ServiceA.CounterName = "Service A"
        UsrCnt_ServiceA.CounterValue = "0.0"
        UsrCnt_ServiceA.Location = New System.Drawing.Point(4, 4)
        UsrCnt_ServiceA.Name = "UsrCnt_ServiceA"
        UsrCnt_ServiceA.Size = New System.Drawing.Size(201, 59)
        UsrCnt_ServiceA.TabIndex = 0
        UsrCnt_ServiceA.UnitName = "H"
        '
        'UsrCnt_ServiceB
        '
        UsrCnt_ServiceB.AutoSize = True
        UsrCnt_ServiceB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_ServiceB.CounterName = "Service B"
        UsrCnt_ServiceB.CounterValue = "0.0"
        UsrCnt_ServiceB.Location = New System.Drawing.Point(4, 70)
        UsrCnt_ServiceB.Name = "UsrCnt_ServiceB"
        UsrCnt_ServiceB.Size = New System.Drawing.Size(201, 59)
        UsrCnt_ServiceB.TabIndex = 9
        UsrCnt_ServiceB.UnitName = "H"
        '
        'UsrCnt_ServiceC
        '
        UsrCnt_ServiceC.AutoSize = True
        UsrCnt_ServiceC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_ServiceC.CounterName = "Service C"
        UsrCnt_ServiceC.CounterValue = "0.0"
        UsrCnt_ServiceC.Location = New System.Drawing.Point(4, 136)
        UsrCnt_ServiceC.Name = "UsrCnt_ServiceC"
        UsrCnt_ServiceC.Size = New System.Drawing.Size(201, 59)
        UsrCnt_ServiceC.TabIndex = 10
        UsrCnt_ServiceC.UnitName = "H"
        '
        'UsrCnt_ServiceD
        '
        UsrCnt_ServiceD.AutoSize = True
        UsrCnt_ServiceD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_ServiceD.CounterName = "Service D"
        UsrCnt_ServiceD.CounterValue = "0.0"
        UsrCnt_ServiceD.Location = New System.Drawing.Point(4, 202)
        UsrCnt_ServiceD.Name = "UsrCnt_ServiceD"
        UsrCnt_ServiceD.Size = New System.Drawing.Size(201, 59)
        UsrCnt_ServiceD.TabIndex = 11
        UsrCnt_ServiceD.UnitName = "H"
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Controls.Add(Lbl_Mains_VoltIm, 0, 0)
        TableLayoutPanel1.Controls.Add(Lbl_Mains_AnOutTripPerc, 1, 0)
        TableLayoutPanel1.Controls.Add(Lbl_Mains_Val_VoltImb, 0, 1)
        TableLayoutPanel1.Controls.Add(Lbl_Mains_Val_TripPerc, 1, 1)
        TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel1.Location = New System.Drawing.Point(19, 270)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 2
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(400, 50)
        TableLayoutPanel1.TabIndex = 39
        '
        'Lbl_Mains_VoltIm
        '
        Lbl_Mains_VoltIm.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_VoltIm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_VoltIm.Location = New System.Drawing.Point(4, 1)
        Lbl_Mains_VoltIm.Name = "Lbl_Mains_VoltIm"
        Lbl_Mains_VoltIm.Size = New System.Drawing.Size(192, 23)
        Lbl_Mains_VoltIm.TabIndex = 2
        Lbl_Mains_VoltIm.Text = "Volt Imbalance"
        Lbl_Mains_VoltIm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_AnOutTripPerc
        '
        Lbl_Mains_AnOutTripPerc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_AnOutTripPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_AnOutTripPerc.Location = New System.Drawing.Point(203, 1)
        Lbl_Mains_AnOutTripPerc.Name = "Lbl_Mains_AnOutTripPerc"
        Lbl_Mains_AnOutTripPerc.Size = New System.Drawing.Size(193, 23)
        Lbl_Mains_AnOutTripPerc.TabIndex = 3
        Lbl_Mains_AnOutTripPerc.Text = "Trip Percentage"
        Lbl_Mains_AnOutTripPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_VoltImb
        '
        Lbl_Mains_Val_VoltImb.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_VoltImb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_VoltImb.Location = New System.Drawing.Point(4, 25)
        Lbl_Mains_Val_VoltImb.Name = "Lbl_Mains_Val_VoltImb"
        Lbl_Mains_Val_VoltImb.Size = New System.Drawing.Size(192, 24)
        Lbl_Mains_Val_VoltImb.TabIndex = 9
        Lbl_Mains_Val_VoltImb.Text = "0.0 %"
        Lbl_Mains_Val_VoltImb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_TripPerc
        '
        Lbl_Mains_Val_TripPerc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_TripPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_TripPerc.Location = New System.Drawing.Point(203, 25)
        Lbl_Mains_Val_TripPerc.Name = "Lbl_Mains_Val_TripPerc"
        Lbl_Mains_Val_TripPerc.Size = New System.Drawing.Size(193, 24)
        Lbl_Mains_Val_TripPerc.TabIndex = 10
        Lbl_Mains_Val_TripPerc.Text = "0.0 %"
        Lbl_Mains_Val_TripPerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_VoltImb_AnOutTrpPer
        '
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.BackColor = System.Drawing.Color.CadetBlue
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.Location = New System.Drawing.Point(19, 240)
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.Name = "Lbl_Mains_Cap_VoltImb_AnOutTrpPer"
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.Size = New System.Drawing.Size(400, 25)
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.TabIndex = 40
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.Text = "Voltage Imbalance / An. Out. Trip Percentage"
        Lbl_Mains_Cap_VoltImb_AnOutTrpPer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmGlobalMain_DK45MKII
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1291, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalMain_DK45MKII"
        Me.Text = "Rainbow Plus DK45MKII"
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
        CType(Me.PctrBx_Lcd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Gnrl_Mains.ResumeLayout(False)
        Me.GrpBx_Gnrl_Mains.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.PctrBx_AlrmIcn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Gnrl_KeyBrd.ResumeLayout(False)
        Me.GrpBx_Gnrl_KeyBrd.PerformLayout()
        Me.TabPg_Mains.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TabPg_Time.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.PerformLayout()
        Me.TblLytPnl_Time.ResumeLayout(False)
        Me.TabPg_Engine.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabPg_DigitalIn.ResumeLayout(False)
        Me.Panel_Input_1.ResumeLayout(False)
        Me.TabPg_DigitalOut.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_Counters.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPg_Eventlog.ResumeLayout(False)
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
