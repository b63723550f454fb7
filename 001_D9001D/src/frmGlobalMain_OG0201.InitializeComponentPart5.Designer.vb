Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'NumericUpDown129
        '
        Me.NumericUpDown129.Location = New System.Drawing.Point(403, 61)
        Me.NumericUpDown129.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown129.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown129.Name = "NumericUpDown129"
        Me.NumericUpDown129.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown129.TabIndex = 113
        Me.NumericUpDown129.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown129.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'TrackBar129
        '
        Me.TrackBar129.AutoSize = False
        Me.TrackBar129.BackColor = System.Drawing.Color.White
        Me.TrackBar129.LargeChange = 100
        Me.TrackBar129.Location = New System.Drawing.Point(133, 61)
        Me.TrackBar129.Maximum = 3000
        Me.TrackBar129.Minimum = 5
        Me.TrackBar129.Name = "TrackBar129"
        Me.TrackBar129.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar129.TabIndex = 112
        Me.TrackBar129.TickFrequency = 5
        Me.TrackBar129.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar129.Value = 5
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Location = New System.Drawing.Point(30, 30)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(62, 13)
        Me.Label248.TabIndex = 110
        Me.Label248.Text = "3 Pole Shot"
        Me.Label248.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown130
        '
        Me.NumericUpDown130.Location = New System.Drawing.Point(403, 26)
        Me.NumericUpDown130.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown130.Name = "NumericUpDown130"
        Me.NumericUpDown130.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown130.TabIndex = 109
        Me.NumericUpDown130.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar130
        '
        Me.TrackBar130.AutoSize = False
        Me.TrackBar130.BackColor = System.Drawing.Color.White
        Me.TrackBar130.LargeChange = 100
        Me.TrackBar130.Location = New System.Drawing.Point(133, 26)
        Me.TrackBar130.Maximum = 4
        Me.TrackBar130.Name = "TrackBar130"
        Me.TrackBar130.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar130.TabIndex = 108
        Me.TrackBar130.TickFrequency = 5
        Me.TrackBar130.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TabControl8)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1134, 665)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "Cold Load Pickup"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage26)
        Me.TabControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl8.Location = New System.Drawing.Point(0, 0)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(1134, 683)
        Me.TabControl8.TabIndex = 1
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.GroupBox82)
        Me.TabPage26.Controls.Add(Me.GroupBox77)
        Me.TabPage26.Controls.Add(Me.GroupBox37)
        Me.TabPage26.Controls.Add(Me.GroupBox36)
        Me.TabPage26.Controls.Add(Me.GroupBox35)
        Me.TabPage26.Controls.Add(Me.GroupBox34)
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage26.Size = New System.Drawing.Size(1126, 657)
        Me.TabPage26.TabIndex = 0
        Me.TabPage26.Text = "Group A"
        Me.TabPage26.UseVisualStyleBackColor = True
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.Label647)
        Me.GroupBox82.Controls.Add(Me.NumericUpDown262)
        Me.GroupBox82.Controls.Add(Me.TrackBar262)
        Me.GroupBox82.Controls.Add(Me.Label648)
        Me.GroupBox82.Controls.Add(Me.Label645)
        Me.GroupBox82.Controls.Add(Me.NumericUpDown261)
        Me.GroupBox82.Controls.Add(Me.TrackBar261)
        Me.GroupBox82.Controls.Add(Me.Label646)
        Me.GroupBox82.Location = New System.Drawing.Point(542, 445)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox82.TabIndex = 16
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "Cold Load Pickup Hot-Cool"
        '
        'Label647
        '
        Me.Label647.AutoSize = True
        Me.Label647.Location = New System.Drawing.Point(32, 70)
        Me.Label647.Name = "Label647"
        Me.Label647.Size = New System.Drawing.Size(34, 13)
        Me.Label647.TabIndex = 118
        Me.Label647.Text = "I-Cool"
        Me.Label647.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown262
        '
        Me.NumericUpDown262.DecimalPlaces = 2
        Me.NumericUpDown262.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown262.Location = New System.Drawing.Point(405, 66)
        Me.NumericUpDown262.Maximum = New Decimal(New Integer() {50, 0, 0, 131072})
        Me.NumericUpDown262.Name = "NumericUpDown262"
        Me.NumericUpDown262.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown262.TabIndex = 117
        Me.NumericUpDown262.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar262
        '
        Me.TrackBar262.AutoSize = False
        Me.TrackBar262.BackColor = System.Drawing.Color.White
        Me.TrackBar262.LargeChange = 100
        Me.TrackBar262.Location = New System.Drawing.Point(135, 66)
        Me.TrackBar262.Maximum = 50
        Me.TrackBar262.Name = "TrackBar262"
        Me.TrackBar262.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar262.TabIndex = 116
        Me.TrackBar262.TickFrequency = 5
        Me.TrackBar262.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label648
        '
        Me.Label648.AutoSize = True
        Me.Label648.Location = New System.Drawing.Point(485, 68)
        Me.Label648.Name = "Label648"
        Me.Label648.Size = New System.Drawing.Size(16, 13)
        Me.Label648.TabIndex = 119
        Me.Label648.Text = "In"
        Me.Label648.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label645
        '
        Me.Label645.AutoSize = True
        Me.Label645.Location = New System.Drawing.Point(32, 30)
        Me.Label645.Name = "Label645"
        Me.Label645.Size = New System.Drawing.Size(30, 13)
        Me.Label645.TabIndex = 114
        Me.Label645.Text = "I-Hot"
        Me.Label645.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown261
        '
        Me.NumericUpDown261.DecimalPlaces = 2
        Me.NumericUpDown261.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown261.Location = New System.Drawing.Point(405, 26)
        Me.NumericUpDown261.Maximum = New Decimal(New Integer() {50, 0, 0, 131072})
        Me.NumericUpDown261.Name = "NumericUpDown261"
        Me.NumericUpDown261.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown261.TabIndex = 113
        Me.NumericUpDown261.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar261
        '
        Me.TrackBar261.AutoSize = False
        Me.TrackBar261.BackColor = System.Drawing.Color.White
        Me.TrackBar261.LargeChange = 100
        Me.TrackBar261.Location = New System.Drawing.Point(135, 26)
        Me.TrackBar261.Maximum = 50
        Me.TrackBar261.Name = "TrackBar261"
        Me.TrackBar261.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar261.TabIndex = 112
        Me.TrackBar261.TickFrequency = 5
        Me.TrackBar261.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label646
        '
        Me.Label646.AutoSize = True
        Me.Label646.Location = New System.Drawing.Point(485, 28)
        Me.Label646.Name = "Label646"
        Me.Label646.Size = New System.Drawing.Size(16, 13)
        Me.Label646.TabIndex = 115
        Me.Label646.Text = "In"
        Me.Label646.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox77
        '
        Me.GroupBox77.Controls.Add(Me.NumericUpDown255)
        Me.GroupBox77.Controls.Add(Me.TrackBar255)
        Me.GroupBox77.Controls.Add(Me.ComboBox129)
        Me.GroupBox77.Controls.Add(Me.Label630)
        Me.GroupBox77.Controls.Add(Me.Label631)
        Me.GroupBox77.Controls.Add(Me.ComboBox137)
        Me.GroupBox77.Controls.Add(Me.Label632)
        Me.GroupBox77.Controls.Add(Me.Label633)
        Me.GroupBox77.Controls.Add(Me.NumericUpDown256)
        Me.GroupBox77.Controls.Add(Me.TrackBar256)
        Me.GroupBox77.Controls.Add(Me.Label634)
        Me.GroupBox77.Location = New System.Drawing.Point(6, 445)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(530, 170)
        Me.GroupBox77.TabIndex = 10
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "Cold Load Pickup IN1 CONFIG"
        '
        'NumericUpDown255
        '
        Me.NumericUpDown255.DecimalPlaces = 2
        Me.NumericUpDown255.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown255.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown255.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown255.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown255.Name = "NumericUpDown255"
        Me.NumericUpDown255.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown255.TabIndex = 146
        Me.NumericUpDown255.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown255.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar255
        '
        Me.TrackBar255.AutoSize = False
        Me.TrackBar255.BackColor = System.Drawing.Color.White
        Me.TrackBar255.LargeChange = 100
        Me.TrackBar255.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar255.Maximum = 400
        Me.TrackBar255.Minimum = 8
        Me.TrackBar255.Name = "TrackBar255"
        Me.TrackBar255.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar255.TabIndex = 145
        Me.TrackBar255.TickFrequency = 5
        Me.TrackBar255.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar255.Value = 8
        '
        'ComboBox129
        '
        Me.ComboBox129.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox129.Enabled = False
        Me.ComboBox129.FormattingEnabled = True
        Me.ComboBox129.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox129.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox129.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox129.Name = "ComboBox129"
        Me.ComboBox129.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox129.TabIndex = 143
        '
        'Label630
        '
        Me.Label630.AutoSize = True
        Me.Label630.Location = New System.Drawing.Point(30, 65)
        Me.Label630.Name = "Label630"
        Me.Label630.Size = New System.Drawing.Size(53, 13)
        Me.Label630.TabIndex = 144
        Me.Label630.Text = "Functions"
        Me.Label630.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label631
        '
        Me.Label631.AutoSize = True
        Me.Label631.Location = New System.Drawing.Point(30, 30)
        Me.Label631.Name = "Label631"
        Me.Label631.Size = New System.Drawing.Size(57, 13)
        Me.Label631.TabIndex = 7
        Me.Label631.Text = "IN1 Status"
        Me.Label631.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox137
        '
        Me.ComboBox137.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox137.FormattingEnabled = True
        Me.ComboBox137.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox137.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox137.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox137.Name = "ComboBox137"
        Me.ComboBox137.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox137.TabIndex = 0
        '
        'Label632
        '
        Me.Label632.AutoSize = True
        Me.Label632.Location = New System.Drawing.Point(30, 100)
        Me.Label632.Name = "Label632"
        Me.Label632.Size = New System.Drawing.Size(102, 13)
        Me.Label632.TabIndex = 122
        Me.Label632.Text = "IN1 Current set (In1)"
        Me.Label632.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label633
        '
        Me.Label633.AutoSize = True
        Me.Label633.Location = New System.Drawing.Point(30, 135)
        Me.Label633.Name = "Label633"
        Me.Label633.Size = New System.Drawing.Size(80, 13)
        Me.Label633.TabIndex = 110
        Me.Label633.Text = "IN1 Time Delay"
        Me.Label633.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown256
        '
        Me.NumericUpDown256.DecimalPlaces = 2
        Me.NumericUpDown256.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown256.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown256.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown256.Name = "NumericUpDown256"
        Me.NumericUpDown256.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown256.TabIndex = 109
        Me.NumericUpDown256.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar256
        '
        Me.TrackBar256.AutoSize = False
        Me.TrackBar256.BackColor = System.Drawing.Color.White
        Me.TrackBar256.LargeChange = 100
        Me.TrackBar256.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar256.Maximum = 20000
        Me.TrackBar256.Name = "TrackBar256"
        Me.TrackBar256.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar256.TabIndex = 108
        Me.TrackBar256.TickFrequency = 5
        Me.TrackBar256.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label634
        '
        Me.Label634.AutoSize = True
        Me.Label634.Location = New System.Drawing.Point(483, 133)
        Me.Label634.Name = "Label634"
        Me.Label634.Size = New System.Drawing.Size(24, 13)
        Me.Label634.TabIndex = 111
        Me.Label634.Text = "sec"
        Me.Label634.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.ComboBox92)
        Me.GroupBox37.Controls.Add(Me.Label347)
        Me.GroupBox37.Controls.Add(Me.Label286)
        Me.GroupBox37.Controls.Add(Me.ComboBox75)
        Me.GroupBox37.Controls.Add(Me.Label294)
        Me.GroupBox37.Controls.Add(Me.NumericUpDown152)
        Me.GroupBox37.Controls.Add(Me.TrackBar152)
        Me.GroupBox37.Controls.Add(Me.Label297)
        Me.GroupBox37.Controls.Add(Me.NumericUpDown153)
        Me.GroupBox37.Controls.Add(Me.TrackBar153)
        Me.GroupBox37.Controls.Add(Me.Label298)
        Me.GroupBox37.Location = New System.Drawing.Point(542, 272)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(530, 158)
        Me.GroupBox37.TabIndex = 9
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Cold Load Pickup I>>>> CONFIG"
        '
        'ComboBox92
        '
        Me.ComboBox92.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox92.Enabled = False
        Me.ComboBox92.FormattingEnabled = True
        Me.ComboBox92.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox92.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox92.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox92.Name = "ComboBox92"
        Me.ComboBox92.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox92.TabIndex = 145
        '
        'Label347
        '
        Me.Label347.AutoSize = True
        Me.Label347.Location = New System.Drawing.Point(30, 65)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(53, 13)
        Me.Label347.TabIndex = 146
        Me.Label347.Text = "Functions"
        Me.Label347.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.Location = New System.Drawing.Point(30, 30)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(55, 13)
        Me.Label286.TabIndex = 7
        Me.Label286.Text = "I>4 Status"
        Me.Label286.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox75
        '
        Me.ComboBox75.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox75.FormattingEnabled = True
        Me.ComboBox75.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox75.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox75.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox75.Name = "ComboBox75"
        Me.ComboBox75.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox75.TabIndex = 0
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.Location = New System.Drawing.Point(30, 100)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(94, 13)
        Me.Label294.TabIndex = 122
        Me.Label294.Text = "I>4 Current set (In)"
        Me.Label294.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown152
        '
        Me.NumericUpDown152.DecimalPlaces = 2
        Me.NumericUpDown152.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown152.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown152.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown152.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown152.Name = "NumericUpDown152"
        Me.NumericUpDown152.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown152.TabIndex = 121
        Me.NumericUpDown152.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown152.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar152
        '
        Me.TrackBar152.AutoSize = False
        Me.TrackBar152.BackColor = System.Drawing.Color.White
        Me.TrackBar152.LargeChange = 100
        Me.TrackBar152.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar152.Maximum = 4000
        Me.TrackBar152.Minimum = 8
        Me.TrackBar152.Name = "TrackBar152"
        Me.TrackBar152.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar152.TabIndex = 120
        Me.TrackBar152.TickFrequency = 5
        Me.TrackBar152.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar152.Value = 8
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Location = New System.Drawing.Point(30, 135)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(78, 13)
        Me.Label297.TabIndex = 110
        Me.Label297.Text = "I>4 Time Delay"
        Me.Label297.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown153
        '
        Me.NumericUpDown153.DecimalPlaces = 2
        Me.NumericUpDown153.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown153.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown153.Name = "NumericUpDown153"
        Me.NumericUpDown153.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown153.TabIndex = 109
        Me.NumericUpDown153.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar153
        '
        Me.TrackBar153.AutoSize = False
        Me.TrackBar153.BackColor = System.Drawing.Color.White
        Me.TrackBar153.LargeChange = 100
        Me.TrackBar153.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar153.Maximum = 10000
        Me.TrackBar153.Name = "TrackBar153"
        Me.TrackBar153.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar153.TabIndex = 108
        Me.TrackBar153.TickFrequency = 5
        Me.TrackBar153.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.Location = New System.Drawing.Point(483, 133)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(24, 13)
        Me.Label298.TabIndex = 111
        Me.Label298.Text = "sec"
        Me.Label298.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.ComboBox89)
        Me.GroupBox36.Controls.Add(Me.Label344)
        Me.GroupBox36.Controls.Add(Me.Label277)
        Me.GroupBox36.Controls.Add(Me.ComboBox73)
        Me.GroupBox36.Controls.Add(Me.Label279)
        Me.GroupBox36.Controls.Add(Me.NumericUpDown142)
        Me.GroupBox36.Controls.Add(Me.TrackBar142)
        Me.GroupBox36.Controls.Add(Me.Label295)
        Me.GroupBox36.Controls.Add(Me.NumericUpDown154)
        Me.GroupBox36.Controls.Add(Me.TrackBar154)
        Me.GroupBox36.Controls.Add(Me.Label296)
        Me.GroupBox36.Location = New System.Drawing.Point(6, 272)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(530, 158)
        Me.GroupBox36.TabIndex = 8
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Cold Load Pickup I>>> CONFIG"
        '
        'ComboBox89
        '
        Me.ComboBox89.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox89.Enabled = False
        Me.ComboBox89.FormattingEnabled = True
        Me.ComboBox89.Items.AddRange(New Object() {"Disable", "DT"})
        Me.ComboBox89.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox89.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox89.Name = "ComboBox89"
        Me.ComboBox89.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox89.TabIndex = 143
        '
        'Label344
        '
        Me.Label344.AutoSize = True
        Me.Label344.Location = New System.Drawing.Point(30, 65)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(53, 13)
        Me.Label344.TabIndex = 144
        Me.Label344.Text = "Functions"
        Me.Label344.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.Location = New System.Drawing.Point(30, 30)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(55, 13)
        Me.Label277.TabIndex = 7
        Me.Label277.Text = "I>3 Status"
        Me.Label277.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox73
        '
        Me.ComboBox73.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox73.FormattingEnabled = True
        Me.ComboBox73.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox73.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox73.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox73.Name = "ComboBox73"
        Me.ComboBox73.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox73.TabIndex = 0
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Location = New System.Drawing.Point(30, 100)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(94, 13)
        Me.Label279.TabIndex = 122
        Me.Label279.Text = "I>3 Current set (In)"
        Me.Label279.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown142
        '
        Me.NumericUpDown142.DecimalPlaces = 2
        Me.NumericUpDown142.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown142.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown142.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown142.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown142.Name = "NumericUpDown142"
        Me.NumericUpDown142.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown142.TabIndex = 121
        Me.NumericUpDown142.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown142.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar142
        '
        Me.TrackBar142.AutoSize = False
        Me.TrackBar142.BackColor = System.Drawing.Color.White
        Me.TrackBar142.LargeChange = 100
        Me.TrackBar142.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar142.Maximum = 4000
        Me.TrackBar142.Minimum = 8
        Me.TrackBar142.Name = "TrackBar142"
        Me.TrackBar142.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar142.TabIndex = 120
        Me.TrackBar142.TickFrequency = 5
        Me.TrackBar142.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar142.Value = 8
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Location = New System.Drawing.Point(30, 135)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(78, 13)
        Me.Label295.TabIndex = 110
        Me.Label295.Text = "I>3 Time Delay"
        Me.Label295.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown154
        '
        Me.NumericUpDown154.DecimalPlaces = 2
        Me.NumericUpDown154.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown154.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown154.Name = "NumericUpDown154"
        Me.NumericUpDown154.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown154.TabIndex = 109
        Me.NumericUpDown154.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar154
        '
        Me.TrackBar154.AutoSize = False
        Me.TrackBar154.BackColor = System.Drawing.Color.White
        Me.TrackBar154.LargeChange = 100
        Me.TrackBar154.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar154.Maximum = 10000
        Me.TrackBar154.Name = "TrackBar154"
        Me.TrackBar154.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar154.TabIndex = 108
        Me.TrackBar154.TickFrequency = 5
        Me.TrackBar154.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Location = New System.Drawing.Point(483, 133)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(24, 13)
        Me.Label296.TabIndex = 111
        Me.Label296.Text = "sec"
        Me.Label296.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.ComboBox86)
        Me.GroupBox35.Controls.Add(Me.Label341)
        Me.GroupBox35.Controls.Add(Me.Label280)
        Me.GroupBox35.Controls.Add(Me.ComboBox72)
        Me.GroupBox35.Controls.Add(Me.Label289)
        Me.GroupBox35.Controls.Add(Me.NumericUpDown143)
        Me.GroupBox35.Controls.Add(Me.TrackBar143)
        Me.GroupBox35.Controls.Add(Me.Label290)
        Me.GroupBox35.Controls.Add(Me.NumericUpDown144)
        Me.GroupBox35.Controls.Add(Me.TrackBar144)
        Me.GroupBox35.Controls.Add(Me.Label291)
        Me.GroupBox35.Controls.Add(Me.NumericUpDown150)
        Me.GroupBox35.Controls.Add(Me.TrackBar150)
        Me.GroupBox35.Controls.Add(Me.Label292)
        Me.GroupBox35.Controls.Add(Me.NumericUpDown151)
        Me.GroupBox35.Controls.Add(Me.TrackBar151)
        Me.GroupBox35.Controls.Add(Me.Label293)
        Me.GroupBox35.Location = New System.Drawing.Point(542, 6)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(530, 264)
        Me.GroupBox35.TabIndex = 7
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Cold Load Pickup I>> CONFIG"
        '
        'ComboBox86
        '
        Me.ComboBox86.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox86.Enabled = False
        Me.ComboBox86.FormattingEnabled = True
        Me.ComboBox86.Items.AddRange(New Object() {"Disable", "DT", "IEC S", "IEC V", "IEC E", "UK LT", "UK RC", "RI", "IEEE M", "IEEE V", "IEEE E", "US", "US ST"})
        Me.ComboBox86.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox86.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox86.Name = "ComboBox86"
        Me.ComboBox86.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox86.TabIndex = 143
        '
        'Label341
        '
        Me.Label341.AutoSize = True
        Me.Label341.Location = New System.Drawing.Point(30, 65)
        Me.Label341.Name = "Label341"
        Me.Label341.Size = New System.Drawing.Size(53, 13)
        Me.Label341.TabIndex = 144
        Me.Label341.Text = "Functions"
        Me.Label341.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Location = New System.Drawing.Point(30, 30)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(55, 13)
        Me.Label280.TabIndex = 7
        Me.Label280.Text = "I>2 Status"
        Me.Label280.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox72
        '
        Me.ComboBox72.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox72.FormattingEnabled = True
        Me.ComboBox72.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox72.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox72.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox72.Name = "ComboBox72"
        Me.ComboBox72.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox72.TabIndex = 0
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Location = New System.Drawing.Point(30, 100)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(94, 13)
        Me.Label289.TabIndex = 122
        Me.Label289.Text = "I>2 Current set (In)"
        Me.Label289.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown143
        '
        Me.NumericUpDown143.DecimalPlaces = 2
        Me.NumericUpDown143.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown143.Location = New System.Drawing.Point(403, 96)
        Me.NumericUpDown143.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NumericUpDown143.Minimum = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.NumericUpDown143.Name = "NumericUpDown143"
        Me.NumericUpDown143.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown143.TabIndex = 121
        Me.NumericUpDown143.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown143.Value = New Decimal(New Integer() {8, 0, 0, 131072})
        '
        'TrackBar143
        '
        Me.TrackBar143.AutoSize = False
        Me.TrackBar143.BackColor = System.Drawing.Color.White
        Me.TrackBar143.LargeChange = 100
        Me.TrackBar143.Location = New System.Drawing.Point(133, 96)
        Me.TrackBar143.Maximum = 4000
        Me.TrackBar143.Minimum = 8
        Me.TrackBar143.Name = "TrackBar143"
        Me.TrackBar143.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar143.TabIndex = 120
        Me.TrackBar143.TickFrequency = 5
        Me.TrackBar143.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar143.Value = 8
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Location = New System.Drawing.Point(30, 205)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(69, 13)
        Me.Label290.TabIndex = 118
        Me.Label290.Text = "I>2 Time Dial"
        Me.Label290.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown144
        '
        Me.NumericUpDown144.DecimalPlaces = 2
        Me.NumericUpDown144.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown144.Location = New System.Drawing.Point(403, 201)
        Me.NumericUpDown144.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown144.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown144.Name = "NumericUpDown144"
        Me.NumericUpDown144.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown144.TabIndex = 117
        Me.NumericUpDown144.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown144.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'TrackBar144
        '
        Me.TrackBar144.AutoSize = False
        Me.TrackBar144.BackColor = System.Drawing.Color.White
        Me.TrackBar144.LargeChange = 100
        Me.TrackBar144.Location = New System.Drawing.Point(133, 201)
        Me.TrackBar144.Maximum = 1500
        Me.TrackBar144.Minimum = 50
        Me.TrackBar144.Name = "TrackBar144"
        Me.TrackBar144.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar144.TabIndex = 116
        Me.TrackBar144.TickFrequency = 5
        Me.TrackBar144.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar144.Value = 50
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Location = New System.Drawing.Point(30, 170)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(48, 13)
        Me.Label291.TabIndex = 114
        Me.Label291.Text = "I>2 TMS"
        Me.Label291.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown150
        '
        Me.NumericUpDown150.DecimalPlaces = 2
        Me.NumericUpDown150.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown150.Location = New System.Drawing.Point(403, 166)
        Me.NumericUpDown150.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown150.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown150.Name = "NumericUpDown150"
        Me.NumericUpDown150.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown150.TabIndex = 113
        Me.NumericUpDown150.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown150.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'TrackBar150
        '
        Me.TrackBar150.AutoSize = False
        Me.TrackBar150.BackColor = System.Drawing.Color.White
        Me.TrackBar150.LargeChange = 100
        Me.TrackBar150.Location = New System.Drawing.Point(133, 166)
        Me.TrackBar150.Maximum = 1200
        Me.TrackBar150.Minimum = 25
        Me.TrackBar150.Name = "TrackBar150"
        Me.TrackBar150.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar150.TabIndex = 112
        Me.TrackBar150.TickFrequency = 5
        Me.TrackBar150.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar150.Value = 25
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Location = New System.Drawing.Point(30, 135)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(78, 13)
        Me.Label292.TabIndex = 110
        Me.Label292.Text = "I>2 Time Delay"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown151
        '
        Me.NumericUpDown151.DecimalPlaces = 2
        Me.NumericUpDown151.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown151.Location = New System.Drawing.Point(403, 131)
        Me.NumericUpDown151.Name = "NumericUpDown151"
        Me.NumericUpDown151.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown151.TabIndex = 109
        Me.NumericUpDown151.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBar151
        '
        Me.TrackBar151.AutoSize = False
        Me.TrackBar151.BackColor = System.Drawing.Color.White
        Me.TrackBar151.LargeChange = 100
        Me.TrackBar151.Location = New System.Drawing.Point(133, 131)
        Me.TrackBar151.Maximum = 10000
        Me.TrackBar151.Name = "TrackBar151"
        Me.TrackBar151.Size = New System.Drawing.Size(260, 25)
        Me.TrackBar151.TabIndex = 108
        Me.TrackBar151.TickFrequency = 5
        Me.TrackBar151.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Location = New System.Drawing.Point(483, 133)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(24, 13)
        Me.Label293.TabIndex = 111
        Me.Label293.Text = "sec"
        Me.Label293.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.ComboBox83)
        Me.GroupBox34.Controls.Add(Me.Label338)
        Me.GroupBox34.Controls.Add(Me.Label276)
        Me.GroupBox34.Controls.Add(Me.Label287)
        Me.GroupBox34.Controls.Add(Me.ComboBox74)
        Me.GroupBox34.Controls.Add(Me.Label275)
        Me.GroupBox34.Controls.Add(Me.Label281)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown145)
        Me.GroupBox34.Controls.Add(Me.TrackBar145)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown141)
        Me.GroupBox34.Controls.Add(Me.Label282)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown146)
        Me.GroupBox34.Controls.Add(Me.TrackBar146)
        Me.GroupBox34.Controls.Add(Me.TrackBar141)
        Me.GroupBox34.Controls.Add(Me.Label283)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown147)
        Me.GroupBox34.Controls.Add(Me.Label278)
        Me.GroupBox34.Controls.Add(Me.TrackBar147)
        Me.GroupBox34.Controls.Add(Me.Label284)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown148)
        Me.GroupBox34.Controls.Add(Me.TrackBar148)
        Me.GroupBox34.Controls.Add(Me.Label285)
        Me.GroupBox34.Controls.Add(Me.TrackBar149)
        Me.GroupBox34.Controls.Add(Me.NumericUpDown149)
        Me.GroupBox34.Controls.Add(Me.Label288)
        Me.GroupBox34.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(530, 264)
        Me.GroupBox34.TabIndex = 6
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Cold Load Pickup I> CONFIG"
        '
        'ComboBox83
        '
        Me.ComboBox83.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox83.Enabled = False
        Me.ComboBox83.FormattingEnabled = True
        Me.ComboBox83.Items.AddRange(New Object() {"Disable", "DT", "IEC S", "IEC V", "IEC E", "UK LT", "UK RC", "RI", "IEEE M", "IEEE V", "IEEE E", "US", "US ST"})
        Me.ComboBox83.Location = New System.Drawing.Point(135, 60)
        Me.ComboBox83.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ComboBox83.Name = "ComboBox83"
        Me.ComboBox83.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox83.TabIndex = 141
        '
        'Label338
        '
        Me.Label338.AutoSize = True
        Me.Label338.Location = New System.Drawing.Point(30, 65)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(53, 13)
        Me.Label338.TabIndex = 142
        Me.Label338.Text = "Functions"
        Me.Label338.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Location = New System.Drawing.Point(483, 273)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(24, 13)
        Me.Label276.TabIndex = 140
        Me.Label276.Text = "sec"
        Me.Label276.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Location = New System.Drawing.Point(30, 30)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(55, 13)
        Me.Label287.TabIndex = 7
        Me.Label287.Text = "I>1 Status"
        Me.Label287.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox74
        '
        Me.ComboBox74.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox74.FormattingEnabled = True
        Me.ComboBox74.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.ComboBox74.Location = New System.Drawing.Point(135, 25)
    End Sub

End Class
End Namespace
