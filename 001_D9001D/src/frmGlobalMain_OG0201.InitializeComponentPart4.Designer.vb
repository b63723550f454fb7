Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponentPart4()
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ComboBox55.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox55.FormattingEnabled = True
        Me.ComboBox55.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox55.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox55.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox55.Name = "ComboBox55"
        Me.ComboBox55.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox55.TabIndex = 112
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(30, 30)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(85, 13)
        Me.Label181.TabIndex = 113
        Me.Label181.Text = "IN1>3 Functions"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(30, 65)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(91, 13)
        Me.Label182.TabIndex = 116
        Me.Label182.Text = "IN1>3 Current (In)"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown94
        '
        Me.NumericUpDown94.DecimalPlaces = 2
        Me.NumericUpDown94.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown94.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown94.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown94.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown94.Name = "NumericUpDown94"
        Me.NumericUpDown94.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown94.TabIndex = 115
        Me.NumericUpDown94.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown94.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar94
        '
        Me.TrackBar94.AutoSize = False
        Me.TrackBar94.BackColor = System.Drawing.Color.White
        Me.TrackBar94.LargeChange = 100
        Me.TrackBar94.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar94.Maximum = 4000
        Me.TrackBar94.Minimum = 8
        Me.TrackBar94.Name = "TrackBar94"
        Me.TrackBar94.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar94.TabIndex = 114
        Me.TrackBar94.TickFrequency = 5
        Me.TrackBar94.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar94.Value = 8
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label177)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown92)
        Me.GroupBox22.Controls.Add(Me.TrackBar92)
        Me.GroupBox22.Controls.Add(Me.Label176)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown91)
        Me.GroupBox22.Controls.Add(Me.TrackBar91)
        Me.GroupBox22.Controls.Add(Me.Label164)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown84)
        Me.GroupBox22.Controls.Add(Me.TrackBar84)
        Me.GroupBox22.Controls.Add(Me.Label165)
        Me.GroupBox22.Controls.Add(Me.ComboBox51)
        Me.GroupBox22.Controls.Add(Me.Label166)
        Me.GroupBox22.Controls.Add(Me.Label167)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown85)
        Me.GroupBox22.Controls.Add(Me.TrackBar85)
        Me.GroupBox22.Controls.Add(Me.Label168)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown86)
        Me.GroupBox22.Controls.Add(Me.TrackBar86)
        Me.GroupBox22.Controls.Add(Me.Label169)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown87)
        Me.GroupBox22.Controls.Add(Me.TrackBar87)
        Me.GroupBox22.Controls.Add(Me.Label170)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown88)
        Me.GroupBox22.Controls.Add(Me.TrackBar88)
        Me.GroupBox22.Controls.Add(Me.Label171)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown89)
        Me.GroupBox22.Controls.Add(Me.TrackBar89)
        Me.GroupBox22.Controls.Add(Me.Label172)
        Me.GroupBox22.Controls.Add(Me.ComboBox53)
        Me.GroupBox22.Controls.Add(Me.Label174)
        Me.GroupBox22.Controls.Add(Me.Label175)
        Me.GroupBox22.Controls.Add(Me.NumericUpDown90)
        Me.GroupBox22.Controls.Add(Me.TrackBar90)
        Me.GroupBox22.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(530, 461)
        Me.GroupBox22.TabIndex = 1
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "IN1> CONFIGURATIONS"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(30, 100)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(61, 13)
        Me.Label177.TabIndex = 139
        Me.Label177.Text = "IN1>1 Idgis"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown92
        '
        Me.NumericUpDown92.DecimalPlaces = 1
        Me.NumericUpDown92.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown92.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown92.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown92.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown92.Name = "NumericUpDown92"
        Me.NumericUpDown92.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown92.TabIndex = 138
        Me.NumericUpDown92.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown92.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar92
        '
        Me.TrackBar92.AutoSize = False
        Me.TrackBar92.BackColor = System.Drawing.Color.White
        Me.TrackBar92.LargeChange = 100
        Me.TrackBar92.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar92.Maximum = 40
        Me.TrackBar92.Minimum = 10
        Me.TrackBar92.Name = "TrackBar92"
        Me.TrackBar92.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar92.TabIndex = 137
        Me.TrackBar92.TickFrequency = 5
        Me.TrackBar92.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar92.Value = 10
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(30, 275)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(84, 13)
        Me.Label176.TabIndex = 136
        Me.Label176.Text = "IN1>1 IDG Time"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown91
        '
        Me.NumericUpDown91.DecimalPlaces = 2
        Me.NumericUpDown91.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown91.Location = New System.Drawing.Point(403, 271)
        Me.NumericUpDown91.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown91.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown91.Name = "NumericUpDown91"
        Me.NumericUpDown91.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown91.TabIndex = 135
        Me.NumericUpDown91.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown91.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar91
        '
        Me.TrackBar91.AutoSize = False
        Me.TrackBar91.BackColor = System.Drawing.Color.White
        Me.TrackBar91.LargeChange = 100
        Me.TrackBar91.Location = New System.Drawing.Point(133, 271)
        Me.TrackBar91.Maximum = 200
        Me.TrackBar91.Minimum = 100
        Me.TrackBar91.Name = "TrackBar91"
        Me.TrackBar91.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar91.TabIndex = 134
        Me.TrackBar91.TickFrequency = 5
        Me.TrackBar91.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar91.Value = 100
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(30, 380)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(70, 13)
        Me.Label164.TabIndex = 132
        Me.Label164.Text = "IN1>1 tReset"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown84
        '
        Me.NumericUpDown84.DecimalPlaces = 2
        Me.NumericUpDown84.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown84.Location = New System.Drawing.Point(403, 376)
        Me.NumericUpDown84.Name = "NumericUpDown84"
        Me.NumericUpDown84.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown84.TabIndex = 131
        Me.NumericUpDown84.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar84
        '
        Me.TrackBar84.AutoSize = False
        Me.TrackBar84.BackColor = System.Drawing.Color.White
        Me.TrackBar84.LargeChange = 100
        Me.TrackBar84.Location = New System.Drawing.Point(133, 376)
        Me.TrackBar84.Maximum = 10000
        Me.TrackBar84.Name = "TrackBar84"
        Me.TrackBar84.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar84.TabIndex = 130
        Me.TrackBar84.TickFrequency = 5
        Me.TrackBar84.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(483, 378)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(24, 13)
        Me.Label165.TabIndex = 133
        Me.Label165.Text = "sec"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox51
        '
        Me.ComboBox51.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox51.FormattingEnabled = True
        Me.ComboBox51.Items.AddRange(New Object() {"DT", "Inverse"})
        Me.ComboBox51.Location = New System.Drawing.Point(135, 340)
        Me.ComboBox51.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox51.Name = "ComboBox51"
        Me.ComboBox51.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox51.TabIndex = 128
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(30, 345)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(92, 13)
        Me.Label166.TabIndex = 129
        Me.Label166.Text = "IN1>1 Reset Char"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(30, 310)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(85, 13)
        Me.Label167.TabIndex = 126
        Me.Label167.Text = "IN1>1 DT Adder"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown85
        '
        Me.NumericUpDown85.DecimalPlaces = 2
        Me.NumericUpDown85.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown85.Location = New System.Drawing.Point(403, 306)
        Me.NumericUpDown85.Name = "NumericUpDown85"
        Me.NumericUpDown85.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown85.TabIndex = 125
        Me.NumericUpDown85.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar85
        '
        Me.TrackBar85.AutoSize = False
        Me.TrackBar85.BackColor = System.Drawing.Color.White
        Me.TrackBar85.LargeChange = 100
        Me.TrackBar85.Location = New System.Drawing.Point(133, 306)
        Me.TrackBar85.Maximum = 10000
        Me.TrackBar85.Name = "TrackBar85"
        Me.TrackBar85.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar85.TabIndex = 124
        Me.TrackBar85.TickFrequency = 5
        Me.TrackBar85.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(30, 240)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(66, 13)
        Me.Label168.TabIndex = 122
        Me.Label168.Text = "IN1>1 K (RI)"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown86
        '
        Me.NumericUpDown86.DecimalPlaces = 2
        Me.NumericUpDown86.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown86.Location = New System.Drawing.Point(403, 236)
        Me.NumericUpDown86.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown86.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown86.Name = "NumericUpDown86"
        Me.NumericUpDown86.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown86.TabIndex = 121
        Me.NumericUpDown86.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown86.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'TrackBar86
        '
        Me.TrackBar86.AutoSize = False
        Me.TrackBar86.BackColor = System.Drawing.Color.White
        Me.TrackBar86.LargeChange = 100
        Me.TrackBar86.Location = New System.Drawing.Point(133, 236)
        Me.TrackBar86.Maximum = 1000
        Me.TrackBar86.Minimum = 10
        Me.TrackBar86.Name = "TrackBar86"
        Me.TrackBar86.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar86.TabIndex = 120
        Me.TrackBar86.TickFrequency = 5
        Me.TrackBar86.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar86.Value = 10
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(30, 205)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(83, 13)
        Me.Label169.TabIndex = 118
        Me.Label169.Text = "IN1>1 Time Dial"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown87
        '
        Me.NumericUpDown87.DecimalPlaces = 2
        Me.NumericUpDown87.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown87.Location = New System.Drawing.Point(403, 201)
        Me.NumericUpDown87.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown87.Name = "NumericUpDown87"
        Me.NumericUpDown87.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown87.TabIndex = 117
        Me.NumericUpDown87.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown87.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'TrackBar87
        '
        Me.TrackBar87.AutoSize = False
        Me.TrackBar87.BackColor = System.Drawing.Color.White
        Me.TrackBar87.LargeChange = 100
        Me.TrackBar87.Location = New System.Drawing.Point(133, 201)
        Me.TrackBar87.Maximum = 10000
        Me.TrackBar87.Minimum = 1
        Me.TrackBar87.Name = "TrackBar87"
        Me.TrackBar87.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar87.TabIndex = 116
        Me.TrackBar87.TickFrequency = 5
        Me.TrackBar87.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar87.Value = 1
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(30, 170)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(62, 13)
        Me.Label170.TabIndex = 114
        Me.Label170.Text = "IN1>1 TMS"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown88
        '
        Me.NumericUpDown88.DecimalPlaces = 3
        Me.NumericUpDown88.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown88.Location = New System.Drawing.Point(403, 166)
        Me.NumericUpDown88.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.NumericUpDown88.Minimum = New Decimal(New Integer() {25, 0, 0, 196608})
        Me.NumericUpDown88.Name = "NumericUpDown88"
        Me.NumericUpDown88.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown88.TabIndex = 113
        Me.NumericUpDown88.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown88.Value = New Decimal(New Integer() {25, 0, 0, 196608})
        '
        'TrackBar88
        '
        Me.TrackBar88.AutoSize = False
        Me.TrackBar88.BackColor = System.Drawing.Color.White
        Me.TrackBar88.LargeChange = 100
        Me.TrackBar88.Location = New System.Drawing.Point(133, 166)
        Me.TrackBar88.Maximum = 1200
        Me.TrackBar88.Minimum = 25
        Me.TrackBar88.Name = "TrackBar88"
        Me.TrackBar88.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar88.TabIndex = 112
        Me.TrackBar88.TickFrequency = 5
        Me.TrackBar88.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar88.Value = 25
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(30, 135)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(92, 13)
        Me.Label171.TabIndex = 110
        Me.Label171.Text = "IN1>1 Time Delay"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown89
        '
        Me.NumericUpDown89.DecimalPlaces = 2
        Me.NumericUpDown89.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown89.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown89.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown89.Name = "NumericUpDown89"
        Me.NumericUpDown89.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown89.TabIndex = 109
        Me.NumericUpDown89.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar89
        '
        Me.TrackBar89.AutoSize = False
        Me.TrackBar89.BackColor = System.Drawing.Color.White
        Me.TrackBar89.LargeChange = 100
        Me.TrackBar89.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar89.Maximum = 20000
        Me.TrackBar89.Name = "TrackBar89"
        Me.TrackBar89.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar89.TabIndex = 108
        Me.TrackBar89.TickFrequency = 5
        Me.TrackBar89.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(483, 133)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(24, 13)
        Me.Label172.TabIndex = 111
        Me.Label172.Text = "sec"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox53
        '
        Me.ComboBox53.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox53.FormattingEnabled = True
        Me.ComboBox53.Items.AddRange(New Object() {"Disable", "DT", "IEC S", "IEC V", "IEC E", "UK LT", "RI", "IEEE M", "IEEE V", "IEEE E", "US", "US ST", "IDG"})
        Me.ComboBox53.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox53.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox53.Name = "ComboBox53"
        Me.ComboBox53.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox53.TabIndex = 0
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(30, 30)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(85, 13)
        Me.Label174.TabIndex = 7
        Me.Label174.Text = "IN1>1 Functions"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(30, 65)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(91, 13)
        Me.Label175.TabIndex = 104
        Me.Label175.Text = "IN1>1 Current (In)"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown90
        '
        Me.NumericUpDown90.DecimalPlaces = 2
        Me.NumericUpDown90.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown90.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown90.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown90.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown90.Name = "NumericUpDown90"
        Me.NumericUpDown90.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown90.TabIndex = 103
        Me.NumericUpDown90.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown90.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar90
        '
        Me.TrackBar90.AutoSize = False
        Me.TrackBar90.BackColor = System.Drawing.Color.White
        Me.TrackBar90.LargeChange = 100
        Me.TrackBar90.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar90.Maximum = 400
        Me.TrackBar90.Minimum = 8
        Me.TrackBar90.Name = "TrackBar90"
        Me.TrackBar90.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar90.TabIndex = 102
        Me.TrackBar90.TickFrequency = 5
        Me.TrackBar90.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar90.Value = 8
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TabControl6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "(50BF) Circuit Breaker Fail"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabControl6
        '
        Me.TabControl6.Controls.Add(Me.TabPage20)
        Me.TabControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl6.Location = New System.Drawing.Point(0, 0)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(1134, 683)
        Me.TabControl6.TabIndex = 1
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.GroupBox28)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(1126, 657)
        Me.TabPage20.TabIndex = 0
        Me.TabPage20.Text = "Group A"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Label226)
        Me.GroupBox28.Controls.Add(Me.Label221)
        Me.GroupBox28.Controls.Add(Me.ComboBox66)
        Me.GroupBox28.Controls.Add(Me.Label223)
        Me.GroupBox28.Controls.Add(Me.NumericUpDown117)
        Me.GroupBox28.Controls.Add(Me.TrackBar117)
        Me.GroupBox28.Controls.Add(Me.Label222)
        Me.GroupBox28.Controls.Add(Me.ComboBox67)
        Me.GroupBox28.Controls.Add(Me.Label224)
        Me.GroupBox28.Controls.Add(Me.Label225)
        Me.GroupBox28.Controls.Add(Me.NumericUpDown118)
        Me.GroupBox28.Controls.Add(Me.TrackBar118)
        Me.GroupBox28.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox28.TabIndex = 7
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Circuit Breaker Fail"
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(483, 63)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(24, 13)
        Me.Label226.TabIndex = 123
        Me.Label226.Text = "sec"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Location = New System.Drawing.Point(30, 135)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(78, 13)
        Me.Label221.TabIndex = 121
        Me.Label221.Text = "CB Fail 2 Timer"
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox66
        '
        Me.ComboBox66.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox66.FormattingEnabled = True
        Me.ComboBox66.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox66.Location = New System.Drawing.Point(135, 95)
        Me.ComboBox66.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox66.Name = "ComboBox66"
        Me.ComboBox66.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox66.TabIndex = 117
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(30, 100)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(82, 13)
        Me.Label223.TabIndex = 118
        Me.Label223.Text = "CB Fail 2 Status"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown117
        '
        Me.NumericUpDown117.DecimalPlaces = 2
        Me.NumericUpDown117.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown117.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown117.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown117.Name = "NumericUpDown117"
        Me.NumericUpDown117.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown117.TabIndex = 120
        Me.NumericUpDown117.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar117
        '
        Me.TrackBar117.AutoSize = False
        Me.TrackBar117.BackColor = System.Drawing.Color.White
        Me.TrackBar117.LargeChange = 100
        Me.TrackBar117.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar117.Maximum = 1000
        Me.TrackBar117.Name = "TrackBar117"
        Me.TrackBar117.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar117.TabIndex = 119
        Me.TrackBar117.TickFrequency = 5
        Me.TrackBar117.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(483, 133)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(24, 13)
        Me.Label222.TabIndex = 122
        Me.Label222.Text = "sec"
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox67
        '
        Me.ComboBox67.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox67.FormattingEnabled = True
        Me.ComboBox67.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox67.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox67.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox67.Name = "ComboBox67"
        Me.ComboBox67.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox67.TabIndex = 112
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Location = New System.Drawing.Point(30, 30)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(82, 13)
        Me.Label224.TabIndex = 113
        Me.Label224.Text = "CB Fail 1 Status"
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(30, 65)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(78, 13)
        Me.Label225.TabIndex = 116
        Me.Label225.Text = "CB Fail 1 Timer"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown118
        '
        Me.NumericUpDown118.DecimalPlaces = 2
        Me.NumericUpDown118.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown118.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown118.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown118.Name = "NumericUpDown118"
        Me.NumericUpDown118.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown118.TabIndex = 115
        Me.NumericUpDown118.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar118
        '
        Me.TrackBar118.AutoSize = False
        Me.TrackBar118.BackColor = System.Drawing.Color.White
        Me.TrackBar118.LargeChange = 100
        Me.TrackBar118.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar118.Maximum = 1000
        Me.TrackBar118.Name = "TrackBar118"
        Me.TrackBar118.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar118.TabIndex = 114
        Me.TrackBar118.TickFrequency = 5
        Me.TrackBar118.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TabControl7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage6.TabIndex = 7
        Me.TabPage6.Text = "(79) Auto Reclose Func."
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabControl7
        '
        Me.TabControl7.Controls.Add(Me.TabPage23)
        Me.TabControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl7.Location = New System.Drawing.Point(0, 0)
        Me.TabControl7.Name = "TabControl7"
        Me.TabControl7.SelectedIndex = 0
        Me.TabControl7.Size = New System.Drawing.Size(1134, 683)
        Me.TabControl7.TabIndex = 1
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.GroupBox31)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage23.Size = New System.Drawing.Size(1126, 657)
        Me.TabPage23.TabIndex = 0
        Me.TabPage23.Text = "Group A"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Label250)
        Me.GroupBox31.Controls.Add(Me.Label243)
        Me.GroupBox31.Controls.Add(Me.Label241)
        Me.GroupBox31.Controls.Add(Me.Label239)
        Me.GroupBox31.Controls.Add(Me.Label240)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown124)
        Me.GroupBox31.Controls.Add(Me.TrackBar124)
        Me.GroupBox31.Controls.Add(Me.Label242)
        Me.GroupBox31.Controls.Add(Me.Label244)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown126)
        Me.GroupBox31.Controls.Add(Me.TrackBar126)
        Me.GroupBox31.Controls.Add(Me.Label245)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown127)
        Me.GroupBox31.Controls.Add(Me.TrackBar127)
        Me.GroupBox31.Controls.Add(Me.Label246)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown128)
        Me.GroupBox31.Controls.Add(Me.TrackBar128)
        Me.GroupBox31.Controls.Add(Me.Label247)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown129)
        Me.GroupBox31.Controls.Add(Me.TrackBar129)
        Me.GroupBox31.Controls.Add(Me.Label248)
        Me.GroupBox31.Controls.Add(Me.NumericUpDown130)
        Me.GroupBox31.Controls.Add(Me.TrackBar130)
        Me.GroupBox31.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(530, 250)
        Me.GroupBox31.TabIndex = 6
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Auto Reclose Func"
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Location = New System.Drawing.Point(483, 203)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(24, 13)
        Me.Label250.TabIndex = 140
        Me.Label250.Text = "sec"
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Location = New System.Drawing.Point(483, 168)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(24, 13)
        Me.Label243.TabIndex = 139
        Me.Label243.Text = "sec"
        Me.Label243.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Location = New System.Drawing.Point(483, 133)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(24, 13)
        Me.Label241.TabIndex = 138
        Me.Label241.Text = "sec"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Location = New System.Drawing.Point(483, 98)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(24, 13)
        Me.Label239.TabIndex = 137
        Me.Label239.Text = "sec"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(30, 170)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(68, 13)
        Me.Label240.TabIndex = 136
        Me.Label240.Text = "Dead Time 4"
        Me.Label240.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown124
        '
        Me.NumericUpDown124.Location = New System.Drawing.Point(403, 166)
        Me.NumericUpDown124.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown124.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown124.Name = "NumericUpDown124"
        Me.NumericUpDown124.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown124.TabIndex = 135
        Me.NumericUpDown124.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown124.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar124
        '
        Me.TrackBar124.AutoSize = False
        Me.TrackBar124.BackColor = System.Drawing.Color.White
        Me.TrackBar124.LargeChange = 100
        Me.TrackBar124.Location = New System.Drawing.Point(133, 166)
        Me.TrackBar124.Maximum = 3600
        Me.TrackBar124.Minimum = 1
        Me.TrackBar124.Name = "TrackBar124"
        Me.TrackBar124.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar124.TabIndex = 134
        Me.TrackBar124.TickFrequency = 5
        Me.TrackBar124.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar124.Value = 1
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Location = New System.Drawing.Point(483, 63)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(24, 13)
        Me.Label242.TabIndex = 133
        Me.Label242.Text = "sec"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Location = New System.Drawing.Point(30, 205)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(71, 13)
        Me.Label244.TabIndex = 126
        Me.Label244.Text = "Reclaim Time"
        Me.Label244.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown126
        '
        Me.NumericUpDown126.Location = New System.Drawing.Point(403, 201)
        Me.NumericUpDown126.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDown126.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown126.Name = "NumericUpDown126"
        Me.NumericUpDown126.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown126.TabIndex = 125
        Me.NumericUpDown126.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown126.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar126
        '
        Me.TrackBar126.AutoSize = False
        Me.TrackBar126.BackColor = System.Drawing.Color.White
        Me.TrackBar126.LargeChange = 100
        Me.TrackBar126.Location = New System.Drawing.Point(133, 201)
        Me.TrackBar126.Maximum = 600
        Me.TrackBar126.Minimum = 1
        Me.TrackBar126.Name = "TrackBar126"
        Me.TrackBar126.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar126.TabIndex = 124
        Me.TrackBar126.TickFrequency = 5
        Me.TrackBar126.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar126.Value = 1
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Location = New System.Drawing.Point(30, 135)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(68, 13)
        Me.Label245.TabIndex = 122
        Me.Label245.Text = "Dead Time 3"
        Me.Label245.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown127
        '
        Me.NumericUpDown127.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown127.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown127.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown127.Name = "NumericUpDown127"
        Me.NumericUpDown127.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown127.TabIndex = 121
        Me.NumericUpDown127.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown127.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar127
        '
        Me.TrackBar127.AutoSize = False
        Me.TrackBar127.BackColor = System.Drawing.Color.White
        Me.TrackBar127.LargeChange = 100
        Me.TrackBar127.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar127.Maximum = 3600
        Me.TrackBar127.Minimum = 1
        Me.TrackBar127.Name = "TrackBar127"
        Me.TrackBar127.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar127.TabIndex = 120
        Me.TrackBar127.TickFrequency = 5
        Me.TrackBar127.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar127.Value = 1
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Location = New System.Drawing.Point(30, 100)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(68, 13)
        Me.Label246.TabIndex = 118
        Me.Label246.Text = "Dead Time 2"
        Me.Label246.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown128
        '
        Me.NumericUpDown128.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown128.Maximum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.NumericUpDown128.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown128.Name = "NumericUpDown128"
        Me.NumericUpDown128.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown128.TabIndex = 117
        Me.NumericUpDown128.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown128.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TrackBar128
        '
        Me.TrackBar128.AutoSize = False
        Me.TrackBar128.BackColor = System.Drawing.Color.White
        Me.TrackBar128.LargeChange = 100
        Me.TrackBar128.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar128.Maximum = 1800
        Me.TrackBar128.Minimum = 1
        Me.TrackBar128.Name = "TrackBar128"
        Me.TrackBar128.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar128.TabIndex = 116
        Me.TrackBar128.TickFrequency = 5
        Me.TrackBar128.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar128.Value = 1
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Location = New System.Drawing.Point(30, 65)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(68, 13)
        Me.Label247.TabIndex = 114
        Me.Label247.Text = "Dead Time 1"
        Me.Label247.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown129
        '
        Me.NumericUpDown129.DecimalPlaces = 2
        Me.NumericUpDown129.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
    End Sub

End Class
End Namespace
