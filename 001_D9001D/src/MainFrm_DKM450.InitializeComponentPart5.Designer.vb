Namespace D9001D
Partial Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'GrpBx_Relay4
        '
        Me.GrpBx_Relay4.Name = "GrpBx_Relay4"
        Me.GrpBx_Relay4.Size = New System.Drawing.Size(676, 103)
        Me.GrpBx_Relay4.TabIndex = 91
        Me.GrpBx_Relay4.TabStop = False
        Me.GrpBx_Relay4.Text = "Relay #4"
        '
        'Lbl_Cnfg_Relay4_Address
        '
        Me.Lbl_Cnfg_Relay4_Address.AutoSize = True
        Me.Lbl_Cnfg_Relay4_Address.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_Relay4_Address.Name = "Lbl_Cnfg_Relay4_Address"
        Me.Lbl_Cnfg_Relay4_Address.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_Cnfg_Relay4_Address.TabIndex = 127
        Me.Lbl_Cnfg_Relay4_Address.Text = "Relay Address"
        Me.Lbl_Cnfg_Relay4_Address.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay4_Address
        '
        Me.MskdTxtBx_Relay4_Address.AsciiOnly = True
        Me.MskdTxtBx_Relay4_Address.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay4_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay4_Address.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay4_Address.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Relay4_Address.Location = New System.Drawing.Point(157, 59)
        Me.MskdTxtBx_Relay4_Address.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay4_Address.Name = "MskdTxtBx_Relay4_Address"
        Me.MskdTxtBx_Relay4_Address.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay4_Address.ResetOnSpace = False
        Me.MskdTxtBx_Relay4_Address.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay4_Address.SkipLiterals = False
        Me.MskdTxtBx_Relay4_Address.TabIndex = 125
        Me.MskdTxtBx_Relay4_Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay4_Address.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CmbBx_Relay4_Op
        '
        Me.CmbBx_Relay4_Op.DisplayMember = "0"
        Me.CmbBx_Relay4_Op.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Relay4_Op.FormattingEnabled = True
        Me.CmbBx_Relay4_Op.Items.AddRange(New Object() {"Turn Of", "Turn On"})
        Me.CmbBx_Relay4_Op.Location = New System.Drawing.Point(477, 22)
        Me.CmbBx_Relay4_Op.Name = "CmbBx_Relay4_Op"
        Me.CmbBx_Relay4_Op.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Relay4_Op.TabIndex = 119
        '
        'Lbl_Cnfg_Relay4_Op
        '
        Me.Lbl_Cnfg_Relay4_Op.AutoSize = True
        Me.Lbl_Cnfg_Relay4_Op.Location = New System.Drawing.Point(358, 27)
        Me.Lbl_Cnfg_Relay4_Op.Name = "Lbl_Cnfg_Relay4_Op"
        Me.Lbl_Cnfg_Relay4_Op.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_Cnfg_Relay4_Op.TabIndex = 120
        Me.Lbl_Cnfg_Relay4_Op.Text = "Relay Op"
        Me.Lbl_Cnfg_Relay4_Op.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay4_IdentityCode
        '
        Me.MskdTxtBx_Relay4_IdentityCode.AsciiOnly = True
        Me.MskdTxtBx_Relay4_IdentityCode.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay4_IdentityCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay4_IdentityCode.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay4_IdentityCode.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Relay4_IdentityCode.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay4_IdentityCode.Name = "MskdTxtBx_Relay4_IdentityCode"
        Me.MskdTxtBx_Relay4_IdentityCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay4_IdentityCode.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay4_IdentityCode.TabIndex = 0
        Me.MskdTxtBx_Relay4_IdentityCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay4_IdentityCode.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_Relay4_IdentityCode
        '
        Me.Lbl_Cnfg_Relay4_IdentityCode.AutoSize = True
        Me.Lbl_Cnfg_Relay4_IdentityCode.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_Relay4_IdentityCode.Name = "Lbl_Cnfg_Relay4_IdentityCode"
        Me.Lbl_Cnfg_Relay4_IdentityCode.Size = New System.Drawing.Size(99, 13)
        Me.Lbl_Cnfg_Relay4_IdentityCode.TabIndex = 74
        Me.Lbl_Cnfg_Relay4_IdentityCode.Text = "Relay Identity Code"
        Me.Lbl_Cnfg_Relay4_IdentityCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Relay3
        '
        Me.GrpBx_Relay3.Controls.Add(Me.Lbl_Cnfg_Relay3_Address)
        Me.GrpBx_Relay3.Controls.Add(Me.MskdTxtBx_Relay3_Address)
        Me.GrpBx_Relay3.Controls.Add(Me.CmbBx_Relay3_Op)
        Me.GrpBx_Relay3.Controls.Add(Me.Lbl_Cnfg_Relay3_Op)
        Me.GrpBx_Relay3.Controls.Add(Me.MskdTxtBx_Relay3_IdentityCode)
        Me.GrpBx_Relay3.Controls.Add(Me.Lbl_Cnfg_Relay3_IdentityCode)
        Me.GrpBx_Relay3.Location = New System.Drawing.Point(20, 248)
        Me.GrpBx_Relay3.Name = "GrpBx_Relay3"
        Me.GrpBx_Relay3.Size = New System.Drawing.Size(676, 103)
        Me.GrpBx_Relay3.TabIndex = 90
        Me.GrpBx_Relay3.TabStop = False
        Me.GrpBx_Relay3.Text = "Relay #3"
        '
        'Lbl_Cnfg_Relay3_Address
        '
        Me.Lbl_Cnfg_Relay3_Address.AutoSize = True
        Me.Lbl_Cnfg_Relay3_Address.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_Relay3_Address.Name = "Lbl_Cnfg_Relay3_Address"
        Me.Lbl_Cnfg_Relay3_Address.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_Cnfg_Relay3_Address.TabIndex = 127
        Me.Lbl_Cnfg_Relay3_Address.Text = "Relay Address"
        Me.Lbl_Cnfg_Relay3_Address.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay3_Address
        '
        Me.MskdTxtBx_Relay3_Address.AsciiOnly = True
        Me.MskdTxtBx_Relay3_Address.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay3_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay3_Address.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay3_Address.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Relay3_Address.Location = New System.Drawing.Point(157, 59)
        Me.MskdTxtBx_Relay3_Address.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay3_Address.Name = "MskdTxtBx_Relay3_Address"
        Me.MskdTxtBx_Relay3_Address.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay3_Address.ResetOnSpace = False
        Me.MskdTxtBx_Relay3_Address.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay3_Address.SkipLiterals = False
        Me.MskdTxtBx_Relay3_Address.TabIndex = 125
        Me.MskdTxtBx_Relay3_Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay3_Address.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CmbBx_Relay3_Op
        '
        Me.CmbBx_Relay3_Op.DisplayMember = "0"
        Me.CmbBx_Relay3_Op.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Relay3_Op.FormattingEnabled = True
        Me.CmbBx_Relay3_Op.Items.AddRange(New Object() {"Turn Of", "Turn On"})
        Me.CmbBx_Relay3_Op.Location = New System.Drawing.Point(477, 22)
        Me.CmbBx_Relay3_Op.Name = "CmbBx_Relay3_Op"
        Me.CmbBx_Relay3_Op.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Relay3_Op.TabIndex = 119
        '
        'Lbl_Cnfg_Relay3_Op
        '
        Me.Lbl_Cnfg_Relay3_Op.AutoSize = True
        Me.Lbl_Cnfg_Relay3_Op.Location = New System.Drawing.Point(358, 27)
        Me.Lbl_Cnfg_Relay3_Op.Name = "Lbl_Cnfg_Relay3_Op"
        Me.Lbl_Cnfg_Relay3_Op.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_Cnfg_Relay3_Op.TabIndex = 120
        Me.Lbl_Cnfg_Relay3_Op.Text = "Relay Op"
        Me.Lbl_Cnfg_Relay3_Op.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay3_IdentityCode
        '
        Me.MskdTxtBx_Relay3_IdentityCode.AsciiOnly = True
        Me.MskdTxtBx_Relay3_IdentityCode.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay3_IdentityCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay3_IdentityCode.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay3_IdentityCode.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Relay3_IdentityCode.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay3_IdentityCode.Name = "MskdTxtBx_Relay3_IdentityCode"
        Me.MskdTxtBx_Relay3_IdentityCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay3_IdentityCode.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay3_IdentityCode.TabIndex = 0
        Me.MskdTxtBx_Relay3_IdentityCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay3_IdentityCode.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_Relay3_IdentityCode
        '
        Me.Lbl_Cnfg_Relay3_IdentityCode.AutoSize = True
        Me.Lbl_Cnfg_Relay3_IdentityCode.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_Relay3_IdentityCode.Name = "Lbl_Cnfg_Relay3_IdentityCode"
        Me.Lbl_Cnfg_Relay3_IdentityCode.Size = New System.Drawing.Size(99, 13)
        Me.Lbl_Cnfg_Relay3_IdentityCode.TabIndex = 74
        Me.Lbl_Cnfg_Relay3_IdentityCode.Text = "Relay Identity Code"
        Me.Lbl_Cnfg_Relay3_IdentityCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Relay2
        '
        Me.GrpBx_Relay2.Controls.Add(Me.Lbl_Cnfg_Relay2_Address)
        Me.GrpBx_Relay2.Controls.Add(Me.MskdTxtBx_Relay2_Address)
        Me.GrpBx_Relay2.Controls.Add(Me.CmbBx_Relay2_Op)
        Me.GrpBx_Relay2.Controls.Add(Me.Lbl_Cnfg_Relay2_Op)
        Me.GrpBx_Relay2.Controls.Add(Me.MskdTxtBx_Relay2_IdentityCode)
        Me.GrpBx_Relay2.Controls.Add(Me.Lbl_Cnfg_Relay2_IdentityCode)
        Me.GrpBx_Relay2.Location = New System.Drawing.Point(20, 131)
        Me.GrpBx_Relay2.Name = "GrpBx_Relay2"
        Me.GrpBx_Relay2.Size = New System.Drawing.Size(676, 103)
        Me.GrpBx_Relay2.TabIndex = 89
        Me.GrpBx_Relay2.TabStop = False
        Me.GrpBx_Relay2.Text = "Relay #2"
        '
        'Lbl_Cnfg_Relay2_Address
        '
        Me.Lbl_Cnfg_Relay2_Address.AutoSize = True
        Me.Lbl_Cnfg_Relay2_Address.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_Relay2_Address.Name = "Lbl_Cnfg_Relay2_Address"
        Me.Lbl_Cnfg_Relay2_Address.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_Cnfg_Relay2_Address.TabIndex = 127
        Me.Lbl_Cnfg_Relay2_Address.Text = "Relay Address"
        Me.Lbl_Cnfg_Relay2_Address.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay2_Address
        '
        Me.MskdTxtBx_Relay2_Address.AsciiOnly = True
        Me.MskdTxtBx_Relay2_Address.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay2_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay2_Address.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay2_Address.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Relay2_Address.Location = New System.Drawing.Point(157, 59)
        Me.MskdTxtBx_Relay2_Address.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay2_Address.Name = "MskdTxtBx_Relay2_Address"
        Me.MskdTxtBx_Relay2_Address.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay2_Address.ResetOnSpace = False
        Me.MskdTxtBx_Relay2_Address.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay2_Address.SkipLiterals = False
        Me.MskdTxtBx_Relay2_Address.TabIndex = 125
        Me.MskdTxtBx_Relay2_Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay2_Address.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CmbBx_Relay2_Op
        '
        Me.CmbBx_Relay2_Op.DisplayMember = "0"
        Me.CmbBx_Relay2_Op.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Relay2_Op.FormattingEnabled = True
        Me.CmbBx_Relay2_Op.Items.AddRange(New Object() {"Turn Of", "Turn On"})
        Me.CmbBx_Relay2_Op.Location = New System.Drawing.Point(477, 22)
        Me.CmbBx_Relay2_Op.Name = "CmbBx_Relay2_Op"
        Me.CmbBx_Relay2_Op.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Relay2_Op.TabIndex = 119
        '
        'Lbl_Cnfg_Relay2_Op
        '
        Me.Lbl_Cnfg_Relay2_Op.AutoSize = True
        Me.Lbl_Cnfg_Relay2_Op.Location = New System.Drawing.Point(358, 27)
        Me.Lbl_Cnfg_Relay2_Op.Name = "Lbl_Cnfg_Relay2_Op"
        Me.Lbl_Cnfg_Relay2_Op.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_Cnfg_Relay2_Op.TabIndex = 120
        Me.Lbl_Cnfg_Relay2_Op.Text = "Relay Op"
        Me.Lbl_Cnfg_Relay2_Op.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay2_IdentityCode
        '
        Me.MskdTxtBx_Relay2_IdentityCode.AsciiOnly = True
        Me.MskdTxtBx_Relay2_IdentityCode.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay2_IdentityCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay2_IdentityCode.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay2_IdentityCode.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Relay2_IdentityCode.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay2_IdentityCode.Name = "MskdTxtBx_Relay2_IdentityCode"
        Me.MskdTxtBx_Relay2_IdentityCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay2_IdentityCode.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay2_IdentityCode.TabIndex = 0
        Me.MskdTxtBx_Relay2_IdentityCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay2_IdentityCode.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_Relay2_IdentityCode
        '
        Me.Lbl_Cnfg_Relay2_IdentityCode.AutoSize = True
        Me.Lbl_Cnfg_Relay2_IdentityCode.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_Relay2_IdentityCode.Name = "Lbl_Cnfg_Relay2_IdentityCode"
        Me.Lbl_Cnfg_Relay2_IdentityCode.Size = New System.Drawing.Size(99, 13)
        Me.Lbl_Cnfg_Relay2_IdentityCode.TabIndex = 74
        Me.Lbl_Cnfg_Relay2_IdentityCode.Text = "Relay Identity Code"
        Me.Lbl_Cnfg_Relay2_IdentityCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Relay1
        '
        Me.GrpBx_Relay1.Controls.Add(Me.Lbl_Cnfg_Relay1_Address)
        Me.GrpBx_Relay1.Controls.Add(Me.MskdTxtBx_Relay1_Address)
        Me.GrpBx_Relay1.Controls.Add(Me.CmbBx_Relay1_Op)
        Me.GrpBx_Relay1.Controls.Add(Me.Lbl_Cnfg_Relay1_Op)
        Me.GrpBx_Relay1.Controls.Add(Me.MskdTxtBx_Relay1_IdentityCode)
        Me.GrpBx_Relay1.Controls.Add(Me.Lbl_Cnfg_Relay1_IdentityCode)
        Me.GrpBx_Relay1.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Relay1.Name = "GrpBx_Relay1"
        Me.GrpBx_Relay1.Size = New System.Drawing.Size(676, 103)
        Me.GrpBx_Relay1.TabIndex = 88
        Me.GrpBx_Relay1.TabStop = False
        Me.GrpBx_Relay1.Text = "Relay #1"
        '
        'Lbl_Cnfg_Relay1_Address
        '
        Me.Lbl_Cnfg_Relay1_Address.AutoSize = True
        Me.Lbl_Cnfg_Relay1_Address.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_Relay1_Address.Name = "Lbl_Cnfg_Relay1_Address"
        Me.Lbl_Cnfg_Relay1_Address.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_Cnfg_Relay1_Address.TabIndex = 127
        Me.Lbl_Cnfg_Relay1_Address.Text = "Relay Address"
        Me.Lbl_Cnfg_Relay1_Address.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay1_Address
        '
        Me.MskdTxtBx_Relay1_Address.AsciiOnly = True
        Me.MskdTxtBx_Relay1_Address.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay1_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay1_Address.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay1_Address.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Relay1_Address.Location = New System.Drawing.Point(157, 59)
        Me.MskdTxtBx_Relay1_Address.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay1_Address.Name = "MskdTxtBx_Relay1_Address"
        Me.MskdTxtBx_Relay1_Address.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay1_Address.ResetOnSpace = False
        Me.MskdTxtBx_Relay1_Address.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay1_Address.SkipLiterals = False
        Me.MskdTxtBx_Relay1_Address.TabIndex = 125
        Me.MskdTxtBx_Relay1_Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay1_Address.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CmbBx_Relay1_Op
        '
        Me.CmbBx_Relay1_Op.DisplayMember = "0"
        Me.CmbBx_Relay1_Op.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Relay1_Op.FormattingEnabled = True
        Me.CmbBx_Relay1_Op.Items.AddRange(New Object() {"Turn Of", "Turn On"})
        Me.CmbBx_Relay1_Op.Location = New System.Drawing.Point(477, 22)
        Me.CmbBx_Relay1_Op.Name = "CmbBx_Relay1_Op"
        Me.CmbBx_Relay1_Op.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Relay1_Op.TabIndex = 119
        '
        'Lbl_Cnfg_Relay1_Op
        '
        Me.Lbl_Cnfg_Relay1_Op.AutoSize = True
        Me.Lbl_Cnfg_Relay1_Op.Location = New System.Drawing.Point(358, 27)
        Me.Lbl_Cnfg_Relay1_Op.Name = "Lbl_Cnfg_Relay1_Op"
        Me.Lbl_Cnfg_Relay1_Op.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_Cnfg_Relay1_Op.TabIndex = 120
        Me.Lbl_Cnfg_Relay1_Op.Text = "Relay Op"
        Me.Lbl_Cnfg_Relay1_Op.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Relay1_IdentityCode
        '
        Me.MskdTxtBx_Relay1_IdentityCode.AsciiOnly = True
        Me.MskdTxtBx_Relay1_IdentityCode.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Relay1_IdentityCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Relay1_IdentityCode.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Relay1_IdentityCode.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Relay1_IdentityCode.Mask = "CCCCCCCCC"
        Me.MskdTxtBx_Relay1_IdentityCode.Name = "MskdTxtBx_Relay1_IdentityCode"
        Me.MskdTxtBx_Relay1_IdentityCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Relay1_IdentityCode.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Relay1_IdentityCode.TabIndex = 0
        Me.MskdTxtBx_Relay1_IdentityCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Relay1_IdentityCode.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_Relay1_IdentityCode
        '
        Me.Lbl_Cnfg_Relay1_IdentityCode.AutoSize = True
        Me.Lbl_Cnfg_Relay1_IdentityCode.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_Relay1_IdentityCode.Name = "Lbl_Cnfg_Relay1_IdentityCode"
        Me.Lbl_Cnfg_Relay1_IdentityCode.Size = New System.Drawing.Size(99, 13)
        Me.Lbl_Cnfg_Relay1_IdentityCode.TabIndex = 74
        Me.Lbl_Cnfg_Relay1_IdentityCode.Text = "Relay Identity Code"
        Me.Lbl_Cnfg_Relay1_IdentityCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_Additional
        '
        Me.TbPg_Additional.Controls.Add(Me.GrpBx_Cnfg_Comm_SerialNumber)
        Me.TbPg_Additional.Controls.Add(Me.GrpBx_GBox)
        Me.TbPg_Additional.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Additional.Name = "TbPg_Additional"
        Me.TbPg_Additional.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Additional.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Additional.TabIndex = 47
        Me.TbPg_Additional.Text = "Additional"
        Me.TbPg_Additional.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Comm_SerialNumber
        '
        Me.GrpBx_Cnfg_Comm_SerialNumber.Controls.Add(Me.MskdTxtBx_Cnfg_SerialNumber)
        Me.GrpBx_Cnfg_Comm_SerialNumber.Controls.Add(Me.Lbl_Cnfg_SerialNumber)
        Me.GrpBx_Cnfg_Comm_SerialNumber.Location = New System.Drawing.Point(20, 176)
        Me.GrpBx_Cnfg_Comm_SerialNumber.Name = "GrpBx_Cnfg_Comm_SerialNumber"
        Me.GrpBx_Cnfg_Comm_SerialNumber.Size = New System.Drawing.Size(676, 66)
        Me.GrpBx_Cnfg_Comm_SerialNumber.TabIndex = 91
        Me.GrpBx_Cnfg_Comm_SerialNumber.TabStop = False
        Me.GrpBx_Cnfg_Comm_SerialNumber.Text = "Serial Number"
        '
        'MskdTxtBx_Cnfg_SerialNumber
        '
        Me.MskdTxtBx_Cnfg_SerialNumber.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_SerialNumber.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_SerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_SerialNumber.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_SerialNumber.Location = New System.Drawing.Point(157, 26)
        Me.MskdTxtBx_Cnfg_SerialNumber.Mask = "CCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_SerialNumber.Name = "MskdTxtBx_Cnfg_SerialNumber"
        Me.MskdTxtBx_Cnfg_SerialNumber.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_SerialNumber.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_SerialNumber.TabIndex = 0
        Me.MskdTxtBx_Cnfg_SerialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_SerialNumber.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_SerialNumber
        '
        Me.Lbl_Cnfg_SerialNumber.AutoSize = True
        Me.Lbl_Cnfg_SerialNumber.Location = New System.Drawing.Point(36, 28)
        Me.Lbl_Cnfg_SerialNumber.Name = "Lbl_Cnfg_SerialNumber"
        Me.Lbl_Cnfg_SerialNumber.Size = New System.Drawing.Size(73, 13)
        Me.Lbl_Cnfg_SerialNumber.TabIndex = 74
        Me.Lbl_Cnfg_SerialNumber.Text = "Serial Number"
        Me.Lbl_Cnfg_SerialNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_GBox
        '
        Me.GrpBx_GBox.Controls.Add(Me.NumUpDwn_Cnfg_GBox_CityPlate)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt)
        Me.GrpBx_GBox.Controls.Add(Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod)
        Me.GrpBx_GBox.Controls.Add(Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod)
        Me.GrpBx_GBox.Controls.Add(Me.NumUpDwn_Cnfg_GBox_RestartPeriod)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_GBox_RestartPeriod)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_GBox_LocationCode)
        Me.GrpBx_GBox.Controls.Add(Me.MskdTxtBx_GBox_LocationCode)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_GBox_ConventionalSymbol)
        Me.GrpBx_GBox.Controls.Add(Me.MskdTxtBx_GBox_ConventionalSymbol)
        Me.GrpBx_GBox.Controls.Add(Me.Lbl_Cnfg_GBox_CityPlate)
        Me.GrpBx_GBox.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_GBox.Name = "GrpBx_GBox"
        Me.GrpBx_GBox.Size = New System.Drawing.Size(676, 153)
        Me.GrpBx_GBox.TabIndex = 89
        Me.GrpBx_GBox.TabStop = False
        Me.GrpBx_GBox.Text = "GBOX"
        '
        'NumUpDwn_Cnfg_GBox_CityPlate
        '
        Me.NumUpDwn_Cnfg_GBox_CityPlate.Location = New System.Drawing.Point(157, 24)
        Me.NumUpDwn_Cnfg_GBox_CityPlate.Maximum = New Decimal(New Integer() {81, 0, 0, 0})
        Me.NumUpDwn_Cnfg_GBox_CityPlate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Cnfg_GBox_CityPlate.Name = "NumUpDwn_Cnfg_GBox_CityPlate"
        Me.NumUpDwn_Cnfg_GBox_CityPlate.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_GBox_CityPlate.TabIndex = 138
        Me.NumUpDwn_Cnfg_GBox_CityPlate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_GBox_CityPlate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt
        '
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.AutoSize = True
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.Location = New System.Drawing.Point(635, 95)
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.Name = "Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt"
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.Size = New System.Drawing.Size(28, 13)
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.TabIndex = 137
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.Text = "hour"
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt
        '
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.AutoSize = True
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.Location = New System.Drawing.Point(635, 62)
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.Name = "Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt"
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.Size = New System.Drawing.Size(28, 13)
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.TabIndex = 136
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.Text = "hour"
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod
        '
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Location = New System.Drawing.Point(553, 93)
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Name = "NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod"
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.TabIndex = 135
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod
        '
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.AutoSize = True
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Location = New System.Drawing.Point(369, 97)
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Name = "Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod"
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Size = New System.Drawing.Size(173, 13)
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.TabIndex = 134
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Text = "Default Counter Load Profile Period"
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod
        '
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Location = New System.Drawing.Point(553, 59)
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Name = "NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod"
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.TabIndex = 133
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod
        '
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.AutoSize = True
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Location = New System.Drawing.Point(369, 63)
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Name = "Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod"
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Size = New System.Drawing.Size(158, 13)
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.TabIndex = 132
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Text = "Default Counter Readout Period"
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_GBox_RestartPeriod
        '
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.Location = New System.Drawing.Point(553, 24)
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.Name = "NumUpDwn_Cnfg_GBox_RestartPeriod"
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.TabIndex = 131
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cnfg_GBox_RestartPeriod
        '
        Me.Lbl_Cnfg_GBox_RestartPeriod.AutoSize = True
        Me.Lbl_Cnfg_GBox_RestartPeriod.Location = New System.Drawing.Point(369, 28)
        Me.Lbl_Cnfg_GBox_RestartPeriod.Name = "Lbl_Cnfg_GBox_RestartPeriod"
        Me.Lbl_Cnfg_GBox_RestartPeriod.Size = New System.Drawing.Size(74, 13)
        Me.Lbl_Cnfg_GBox_RestartPeriod.TabIndex = 130
        Me.Lbl_Cnfg_GBox_RestartPeriod.Text = "Restart Period"
        Me.Lbl_Cnfg_GBox_RestartPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_GBox_LocationCode
        '
        Me.Lbl_Cnfg_GBox_LocationCode.AutoSize = True
        Me.Lbl_Cnfg_GBox_LocationCode.Location = New System.Drawing.Point(31, 102)
        Me.Lbl_Cnfg_GBox_LocationCode.Name = "Lbl_Cnfg_GBox_LocationCode"
        Me.Lbl_Cnfg_GBox_LocationCode.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_Cnfg_GBox_LocationCode.TabIndex = 129
        Me.Lbl_Cnfg_GBox_LocationCode.Text = "Location Code"
        Me.Lbl_Cnfg_GBox_LocationCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_GBox_LocationCode
        '
        Me.MskdTxtBx_GBox_LocationCode.AsciiOnly = True
        Me.MskdTxtBx_GBox_LocationCode.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_GBox_LocationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_GBox_LocationCode.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_GBox_LocationCode.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_GBox_LocationCode.Location = New System.Drawing.Point(157, 95)
        Me.MskdTxtBx_GBox_LocationCode.Mask = "CCCC"
        Me.MskdTxtBx_GBox_LocationCode.Name = "MskdTxtBx_GBox_LocationCode"
        Me.MskdTxtBx_GBox_LocationCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_GBox_LocationCode.ResetOnSpace = False
        Me.MskdTxtBx_GBox_LocationCode.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_GBox_LocationCode.SkipLiterals = False
        Me.MskdTxtBx_GBox_LocationCode.TabIndex = 128
        Me.MskdTxtBx_GBox_LocationCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_GBox_LocationCode.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_GBox_ConventionalSymbol
        '
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.AutoSize = True
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.Name = "Lbl_Cnfg_GBox_ConventionalSymbol"
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.Size = New System.Drawing.Size(106, 13)
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.TabIndex = 127
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.Text = "Conventional Symbol"
        Me.Lbl_Cnfg_GBox_ConventionalSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_GBox_ConventionalSymbol
        '
        Me.MskdTxtBx_GBox_ConventionalSymbol.AsciiOnly = True
        Me.MskdTxtBx_GBox_ConventionalSymbol.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_GBox_ConventionalSymbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_GBox_ConventionalSymbol.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_GBox_ConventionalSymbol.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_GBox_ConventionalSymbol.Location = New System.Drawing.Point(157, 59)
        Me.MskdTxtBx_GBox_ConventionalSymbol.Mask = "CCCC"
        Me.MskdTxtBx_GBox_ConventionalSymbol.Name = "MskdTxtBx_GBox_ConventionalSymbol"
        Me.MskdTxtBx_GBox_ConventionalSymbol.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_GBox_ConventionalSymbol.ResetOnSpace = False
        Me.MskdTxtBx_GBox_ConventionalSymbol.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_GBox_ConventionalSymbol.SkipLiterals = False
        Me.MskdTxtBx_GBox_ConventionalSymbol.TabIndex = 125
        Me.MskdTxtBx_GBox_ConventionalSymbol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_GBox_ConventionalSymbol.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_GBox_CityPlate
        '
        Me.Lbl_Cnfg_GBox_CityPlate.AutoSize = True
        Me.Lbl_Cnfg_GBox_CityPlate.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_GBox_CityPlate.Name = "Lbl_Cnfg_GBox_CityPlate"
        Me.Lbl_Cnfg_GBox_CityPlate.Size = New System.Drawing.Size(79, 13)
        Me.Lbl_Cnfg_GBox_CityPlate.TabIndex = 74
        Me.Lbl_Cnfg_GBox_CityPlate.Text = "City Plate Code"
        Me.Lbl_Cnfg_GBox_CityPlate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TlTip_CnfgIO
        '
        Me.TlTip_CnfgIO.AutoPopDelay = 10000
        Me.TlTip_CnfgIO.InitialDelay = 500
        Me.TlTip_CnfgIO.ReshowDelay = MBPollTimeMin
        '
        'MnStrp_Main
        '
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1008, 24)
        Me.MnStrp_Main.TabIndex = 4
        Me.MnStrp_Main.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.ExitIcon
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.Information
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemBootMode, Me.ReturnFactorySettingsToolStripMenuItem, Me.RestartDeviceToolStripMenuItem, Me.EnableTestModeToolStripMenuItem, Me.DisableTestModeToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ToolStripMenuItemBootMode
        '
        Me.ToolStripMenuItemBootMode.Name = "ToolStripMenuItemBootMode"
        Me.ToolStripMenuItemBootMode.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemBootMode.Text = "Boot Mode"
        '
        'ReturnFactorySettingsToolStripMenuItem
        '
        Me.ReturnFactorySettingsToolStripMenuItem.Name = "ReturnFactorySettingsToolStripMenuItem"
        Me.ReturnFactorySettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ReturnFactorySettingsToolStripMenuItem.Text = "Return Factory Settings"
        '
        'RestartDeviceToolStripMenuItem
        '
        Me.RestartDeviceToolStripMenuItem.Name = "RestartDeviceToolStripMenuItem"
        Me.RestartDeviceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RestartDeviceToolStripMenuItem.Text = "Restart Device"
        '
        'EnableTestModeToolStripMenuItem
        '
        Me.EnableTestModeToolStripMenuItem.Name = "EnableTestModeToolStripMenuItem"
        Me.EnableTestModeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EnableTestModeToolStripMenuItem.Text = "Enable Test Mode"
        '
        'DisableTestModeToolStripMenuItem
        '
        Me.DisableTestModeToolStripMenuItem.Name = "DisableTestModeToolStripMenuItem"
        Me.DisableTestModeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DisableTestModeToolStripMenuItem.Text = "Disable Test Mode"
        '
        'TlStrp_MainBot
        '
        Me.TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpLbl5_ConSts, Me.TlStrpLbl6_ConSts, Me.ToolStripSeparator2, Me.TlStrpLbl3_ConSts, Me.TlStrpLbl4_ConSts, Me.ToolStripSeparator1, Me.TlStrpLbl1_ConSts, Me.TlStrpLbl1_DeviceID, Me.TlStrpSprtr4, Me.TlStrpPrgrssBr, Me.TlStrpLbl2_ConSts, Me.TlStrpSprtr1, Me.TlStrpLbl_CnctType, Me.ToolStripSeparator3, Me.TlStrpLbl1_DataSts, Me.TlStrp_ReadState})
        Me.TlStrp_MainBot.Location = New System.Drawing.Point(0, 482)
        Me.TlStrp_MainBot.Name = "TlStrp_MainBot"
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1008, 25)
        Me.TlStrp_MainBot.TabIndex = 5
        Me.TlStrp_MainBot.Text = "ToolStrip1"
        '
        'TlStrpLbl5_ConSts
        '
        Me.TlStrpLbl5_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl5_ConSts.Name = "TlStrpLbl5_ConSts"
        Me.TlStrpLbl5_ConSts.Size = New System.Drawing.Size(66, 22)
        Me.TlStrpLbl5_ConSts.Text = "Data Ready"
        '
        'TlStrpLbl6_ConSts
        '
        Me.TlStrpLbl6_ConSts.AutoSize = False
        Me.TlStrpLbl6_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl6_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl6_ConSts.Name = "TlStrpLbl6_ConSts"
        Me.TlStrpLbl6_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl3_ConSts
        '
        Me.TlStrpLbl3_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl3_ConSts.Name = "TlStrpLbl3_ConSts"
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(18, 22)
        Me.TlStrpLbl3_ConSts.Text = "Tx"
        '
        'TlStrpLbl4_ConSts
        '
        Me.TlStrpLbl4_ConSts.AutoSize = False
    End Sub

End Class
End Namespace
