Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        'TrVw_IEC103
        Me.TrVw_IEC103.Size = New System.Drawing.Size(281, 677)
        Me.TrVw_IEC103.TabIndex = 3
        'Pnl_ProtFunc
        Me.Pnl_ProtFunc.Controls.Add(Me.Tab_ProtFunc)
        Me.Pnl_ProtFunc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_ProtFunc.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_ProtFunc.Name = "Pnl_ProtFunc"
        Me.Pnl_ProtFunc.Size = New System.Drawing.Size(1142, 709)
        Me.Pnl_ProtFunc.TabIndex = 2
        'Tab_ProtFunc
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage1)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage2)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage3)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage4)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage5)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage6)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage7)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage29)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage33)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage37)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage41)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage45)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage49)
        Me.Tab_ProtFunc.Controls.Add(Me.TabPage9)
        Me.Tab_ProtFunc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_ProtFunc.Location = New System.Drawing.Point(0, 0)
        Me.Tab_ProtFunc.Multiline = True
        Me.Tab_ProtFunc.Name = "Tab_ProtFunc"
        Me.Tab_ProtFunc.SelectedIndex = 0
        Me.Tab_ProtFunc.Size = New System.Drawing.Size(1142, 709)
        Me.Tab_ProtFunc.TabIndex = 0
        'TabPage1
        Me.TabPage1.Controls.Add(Me.TabControl3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "(50/51) Phase OverCurrent"
        Me.TabPage1.UseVisualStyleBackColor = True
        'TabControl3
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(3, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(1128, 659)
        Me.TabControl3.TabIndex = 2
        'TabPage11
        Me.TabPage11.Controls.Add(Me.GroupBox74)
        Me.TabPage11.Controls.Add(Me.GroupBox4)
        Me.TabPage11.Controls.Add(Me.GroupBox2)
        Me.TabPage11.Controls.Add(Me.GroupBox3)
        Me.TabPage11.Controls.Add(Me.GroupBox1)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(1120, 633)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Group A"
        Me.TabPage11.UseVisualStyleBackColor = True
        'GroupBox74
        Me.GroupBox74.Controls.Add(Me.Label627)
        Me.GroupBox74.Controls.Add(Me.NumericUpDown252)
        Me.GroupBox74.Controls.Add(Me.TrackBar252)
        Me.GroupBox74.Location = New System.Drawing.Point(5, 472)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(531, 70)
        Me.GroupBox74.TabIndex = 6
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = "ANGLE FOR DIRECTIOANAL"
        'Label627
        Me.Label627.AutoSize = True
        Me.Label627.Location = New System.Drawing.Point(30, 30)
        Me.Label627.Name = "Label627"
        Me.Label627.Size = New System.Drawing.Size(71, 13)
        Me.Label627.TabIndex = 119
        Me.Label627.Text = "I> Char Angle"
        Me.Label627.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown252
        Me.NumericUpDown252.Location = New System.Drawing.Point(403, 26)
        Me.NumericUpDown252.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.NumericUpDown252.Minimum = New Decimal(New Integer() {89, 0, 0, -2147483648})
        Me.NumericUpDown252.Name = "NumericUpDown252"
        Me.NumericUpDown252.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown252.TabIndex = 118
        Me.NumericUpDown252.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown252.Value = New Decimal(New Integer() {45, 0, 0, 0})
        'TrackBar252
        Me.TrackBar252.AutoSize = False
        Me.TrackBar252.BackColor = System.Drawing.Color.White
        Me.TrackBar252.LargeChange = 100
        Me.TrackBar252.Location = New System.Drawing.Point(133, 26)
        Me.TrackBar252.Maximum = 95
        Me.TrackBar252.Minimum = -89
        Me.TrackBar252.Name = "TrackBar252"
        Me.TrackBar252.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar252.TabIndex = 117
        Me.TrackBar252.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar252.Value = 45
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown16)
        Me.GroupBox4.Controls.Add(Me.TrackBar16)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.ComboBox5)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.ComboBox8)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown17)
        Me.GroupBox4.Controls.Add(Me.TrackBar17)
        Me.GroupBox4.Location = New System.Drawing.Point(542, 291)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "I>>>> CONFIGURATIONS"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(30, 135)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 121
        Me.Label21.Text = "I>3 Time Delay"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown16
        Me.NumericUpDown16.DecimalPlaces = 2
        Me.NumericUpDown16.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown16.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.NumericUpDown16.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown16.TabIndex = 120
        Me.NumericUpDown16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar16
        Me.TrackBar16.AutoSize = False
        Me.TrackBar16.BackColor = System.Drawing.Color.White
        Me.TrackBar16.LargeChange = 100
        Me.TrackBar16.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar16.Maximum = 10000
        Me.TrackBar16.Name = "TrackBar16"
        Me.TrackBar16.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar16.TabIndex = 119
        Me.TrackBar16.TickFrequency = 5
        Me.TrackBar16.TickStyle = System.Windows.Forms.TickStyle.None
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(483, 133)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 13)
        Me.Label23.TabIndex = 122
        Me.Label23.Text = "sec"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox5
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"Non", "Fwd", "Reverse"})
        Me.ComboBox5.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox5.TabIndex = 117
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(30, 65)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 13)
        Me.Label24.TabIndex = 118
        Me.Label24.Text = "I>3 Directions"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboBox8
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox8.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox8.TabIndex = 112
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(30, 30)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 13)
        Me.Label25.TabIndex = 113
        Me.Label25.Text = "I>3 Functions"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(30, 100)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 116
        Me.Label26.Text = "I>3 Current (In)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown17
        Me.NumericUpDown17.DecimalPlaces = 2
        Me.NumericUpDown17.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown17.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown17.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown17.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown17.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown17.TabIndex = 115
        Me.NumericUpDown17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown17.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'TrackBar17
        Me.TrackBar17.AutoSize = False
        Me.TrackBar17.BackColor = System.Drawing.Color.White
        Me.TrackBar17.LargeChange = 100
        Me.TrackBar17.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar17.Maximum = 4000
        Me.TrackBar17.Minimum = 8
        Me.TrackBar17.Name = "TrackBar17"
        Me.TrackBar17.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar17.TabIndex = 114
        Me.TrackBar17.TickFrequency = 5
        Me.TrackBar17.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar17.Value = 8
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown7)
        Me.GroupBox2.Controls.Add(Me.TrackBar7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown8)
        Me.GroupBox2.Controls.Add(Me.TrackBar8)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown9)
        Me.GroupBox2.Controls.Add(Me.TrackBar9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown10)
        Me.GroupBox2.Controls.Add(Me.TrackBar10)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown11)
        Me.GroupBox2.Controls.Add(Me.TrackBar11)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown12)
        Me.GroupBox2.Controls.Add(Me.TrackBar12)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ComboBox3)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.ComboBox4)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown13)
        Me.GroupBox2.Controls.Add(Me.TrackBar13)
        Me.GroupBox2.Location = New System.Drawing.Point(542, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 265)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "I>> CONFIGURATIONS"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 345)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "I>2 tReset"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown7
        Me.NumericUpDown7.DecimalPlaces = 2
        Me.NumericUpDown7.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown7.Location = New System.Drawing.Point(403, 341)
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown7.TabIndex = 131
        Me.NumericUpDown7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar7
        Me.TrackBar7.AutoSize = False
        Me.TrackBar7.BackColor = System.Drawing.Color.White
        Me.TrackBar7.LargeChange = 100
        Me.TrackBar7.Location = New System.Drawing.Point(133, 341)
        Me.TrackBar7.Maximum = 10000
        Me.TrackBar7.Name = "TrackBar7"
        Me.TrackBar7.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar7.TabIndex = 130
        Me.TrackBar7.TickFrequency = 5
        Me.TrackBar7.TickStyle = System.Windows.Forms.TickStyle.None
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(483, 343)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 133
        Me.Label2.Text = "sec"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox1
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"DT", "Inverse"})
        Me.ComboBox1.Location = New System.Drawing.Point(135, 305)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox1.TabIndex = 128
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 310)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "I>2 Reset Char"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "I>2 DT Adder"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown8
        Me.NumericUpDown8.DecimalPlaces = 2
        Me.NumericUpDown8.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown8.Location = New System.Drawing.Point(403, 271)
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown8.TabIndex = 125
        Me.NumericUpDown8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar8
        Me.TrackBar8.AutoSize = False
        Me.TrackBar8.BackColor = System.Drawing.Color.White
        Me.TrackBar8.LargeChange = 100
        Me.TrackBar8.Location = New System.Drawing.Point(133, 271)
        Me.TrackBar8.Maximum = 10000
        Me.TrackBar8.Name = "TrackBar8"
        Me.TrackBar8.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar8.TabIndex = 124
        Me.TrackBar8.TickFrequency = 5
        Me.TrackBar8.TickStyle = System.Windows.Forms.TickStyle.None
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "I>2 K (RI)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown9
        Me.NumericUpDown9.DecimalPlaces = 2
        Me.NumericUpDown9.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown9.Location = New System.Drawing.Point(403, 236)
        Me.NumericUpDown9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown9.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown9.TabIndex = 121
        Me.NumericUpDown9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown9.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'TrackBar9
        Me.TrackBar9.AutoSize = False
        Me.TrackBar9.BackColor = System.Drawing.Color.White
        Me.TrackBar9.LargeChange = 100
        Me.TrackBar9.Location = New System.Drawing.Point(133, 236)
        Me.TrackBar9.Maximum = 1000
        Me.TrackBar9.Minimum = 10
        Me.TrackBar9.Name = "TrackBar9"
        Me.TrackBar9.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar9.TabIndex = 120
        Me.TrackBar9.TickFrequency = 5
        Me.TrackBar9.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar9.Value = 10
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(30, 205)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 118
        Me.Label10.Text = "I>2 Time Dial"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown10
        Me.NumericUpDown10.DecimalPlaces = 2
        Me.NumericUpDown10.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown10.Location = New System.Drawing.Point(403, 201)
        Me.NumericUpDown10.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown10.TabIndex = 117
        Me.NumericUpDown10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown10.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        'TrackBar10
        Me.TrackBar10.AutoSize = False
        Me.TrackBar10.BackColor = System.Drawing.Color.White
        Me.TrackBar10.LargeChange = 100
        Me.TrackBar10.Location = New System.Drawing.Point(133, 201)
        Me.TrackBar10.Maximum = 10000
        Me.TrackBar10.Minimum = 1
        Me.TrackBar10.Name = "TrackBar10"
        Me.TrackBar10.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar10.TabIndex = 116
        Me.TrackBar10.TickFrequency = 5
        Me.TrackBar10.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar10.Value = 1
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(30, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "I>2 TMS"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown11
        Me.NumericUpDown11.DecimalPlaces = 3
        Me.NumericUpDown11.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown11.Location = New System.Drawing.Point(403, 166)
        Me.NumericUpDown11.Maximum = New Decimal(New Integer() {1200, 0, 0, 196608})
        Me.NumericUpDown11.Minimum = New Decimal(New Integer() {25, 0, 0, 196608})
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown11.TabIndex = 113
        Me.NumericUpDown11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown11.Value = New Decimal(New Integer() {25, 0, 0, 196608})
        'TrackBar11
        Me.TrackBar11.AutoSize = False
        Me.TrackBar11.BackColor = System.Drawing.Color.White
        Me.TrackBar11.LargeChange = 100
        Me.TrackBar11.Location = New System.Drawing.Point(133, 166)
        Me.TrackBar11.Maximum = 1200
        Me.TrackBar11.Minimum = 25
        Me.TrackBar11.Name = "TrackBar11"
        Me.TrackBar11.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar11.TabIndex = 112
        Me.TrackBar11.TickFrequency = 5
        Me.TrackBar11.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar11.Value = 25
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 135)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 110
        Me.Label16.Text = "I>2 Time Delay"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown12
        Me.NumericUpDown12.DecimalPlaces = 2
        Me.NumericUpDown12.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown12.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.NumericUpDown12.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown12.TabIndex = 109
        Me.NumericUpDown12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar12
        Me.TrackBar12.AutoSize = False
        Me.TrackBar12.BackColor = System.Drawing.Color.White
        Me.TrackBar12.LargeChange = 100
        Me.TrackBar12.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar12.Maximum = 10000
        Me.TrackBar12.Name = "TrackBar12"
        Me.TrackBar12.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar12.TabIndex = 108
        Me.TrackBar12.TickFrequency = 5
        Me.TrackBar12.TickStyle = System.Windows.Forms.TickStyle.None
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(483, 133)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 111
        Me.Label17.Text = "sec"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox3
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Non", "Fwd", "Reverse"})
        Me.ComboBox3.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox3.TabIndex = 106
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 107
        Me.Label18.Text = "I>2 Directions"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboBox4
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Disable", "DT", "IEC S", "IEC V", "IEC E", "UK LT", "UK RC", "RI", "IEEE M", "IEEE V", "IEEE E", "US", "US ST"})
        Me.ComboBox4.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox4.TabIndex = 0
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(30, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "I>2 Functions"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(30, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 104
        Me.Label22.Text = "I>2 Current (In)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown13
        Me.NumericUpDown13.DecimalPlaces = 2
        Me.NumericUpDown13.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown13.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown13.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown13.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown13.TabIndex = 103
        Me.NumericUpDown13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown13.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'TrackBar13
        Me.TrackBar13.AutoSize = False
        Me.TrackBar13.BackColor = System.Drawing.Color.White
        Me.TrackBar13.LargeChange = 100
        Me.TrackBar13.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar13.Maximum = 4000
        Me.TrackBar13.Minimum = 8
        Me.TrackBar13.Name = "TrackBar13"
        Me.TrackBar13.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar13.TabIndex = 102
        Me.TrackBar13.TickFrequency = 5
        Me.TrackBar13.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar13.Value = 100
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown14)
        Me.GroupBox3.Controls.Add(Me.TrackBar14)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.ComboBox6)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.ComboBox7)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown15)
        Me.GroupBox3.Controls.Add(Me.TrackBar15)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 291)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "I>>> CONFIGURATIONS"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 121
        Me.Label5.Text = "I>3 Time Delay"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown14
        Me.NumericUpDown14.DecimalPlaces = 2
        Me.NumericUpDown14.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown14.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown14.TabIndex = 120
        Me.NumericUpDown14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar14
        Me.TrackBar14.AutoSize = False
        Me.TrackBar14.BackColor = System.Drawing.Color.White
        Me.TrackBar14.LargeChange = 100
        Me.TrackBar14.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar14.Maximum = 10000
        Me.TrackBar14.Name = "TrackBar14"
        Me.TrackBar14.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar14.TabIndex = 119
        Me.TrackBar14.TickFrequency = 5
        Me.TrackBar14.TickStyle = System.Windows.Forms.TickStyle.None
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(483, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "sec"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox6
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"Non", "Fwd", "Reverse"})
        Me.ComboBox6.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox6.TabIndex = 117
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 118
        Me.Label9.Text = "I>3 Directions"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboBox7
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox7.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox7.TabIndex = 112
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "I>3 Functions"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(30, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 116
        Me.Label19.Text = "I>3 Current (In)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown15
        Me.NumericUpDown15.DecimalPlaces = 2
        Me.NumericUpDown15.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown15.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown15.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown15.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown15.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown15.TabIndex = 115
        Me.NumericUpDown15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown15.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'TrackBar15
        Me.TrackBar15.AutoSize = False
        Me.TrackBar15.BackColor = System.Drawing.Color.White
        Me.TrackBar15.LargeChange = 100
        Me.TrackBar15.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar15.Maximum = 4000
        Me.TrackBar15.Minimum = 8
        Me.TrackBar15.Name = "TrackBar15"
        Me.TrackBar15.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar15.TabIndex = 114
        Me.TrackBar15.TickFrequency = 5
        Me.TrackBar15.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar15.Value = 8
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown6)
        Me.GroupBox1.Controls.Add(Me.TrackBar6)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_DTAdder_A)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox1.Controls.Add(Me.TrackBar5)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_KRI_A)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox1.Controls.Add(Me.TrackBar4)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_TDial_A)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox1.Controls.Add(Me.TrackBar3)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_TMS_A)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox1.Controls.Add(Me.TrackBar2)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_TmDly_A)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.TrackBar1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CmbBx_PF_PhsOvCurr_Drct_A)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_Drct_A)
        Me.GroupBox1.Controls.Add(Me.CmbBx_PF_PhsOvCurr_Fnc_A)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_Fnc_A)
        Me.GroupBox1.Controls.Add(Me.Lbl_PF_PhsOvCurr_CurrIn_A)
        Me.GroupBox1.Controls.Add(Me.NumUpDwn_PhO_CurrIN)
        Me.GroupBox1.Controls.Add(Me.TrckBr_PhO_CurrIN)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(530, 265)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "I> CONFIGURATIONS"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 345)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 132
        Me.Label13.Text = "I>1 tReset"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown6
        Me.NumericUpDown6.DecimalPlaces = 2
        Me.NumericUpDown6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown6.Location = New System.Drawing.Point(403, 340)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown6.TabIndex = 131
        Me.NumericUpDown6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar6
        Me.TrackBar6.AutoSize = False
        Me.TrackBar6.BackColor = System.Drawing.Color.White
        Me.TrackBar6.LargeChange = 100
        Me.TrackBar6.Location = New System.Drawing.Point(133, 340)
        Me.TrackBar6.Maximum = 10000
        Me.TrackBar6.Name = "TrackBar6"
        Me.TrackBar6.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar6.TabIndex = 130
        Me.TrackBar6.TickFrequency = 5
        Me.TrackBar6.TickStyle = System.Windows.Forms.TickStyle.None
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(483, 342)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Text = "sec"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox2
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"DT", "Inverse"})
        Me.ComboBox2.Location = New System.Drawing.Point(135, 305)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox2.TabIndex = 128
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 310)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 13)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "I>1 Reset Char"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Lbl_PF_PhsOvCurr_DTAdder_A
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.Location = New System.Drawing.Point(30, 275)
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.Name = "Lbl_PF_PhsOvCurr_DTAdder_A"
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.Size = New System.Drawing.Size(71, 13)
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.TabIndex = 126
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.Text = "I>1 DT Adder"
        Me.Lbl_PF_PhsOvCurr_DTAdder_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown5
        Me.NumericUpDown5.DecimalPlaces = 2
        Me.NumericUpDown5.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown5.Location = New System.Drawing.Point(403, 270)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown5.TabIndex = 125
        Me.NumericUpDown5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TrackBar5
        Me.TrackBar5.AutoSize = False
        Me.TrackBar5.BackColor = System.Drawing.Color.White
        Me.TrackBar5.LargeChange = 100
        Me.TrackBar5.Location = New System.Drawing.Point(133, 270)
        Me.TrackBar5.Maximum = 10000
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar5.TabIndex = 124
        Me.TrackBar5.TickFrequency = 5
        Me.TrackBar5.TickStyle = System.Windows.Forms.TickStyle.None
        'Lbl_PF_PhsOvCurr_KRI_A
        Me.Lbl_PF_PhsOvCurr_KRI_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_KRI_A.Location = New System.Drawing.Point(30, 240)
        Me.Lbl_PF_PhsOvCurr_KRI_A.Name = "Lbl_PF_PhsOvCurr_KRI_A"
        Me.Lbl_PF_PhsOvCurr_KRI_A.Size = New System.Drawing.Size(52, 13)
        Me.Lbl_PF_PhsOvCurr_KRI_A.TabIndex = 122
        Me.Lbl_PF_PhsOvCurr_KRI_A.Text = "I>1 K (RI)"
        Me.Lbl_PF_PhsOvCurr_KRI_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NumericUpDown4
        Me.NumericUpDown4.DecimalPlaces = 2
        Me.NumericUpDown4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown4.Location = New System.Drawing.Point(403, 235)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown4.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown4.TabIndex = 121
        Me.NumericUpDown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'TrackBar4
        Me.TrackBar4.AutoSize = False
        Me.TrackBar4.BackColor = System.Drawing.Color.White
        Me.TrackBar4.LargeChange = 100
        Me.TrackBar4.Location = New System.Drawing.Point(133, 235)
        Me.TrackBar4.Maximum = 1000
        Me.TrackBar4.Minimum = 10
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar4.TabIndex = 120
        Me.TrackBar4.TickFrequency = 5
        Me.TrackBar4.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar4.Value = 10
        'Lbl_PF_PhsOvCurr_TDial_A
        Me.Lbl_PF_PhsOvCurr_TDial_A.AutoSize = True
        Me.Lbl_PF_PhsOvCurr_TDial_A.Location = New System.Drawing.Point(30, 205)
        Me.Lbl_PF_PhsOvCurr_TDial_A.Name = "Lbl_PF_PhsOvCurr_TDial_A"
        Me.Lbl_PF_PhsOvCurr_TDial_A.Size = New System.Drawing.Size(69, 13)
        Me.Lbl_PF_PhsOvCurr_TDial_A.TabIndex = 118
    End Sub

End Class
End Namespace
