Namespace D9001D
Partial Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label80
        '
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(300, 30)
        Me.Label80.TabIndex = 44
        Me.Label80.Text = "Function Name"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(9, 9)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(150, 30)
        Me.Label81.TabIndex = 43
        Me.Label81.Text = "Input Number"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalOut
        '
        Me.TabPg_DigitalOut.Controls.Add(Me.Panel_Output_1)
        Me.TabPg_DigitalOut.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalOut.Name = "TabPg_DigitalOut"
        Me.TabPg_DigitalOut.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_DigitalOut.TabIndex = 8
        Me.TabPg_DigitalOut.Text = "Digital Outputs"
        Me.TabPg_DigitalOut.UseVisualStyleBackColor = True
        '
        'Panel_Output_1
        '
        Me.Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_1)
        Me.Panel_Output_1.Controls.Add(Me.Label345)
        Me.Panel_Output_1.Controls.Add(Me.Label346)
        Me.Panel_Output_1.Controls.Add(Me.Label347)
        Me.Panel_Output_1.Location = New System.Drawing.Point(19, 22)
        Me.Panel_Output_1.Name = "Panel_Output_1"
        Me.Panel_Output_1.Size = New System.Drawing.Size(643, 163)
        Me.Panel_Output_1.TabIndex = 48
        '
        'Lbl_Output_stt_3
        '
        Me.Lbl_Output_stt_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_3.Location = New System.Drawing.Point(480, 115)
        Me.Lbl_Output_stt_3.Name = "Lbl_Output_stt_3"
        Me.Lbl_Output_stt_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_3.TabIndex = 77
        Me.Lbl_Output_stt_3.Text = "N/A"
        Me.Lbl_Output_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_3
        '
        Me.Lbl_Output_fnc_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_3.Location = New System.Drawing.Point(170, 115)
        Me.Lbl_Output_fnc_3.Name = "Lbl_Output_fnc_3"
        Me.Lbl_Output_fnc_3.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_3.TabIndex = 75
        Me.Lbl_Output_fnc_3.Text = "Digital Output"
        Me.Lbl_Output_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_3
        '
        Me.Lbl_Output_No_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_3.Location = New System.Drawing.Point(RqstEvntScd, 115)
        Me.Lbl_Output_No_3.Name = "Lbl_Output_No_3"
        Me.Lbl_Output_No_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_3.TabIndex = 73
        Me.Lbl_Output_No_3.Text = "3"
        Me.Lbl_Output_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_2
        '
        Me.Lbl_Output_stt_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_2.Location = New System.Drawing.Point(479, 79)
        Me.Lbl_Output_stt_2.Name = "Lbl_Output_stt_2"
        Me.Lbl_Output_stt_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_2.TabIndex = 72
        Me.Lbl_Output_stt_2.Text = "N/A"
        Me.Lbl_Output_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_1
        '
        Me.Lbl_Output_stt_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_1.Location = New System.Drawing.Point(479, 44)
        Me.Lbl_Output_stt_1.Name = "Lbl_Output_stt_1"
        Me.Lbl_Output_stt_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_1.TabIndex = 71
        Me.Lbl_Output_stt_1.Text = "N/A"
        Me.Lbl_Output_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_2
        '
        Me.Lbl_Output_fnc_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_2.Location = New System.Drawing.Point(169, 79)
        Me.Lbl_Output_fnc_2.Name = "Lbl_Output_fnc_2"
        Me.Lbl_Output_fnc_2.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_2.TabIndex = 60
        Me.Lbl_Output_fnc_2.Text = "Digital Output"
        Me.Lbl_Output_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_1
        '
        Me.Lbl_Output_fnc_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_1.Location = New System.Drawing.Point(169, 44)
        Me.Lbl_Output_fnc_1.Name = "Lbl_Output_fnc_1"
        Me.Lbl_Output_fnc_1.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_1.TabIndex = 59
        Me.Lbl_Output_fnc_1.Text = "Digital Output"
        Me.Lbl_Output_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_2
        '
        Me.Lbl_Output_No_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_2.Location = New System.Drawing.Point(9, 79)
        Me.Lbl_Output_No_2.Name = "Lbl_Output_No_2"
        Me.Lbl_Output_No_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_2.TabIndex = 48
        Me.Lbl_Output_No_2.Text = "2"
        Me.Lbl_Output_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_1
        '
        Me.Lbl_Output_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Output_No_1.Name = "Lbl_Output_No_1"
        Me.Lbl_Output_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_1.TabIndex = 47
        Me.Lbl_Output_No_1.Text = "1"
        Me.Lbl_Output_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label345
        '
        Me.Label345.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label345.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label345.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label345.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.ForeColor = System.Drawing.Color.Black
        Me.Label345.Location = New System.Drawing.Point(479, 9)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(150, 30)
        Me.Label345.TabIndex = 45
        Me.Label345.Text = "State"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label346
        '
        Me.Label346.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label346.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label346.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label346.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.ForeColor = System.Drawing.Color.Black
        Me.Label346.Location = New System.Drawing.Point(169, 9)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(300, 30)
        Me.Label346.TabIndex = 44
        Me.Label346.Text = "Function Name"
        Me.Label346.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label347
        '
        Me.Label347.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label347.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label347.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label347.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.ForeColor = System.Drawing.Color.Black
        Me.Label347.Location = New System.Drawing.Point(9, 9)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(150, 30)
        Me.Label347.TabIndex = 43
        Me.Label347.Text = "Output Number"
        Me.Label347.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Alarms
        '
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Wrn)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Wrn)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Alarm)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Alarm)
        Me.TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Alarms.Name = "TabPg_Alarms"
        Me.TabPg_Alarms.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Alarms.TabIndex = 3
        Me.TabPg_Alarms.Text = "Alarms"
        Me.TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Me.Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Me.Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(19, 344)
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
        Me.Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(19, 374)
        Me.Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
        Me.Lbl_Alarm_Val_Wrn.Size = New System.Drawing.Size(360, 270)
        Me.Lbl_Alarm_Val_Wrn.TabIndex = 16
        Me.Lbl_Alarm_Val_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_Alarm
        '
        Me.Lbl_Alarm_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Alarm_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Alarm.Location = New System.Drawing.Point(19, 22)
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
        Me.Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(19, 51)
        Me.Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Me.Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 278)
        Me.Lbl_Alarm_Val_Alarm.TabIndex = 12
        Me.Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Counters
        '
        Me.TabPg_Counters.Controls.Add(Me.Label2)
        Me.TabPg_Counters.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPg_Counters.Controls.Add(Me.Label1)
        Me.TabPg_Counters.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPg_Counters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Counters.Name = "TabPg_Counters"
        Me.TabPg_Counters.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Counters.TabIndex = 7
        Me.TabPg_Counters.Text = "Counters"
        Me.TabPg_Counters.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(362, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(322, 25)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Other Counters"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.12772!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.87227!))
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_DcLoadKwhCounter_Reset, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_MnsOn_Reset, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_MnsOff_Reset, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_DcLoadKwhCounter, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_MnsOff, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_MnsOn, 0, 2)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(362, 49)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(322, 338)
        Me.TableLayoutPanel6.TabIndex = 23
        '
        'Btn_Counters_DcLoadKwhCounter_Reset
        '
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Location = New System.Drawing.Point(257, 4)
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Name = "Btn_Counters_DcLoadKwhCounter_Reset"
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_DcLoadKwhCounter_Reset.TabIndex = 8
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Text = "RESET"
        Me.Btn_Counters_DcLoadKwhCounter_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_MnsOn_Reset
        '
        Me.Btn_Counters_MnsOn_Reset.Location = New System.Drawing.Point(257, 136)
        Me.Btn_Counters_MnsOn_Reset.Name = "Btn_Counters_MnsOn_Reset"
        Me.Btn_Counters_MnsOn_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_MnsOn_Reset.TabIndex = 8
        Me.Btn_Counters_MnsOn_Reset.Text = "RESET"
        Me.Btn_Counters_MnsOn_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_MnsOff_Reset
        '
        Me.Btn_Counters_MnsOff_Reset.Location = New System.Drawing.Point(257, 70)
        Me.Btn_Counters_MnsOff_Reset.Name = "Btn_Counters_MnsOff_Reset"
        Me.Btn_Counters_MnsOff_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_MnsOff_Reset.TabIndex = 8
        Me.Btn_Counters_MnsOff_Reset.Text = "RESET"
        Me.Btn_Counters_MnsOff_Reset.UseVisualStyleBackColor = True
        '
        'UsrCnt_DcLoadKwhCounter
        '
        Me.UsrCnt_DcLoadKwhCounter.AutoSize = True
        Me.UsrCnt_DcLoadKwhCounter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_DcLoadKwhCounter.CounterName = "Dc Load Kwh Counter"
        Me.UsrCnt_DcLoadKwhCounter.CounterValue = "0.0"
        Me.UsrCnt_DcLoadKwhCounter.Location = New System.Drawing.Point(4, 4)
        Me.UsrCnt_DcLoadKwhCounter.Name = "UsrCnt_DcLoadKwhCounter"
        Me.UsrCnt_DcLoadKwhCounter.Size = New System.Drawing.Size(246, 59)
        Me.UsrCnt_DcLoadKwhCounter.TabIndex = 9
        Me.UsrCnt_DcLoadKwhCounter.UnitName = "kWh"
        '
        'UsrCnt_MnsOff
        '
        Me.UsrCnt_MnsOff.AutoSize = True
        Me.UsrCnt_MnsOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_MnsOff.CounterName = "Mns Off"
        Me.UsrCnt_MnsOff.CounterValue = "0.0"
        Me.UsrCnt_MnsOff.Location = New System.Drawing.Point(4, 70)
        Me.UsrCnt_MnsOff.Name = "UsrCnt_MnsOff"
        Me.UsrCnt_MnsOff.Size = New System.Drawing.Size(246, 59)
        Me.UsrCnt_MnsOff.TabIndex = RqstEvntScd
        Me.UsrCnt_MnsOff.UnitName = "h"
        '
        'UsrCnt_MnsOn
        '
        Me.UsrCnt_MnsOn.AutoSize = True
        Me.UsrCnt_MnsOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_MnsOn.CounterName = "Mns On"
        Me.UsrCnt_MnsOn.CounterValue = "0.0"
        Me.UsrCnt_MnsOn.Location = New System.Drawing.Point(4, 136)
        Me.UsrCnt_MnsOn.Name = "UsrCnt_MnsOn"
        Me.UsrCnt_MnsOn.Size = New System.Drawing.Size(246, 59)
        Me.UsrCnt_MnsOn.TabIndex = 11
        Me.UsrCnt_MnsOn.UnitName = "h"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Ampere Hour Counters"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_AHload_Reset, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_AHdch_Reset, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_Ahchg_Reset, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_AHload, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_AHchg, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_AHdch, 0, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(19, 49)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(318, 338)
        Me.TableLayoutPanel5.TabIndex = 21
        '
        'Btn_Counters_AHload_Reset
        '
        Me.Btn_Counters_AHload_Reset.Location = New System.Drawing.Point(182, 4)
        Me.Btn_Counters_AHload_Reset.Name = "Btn_Counters_AHload_Reset"
        Me.Btn_Counters_AHload_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_AHload_Reset.TabIndex = 8
        Me.Btn_Counters_AHload_Reset.Text = "RESET"
        Me.Btn_Counters_AHload_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_AHdch_Reset
        '
        Me.Btn_Counters_AHdch_Reset.Location = New System.Drawing.Point(182, 136)
        Me.Btn_Counters_AHdch_Reset.Name = "Btn_Counters_AHdch_Reset"
        Me.Btn_Counters_AHdch_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_AHdch_Reset.TabIndex = 8
        Me.Btn_Counters_AHdch_Reset.Text = "RESET"
        Me.Btn_Counters_AHdch_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_Ahchg_Reset
        '
        Me.Btn_Counters_Ahchg_Reset.Location = New System.Drawing.Point(182, 70)
        Me.Btn_Counters_Ahchg_Reset.Name = "Btn_Counters_Ahchg_Reset"
        Me.Btn_Counters_Ahchg_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_Ahchg_Reset.TabIndex = 8
        Me.Btn_Counters_Ahchg_Reset.Text = "RESET"
        Me.Btn_Counters_Ahchg_Reset.UseVisualStyleBackColor = True
        '
        'UsrCnt_AHload
        '
        Me.UsrCnt_AHload.AutoSize = True
        Me.UsrCnt_AHload.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_AHload.CounterName = "AHload"
        Me.UsrCnt_AHload.CounterValue = "0.0"
        Me.UsrCnt_AHload.Location = New System.Drawing.Point(4, 4)
        Me.UsrCnt_AHload.Name = "UsrCnt_AHload"
        Me.UsrCnt_AHload.Size = New System.Drawing.Size(171, 59)
        Me.UsrCnt_AHload.TabIndex = 9
        Me.UsrCnt_AHload.UnitName = "Ah"
        '
        'UsrCnt_AHchg
        '
        Me.UsrCnt_AHchg.AutoSize = True
        Me.UsrCnt_AHchg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_AHchg.CounterName = "AHchg"
        Me.UsrCnt_AHchg.CounterValue = "0.0"
        Me.UsrCnt_AHchg.Location = New System.Drawing.Point(4, 70)
        Me.UsrCnt_AHchg.Name = "UsrCnt_AHchg"
        Me.UsrCnt_AHchg.Size = New System.Drawing.Size(171, 59)
        Me.UsrCnt_AHchg.TabIndex = RqstEvntScd
        Me.UsrCnt_AHchg.UnitName = "Ah"
        '
        'UsrCnt_AHdch
        '
        Me.UsrCnt_AHdch.AutoSize = True
        Me.UsrCnt_AHdch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_AHdch.CounterName = "AHdch"
        Me.UsrCnt_AHdch.CounterValue = "0.0"
        Me.UsrCnt_AHdch.Location = New System.Drawing.Point(4, 136)
        Me.UsrCnt_AHdch.Name = "UsrCnt_AHdch"
        Me.UsrCnt_AHdch.Size = New System.Drawing.Size(171, 59)
        Me.UsrCnt_AHdch.TabIndex = 11
        Me.UsrCnt_AHdch.UnitName = "Ah"
        '
        'TabPg_Rectifiers
        '
        Me.TabPg_Rectifiers.Controls.Add(Me.Tab_ScadaRectifiers)
        Me.TabPg_Rectifiers.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifiers.Name = "TabPg_Rectifiers"
        Me.TabPg_Rectifiers.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Rectifiers.TabIndex = RqstEvntScd
        Me.TabPg_Rectifiers.Text = "Rectifiers"
        Me.TabPg_Rectifiers.UseVisualStyleBackColor = True
        '
        'Tab_ScadaRectifiers
        '
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier1)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier2)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier3)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier4)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_RectifierAvgTot)
        Me.Tab_ScadaRectifiers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_ScadaRectifiers.Location = New System.Drawing.Point(0, 0)
        Me.Tab_ScadaRectifiers.Name = "Tab_ScadaRectifiers"
        Me.Tab_ScadaRectifiers.SelectedIndex = 0
        Me.Tab_ScadaRectifiers.Size = New System.Drawing.Size(1058, 651)
        Me.Tab_ScadaRectifiers.TabIndex = 0
        '
        'TabPg_Rectifier1
        '
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Cap_Alarm)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Alarm)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_State)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Counter2)
        Me.TabPg_Rectifier1.Controls.Add(Me.Tbl_Rec1_Counter2)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Counter1)
        Me.TabPg_Rectifier1.Controls.Add(Me.Tbl_Rec1_Counter1)
        Me.TabPg_Rectifier1.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_NTC)
        Me.TabPg_Rectifier1.Controls.Add(Me.Label3)
        Me.TabPg_Rectifier1.Controls.Add(Me.Tbl_Rectifier1)
        Me.TabPg_Rectifier1.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifier1.Name = "TabPg_Rectifier1"
        Me.TabPg_Rectifier1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Rectifier1.Size = New System.Drawing.Size(1050, 625)
        Me.TabPg_Rectifier1.TabIndex = 0
        Me.TabPg_Rectifier1.Text = "Rectifier 1"
        Me.TabPg_Rectifier1.UseVisualStyleBackColor = True
        '
        'Lbl_Rec1_Cap_Alarm
        '
        Me.Lbl_Rec1_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Rec1_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Me.Lbl_Rec1_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_Cap_Alarm.Name = "Lbl_Rec1_Cap_Alarm"
        Me.Lbl_Rec1_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Me.Lbl_Rec1_Cap_Alarm.TabIndex = 54
        Me.Lbl_Rec1_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Rec1_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_Val_Alarm
        '
        Me.Lbl_Rec1_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Rec1_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Rec1_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Me.Lbl_Rec1_Val_Alarm.Name = "Lbl_Rec1_Val_Alarm"
        Me.Lbl_Rec1_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Me.Lbl_Rec1_Val_Alarm.TabIndex = 53
        Me.Lbl_Rec1_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_State
        '
        Me.Lbl_Rec1_State.BackColor = System.Drawing.Color.MistyRose
        Me.Lbl_Rec1_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_State.Location = New System.Drawing.Point(20, 377)
        Me.Lbl_Rec1_State.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_State.Name = "Lbl_Rec1_State"
        Me.Lbl_Rec1_State.Size = New System.Drawing.Size(216, 25)
        Me.Lbl_Rec1_State.TabIndex = 52
        Me.Lbl_Rec1_State.Text = "Rectifier-1 State"
        Me.Lbl_Rec1_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_Counter2
        '
        Me.Lbl_Rec1_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec1_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Counter2.Location = New System.Drawing.Point(542, 143)
        Me.Lbl_Rec1_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_Counter2.Name = "Lbl_Rec1_Counter2"
        Me.Lbl_Rec1_Counter2.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec1_Counter2.TabIndex = 51
        Me.Lbl_Rec1_Counter2.Text = "Counters 2"
        Me.Lbl_Rec1_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tbl_Rec1_Counter2
        '
        Me.Tbl_Rec1_Counter2.ColumnCount = 1
        Me.Tbl_Rec1_Counter2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbl_Rec1_Counter2.Controls.Add(Me.UsrCnt_Rec1_DCout, 0, 0)
        Me.Tbl_Rec1_Counter2.Controls.Add(Me.UsrCnt_Rec1_Opert, 0, 1)
        Me.Tbl_Rec1_Counter2.Controls.Add(Me.UsrCnt_Rec1_PowOn, 0, 2)
        Me.Tbl_Rec1_Counter2.Location = New System.Drawing.Point(542, 171)
        Me.Tbl_Rec1_Counter2.Name = "Tbl_Rec1_Counter2"
        Me.Tbl_Rec1_Counter2.RowCount = 3
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter2.Size = New System.Drawing.Size(261, 200)
        Me.Tbl_Rec1_Counter2.TabIndex = 50
        '
        'UsrCnt_Rec1_DCout
        '
        Me.UsrCnt_Rec1_DCout.AutoSize = True
        Me.UsrCnt_Rec1_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec1_DCout.CounterName = "DCout"
        Me.UsrCnt_Rec1_DCout.CounterValue = "0.0"
        Me.UsrCnt_Rec1_DCout.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Rec1_DCout.Name = "UsrCnt_Rec1_DCout"
        Me.UsrCnt_Rec1_DCout.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec1_DCout.TabIndex = 1
        Me.UsrCnt_Rec1_DCout.UnitName = "kWh"
        '
        'UsrCnt_Rec1_Opert
        '
        Me.UsrCnt_Rec1_Opert.AutoSize = True
        Me.UsrCnt_Rec1_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec1_Opert.CounterName = "Opert"
        Me.UsrCnt_Rec1_Opert.CounterValue = "0"
        Me.UsrCnt_Rec1_Opert.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Rec1_Opert.Name = "UsrCnt_Rec1_Opert"
        Me.UsrCnt_Rec1_Opert.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec1_Opert.TabIndex = 2
        Me.UsrCnt_Rec1_Opert.UnitName = "min"
        '
        'UsrCnt_Rec1_PowOn
        '
        Me.UsrCnt_Rec1_PowOn.AutoSize = True
        Me.UsrCnt_Rec1_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec1_PowOn.CounterName = "PowOn"
        Me.UsrCnt_Rec1_PowOn.CounterValue = "0"
        Me.UsrCnt_Rec1_PowOn.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Rec1_PowOn.Name = "UsrCnt_Rec1_PowOn"
        Me.UsrCnt_Rec1_PowOn.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_Rec1_PowOn.TabIndex = 3
        Me.UsrCnt_Rec1_PowOn.UnitName = "min"
        '
        'Lbl_Rec1_Counter1
        '
        Me.Lbl_Rec1_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec1_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Counter1.Location = New System.Drawing.Point(257, 143)
        Me.Lbl_Rec1_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_Counter1.Name = "Lbl_Rec1_Counter1"
        Me.Lbl_Rec1_Counter1.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec1_Counter1.TabIndex = 49
        Me.Lbl_Rec1_Counter1.Text = "Counters 1"
        Me.Lbl_Rec1_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tbl_Rec1_Counter1
        '
        Me.Tbl_Rec1_Counter1.ColumnCount = 1
        Me.Tbl_Rec1_Counter1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbl_Rec1_Counter1.Controls.Add(Me.UsrCnt_Rec1_Capc, 0, 2)
        Me.Tbl_Rec1_Counter1.Controls.Add(Me.UsrCnt_Rec1_ACinp, 0, 0)
        Me.Tbl_Rec1_Counter1.Controls.Add(Me.UsrCnt_Rec1_Indc, 0, 1)
        Me.Tbl_Rec1_Counter1.Location = New System.Drawing.Point(257, 171)
        Me.Tbl_Rec1_Counter1.Name = "Tbl_Rec1_Counter1"
        Me.Tbl_Rec1_Counter1.RowCount = 3
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter1.Size = New System.Drawing.Size(261, 200)
        Me.Tbl_Rec1_Counter1.TabIndex = 47
        '
        'UsrCnt_Rec1_Capc
        '
        Me.UsrCnt_Rec1_Capc.AutoSize = True
        Me.UsrCnt_Rec1_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec1_Capc.CounterName = "Capc"
        Me.UsrCnt_Rec1_Capc.CounterValue = "0.0"
        Me.UsrCnt_Rec1_Capc.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Rec1_Capc.Name = "UsrCnt_Rec1_Capc"
        Me.UsrCnt_Rec1_Capc.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_Rec1_Capc.TabIndex = 3
        Me.UsrCnt_Rec1_Capc.UnitName = "kVArh"
        '
        'UsrCnt_Rec1_ACinp
        '
        Me.UsrCnt_Rec1_ACinp.AutoSize = True
        Me.UsrCnt_Rec1_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec1_ACinp.CounterName = "ACinp"
        Me.UsrCnt_Rec1_ACinp.CounterValue = "0.0"
        Me.UsrCnt_Rec1_ACinp.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Rec1_ACinp.Name = "UsrCnt_Rec1_ACinp"
        Me.UsrCnt_Rec1_ACinp.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec1_ACinp.TabIndex = 1
        Me.UsrCnt_Rec1_ACinp.UnitName = "kWh"
        '
        'UsrCnt_Rec1_Indc
        '
        Me.UsrCnt_Rec1_Indc.AutoSize = True
        Me.UsrCnt_Rec1_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec1_Indc.CounterName = "Indc"
        Me.UsrCnt_Rec1_Indc.CounterValue = "0.0"
        Me.UsrCnt_Rec1_Indc.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Rec1_Indc.Name = "UsrCnt_Rec1_Indc"
        Me.UsrCnt_Rec1_Indc.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec1_Indc.TabIndex = 2
        Me.UsrCnt_Rec1_Indc.UnitName = "kVArh"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Ntc3, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Ntc1, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Ntc2, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Fan, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Ntc1, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Ntc2, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Fan, 3, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Ntc3, 2, 1)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(257, 46)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(546, 50)
        Me.TableLayoutPanel12.TabIndex = 45
        '
        'Lbl_Nm_Rec1_Ntc3
        '
        Me.Lbl_Nm_Rec1_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec1_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Ntc3.Location = New System.Drawing.Point(276, 1)
        Me.Lbl_Nm_Rec1_Ntc3.Name = "Lbl_Nm_Rec1_Ntc3"
        Me.Lbl_Nm_Rec1_Ntc3.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec1_Ntc3.TabIndex = 11
        Me.Lbl_Nm_Rec1_Ntc3.Text = "NTC 3"
        Me.Lbl_Nm_Rec1_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec1_Ntc1
        '
        Me.Lbl_Nm_Rec1_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec1_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Ntc1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_Rec1_Ntc1.Name = "Lbl_Nm_Rec1_Ntc1"
        Me.Lbl_Nm_Rec1_Ntc1.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec1_Ntc1.TabIndex = 8
        Me.Lbl_Nm_Rec1_Ntc1.Text = "NTC 1"
        Me.Lbl_Nm_Rec1_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec1_Ntc2
        '
        Me.Lbl_Nm_Rec1_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec1_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Ntc2.Location = New System.Drawing.Point(140, 1)
        Me.Lbl_Nm_Rec1_Ntc2.Name = "Lbl_Nm_Rec1_Ntc2"
        Me.Lbl_Nm_Rec1_Ntc2.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec1_Ntc2.TabIndex = 9
        Me.Lbl_Nm_Rec1_Ntc2.Text = "NTC 2"
        Me.Lbl_Nm_Rec1_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec1_Fan
        '
        Me.Lbl_Nm_Rec1_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Fan.Location = New System.Drawing.Point(412, 1)
        Me.Lbl_Nm_Rec1_Fan.Name = "Lbl_Nm_Rec1_Fan"
        Me.Lbl_Nm_Rec1_Fan.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_Rec1_Fan.TabIndex = 4
        Me.Lbl_Nm_Rec1_Fan.Text = "FAN"
        Me.Lbl_Nm_Rec1_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Ntc1
        '
        Me.Lbl_Val_Rec1_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec1_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
    End Sub


End Class
End Namespace
