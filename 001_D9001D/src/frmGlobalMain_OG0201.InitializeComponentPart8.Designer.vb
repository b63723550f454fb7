Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'NumericUpDown216
        '
        Me.NumericUpDown216.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label425
        '
        Me.Label425.AutoSize = True
        Me.Label425.Location = New System.Drawing.Point(490, 68)
        Me.Label425.Name = "Label425"
        Me.Label425.Size = New System.Drawing.Size(14, 13)
        Me.Label425.TabIndex = 140
        Me.Label425.Text = "V"
        Me.Label425.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label426
        '
        Me.Label426.AutoSize = True
        Me.Label426.Location = New System.Drawing.Point(490, 108)
        Me.Label426.Name = "Label426"
        Me.Label426.Size = New System.Drawing.Size(24, 13)
        Me.Label426.TabIndex = 139
        Me.Label426.Text = "sec"
        Me.Label426.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label427
        '
        Me.Label427.AutoSize = True
        Me.Label427.Location = New System.Drawing.Point(27, 71)
        Me.Label427.Name = "Label427"
        Me.Label427.Size = New System.Drawing.Size(53, 13)
        Me.Label427.TabIndex = 138
        Me.Label427.Text = "Set Value"
        Me.Label427.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown217
        '
        Me.NumericUpDown217.DecimalPlaces = 2
        Me.NumericUpDown217.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown217.Location = New System.Drawing.Point(400, 136)
        Me.NumericUpDown217.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown217.Name = "NumericUpDown217"
        Me.NumericUpDown217.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown217.TabIndex = 137
        Me.NumericUpDown217.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown217.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'TrackBar216
        '
        Me.TrackBar216.AutoSize = False
        Me.TrackBar216.BackColor = System.Drawing.Color.White
        Me.TrackBar216.LargeChange = 100
        Me.TrackBar216.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar216.Maximum = 120
        Me.TrackBar216.Minimum = 10
        Me.TrackBar216.Name = "TrackBar216"
        Me.TrackBar216.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar216.TabIndex = 136
        Me.TrackBar216.TickFrequency = 5
        Me.TrackBar216.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar216.Value = 10
        '
        'ComboBox113
        '
        Me.ComboBox113.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox113.FormattingEnabled = True
        Me.ComboBox113.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox113.Location = New System.Drawing.Point(136, 177)
        Me.ComboBox113.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox113.Name = "ComboBox113"
        Me.ComboBox113.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox113.TabIndex = 134
        '
        'Label428
        '
        Me.Label428.AutoSize = True
        Me.Label428.Location = New System.Drawing.Point(31, 180)
        Me.Label428.Name = "Label428"
        Me.Label428.Size = New System.Drawing.Size(26, 13)
        Me.Label428.TabIndex = 135
        Me.Label428.Text = "INH"
        Me.Label428.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label429
        '
        Me.Label429.AutoSize = True
        Me.Label429.Location = New System.Drawing.Point(27, 143)
        Me.Label429.Name = "Label429"
        Me.Label429.Size = New System.Drawing.Size(30, 13)
        Me.Label429.TabIndex = 114
        Me.Label429.Text = "TMS"
        Me.Label429.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackBar217
        '
        Me.TrackBar217.AutoSize = False
        Me.TrackBar217.BackColor = System.Drawing.Color.White
        Me.TrackBar217.LargeChange = 100
        Me.TrackBar217.Location = New System.Drawing.Point(131, 136)
        Me.TrackBar217.Maximum = 1000
        Me.TrackBar217.Minimum = 5
        Me.TrackBar217.Name = "TrackBar217"
        Me.TrackBar217.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar217.TabIndex = 112
        Me.TrackBar217.TickFrequency = 5
        Me.TrackBar217.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar217.Value = 25
        '
        'Label430
        '
        Me.Label430.AutoSize = True
        Me.Label430.Location = New System.Drawing.Point(27, 108)
        Me.Label430.Name = "Label430"
        Me.Label430.Size = New System.Drawing.Size(60, 13)
        Me.Label430.TabIndex = 110
        Me.Label430.Text = "Time Delay"
        Me.Label430.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown218
        '
        Me.NumericUpDown218.DecimalPlaces = 2
        Me.NumericUpDown218.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown218.Location = New System.Drawing.Point(400, 107)
        Me.NumericUpDown218.Name = "NumericUpDown218"
        Me.NumericUpDown218.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown218.TabIndex = 109
        Me.NumericUpDown218.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar218
        '
        Me.TrackBar218.AutoSize = False
        Me.TrackBar218.BackColor = System.Drawing.Color.White
        Me.TrackBar218.LargeChange = 100
        Me.TrackBar218.Location = New System.Drawing.Point(131, 107)
        Me.TrackBar218.Maximum = 10000
        Me.TrackBar218.Name = "TrackBar218"
        Me.TrackBar218.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar218.TabIndex = 108
        Me.TrackBar218.TickFrequency = 5
        Me.TrackBar218.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ComboBox114
        '
        Me.ComboBox114.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox114.FormattingEnabled = True
        Me.ComboBox114.Items.AddRange(New Object() {"Disable", "DT", "IEC S"})
        Me.ComboBox114.Location = New System.Drawing.Point(136, 23)
        Me.ComboBox114.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox114.Name = "ComboBox114"
        Me.ComboBox114.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox114.TabIndex = 0
        '
        'Label431
        '
        Me.Label431.AutoSize = True
        Me.Label431.Location = New System.Drawing.Point(28, 26)
        Me.Label431.Name = "Label431"
        Me.Label431.Size = New System.Drawing.Size(53, 13)
        Me.Label431.TabIndex = 7
        Me.Label431.Text = "Functions"
        Me.Label431.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage45
        '
        Me.TabPage45.Controls.Add(Me.TabControl12)
        Me.TabPage45.Location = New System.Drawing.Point(4, 40)
        Me.TabPage45.Name = "TabPage45"
        Me.TabPage45.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage45.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage45.TabIndex = 13
        Me.TabPage45.Text = "(47)Negative Sequence OverVoltage"
        Me.TabPage45.UseVisualStyleBackColor = True
        '
        'TabControl12
        '
        Me.TabControl12.Controls.Add(Me.TabPage46)
        Me.TabControl12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl12.Location = New System.Drawing.Point(3, 3)
        Me.TabControl12.Name = "TabControl12"
        Me.TabControl12.SelectedIndex = 0
        Me.TabControl12.Size = New System.Drawing.Size(1128, 659)
        Me.TabControl12.TabIndex = 0
        '
        'TabPage46
        '
        Me.TabPage46.Controls.Add(Me.GroupBox70)
        Me.TabPage46.Location = New System.Drawing.Point(4, 22)
        Me.TabPage46.Name = "TabPage46"
        Me.TabPage46.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage46.Size = New System.Drawing.Size(1120, 633)
        Me.TabPage46.TabIndex = 0
        Me.TabPage46.Text = "Group A"
        Me.TabPage46.UseVisualStyleBackColor = True
        '
        'GroupBox70
        '
        Me.GroupBox70.Controls.Add(Me.Label441)
        Me.GroupBox70.Controls.Add(Me.Label447)
        Me.GroupBox70.Controls.Add(Me.NumericUpDown246)
        Me.GroupBox70.Controls.Add(Me.TrackBar246)
        Me.GroupBox70.Controls.Add(Me.Label457)
        Me.GroupBox70.Controls.Add(Me.NumericUpDown247)
        Me.GroupBox70.Controls.Add(Me.TrackBar247)
        Me.GroupBox70.Controls.Add(Me.Label466)
        Me.GroupBox70.Controls.Add(Me.ComboBox117)
        Me.GroupBox70.Controls.Add(Me.Label487)
        Me.GroupBox70.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox70.Name = "GroupBox70"
        Me.GroupBox70.Size = New System.Drawing.Size(530, 178)
        Me.GroupBox70.TabIndex = 6
        Me.GroupBox70.TabStop = False
        Me.GroupBox70.Text = "V2 > CONFIGURATIONS"
        '
        'Label441
        '
        Me.Label441.AutoSize = True
        Me.Label441.Location = New System.Drawing.Point(487, 105)
        Me.Label441.Name = "Label441"
        Me.Label441.Size = New System.Drawing.Size(24, 13)
        Me.Label441.TabIndex = 140
        Me.Label441.Text = "sec"
        Me.Label441.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label447
        '
        Me.Label447.AutoSize = True
        Me.Label447.Location = New System.Drawing.Point(27, 71)
        Me.Label447.Name = "Label447"
        Me.Label447.Size = New System.Drawing.Size(53, 13)
        Me.Label447.TabIndex = 138
        Me.Label447.Text = "Set Value"
        Me.Label447.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown246
        '
        Me.NumericUpDown246.DecimalPlaces = 2
        Me.NumericUpDown246.Location = New System.Drawing.Point(400, 66)
        Me.NumericUpDown246.Maximum = New Decimal(New Integer() {440, 0, 0, 0})
        Me.NumericUpDown246.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown246.Name = "NumericUpDown246"
        Me.NumericUpDown246.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown246.TabIndex = 137
        Me.NumericUpDown246.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown246.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar246
        '
        Me.TrackBar246.AutoSize = False
        Me.TrackBar246.BackColor = System.Drawing.Color.White
        Me.TrackBar246.LargeChange = 100
        Me.TrackBar246.Location = New System.Drawing.Point(130, 66)
        Me.TrackBar246.Maximum = 440
        Me.TrackBar246.Minimum = 1
        Me.TrackBar246.Name = "TrackBar246"
        Me.TrackBar246.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar246.TabIndex = 136
        Me.TrackBar246.TickFrequency = 5
        Me.TrackBar246.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar246.Value = 1
        '
        'Label457
        '
        Me.Label457.AutoSize = True
        Me.Label457.Location = New System.Drawing.Point(27, 108)
        Me.Label457.Name = "Label457"
        Me.Label457.Size = New System.Drawing.Size(60, 13)
        Me.Label457.TabIndex = 110
        Me.Label457.Text = "Time Delay"
        Me.Label457.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown247
        '
        Me.NumericUpDown247.DecimalPlaces = 2
        Me.NumericUpDown247.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown247.Location = New System.Drawing.Point(400, 103)
        Me.NumericUpDown247.Name = "NumericUpDown247"
        Me.NumericUpDown247.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown247.TabIndex = 109
        Me.NumericUpDown247.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown247.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'TrackBar247
        '
        Me.TrackBar247.AutoSize = False
        Me.TrackBar247.BackColor = System.Drawing.Color.White
        Me.TrackBar247.LargeChange = 100
        Me.TrackBar247.Location = New System.Drawing.Point(130, 103)
        Me.TrackBar247.Maximum = 10000
        Me.TrackBar247.Name = "TrackBar247"
        Me.TrackBar247.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar247.TabIndex = 108
        Me.TrackBar247.TickFrequency = 5
        Me.TrackBar247.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label466
        '
        Me.Label466.AutoSize = True
        Me.Label466.Location = New System.Drawing.Point(487, 71)
        Me.Label466.Name = "Label466"
        Me.Label466.Size = New System.Drawing.Size(14, 13)
        Me.Label466.TabIndex = 111
        Me.Label466.Text = "V"
        Me.Label466.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox117
        '
        Me.ComboBox117.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox117.FormattingEnabled = True
        Me.ComboBox117.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox117.Location = New System.Drawing.Point(133, 23)
        Me.ComboBox117.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox117.Name = "ComboBox117"
        Me.ComboBox117.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox117.TabIndex = 0
        '
        'Label487
        '
        Me.Label487.AutoSize = True
        Me.Label487.Location = New System.Drawing.Point(28, 26)
        Me.Label487.Name = "Label487"
        Me.Label487.Size = New System.Drawing.Size(53, 13)
        Me.Label487.TabIndex = 7
        Me.Label487.Text = "Functions"
        Me.Label487.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage49
        '
        Me.TabPage49.Controls.Add(Me.TabControl13)
        Me.TabPage49.Location = New System.Drawing.Point(4, 40)
        Me.TabPage49.Name = "TabPage49"
        Me.TabPage49.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage49.TabIndex = 14
        Me.TabPage49.Text = "(60FL) VT Supervision"
        Me.TabPage49.UseVisualStyleBackColor = True
        '
        'TabControl13
        '
        Me.TabControl13.Controls.Add(Me.TabPage50)
        Me.TabControl13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl13.Location = New System.Drawing.Point(0, 0)
        Me.TabControl13.Name = "TabControl13"
        Me.TabControl13.SelectedIndex = 0
        Me.TabControl13.Size = New System.Drawing.Size(1134, 665)
        Me.TabControl13.TabIndex = 2
        '
        'TabPage50
        '
        Me.TabPage50.Controls.Add(Me.GroupBox89)
        Me.TabPage50.Location = New System.Drawing.Point(4, 22)
        Me.TabPage50.Name = "TabPage50"
        Me.TabPage50.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage50.Size = New System.Drawing.Size(1126, 639)
        Me.TabPage50.TabIndex = 0
        Me.TabPage50.Text = "Group A"
        Me.TabPage50.UseVisualStyleBackColor = True
        '
        'GroupBox89
        '
        Me.GroupBox89.Controls.Add(Me.Label100)
        Me.GroupBox89.Controls.Add(Me.Label525)
        Me.GroupBox89.Controls.Add(Me.Label527)
        Me.GroupBox89.Controls.Add(Me.Label530)
        Me.GroupBox89.Controls.Add(Me.NumericUpDown285)
        Me.GroupBox89.Controls.Add(Me.TrackBar285)
        Me.GroupBox89.Controls.Add(Me.Label531)
        Me.GroupBox89.Controls.Add(Me.NumericUpDown286)
        Me.GroupBox89.Controls.Add(Me.TrackBar286)
        Me.GroupBox89.Controls.Add(Me.Label532)
        Me.GroupBox89.Controls.Add(Me.NumericUpDown287)
        Me.GroupBox89.Controls.Add(Me.TrackBar287)
        Me.GroupBox89.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox89.Name = "GroupBox89"
        Me.GroupBox89.Size = New System.Drawing.Size(530, 134)
        Me.GroupBox89.TabIndex = 6
        Me.GroupBox89.TabStop = False
        Me.GroupBox89.Text = "(60FL) VT Supervision"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(483, 29)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(20, 13)
        Me.Label100.TabIndex = 138
        Me.Label100.Text = "Vn"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label525
        '
        Me.Label525.AutoSize = True
        Me.Label525.Location = New System.Drawing.Point(483, 62)
        Me.Label525.Name = "Label525"
        Me.Label525.Size = New System.Drawing.Size(16, 13)
        Me.Label525.TabIndex = 137
        Me.Label525.Text = "In"
        Me.Label525.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label527
        '
        Me.Label527.AutoSize = True
        Me.Label527.Location = New System.Drawing.Point(483, 97)
        Me.Label527.Name = "Label527"
        Me.Label527.Size = New System.Drawing.Size(24, 13)
        Me.Label527.TabIndex = 133
        Me.Label527.Text = "sec"
        Me.Label527.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label530
        '
        Me.Label530.AutoSize = True
        Me.Label530.Location = New System.Drawing.Point(30, 64)
        Me.Label530.Name = "Label530"
        Me.Label530.Size = New System.Drawing.Size(60, 13)
        Me.Label530.TabIndex = 118
        Me.Label530.Text = "Current Set"
        Me.Label530.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown285
        '
        Me.NumericUpDown285.DecimalPlaces = 1
        Me.NumericUpDown285.Location = New System.Drawing.Point(403, 60)
        Me.NumericUpDown285.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown285.Name = "NumericUpDown285"
        Me.NumericUpDown285.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown285.TabIndex = 117
        Me.NumericUpDown285.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar285
        '
        Me.TrackBar285.AutoSize = False
        Me.TrackBar285.BackColor = System.Drawing.Color.White
        Me.TrackBar285.LargeChange = 100
        Me.TrackBar285.Location = New System.Drawing.Point(133, 60)
        Me.TrackBar285.Maximum = 2000
        Me.TrackBar285.Name = "TrackBar285"
        Me.TrackBar285.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar285.TabIndex = 116
        Me.TrackBar285.TickFrequency = 5
        Me.TrackBar285.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar285.Value = 1
        '
        'Label531
        '
        Me.Label531.AutoSize = True
        Me.Label531.Location = New System.Drawing.Point(30, 99)
        Me.Label531.Name = "Label531"
        Me.Label531.Size = New System.Drawing.Size(60, 13)
        Me.Label531.TabIndex = 114
        Me.Label531.Text = "Time Delay"
        Me.Label531.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown286
        '
        Me.NumericUpDown286.DecimalPlaces = 2
        Me.NumericUpDown286.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown286.Location = New System.Drawing.Point(403, 95)
        Me.NumericUpDown286.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDown286.Minimum = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.NumericUpDown286.Name = "NumericUpDown286"
        Me.NumericUpDown286.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown286.TabIndex = 113
        Me.NumericUpDown286.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown286.Value = New Decimal(New Integer() {2, 0, 0, 131072})
        '
        'TrackBar286
        '
        Me.TrackBar286.AutoSize = False
        Me.TrackBar286.BackColor = System.Drawing.Color.White
        Me.TrackBar286.LargeChange = 100
        Me.TrackBar286.Location = New System.Drawing.Point(133, 95)
        Me.TrackBar286.Maximum = 60000
        Me.TrackBar286.Minimum = 2
        Me.TrackBar286.Name = "TrackBar286"
        Me.TrackBar286.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar286.TabIndex = 112
        Me.TrackBar286.TickFrequency = 5
        Me.TrackBar286.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar286.Value = 5
        '
        'Label532
        '
        Me.Label532.AutoSize = True
        Me.Label532.Location = New System.Drawing.Point(30, 30)
        Me.Label532.Name = "Label532"
        Me.Label532.Size = New System.Drawing.Size(62, 13)
        Me.Label532.TabIndex = 110
        Me.Label532.Text = "Voltage Set"
        Me.Label532.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown287
        '
        Me.NumericUpDown287.DecimalPlaces = 1
        Me.NumericUpDown287.Location = New System.Drawing.Point(403, 26)
        Me.NumericUpDown287.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown287.Name = "NumericUpDown287"
        Me.NumericUpDown287.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown287.TabIndex = 109
        Me.NumericUpDown287.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar287
        '
        Me.TrackBar287.AutoSize = False
        Me.TrackBar287.BackColor = System.Drawing.Color.White
        Me.TrackBar287.LargeChange = 100
        Me.TrackBar287.Location = New System.Drawing.Point(133, 26)
        Me.TrackBar287.Maximum = 2000
        Me.TrackBar287.Name = "TrackBar287"
        Me.TrackBar287.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar287.TabIndex = 108
        Me.TrackBar287.TickFrequency = 5
        Me.TrackBar287.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox6)
        Me.TabPage9.Controls.Add(Me.GroupBox5)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage9.TabIndex = 15
        Me.TabPage9.Text = "(67N IEF) Intermittent Earth Fault"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown22)
        Me.GroupBox6.Controls.Add(Me.TrackBar22)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown23)
        Me.GroupBox6.Controls.Add(Me.TrackBar23)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown24)
        Me.GroupBox6.Controls.Add(Me.TrackBar24)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.ComboBox10)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown25)
        Me.GroupBox6.Controls.Add(Me.TrackBar25)
        Me.GroupBox6.Location = New System.Drawing.Point(562, 20)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(530, 224)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "67N IEF >>"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(483, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 13)
        Me.Label33.TabIndex = 131
        Me.Label33.Text = "In"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(29, 142)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(42, 13)
        Me.Label36.TabIndex = 129
        Me.Label36.Text = "Rst Chr"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown22
        '
        Me.NumericUpDown22.Location = New System.Drawing.Point(402, 138)
        Me.NumericUpDown22.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.NumericUpDown22.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown22.TabIndex = 128
        Me.NumericUpDown22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown22.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar22
        '
        Me.TrackBar22.AutoSize = False
        Me.TrackBar22.BackColor = System.Drawing.Color.White
        Me.TrackBar22.LargeChange = 100
        Me.TrackBar22.Location = New System.Drawing.Point(132, 138)
        Me.TrackBar22.Maximum = 100
        Me.TrackBar22.Minimum = 1
        Me.TrackBar22.Name = "TrackBar22"
        Me.TrackBar22.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar22.TabIndex = 127
        Me.TrackBar22.TickFrequency = 5
        Me.TrackBar22.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar22.Value = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(483, 104)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 13)
        Me.Label37.TabIndex = 126
        Me.Label37.Text = "sec"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown23
        '
        Me.NumericUpDown23.DecimalPlaces = 2
        Me.NumericUpDown23.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown23.Location = New System.Drawing.Point(403, 100)
        Me.NumericUpDown23.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown23.Name = "NumericUpDown23"
        Me.NumericUpDown23.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown23.TabIndex = 125
        Me.NumericUpDown23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar23
        '
        Me.TrackBar23.AutoSize = False
        Me.TrackBar23.BackColor = System.Drawing.Color.White
        Me.TrackBar23.LargeChange = 100
        Me.TrackBar23.Location = New System.Drawing.Point(133, 100)
        Me.TrackBar23.Maximum = 20000
        Me.TrackBar23.Name = "TrackBar23"
        Me.TrackBar23.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar23.TabIndex = 124
        Me.TrackBar23.TickFrequency = 5
        Me.TrackBar23.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(30, 178)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(43, 13)
        Me.Label38.TabIndex = 121
        Me.Label38.Text = "Rst Tim"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(30, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 13)
        Me.Label39.TabIndex = 118
        Me.Label39.Text = "Delay"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown24
        '
        Me.NumericUpDown24.DecimalPlaces = 2
        Me.NumericUpDown24.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown24.Location = New System.Drawing.Point(403, 174)
        Me.NumericUpDown24.Name = "NumericUpDown24"
        Me.NumericUpDown24.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown24.TabIndex = 120
        Me.NumericUpDown24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown24.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar24
        '
        Me.TrackBar24.AutoSize = False
        Me.TrackBar24.BackColor = System.Drawing.Color.White
        Me.TrackBar24.LargeChange = 100
        Me.TrackBar24.Location = New System.Drawing.Point(133, 174)
        Me.TrackBar24.Maximum = 10000
        Me.TrackBar24.Name = "TrackBar24"
        Me.TrackBar24.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar24.TabIndex = 119
        Me.TrackBar24.TickFrequency = 5
        Me.TrackBar24.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar24.Value = 5
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(483, 176)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 13)
        Me.Label40.TabIndex = 122
        Me.Label40.Text = "sec"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox10.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox10.TabIndex = 112
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(30, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 13)
        Me.Label41.TabIndex = 113
        Me.Label41.Text = "Function"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(30, 65)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 13)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "Set Val"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown25
        '
        Me.NumericUpDown25.DecimalPlaces = 2
        Me.NumericUpDown25.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown25.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown25.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown25.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown25.Name = "NumericUpDown25"
        Me.NumericUpDown25.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown25.TabIndex = 115
        Me.NumericUpDown25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown25.Value = New Decimal(New Integer() {20, 0, 0, 131072})
        '
        'TrackBar25
        '
        Me.TrackBar25.AutoSize = False
        Me.TrackBar25.BackColor = System.Drawing.Color.White
        Me.TrackBar25.LargeChange = 100
        Me.TrackBar25.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar25.Maximum = 400
        Me.TrackBar25.Minimum = 8
        Me.TrackBar25.Name = "TrackBar25"
        Me.TrackBar25.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar25.TabIndex = 114
        Me.TrackBar25.TickFrequency = 5
        Me.TrackBar25.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar25.Value = 8
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown21)
        Me.GroupBox5.Controls.Add(Me.TrackBar21)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown18)
        Me.GroupBox5.Controls.Add(Me.TrackBar18)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown19)
        Me.GroupBox5.Controls.Add(Me.TrackBar19)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.ComboBox9)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown20)
        Me.GroupBox5.Controls.Add(Me.TrackBar20)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(530, 224)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "67N IEF >"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(483, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 13)
        Me.Label35.TabIndex = 131
        Me.Label35.Text = "In"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(29, 142)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 129
        Me.Label34.Text = "Rst Chr"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown21
        '
        Me.NumericUpDown21.Location = New System.Drawing.Point(402, 138)
        Me.NumericUpDown21.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown21.Name = "NumericUpDown21"
        Me.NumericUpDown21.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown21.TabIndex = 128
        Me.NumericUpDown21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown21.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar21
        '
        Me.TrackBar21.AutoSize = False
        Me.TrackBar21.BackColor = System.Drawing.Color.White
        Me.TrackBar21.LargeChange = 100
        Me.TrackBar21.Location = New System.Drawing.Point(132, 138)
        Me.TrackBar21.Maximum = 100
        Me.TrackBar21.Minimum = 1
        Me.TrackBar21.Name = "TrackBar21"
        Me.TrackBar21.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar21.TabIndex = 127
        Me.TrackBar21.TickFrequency = 5
        Me.TrackBar21.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar21.Value = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(483, 104)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 13)
        Me.Label27.TabIndex = 126
        Me.Label27.Text = "sec"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown18
        '
        Me.NumericUpDown18.DecimalPlaces = 2
        Me.NumericUpDown18.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown18.Location = New System.Drawing.Point(403, 100)
        Me.NumericUpDown18.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.NumericUpDown18.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown18.TabIndex = 125
        Me.NumericUpDown18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar18
        '
        Me.TrackBar18.AutoSize = False
        Me.TrackBar18.BackColor = System.Drawing.Color.White
        Me.TrackBar18.LargeChange = 100
        Me.TrackBar18.Location = New System.Drawing.Point(133, 100)
        Me.TrackBar18.Maximum = 20000
        Me.TrackBar18.Name = "TrackBar18"
        Me.TrackBar18.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar18.TabIndex = 124
        Me.TrackBar18.TickFrequency = 5
        Me.TrackBar18.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(30, 178)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 13)
        Me.Label28.TabIndex = 121
        Me.Label28.Text = "Rst Tim"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 100)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 118
        Me.Label29.Text = "Delay"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown19
        '
        Me.NumericUpDown19.DecimalPlaces = 2
        Me.NumericUpDown19.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown19.Location = New System.Drawing.Point(403, 174)
        Me.NumericUpDown19.Name = "NumericUpDown19"
        Me.NumericUpDown19.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown19.TabIndex = 120
        Me.NumericUpDown19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown19.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar19
        '
        Me.TrackBar19.AutoSize = False
        Me.TrackBar19.BackColor = System.Drawing.Color.White
        Me.TrackBar19.LargeChange = 100
        Me.TrackBar19.Location = New System.Drawing.Point(133, 174)
        Me.TrackBar19.Maximum = 10000
        Me.TrackBar19.Name = "TrackBar19"
        Me.TrackBar19.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar19.TabIndex = 119
        Me.TrackBar19.TickFrequency = 5
        Me.TrackBar19.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar19.Value = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(483, 176)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 13)
        Me.Label30.TabIndex = 122
        Me.Label30.Text = "sec"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox9.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox9.TabIndex = 112
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(30, 30)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 13)
        Me.Label31.TabIndex = 113
        Me.Label31.Text = "Function"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(30, 65)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 13)
        Me.Label32.TabIndex = 116
        Me.Label32.Text = "Set Val"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown20
        '
        Me.NumericUpDown20.DecimalPlaces = 2
        Me.NumericUpDown20.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown20.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown20.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown20.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.NumericUpDown20.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown20.TabIndex = 115
        Me.NumericUpDown20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown20.Value = New Decimal(New Integer() {20, 0, 0, 131072})
        '
        'TrackBar20
        '
        Me.TrackBar20.AutoSize = False
        Me.TrackBar20.BackColor = System.Drawing.Color.White
        Me.TrackBar20.LargeChange = 100
        Me.TrackBar20.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar20.Maximum = 400
        Me.TrackBar20.Minimum = 8
        Me.TrackBar20.Name = "TrackBar20"
        Me.TrackBar20.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar20.TabIndex = 114
        Me.TrackBar20.TickFrequency = 5
        Me.TrackBar20.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar20.Value = 8
        '
        'Pnl_Scada
        '
        Me.Pnl_Scada.Controls.Add(Me.Tab_Scada)
        Me.Pnl_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Scada.Name = "Pnl_Scada"
        Me.Pnl_Scada.Size = New System.Drawing.Size(1142, 709)
        Me.Pnl_Scada.TabIndex = 1
        '
        'Tab_Scada
        '
        Me.Tab_Scada.Controls.Add(Me.TabPg_General)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Alarms)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Counters)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Eventlog)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Matrix)
        Me.Tab_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Scada.Name = "Tab_Scada"
        Me.Tab_Scada.SelectedIndex = 0
        Me.Tab_Scada.Size = New System.Drawing.Size(1142, 709)
        Me.Tab_Scada.TabIndex = 0
        '
        'TabPg_General
        '
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TabPg_General.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_General.Controls.Add(Me.Label665)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_Cur2)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_Cur2)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_P)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_Q)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_Cur)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_FrqNCur)
    End Sub

End Class
End Namespace
