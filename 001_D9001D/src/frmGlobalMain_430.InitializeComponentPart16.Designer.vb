Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()
        '
        'Lbl_Chn30_P_Val
        '
        Me.Lbl_Chn30_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_I_Val
        '
        Me.Lbl_Chn30_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn30_I_Val.Name = "Lbl_Chn30_I_Val"
        Me.Lbl_Chn30_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn30_I_Val.TabIndex = 6
        Me.Lbl_Chn30_I_Val.Text = "0.0 A"
        Me.Lbl_Chn30_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_V_Val
        '
        Me.Lbl_Chn30_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn30_V_Val.Name = "Lbl_Chn30_V_Val"
        Me.Lbl_Chn30_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn30_V_Val.TabIndex = 5
        Me.Lbl_Chn30_V_Val.Tag = ""
        Me.Lbl_Chn30_V_Val.Text = "0.0 V"
        Me.Lbl_Chn30_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label697
        '
        Me.Label697.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label697.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label697.Location = New System.Drawing.Point(260, 1)
        Me.Label697.Name = "Label697"
        Me.Label697.Size = New System.Drawing.Size(121, 33)
        Me.Label697.TabIndex = 4
        Me.Label697.Text = "Active Power (P)"
        Me.Label697.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_I_Cap
        '
        Me.Lbl_Chn30_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn30_I_Cap.Name = "Lbl_Chn30_I_Cap"
        Me.Lbl_Chn30_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn30_I_Cap.TabIndex = 3
        Me.Lbl_Chn30_I_Cap.Text = "I RMS"
        Me.Lbl_Chn30_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_V_Cap
        '
        Me.Lbl_Chn30_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn30_V_Cap.Name = "Lbl_Chn30_V_Cap"
        Me.Lbl_Chn30_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn30_V_Cap.TabIndex = 2
        Me.Lbl_Chn30_V_Cap.Text = "V-1"
        Me.Lbl_Chn30_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label700
        '
        Me.Label700.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label700.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label700.Location = New System.Drawing.Point(388, 1)
        Me.Label700.Name = "Label700"
        Me.Label700.Size = New System.Drawing.Size(121, 33)
        Me.Label700.TabIndex = 8
        Me.Label700.Text = "Reactive Power (Q)"
        Me.Label700.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label701
        '
        Me.Label701.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label701.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label701.Location = New System.Drawing.Point(516, 1)
        Me.Label701.Name = "Label701"
        Me.Label701.Size = New System.Drawing.Size(121, 33)
        Me.Label701.TabIndex = 9
        Me.Label701.Text = "Apparent Power (S)"
        Me.Label701.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label702
        '
        Me.Label702.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label702.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label702.Location = New System.Drawing.Point(644, 1)
        Me.Label702.Name = "Label702"
        Me.Label702.Size = New System.Drawing.Size(121, 33)
        Me.Label702.TabIndex = 10
        Me.Label702.Text = "Power Factor (PF)"
        Me.Label702.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label703
        '
        Me.Label703.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label703.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label703.Location = New System.Drawing.Point(772, 1)
        Me.Label703.Name = "Label703"
        Me.Label703.Size = New System.Drawing.Size(124, 33)
        Me.Label703.TabIndex = 11
        Me.Label703.Text = "Tangent (Tn)"
        Me.Label703.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_Q_Val
        '
        Me.Lbl_Chn30_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn30_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn30_Q_Val.Name = "Lbl_Chn30_Q_Val"
        Me.Lbl_Chn30_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn30_Q_Val.TabIndex = 12
        Me.Lbl_Chn30_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn30_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_S_Val
        '
        Me.Lbl_Chn30_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn30_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn30_S_Val.Name = "Lbl_Chn30_S_Val"
        Me.Lbl_Chn30_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn30_S_Val.TabIndex = 13
        Me.Lbl_Chn30_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn30_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_PF_Val
        '
        Me.Lbl_Chn30_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn30_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn30_PF_Val.Name = "Lbl_Chn30_PF_Val"
        Me.Lbl_Chn30_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn30_PF_Val.TabIndex = 14
        Me.Lbl_Chn30_PF_Val.Text = "0.000"
        Me.Lbl_Chn30_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_Tn_Val
        '
        Me.Lbl_Chn30_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn30_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn30_Tn_Val.Name = "Lbl_Chn30_Tn_Val"
        Me.Lbl_Chn30_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn30_Tn_Val.TabIndex = 15
        Me.Lbl_Chn30_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn30_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_30_1
        '
        Me.Lbl_Channel_30_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_30_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_30_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_30_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_30_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_30_1.Name = "Lbl_Channel_30_1"
        Me.Lbl_Channel_30_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_30_1.TabIndex = 27
        Me.Lbl_Channel_30_1.Text = "Channel 30"
        Me.Lbl_Channel_30_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor35)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor34)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor32)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor31)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor33)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor29)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor30)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor28)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I30)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor27)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I27)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I29)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I26)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I28)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I24)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I25)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I23)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I22)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor26)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor25)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor23)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor22)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor24)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor20)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor21)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor19)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I21)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor18)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I18)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I20)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I17)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I19)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I15)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I16)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I14)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I13)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor17)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor16)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor14)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor13)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor15)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor11)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor12)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor10)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I12)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor9)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I9)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I11)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I8)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I10)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I6)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I7)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I5)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I4)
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
        Me.Grp_Harmonics_Channel_Selected.Size = New System.Drawing.Size(360, 374)
        Me.Grp_Harmonics_Channel_Selected.TabIndex = 2
        Me.Grp_Harmonics_Channel_Selected.TabStop = False
        Me.Grp_Harmonics_Channel_Selected.Text = "Channels"
        '
        'Btn_SelectColor35
        '
        Me.Btn_SelectColor35.Location = New System.Drawing.Point(271, 202)
        Me.Btn_SelectColor35.Name = "Btn_SelectColor35"
        Me.Btn_SelectColor35.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor35.TabIndex = 65
        Me.Btn_SelectColor35.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor34
        '
        Me.Btn_SelectColor34.Location = New System.Drawing.Point(271, 179)
        Me.Btn_SelectColor34.Name = "Btn_SelectColor34"
        Me.Btn_SelectColor34.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor34.TabIndex = 66
        Me.Btn_SelectColor34.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor32
        '
        Me.Btn_SelectColor32.Location = New System.Drawing.Point(271, 134)
        Me.Btn_SelectColor32.Name = "Btn_SelectColor32"
        Me.Btn_SelectColor32.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor32.TabIndex = 63
        Me.Btn_SelectColor32.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor31
        '
        Me.Btn_SelectColor31.Location = New System.Drawing.Point(271, 111)
        Me.Btn_SelectColor31.Name = "Btn_SelectColor31"
        Me.Btn_SelectColor31.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor31.TabIndex = 64
        Me.Btn_SelectColor31.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor33
        '
        Me.Btn_SelectColor33.Location = New System.Drawing.Point(271, 157)
        Me.Btn_SelectColor33.Name = "Btn_SelectColor33"
        Me.Btn_SelectColor33.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor33.TabIndex = 67
        Me.Btn_SelectColor33.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor29
        '
        Me.Btn_SelectColor29.Location = New System.Drawing.Point(271, 66)
        Me.Btn_SelectColor29.Name = "Btn_SelectColor29"
        Me.Btn_SelectColor29.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor29.TabIndex = 70
        Me.Btn_SelectColor29.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor30
        '
        Me.Btn_SelectColor30.Location = New System.Drawing.Point(271, 89)
        Me.Btn_SelectColor30.Name = "Btn_SelectColor30"
        Me.Btn_SelectColor30.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor30.TabIndex = 71
        Me.Btn_SelectColor30.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor28
        '
        Me.Btn_SelectColor28.Location = New System.Drawing.Point(271, 43)
        Me.Btn_SelectColor28.Name = "Btn_SelectColor28"
        Me.Btn_SelectColor28.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor28.TabIndex = 68
        Me.Btn_SelectColor28.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I30
        '
        Me.Chk_Harmonics_I30.AutoSize = True
        Me.Chk_Harmonics_I30.Location = New System.Drawing.Point(297, 205)
        Me.Chk_Harmonics_I30.Name = "Chk_Harmonics_I30"
        Me.Chk_Harmonics_I30.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I30.TabIndex = 62
        Me.Chk_Harmonics_I30.Text = "I30"
        Me.Chk_Harmonics_I30.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor27
        '
        Me.Btn_SelectColor27.Location = New System.Drawing.Point(271, 21)
        Me.Btn_SelectColor27.Name = "Btn_SelectColor27"
        Me.Btn_SelectColor27.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor27.TabIndex = 69
        Me.Btn_SelectColor27.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I27
        '
        Me.Chk_Harmonics_I27.AutoSize = True
        Me.Chk_Harmonics_I27.Location = New System.Drawing.Point(297, 137)
        Me.Chk_Harmonics_I27.Name = "Chk_Harmonics_I27"
        Me.Chk_Harmonics_I27.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I27.TabIndex = 60
        Me.Chk_Harmonics_I27.Text = "I27"
        Me.Chk_Harmonics_I27.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I29
        '
        Me.Chk_Harmonics_I29.AutoSize = True
        Me.Chk_Harmonics_I29.Location = New System.Drawing.Point(297, 182)
        Me.Chk_Harmonics_I29.Name = "Chk_Harmonics_I29"
        Me.Chk_Harmonics_I29.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I29.TabIndex = 59
        Me.Chk_Harmonics_I29.Text = "I29"
        Me.Chk_Harmonics_I29.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I26
        '
        Me.Chk_Harmonics_I26.AutoSize = True
        Me.Chk_Harmonics_I26.Location = New System.Drawing.Point(297, 114)
        Me.Chk_Harmonics_I26.Name = "Chk_Harmonics_I26"
        Me.Chk_Harmonics_I26.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I26.TabIndex = 57
        Me.Chk_Harmonics_I26.Text = "I26"
        Me.Chk_Harmonics_I26.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I28
        '
        Me.Chk_Harmonics_I28.AutoSize = True
        Me.Chk_Harmonics_I28.Location = New System.Drawing.Point(297, 159)
        Me.Chk_Harmonics_I28.Name = "Chk_Harmonics_I28"
        Me.Chk_Harmonics_I28.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I28.TabIndex = 55
        Me.Chk_Harmonics_I28.Text = "I28"
        Me.Chk_Harmonics_I28.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I24
        '
        Me.Chk_Harmonics_I24.AutoSize = True
        Me.Chk_Harmonics_I24.Location = New System.Drawing.Point(297, 69)
        Me.Chk_Harmonics_I24.Name = "Chk_Harmonics_I24"
        Me.Chk_Harmonics_I24.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I24.TabIndex = 61
        Me.Chk_Harmonics_I24.Text = "I24"
        Me.Chk_Harmonics_I24.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I25
        '
        Me.Chk_Harmonics_I25.AutoSize = True
        Me.Chk_Harmonics_I25.Location = New System.Drawing.Point(297, 91)
        Me.Chk_Harmonics_I25.Name = "Chk_Harmonics_I25"
        Me.Chk_Harmonics_I25.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I25.TabIndex = 54
        Me.Chk_Harmonics_I25.Text = "I25"
        Me.Chk_Harmonics_I25.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I23
        '
        Me.Chk_Harmonics_I23.AutoSize = True
        Me.Chk_Harmonics_I23.Location = New System.Drawing.Point(297, 46)
        Me.Chk_Harmonics_I23.Name = "Chk_Harmonics_I23"
        Me.Chk_Harmonics_I23.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I23.TabIndex = 58
        Me.Chk_Harmonics_I23.Text = "I23"
        Me.Chk_Harmonics_I23.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I22
        '
        Me.Chk_Harmonics_I22.AutoSize = True
        Me.Chk_Harmonics_I22.Location = New System.Drawing.Point(297, 23)
        Me.Chk_Harmonics_I22.Name = "Chk_Harmonics_I22"
        Me.Chk_Harmonics_I22.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I22.TabIndex = 56
        Me.Chk_Harmonics_I22.Text = "I22"
        Me.Chk_Harmonics_I22.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor26
        '
        Me.Btn_SelectColor26.Location = New System.Drawing.Point(187, 202)
        Me.Btn_SelectColor26.Name = "Btn_SelectColor26"
        Me.Btn_SelectColor26.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor26.TabIndex = 47
        Me.Btn_SelectColor26.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor25
        '
        Me.Btn_SelectColor25.Location = New System.Drawing.Point(187, 179)
        Me.Btn_SelectColor25.Name = "Btn_SelectColor25"
        Me.Btn_SelectColor25.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor25.TabIndex = 48
        Me.Btn_SelectColor25.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor23
        '
        Me.Btn_SelectColor23.Location = New System.Drawing.Point(187, 134)
        Me.Btn_SelectColor23.Name = "Btn_SelectColor23"
        Me.Btn_SelectColor23.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor23.TabIndex = 45
        Me.Btn_SelectColor23.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor22
        '
        Me.Btn_SelectColor22.Location = New System.Drawing.Point(187, 111)
        Me.Btn_SelectColor22.Name = "Btn_SelectColor22"
        Me.Btn_SelectColor22.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor22.TabIndex = 46
        Me.Btn_SelectColor22.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor24
        '
        Me.Btn_SelectColor24.Location = New System.Drawing.Point(187, 157)
        Me.Btn_SelectColor24.Name = "Btn_SelectColor24"
        Me.Btn_SelectColor24.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor24.TabIndex = 49
        Me.Btn_SelectColor24.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor20
        '
        Me.Btn_SelectColor20.Location = New System.Drawing.Point(187, 66)
        Me.Btn_SelectColor20.Name = "Btn_SelectColor20"
        Me.Btn_SelectColor20.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor20.TabIndex = 52
        Me.Btn_SelectColor20.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor21
        '
        Me.Btn_SelectColor21.Location = New System.Drawing.Point(187, 89)
        Me.Btn_SelectColor21.Name = "Btn_SelectColor21"
        Me.Btn_SelectColor21.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor21.TabIndex = 53
        Me.Btn_SelectColor21.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor19
        '
        Me.Btn_SelectColor19.Location = New System.Drawing.Point(187, 43)
        Me.Btn_SelectColor19.Name = "Btn_SelectColor19"
        Me.Btn_SelectColor19.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor19.TabIndex = 50
        Me.Btn_SelectColor19.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I21
        '
        Me.Chk_Harmonics_I21.AutoSize = True
        Me.Chk_Harmonics_I21.Location = New System.Drawing.Point(213, 205)
        Me.Chk_Harmonics_I21.Name = "Chk_Harmonics_I21"
        Me.Chk_Harmonics_I21.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I21.TabIndex = 44
        Me.Chk_Harmonics_I21.Text = "I21"
        Me.Chk_Harmonics_I21.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor18
        '
        Me.Btn_SelectColor18.Location = New System.Drawing.Point(187, 21)
        Me.Btn_SelectColor18.Name = "Btn_SelectColor18"
        Me.Btn_SelectColor18.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor18.TabIndex = 51
        Me.Btn_SelectColor18.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I18
        '
        Me.Chk_Harmonics_I18.AutoSize = True
        Me.Chk_Harmonics_I18.Location = New System.Drawing.Point(213, 137)
        Me.Chk_Harmonics_I18.Name = "Chk_Harmonics_I18"
        Me.Chk_Harmonics_I18.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I18.TabIndex = 42
        Me.Chk_Harmonics_I18.Text = "I18"
        Me.Chk_Harmonics_I18.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I20
        '
        Me.Chk_Harmonics_I20.AutoSize = True
        Me.Chk_Harmonics_I20.Location = New System.Drawing.Point(213, 182)
        Me.Chk_Harmonics_I20.Name = "Chk_Harmonics_I20"
        Me.Chk_Harmonics_I20.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I20.TabIndex = 41
        Me.Chk_Harmonics_I20.Text = "I20"
        Me.Chk_Harmonics_I20.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I17
        '
        Me.Chk_Harmonics_I17.AutoSize = True
        Me.Chk_Harmonics_I17.Location = New System.Drawing.Point(213, 114)
        Me.Chk_Harmonics_I17.Name = "Chk_Harmonics_I17"
        Me.Chk_Harmonics_I17.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I17.TabIndex = 39
        Me.Chk_Harmonics_I17.Text = "I17"
        Me.Chk_Harmonics_I17.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I19
        '
        Me.Chk_Harmonics_I19.AutoSize = True
        Me.Chk_Harmonics_I19.Location = New System.Drawing.Point(213, 159)
        Me.Chk_Harmonics_I19.Name = "Chk_Harmonics_I19"
        Me.Chk_Harmonics_I19.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I19.TabIndex = 37
        Me.Chk_Harmonics_I19.Text = "I19"
        Me.Chk_Harmonics_I19.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I15
        '
        Me.Chk_Harmonics_I15.AutoSize = True
        Me.Chk_Harmonics_I15.Location = New System.Drawing.Point(213, 69)
        Me.Chk_Harmonics_I15.Name = "Chk_Harmonics_I15"
        Me.Chk_Harmonics_I15.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I15.TabIndex = 43
        Me.Chk_Harmonics_I15.Text = "I15"
        Me.Chk_Harmonics_I15.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I16
        '
        Me.Chk_Harmonics_I16.AutoSize = True
        Me.Chk_Harmonics_I16.Location = New System.Drawing.Point(213, 91)
        Me.Chk_Harmonics_I16.Name = "Chk_Harmonics_I16"
        Me.Chk_Harmonics_I16.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I16.TabIndex = 36
        Me.Chk_Harmonics_I16.Text = "I16"
        Me.Chk_Harmonics_I16.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I14
        '
        Me.Chk_Harmonics_I14.AutoSize = True
    End Sub

End Class
End Namespace
