Namespace D9001D
Partial Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel2 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel3 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel4 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel5 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel6 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel7 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel8 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel9 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel10 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel11 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel12 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel13 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        '
        'Lbl_Mains_Nm_V_Vavg
        '
        Lbl_Mains_Nm_V_Vavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Nm_V_Vavg.Location = New System.Drawing.Point(137, 1)
        Lbl_Mains_Nm_V_Vavg.Name = "Lbl_Mains_Nm_V_Vavg"
        Lbl_Mains_Nm_V_Vavg.Size = New System.Drawing.Size(125, 23)
        Lbl_Mains_Nm_V_Vavg.TabIndex = 3
        Lbl_Mains_Nm_V_Vavg.Text = "V avg"
        Lbl_Mains_Nm_V_Vavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(126, 24)
        Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_Vavg
        '
        Lbl_Mains_Val_V_Vavg.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_V_Vavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Val_V_Vavg.Location = New System.Drawing.Point(137, 25)
        Lbl_Mains_Val_V_Vavg.Name = "Lbl_Mains_Val_V_Vavg"
        Lbl_Mains_Val_V_Vavg.Size = New System.Drawing.Size(125, 24)
        Lbl_Mains_Val_V_Vavg.TabIndex = 10
        Lbl_Mains_Val_V_Vavg.Text = "0.0 A"
        Lbl_Mains_Val_V_Vavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_Uavg
        '
        Lbl_Mains_Nm_V_Uavg.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Nm_V_Uavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Mains_Nm_V_Uavg.Location = New System.Drawing.Point(269, 1)
        Lbl_Mains_Nm_V_Uavg.Name = "Lbl_Mains_Nm_V_Uavg"
        Lbl_Mains_Nm_V_Uavg.Size = New System.Drawing.Size(127, 23)
        Lbl_Mains_Nm_V_Uavg.TabIndex = 11
        Lbl_Mains_Nm_V_Uavg.Text = "U avg"
        Lbl_Mains_Nm_V_Uavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_Uavg
        '
        Lbl_Mains_Val_V_Uavg.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Mains_Val_V_Uavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Mains_Val_V_Uavg.Location = New System.Drawing.Point(269, 25)
        Lbl_Mains_Val_V_Uavg.Name = "Lbl_Mains_Val_V_Uavg"
        Lbl_Mains_Val_V_Uavg.Size = New System.Drawing.Size(127, 24)
        Lbl_Mains_Val_V_Uavg.TabIndex = 12
        Lbl_Mains_Val_V_Uavg.Text = "0.0 V"
        Lbl_Mains_Val_V_Uavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqNCur
        '
        Lbl_Mains_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSlateGray
        Lbl_Mains_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_FrqNCur.Location = New System.Drawing.Point(19, 322)
        Lbl_Mains_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_FrqNCur.Name = "Lbl_Mains_Cap_FrqNCur"
        Lbl_Mains_Cap_FrqNCur.Size = New System.Drawing.Size(400, 25)
        Lbl_Mains_Cap_FrqNCur.TabIndex = 18
        Lbl_Mains_Cap_FrqNCur.Text = "Frequency / Average Voltages"
        Lbl_Mains_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(400, 25)
        Lbl_Mains_Cap_PhtN.TabIndex = 13
        Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIO
        '
        TabPg_DigitalIO.Controls.Add(Panel_Output_1)
        TabPg_DigitalIO.Controls.Add(Panel_Input_1)
        TabPg_DigitalIO.Location = New System.Drawing.Point(4, 22)
        TabPg_DigitalIO.Name = "TabPg_DigitalIO"
        TabPg_DigitalIO.Padding = New System.Windows.Forms.Padding(3)
        TabPg_DigitalIO.Size = New System.Drawing.Size(1228, 651)
        TabPg_DigitalIO.TabIndex = 1
        TabPg_DigitalIO.Text = "Digital IO"
        TabPg_DigitalIO.UseVisualStyleBackColor = True
        '
        'Panel_Output_1
        '
        Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel_Output_1.Controls.Add(Lbl_Output_stt_2)
        Panel_Output_1.Controls.Add(Lbl_Output_stt_1)
        Panel_Output_1.Controls.Add(Lbl_Output_fnc_2)
        Panel_Output_1.Controls.Add(Lbl_Output_fnc_1)
        Panel_Output_1.Controls.Add(Lbl_Output_No_2)
        Panel_Output_1.Controls.Add(Lbl_Output_No_1)
        Panel_Output_1.Controls.Add(Label345)
        Panel_Output_1.Controls.Add(Label346)
        Panel_Output_1.Controls.Add(Label347)
        Panel_Output_1.Location = New System.Drawing.Point(25, 161)
        Panel_Output_1.Name = "Panel_Output_1"
        Panel_Output_1.Size = New System.Drawing.Size(643, 123)
        Panel_Output_1.TabIndex = 47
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
        'Panel_Input_1
        '
        Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel_Input_1.Controls.Add(Lbl_Input_stt_2)
        Panel_Input_1.Controls.Add(Lbl_Input_stt_1)
        Panel_Input_1.Controls.Add(Lbl_Input_fnc_2)
        Panel_Input_1.Controls.Add(Lbl_Input_fnc_1)
        Panel_Input_1.Controls.Add(Lbl_Input_No_2)
        Panel_Input_1.Controls.Add(Lbl_Input_No_1)
        Panel_Input_1.Controls.Add(Label79)
        Panel_Input_1.Controls.Add(Label80)
        Panel_Input_1.Controls.Add(Label81)
        Panel_Input_1.Location = New System.Drawing.Point(25, 25)
        Panel_Input_1.Name = "Panel_Input_1"
        Panel_Input_1.Size = New System.Drawing.Size(643, 120)
        Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_2
        '
        Lbl_Input_stt_2.BackColor = System.Drawing.Color.White
        Lbl_Input_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_stt_2.ForeColor = System.Drawing.Color.Black
        Lbl_Input_stt_2.Location = New System.Drawing.Point(479, 79)
        Lbl_Input_stt_2.Name = "Lbl_Input_stt_2"
        Lbl_Input_stt_2.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_stt_2.TabIndex = 72
        Lbl_Input_stt_2.Text = "N/A"
        Lbl_Input_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_1
        '
        Lbl_Input_stt_1.BackColor = System.Drawing.Color.White
        Lbl_Input_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_stt_1.ForeColor = System.Drawing.Color.Black
        Lbl_Input_stt_1.Location = New System.Drawing.Point(479, 44)
        Lbl_Input_stt_1.Name = "Lbl_Input_stt_1"
        Lbl_Input_stt_1.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_stt_1.TabIndex = 71
        Lbl_Input_stt_1.Text = "N/A"
        Lbl_Input_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_2
        '
        Lbl_Input_fnc_2.BackColor = System.Drawing.Color.White
        Lbl_Input_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_fnc_2.ForeColor = System.Drawing.Color.Black
        Lbl_Input_fnc_2.Location = New System.Drawing.Point(169, 79)
        Lbl_Input_fnc_2.Name = "Lbl_Input_fnc_2"
        Lbl_Input_fnc_2.Size = New System.Drawing.Size(300, 30)
        Lbl_Input_fnc_2.TabIndex = 60
        Lbl_Input_fnc_2.Text = "Digital Input"
        Lbl_Input_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_1
        '
        Lbl_Input_fnc_1.BackColor = System.Drawing.Color.White
        Lbl_Input_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_fnc_1.ForeColor = System.Drawing.Color.Black
        Lbl_Input_fnc_1.Location = New System.Drawing.Point(169, 44)
        Lbl_Input_fnc_1.Name = "Lbl_Input_fnc_1"
        Lbl_Input_fnc_1.Size = New System.Drawing.Size(300, 30)
        Lbl_Input_fnc_1.TabIndex = 59
        Lbl_Input_fnc_1.Text = "Digital Input"
        Lbl_Input_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_2
        '
        Lbl_Input_No_2.BackColor = System.Drawing.Color.White
        Lbl_Input_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_No_2.ForeColor = System.Drawing.Color.Black
        Lbl_Input_No_2.Location = New System.Drawing.Point(9, 79)
        Lbl_Input_No_2.Name = "Lbl_Input_No_2"
        Lbl_Input_No_2.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_No_2.TabIndex = 48
        Lbl_Input_No_2.Text = "2"
        Lbl_Input_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_1
        '
        Lbl_Input_No_1.BackColor = System.Drawing.Color.White
        Lbl_Input_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_No_1.ForeColor = System.Drawing.Color.Black
        Lbl_Input_No_1.Location = New System.Drawing.Point(9, 44)
        Lbl_Input_No_1.Name = "Lbl_Input_No_1"
        Lbl_Input_No_1.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_No_1.TabIndex = 47
        Lbl_Input_No_1.Text = "1"
        Lbl_Input_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label79.ForeColor = System.Drawing.Color.Black
        Label79.Location = New System.Drawing.Point(479, 9)
        Label79.Name = "Label79"
        Label79.Size = New System.Drawing.Size(150, 30)
        Label79.TabIndex = 45
        Label79.Text = "State"
        Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label80.ForeColor = System.Drawing.Color.Black
        Label80.Location = New System.Drawing.Point(169, 9)
        Label80.Name = "Label80"
        Label80.Size = New System.Drawing.Size(300, 30)
        Label80.TabIndex = 44
        Label80.Text = "Function Name"
        Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label81.ForeColor = System.Drawing.Color.Black
        Label81.Location = New System.Drawing.Point(9, 9)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(150, 30)
        Label81.TabIndex = 43
        Label81.Text = "Input Number"
        Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Scope
        '
        TabPg_Scope.AutoScroll = True
        TabPg_Scope.Controls.Add(Grp_Harmonics_Channel_Selected)
        TabPg_Scope.Controls.Add(Chart1)
        TabPg_Scope.Controls.Add(Btn_ReadHarmonics)
        TabPg_Scope.Location = New System.Drawing.Point(4, 22)
        TabPg_Scope.Name = "TabPg_Scope"
        TabPg_Scope.Size = New System.Drawing.Size(1228, 651)
        TabPg_Scope.TabIndex = 2
        TabPg_Scope.Text = "Scope"
        TabPg_Scope.UseVisualStyleBackColor = True
        '
        'Grp_Harmonics_Channel_Selected
        '
        Grp_Harmonics_Channel_Selected.BackColor = System.Drawing.Color.Transparent
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_IN)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor9)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_Scope_Scl_Down)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_Scope_Scl_Up)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor8)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor7)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor5)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor4)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor6)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor2)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor3)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor1)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_I3)
        Grp_Harmonics_Channel_Selected.Controls.Add(Btn_SelectColor)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_U31)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_I2)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_U23)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_I1)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_L3)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_U12)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_L2)
        Grp_Harmonics_Channel_Selected.Controls.Add(Chk_Harmonics_L1)
        Grp_Harmonics_Channel_Selected.Location = New System.Drawing.Point(614, 24)
        Grp_Harmonics_Channel_Selected.Name = "Grp_Harmonics_Channel_Selected"
        Grp_Harmonics_Channel_Selected.Size = New System.Drawing.Size(115, 374)
        Grp_Harmonics_Channel_Selected.TabIndex = 2
        Grp_Harmonics_Channel_Selected.TabStop = False
        Grp_Harmonics_Channel_Selected.Text = "Channels"
        '
        'Chk_Harmonics_IN
        '
        Chk_Harmonics_IN.AutoSize = True
        Chk_Harmonics_IN.Location = New System.Drawing.Point(45, 228)
        Chk_Harmonics_IN.Name = "Chk_Harmonics_IN"
        Chk_Harmonics_IN.Size = New System.Drawing.Size(37, 17)
        Chk_Harmonics_IN.TabIndex = 19
        Chk_Harmonics_IN.Text = "IN"
        Chk_Harmonics_IN.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor9
        '
        Btn_SelectColor9.Location = New System.Drawing.Point(19, 225)
        Btn_SelectColor9.Name = "Btn_SelectColor9"
        Btn_SelectColor9.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor9.TabIndex = 18
        Btn_SelectColor9.UseVisualStyleBackColor = True
        '
        'Btn_Scope_Scl_Down
        '
        Btn_Scope_Scl_Down.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Btn_Scope_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Btn_Scope_Scl_Down.Name = "Btn_Scope_Scl_Down"
        Btn_Scope_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Btn_Scope_Scl_Down.TabIndex = 17
        Btn_Scope_Scl_Down.Text = "q"
        Btn_Scope_Scl_Down.UseVisualStyleBackColor = True
        '
        'Btn_Scope_Scl_Up
        '
        Btn_Scope_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Btn_Scope_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Btn_Scope_Scl_Up.ForeColor = System.Drawing.Color.Black
        Btn_Scope_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Btn_Scope_Scl_Up.Name = "Btn_Scope_Scl_Up"
        Btn_Scope_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Btn_Scope_Scl_Up.TabIndex = 16
        Btn_Scope_Scl_Up.Text = "p"
        Btn_Scope_Scl_Up.UseVisualStyleBackColor = False
        '
        'Btn_SelectColor8
        '
        Btn_SelectColor8.Location = New System.Drawing.Point(19, 202)
        Btn_SelectColor8.Name = "Btn_SelectColor8"
        Btn_SelectColor8.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor8.TabIndex = 4
        Btn_SelectColor8.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor7
        '
        Btn_SelectColor7.Location = New System.Drawing.Point(19, 179)
        Btn_SelectColor7.Name = "Btn_SelectColor7"
        Btn_SelectColor7.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor7.TabIndex = 4
        Btn_SelectColor7.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor5
        '
        Btn_SelectColor5.Location = New System.Drawing.Point(19, 134)
        Btn_SelectColor5.Name = "Btn_SelectColor5"
        Btn_SelectColor5.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor5.TabIndex = 4
        Btn_SelectColor5.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor4
        '
        Btn_SelectColor4.Location = New System.Drawing.Point(19, 111)
        Btn_SelectColor4.Name = "Btn_SelectColor4"
        Btn_SelectColor4.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor4.TabIndex = 4
        Btn_SelectColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor6
        '
        Btn_SelectColor6.Location = New System.Drawing.Point(19, 157)
        Btn_SelectColor6.Name = "Btn_SelectColor6"
        Btn_SelectColor6.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor6.TabIndex = 4
        Btn_SelectColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor2
        '
        Btn_SelectColor2.Location = New System.Drawing.Point(19, 66)
        Btn_SelectColor2.Name = "Btn_SelectColor2"
        Btn_SelectColor2.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor2.TabIndex = 4
        Btn_SelectColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor3
        '
        Btn_SelectColor3.Location = New System.Drawing.Point(19, 89)
        Btn_SelectColor3.Name = "Btn_SelectColor3"
        Btn_SelectColor3.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor3.TabIndex = 4
        Btn_SelectColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor1
        '
        Btn_SelectColor1.Location = New System.Drawing.Point(19, 43)
        Btn_SelectColor1.Name = "Btn_SelectColor1"
        Btn_SelectColor1.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor1.TabIndex = 4
        Btn_SelectColor1.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I3
        '
        Chk_Harmonics_I3.AutoSize = True
        Chk_Harmonics_I3.Location = New System.Drawing.Point(45, 205)
        Chk_Harmonics_I3.Name = "Chk_Harmonics_I3"
        Chk_Harmonics_I3.Size = New System.Drawing.Size(35, 17)
        Chk_Harmonics_I3.TabIndex = 2
        Chk_Harmonics_I3.Text = "I3"
        Chk_Harmonics_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor
        '
        Btn_SelectColor.Location = New System.Drawing.Point(19, 21)
        Btn_SelectColor.Name = "Btn_SelectColor"
        Btn_SelectColor.Size = New System.Drawing.Size(20, 20)
        Btn_SelectColor.TabIndex = 4
        Btn_SelectColor.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U31
        '
        Chk_Harmonics_U31.AutoSize = True
        Chk_Harmonics_U31.Location = New System.Drawing.Point(45, 137)
        Chk_Harmonics_U31.Name = "Chk_Harmonics_U31"
        Chk_Harmonics_U31.Size = New System.Drawing.Size(46, 17)
        Chk_Harmonics_U31.TabIndex = 2
        Chk_Harmonics_U31.Text = "U31"
        Chk_Harmonics_U31.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I2
        '
        Chk_Harmonics_I2.AutoSize = True
        Chk_Harmonics_I2.Location = New System.Drawing.Point(45, 182)
        Chk_Harmonics_I2.Name = "Chk_Harmonics_I2"
        Chk_Harmonics_I2.Size = New System.Drawing.Size(35, 17)
        Chk_Harmonics_I2.TabIndex = 1
        Chk_Harmonics_I2.Text = "I2"
        Chk_Harmonics_I2.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U23
        '
        Chk_Harmonics_U23.AutoSize = True
        Chk_Harmonics_U23.Location = New System.Drawing.Point(45, 114)
        Chk_Harmonics_U23.Name = "Chk_Harmonics_U23"
        Chk_Harmonics_U23.Size = New System.Drawing.Size(46, 17)
        Chk_Harmonics_U23.TabIndex = 1
        Chk_Harmonics_U23.Text = "U23"
        Chk_Harmonics_U23.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I1
        '
        Chk_Harmonics_I1.AutoSize = True
        Chk_Harmonics_I1.Location = New System.Drawing.Point(45, 159)
        Chk_Harmonics_I1.Name = "Chk_Harmonics_I1"
        Chk_Harmonics_I1.Size = New System.Drawing.Size(35, 17)
        Chk_Harmonics_I1.TabIndex = 0
        Chk_Harmonics_I1.Text = "I1"
        Chk_Harmonics_I1.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L3
        '
        Chk_Harmonics_L3.AutoSize = True
        Chk_Harmonics_L3.Location = New System.Drawing.Point(45, 69)
        Chk_Harmonics_L3.Name = "Chk_Harmonics_L3"
        Chk_Harmonics_L3.Size = New System.Drawing.Size(39, 17)
        Chk_Harmonics_L3.TabIndex = 2
        Chk_Harmonics_L3.Text = "V3"
        Chk_Harmonics_L3.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U12
        '
        Chk_Harmonics_U12.AutoSize = True
        Chk_Harmonics_U12.Location = New System.Drawing.Point(45, 91)
        Chk_Harmonics_U12.Name = "Chk_Harmonics_U12"
        Chk_Harmonics_U12.Size = New System.Drawing.Size(46, 17)
        Chk_Harmonics_U12.TabIndex = 0
        Chk_Harmonics_U12.Text = "U12"
        Chk_Harmonics_U12.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L2
        '
        Chk_Harmonics_L2.AutoSize = True
        Chk_Harmonics_L2.Location = New System.Drawing.Point(45, 46)
        Chk_Harmonics_L2.Name = "Chk_Harmonics_L2"
        Chk_Harmonics_L2.Size = New System.Drawing.Size(39, 17)
        Chk_Harmonics_L2.TabIndex = 1
        Chk_Harmonics_L2.Text = "V2"
        Chk_Harmonics_L2.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L1
        '
        Chk_Harmonics_L1.AutoSize = True
        Chk_Harmonics_L1.Location = New System.Drawing.Point(45, 23)
        Chk_Harmonics_L1.Name = "Chk_Harmonics_L1"
        Chk_Harmonics_L1.Size = New System.Drawing.Size(39, 17)
        Chk_Harmonics_L1.TabIndex = 0
        Chk_Harmonics_L1.Text = "V1"
        Chk_Harmonics_L1.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Chart1.BorderlineColor = System.Drawing.Color.DimGray
        Chart1.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Chart1.BorderSkin.PageColor = System.Drawing.Color.Empty
        CustomLabel1.FromPosition = 378.0R
        CustomLabel1.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel1.Text = "05"
        CustomLabel2.FromPosition = 762.0R
        CustomLabel2.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel2.Text = "10"
        CustomLabel3.FromPosition = 1152.0R
        CustomLabel3.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel3.Text = "15"
        CustomLabel4.FromPosition = 1530.0R
        CustomLabel4.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel4.Text = "20"
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel2)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel3)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel4)
        ChartArea4.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea4.AxisX.Title = "Milliseconds"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CustomLabel5.FromPosition = 8192.0R
        CustomLabel5.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel5.Text = "100"
        CustomLabel6.FromPosition = 6144.0R
        CustomLabel6.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel6.Text = "75"
        CustomLabel7.FromPosition = 4096.0R
        CustomLabel7.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel7.Text = "50"
        CustomLabel8.FromPosition = 2048.0R
        CustomLabel8.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel8.Text = "25"
        CustomLabel9.FromPosition = 5.0R
        CustomLabel9.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel9.Text = "0"
        CustomLabel10.FromPosition = -2048.0R
        CustomLabel10.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel10.Text = "-25"
        CustomLabel11.FromPosition = -4096.0R
        CustomLabel11.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel11.Text = "-50"
        CustomLabel12.FromPosition = -6144.0R
        CustomLabel12.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel12.Text = "-75"
        CustomLabel13.FromPosition = -8192.0R
        CustomLabel13.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel13.Text = "-100"
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel5)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel6)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel7)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel8)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel9)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel10)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel11)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel12)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel13)
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.Name = "ChartArea1"
        Chart1.ChartAreas.Add(ChartArea4)
        Legend1.Name = "Legend1"
        Chart1.Legends.Add(Legend1)
        Chart1.Location = New System.Drawing.Point(29, 24)
        Chart1.Name = "Chart1"
        Chart1.Size = New System.Drawing.Size(579, 371)
        Chart1.TabIndex = 0
        Chart1.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Ttl_Scope"
        Title1.Text = "Scope Meter"
        Chart1.Titles.Add(Title1)
        '
        'Btn_ReadHarmonics
        '
        Btn_ReadHarmonics.Location = New System.Drawing.Point(614, 404)
        Btn_ReadHarmonics.Name = "Btn_ReadHarmonics"
        Btn_ReadHarmonics.Size = New System.Drawing.Size(88, 54)
        Btn_ReadHarmonics.TabIndex = 3
        Btn_ReadHarmonics.Text = "Read Enable/Disable"
        Btn_ReadHarmonics.UseVisualStyleBackColor = True
        Btn_ReadHarmonics.Visible = False
        '
        'TabPg_Harmonics
        '
        TabPg_Harmonics.Controls.Add(GroupBox1)
        TabPg_Harmonics.Controls.Add(Chart_THD)
        TabPg_Harmonics.Controls.Add(Btn_ReadHarmonics2)
        TabPg_Harmonics.Location = New System.Drawing.Point(4, 22)
        TabPg_Harmonics.Name = "TabPg_Harmonics"
        TabPg_Harmonics.Size = New System.Drawing.Size(1228, 651)
        TabPg_Harmonics.TabIndex = 6
        TabPg_Harmonics.Text = "Harmonics"
        TabPg_Harmonics.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        GroupBox1.BackColor = System.Drawing.Color.Transparent
        GroupBox1.Controls.Add(Chk_THD_IN)
        GroupBox1.Controls.Add(Btn_SelectTHDColor9)
        GroupBox1.Controls.Add(Btn_THD_Scl_Down)
        GroupBox1.Controls.Add(Btn_THD_Scl_Up)
        GroupBox1.Controls.Add(Btn_SelectTHDColor8)
        GroupBox1.Controls.Add(Btn_SelectTHDColor7)
        GroupBox1.Controls.Add(Btn_SelectTHDColor5)
        GroupBox1.Controls.Add(Btn_SelectTHDColor4)
        GroupBox1.Controls.Add(Btn_SelectTHDColor6)
        GroupBox1.Controls.Add(Btn_SelectTHDColor2)
        GroupBox1.Controls.Add(Btn_SelectTHDColor3)
        GroupBox1.Controls.Add(Btn_SelectTHDColor1)
        GroupBox1.Controls.Add(Chk_THD_I3)
        GroupBox1.Controls.Add(Btn_SelectTHDColor)
        GroupBox1.Controls.Add(Chk_THD_U31)
        GroupBox1.Controls.Add(Chk_THD_I2)
        GroupBox1.Controls.Add(Chk_THD_U23)
        GroupBox1.Controls.Add(Chk_THD_I1)
        GroupBox1.Controls.Add(Chk_THD_V3)
        GroupBox1.Controls.Add(Chk_THD_U12)
        GroupBox1.Controls.Add(Chk_THD_V2)
        GroupBox1.Controls.Add(Chk_THD_V1)
        GroupBox1.Location = New System.Drawing.Point(614, 24)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(115, 374)
        GroupBox1.TabIndex = 4
        GroupBox1.TabStop = False
        GroupBox1.Text = "Channels"
        '
        'Chk_THD_IN
        '
        Chk_THD_IN.AutoSize = True
        Chk_THD_IN.Location = New System.Drawing.Point(45, 228)
        Chk_THD_IN.Name = "Chk_THD_IN"
        Chk_THD_IN.Size = New System.Drawing.Size(37, 17)
        Chk_THD_IN.TabIndex = 17
        Chk_THD_IN.Text = "IN"
        Chk_THD_IN.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor9
        '
        Btn_SelectTHDColor9.Location = New System.Drawing.Point(19, 225)
        Btn_SelectTHDColor9.Name = "Btn_SelectTHDColor9"
        Btn_SelectTHDColor9.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor9.TabIndex = 16
        Btn_SelectTHDColor9.UseVisualStyleBackColor = True
        '
        'Btn_THD_Scl_Down
        '
        Btn_THD_Scl_Down.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Btn_THD_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Btn_THD_Scl_Down.Name = "Btn_THD_Scl_Down"
        Btn_THD_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Btn_THD_Scl_Down.TabIndex = 15
        Btn_THD_Scl_Down.Text = "q"
        Btn_THD_Scl_Down.UseVisualStyleBackColor = True
        '
        'Btn_THD_Scl_Up
        '
        Btn_THD_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Btn_THD_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Btn_THD_Scl_Up.ForeColor = System.Drawing.Color.Black
        Btn_THD_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Btn_THD_Scl_Up.Name = "Btn_THD_Scl_Up"
        Btn_THD_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Btn_THD_Scl_Up.TabIndex = 14
        Btn_THD_Scl_Up.Text = "p"
        Btn_THD_Scl_Up.UseVisualStyleBackColor = False
        '
        'Btn_SelectTHDColor8
        '
        Btn_SelectTHDColor8.Location = New System.Drawing.Point(19, 202)
        Btn_SelectTHDColor8.Name = "Btn_SelectTHDColor8"
        Btn_SelectTHDColor8.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor8.TabIndex = 4
        Btn_SelectTHDColor8.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor7
        '
        Btn_SelectTHDColor7.Location = New System.Drawing.Point(19, 179)
        Btn_SelectTHDColor7.Name = "Btn_SelectTHDColor7"
        Btn_SelectTHDColor7.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor7.TabIndex = 4
        Btn_SelectTHDColor7.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor5
        '
        Btn_SelectTHDColor5.Location = New System.Drawing.Point(19, 134)
        Btn_SelectTHDColor5.Name = "Btn_SelectTHDColor5"
        Btn_SelectTHDColor5.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor5.TabIndex = 4
        Btn_SelectTHDColor5.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor4
        '
        Btn_SelectTHDColor4.Location = New System.Drawing.Point(19, 111)
        Btn_SelectTHDColor4.Name = "Btn_SelectTHDColor4"
        Btn_SelectTHDColor4.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor4.TabIndex = 4
        Btn_SelectTHDColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor6
        '
        Btn_SelectTHDColor6.Location = New System.Drawing.Point(19, 157)
        Btn_SelectTHDColor6.Name = "Btn_SelectTHDColor6"
        Btn_SelectTHDColor6.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor6.TabIndex = 4
        Btn_SelectTHDColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor2
        '
        Btn_SelectTHDColor2.Location = New System.Drawing.Point(19, 66)
        Btn_SelectTHDColor2.Name = "Btn_SelectTHDColor2"
        Btn_SelectTHDColor2.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor2.TabIndex = 4
        Btn_SelectTHDColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor3
        '
        Btn_SelectTHDColor3.Location = New System.Drawing.Point(19, 89)
        Btn_SelectTHDColor3.Name = "Btn_SelectTHDColor3"
        Btn_SelectTHDColor3.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor3.TabIndex = 4
        Btn_SelectTHDColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor1
        '
        Btn_SelectTHDColor1.Location = New System.Drawing.Point(19, 43)
        Btn_SelectTHDColor1.Name = "Btn_SelectTHDColor1"
        Btn_SelectTHDColor1.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor1.TabIndex = 4
        Btn_SelectTHDColor1.UseVisualStyleBackColor = True
        '
        'Chk_THD_I3
        '
        Chk_THD_I3.AutoSize = True
        Chk_THD_I3.Location = New System.Drawing.Point(45, 205)
        Chk_THD_I3.Name = "Chk_THD_I3"
        Chk_THD_I3.Size = New System.Drawing.Size(35, 17)
        Chk_THD_I3.TabIndex = 2
        Chk_THD_I3.Text = "I3"
        Chk_THD_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor
        '
        Btn_SelectTHDColor.Location = New System.Drawing.Point(19, 21)
        Btn_SelectTHDColor.Name = "Btn_SelectTHDColor"
        Btn_SelectTHDColor.Size = New System.Drawing.Size(20, 20)
        Btn_SelectTHDColor.TabIndex = 4
        Btn_SelectTHDColor.UseVisualStyleBackColor = True
        '
        'Chk_THD_U31
        '
        Chk_THD_U31.AutoSize = True
        Chk_THD_U31.Location = New System.Drawing.Point(45, 137)
        Chk_THD_U31.Name = "Chk_THD_U31"
        Chk_THD_U31.Size = New System.Drawing.Size(46, 17)
        Chk_THD_U31.TabIndex = 2
        Chk_THD_U31.Text = "U31"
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
    End Sub
End Class
End Namespace
