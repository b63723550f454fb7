Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel14 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel15 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel16 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel17 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel18 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel19 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel20 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel21 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel22 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel23 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel24 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel25 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel26 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        '
        'Lbl_Mains_Cap_S
        '
        Me.Lbl_Mains_Cap_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_S.Location = New System.Drawing.Point(437, 222)
        Me.Lbl_Mains_Cap_S.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_S.Name = "Lbl_Mains_Cap_S"
        Me.Lbl_Mains_Cap_S.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_S.TabIndex = 12
        Me.Lbl_Mains_Cap_S.Text = "Apparent  Power (S)"
        Me.Lbl_Mains_Cap_S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Q
        '
        Me.Lbl_Mains_Cap_Q.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Q.Location = New System.Drawing.Point(437, 122)
        Me.Lbl_Mains_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Q.Name = "Lbl_Mains_Cap_Q"
        Me.Lbl_Mains_Cap_Q.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_Q.TabIndex = 11
        Me.Lbl_Mains_Cap_Q.Text = "Reactive Power (Q)"
        Me.Lbl_Mains_Cap_Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_P
        '
        Me.Lbl_Mains_Cap_P.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_P.Location = New System.Drawing.Point(437, 22)
        Me.Lbl_Mains_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_P.Name = "Lbl_Mains_Cap_P"
        Me.Lbl_Mains_Cap_P.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_P.TabIndex = 14
        Me.Lbl_Mains_Cap_P.Text = "Active Power (P)"
        Me.Lbl_Mains_Cap_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Me.Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Me.Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtN.TabIndex = 13
        Me.Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIO
        '
        Me.TabPg_DigitalIO.Controls.Add(Me.Panel_Output_1)
        Me.TabPg_DigitalIO.Controls.Add(Me.Panel_Input_1)
        Me.TabPg_DigitalIO.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalIO.Name = "TabPg_DigitalIO"
        Me.TabPg_DigitalIO.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_DigitalIO.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_DigitalIO.TabIndex = 1
        Me.TabPg_DigitalIO.Text = "Digital IO"
        Me.TabPg_DigitalIO.UseVisualStyleBackColor = True
        '
        'Panel_Output_1
        '
        Me.Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_1)
        Me.Panel_Output_1.Controls.Add(Me.Label345)
        Me.Panel_Output_1.Controls.Add(Me.Label346)
        Me.Panel_Output_1.Controls.Add(Me.Label347)
        Me.Panel_Output_1.Location = New System.Drawing.Point(25, 161)
        Me.Panel_Output_1.Name = "Panel_Output_1"
        Me.Panel_Output_1.Size = New System.Drawing.Size(643, 123)
        Me.Panel_Output_1.TabIndex = 47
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
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label80)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(25, 25)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(643, 120)
        Me.Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_2
        '
        Me.Lbl_Input_stt_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_2.Location = New System.Drawing.Point(479, 79)
        Me.Lbl_Input_stt_2.Name = "Lbl_Input_stt_2"
        Me.Lbl_Input_stt_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_2.TabIndex = 72
        Me.Lbl_Input_stt_2.Text = "N/A"
        Me.Lbl_Input_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_1
        '
        Me.Lbl_Input_stt_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_1.Location = New System.Drawing.Point(479, 44)
        Me.Lbl_Input_stt_1.Name = "Lbl_Input_stt_1"
        Me.Lbl_Input_stt_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_1.TabIndex = 71
        Me.Lbl_Input_stt_1.Text = "N/A"
        Me.Lbl_Input_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_2
        '
        Me.Lbl_Input_fnc_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_2.Location = New System.Drawing.Point(169, 79)
        Me.Lbl_Input_fnc_2.Name = "Lbl_Input_fnc_2"
        Me.Lbl_Input_fnc_2.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_2.TabIndex = 60
        Me.Lbl_Input_fnc_2.Text = "Digital Input"
        Me.Lbl_Input_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_1
        '
        Me.Lbl_Input_fnc_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_1.Location = New System.Drawing.Point(169, 44)
        Me.Lbl_Input_fnc_1.Name = "Lbl_Input_fnc_1"
        Me.Lbl_Input_fnc_1.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_1.TabIndex = 59
        Me.Lbl_Input_fnc_1.Text = "Digital Input"
        Me.Lbl_Input_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_2
        '
        Me.Lbl_Input_No_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_2.Location = New System.Drawing.Point(9, 79)
        Me.Lbl_Input_No_2.Name = "Lbl_Input_No_2"
        Me.Lbl_Input_No_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_2.TabIndex = 48
        Me.Lbl_Input_No_2.Text = "2"
        Me.Lbl_Input_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_1
        '
        Me.Lbl_Input_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Input_No_1.Name = "Lbl_Input_No_1"
        Me.Lbl_Input_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_1.TabIndex = 47
        Me.Lbl_Input_No_1.Text = "1"
        Me.Lbl_Input_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(479, 9)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(150, 30)
        Me.Label79.TabIndex = 45
        Me.Label79.Text = "State"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(169, 9)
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
        'TabPg_Scope
        '
        Me.TabPg_Scope.AutoScroll = True
        Me.TabPg_Scope.Controls.Add(Me.Grp_Harmonics_Channel_Selected)
        Me.TabPg_Scope.Controls.Add(Me.Chart1)
        Me.TabPg_Scope.Controls.Add(Me.Btn_ReadHarmonics)
        Me.TabPg_Scope.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Scope.Name = "TabPg_Scope"
        Me.TabPg_Scope.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Scope.TabIndex = 2
        Me.TabPg_Scope.Text = "Scope"
        Me.TabPg_Scope.UseVisualStyleBackColor = True
        '
        'Grp_Harmonics_Channel_Selected
        '
        Me.Grp_Harmonics_Channel_Selected.BackColor = System.Drawing.Color.Transparent
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_Scope_Scl_Down)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_Scope_Scl_Up)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor8)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor7)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor5)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor4)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor6)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor2)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor3)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor1)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I3)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_U31)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I2)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_U23)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I1)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_L3)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_U12)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_L2)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_L1)
        Me.Grp_Harmonics_Channel_Selected.Location = New System.Drawing.Point(614, 24)
        Me.Grp_Harmonics_Channel_Selected.Name = "Grp_Harmonics_Channel_Selected"
        Me.Grp_Harmonics_Channel_Selected.Size = New System.Drawing.Size(115, 374)
        Me.Grp_Harmonics_Channel_Selected.TabIndex = 2
        Me.Grp_Harmonics_Channel_Selected.TabStop = False
        Me.Grp_Harmonics_Channel_Selected.Text = "Channels"
        '
        'Btn_Scope_Scl_Down
        '
        Me.Btn_Scope_Scl_Down.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Me.Btn_Scope_Scl_Down.Name = "Btn_Scope_Scl_Down"
        Me.Btn_Scope_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Scl_Down.TabIndex = 17
        Me.Btn_Scope_Scl_Down.Text = "q"
        Me.Btn_Scope_Scl_Down.UseVisualStyleBackColor = True
        '
        'Btn_Scope_Scl_Up
        '
        Me.Btn_Scope_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Scope_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_Scope_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Me.Btn_Scope_Scl_Up.Name = "Btn_Scope_Scl_Up"
        Me.Btn_Scope_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Scl_Up.TabIndex = 16
        Me.Btn_Scope_Scl_Up.Text = "p"
        Me.Btn_Scope_Scl_Up.UseVisualStyleBackColor = False
        '
        'Btn_SelectColor8
        '
        Me.Btn_SelectColor8.Location = New System.Drawing.Point(19, 202)
        Me.Btn_SelectColor8.Name = "Btn_SelectColor8"
        Me.Btn_SelectColor8.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor8.TabIndex = 4
        Me.Btn_SelectColor8.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor7
        '
        Me.Btn_SelectColor7.Location = New System.Drawing.Point(19, 179)
        Me.Btn_SelectColor7.Name = "Btn_SelectColor7"
        Me.Btn_SelectColor7.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor7.TabIndex = 4
        Me.Btn_SelectColor7.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor5
        '
        Me.Btn_SelectColor5.Location = New System.Drawing.Point(19, 134)
        Me.Btn_SelectColor5.Name = "Btn_SelectColor5"
        Me.Btn_SelectColor5.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor5.TabIndex = 4
        Me.Btn_SelectColor5.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor4
        '
        Me.Btn_SelectColor4.Location = New System.Drawing.Point(19, 111)
        Me.Btn_SelectColor4.Name = "Btn_SelectColor4"
        Me.Btn_SelectColor4.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor4.TabIndex = 4
        Me.Btn_SelectColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor6
        '
        Me.Btn_SelectColor6.Location = New System.Drawing.Point(19, 157)
        Me.Btn_SelectColor6.Name = "Btn_SelectColor6"
        Me.Btn_SelectColor6.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor6.TabIndex = 4
        Me.Btn_SelectColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor2
        '
        Me.Btn_SelectColor2.Location = New System.Drawing.Point(19, 66)
        Me.Btn_SelectColor2.Name = "Btn_SelectColor2"
        Me.Btn_SelectColor2.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor2.TabIndex = 4
        Me.Btn_SelectColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor3
        '
        Me.Btn_SelectColor3.Location = New System.Drawing.Point(19, 89)
        Me.Btn_SelectColor3.Name = "Btn_SelectColor3"
        Me.Btn_SelectColor3.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor3.TabIndex = 4
        Me.Btn_SelectColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor1
        '
        Me.Btn_SelectColor1.Location = New System.Drawing.Point(19, 43)
        Me.Btn_SelectColor1.Name = "Btn_SelectColor1"
        Me.Btn_SelectColor1.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor1.TabIndex = 4
        Me.Btn_SelectColor1.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I3
        '
        Me.Chk_Harmonics_I3.AutoSize = True
        Me.Chk_Harmonics_I3.Location = New System.Drawing.Point(45, 205)
        Me.Chk_Harmonics_I3.Name = "Chk_Harmonics_I3"
        Me.Chk_Harmonics_I3.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I3.TabIndex = 2
        Me.Chk_Harmonics_I3.Text = "I3"
        Me.Chk_Harmonics_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor
        '
        Me.Btn_SelectColor.Location = New System.Drawing.Point(19, 21)
        Me.Btn_SelectColor.Name = "Btn_SelectColor"
        Me.Btn_SelectColor.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor.TabIndex = 4
        Me.Btn_SelectColor.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U31
        '
        Me.Chk_Harmonics_U31.AutoSize = True
        Me.Chk_Harmonics_U31.Location = New System.Drawing.Point(45, 137)
        Me.Chk_Harmonics_U31.Name = "Chk_Harmonics_U31"
        Me.Chk_Harmonics_U31.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U31.TabIndex = 2
        Me.Chk_Harmonics_U31.Text = "U31"
        Me.Chk_Harmonics_U31.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I2
        '
        Me.Chk_Harmonics_I2.AutoSize = True
        Me.Chk_Harmonics_I2.Location = New System.Drawing.Point(45, 182)
        Me.Chk_Harmonics_I2.Name = "Chk_Harmonics_I2"
        Me.Chk_Harmonics_I2.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I2.TabIndex = 1
        Me.Chk_Harmonics_I2.Text = "I2"
        Me.Chk_Harmonics_I2.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U23
        '
        Me.Chk_Harmonics_U23.AutoSize = True
        Me.Chk_Harmonics_U23.Location = New System.Drawing.Point(45, 114)
        Me.Chk_Harmonics_U23.Name = "Chk_Harmonics_U23"
        Me.Chk_Harmonics_U23.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U23.TabIndex = 1
        Me.Chk_Harmonics_U23.Text = "U23"
        Me.Chk_Harmonics_U23.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I1
        '
        Me.Chk_Harmonics_I1.AutoSize = True
        Me.Chk_Harmonics_I1.Location = New System.Drawing.Point(45, 159)
        Me.Chk_Harmonics_I1.Name = "Chk_Harmonics_I1"
        Me.Chk_Harmonics_I1.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I1.TabIndex = 0
        Me.Chk_Harmonics_I1.Text = "I1"
        Me.Chk_Harmonics_I1.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L3
        '
        Me.Chk_Harmonics_L3.AutoSize = True
        Me.Chk_Harmonics_L3.Location = New System.Drawing.Point(45, 69)
        Me.Chk_Harmonics_L3.Name = "Chk_Harmonics_L3"
        Me.Chk_Harmonics_L3.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L3.TabIndex = 2
        Me.Chk_Harmonics_L3.Text = "V3"
        Me.Chk_Harmonics_L3.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U12
        '
        Me.Chk_Harmonics_U12.AutoSize = True
        Me.Chk_Harmonics_U12.Location = New System.Drawing.Point(45, 91)
        Me.Chk_Harmonics_U12.Name = "Chk_Harmonics_U12"
        Me.Chk_Harmonics_U12.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U12.TabIndex = 0
        Me.Chk_Harmonics_U12.Text = "U12"
        Me.Chk_Harmonics_U12.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L2
        '
        Me.Chk_Harmonics_L2.AutoSize = True
        Me.Chk_Harmonics_L2.Location = New System.Drawing.Point(45, 46)
        Me.Chk_Harmonics_L2.Name = "Chk_Harmonics_L2"
        Me.Chk_Harmonics_L2.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L2.TabIndex = 1
        Me.Chk_Harmonics_L2.Text = "V2"
        Me.Chk_Harmonics_L2.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L1
        '
        Me.Chk_Harmonics_L1.AutoSize = True
        Me.Chk_Harmonics_L1.Location = New System.Drawing.Point(45, 23)
        Me.Chk_Harmonics_L1.Name = "Chk_Harmonics_L1"
        Me.Chk_Harmonics_L1.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L1.TabIndex = 0
        Me.Chk_Harmonics_L1.Text = "V1"
        Me.Chk_Harmonics_L1.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Chart1.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart1.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.Chart1.BorderSkin.PageColor = System.Drawing.Color.Empty
        CustomLabel14.FromPosition = 378.0R
        CustomLabel14.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel14.Text = "05"
        CustomLabel15.FromPosition = 762.0R
        CustomLabel15.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel15.Text = "10"
        CustomLabel16.FromPosition = 1152.0R
        CustomLabel16.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel16.Text = "15"
        CustomLabel17.FromPosition = 1530.0R
        CustomLabel17.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel17.Text = "20"
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel14)
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel15)
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel16)
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel17)
        ChartArea3.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea3.AxisX.Title = "Milliseconds"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CustomLabel18.FromPosition = 8192.0R
        CustomLabel18.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel18.Text = "100"
        CustomLabel19.FromPosition = 6144.0R
        CustomLabel19.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel19.Text = "75"
        CustomLabel20.FromPosition = 4096.0R
        CustomLabel20.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel20.Text = "50"
        CustomLabel21.FromPosition = 2048.0R
        CustomLabel21.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel21.Text = "25"
        CustomLabel22.FromPosition = 5.0R
        CustomLabel22.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel22.Text = "0"
        CustomLabel23.FromPosition = -2048.0R
        CustomLabel23.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel23.Text = "-25"
        CustomLabel24.FromPosition = -4096.0R
        CustomLabel24.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel24.Text = "-50"
        CustomLabel25.FromPosition = -6144.0R
        CustomLabel25.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel25.Text = "-75"
        CustomLabel26.FromPosition = -8192.0R
        CustomLabel26.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel26.Text = "-100"
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel18)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel19)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel20)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel21)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel22)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel23)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel24)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel25)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel26)
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(29, 24)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(579, 371)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Ttl_Scope"
        Title3.Text = "Scope Meter"
        Me.Chart1.Titles.Add(Title3)
        '
        'Btn_ReadHarmonics
        '
        Me.Btn_ReadHarmonics.Location = New System.Drawing.Point(614, 404)
        Me.Btn_ReadHarmonics.Name = "Btn_ReadHarmonics"
        Me.Btn_ReadHarmonics.Size = New System.Drawing.Size(88, 54)
        Me.Btn_ReadHarmonics.TabIndex = 3
        Me.Btn_ReadHarmonics.Text = "Read Enable/Disable"
        Me.Btn_ReadHarmonics.UseVisualStyleBackColor = True
        Me.Btn_ReadHarmonics.Visible = False
        '
        'TabPg_Harmonics
        '
        Me.TabPg_Harmonics.Controls.Add(Me.GroupBox1)
        Me.TabPg_Harmonics.Controls.Add(Me.Chart_THD)
        Me.TabPg_Harmonics.Controls.Add(Me.Btn_ReadHarmonics2)
        Me.TabPg_Harmonics.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Harmonics.Name = "TabPg_Harmonics"
        Me.TabPg_Harmonics.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Harmonics.TabIndex = 6
        Me.TabPg_Harmonics.Text = "Harmonics"
        Me.TabPg_Harmonics.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Btn_THD_Scl_Down)
        Me.GroupBox1.Controls.Add(Me.Btn_THD_Scl_Up)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor8)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor7)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor5)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor4)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor6)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor2)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor3)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor1)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I3)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_U31)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I2)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_U23)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I1)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_V3)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_U12)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_V2)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_V1)
        Me.GroupBox1.Location = New System.Drawing.Point(614, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(115, 374)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channels"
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
    End Sub

End Class
End Namespace
