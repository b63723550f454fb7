Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        '
        'Lbl_Engine_Cap_EngSpd
        '
        Me.Lbl_Engine_Cap_EngSpd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_EngSpd.Name = "Lbl_Engine_Cap_EngSpd"
        Me.Lbl_Engine_Cap_EngSpd.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_EngSpd.TabIndex = 2
        Me.Lbl_Engine_Cap_EngSpd.Text = "Engine Speed"
        Me.Lbl_Engine_Cap_EngSpd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_EngTemp
        '
        Me.Lbl_Engine_Cap_EngTemp.BackColor = System.Drawing.Color.OrangeRed
        Me.Lbl_Engine_Cap_EngTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_EngTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_EngTemp.Location = New System.Drawing.Point(275, 95)
        Me.Lbl_Engine_Cap_EngTemp.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_EngTemp.Name = "Lbl_Engine_Cap_EngTemp"
        Me.Lbl_Engine_Cap_EngTemp.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_EngTemp.TabIndex = 2
        Me.Lbl_Engine_Cap_EngTemp.Text = "Engine Temperature"
        Me.Lbl_Engine_Cap_EngTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_DigINScd
        '
        Me.TbPg_DigINScd.AutoScroll = True
        Me.TbPg_DigINScd.Controls.Add(Me.TabCntrl_Scada_Input)
        Me.TbPg_DigINScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_DigINScd.Name = "TbPg_DigINScd"
        Me.TbPg_DigINScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_DigINScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_DigINScd.TabIndex = 3
        Me.TbPg_DigINScd.Tag = "3"
        Me.TbPg_DigINScd.Text = "Digital Inputs"
        Me.TbPg_DigINScd.UseVisualStyleBackColor = True
        '
        'TabCntrl_Scada_Input
        '
        Me.TabCntrl_Scada_Input.Controls.Add(Me.TabPage1)
        Me.TabCntrl_Scada_Input.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCntrl_Scada_Input.Location = New System.Drawing.Point(3, 3)
        Me.TabCntrl_Scada_Input.Name = "TabCntrl_Scada_Input"
        Me.TabCntrl_Scada_Input.SelectedIndex = 0
        Me.TabCntrl_Scada_Input.Size = New System.Drawing.Size(902, 629)
        Me.TabCntrl_Scada_Input.TabIndex = 44
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Panel_Input_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(894, 603)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Standart Inputs (01-08)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label80)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(20, 20)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(643, 195)
        Me.Panel_Input_1.TabIndex = 44
        '
        'Lbl_Input_stt_4
        '
        Me.Lbl_Input_stt_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_4.Location = New System.Drawing.Point(479, 149)
        Me.Lbl_Input_stt_4.Name = "Lbl_Input_stt_4"
        Me.Lbl_Input_stt_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_4.TabIndex = 74
        Me.Lbl_Input_stt_4.Text = "N/A"
        Me.Lbl_Input_stt_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_3
        '
        Me.Lbl_Input_stt_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_3.Location = New System.Drawing.Point(479, 114)
        Me.Lbl_Input_stt_3.Name = "Lbl_Input_stt_3"
        Me.Lbl_Input_stt_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_3.TabIndex = 73
        Me.Lbl_Input_stt_3.Text = "N/A"
        Me.Lbl_Input_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Lbl_Input_fnc_4
        '
        Me.Lbl_Input_fnc_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_4.Location = New System.Drawing.Point(169, 149)
        Me.Lbl_Input_fnc_4.Name = "Lbl_Input_fnc_4"
        Me.Lbl_Input_fnc_4.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_4.TabIndex = 62
        Me.Lbl_Input_fnc_4.Text = "Digital Input"
        Me.Lbl_Input_fnc_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_3
        '
        Me.Lbl_Input_fnc_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_3.Location = New System.Drawing.Point(169, 114)
        Me.Lbl_Input_fnc_3.Name = "Lbl_Input_fnc_3"
        Me.Lbl_Input_fnc_3.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_3.TabIndex = 61
        Me.Lbl_Input_fnc_3.Text = "Digital Input"
        Me.Lbl_Input_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Lbl_Input_No_4
        '
        Me.Lbl_Input_No_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_4.Location = New System.Drawing.Point(9, 149)
        Me.Lbl_Input_No_4.Name = "Lbl_Input_No_4"
        Me.Lbl_Input_No_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_4.TabIndex = 50
        Me.Lbl_Input_No_4.Text = "4"
        Me.Lbl_Input_No_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_3
        '
        Me.Lbl_Input_No_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_3.Location = New System.Drawing.Point(9, 114)
        Me.Lbl_Input_No_3.Name = "Lbl_Input_No_3"
        Me.Lbl_Input_No_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_3.TabIndex = 49
        Me.Lbl_Input_No_3.Text = "3"
        Me.Lbl_Input_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'TbPg_DigOUTScd
        '
        Me.TbPg_DigOUTScd.AutoScroll = True
        Me.TbPg_DigOUTScd.Controls.Add(Me.TabCntrl_Scada_Output)
        Me.TbPg_DigOUTScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_DigOUTScd.Name = "TbPg_DigOUTScd"
        Me.TbPg_DigOUTScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_DigOUTScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_DigOUTScd.TabIndex = 4
        Me.TbPg_DigOUTScd.Tag = "4"
        Me.TbPg_DigOUTScd.Text = "Digital Outputs"
        Me.TbPg_DigOUTScd.UseVisualStyleBackColor = True
        '
        'TabCntrl_Scada_Output
        '
        Me.TabCntrl_Scada_Output.Controls.Add(Me.TabPage7)
        Me.TabCntrl_Scada_Output.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCntrl_Scada_Output.Location = New System.Drawing.Point(3, 3)
        Me.TabCntrl_Scada_Output.Name = "TabCntrl_Scada_Output"
        Me.TabCntrl_Scada_Output.SelectedIndex = 0
        Me.TabCntrl_Scada_Output.Size = New System.Drawing.Size(902, 629)
        Me.TabCntrl_Scada_Output.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me.Panel_Output_1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(894, 603)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Standart Outputs (01-03)"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel_Output_1
        '
        Me.Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_5)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_5)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_5)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_4)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_4)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_4)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_1)
        Me.Panel_Output_1.Controls.Add(Me.Label345)
        Me.Panel_Output_1.Controls.Add(Me.Label346)
        Me.Panel_Output_1.Controls.Add(Me.Label347)
        Me.Panel_Output_1.Location = New System.Drawing.Point(20, 20)
        Me.Panel_Output_1.Name = "Panel_Output_1"
        Me.Panel_Output_1.Size = New System.Drawing.Size(643, 230)
        Me.Panel_Output_1.TabIndex = 46
        '
        'Lbl_Output_stt_5
        '
        Me.Lbl_Output_stt_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_5.Location = New System.Drawing.Point(479, 184)
        Me.Lbl_Output_stt_5.Name = "Lbl_Output_stt_5"
        Me.Lbl_Output_stt_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_5.TabIndex = 79
        Me.Lbl_Output_stt_5.Text = "N/A"
        Me.Lbl_Output_stt_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_5
        '
        Me.Lbl_Output_fnc_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_5.Location = New System.Drawing.Point(169, 184)
        Me.Lbl_Output_fnc_5.Name = "Lbl_Output_fnc_5"
        Me.Lbl_Output_fnc_5.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_5.TabIndex = 78
        Me.Lbl_Output_fnc_5.Text = "Digital Output"
        Me.Lbl_Output_fnc_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_5
        '
        Me.Lbl_Output_No_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_5.Location = New System.Drawing.Point(9, 184)
        Me.Lbl_Output_No_5.Name = "Lbl_Output_No_5"
        Me.Lbl_Output_No_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_5.TabIndex = 77
        Me.Lbl_Output_No_5.Text = "5"
        Me.Lbl_Output_No_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_4
        '
        Me.Lbl_Output_stt_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_4.Location = New System.Drawing.Point(479, 149)
        Me.Lbl_Output_stt_4.Name = "Lbl_Output_stt_4"
        Me.Lbl_Output_stt_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_4.TabIndex = 76
        Me.Lbl_Output_stt_4.Text = "N/A"
        Me.Lbl_Output_stt_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_4
        '
        Me.Lbl_Output_fnc_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_4.Location = New System.Drawing.Point(169, 149)
        Me.Lbl_Output_fnc_4.Name = "Lbl_Output_fnc_4"
        Me.Lbl_Output_fnc_4.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_4.TabIndex = 75
        Me.Lbl_Output_fnc_4.Text = "Digital Output"
        Me.Lbl_Output_fnc_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_4
        '
        Me.Lbl_Output_No_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_4.Location = New System.Drawing.Point(9, 149)
        Me.Lbl_Output_No_4.Name = "Lbl_Output_No_4"
        Me.Lbl_Output_No_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_4.TabIndex = 74
        Me.Lbl_Output_No_4.Text = "4"
        Me.Lbl_Output_No_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_3
        '
        Me.Lbl_Output_stt_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_3.Location = New System.Drawing.Point(479, 114)
        Me.Lbl_Output_stt_3.Name = "Lbl_Output_stt_3"
        Me.Lbl_Output_stt_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_3.TabIndex = 73
        Me.Lbl_Output_stt_3.Text = "N/A"
        Me.Lbl_Output_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Lbl_Output_fnc_3
        '
        Me.Lbl_Output_fnc_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_3.Location = New System.Drawing.Point(169, 114)
        Me.Lbl_Output_fnc_3.Name = "Lbl_Output_fnc_3"
        Me.Lbl_Output_fnc_3.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_3.TabIndex = 61
        Me.Lbl_Output_fnc_3.Text = "Digital Output"
        Me.Lbl_Output_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Lbl_Output_No_3
        '
        Me.Lbl_Output_No_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_3.Location = New System.Drawing.Point(9, 114)
        Me.Lbl_Output_No_3.Name = "Lbl_Output_No_3"
        Me.Lbl_Output_No_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_3.TabIndex = 49
        Me.Lbl_Output_No_3.Text = "3"
        Me.Lbl_Output_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'TbPg_AnINScd
        '
        Me.TbPg_AnINScd.AutoScroll = True
        Me.TbPg_AnINScd.Controls.Add(Me.TblLytPnl_AnIN_Tbl)
        Me.TbPg_AnINScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_AnINScd.Name = "TbPg_AnINScd"
        Me.TbPg_AnINScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_AnINScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_AnINScd.TabIndex = 5
        Me.TbPg_AnINScd.Tag = "5"
        Me.TbPg_AnINScd.Text = "Analog Inputs"
        Me.TbPg_AnINScd.UseVisualStyleBackColor = True
        '
        'TblLytPnl_AnIN_Tbl
        '
        Me.TblLytPnl_AnIN_Tbl.AutoSize = True
        Me.TblLytPnl_AnIN_Tbl.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_AnIN_Tbl.ColumnCount = 4
        Me.TblLytPnl_AnIN_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TblLytPnl_AnIN_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 390.0!))
        Me.TblLytPnl_AnIN_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TblLytPnl_AnIN_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 395.0!))
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Val2_IN3, 3, 3)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Val2_IN2, 3, 2)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Val2_IN1, 3, 1)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Cap_Val2, 3, 0)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Val_IN3, 2, 3)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Val_IN2, 2, 2)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Val_IN1, 2, 1)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_No_IN3, 0, 3)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_No_IN2, 0, 2)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_No_IN1, 0, 1)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Cap_Val, 2, 0)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Cap_Fnc, 1, 0)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Cap_No, 0, 0)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Fnc_IN2, 1, 2)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Fnc_IN3, 1, 3)
        Me.TblLytPnl_AnIN_Tbl.Controls.Add(Me.Lbl_AnIN_Fnc_IN1, 1, 1)
        Me.TblLytPnl_AnIN_Tbl.Location = New System.Drawing.Point(15, 20)
        Me.TblLytPnl_AnIN_Tbl.Name = "TblLytPnl_AnIN_Tbl"
        Me.TblLytPnl_AnIN_Tbl.RowCount = 4
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytPnl_AnIN_Tbl.Size = New System.Drawing.Size(1015, 130)
        Me.TblLytPnl_AnIN_Tbl.TabIndex = 12
        '
        'Lbl_AnIN_Val2_IN3
        '
        Me.Lbl_AnIN_Val2_IN3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Val2_IN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Val2_IN3.Location = New System.Drawing.Point(622, 94)
        Me.Lbl_AnIN_Val2_IN3.Name = "Lbl_AnIN_Val2_IN3"
        Me.Lbl_AnIN_Val2_IN3.Size = New System.Drawing.Size(389, 35)
        Me.Lbl_AnIN_Val2_IN3.TabIndex = 50
        Me.Lbl_AnIN_Val2_IN3.Text = "N/A"
        Me.Lbl_AnIN_Val2_IN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_Val2_IN2
        '
        Me.Lbl_AnIN_Val2_IN2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Val2_IN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Val2_IN2.Location = New System.Drawing.Point(622, 63)
        Me.Lbl_AnIN_Val2_IN2.Name = "Lbl_AnIN_Val2_IN2"
        Me.Lbl_AnIN_Val2_IN2.Size = New System.Drawing.Size(389, 30)
        Me.Lbl_AnIN_Val2_IN2.TabIndex = 49
        Me.Lbl_AnIN_Val2_IN2.Text = "N/A"
        Me.Lbl_AnIN_Val2_IN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_Val2_IN1
        '
        Me.Lbl_AnIN_Val2_IN1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Val2_IN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Val2_IN1.Location = New System.Drawing.Point(622, 32)
        Me.Lbl_AnIN_Val2_IN1.Name = "Lbl_AnIN_Val2_IN1"
        Me.Lbl_AnIN_Val2_IN1.Size = New System.Drawing.Size(389, 30)
        Me.Lbl_AnIN_Val2_IN1.TabIndex = 16
        Me.Lbl_AnIN_Val2_IN1.Text = "N/A"
        Me.Lbl_AnIN_Val2_IN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_Cap_Val2
        '
        Me.Lbl_AnIN_Cap_Val2.BackColor = System.Drawing.Color.SeaGreen
        Me.Lbl_AnIN_Cap_Val2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Cap_Val2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Cap_Val2.Location = New System.Drawing.Point(622, 4)
        Me.Lbl_AnIN_Cap_Val2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AnIN_Cap_Val2.Name = "Lbl_AnIN_Cap_Val2"
        Me.Lbl_AnIN_Cap_Val2.Size = New System.Drawing.Size(389, 24)
        Me.Lbl_AnIN_Cap_Val2.TabIndex = 13
        Me.Lbl_AnIN_Cap_Val2.Text = "Value"
        Me.Lbl_AnIN_Cap_Val2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_Val_IN3
        '
        Me.Lbl_AnIN_Val_IN3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Val_IN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Val_IN3.Location = New System.Drawing.Point(471, 94)
        Me.Lbl_AnIN_Val_IN3.Name = "Lbl_AnIN_Val_IN3"
        Me.Lbl_AnIN_Val_IN3.Size = New System.Drawing.Size(144, 35)
        Me.Lbl_AnIN_Val_IN3.TabIndex = 40
        Me.Lbl_AnIN_Val_IN3.Text = "N/A"
        Me.Lbl_AnIN_Val_IN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_Val_IN2
        '
        Me.Lbl_AnIN_Val_IN2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Val_IN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Val_IN2.Location = New System.Drawing.Point(471, 63)
        Me.Lbl_AnIN_Val_IN2.Name = "Lbl_AnIN_Val_IN2"
        Me.Lbl_AnIN_Val_IN2.Size = New System.Drawing.Size(144, 30)
        Me.Lbl_AnIN_Val_IN2.TabIndex = 38
        Me.Lbl_AnIN_Val_IN2.Text = "N/A"
        Me.Lbl_AnIN_Val_IN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_Val_IN1
        '
        Me.Lbl_AnIN_Val_IN1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Val_IN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Val_IN1.Location = New System.Drawing.Point(471, 32)
        Me.Lbl_AnIN_Val_IN1.Name = "Lbl_AnIN_Val_IN1"
        Me.Lbl_AnIN_Val_IN1.Size = New System.Drawing.Size(144, 30)
        Me.Lbl_AnIN_Val_IN1.TabIndex = 15
        Me.Lbl_AnIN_Val_IN1.Text = "N/A"
        Me.Lbl_AnIN_Val_IN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_No_IN3
        '
        Me.Lbl_AnIN_No_IN3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_No_IN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_No_IN3.Location = New System.Drawing.Point(4, 94)
        Me.Lbl_AnIN_No_IN3.Name = "Lbl_AnIN_No_IN3"
        Me.Lbl_AnIN_No_IN3.Size = New System.Drawing.Size(69, 35)
        Me.Lbl_AnIN_No_IN3.TabIndex = 15
        Me.Lbl_AnIN_No_IN3.Text = "03"
        Me.Lbl_AnIN_No_IN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AnIN_No_IN2
        '
        Me.Lbl_AnIN_No_IN2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_No_IN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
    End Sub

#End Region

End Class
End Namespace
