Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'ComboBox74
        '
        Me.ComboBox74.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox74.Name = "ComboBox74"
        Me.ComboBox74.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox74.TabIndex = 0
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Location = New System.Drawing.Point(30, 275)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(80, 13)
        Me.Label275.TabIndex = 139
        Me.Label275.Text = "tclp Time Delay"
        Me.Label275.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label281
        '
        Me.Label281.AutoSize = True
        Me.Label281.Location = New System.Drawing.Point(30, 100)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(94, 13)
        Me.Label281.TabIndex = 122
        Me.Label281.Text = "I>1 Current set (In)"
        Me.Label281.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown145
        '
        Me.NumericUpDown145.DecimalPlaces = 2
        Me.NumericUpDown145.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown145.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown145.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown145.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown145.Name = "NumericUpDown145"
        Me.NumericUpDown145.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown145.TabIndex = 121
        Me.NumericUpDown145.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown145.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar145
        '
        Me.TrackBar145.AutoSize = False
        Me.TrackBar145.BackColor = System.Drawing.Color.White
        Me.TrackBar145.LargeChange = 100
        Me.TrackBar145.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar145.Maximum = 400
        Me.TrackBar145.Minimum = 8
        Me.TrackBar145.Name = "TrackBar145"
        Me.TrackBar145.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar145.TabIndex = 120
        Me.TrackBar145.TickFrequency = 5
        Me.TrackBar145.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar145.Value = 8
        '
        'NumericUpDown141
        '
        Me.NumericUpDown141.Location = New System.Drawing.Point(403, 271)
        Me.NumericUpDown141.Maximum = New Decimal(New Integer() {14400, 0, 0, 0})
        Me.NumericUpDown141.Name = "NumericUpDown141"
        Me.NumericUpDown141.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown141.TabIndex = 138
        Me.NumericUpDown141.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.Location = New System.Drawing.Point(30, 205)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(69, 13)
        Me.Label282.TabIndex = 118
        Me.Label282.Text = "I>1 Time Dial"
        Me.Label282.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown146
        '
        Me.NumericUpDown146.DecimalPlaces = 1
        Me.NumericUpDown146.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown146.Location = New System.Drawing.Point(403, 201)
        Me.NumericUpDown146.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown146.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown146.Name = "NumericUpDown146"
        Me.NumericUpDown146.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown146.TabIndex = 117
        Me.NumericUpDown146.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown146.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'TrackBar146
        '
        Me.TrackBar146.AutoSize = False
        Me.TrackBar146.BackColor = System.Drawing.Color.White
        Me.TrackBar146.LargeChange = 100
        Me.TrackBar146.Location = New System.Drawing.Point(133, 201)
        Me.TrackBar146.Maximum = 150
        Me.TrackBar146.Minimum = 5
        Me.TrackBar146.Name = "TrackBar146"
        Me.TrackBar146.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar146.TabIndex = 116
        Me.TrackBar146.TickFrequency = 5
        Me.TrackBar146.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar146.Value = 5
        '
        'TrackBar141
        '
        Me.TrackBar141.AutoSize = False
        Me.TrackBar141.BackColor = System.Drawing.Color.White
        Me.TrackBar141.LargeChange = 100
        Me.TrackBar141.Location = New System.Drawing.Point(133, 271)
        Me.TrackBar141.Maximum = 14400
        Me.TrackBar141.Name = "TrackBar141"
        Me.TrackBar141.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar141.TabIndex = 137
        Me.TrackBar141.TickFrequency = 5
        Me.TrackBar141.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.Location = New System.Drawing.Point(30, 170)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(48, 13)
        Me.Label283.TabIndex = 114
        Me.Label283.Text = "I>1 TMS"
        Me.Label283.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown147
        '
        Me.NumericUpDown147.DecimalPlaces = 3
        Me.NumericUpDown147.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown147.Location = New System.Drawing.Point(403, 166)
        Me.NumericUpDown147.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.NumericUpDown147.Minimum = New Decimal(New Integer() {25, 0, 0, 196608})
        Me.NumericUpDown147.Name = "NumericUpDown147"
        Me.NumericUpDown147.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown147.TabIndex = 113
        Me.NumericUpDown147.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown147.Value = New Decimal(New Integer() {25, 0, 0, 196608})
        '
        'Label278
        '
        Me.Label278.AutoSize = True
        Me.Label278.Location = New System.Drawing.Point(483, 238)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(24, 13)
        Me.Label278.TabIndex = 133
        Me.Label278.Text = "sec"
        Me.Label278.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrackBar147
        '
        Me.TrackBar147.AutoSize = False
        Me.TrackBar147.BackColor = System.Drawing.Color.White
        Me.TrackBar147.LargeChange = 100
        Me.TrackBar147.Location = New System.Drawing.Point(133, 166)
        Me.TrackBar147.Maximum = 1200
        Me.TrackBar147.Minimum = 25
        Me.TrackBar147.Name = "TrackBar147"
        Me.TrackBar147.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar147.TabIndex = 112
        Me.TrackBar147.TickFrequency = 5
        Me.TrackBar147.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar147.Value = 25
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.Location = New System.Drawing.Point(30, 135)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(78, 13)
        Me.Label284.TabIndex = 110
        Me.Label284.Text = "I>1 Time Delay"
        Me.Label284.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown148
        '
        Me.NumericUpDown148.DecimalPlaces = 2
        Me.NumericUpDown148.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown148.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown148.Name = "NumericUpDown148"
        Me.NumericUpDown148.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown148.TabIndex = 109
        Me.NumericUpDown148.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar148
        '
        Me.TrackBar148.AutoSize = False
        Me.TrackBar148.BackColor = System.Drawing.Color.White
        Me.TrackBar148.LargeChange = 100
        Me.TrackBar148.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar148.Maximum = 10000
        Me.TrackBar148.Name = "TrackBar148"
        Me.TrackBar148.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar148.TabIndex = 108
        Me.TrackBar148.TickFrequency = 5
        Me.TrackBar148.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Location = New System.Drawing.Point(483, 133)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(24, 13)
        Me.Label285.TabIndex = 111
        Me.Label285.Text = "sec"
        Me.Label285.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrackBar149
        '
        Me.TrackBar149.AutoSize = False
        Me.TrackBar149.BackColor = System.Drawing.Color.White
        Me.TrackBar149.LargeChange = 100
        Me.TrackBar149.Location = New System.Drawing.Point(133, 236)
        Me.TrackBar149.Maximum = 14400
        Me.TrackBar149.Name = "TrackBar149"
        Me.TrackBar149.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar149.TabIndex = 102
        Me.TrackBar149.TickFrequency = 5
        Me.TrackBar149.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumericUpDown149
        '
        Me.NumericUpDown149.Location = New System.Drawing.Point(403, 236)
        Me.NumericUpDown149.Maximum = New Decimal(New Integer() {14400, 0, 0, 0})
        Me.NumericUpDown149.Name = "NumericUpDown149"
        Me.NumericUpDown149.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown149.TabIndex = 103
        Me.NumericUpDown149.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Location = New System.Drawing.Point(30, 240)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(86, 13)
        Me.Label288.TabIndex = 104
        Me.Label288.Text = "tcold Time Delay"
        Me.Label288.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me.TabControl10)
        Me.TabPage29.Location = New System.Drawing.Point(4, 40)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage29.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage29.TabIndex = 9
        Me.TabPage29.Text = "Current Trafo Supervision"
        Me.TabPage29.UseVisualStyleBackColor = True
        '
        'TabControl10
        '
        Me.TabControl10.Controls.Add(Me.TabPage30)
        Me.TabControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl10.Location = New System.Drawing.Point(3, 3)
        Me.TabControl10.Name = "TabControl10"
        Me.TabControl10.SelectedIndex = 0
        Me.TabControl10.Size = New System.Drawing.Size(1128, 677)
        Me.TabControl10.TabIndex = 0
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.GroupBox46)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(1120, 651)
        Me.TabPage30.TabIndex = 0
        Me.TabPage30.Text = "Group A"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.Label356)
        Me.GroupBox46.Controls.Add(Me.NumericUpDown185)
        Me.GroupBox46.Controls.Add(Me.TrackBar185)
        Me.GroupBox46.Controls.Add(Me.Label351)
        Me.GroupBox46.Controls.Add(Me.Label352)
        Me.GroupBox46.Controls.Add(Me.NumericUpDown183)
        Me.GroupBox46.Controls.Add(Me.TrackBar183)
        Me.GroupBox46.Controls.Add(Me.Label353)
        Me.GroupBox46.Controls.Add(Me.ComboBox96)
        Me.GroupBox46.Controls.Add(Me.Label354)
        Me.GroupBox46.Controls.Add(Me.Label355)
        Me.GroupBox46.Controls.Add(Me.NumericUpDown184)
        Me.GroupBox46.Controls.Add(Me.TrackBar184)
        Me.GroupBox46.Location = New System.Drawing.Point(19, 21)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox46.TabIndex = 8
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Current Trafo Supervision"
        '
        'Label356
        '
        Me.Label356.AutoSize = True
        Me.Label356.Location = New System.Drawing.Point(483, 104)
        Me.Label356.Name = "Label356"
        Me.Label356.Size = New System.Drawing.Size(24, 13)
        Me.Label356.TabIndex = 126
        Me.Label356.Text = "sec"
        Me.Label356.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown185
        '
        Me.NumericUpDown185.DecimalPlaces = 2
        Me.NumericUpDown185.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown185.Location = New System.Drawing.Point(403, 100)
        Me.NumericUpDown185.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown185.Name = "NumericUpDown185"
        Me.NumericUpDown185.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown185.TabIndex = 125
        Me.NumericUpDown185.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar185
        '
        Me.TrackBar185.AutoSize = False
        Me.TrackBar185.BackColor = System.Drawing.Color.White
        Me.TrackBar185.LargeChange = 100
        Me.TrackBar185.Location = New System.Drawing.Point(133, 100)
        Me.TrackBar185.Maximum = 100
        Me.TrackBar185.Name = "TrackBar185"
        Me.TrackBar185.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar185.TabIndex = 124
        Me.TrackBar185.TickFrequency = 5
        Me.TrackBar185.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.Location = New System.Drawing.Point(30, 135)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(55, 13)
        Me.Label351.TabIndex = 121
        Me.Label351.Text = "CTS VN <"
        Me.Label351.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label352
        '
        Me.Label352.AutoSize = True
        Me.Label352.Location = New System.Drawing.Point(30, 100)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(84, 13)
        Me.Label352.TabIndex = 118
        Me.Label352.Text = "CTS Time Delay"
        Me.Label352.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown183
        '
        Me.NumericUpDown183.DecimalPlaces = 2
        Me.NumericUpDown183.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown183.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown183.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.NumericUpDown183.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown183.Name = "NumericUpDown183"
        Me.NumericUpDown183.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown183.TabIndex = 120
        Me.NumericUpDown183.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown183.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'TrackBar183
        '
        Me.TrackBar183.AutoSize = False
        Me.TrackBar183.BackColor = System.Drawing.Color.White
        Me.TrackBar183.LargeChange = 100
        Me.TrackBar183.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar183.Maximum = 220
        Me.TrackBar183.Minimum = 5
        Me.TrackBar183.Name = "TrackBar183"
        Me.TrackBar183.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar183.TabIndex = 119
        Me.TrackBar183.TickFrequency = 5
        Me.TrackBar183.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar183.Value = 5
        '
        'Label353
        '
        Me.Label353.AutoSize = True
        Me.Label353.Location = New System.Drawing.Point(483, 133)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(14, 13)
        Me.Label353.TabIndex = 122
        Me.Label353.Text = "V"
        Me.Label353.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox96
        '
        Me.ComboBox96.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox96.FormattingEnabled = True
        Me.ComboBox96.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox96.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox96.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox96.Name = "ComboBox96"
        Me.ComboBox96.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox96.TabIndex = 112
        '
        'Label354
        '
        Me.Label354.AutoSize = True
        Me.Label354.Location = New System.Drawing.Point(30, 30)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(59, 13)
        Me.Label354.TabIndex = 113
        Me.Label354.Text = "CTS Vision"
        Me.Label354.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.Location = New System.Drawing.Point(30, 65)
        Me.Label355.Name = "Label355"
        Me.Label355.Size = New System.Drawing.Size(51, 13)
        Me.Label355.TabIndex = 116
        Me.Label355.Text = "CTS IN >"
        Me.Label355.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown184
        '
        Me.NumericUpDown184.DecimalPlaces = 2
        Me.NumericUpDown184.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown184.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown184.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown184.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown184.Name = "NumericUpDown184"
        Me.NumericUpDown184.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown184.TabIndex = 115
        Me.NumericUpDown184.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown184.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar184
        '
        Me.TrackBar184.AutoSize = False
        Me.TrackBar184.BackColor = System.Drawing.Color.White
        Me.TrackBar184.LargeChange = 100
        Me.TrackBar184.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar184.Maximum = 400
        Me.TrackBar184.Minimum = 8
        Me.TrackBar184.Name = "TrackBar184"
        Me.TrackBar184.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar184.TabIndex = 114
        Me.TrackBar184.TickFrequency = 5
        Me.TrackBar184.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar184.Value = 8
        '
        'TabPage33
        '
        Me.TabPage33.Controls.Add(Me.TabControl1)
        Me.TabPage33.Location = New System.Drawing.Point(4, 40)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage33.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage33.TabIndex = 10
        Me.TabPage33.Text = "(81)Frequency"
        Me.TabPage33.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage34)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1128, 677)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage34
        '
        Me.TabPage34.Controls.Add(Me.GroupBox84)
        Me.TabPage34.Controls.Add(Me.GroupBox83)
        Me.TabPage34.Controls.Add(Me.GroupBox50)
        Me.TabPage34.Controls.Add(Me.GroupBox49)
        Me.TabPage34.Location = New System.Drawing.Point(4, 22)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage34.Size = New System.Drawing.Size(1120, 651)
        Me.TabPage34.TabIndex = 0
        Me.TabPage34.Text = "Group A"
        Me.TabPage34.UseVisualStyleBackColor = True
        '
        'GroupBox84
        '
        Me.GroupBox84.Controls.Add(Me.Label663)
        Me.GroupBox84.Controls.Add(Me.Label668)
        Me.GroupBox84.Controls.Add(Me.Label669)
        Me.GroupBox84.Controls.Add(Me.NumericUpDown271)
        Me.GroupBox84.Controls.Add(Me.TrackBar270)
        Me.GroupBox84.Controls.Add(Me.Label671)
        Me.GroupBox84.Controls.Add(Me.NumericUpDown272)
        Me.GroupBox84.Controls.Add(Me.TrackBar272)
        Me.GroupBox84.Controls.Add(Me.ComboBox152)
        Me.GroupBox84.Controls.Add(Me.Label672)
        Me.GroupBox84.Location = New System.Drawing.Point(541, 259)
        Me.GroupBox84.Name = "GroupBox84"
        Me.GroupBox84.Size = New System.Drawing.Size(530, 243)
        Me.GroupBox84.TabIndex = 4
        Me.GroupBox84.TabStop = False
        Me.GroupBox84.Text = "F>>  CONFIGURATIONS"
        '
        'Label663
        '
        Me.Label663.AutoSize = True
        Me.Label663.Location = New System.Drawing.Point(490, 68)
        Me.Label663.Name = "Label663"
        Me.Label663.Size = New System.Drawing.Size(18, 13)
        Me.Label663.TabIndex = 140
        Me.Label663.Text = "hz"
        Me.Label663.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label668
        '
        Me.Label668.AutoSize = True
        Me.Label668.Location = New System.Drawing.Point(490, 108)
        Me.Label668.Name = "Label668"
        Me.Label668.Size = New System.Drawing.Size(24, 13)
        Me.Label668.TabIndex = 139
        Me.Label668.Text = "sec"
        Me.Label668.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label669
        '
        Me.Label669.AutoSize = True
        Me.Label669.Location = New System.Drawing.Point(27, 71)
        Me.Label669.Name = "Label669"
        Me.Label669.Size = New System.Drawing.Size(53, 13)
        Me.Label669.TabIndex = 138
        Me.Label669.Text = "Set Value"
        Me.Label669.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown271
        '
        Me.NumericUpDown271.DecimalPlaces = 2
        Me.NumericUpDown271.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown271.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown271.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown271.Name = "NumericUpDown271"
        Me.NumericUpDown271.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown271.TabIndex = 137
        Me.NumericUpDown271.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown271.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TrackBar270
        '
        Me.TrackBar270.AutoSize = False
        Me.TrackBar270.BackColor = System.Drawing.Color.White
        Me.TrackBar270.LargeChange = 100
        Me.TrackBar270.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar270.Maximum = 120
        Me.TrackBar270.Minimum = 10
        Me.TrackBar270.Name = "TrackBar270"
        Me.TrackBar270.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar270.TabIndex = 136
        Me.TrackBar270.TickFrequency = 5
        Me.TrackBar270.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar270.Value = 10
        '
        'Label671
        '
        Me.Label671.AutoSize = True
        Me.Label671.Location = New System.Drawing.Point(27, 108)
        Me.Label671.Name = "Label671"
        Me.Label671.Size = New System.Drawing.Size(60, 13)
        Me.Label671.TabIndex = 110
        Me.Label671.Text = "Time Delay"
        Me.Label671.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown272
        '
        Me.NumericUpDown272.DecimalPlaces = 2
        Me.NumericUpDown272.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown272.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown272.Name = "NumericUpDown272"
        Me.NumericUpDown272.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown272.TabIndex = 109
        Me.NumericUpDown272.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar272
        '
        Me.TrackBar272.AutoSize = False
        Me.TrackBar272.BackColor = System.Drawing.Color.White
        Me.TrackBar272.LargeChange = 100
        Me.TrackBar272.Location = New System.Drawing.Point(131, 107)
        Me.TrackBar272.Maximum = 10000
        Me.TrackBar272.Name = "TrackBar272"
        Me.TrackBar272.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar272.TabIndex = 108
        Me.TrackBar272.TickFrequency = 5
        Me.TrackBar272.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ComboBox152
        '
        Me.ComboBox152.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox152.FormattingEnabled = True
        Me.ComboBox152.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox152.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox152.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox152.Name = "ComboBox152"
        Me.ComboBox152.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox152.TabIndex = 0
        '
        'Label672
        '
        Me.Label672.AutoSize = True
        Me.Label672.Location = New System.Drawing.Point(28, 26)
        Me.Label672.Name = "Label672"
        Me.Label672.Size = New System.Drawing.Size(53, 13)
        Me.Label672.TabIndex = 7
        Me.Label672.Text = "Functions"
        Me.Label672.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox83
        '
        Me.GroupBox83.Controls.Add(Me.NumericUpDown267)
        Me.GroupBox83.Controls.Add(Me.Label657)
        Me.GroupBox83.Controls.Add(Me.Label658)
        Me.GroupBox83.Controls.Add(Me.Label659)
        Me.GroupBox83.Controls.Add(Me.NumericUpDown268)
        Me.GroupBox83.Controls.Add(Me.TrackBar267)
        Me.GroupBox83.Controls.Add(Me.Label664)
        Me.GroupBox83.Controls.Add(Me.TrackBar268)
        Me.GroupBox83.Controls.Add(Me.Label666)
        Me.GroupBox83.Controls.Add(Me.NumericUpDown269)
        Me.GroupBox83.Controls.Add(Me.TrackBar269)
        Me.GroupBox83.Controls.Add(Me.ComboBox153)
        Me.GroupBox83.Controls.Add(Me.Label667)
        Me.GroupBox83.Location = New System.Drawing.Point(5, 259)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(530, 243)
        Me.GroupBox83.TabIndex = 3
        Me.GroupBox83.TabStop = False
        Me.GroupBox83.Text = "F>  CONFIGURATIONS"
        '
        'NumericUpDown267
        '
        Me.NumericUpDown267.DecimalPlaces = 2
        Me.NumericUpDown267.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown267.Location = New System.Drawing.Point(400, 138)
        Me.NumericUpDown267.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown267.Name = "NumericUpDown267"
        Me.NumericUpDown267.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown267.TabIndex = 141
        Me.NumericUpDown267.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown267.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label657
        '
        Me.Label657.AutoSize = True
        Me.Label657.Location = New System.Drawing.Point(490, 68)
        Me.Label657.Name = "Label657"
        Me.Label657.Size = New System.Drawing.Size(18, 13)
        Me.Label657.TabIndex = 140
        Me.Label657.Text = "hz"
        Me.Label657.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label658
        '
        Me.Label658.AutoSize = True
        Me.Label658.Location = New System.Drawing.Point(490, 108)
        Me.Label658.Name = "Label658"
        Me.Label658.Size = New System.Drawing.Size(24, 13)
        Me.Label658.TabIndex = 139
        Me.Label658.Text = "sec"
        Me.Label658.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label659
        '
        Me.Label659.AutoSize = True
        Me.Label659.Location = New System.Drawing.Point(27, 71)
        Me.Label659.Name = "Label659"
        Me.Label659.Size = New System.Drawing.Size(53, 13)
        Me.Label659.TabIndex = 138
        Me.Label659.Text = "Set Value"
        Me.Label659.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown268
        '
        Me.NumericUpDown268.DecimalPlaces = 2
        Me.NumericUpDown268.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown268.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown268.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown268.Name = "NumericUpDown268"
        Me.NumericUpDown268.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown268.TabIndex = 137
        Me.NumericUpDown268.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown268.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TrackBar267
        '
        Me.TrackBar267.AutoSize = False
        Me.TrackBar267.BackColor = System.Drawing.Color.White
        Me.TrackBar267.LargeChange = 100
        Me.TrackBar267.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar267.Maximum = 120
        Me.TrackBar267.Minimum = 10
        Me.TrackBar267.Name = "TrackBar267"
        Me.TrackBar267.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar267.TabIndex = 136
        Me.TrackBar267.TickFrequency = 5
        Me.TrackBar267.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar267.Value = 10
        '
        'Label664
        '
        Me.Label664.AutoSize = True
        Me.Label664.Location = New System.Drawing.Point(27, 143)
        Me.Label664.Name = "Label664"
        Me.Label664.Size = New System.Drawing.Size(30, 13)
        Me.Label664.TabIndex = 114
        Me.Label664.Text = "TMS"
        Me.Label664.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackBar268
        '
        Me.TrackBar268.AutoSize = False
        Me.TrackBar268.BackColor = System.Drawing.Color.White
        Me.TrackBar268.LargeChange = 100
        Me.TrackBar268.Location = New System.Drawing.Point(130, 138)
        Me.TrackBar268.Maximum = 1000
        Me.TrackBar268.Minimum = 5
        Me.TrackBar268.Name = "TrackBar268"
        Me.TrackBar268.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar268.TabIndex = 112
        Me.TrackBar268.TickFrequency = 5
        Me.TrackBar268.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar268.Value = 25
        '
        'Label666
        '
        Me.Label666.AutoSize = True
        Me.Label666.Location = New System.Drawing.Point(27, 108)
        Me.Label666.Name = "Label666"
        Me.Label666.Size = New System.Drawing.Size(60, 13)
        Me.Label666.TabIndex = 110
        Me.Label666.Text = "Time Delay"
        Me.Label666.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown269
        '
        Me.NumericUpDown269.DecimalPlaces = 2
        Me.NumericUpDown269.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown269.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown269.Name = "NumericUpDown269"
        Me.NumericUpDown269.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown269.TabIndex = 109
        Me.NumericUpDown269.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar269
        '
        Me.TrackBar269.AutoSize = False
        Me.TrackBar269.BackColor = System.Drawing.Color.White
        Me.TrackBar269.LargeChange = 100
        Me.TrackBar269.Location = New System.Drawing.Point(131, 107)
        Me.TrackBar269.Maximum = 10000
        Me.TrackBar269.Name = "TrackBar269"
        Me.TrackBar269.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar269.TabIndex = 108
        Me.TrackBar269.TickFrequency = 5
        Me.TrackBar269.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ComboBox153
        '
        Me.ComboBox153.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox153.FormattingEnabled = True
        Me.ComboBox153.Items.AddRange(New Object() {"Disable", "DT", "IEC S"})
        Me.ComboBox153.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox153.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox153.Name = "ComboBox153"
        Me.ComboBox153.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox153.TabIndex = 0
        '
        'Label667
        '
        Me.Label667.AutoSize = True
        Me.Label667.Location = New System.Drawing.Point(28, 26)
        Me.Label667.Name = "Label667"
        Me.Label667.Size = New System.Drawing.Size(53, 13)
        Me.Label667.TabIndex = 7
        Me.Label667.Text = "Functions"
        Me.Label667.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.Label380)
        Me.GroupBox50.Controls.Add(Me.Label369)
        Me.GroupBox50.Controls.Add(Me.NumericUpDown193)
        Me.GroupBox50.Controls.Add(Me.TrackBar193)
        Me.GroupBox50.Controls.Add(Me.ComboBox99)
        Me.GroupBox50.Controls.Add(Me.Label371)
        Me.GroupBox50.Controls.Add(Me.Label373)
        Me.GroupBox50.Controls.Add(Me.NumericUpDown195)
        Me.GroupBox50.Controls.Add(Me.TrackBar195)
        Me.GroupBox50.Controls.Add(Me.Label377)
        Me.GroupBox50.Controls.Add(Me.ComboBox101)
        Me.GroupBox50.Controls.Add(Me.Label379)
        Me.GroupBox50.Location = New System.Drawing.Point(542, 6)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(530, 247)
        Me.GroupBox50.TabIndex = 2
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "F<<  CONFIGURATIONS"
        '
        'Label380
        '
        Me.Label380.AutoSize = True
        Me.Label380.Location = New System.Drawing.Point(487, 105)
        Me.Label380.Name = "Label380"
        Me.Label380.Size = New System.Drawing.Size(24, 13)
        Me.Label380.TabIndex = 140
        Me.Label380.Text = "sec"
        Me.Label380.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label369
        '
        Me.Label369.AutoSize = True
        Me.Label369.Location = New System.Drawing.Point(27, 71)
        Me.Label369.Name = "Label369"
        Me.Label369.Size = New System.Drawing.Size(53, 13)
        Me.Label369.TabIndex = 138
        Me.Label369.Text = "Set Value"
        Me.Label369.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown193
        '
        Me.NumericUpDown193.DecimalPlaces = 2
        Me.NumericUpDown193.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown193.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown193.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown193.Name = "NumericUpDown193"
        Me.NumericUpDown193.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown193.TabIndex = 137
        Me.NumericUpDown193.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown193.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TrackBar193
        '
        Me.TrackBar193.AutoSize = False
        Me.TrackBar193.BackColor = System.Drawing.Color.White
        Me.TrackBar193.LargeChange = 100
        Me.TrackBar193.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar193.Maximum = 120
        Me.TrackBar193.Minimum = 10
        Me.TrackBar193.Name = "TrackBar193"
        Me.TrackBar193.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar193.TabIndex = 136
        Me.TrackBar193.TickFrequency = 5
        Me.TrackBar193.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar193.Value = 10
        '
        'ComboBox99
        '
        Me.ComboBox99.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox99.FormattingEnabled = True
        Me.ComboBox99.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox99.Location = New System.Drawing.Point(133, 143)
        Me.ComboBox99.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox99.Name = "ComboBox99"
        Me.ComboBox99.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox99.TabIndex = 134
        '
        'Label371
        '
        Me.Label371.AutoSize = True
        Me.Label371.Location = New System.Drawing.Point(28, 148)
        Me.Label371.Name = "Label371"
        Me.Label371.Size = New System.Drawing.Size(26, 13)
        Me.Label371.TabIndex = 135
        Me.Label371.Text = "INH"
        Me.Label371.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label373
        '
        Me.Label373.AutoSize = True
        Me.Label373.Location = New System.Drawing.Point(27, 108)
        Me.Label373.Name = "Label373"
        Me.Label373.Size = New System.Drawing.Size(60, 13)
        Me.Label373.TabIndex = 110
        Me.Label373.Text = "Time Delay"
        Me.Label373.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown195
        '
        Me.NumericUpDown195.DecimalPlaces = 2
        Me.NumericUpDown195.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown195.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown195.Name = "NumericUpDown195"
        Me.NumericUpDown195.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown195.TabIndex = 109
        Me.NumericUpDown195.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar195
        '
        Me.TrackBar195.AutoSize = False
        Me.TrackBar195.BackColor = System.Drawing.Color.White
        Me.TrackBar195.LargeChange = 100
        Me.TrackBar195.Location = New System.Drawing.Point(130, 103)
        Me.TrackBar195.Maximum = 10000
        Me.TrackBar195.Name = "TrackBar195"
        Me.TrackBar195.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar195.TabIndex = 108
        Me.TrackBar195.TickFrequency = 5
        Me.TrackBar195.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label377
        '
        Me.Label377.AutoSize = True
        Me.Label377.Location = New System.Drawing.Point(487, 71)
        Me.Label377.Name = "Label377"
        Me.Label377.Size = New System.Drawing.Size(18, 13)
        Me.Label377.TabIndex = 111
        Me.Label377.Text = "hz"
        Me.Label377.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox101
        '
        Me.ComboBox101.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox101.FormattingEnabled = True
        Me.ComboBox101.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox101.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox101.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox101.Name = "ComboBox101"
        Me.ComboBox101.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox101.TabIndex = 0
        '
        'Label379
        '
        Me.Label379.AutoSize = True
        Me.Label379.Location = New System.Drawing.Point(28, 26)
        Me.Label379.Name = "Label379"
        Me.Label379.Size = New System.Drawing.Size(53, 13)
        Me.Label379.TabIndex = 7
        Me.Label379.Text = "Functions"
        Me.Label379.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.NumericUpDown196)
        Me.GroupBox49.Controls.Add(Me.Label376)
        Me.GroupBox49.Controls.Add(Me.Label372)
        Me.GroupBox49.Controls.Add(Me.Label368)
        Me.GroupBox49.Controls.Add(Me.NumericUpDown192)
        Me.GroupBox49.Controls.Add(Me.TrackBar192)
        Me.GroupBox49.Controls.Add(Me.ComboBox98)
        Me.GroupBox49.Controls.Add(Me.Label370)
        Me.GroupBox49.Controls.Add(Me.Label374)
        Me.GroupBox49.Controls.Add(Me.TrackBar196)
        Me.GroupBox49.Controls.Add(Me.Label375)
        Me.GroupBox49.Controls.Add(Me.NumericUpDown197)
        Me.GroupBox49.Controls.Add(Me.TrackBar197)
        Me.GroupBox49.Controls.Add(Me.ComboBox100)
        Me.GroupBox49.Controls.Add(Me.Label378)
        Me.GroupBox49.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(530, 247)
        Me.GroupBox49.TabIndex = 1
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "F<  CONFIGURATIONS"
        '
        'NumericUpDown196
        '
        Me.NumericUpDown196.DecimalPlaces = 2
        Me.NumericUpDown196.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown196.Location = New System.Drawing.Point(400, 138)
        Me.NumericUpDown196.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown196.Name = "NumericUpDown196"
    End Sub

End Class
End Namespace
