Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Lbl_PF_PhsOvCurr_TDial_A
        '
        Me.Lbl_PF_PhsOvCurr_TDial_A.Text = "I>1 Time Dial"
        Me.Lbl_PF_PhsOvCurr_TDial_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.DecimalPlaces = 2
        Me.NumericUpDown3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown3.Location = New System.Drawing.Point(403, 200)
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown3.TabIndex = 117
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar3
        '
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.BackColor = System.Drawing.Color.White
        Me.TrackBar3.LargeChange = 100
        Me.TrackBar3.Location = New System.Drawing.Point(133, 200)
        Me.TrackBar3.Maximum = 10000
        Me.TrackBar3.Minimum = 1
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar3.TabIndex = 116
        Me.TrackBar3.TickFrequency = 5
        Me.TrackBar3.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar3.Value = 1
        '
        'Lbl_PF_PhsOvCurr_TMS_A
        '
        Me.Lbl_PF_PhsOvCurr_TMS_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_TMS_A.Location = New System.Drawing.Point(30, 170)
        Me.Lbl_PF_PhsOvCurr_TMS_A.Name = "Lbl_PF_PhsOvCurr_TMS_A"
        Me.Lbl_PF_PhsOvCurr_TMS_A.Size = New System.Drawing.Size(48, 13)
        Me.Lbl_PF_PhsOvCurr_TMS_A.TabIndex = 114
        Me.Lbl_PF_PhsOvCurr_TMS_A.Text = "I>1 TMS"
        Me.Lbl_PF_PhsOvCurr_TMS_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 3
        Me.NumericUpDown2.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown2.Location = New System.Drawing.Point(403, 165)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {1200, 0, 0, 196608})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {25, 0, 0, 196608})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown2.TabIndex = 113
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {25, 0, 0, 196608})
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.BackColor = System.Drawing.Color.White
        Me.TrackBar2.LargeChange = 100
        Me.TrackBar2.Location = New System.Drawing.Point(133, 165)
        Me.TrackBar2.Maximum = 1200
        Me.TrackBar2.Minimum = 25
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar2.TabIndex = 112
        Me.TrackBar2.TickFrequency = 5
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar2.Value = 25
        '
        'Lbl_PF_PhsOvCurr_TmDly_A
        '
        Me.Lbl_PF_PhsOvCurr_TmDly_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_TmDly_A.Location = New System.Drawing.Point(30, 135)
        Me.Lbl_PF_PhsOvCurr_TmDly_A.Name = "Lbl_PF_PhsOvCurr_TmDly_A"
        Me.Lbl_PF_PhsOvCurr_TmDly_A.Size = New System.Drawing.Size(78, 13)
        Me.Lbl_PF_PhsOvCurr_TmDly_A.TabIndex = 110
        Me.Lbl_PF_PhsOvCurr_TmDly_A.Text = "I>1 Time Delay"
        Me.Lbl_PF_PhsOvCurr_TmDly_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 2
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown1.Location = New System.Drawing.Point(403, 130)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown1.TabIndex = 109
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.BackColor = System.Drawing.Color.White
        Me.TrackBar1.LargeChange = 100
        Me.TrackBar1.Location = New System.Drawing.Point(133, 130)
        Me.TrackBar1.Maximum = 10000
        Me.TrackBar1.Minimum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar1.TabIndex = 108
        Me.TrackBar1.TickFrequency = 5
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Value = 100
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(483, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "sec"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbBx_PF_PhsOvCurr_Drct_A
        '
        Me.CmbBx_PF_PhsOvCurr_Drct_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_PF_PhsOvCurr_Drct_A.FormattingEnabled = True
        Me.CmbBx_PF_PhsOvCurr_Drct_A.Items.AddRange(New Object() {"Non", "Fwd", "Reverse"})
        Me.CmbBx_PF_PhsOvCurr_Drct_A.Location = New System.Drawing.Point(135, 60)
        Me.CmbBx_PF_PhsOvCurr_Drct_A.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.CmbBx_PF_PhsOvCurr_Drct_A.Name = "CmbBx_PF_PhsOvCurr_Drct_A"
        Me.CmbBx_PF_PhsOvCurr_Drct_A.Size = New System.Drawing.Size(150, 21)
        Me.CmbBx_PF_PhsOvCurr_Drct_A.TabIndex = 106
        '
        'Lbl_PF_PhsOvCurr_Drct_A
        '
        Me.Lbl_PF_PhsOvCurr_Drct_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_Drct_A.Location = New System.Drawing.Point(30, 65)
        Me.Lbl_PF_PhsOvCurr_Drct_A.Name = "Lbl_PF_PhsOvCurr_Drct_A"
        Me.Lbl_PF_PhsOvCurr_Drct_A.Size = New System.Drawing.Size(72, 13)
        Me.Lbl_PF_PhsOvCurr_Drct_A.TabIndex = 107
        Me.Lbl_PF_PhsOvCurr_Drct_A.Text = "I>1 Directions"
        Me.Lbl_PF_PhsOvCurr_Drct_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_PF_PhsOvCurr_Fnc_A
        '
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.FormattingEnabled = True
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.Items.AddRange(New Object() {"Disable", "DT", "IEC S", "IEC V", "IEC E", "UK LT", "UK RC", "RI", "IEEE M", "IEEE V", "IEEE E", "US", "US ST"})
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.Location = New System.Drawing.Point(135, 25)
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.Name = "CmbBx_PF_PhsOvCurr_Fnc_A"
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.Size = New System.Drawing.Size(150, 21)
        Me.CmbBx_PF_PhsOvCurr_Fnc_A.TabIndex = 0
        '
        'Lbl_PF_PhsOvCurr_Fnc_A
        '
        Me.Lbl_PF_PhsOvCurr_Fnc_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_Fnc_A.Location = New System.Drawing.Point(30, 30)
        Me.Lbl_PF_PhsOvCurr_Fnc_A.Name = "Lbl_PF_PhsOvCurr_Fnc_A"
        Me.Lbl_PF_PhsOvCurr_Fnc_A.Size = New System.Drawing.Size(71, 13)
        Me.Lbl_PF_PhsOvCurr_Fnc_A.TabIndex = 7
        Me.Lbl_PF_PhsOvCurr_Fnc_A.Text = "I>1 Functions"
        Me.Lbl_PF_PhsOvCurr_Fnc_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_PF_PhsOvCurr_CurrIn_A
        '
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.Location = New System.Drawing.Point(30, 100)
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.Name = "Lbl_PF_PhsOvCurr_CurrIn_A"
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.Size = New System.Drawing.Size(77, 13)
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.TabIndex = 104
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.Text = "I>1 Current (In)"
        Me.Lbl_PF_PhsOvCurr_CurrIn_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_PhO_CurrIN
        '
        Me.NumUpDwn_PhO_CurrIN.DecimalPlaces = 2
        Me.NumUpDwn_PhO_CurrIN.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumUpDwn_PhO_CurrIN.Location = New System.Drawing.Point(403, 95)
        Me.NumUpDwn_PhO_CurrIN.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumUpDwn_PhO_CurrIN.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumUpDwn_PhO_CurrIN.Name = "NumUpDwn_PhO_CurrIN"
        Me.NumUpDwn_PhO_CurrIN.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_PhO_CurrIN.TabIndex = 103
        Me.NumUpDwn_PhO_CurrIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_PhO_CurrIN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrckBr_PhO_CurrIN
        '
        Me.TrckBr_PhO_CurrIN.AutoSize = False
        Me.TrckBr_PhO_CurrIN.BackColor = System.Drawing.Color.White
        Me.TrckBr_PhO_CurrIN.LargeChange = 100
        Me.TrckBr_PhO_CurrIN.Location = New System.Drawing.Point(138, 96)
        Me.TrckBr_PhO_CurrIN.Maximum = 400
        Me.TrckBr_PhO_CurrIN.Minimum = 8
        Me.TrckBr_PhO_CurrIN.Name = "TrckBr_PhO_CurrIN"
        Me.TrckBr_PhO_CurrIN.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_PhO_CurrIN.TabIndex = 102
        Me.TrckBr_PhO_CurrIN.TickFrequency = 5
        Me.TrckBr_PhO_CurrIN.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_PhO_CurrIN.Value = 100
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "(46) Neg Seq OverCurrent"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1134, 683)
        Me.TabControl2.TabIndex = 2
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox14)
        Me.TabPage8.Controls.Add(Me.GroupBox13)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1126, 657)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Group A"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label113)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown56)
        Me.GroupBox14.Controls.Add(Me.TrackBar56)
        Me.GroupBox14.Controls.Add(Me.Label114)
        Me.GroupBox14.Controls.Add(Me.ComboBox34)
        Me.GroupBox14.Controls.Add(Me.Label115)
        Me.GroupBox14.Controls.Add(Me.ComboBox35)
        Me.GroupBox14.Controls.Add(Me.Label116)
        Me.GroupBox14.Controls.Add(Me.Label117)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown61)
        Me.GroupBox14.Controls.Add(Me.TrackBar61)
        Me.GroupBox14.Location = New System.Drawing.Point(542, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "I2>> CONFIGURATIONS"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(30, 135)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(84, 13)
        Me.Label113.TabIndex = 121
        Me.Label113.Text = "I2>3 Time Delay"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown56
        '
        Me.NumericUpDown56.DecimalPlaces = 2
        Me.NumericUpDown56.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown56.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown56.Name = "NumericUpDown56"
        Me.NumericUpDown56.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown56.TabIndex = 120
        Me.NumericUpDown56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar56
        '
        Me.TrackBar56.AutoSize = False
        Me.TrackBar56.BackColor = System.Drawing.Color.White
        Me.TrackBar56.LargeChange = 100
        Me.TrackBar56.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar56.Maximum = 10000
        Me.TrackBar56.Name = "TrackBar56"
        Me.TrackBar56.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar56.TabIndex = 119
        Me.TrackBar56.TickFrequency = 5
        Me.TrackBar56.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(483, 133)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(24, 13)
        Me.Label114.TabIndex = 122
        Me.Label114.Text = "sec"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox34
        '
        Me.ComboBox34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox34.FormattingEnabled = True
        Me.ComboBox34.Items.AddRange(New Object() {"Non", "Fwd", "Reverse"})
        Me.ComboBox34.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox34.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox34.Name = "ComboBox34"
        Me.ComboBox34.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox34.TabIndex = 117
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(30, 65)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(78, 13)
        Me.Label115.TabIndex = 118
        Me.Label115.Text = "I2>3 Directions"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox35
        '
        Me.ComboBox35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox35.FormattingEnabled = True
        Me.ComboBox35.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox35.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox35.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox35.Name = "ComboBox35"
        Me.ComboBox35.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox35.TabIndex = 112
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(30, 30)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(77, 13)
        Me.Label116.TabIndex = 113
        Me.Label116.Text = "I2>3 Functions"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(30, 100)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(83, 13)
        Me.Label117.TabIndex = 116
        Me.Label117.Text = "I2>3 Current (In)"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown61
        '
        Me.NumericUpDown61.DecimalPlaces = 2
        Me.NumericUpDown61.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown61.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown61.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown61.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown61.Name = "NumericUpDown61"
        Me.NumericUpDown61.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown61.TabIndex = 115
        Me.NumericUpDown61.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown61.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar61
        '
        Me.TrackBar61.AutoSize = False
        Me.TrackBar61.BackColor = System.Drawing.Color.White
        Me.TrackBar61.LargeChange = 100
        Me.TrackBar61.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar61.Maximum = 4000
        Me.TrackBar61.Minimum = 8
        Me.TrackBar61.Name = "TrackBar61"
        Me.TrackBar61.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar61.TabIndex = 114
        Me.TrackBar61.TickFrequency = 5
        Me.TrackBar61.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar61.Value = 8
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label101)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown54)
        Me.GroupBox13.Controls.Add(Me.TrackBar54)
        Me.GroupBox13.Controls.Add(Me.Label102)
        Me.GroupBox13.Controls.Add(Me.ComboBox30)
        Me.GroupBox13.Controls.Add(Me.Label103)
        Me.GroupBox13.Controls.Add(Me.Label104)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown55)
        Me.GroupBox13.Controls.Add(Me.TrackBar55)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown57)
        Me.GroupBox13.Controls.Add(Me.TrackBar57)
        Me.GroupBox13.Controls.Add(Me.Label107)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown58)
        Me.GroupBox13.Controls.Add(Me.TrackBar58)
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown59)
        Me.GroupBox13.Controls.Add(Me.TrackBar59)
        Me.GroupBox13.Controls.Add(Me.Label109)
        Me.GroupBox13.Controls.Add(Me.ComboBox31)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.ComboBox32)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.NumericUpDown60)
        Me.GroupBox13.Controls.Add(Me.TrackBar60)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(530, 390)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "I2> CONFIGURATIONS"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(30, 311)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(62, 13)
        Me.Label101.TabIndex = 132
        Me.Label101.Text = "I2>1 tReset"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown54
        '
        Me.NumericUpDown54.DecimalPlaces = 2
        Me.NumericUpDown54.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown54.Location = New System.Drawing.Point(403, 307)
        Me.NumericUpDown54.Name = "NumericUpDown54"
        Me.NumericUpDown54.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown54.TabIndex = 131
        Me.NumericUpDown54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar54
        '
        Me.TrackBar54.AutoSize = False
        Me.TrackBar54.BackColor = System.Drawing.Color.White
        Me.TrackBar54.LargeChange = 100
        Me.TrackBar54.Location = New System.Drawing.Point(133, 307)
        Me.TrackBar54.Maximum = 10000
        Me.TrackBar54.Name = "TrackBar54"
        Me.TrackBar54.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar54.TabIndex = 130
        Me.TrackBar54.TickFrequency = 5
        Me.TrackBar54.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(483, 309)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(24, 13)
        Me.Label102.TabIndex = 133
        Me.Label102.Text = "sec"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox30
        '
        Me.ComboBox30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox30.FormattingEnabled = True
        Me.ComboBox30.Items.AddRange(New Object() {"DT", "Inverse"})
        Me.ComboBox30.Location = New System.Drawing.Point(135, 271)
        Me.ComboBox30.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox30.Name = "ComboBox30"
        Me.ComboBox30.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox30.TabIndex = 128
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(30, 276)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(84, 13)
        Me.Label103.TabIndex = 129
        Me.Label103.Text = "I2>1 Reset Char"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(30, 241)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(77, 13)
        Me.Label104.TabIndex = 126
        Me.Label104.Text = "I2>1 DT Adder"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown55
        '
        Me.NumericUpDown55.DecimalPlaces = 2
        Me.NumericUpDown55.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown55.Location = New System.Drawing.Point(403, 237)
        Me.NumericUpDown55.Name = "NumericUpDown55"
        Me.NumericUpDown55.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown55.TabIndex = 125
        Me.NumericUpDown55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar55
        '
        Me.TrackBar55.AutoSize = False
        Me.TrackBar55.BackColor = System.Drawing.Color.White
        Me.TrackBar55.LargeChange = 100
        Me.TrackBar55.Location = New System.Drawing.Point(133, 237)
        Me.TrackBar55.Maximum = 10000
        Me.TrackBar55.Name = "TrackBar55"
        Me.TrackBar55.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar55.TabIndex = 124
        Me.TrackBar55.TickFrequency = 5
        Me.TrackBar55.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(30, 206)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(75, 13)
        Me.Label106.TabIndex = 118
        Me.Label106.Text = "I2>1 Time Dial"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown57
        '
        Me.NumericUpDown57.DecimalPlaces = 2
        Me.NumericUpDown57.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown57.Location = New System.Drawing.Point(403, 202)
        Me.NumericUpDown57.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown57.Name = "NumericUpDown57"
        Me.NumericUpDown57.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown57.TabIndex = 117
        Me.NumericUpDown57.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown57.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'TrackBar57
        '
        Me.TrackBar57.AutoSize = False
        Me.TrackBar57.BackColor = System.Drawing.Color.White
        Me.TrackBar57.LargeChange = 100
        Me.TrackBar57.Location = New System.Drawing.Point(133, 202)
        Me.TrackBar57.Maximum = 10000
        Me.TrackBar57.Minimum = 1
        Me.TrackBar57.Name = "TrackBar57"
        Me.TrackBar57.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar57.TabIndex = 116
        Me.TrackBar57.TickFrequency = 5
        Me.TrackBar57.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar57.Value = 1
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(30, 171)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(54, 13)
        Me.Label107.TabIndex = 114
        Me.Label107.Text = "I2>1 TMS"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown58
        '
        Me.NumericUpDown58.DecimalPlaces = 3
        Me.NumericUpDown58.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown58.Location = New System.Drawing.Point(403, 167)
        Me.NumericUpDown58.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.NumericUpDown58.Minimum = New Decimal(New Integer() {25, 0, 0, 196608})
        Me.NumericUpDown58.Name = "NumericUpDown58"
        Me.NumericUpDown58.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown58.TabIndex = 113
        Me.NumericUpDown58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown58.Value = New Decimal(New Integer() {25, 0, 0, 196608})
        '
        'TrackBar58
        '
        Me.TrackBar58.AutoSize = False
        Me.TrackBar58.BackColor = System.Drawing.Color.White
        Me.TrackBar58.LargeChange = 100
        Me.TrackBar58.Location = New System.Drawing.Point(133, 167)
        Me.TrackBar58.Maximum = 1200
        Me.TrackBar58.Minimum = 25
        Me.TrackBar58.Name = "TrackBar58"
        Me.TrackBar58.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar58.TabIndex = 112
        Me.TrackBar58.TickFrequency = 5
        Me.TrackBar58.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar58.Value = 25
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(30, 136)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(84, 13)
        Me.Label108.TabIndex = 110
        Me.Label108.Text = "I2>1 Time Delay"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown59
        '
        Me.NumericUpDown59.DecimalPlaces = 2
        Me.NumericUpDown59.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown59.Location = New System.Drawing.Point(403, 132)
        Me.NumericUpDown59.Name = "NumericUpDown59"
        Me.NumericUpDown59.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown59.TabIndex = 109
        Me.NumericUpDown59.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown59.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'TrackBar59
        '
        Me.TrackBar59.AutoSize = False
        Me.TrackBar59.BackColor = System.Drawing.Color.White
        Me.TrackBar59.LargeChange = 100
        Me.TrackBar59.Location = New System.Drawing.Point(133, 132)
        Me.TrackBar59.Maximum = 10000
        Me.TrackBar59.Name = "TrackBar59"
        Me.TrackBar59.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar59.TabIndex = 108
        Me.TrackBar59.TickFrequency = 5
        Me.TrackBar59.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar59.Value = 1
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(483, 134)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(24, 13)
        Me.Label109.TabIndex = 111
        Me.Label109.Text = "sec"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox31
        '
        Me.ComboBox31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox31.FormattingEnabled = True
        Me.ComboBox31.Items.AddRange(New Object() {"Non", "Fwd", "Reverse"})
        Me.ComboBox31.Location = New System.Drawing.Point(135, 61)
        Me.ComboBox31.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox31.Name = "ComboBox31"
        Me.ComboBox31.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox31.TabIndex = 106
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(30, 66)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(78, 13)
        Me.Label110.TabIndex = 107
        Me.Label110.Text = "I2>1 Directions"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox32
        '
        Me.ComboBox32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox32.FormattingEnabled = True
        Me.ComboBox32.Items.AddRange(New Object() {"Disable", "DT", "IEC S", "IEC V", "IEC E", "UK LT", "IEEE M", "IEEE V", "IEEE E", "US", "US ST"})
        Me.ComboBox32.Location = New System.Drawing.Point(135, 26)
        Me.ComboBox32.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox32.Name = "ComboBox32"
        Me.ComboBox32.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox32.TabIndex = 0
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(30, 31)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(77, 13)
        Me.Label111.TabIndex = 7
        Me.Label111.Text = "I2>1 Functions"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(30, 101)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(83, 13)
        Me.Label112.TabIndex = 104
        Me.Label112.Text = "I2>1 Current (In)"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown60
        '
        Me.NumericUpDown60.DecimalPlaces = 2
        Me.NumericUpDown60.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown60.Location = New System.Drawing.Point(403, 97)
        Me.NumericUpDown60.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown60.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown60.Name = "NumericUpDown60"
        Me.NumericUpDown60.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown60.TabIndex = 103
        Me.NumericUpDown60.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown60.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar60
        '
        Me.TrackBar60.AutoSize = False
        Me.TrackBar60.BackColor = System.Drawing.Color.White
        Me.TrackBar60.LargeChange = 100
        Me.TrackBar60.Location = New System.Drawing.Point(133, 97)
        Me.TrackBar60.Maximum = 400
        Me.TrackBar60.Minimum = 8
        Me.TrackBar60.Name = "TrackBar60"
        Me.TrackBar60.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar60.TabIndex = 102
        Me.TrackBar60.TickFrequency = 5
        Me.TrackBar60.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar60.Value = 8
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "(46BC) Broken Conductor"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage14)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(0, 0)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(1134, 683)
        Me.TabControl4.TabIndex = 1
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.GroupBox19)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(1126, 657)
        Me.TabPage14.TabIndex = 0
        Me.TabPage14.Text = "Group A"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label152)
        Me.GroupBox19.Controls.Add(Me.NumericUpDown78)
        Me.GroupBox19.Controls.Add(Me.TrackBar78)
        Me.GroupBox19.Controls.Add(Me.Label153)
        Me.GroupBox19.Controls.Add(Me.ComboBox49)
        Me.GroupBox19.Controls.Add(Me.Label155)
        Me.GroupBox19.Controls.Add(Me.Label156)
        Me.GroupBox19.Controls.Add(Me.NumericUpDown79)
        Me.GroupBox19.Controls.Add(Me.TrackBar79)
        Me.GroupBox19.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(530, 135)
        Me.GroupBox19.TabIndex = 6
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "I2/I1> CONFIGURATIONS"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(30, 100)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(86, 13)
        Me.Label152.TabIndex = 121
        Me.Label152.Text = "I2/I1 Time Delay"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown78
        '
        Me.NumericUpDown78.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown78.Name = "NumericUpDown78"
        Me.NumericUpDown78.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown78.TabIndex = 120
        Me.NumericUpDown78.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar78
        '
        Me.TrackBar78.AutoSize = False
        Me.TrackBar78.BackColor = System.Drawing.Color.White
        Me.TrackBar78.LargeChange = 100
        Me.TrackBar78.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar78.Maximum = 100
        Me.TrackBar78.Name = "TrackBar78"
        Me.TrackBar78.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar78.TabIndex = 119
        Me.TrackBar78.TickFrequency = 5
        Me.TrackBar78.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(483, 98)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(24, 13)
        Me.Label153.TabIndex = 122
        Me.Label153.Text = "sec"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox49
        '
        Me.ComboBox49.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox49.FormattingEnabled = True
        Me.ComboBox49.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox49.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox49.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox49.Name = "ComboBox49"
        Me.ComboBox49.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox49.TabIndex = 112
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(30, 30)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(53, 13)
        Me.Label155.TabIndex = 113
        Me.Label155.Text = "Functions"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(30, 65)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(30, 13)
        Me.Label156.TabIndex = 116
        Me.Label156.Text = "I2/I1"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown79
        '
        Me.NumericUpDown79.DecimalPlaces = 2
        Me.NumericUpDown79.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown79.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown79.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown79.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumericUpDown79.Name = "NumericUpDown79"
        Me.NumericUpDown79.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown79.TabIndex = 115
        Me.NumericUpDown79.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown79.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'TrackBar79
        '
        Me.TrackBar79.AutoSize = False
        Me.TrackBar79.BackColor = System.Drawing.Color.White
        Me.TrackBar79.LargeChange = 100
        Me.TrackBar79.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar79.Maximum = 100
        Me.TrackBar79.Minimum = 20
        Me.TrackBar79.Name = "TrackBar79"
        Me.TrackBar79.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar79.TabIndex = 114
        Me.TrackBar79.TickFrequency = 5
        Me.TrackBar79.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar79.Value = 20
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TabControl5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "(50N/51N) Earth Fault"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage17)
        Me.TabControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl5.Location = New System.Drawing.Point(0, 0)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(1134, 683)
        Me.TabControl5.TabIndex = 1
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.GroupBox23)
        Me.TabPage17.Controls.Add(Me.GroupBox22)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(1126, 657)
        Me.TabPage17.TabIndex = 0
        Me.TabPage17.Text = "Group A"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label178)
        Me.GroupBox23.Controls.Add(Me.NumericUpDown93)
        Me.GroupBox23.Controls.Add(Me.TrackBar93)
        Me.GroupBox23.Controls.Add(Me.Label179)
        Me.GroupBox23.Controls.Add(Me.ComboBox55)
        Me.GroupBox23.Controls.Add(Me.Label181)
        Me.GroupBox23.Controls.Add(Me.Label182)
        Me.GroupBox23.Controls.Add(Me.NumericUpDown94)
        Me.GroupBox23.Controls.Add(Me.TrackBar94)
        Me.GroupBox23.Location = New System.Drawing.Point(542, 10)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox23.TabIndex = 4
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "IN1>> CONFIGURATIONS"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(30, 100)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(92, 13)
        Me.Label178.TabIndex = 121
        Me.Label178.Text = "IN1>3 Time Delay"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown93
        '
        Me.NumericUpDown93.DecimalPlaces = 2
        Me.NumericUpDown93.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown93.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown93.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown93.Name = "NumericUpDown93"
        Me.NumericUpDown93.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown93.TabIndex = 120
        Me.NumericUpDown93.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar93
        '
        Me.TrackBar93.AutoSize = False
        Me.TrackBar93.BackColor = System.Drawing.Color.White
        Me.TrackBar93.LargeChange = 100
        Me.TrackBar93.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar93.Maximum = 20000
        Me.TrackBar93.Name = "TrackBar93"
        Me.TrackBar93.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar93.TabIndex = 119
        Me.TrackBar93.TickFrequency = 5
        Me.TrackBar93.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(483, 98)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(24, 13)
        Me.Label179.TabIndex = 122
        Me.Label179.Text = "sec"

    End Sub

End Class
End Namespace
