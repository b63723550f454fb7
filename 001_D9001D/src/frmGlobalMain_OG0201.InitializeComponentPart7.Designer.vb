Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'NumericUpDown196
        '
        Me.NumericUpDown196.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown196.TabIndex = 141
        Me.NumericUpDown196.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown196.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label376
        '
        Me.Label376.AutoSize = True
        Me.Label376.Location = New System.Drawing.Point(490, 68)
        Me.Label376.Name = "Label376"
        Me.Label376.Size = New System.Drawing.Size(18, 13)
        Me.Label376.TabIndex = 140
        Me.Label376.Text = "hz"
        Me.Label376.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label372
        '
        Me.Label372.AutoSize = True
        Me.Label372.Location = New System.Drawing.Point(490, 108)
        Me.Label372.Name = "Label372"
        Me.Label372.Size = New System.Drawing.Size(24, 13)
        Me.Label372.TabIndex = 139
        Me.Label372.Text = "sec"
        Me.Label372.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label368
        '
        Me.Label368.AutoSize = True
        Me.Label368.Location = New System.Drawing.Point(27, 71)
        Me.Label368.Name = "Label368"
        Me.Label368.Size = New System.Drawing.Size(53, 13)
        Me.Label368.TabIndex = 138
        Me.Label368.Text = "Set Value"
        Me.Label368.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown192
        '
        Me.NumericUpDown192.DecimalPlaces = 2
        Me.NumericUpDown192.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown192.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown192.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown192.Name = "NumericUpDown192"
        Me.NumericUpDown192.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown192.TabIndex = 137
        Me.NumericUpDown192.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown192.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TrackBar192
        '
        Me.TrackBar192.AutoSize = False
        Me.TrackBar192.BackColor = System.Drawing.Color.White
        Me.TrackBar192.LargeChange = 100
        Me.TrackBar192.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar192.Maximum = 120
        Me.TrackBar192.Minimum = 10
        Me.TrackBar192.Name = "TrackBar192"
        Me.TrackBar192.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar192.TabIndex = 136
        Me.TrackBar192.TickFrequency = 5
        Me.TrackBar192.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar192.Value = 10
        '
        'ComboBox98
        '
        Me.ComboBox98.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox98.FormattingEnabled = True
        Me.ComboBox98.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox98.Location = New System.Drawing.Point(136, 184)
        Me.ComboBox98.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox98.Name = "ComboBox98"
        Me.ComboBox98.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox98.TabIndex = 134
        '
        'Label370
        '
        Me.Label370.AutoSize = True
        Me.Label370.Location = New System.Drawing.Point(31, 189)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(26, 13)
        Me.Label370.TabIndex = 135
        Me.Label370.Text = "INH"
        Me.Label370.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label374
        '
        Me.Label374.AutoSize = True
        Me.Label374.Location = New System.Drawing.Point(27, 143)
        Me.Label374.Name = "Label374"
        Me.Label374.Size = New System.Drawing.Size(30, 13)
        Me.Label374.TabIndex = 114
        Me.Label374.Text = "TMS"
        Me.Label374.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackBar196
        '
        Me.TrackBar196.AutoSize = False
        Me.TrackBar196.BackColor = System.Drawing.Color.White
        Me.TrackBar196.LargeChange = 100
        Me.TrackBar196.Location = New System.Drawing.Point(130, 138)
        Me.TrackBar196.Maximum = 1000
        Me.TrackBar196.Minimum = 5
        Me.TrackBar196.Name = "TrackBar196"
        Me.TrackBar196.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar196.TabIndex = 112
        Me.TrackBar196.TickFrequency = 5
        Me.TrackBar196.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar196.Value = 25
        '
        'Label375
        '
        Me.Label375.AutoSize = True
        Me.Label375.Location = New System.Drawing.Point(27, 108)
        Me.Label375.Name = "Label375"
        Me.Label375.Size = New System.Drawing.Size(60, 13)
        Me.Label375.TabIndex = 110
        Me.Label375.Text = "Time Delay"
        Me.Label375.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown197
        '
        Me.NumericUpDown197.DecimalPlaces = 2
        Me.NumericUpDown197.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown197.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown197.Name = "NumericUpDown197"
        Me.NumericUpDown197.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown197.TabIndex = 109
        Me.NumericUpDown197.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar197
        '
        Me.TrackBar197.AutoSize = False
        Me.TrackBar197.BackColor = System.Drawing.Color.White
        Me.TrackBar197.LargeChange = 100
        Me.TrackBar197.Location = New System.Drawing.Point(131, 107)
        Me.TrackBar197.Maximum = 10000
        Me.TrackBar197.Name = "TrackBar197"
        Me.TrackBar197.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar197.TabIndex = 108
        Me.TrackBar197.TickFrequency = 5
        Me.TrackBar197.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ComboBox100
        '
        Me.ComboBox100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox100.FormattingEnabled = True
        Me.ComboBox100.Items.AddRange(New Object() {"Disable", "DT", "IEC S"})
        Me.ComboBox100.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox100.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox100.Name = "ComboBox100"
        Me.ComboBox100.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox100.TabIndex = 0
        '
        'Label378
        '
        Me.Label378.AutoSize = True
        Me.Label378.Location = New System.Drawing.Point(28, 26)
        Me.Label378.Name = "Label378"
        Me.Label378.Size = New System.Drawing.Size(53, 13)
        Me.Label378.TabIndex = 7
        Me.Label378.Text = "Functions"
        Me.Label378.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage37
        '
        Me.TabPage37.Controls.Add(Me.TabControl9)
        Me.TabPage37.Location = New System.Drawing.Point(4, 40)
        Me.TabPage37.Name = "TabPage37"
        Me.TabPage37.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage37.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage37.TabIndex = 11
        Me.TabPage37.Text = "(49)Thermal Overload"
        Me.TabPage37.UseVisualStyleBackColor = True
        '
        'TabControl9
        '
        Me.TabControl9.Controls.Add(Me.TabPage38)
        Me.TabControl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl9.Location = New System.Drawing.Point(3, 3)
        Me.TabControl9.Name = "TabControl9"
        Me.TabControl9.SelectedIndex = 0
        Me.TabControl9.Size = New System.Drawing.Size(1128, 659)
        Me.TabControl9.TabIndex = 0
        '
        'TabPage38
        '
        Me.TabPage38.Controls.Add(Me.GroupBox55)
        Me.TabPage38.Location = New System.Drawing.Point(4, 22)
        Me.TabPage38.Name = "TabPage38"
        Me.TabPage38.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage38.Size = New System.Drawing.Size(1120, 633)
        Me.TabPage38.TabIndex = 0
        Me.TabPage38.Text = "Group A"
        Me.TabPage38.UseVisualStyleBackColor = True
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.Label410)
        Me.GroupBox55.Controls.Add(Me.Label407)
        Me.GroupBox55.Controls.Add(Me.NumericUpDown207)
        Me.GroupBox55.Controls.Add(Me.TrackBar207)
        Me.GroupBox55.Controls.Add(Me.Label408)
        Me.GroupBox55.Controls.Add(Me.Label409)
        Me.GroupBox55.Controls.Add(Me.NumericUpDown208)
        Me.GroupBox55.Controls.Add(Me.TrackBar208)
        Me.GroupBox55.Controls.Add(Me.ComboBox110)
        Me.GroupBox55.Controls.Add(Me.Label411)
        Me.GroupBox55.Controls.Add(Me.Label412)
        Me.GroupBox55.Controls.Add(Me.NumericUpDown209)
        Me.GroupBox55.Controls.Add(Me.TrackBar209)
        Me.GroupBox55.Location = New System.Drawing.Point(19, 21)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox55.TabIndex = 9
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Thermal Overload"
        '
        'Label410
        '
        Me.Label410.AutoSize = True
        Me.Label410.Location = New System.Drawing.Point(479, 102)
        Me.Label410.Name = "Label410"
        Me.Label410.Size = New System.Drawing.Size(15, 13)
        Me.Label410.TabIndex = 127
        Me.Label410.Text = "%"
        Me.Label410.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label407
        '
        Me.Label407.AutoSize = True
        Me.Label407.Location = New System.Drawing.Point(479, 135)
        Me.Label407.Name = "Label407"
        Me.Label407.Size = New System.Drawing.Size(23, 13)
        Me.Label407.TabIndex = 126
        Me.Label407.Text = "min"
        Me.Label407.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown207
        '
        Me.NumericUpDown207.DecimalPlaces = 2
        Me.NumericUpDown207.Location = New System.Drawing.Point(403, 100)
        Me.NumericUpDown207.Name = "NumericUpDown207"
        Me.NumericUpDown207.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown207.TabIndex = 125
        Me.NumericUpDown207.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar207
        '
        Me.TrackBar207.AutoSize = False
        Me.TrackBar207.BackColor = System.Drawing.Color.White
        Me.TrackBar207.LargeChange = 100
        Me.TrackBar207.Location = New System.Drawing.Point(133, 100)
        Me.TrackBar207.Maximum = 100
        Me.TrackBar207.Name = "TrackBar207"
        Me.TrackBar207.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar207.TabIndex = 124
        Me.TrackBar207.TickFrequency = 5
        Me.TrackBar207.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label408
        '
        Me.Label408.AutoSize = True
        Me.Label408.Location = New System.Drawing.Point(30, 135)
        Me.Label408.Name = "Label408"
        Me.Label408.Size = New System.Drawing.Size(69, 13)
        Me.Label408.TabIndex = 121
        Me.Label408.Text = "Time Const 1"
        Me.Label408.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label409
        '
        Me.Label409.AutoSize = True
        Me.Label409.Location = New System.Drawing.Point(30, 100)
        Me.Label409.Name = "Label409"
        Me.Label409.Size = New System.Drawing.Size(74, 13)
        Me.Label409.TabIndex = 118
        Me.Label409.Text = "Thermal Alarm"
        Me.Label409.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown208
        '
        Me.NumericUpDown208.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown208.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown208.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown208.Name = "NumericUpDown208"
        Me.NumericUpDown208.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown208.TabIndex = 120
        Me.NumericUpDown208.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown208.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar208
        '
        Me.TrackBar208.AutoSize = False
        Me.TrackBar208.BackColor = System.Drawing.Color.White
        Me.TrackBar208.LargeChange = 100
        Me.TrackBar208.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar208.Maximum = 200
        Me.TrackBar208.Minimum = 1
        Me.TrackBar208.Name = "TrackBar208"
        Me.TrackBar208.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar208.TabIndex = 119
        Me.TrackBar208.TickFrequency = 5
        Me.TrackBar208.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar208.Value = 1
        '
        'ComboBox110
        '
        Me.ComboBox110.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox110.FormattingEnabled = True
        Me.ComboBox110.Items.AddRange(New Object() {"Disable", "Single"})
        Me.ComboBox110.Location = New System.Drawing.Point(138, 27)
        Me.ComboBox110.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox110.Name = "ComboBox110"
        Me.ComboBox110.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox110.TabIndex = 112
        '
        'Label411
        '
        Me.Label411.AutoSize = True
        Me.Label411.Location = New System.Drawing.Point(30, 30)
        Me.Label411.Name = "Label411"
        Me.Label411.Size = New System.Drawing.Size(71, 13)
        Me.Label411.TabIndex = 113
        Me.Label411.Text = "Characteristic"
        Me.Label411.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label412
        '
        Me.Label412.AutoSize = True
        Me.Label412.Location = New System.Drawing.Point(30, 65)
        Me.Label412.Name = "Label412"
        Me.Label412.Size = New System.Drawing.Size(66, 13)
        Me.Label412.TabIndex = 116
        Me.Label412.Text = "Thermal Trip"
        Me.Label412.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown209
        '
        Me.NumericUpDown209.DecimalPlaces = 2
        Me.NumericUpDown209.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown209.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown209.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown209.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown209.Name = "NumericUpDown209"
        Me.NumericUpDown209.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown209.TabIndex = 115
        Me.NumericUpDown209.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown209.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar209
        '
        Me.TrackBar209.AutoSize = False
        Me.TrackBar209.BackColor = System.Drawing.Color.White
        Me.TrackBar209.LargeChange = 100
        Me.TrackBar209.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar209.Maximum = 400
        Me.TrackBar209.Minimum = 8
        Me.TrackBar209.Name = "TrackBar209"
        Me.TrackBar209.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar209.TabIndex = 114
        Me.TrackBar209.TickFrequency = 5
        Me.TrackBar209.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar209.Value = 8
        '
        'TabPage41
        '
        Me.TabPage41.Controls.Add(Me.TabControl11)
        Me.TabPage41.Location = New System.Drawing.Point(4, 40)
        Me.TabPage41.Name = "TabPage41"
        Me.TabPage41.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage41.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage41.TabIndex = 12
        Me.TabPage41.Text = "(27/59)Voltage Protection"
        Me.TabPage41.UseVisualStyleBackColor = True
        '
        'TabControl11
        '
        Me.TabControl11.Controls.Add(Me.TabPage42)
        Me.TabControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl11.Location = New System.Drawing.Point(3, 3)
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.SelectedIndex = 0
        Me.TabControl11.Size = New System.Drawing.Size(1128, 659)
        Me.TabControl11.TabIndex = 0
        '
        'TabPage42
        '
        Me.TabPage42.Controls.Add(Me.GroupBox61)
        Me.TabPage42.Controls.Add(Me.GroupBox60)
        Me.TabPage42.Controls.Add(Me.GroupBox59)
        Me.TabPage42.Controls.Add(Me.GroupBox58)
        Me.TabPage42.Location = New System.Drawing.Point(4, 22)
        Me.TabPage42.Name = "TabPage42"
        Me.TabPage42.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage42.Size = New System.Drawing.Size(1120, 633)
        Me.TabPage42.TabIndex = 0
        Me.TabPage42.Text = "Group A"
        Me.TabPage42.UseVisualStyleBackColor = True
        '
        'GroupBox61
        '
        Me.GroupBox61.Controls.Add(Me.Label445)
        Me.GroupBox61.Controls.Add(Me.Label446)
        Me.GroupBox61.Controls.Add(Me.NumericUpDown224)
        Me.GroupBox61.Controls.Add(Me.TrackBar224)
        Me.GroupBox61.Controls.Add(Me.Label448)
        Me.GroupBox61.Controls.Add(Me.NumericUpDown225)
        Me.GroupBox61.Controls.Add(Me.TrackBar225)
        Me.GroupBox61.Controls.Add(Me.Label449)
        Me.GroupBox61.Controls.Add(Me.ComboBox120)
        Me.GroupBox61.Controls.Add(Me.Label450)
        Me.GroupBox61.Location = New System.Drawing.Point(543, 314)
        Me.GroupBox61.Name = "GroupBox61"
        Me.GroupBox61.Size = New System.Drawing.Size(530, 178)
        Me.GroupBox61.TabIndex = 5
        Me.GroupBox61.TabStop = False
        Me.GroupBox61.Text = "V>> CONFIGURATIONS"
        '
        'Label445
        '
        Me.Label445.AutoSize = True
        Me.Label445.Location = New System.Drawing.Point(487, 105)
        Me.Label445.Name = "Label445"
        Me.Label445.Size = New System.Drawing.Size(24, 13)
        Me.Label445.TabIndex = 140
        Me.Label445.Text = "sec"
        Me.Label445.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label446
        '
        Me.Label446.AutoSize = True
        Me.Label446.Location = New System.Drawing.Point(27, 71)
        Me.Label446.Name = "Label446"
        Me.Label446.Size = New System.Drawing.Size(53, 13)
        Me.Label446.TabIndex = 138
        Me.Label446.Text = "Set Value"
        Me.Label446.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown224
        '
        Me.NumericUpDown224.DecimalPlaces = 2
        Me.NumericUpDown224.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown224.Maximum = New Decimal(New Integer() {185, 0, 0, 0})
        Me.NumericUpDown224.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown224.Name = "NumericUpDown224"
        Me.NumericUpDown224.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown224.TabIndex = 137
        Me.NumericUpDown224.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown224.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'TrackBar224
        '
        Me.TrackBar224.AutoSize = False
        Me.TrackBar224.BackColor = System.Drawing.Color.White
        Me.TrackBar224.LargeChange = 100
        Me.TrackBar224.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar224.Maximum = 185
        Me.TrackBar224.Minimum = 60
        Me.TrackBar224.Name = "TrackBar224"
        Me.TrackBar224.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar224.TabIndex = 136
        Me.TrackBar224.TickFrequency = 5
        Me.TrackBar224.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar224.Value = 60
        '
        'Label448
        '
        Me.Label448.AutoSize = True
        Me.Label448.Location = New System.Drawing.Point(27, 108)
        Me.Label448.Name = "Label448"
        Me.Label448.Size = New System.Drawing.Size(60, 13)
        Me.Label448.TabIndex = 110
        Me.Label448.Text = "Time Delay"
        Me.Label448.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown225
        '
        Me.NumericUpDown225.DecimalPlaces = 2
        Me.NumericUpDown225.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown225.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown225.Name = "NumericUpDown225"
        Me.NumericUpDown225.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown225.TabIndex = 109
        Me.NumericUpDown225.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar225
        '
        Me.TrackBar225.AutoSize = False
        Me.TrackBar225.BackColor = System.Drawing.Color.White
        Me.TrackBar225.LargeChange = 100
        Me.TrackBar225.Location = New System.Drawing.Point(130, 103)
        Me.TrackBar225.Maximum = 10000
        Me.TrackBar225.Name = "TrackBar225"
        Me.TrackBar225.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar225.TabIndex = 108
        Me.TrackBar225.TickFrequency = 5
        Me.TrackBar225.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label449
        '
        Me.Label449.AutoSize = True
        Me.Label449.Location = New System.Drawing.Point(487, 71)
        Me.Label449.Name = "Label449"
        Me.Label449.Size = New System.Drawing.Size(14, 13)
        Me.Label449.TabIndex = 111
        Me.Label449.Text = "V"
        Me.Label449.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox120
        '
        Me.ComboBox120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox120.FormattingEnabled = True
        Me.ComboBox120.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox120.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox120.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox120.Name = "ComboBox120"
        Me.ComboBox120.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox120.TabIndex = 0
        '
        'Label450
        '
        Me.Label450.AutoSize = True
        Me.Label450.Location = New System.Drawing.Point(28, 26)
        Me.Label450.Name = "Label450"
        Me.Label450.Size = New System.Drawing.Size(53, 13)
        Me.Label450.TabIndex = 7
        Me.Label450.Text = "Functions"
        Me.Label450.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox60
        '
        Me.GroupBox60.Controls.Add(Me.NumericUpDown221)
        Me.GroupBox60.Controls.Add(Me.Label438)
        Me.GroupBox60.Controls.Add(Me.Label439)
        Me.GroupBox60.Controls.Add(Me.NumericUpDown222)
        Me.GroupBox60.Controls.Add(Me.TrackBar221)
        Me.GroupBox60.Controls.Add(Me.TrackBar222)
        Me.GroupBox60.Controls.Add(Me.NumericUpDown223)
        Me.GroupBox60.Controls.Add(Me.TrackBar223)
        Me.GroupBox60.Controls.Add(Me.ComboBox123)
        Me.GroupBox60.Controls.Add(Me.Label453)
        Me.GroupBox60.Controls.Add(Me.ComboBox124)
        Me.GroupBox60.Controls.Add(Me.Label454)
        Me.GroupBox60.Controls.Add(Me.Label440)
        Me.GroupBox60.Controls.Add(Me.Label442)
        Me.GroupBox60.Controls.Add(Me.Label443)
        Me.GroupBox60.Controls.Add(Me.ComboBox118)
        Me.GroupBox60.Controls.Add(Me.Label444)
        Me.GroupBox60.Location = New System.Drawing.Point(6, 308)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(530, 272)
        Me.GroupBox60.TabIndex = 4
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "V>  CONFIGURATIONS"
        '
        'NumericUpDown221
        '
        Me.NumericUpDown221.DecimalPlaces = 2
        Me.NumericUpDown221.Location = New System.Drawing.Point(406, 71)
        Me.NumericUpDown221.Maximum = New Decimal(New Integer() {185, 0, 0, 0})
        Me.NumericUpDown221.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown221.Name = "NumericUpDown221"
        Me.NumericUpDown221.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown221.TabIndex = 157
        Me.NumericUpDown221.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown221.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label438
        '
        Me.Label438.AutoSize = True
        Me.Label438.Location = New System.Drawing.Point(496, 73)
        Me.Label438.Name = "Label438"
        Me.Label438.Size = New System.Drawing.Size(14, 13)
        Me.Label438.TabIndex = 156
        Me.Label438.Text = "V"
        Me.Label438.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label439
        '
        Me.Label439.AutoSize = True
        Me.Label439.Location = New System.Drawing.Point(496, 113)
        Me.Label439.Name = "Label439"
        Me.Label439.Size = New System.Drawing.Size(24, 13)
        Me.Label439.TabIndex = 155
        Me.Label439.Text = "sec"
        Me.Label439.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown222
        '
        Me.NumericUpDown222.DecimalPlaces = 2
        Me.NumericUpDown222.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown222.Location = New System.Drawing.Point(406, 141)
        Me.NumericUpDown222.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown222.Name = "NumericUpDown222"
        Me.NumericUpDown222.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown222.TabIndex = 154
        Me.NumericUpDown222.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown222.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'TrackBar221
        '
        Me.TrackBar221.AutoSize = False
        Me.TrackBar221.BackColor = System.Drawing.Color.White
        Me.TrackBar221.LargeChange = 100
        Me.TrackBar221.Location = New System.Drawing.Point(136, 71)
        Me.TrackBar221.Maximum = 185
        Me.TrackBar221.Minimum = 60
        Me.TrackBar221.Name = "TrackBar221"
        Me.TrackBar221.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar221.TabIndex = 153
        Me.TrackBar221.TickFrequency = 5
        Me.TrackBar221.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar221.Value = 60
        '
        'TrackBar222
        '
        Me.TrackBar222.AutoSize = False
        Me.TrackBar222.BackColor = System.Drawing.Color.White
        Me.TrackBar222.LargeChange = 100
        Me.TrackBar222.Location = New System.Drawing.Point(137, 141)
        Me.TrackBar222.Maximum = 1000
        Me.TrackBar222.Minimum = 5
        Me.TrackBar222.Name = "TrackBar222"
        Me.TrackBar222.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar222.TabIndex = 152
        Me.TrackBar222.TickFrequency = 5
        Me.TrackBar222.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar222.Value = 25
        '
        'NumericUpDown223
        '
        Me.NumericUpDown223.DecimalPlaces = 2
        Me.NumericUpDown223.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown223.Location = New System.Drawing.Point(406, 112)
        Me.NumericUpDown223.Name = "NumericUpDown223"
        Me.NumericUpDown223.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown223.TabIndex = 151
        Me.NumericUpDown223.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar223
        '
        Me.TrackBar223.AutoSize = False
        Me.TrackBar223.BackColor = System.Drawing.Color.White
        Me.TrackBar223.LargeChange = 100
        Me.TrackBar223.Location = New System.Drawing.Point(137, 112)
        Me.TrackBar223.Maximum = 10000
        Me.TrackBar223.Name = "TrackBar223"
        Me.TrackBar223.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar223.TabIndex = 150
        Me.TrackBar223.TickFrequency = 5
        Me.TrackBar223.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ComboBox123
        '
        Me.ComboBox123.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox123.FormattingEnabled = True
        Me.ComboBox123.Items.AddRange(New Object() {"Any", "Three"})
        Me.ComboBox123.Location = New System.Drawing.Point(136, 226)
        Me.ComboBox123.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox123.Name = "ComboBox123"
        Me.ComboBox123.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox123.TabIndex = 148
        '
        'Label453
        '
        Me.Label453.AutoSize = True
        Me.Label453.Location = New System.Drawing.Point(25, 229)
        Me.Label453.Name = "Label453"
        Me.Label453.Size = New System.Drawing.Size(69, 13)
        Me.Label453.TabIndex = 149
        Me.Label453.Text = "Operate Mod"
        Me.Label453.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox124
        '
        Me.ComboBox124.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox124.FormattingEnabled = True
        Me.ComboBox124.Items.AddRange(New Object() {"P-P", "P-N"})
        Me.ComboBox124.Location = New System.Drawing.Point(137, 181)
        Me.ComboBox124.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox124.Name = "ComboBox124"
        Me.ComboBox124.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox124.TabIndex = 146
        '
        'Label454
        '
        Me.Label454.AutoSize = True
        Me.Label454.Location = New System.Drawing.Point(26, 184)
        Me.Label454.Name = "Label454"
        Me.Label454.Size = New System.Drawing.Size(72, 13)
        Me.Label454.TabIndex = 147
        Me.Label454.Text = "Measure Mod"
        Me.Label454.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label440
        '
        Me.Label440.AutoSize = True
        Me.Label440.Location = New System.Drawing.Point(27, 71)
        Me.Label440.Name = "Label440"
        Me.Label440.Size = New System.Drawing.Size(53, 13)
        Me.Label440.TabIndex = 138
        Me.Label440.Text = "Set Value"
        Me.Label440.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label442
        '
        Me.Label442.AutoSize = True
        Me.Label442.Location = New System.Drawing.Point(27, 143)
        Me.Label442.Name = "Label442"
        Me.Label442.Size = New System.Drawing.Size(30, 13)
        Me.Label442.TabIndex = 114
        Me.Label442.Text = "TMS"
        Me.Label442.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label443
        '
        Me.Label443.AutoSize = True
        Me.Label443.Location = New System.Drawing.Point(27, 108)
        Me.Label443.Name = "Label443"
        Me.Label443.Size = New System.Drawing.Size(60, 13)
        Me.Label443.TabIndex = 110
        Me.Label443.Text = "Time Delay"
        Me.Label443.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox118
        '
        Me.ComboBox118.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox118.FormattingEnabled = True
        Me.ComboBox118.Items.AddRange(New Object() {"Disable", "DT", "IEC S"})
        Me.ComboBox118.Location = New System.Drawing.Point(136, 23)
        Me.ComboBox118.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox118.Name = "ComboBox118"
        Me.ComboBox118.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox118.TabIndex = 0
        '
        'Label444
        '
        Me.Label444.AutoSize = True
        Me.Label444.Location = New System.Drawing.Point(28, 26)
        Me.Label444.Name = "Label444"
        Me.Label444.Size = New System.Drawing.Size(53, 13)
        Me.Label444.TabIndex = 7
        Me.Label444.Text = "Functions"
        Me.Label444.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox59
        '
        Me.GroupBox59.Controls.Add(Me.Label432)
        Me.GroupBox59.Controls.Add(Me.Label433)
        Me.GroupBox59.Controls.Add(Me.NumericUpDown219)
        Me.GroupBox59.Controls.Add(Me.TrackBar219)
        Me.GroupBox59.Controls.Add(Me.ComboBox115)
        Me.GroupBox59.Controls.Add(Me.Label434)
        Me.GroupBox59.Controls.Add(Me.Label435)
        Me.GroupBox59.Controls.Add(Me.NumericUpDown220)
        Me.GroupBox59.Controls.Add(Me.TrackBar220)
        Me.GroupBox59.Controls.Add(Me.Label436)
        Me.GroupBox59.Controls.Add(Me.ComboBox116)
        Me.GroupBox59.Controls.Add(Me.Label437)
        Me.GroupBox59.Location = New System.Drawing.Point(543, 12)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(530, 209)
        Me.GroupBox59.TabIndex = 3
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "V<<  CONFIGURATIONS"
        '
        'Label432
        '
        Me.Label432.AutoSize = True
        Me.Label432.Location = New System.Drawing.Point(487, 105)
        Me.Label432.Name = "Label432"
        Me.Label432.Size = New System.Drawing.Size(24, 13)
        Me.Label432.TabIndex = 140
        Me.Label432.Text = "sec"
        Me.Label432.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label433
        '
        Me.Label433.AutoSize = True
        Me.Label433.Location = New System.Drawing.Point(27, 71)
        Me.Label433.Name = "Label433"
        Me.Label433.Size = New System.Drawing.Size(53, 13)
        Me.Label433.TabIndex = 138
        Me.Label433.Text = "Set Value"
        Me.Label433.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown219
        '
        Me.NumericUpDown219.DecimalPlaces = 2
        Me.NumericUpDown219.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown219.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown219.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown219.Name = "NumericUpDown219"
        Me.NumericUpDown219.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown219.TabIndex = 137
        Me.NumericUpDown219.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown219.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TrackBar219
        '
        Me.TrackBar219.AutoSize = False
        Me.TrackBar219.BackColor = System.Drawing.Color.White
        Me.TrackBar219.LargeChange = 100
        Me.TrackBar219.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar219.Maximum = 120
        Me.TrackBar219.Minimum = 10
        Me.TrackBar219.Name = "TrackBar219"
        Me.TrackBar219.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar219.TabIndex = 136
        Me.TrackBar219.TickFrequency = 5
        Me.TrackBar219.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar219.Value = 10
        '
        'ComboBox115
        '
        Me.ComboBox115.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox115.FormattingEnabled = True
        Me.ComboBox115.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox115.Location = New System.Drawing.Point(133, 143)
        Me.ComboBox115.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox115.Name = "ComboBox115"
        Me.ComboBox115.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox115.TabIndex = 134
        '
        'Label434
        '
        Me.Label434.AutoSize = True
        Me.Label434.Location = New System.Drawing.Point(28, 148)
        Me.Label434.Name = "Label434"
        Me.Label434.Size = New System.Drawing.Size(26, 13)
        Me.Label434.TabIndex = 135
        Me.Label434.Text = "INH"
        Me.Label434.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label435
        '
        Me.Label435.AutoSize = True
        Me.Label435.Location = New System.Drawing.Point(27, 108)
        Me.Label435.Name = "Label435"
        Me.Label435.Size = New System.Drawing.Size(60, 13)
        Me.Label435.TabIndex = 110
        Me.Label435.Text = "Time Delay"
        Me.Label435.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown220
        '
        Me.NumericUpDown220.DecimalPlaces = 2
        Me.NumericUpDown220.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown220.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown220.Name = "NumericUpDown220"
        Me.NumericUpDown220.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown220.TabIndex = 109
        Me.NumericUpDown220.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar220
        '
        Me.TrackBar220.AutoSize = False
        Me.TrackBar220.BackColor = System.Drawing.Color.White
        Me.TrackBar220.LargeChange = 100
        Me.TrackBar220.Location = New System.Drawing.Point(130, 103)
        Me.TrackBar220.Maximum = 10000
        Me.TrackBar220.Name = "TrackBar220"
        Me.TrackBar220.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar220.TabIndex = 108
        Me.TrackBar220.TickFrequency = 5
        Me.TrackBar220.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label436
        '
        Me.Label436.AutoSize = True
        Me.Label436.Location = New System.Drawing.Point(487, 71)
        Me.Label436.Name = "Label436"
        Me.Label436.Size = New System.Drawing.Size(14, 13)
        Me.Label436.TabIndex = 111
        Me.Label436.Text = "V"
        Me.Label436.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox116
        '
        Me.ComboBox116.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox116.FormattingEnabled = True
        Me.ComboBox116.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox116.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox116.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox116.Name = "ComboBox116"
        Me.ComboBox116.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox116.TabIndex = 0
        '
        'Label437
        '
        Me.Label437.AutoSize = True
        Me.Label437.Location = New System.Drawing.Point(28, 26)
        Me.Label437.Name = "Label437"
        Me.Label437.Size = New System.Drawing.Size(53, 13)
        Me.Label437.TabIndex = 7
        Me.Label437.Text = "Functions"
        Me.Label437.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.ComboBox122)
        Me.GroupBox58.Controls.Add(Me.Label452)
        Me.GroupBox58.Controls.Add(Me.ComboBox121)
        Me.GroupBox58.Controls.Add(Me.Label451)
        Me.GroupBox58.Controls.Add(Me.NumericUpDown216)
        Me.GroupBox58.Controls.Add(Me.Label425)
        Me.GroupBox58.Controls.Add(Me.Label426)
        Me.GroupBox58.Controls.Add(Me.Label427)
        Me.GroupBox58.Controls.Add(Me.NumericUpDown217)
        Me.GroupBox58.Controls.Add(Me.TrackBar216)
        Me.GroupBox58.Controls.Add(Me.ComboBox113)
        Me.GroupBox58.Controls.Add(Me.Label428)
        Me.GroupBox58.Controls.Add(Me.Label429)
        Me.GroupBox58.Controls.Add(Me.TrackBar217)
        Me.GroupBox58.Controls.Add(Me.Label430)
        Me.GroupBox58.Controls.Add(Me.NumericUpDown218)
        Me.GroupBox58.Controls.Add(Me.TrackBar218)
        Me.GroupBox58.Controls.Add(Me.ComboBox114)
        Me.GroupBox58.Controls.Add(Me.Label431)
        Me.GroupBox58.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Size = New System.Drawing.Size(530, 287)
        Me.GroupBox58.TabIndex = 2
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "V<  CONFIGURATIONS"
        '
        'ComboBox122
        '
        Me.ComboBox122.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox122.FormattingEnabled = True
        Me.ComboBox122.Items.AddRange(New Object() {"Any", "Three"})
        Me.ComboBox122.Location = New System.Drawing.Point(133, 256)
        Me.ComboBox122.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox122.Name = "ComboBox122"
        Me.ComboBox122.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox122.TabIndex = 144
        '
        'Label452
        '
        Me.Label452.AutoSize = True
        Me.Label452.Location = New System.Drawing.Point(28, 256)
        Me.Label452.Name = "Label452"
        Me.Label452.Size = New System.Drawing.Size(69, 13)
        Me.Label452.TabIndex = 145
        Me.Label452.Text = "Operate Mod"
        Me.Label452.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox121
        '
        Me.ComboBox121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox121.FormattingEnabled = True
        Me.ComboBox121.Items.AddRange(New Object() {"P-P", "P-N"})
        Me.ComboBox121.Location = New System.Drawing.Point(136, 213)
        Me.ComboBox121.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox121.Name = "ComboBox121"
        Me.ComboBox121.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox121.TabIndex = 142
        '
        'Label451
        '
        Me.Label451.AutoSize = True
        Me.Label451.Location = New System.Drawing.Point(31, 215)
        Me.Label451.Name = "Label451"
        Me.Label451.Size = New System.Drawing.Size(72, 13)
        Me.Label451.TabIndex = 143
        Me.Label451.Text = "Measure Mod"
        Me.Label451.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown216
        '
        Me.NumericUpDown216.DecimalPlaces = 2
        Me.NumericUpDown216.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown216.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown216.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown216.Name = "NumericUpDown216"
        Me.NumericUpDown216.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown216.TabIndex = 141
        Me.NumericUpDown216.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    End Sub


End Class
End Namespace
