Namespace D9001D
    Partial Public Class frmGlobalMain_DK70
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponentPart6()
            Me.Lbl_Input_fnc_5.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Input_fnc_5.TabIndex = 81
            Me.Lbl_Input_fnc_5.Text = "Digital Input"
            Me.Lbl_Input_fnc_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Input_No_6
            '
            Me.Lbl_Input_No_6.BackColor = System.Drawing.Color.White
            Me.Lbl_Input_No_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Input_No_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Input_No_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Input_No_6.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Input_No_6.Location = New System.Drawing.Point(10, 221)
            Me.Lbl_Input_No_6.Name = "Lbl_Input_No_6"
            Me.Lbl_Input_No_6.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Input_No_6.TabIndex = 80
            Me.Lbl_Input_No_6.Text = "6"
            Me.Lbl_Input_No_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Input_No_5
            '
            Me.Lbl_Input_No_5.BackColor = System.Drawing.Color.White
            Me.Lbl_Input_No_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Input_No_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Input_No_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Input_No_5.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Input_No_5.Location = New System.Drawing.Point(10, 186)
            Me.Lbl_Input_No_5.Name = "Lbl_Input_No_5"
            Me.Lbl_Input_No_5.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Input_No_5.TabIndex = 79
            Me.Lbl_Input_No_5.Text = "5"
            Me.Lbl_Input_No_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Input_stt_4
            '
            Me.Lbl_Input_stt_4.BackColor = System.Drawing.Color.White
            Me.Lbl_Input_stt_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Input_stt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Input_stt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Input_stt_4.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Input_stt_4.Location = New System.Drawing.Point(480, 149)
            Me.Lbl_Input_stt_4.Name = "Lbl_Input_stt_4"
            Me.Lbl_Input_stt_4.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Input_stt_4.TabIndex = 78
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
            Me.Lbl_Input_stt_3.Location = New System.Drawing.Point(480, 114)
            Me.Lbl_Input_stt_3.Name = "Lbl_Input_stt_3"
            Me.Lbl_Input_stt_3.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Input_stt_3.TabIndex = 77
            Me.Lbl_Input_stt_3.Text = "N/A"
            Me.Lbl_Input_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Input_fnc_4
            '
            Me.Lbl_Input_fnc_4.BackColor = System.Drawing.Color.White
            Me.Lbl_Input_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Input_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Input_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Input_fnc_4.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Input_fnc_4.Location = New System.Drawing.Point(170, 149)
            Me.Lbl_Input_fnc_4.Name = "Lbl_Input_fnc_4"
            Me.Lbl_Input_fnc_4.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Input_fnc_4.TabIndex = 76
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
            Me.Lbl_Input_fnc_3.Location = New System.Drawing.Point(170, 114)
            Me.Lbl_Input_fnc_3.Name = "Lbl_Input_fnc_3"
            Me.Lbl_Input_fnc_3.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Input_fnc_3.TabIndex = 75
            Me.Lbl_Input_fnc_3.Text = "Digital Input"
            Me.Lbl_Input_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Input_No_4
            '
            Me.Lbl_Input_No_4.BackColor = System.Drawing.Color.White
            Me.Lbl_Input_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Input_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Input_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Input_No_4.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Input_No_4.Location = New System.Drawing.Point(10, 149)
            Me.Lbl_Input_No_4.Name = "Lbl_Input_No_4"
            Me.Lbl_Input_No_4.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Input_No_4.TabIndex = 74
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
            Me.Lbl_Input_No_3.Location = New System.Drawing.Point(10, 114)
            Me.Lbl_Input_No_3.Name = "Lbl_Input_No_3"
            Me.Lbl_Input_No_3.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Input_No_3.TabIndex = 73
            Me.Lbl_Input_No_3.Text = "3"
            Me.Lbl_Input_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_8)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_8)
            Me.Panel_Output_1.Controls.Add(Me.Label5)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_7)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_6)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_7)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_6)
            Me.Panel_Output_1.Controls.Add(Me.Label11)
            Me.Panel_Output_1.Controls.Add(Me.Label12)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_5)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_5)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_5)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_4)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_3)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_4)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_3)
            Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_4)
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
            Me.Panel_Output_1.Size = New System.Drawing.Size(643, 344)
            Me.Panel_Output_1.TabIndex = 48
            '
            'Lbl_Output_stt_8
            '
            Me.Lbl_Output_stt_8.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_stt_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_stt_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_stt_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_stt_8.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_stt_8.Location = New System.Drawing.Point(480, 293)
            Me.Lbl_Output_stt_8.Name = "Lbl_Output_stt_8"
            Me.Lbl_Output_stt_8.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_stt_8.TabIndex = 90
            Me.Lbl_Output_stt_8.Text = "N/A"
            Me.Lbl_Output_stt_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_fnc_8
            '
            Me.Lbl_Output_fnc_8.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_fnc_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_fnc_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_fnc_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_fnc_8.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_fnc_8.Location = New System.Drawing.Point(170, 293)
            Me.Lbl_Output_fnc_8.Name = "Lbl_Output_fnc_8"
            Me.Lbl_Output_fnc_8.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Output_fnc_8.TabIndex = 89
            Me.Lbl_Output_fnc_8.Text = "Digital Output"
            Me.Lbl_Output_fnc_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label5
            '
            Me.Label5.BackColor = System.Drawing.Color.White
            Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label5.ForeColor = System.Drawing.Color.Black
            Me.Label5.Location = New System.Drawing.Point(10, 293)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(150, 30)
            Me.Label5.TabIndex = 88
            Me.Label5.Text = "8"
            Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_stt_7
            '
            Me.Lbl_Output_stt_7.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_stt_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_stt_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_stt_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_stt_7.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_stt_7.Location = New System.Drawing.Point(480, 257)
            Me.Lbl_Output_stt_7.Name = "Lbl_Output_stt_7"
            Me.Lbl_Output_stt_7.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_stt_7.TabIndex = 87
            Me.Lbl_Output_stt_7.Text = "N/A"
            Me.Lbl_Output_stt_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_stt_6
            '
            Me.Lbl_Output_stt_6.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_stt_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_stt_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_stt_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_stt_6.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_stt_6.Location = New System.Drawing.Point(480, 222)
            Me.Lbl_Output_stt_6.Name = "Lbl_Output_stt_6"
            Me.Lbl_Output_stt_6.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_stt_6.TabIndex = 86
            Me.Lbl_Output_stt_6.Text = "N/A"
            Me.Lbl_Output_stt_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_fnc_7
            '
            Me.Lbl_Output_fnc_7.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_fnc_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_fnc_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_fnc_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_fnc_7.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_fnc_7.Location = New System.Drawing.Point(170, 257)
            Me.Lbl_Output_fnc_7.Name = "Lbl_Output_fnc_7"
            Me.Lbl_Output_fnc_7.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Output_fnc_7.TabIndex = 85
            Me.Lbl_Output_fnc_7.Text = "Digital Output"
            Me.Lbl_Output_fnc_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_fnc_6
            '
            Me.Lbl_Output_fnc_6.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_fnc_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_fnc_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_fnc_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_fnc_6.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_fnc_6.Location = New System.Drawing.Point(170, 222)
            Me.Lbl_Output_fnc_6.Name = "Lbl_Output_fnc_6"
            Me.Lbl_Output_fnc_6.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Output_fnc_6.TabIndex = 84
            Me.Lbl_Output_fnc_6.Text = "Digital Output"
            Me.Lbl_Output_fnc_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label11
            '
            Me.Label11.BackColor = System.Drawing.Color.White
            Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label11.ForeColor = System.Drawing.Color.Black
            Me.Label11.Location = New System.Drawing.Point(10, 257)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(150, 30)
            Me.Label11.TabIndex = 83
            Me.Label11.Text = "7"
            Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label12
            '
            Me.Label12.BackColor = System.Drawing.Color.White
            Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label12.ForeColor = System.Drawing.Color.Black
            Me.Label12.Location = New System.Drawing.Point(10, 222)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(150, 30)
            Me.Label12.TabIndex = 82
            Me.Label12.Text = "6"
            Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_stt_5
            '
            Me.Lbl_Output_stt_5.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_stt_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_stt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_stt_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_stt_5.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_stt_5.Location = New System.Drawing.Point(480, 186)
            Me.Lbl_Output_stt_5.Name = "Lbl_Output_stt_5"
            Me.Lbl_Output_stt_5.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_stt_5.TabIndex = 81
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
            Me.Lbl_Output_fnc_5.Location = New System.Drawing.Point(170, 186)
            Me.Lbl_Output_fnc_5.Name = "Lbl_Output_fnc_5"
            Me.Lbl_Output_fnc_5.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Output_fnc_5.TabIndex = 80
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
            Me.Lbl_Output_No_5.Location = New System.Drawing.Point(10, 186)
            Me.Lbl_Output_No_5.Name = "Lbl_Output_No_5"
            Me.Lbl_Output_No_5.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_No_5.TabIndex = 79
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
            Me.Lbl_Output_stt_4.Location = New System.Drawing.Point(480, 150)
            Me.Lbl_Output_stt_4.Name = "Lbl_Output_stt_4"
            Me.Lbl_Output_stt_4.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_stt_4.TabIndex = 78
            Me.Lbl_Output_stt_4.Text = "N/A"
            Me.Lbl_Output_stt_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
            'Lbl_Output_fnc_4
            '
            Me.Lbl_Output_fnc_4.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_fnc_4.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_fnc_4.Location = New System.Drawing.Point(170, 150)
            Me.Lbl_Output_fnc_4.Name = "Lbl_Output_fnc_4"
            Me.Lbl_Output_fnc_4.Size = New System.Drawing.Size(300, 30)
            Me.Lbl_Output_fnc_4.TabIndex = 76
            Me.Lbl_Output_fnc_4.Text = "Digital Output"
            Me.Lbl_Output_fnc_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
            'Lbl_Output_No_4
            '
            Me.Lbl_Output_No_4.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_No_4.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_No_4.Location = New System.Drawing.Point(10, 150)
            Me.Lbl_Output_No_4.Name = "Lbl_Output_No_4"
            Me.Lbl_Output_No_4.Size = New System.Drawing.Size(150, 30)
            Me.Lbl_Output_No_4.TabIndex = 74
            Me.Lbl_Output_No_4.Text = "4"
            Me.Lbl_Output_No_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Lbl_Output_No_3
            '
            Me.Lbl_Output_No_3.BackColor = System.Drawing.Color.White
            Me.Lbl_Output_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Lbl_Output_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Lbl_Output_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Lbl_Output_No_3.ForeColor = System.Drawing.Color.Black
            Me.Lbl_Output_No_3.Location = New System.Drawing.Point(10, 115)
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
            Me.Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(19, 302)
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
            Me.Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(19, 332)
            Me.Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
            Me.Lbl_Alarm_Val_Wrn.Size = New System.Drawing.Size(360, 243)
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
            Me.Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
            Me.Lbl_Alarm_Val_Alarm.TabIndex = 12
            Me.Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'TabPg_Counters
            '
            Me.TabPg_Counters.Controls.Add(Me.Btn_Counters_ServicesAll_Reset)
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
            'Btn_Counters_ServicesAll_Reset
            '
            Me.Btn_Counters_ServicesAll_Reset.Location = New System.Drawing.Point(19, 393)
            Me.Btn_Counters_ServicesAll_Reset.Name = "Btn_Counters_ServicesAll_Reset"
            Me.Btn_Counters_ServicesAll_Reset.Size = New System.Drawing.Size(259, 23)
            Me.Btn_Counters_ServicesAll_Reset.TabIndex = 25
            Me.Btn_Counters_ServicesAll_Reset.Text = "RESET ALL SERVICES"
            Me.Btn_Counters_ServicesAll_Reset.UseVisualStyleBackColor = True
            '
            'Label2
            '
            Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
            Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
            Me.Label2.Location = New System.Drawing.Point(436, 22)
            Me.Label2.Margin = New System.Windows.Forms.Padding(3)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(397, 25)
            Me.Label2.TabIndex = 24
            Me.Label2.Text = "Counters"
            Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'TableLayoutPanel6
            '
            Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
            Me.TableLayoutPanel6.ColumnCount = 2
            Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
            Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_RunHour, 0, 0)
            Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_RunHour_Reset, 1, 0)
            Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_MotorStarHour_Reset, 1, 2)
            Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_LoadHour_Reset, 1, 1)
        End Sub

    End Class
End Namespace
