Imports System
Imports System.IO
Imports System.Xml.Serialization

Imports System.Globalization

Imports System.Management
Imports System.Diagnostics

Imports AquaGauge
Imports DK_MultiControls
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic

Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.NumUpDwn_Cnfg_Srvr2Port2)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Cnfg_Srvr2Port2)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.NumUpDwn_Cnfg_Srvr2Port1)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Cnfg_Srvr2Port1)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.MskdTxtBx_Cnfg_Srvr2Adr)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Cnfg_SrvrAdr2)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Location = New System.Drawing.Point(20, 205)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Name = "GrpBx_Cnfg_Comm_ServerIPAdr2"
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Size = New System.Drawing.Size(676, 184)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.TabIndex = 88
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.TabStop = False
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Text = "Server #2"
        '
        'MskdTxtBx_Comm_Server2_Password
        '
        Me.MskdTxtBx_Comm_Server2_Password.AsciiOnly = True
        Me.MskdTxtBx_Comm_Server2_Password.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Comm_Server2_Password.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Comm_Server2_Password.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Comm_Server2_Password.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Comm_Server2_Password.Location = New System.Drawing.Point(477, 135)
        Me.MskdTxtBx_Comm_Server2_Password.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Comm_Server2_Password.Name = "MskdTxtBx_Comm_Server2_Password"
        Me.MskdTxtBx_Comm_Server2_Password.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Comm_Server2_Password.ResetOnSpace = False
        Me.MskdTxtBx_Comm_Server2_Password.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Comm_Server2_Password.SkipLiterals = False
        Me.MskdTxtBx_Comm_Server2_Password.TabIndex = 142
        Me.MskdTxtBx_Comm_Server2_Password.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Comm_Server2_Password.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Comm_Server2_Password
        '
        Me.Lbl_Comm_Server2_Password.AutoSize = True
        Me.Lbl_Comm_Server2_Password.Location = New System.Drawing.Point(357, 142)
        Me.Lbl_Comm_Server2_Password.Name = "Lbl_Comm_Server2_Password"
        Me.Lbl_Comm_Server2_Password.Size = New System.Drawing.Size(53, 13)
        Me.Lbl_Comm_Server2_Password.TabIndex = 144
        Me.Lbl_Comm_Server2_Password.Text = "Password"
        Me.Lbl_Comm_Server2_Password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Comm_Server2_UserName
        '
        Me.Lbl_Comm_Server2_UserName.AutoSize = True
        Me.Lbl_Comm_Server2_UserName.Location = New System.Drawing.Point(31, 142)
        Me.Lbl_Comm_Server2_UserName.Name = "Lbl_Comm_Server2_UserName"
        Me.Lbl_Comm_Server2_UserName.Size = New System.Drawing.Size(60, 13)
        Me.Lbl_Comm_Server2_UserName.TabIndex = 143
        Me.Lbl_Comm_Server2_UserName.Text = "User Name"
        Me.Lbl_Comm_Server2_UserName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Comm_Server2_UserName
        '
        Me.MskdTxtBx_Comm_Server2_UserName.AsciiOnly = True
        Me.MskdTxtBx_Comm_Server2_UserName.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Comm_Server2_UserName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Comm_Server2_UserName.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Comm_Server2_UserName.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Comm_Server2_UserName.Location = New System.Drawing.Point(157, 135)
        Me.MskdTxtBx_Comm_Server2_UserName.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Comm_Server2_UserName.Name = "MskdTxtBx_Comm_Server2_UserName"
        Me.MskdTxtBx_Comm_Server2_UserName.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Comm_Server2_UserName.ResetOnSpace = False
        Me.MskdTxtBx_Comm_Server2_UserName.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Comm_Server2_UserName.SkipLiterals = False
        Me.MskdTxtBx_Comm_Server2_UserName.TabIndex = 141
        Me.MskdTxtBx_Comm_Server2_UserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Comm_Server2_UserName.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CmbBx_Comm_Server2_FileType
        '
        Me.CmbBx_Comm_Server2_FileType.DisplayMember = "0"
        Me.CmbBx_Comm_Server2_FileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Comm_Server2_FileType.FormattingEnabled = True
        Me.CmbBx_Comm_Server2_FileType.Items.AddRange(New Object() {"01", "02", "03", "04", "05"})
        Me.CmbBx_Comm_Server2_FileType.Location = New System.Drawing.Point(477, 96)
        Me.CmbBx_Comm_Server2_FileType.Name = "CmbBx_Comm_Server2_FileType"
        Me.CmbBx_Comm_Server2_FileType.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Comm_Server2_FileType.TabIndex = 139
        '
        'Lbl_Comm_Server2_DataFileType
        '
        Me.Lbl_Comm_Server2_DataFileType.AutoSize = True
        Me.Lbl_Comm_Server2_DataFileType.Location = New System.Drawing.Point(358, 101)
        Me.Lbl_Comm_Server2_DataFileType.Name = "Lbl_Comm_Server2_DataFileType"
        Me.Lbl_Comm_Server2_DataFileType.Size = New System.Drawing.Size(50, 13)
        Me.Lbl_Comm_Server2_DataFileType.TabIndex = 140
        Me.Lbl_Comm_Server2_DataFileType.Text = "File Type"
        Me.Lbl_Comm_Server2_DataFileType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_Comm_Server2_SendDirection
        '
        Me.CmbBx_Comm_Server2_SendDirection.DisplayMember = "0"
        Me.CmbBx_Comm_Server2_SendDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Comm_Server2_SendDirection.FormattingEnabled = True
        Me.CmbBx_Comm_Server2_SendDirection.Items.AddRange(New Object() {"01", "02", "03", "04", "05"})
        Me.CmbBx_Comm_Server2_SendDirection.Location = New System.Drawing.Point(477, 59)
        Me.CmbBx_Comm_Server2_SendDirection.Name = "CmbBx_Comm_Server2_SendDirection"
        Me.CmbBx_Comm_Server2_SendDirection.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Comm_Server2_SendDirection.TabIndex = 137
        '
        'Lbl_Comm_Server2_SendDirection
        '
        Me.Lbl_Comm_Server2_SendDirection.AutoSize = True
        Me.Lbl_Comm_Server2_SendDirection.Location = New System.Drawing.Point(358, 64)
        Me.Lbl_Comm_Server2_SendDirection.Name = "Lbl_Comm_Server2_SendDirection"
        Me.Lbl_Comm_Server2_SendDirection.Size = New System.Drawing.Size(77, 13)
        Me.Lbl_Comm_Server2_SendDirection.TabIndex = 138
        Me.Lbl_Comm_Server2_SendDirection.Text = "Send Direction"
        Me.Lbl_Comm_Server2_SendDirection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_Comm_Server2_SendType
        '
        Me.CmbBx_Comm_Server2_SendType.DisplayMember = "0"
        Me.CmbBx_Comm_Server2_SendType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Comm_Server2_SendType.FormattingEnabled = True
        Me.CmbBx_Comm_Server2_SendType.Items.AddRange(New Object() {"None", "TEDAS", "GRIDBOX", "MASS"})
        Me.CmbBx_Comm_Server2_SendType.Location = New System.Drawing.Point(477, 22)
        Me.CmbBx_Comm_Server2_SendType.Name = "CmbBx_Comm_Server2_SendType"
        Me.CmbBx_Comm_Server2_SendType.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Comm_Server2_SendType.TabIndex = 135
        '
        'Lbl_Comm_Server2_SendType
        '
        Me.Lbl_Comm_Server2_SendType.AutoSize = True
        Me.Lbl_Comm_Server2_SendType.Location = New System.Drawing.Point(358, 27)
        Me.Lbl_Comm_Server2_SendType.Name = "Lbl_Comm_Server2_SendType"
        Me.Lbl_Comm_Server2_SendType.Size = New System.Drawing.Size(59, 13)
        Me.Lbl_Comm_Server2_SendType.TabIndex = 136
        Me.Lbl_Comm_Server2_SendType.Text = "Send Type"
        Me.Lbl_Comm_Server2_SendType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_Srvr2Port2
        '
        Me.NumUpDwn_Cnfg_Srvr2Port2.Location = New System.Drawing.Point(157, 97)
        Me.NumUpDwn_Cnfg_Srvr2Port2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_Srvr2Port2.Name = "NumUpDwn_Cnfg_Srvr2Port2"
        Me.NumUpDwn_Cnfg_Srvr2Port2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_Srvr2Port2.TabIndex = 134
        Me.NumUpDwn_Cnfg_Srvr2Port2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_Srvr2Port2.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Lbl_Cnfg_Srvr2Port2
        '
        Me.Lbl_Cnfg_Srvr2Port2.AutoSize = True
        Me.Lbl_Cnfg_Srvr2Port2.Location = New System.Drawing.Point(31, 102)
        Me.Lbl_Cnfg_Srvr2Port2.Name = "Lbl_Cnfg_Srvr2Port2"
        Me.Lbl_Cnfg_Srvr2Port2.Size = New System.Drawing.Size(42, 13)
        Me.Lbl_Cnfg_Srvr2Port2.TabIndex = 133
        Me.Lbl_Cnfg_Srvr2Port2.Text = "Port #2"
        Me.Lbl_Cnfg_Srvr2Port2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_Srvr2Port1
        '
        Me.NumUpDwn_Cnfg_Srvr2Port1.Location = New System.Drawing.Point(157, 60)
        Me.NumUpDwn_Cnfg_Srvr2Port1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_Srvr2Port1.Name = "NumUpDwn_Cnfg_Srvr2Port1"
        Me.NumUpDwn_Cnfg_Srvr2Port1.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_Srvr2Port1.TabIndex = 132
        Me.NumUpDwn_Cnfg_Srvr2Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_Srvr2Port1.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Lbl_Cnfg_Srvr2Port1
        '
        Me.Lbl_Cnfg_Srvr2Port1.AutoSize = True
        Me.Lbl_Cnfg_Srvr2Port1.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_Srvr2Port1.Name = "Lbl_Cnfg_Srvr2Port1"
        Me.Lbl_Cnfg_Srvr2Port1.Size = New System.Drawing.Size(42, 13)
        Me.Lbl_Cnfg_Srvr2Port1.TabIndex = 131
        Me.Lbl_Cnfg_Srvr2Port1.Text = "Port #1"
        Me.Lbl_Cnfg_Srvr2Port1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Cnfg_Srvr2Adr
        '
        Me.MskdTxtBx_Cnfg_Srvr2Adr.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Srvr2Adr.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Srvr2Adr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Srvr2Adr.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Srvr2Adr.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Cnfg_Srvr2Adr.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Srvr2Adr.Name = "MskdTxtBx_Cnfg_Srvr2Adr"
        Me.MskdTxtBx_Cnfg_Srvr2Adr.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Srvr2Adr.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_Srvr2Adr.TabIndex = 129
        Me.MskdTxtBx_Cnfg_Srvr2Adr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Srvr2Adr.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_SrvrAdr2
        '
        Me.Lbl_Cnfg_SrvrAdr2.AutoSize = True
        Me.Lbl_Cnfg_SrvrAdr2.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_SrvrAdr2.Name = "Lbl_Cnfg_SrvrAdr2"
        Me.Lbl_Cnfg_SrvrAdr2.Size = New System.Drawing.Size(45, 13)
        Me.Lbl_Cnfg_SrvrAdr2.TabIndex = 130
        Me.Lbl_Cnfg_SrvrAdr2.Text = "Address"
        Me.Lbl_Cnfg_SrvrAdr2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Comm_ServerIPAdr1
        '
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.MskdTxtBx_Comm_Server1_Password)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Comm_Server1_Password)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Comm_Server1_UserName)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.MskdTxtBx_Comm_Server1_UserName)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.CmbBx_Comm_Server1_FileType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Comm_Server1_DataFileType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.CmbBx_Comm_Server1_SendDirection)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Comm_Server1_SendDirection)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.CmbBx_Comm_Server1_SendType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Comm_Server1_SendType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.NumUpDwn_Cnfg_Srvr1Port2)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Cnfg_Srvr1Port2)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.NumUpDwn_Cnfg_Srvr1Port1)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Cnfg_Srvr1Port1)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.MskdTxtBx_Cnfg_Srvr1Adr)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Controls.Add(Me.Lbl_Cnfg_SrvrAdr1)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Name = "GrpBx_Cnfg_Comm_ServerIPAdr1"
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Size = New System.Drawing.Size(676, 184)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.TabIndex = 87
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.TabStop = False
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.Text = "Server #1"
        '
        'MskdTxtBx_Comm_Server1_Password
        '
        Me.MskdTxtBx_Comm_Server1_Password.AsciiOnly = True
        Me.MskdTxtBx_Comm_Server1_Password.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Comm_Server1_Password.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Comm_Server1_Password.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Comm_Server1_Password.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Comm_Server1_Password.Location = New System.Drawing.Point(477, 135)
        Me.MskdTxtBx_Comm_Server1_Password.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Comm_Server1_Password.Name = "MskdTxtBx_Comm_Server1_Password"
        Me.MskdTxtBx_Comm_Server1_Password.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Comm_Server1_Password.ResetOnSpace = False
        Me.MskdTxtBx_Comm_Server1_Password.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Comm_Server1_Password.SkipLiterals = False
        Me.MskdTxtBx_Comm_Server1_Password.TabIndex = 126
        Me.MskdTxtBx_Comm_Server1_Password.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Comm_Server1_Password.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Comm_Server1_Password
        '
        Me.Lbl_Comm_Server1_Password.AutoSize = True
        Me.Lbl_Comm_Server1_Password.Location = New System.Drawing.Point(357, 142)
        Me.Lbl_Comm_Server1_Password.Name = "Lbl_Comm_Server1_Password"
        Me.Lbl_Comm_Server1_Password.Size = New System.Drawing.Size(53, 13)
        Me.Lbl_Comm_Server1_Password.TabIndex = 128
        Me.Lbl_Comm_Server1_Password.Text = "Password"
        Me.Lbl_Comm_Server1_Password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Comm_Server1_UserName
        '
        Me.Lbl_Comm_Server1_UserName.AutoSize = True
        Me.Lbl_Comm_Server1_UserName.Location = New System.Drawing.Point(31, 142)
        Me.Lbl_Comm_Server1_UserName.Name = "Lbl_Comm_Server1_UserName"
        Me.Lbl_Comm_Server1_UserName.Size = New System.Drawing.Size(60, 13)
        Me.Lbl_Comm_Server1_UserName.TabIndex = 127
        Me.Lbl_Comm_Server1_UserName.Text = "User Name"
        Me.Lbl_Comm_Server1_UserName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Comm_Server1_UserName
        '
        Me.MskdTxtBx_Comm_Server1_UserName.AsciiOnly = True
        Me.MskdTxtBx_Comm_Server1_UserName.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Comm_Server1_UserName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Comm_Server1_UserName.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Comm_Server1_UserName.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Comm_Server1_UserName.Location = New System.Drawing.Point(157, 135)
        Me.MskdTxtBx_Comm_Server1_UserName.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Comm_Server1_UserName.Name = "MskdTxtBx_Comm_Server1_UserName"
        Me.MskdTxtBx_Comm_Server1_UserName.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Comm_Server1_UserName.ResetOnSpace = False
        Me.MskdTxtBx_Comm_Server1_UserName.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Comm_Server1_UserName.SkipLiterals = False
        Me.MskdTxtBx_Comm_Server1_UserName.TabIndex = 125
        Me.MskdTxtBx_Comm_Server1_UserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Comm_Server1_UserName.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CmbBx_Comm_Server1_FileType
        '
        Me.CmbBx_Comm_Server1_FileType.DisplayMember = "0"
        Me.CmbBx_Comm_Server1_FileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Comm_Server1_FileType.FormattingEnabled = True
        Me.CmbBx_Comm_Server1_FileType.Items.AddRange(New Object() {"01", "02", "03", "04", "05"})
        Me.CmbBx_Comm_Server1_FileType.Location = New System.Drawing.Point(477, 96)
        Me.CmbBx_Comm_Server1_FileType.Name = "CmbBx_Comm_Server1_FileType"
        Me.CmbBx_Comm_Server1_FileType.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Comm_Server1_FileType.TabIndex = 123
        '
        'Lbl_Comm_Server1_DataFileType
        '
        Me.Lbl_Comm_Server1_DataFileType.AutoSize = True
        Me.Lbl_Comm_Server1_DataFileType.Location = New System.Drawing.Point(358, 101)
        Me.Lbl_Comm_Server1_DataFileType.Name = "Lbl_Comm_Server1_DataFileType"
        Me.Lbl_Comm_Server1_DataFileType.Size = New System.Drawing.Size(50, 13)
        Me.Lbl_Comm_Server1_DataFileType.TabIndex = 124
        Me.Lbl_Comm_Server1_DataFileType.Text = "File Type"
        Me.Lbl_Comm_Server1_DataFileType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_Comm_Server1_SendDirection
        '
        Me.CmbBx_Comm_Server1_SendDirection.DisplayMember = "0"
        Me.CmbBx_Comm_Server1_SendDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Comm_Server1_SendDirection.FormattingEnabled = True
        Me.CmbBx_Comm_Server1_SendDirection.Items.AddRange(New Object() {"01", "02", "03", "04", "05"})
        Me.CmbBx_Comm_Server1_SendDirection.Location = New System.Drawing.Point(477, 59)
        Me.CmbBx_Comm_Server1_SendDirection.Name = "CmbBx_Comm_Server1_SendDirection"
        Me.CmbBx_Comm_Server1_SendDirection.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Comm_Server1_SendDirection.TabIndex = 121
        '
        'Lbl_Comm_Server1_SendDirection
        '
        Me.Lbl_Comm_Server1_SendDirection.AutoSize = True
        Me.Lbl_Comm_Server1_SendDirection.Location = New System.Drawing.Point(358, 64)
        Me.Lbl_Comm_Server1_SendDirection.Name = "Lbl_Comm_Server1_SendDirection"
        Me.Lbl_Comm_Server1_SendDirection.Size = New System.Drawing.Size(77, 13)
        Me.Lbl_Comm_Server1_SendDirection.TabIndex = 122
        Me.Lbl_Comm_Server1_SendDirection.Text = "Send Direction"
        Me.Lbl_Comm_Server1_SendDirection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_Comm_Server1_SendType
        '
        Me.CmbBx_Comm_Server1_SendType.DisplayMember = "0"
        Me.CmbBx_Comm_Server1_SendType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Comm_Server1_SendType.FormattingEnabled = True
        Me.CmbBx_Comm_Server1_SendType.Items.AddRange(New Object() {"None", "TEDAS", "GRIDBOX", "MASS"})
        Me.CmbBx_Comm_Server1_SendType.Location = New System.Drawing.Point(477, 22)
        Me.CmbBx_Comm_Server1_SendType.Name = "CmbBx_Comm_Server1_SendType"
        Me.CmbBx_Comm_Server1_SendType.Size = New System.Drawing.Size(120, 21)
        Me.CmbBx_Comm_Server1_SendType.TabIndex = 119
        '
        'Lbl_Comm_Server1_SendType
        '
        Me.Lbl_Comm_Server1_SendType.AutoSize = True
        Me.Lbl_Comm_Server1_SendType.Location = New System.Drawing.Point(358, 27)
        Me.Lbl_Comm_Server1_SendType.Name = "Lbl_Comm_Server1_SendType"
        Me.Lbl_Comm_Server1_SendType.Size = New System.Drawing.Size(59, 13)
        Me.Lbl_Comm_Server1_SendType.TabIndex = 120
        Me.Lbl_Comm_Server1_SendType.Text = "Send Type"
        Me.Lbl_Comm_Server1_SendType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_Srvr1Port2
        '
        Me.NumUpDwn_Cnfg_Srvr1Port2.Location = New System.Drawing.Point(157, 97)
        Me.NumUpDwn_Cnfg_Srvr1Port2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_Srvr1Port2.Name = "NumUpDwn_Cnfg_Srvr1Port2"
        Me.NumUpDwn_Cnfg_Srvr1Port2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_Srvr1Port2.TabIndex = 118
        Me.NumUpDwn_Cnfg_Srvr1Port2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_Srvr1Port2.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Lbl_Cnfg_Srvr1Port2
        '
        Me.Lbl_Cnfg_Srvr1Port2.AutoSize = True
        Me.Lbl_Cnfg_Srvr1Port2.Location = New System.Drawing.Point(31, 102)
        Me.Lbl_Cnfg_Srvr1Port2.Name = "Lbl_Cnfg_Srvr1Port2"
        Me.Lbl_Cnfg_Srvr1Port2.Size = New System.Drawing.Size(42, 13)
        Me.Lbl_Cnfg_Srvr1Port2.TabIndex = 117
        Me.Lbl_Cnfg_Srvr1Port2.Text = "Port #2"
        Me.Lbl_Cnfg_Srvr1Port2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_Srvr1Port1
        '
        Me.NumUpDwn_Cnfg_Srvr1Port1.Location = New System.Drawing.Point(157, 60)
        Me.NumUpDwn_Cnfg_Srvr1Port1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_Srvr1Port1.Name = "NumUpDwn_Cnfg_Srvr1Port1"
        Me.NumUpDwn_Cnfg_Srvr1Port1.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_Srvr1Port1.TabIndex = 116
        Me.NumUpDwn_Cnfg_Srvr1Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_Srvr1Port1.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Lbl_Cnfg_Srvr1Port1
        '
        Me.Lbl_Cnfg_Srvr1Port1.AutoSize = True
        Me.Lbl_Cnfg_Srvr1Port1.Location = New System.Drawing.Point(31, 66)
        Me.Lbl_Cnfg_Srvr1Port1.Name = "Lbl_Cnfg_Srvr1Port1"
        Me.Lbl_Cnfg_Srvr1Port1.Size = New System.Drawing.Size(42, 13)
        Me.Lbl_Cnfg_Srvr1Port1.TabIndex = 76
        Me.Lbl_Cnfg_Srvr1Port1.Text = "Port #1"
        Me.Lbl_Cnfg_Srvr1Port1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Cnfg_Srvr1Adr
        '
        Me.MskdTxtBx_Cnfg_Srvr1Adr.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Srvr1Adr.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Srvr1Adr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Srvr1Adr.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Srvr1Adr.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Cnfg_Srvr1Adr.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Srvr1Adr.Name = "MskdTxtBx_Cnfg_Srvr1Adr"
        Me.MskdTxtBx_Cnfg_Srvr1Adr.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Srvr1Adr.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_Srvr1Adr.TabIndex = 0
        Me.MskdTxtBx_Cnfg_Srvr1Adr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Srvr1Adr.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_SrvrAdr1
        '
        Me.Lbl_Cnfg_SrvrAdr1.AutoSize = True
        Me.Lbl_Cnfg_SrvrAdr1.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_SrvrAdr1.Name = "Lbl_Cnfg_SrvrAdr1"
        Me.Lbl_Cnfg_SrvrAdr1.Size = New System.Drawing.Size(45, 13)
        Me.Lbl_Cnfg_SrvrAdr1.TabIndex = 74
        Me.Lbl_Cnfg_SrvrAdr1.Text = "Address"
        Me.Lbl_Cnfg_SrvrAdr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_Comm_SNTP
        '
        Me.TbPg_Comm_SNTP.Controls.Add(Me.GrpBx_Cnfg_Comm_SNTP2)
        Me.TbPg_Comm_SNTP.Controls.Add(Me.GrpBx_Cnfg_Comm_SNTP1)
        Me.TbPg_Comm_SNTP.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Comm_SNTP.Name = "TbPg_Comm_SNTP"
        Me.TbPg_Comm_SNTP.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Comm_SNTP.Size = New System.Drawing.Size(785, 402)
        Me.TbPg_Comm_SNTP.TabIndex = 1
        Me.TbPg_Comm_SNTP.Text = "SNTP"
        Me.TbPg_Comm_SNTP.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Comm_SNTP2
        '
        Me.GrpBx_Cnfg_Comm_SNTP2.Controls.Add(Me.NumUpDwn_Cnfg_Snmp2Port1)
        Me.GrpBx_Cnfg_Comm_SNTP2.Controls.Add(Me.Label1)
        Me.GrpBx_Cnfg_Comm_SNTP2.Controls.Add(Me.MskdTxtBx_Cnfg_SnmpAdr2)
        Me.GrpBx_Cnfg_Comm_SNTP2.Controls.Add(Me.Label2)
        Me.GrpBx_Cnfg_Comm_SNTP2.Location = New System.Drawing.Point(20, 96)
        Me.GrpBx_Cnfg_Comm_SNTP2.Name = "GrpBx_Cnfg_Comm_SNTP2"
        Me.GrpBx_Cnfg_Comm_SNTP2.Size = New System.Drawing.Size(676, 73)
        Me.GrpBx_Cnfg_Comm_SNTP2.TabIndex = 89
        Me.GrpBx_Cnfg_Comm_SNTP2.TabStop = False
        Me.GrpBx_Cnfg_Comm_SNTP2.Text = "SNTP #2"
        '
        'NumUpDwn_Cnfg_Snmp2Port1
        '
        Me.NumUpDwn_Cnfg_Snmp2Port1.Location = New System.Drawing.Point(508, 29)
        Me.NumUpDwn_Cnfg_Snmp2Port1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_Snmp2Port1.Name = "NumUpDwn_Cnfg_Snmp2Port1"
        Me.NumUpDwn_Cnfg_Snmp2Port1.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_Snmp2Port1.TabIndex = 120
        Me.NumUpDwn_Cnfg_Snmp2Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_Snmp2Port1.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(382, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "Port #2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Cnfg_SnmpAdr2
        '
        Me.MskdTxtBx_Cnfg_SnmpAdr2.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_SnmpAdr2.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_SnmpAdr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_SnmpAdr2.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_SnmpAdr2.Location = New System.Drawing.Point(157, 29)
        Me.MskdTxtBx_Cnfg_SnmpAdr2.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_SnmpAdr2.Name = "MskdTxtBx_Cnfg_SnmpAdr2"
        Me.MskdTxtBx_Cnfg_SnmpAdr2.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_SnmpAdr2.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_SnmpAdr2.TabIndex = 117
        Me.MskdTxtBx_Cnfg_SnmpAdr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_SnmpAdr2.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 118
        Me.Label2.Text = "Address #2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Comm_SNTP1
        '
        Me.GrpBx_Cnfg_Comm_SNTP1.Controls.Add(Me.NumUpDwn_Cnfg_Snmp1Port1)
        Me.GrpBx_Cnfg_Comm_SNTP1.Controls.Add(Me.Lbl_Comm_SNTPAdr1Port1)
        Me.GrpBx_Cnfg_Comm_SNTP1.Controls.Add(Me.MskdTxtBx_Cnfg_SnmpAdr1)
        Me.GrpBx_Cnfg_Comm_SNTP1.Controls.Add(Me.Lbl_Comm_SNTPAdr1)
        Me.GrpBx_Cnfg_Comm_SNTP1.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Cnfg_Comm_SNTP1.Name = "GrpBx_Cnfg_Comm_SNTP1"
        Me.GrpBx_Cnfg_Comm_SNTP1.Size = New System.Drawing.Size(676, 69)
        Me.GrpBx_Cnfg_Comm_SNTP1.TabIndex = 88
        Me.GrpBx_Cnfg_Comm_SNTP1.TabStop = False
        Me.GrpBx_Cnfg_Comm_SNTP1.Text = "SNTP #1"
        '
        'NumUpDwn_Cnfg_Snmp1Port1
        '
        Me.NumUpDwn_Cnfg_Snmp1Port1.Location = New System.Drawing.Point(508, 24)
        Me.NumUpDwn_Cnfg_Snmp1Port1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_Snmp1Port1.Name = "NumUpDwn_Cnfg_Snmp1Port1"
        Me.NumUpDwn_Cnfg_Snmp1Port1.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_Snmp1Port1.TabIndex = 116
        Me.NumUpDwn_Cnfg_Snmp1Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_Snmp1Port1.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Lbl_Comm_SNTPAdr1Port1
        '
        Me.Lbl_Comm_SNTPAdr1Port1.AutoSize = True
        Me.Lbl_Comm_SNTPAdr1Port1.Location = New System.Drawing.Point(382, 26)
        Me.Lbl_Comm_SNTPAdr1Port1.Name = "Lbl_Comm_SNTPAdr1Port1"
        Me.Lbl_Comm_SNTPAdr1Port1.Size = New System.Drawing.Size(42, 13)
        Me.Lbl_Comm_SNTPAdr1Port1.TabIndex = 76
        Me.Lbl_Comm_SNTPAdr1Port1.Text = "Port #1"
        Me.Lbl_Comm_SNTPAdr1Port1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Cnfg_SnmpAdr1
        '
        Me.MskdTxtBx_Cnfg_SnmpAdr1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_SnmpAdr1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_SnmpAdr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_SnmpAdr1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_SnmpAdr1.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Cnfg_SnmpAdr1.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_SnmpAdr1.Name = "MskdTxtBx_Cnfg_SnmpAdr1"
        Me.MskdTxtBx_Cnfg_SnmpAdr1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_SnmpAdr1.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_SnmpAdr1.TabIndex = 0
        Me.MskdTxtBx_Cnfg_SnmpAdr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_SnmpAdr1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Comm_SNTPAdr1
        '
        Me.Lbl_Comm_SNTPAdr1.AutoSize = True
        Me.Lbl_Comm_SNTPAdr1.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Comm_SNTPAdr1.Name = "Lbl_Comm_SNTPAdr1"
        Me.Lbl_Comm_SNTPAdr1.Size = New System.Drawing.Size(61, 13)
        Me.Lbl_Comm_SNTPAdr1.TabIndex = 74
        Me.Lbl_Comm_SNTPAdr1.Text = "Address #1"
        Me.Lbl_Comm_SNTPAdr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_Comm_APN
        '
        Me.TbPg_Comm_APN.Controls.Add(Me.GrpBx_Cnfg_Comm_APN2)
        Me.TbPg_Comm_APN.Controls.Add(Me.GrpBx_Cnfg_Comm_APN1)
        Me.TbPg_Comm_APN.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Comm_APN.Name = "TbPg_Comm_APN"
        Me.TbPg_Comm_APN.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Comm_APN.Size = New System.Drawing.Size(785, 402)
        Me.TbPg_Comm_APN.TabIndex = 2
        Me.TbPg_Comm_APN.Text = "APN"
        Me.TbPg_Comm_APN.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Comm_APN2
        '
        Me.GrpBx_Cnfg_Comm_APN2.Controls.Add(Me.MskdTxtBx_Cnfg_Apn2Pass1)
        Me.GrpBx_Cnfg_Comm_APN2.Controls.Add(Me.Lbl_Comm_Apn2_Password1)
        Me.GrpBx_Cnfg_Comm_APN2.Controls.Add(Me.Lbl_Comm_Apn2_UserName1)
        Me.GrpBx_Cnfg_Comm_APN2.Controls.Add(Me.MskdTxtBx_Cnfg_Apn2UserName1)
        Me.GrpBx_Cnfg_Comm_APN2.Controls.Add(Me.MskdTxtBx_Cnfg_Apn2Adr1)
        Me.GrpBx_Cnfg_Comm_APN2.Controls.Add(Me.Lbl_Cnfg_Apn2Adr1)
        Me.GrpBx_Cnfg_Comm_APN2.Location = New System.Drawing.Point(20, 119)
        Me.GrpBx_Cnfg_Comm_APN2.Name = "GrpBx_Cnfg_Comm_APN2"
        Me.GrpBx_Cnfg_Comm_APN2.Size = New System.Drawing.Size(676, 94)
        Me.GrpBx_Cnfg_Comm_APN2.TabIndex = 89
        Me.GrpBx_Cnfg_Comm_APN2.TabStop = False
        Me.GrpBx_Cnfg_Comm_APN2.Text = "APN #2"
        '
        'MskdTxtBx_Cnfg_Apn2Pass1
        '
        Me.MskdTxtBx_Cnfg_Apn2Pass1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Apn2Pass1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Apn2Pass1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Apn2Pass1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Apn2Pass1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Cnfg_Apn2Pass1.Location = New System.Drawing.Point(477, 20)
        Me.MskdTxtBx_Cnfg_Apn2Pass1.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Apn2Pass1.Name = "MskdTxtBx_Cnfg_Apn2Pass1"
        Me.MskdTxtBx_Cnfg_Apn2Pass1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Apn2Pass1.ResetOnSpace = False
        Me.MskdTxtBx_Cnfg_Apn2Pass1.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_Apn2Pass1.SkipLiterals = False
        Me.MskdTxtBx_Cnfg_Apn2Pass1.TabIndex = 132
        Me.MskdTxtBx_Cnfg_Apn2Pass1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Apn2Pass1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Comm_Apn2_Password1
        '
        Me.Lbl_Comm_Apn2_Password1.AutoSize = True
        Me.Lbl_Comm_Apn2_Password1.Location = New System.Drawing.Point(357, 27)
        Me.Lbl_Comm_Apn2_Password1.Name = "Lbl_Comm_Apn2_Password1"
        Me.Lbl_Comm_Apn2_Password1.Size = New System.Drawing.Size(69, 13)
        Me.Lbl_Comm_Apn2_Password1.TabIndex = 134
        Me.Lbl_Comm_Apn2_Password1.Text = "Password #2"
        Me.Lbl_Comm_Apn2_Password1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Comm_Apn2_UserName1
        '
        Me.Lbl_Comm_Apn2_UserName1.AutoSize = True
        Me.Lbl_Comm_Apn2_UserName1.Location = New System.Drawing.Point(31, 27)
        Me.Lbl_Comm_Apn2_UserName1.Name = "Lbl_Comm_Apn2_UserName1"
        Me.Lbl_Comm_Apn2_UserName1.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_Comm_Apn2_UserName1.TabIndex = 133
        Me.Lbl_Comm_Apn2_UserName1.Text = "User Name #2"
        Me.Lbl_Comm_Apn2_UserName1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Cnfg_Apn2UserName1
        '
        Me.MskdTxtBx_Cnfg_Apn2UserName1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Apn2UserName1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Apn2UserName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Apn2UserName1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Apn2UserName1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Cnfg_Apn2UserName1.Location = New System.Drawing.Point(157, 20)
        Me.MskdTxtBx_Cnfg_Apn2UserName1.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Apn2UserName1.Name = "MskdTxtBx_Cnfg_Apn2UserName1"
        Me.MskdTxtBx_Cnfg_Apn2UserName1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Apn2UserName1.ResetOnSpace = False
        Me.MskdTxtBx_Cnfg_Apn2UserName1.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_Apn2UserName1.SkipLiterals = False
        Me.MskdTxtBx_Cnfg_Apn2UserName1.TabIndex = 131
        Me.MskdTxtBx_Cnfg_Apn2UserName1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Apn2UserName1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MskdTxtBx_Cnfg_Apn2Adr1
        '
        Me.MskdTxtBx_Cnfg_Apn2Adr1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Apn2Adr1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Apn2Adr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Apn2Adr1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Apn2Adr1.Location = New System.Drawing.Point(157, 55)
        Me.MskdTxtBx_Cnfg_Apn2Adr1.Mask = "CCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Apn2Adr1.Name = "MskdTxtBx_Cnfg_Apn2Adr1"
        Me.MskdTxtBx_Cnfg_Apn2Adr1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Apn2Adr1.Size = New System.Drawing.Size(205, 20)
        Me.MskdTxtBx_Cnfg_Apn2Adr1.TabIndex = 129
        Me.MskdTxtBx_Cnfg_Apn2Adr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Apn2Adr1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_Apn2Adr1
        '
        Me.Lbl_Cnfg_Apn2Adr1.AutoSize = True
        Me.Lbl_Cnfg_Apn2Adr1.Location = New System.Drawing.Point(31, 57)
        Me.Lbl_Cnfg_Apn2Adr1.Name = "Lbl_Cnfg_Apn2Adr1"
        Me.Lbl_Cnfg_Apn2Adr1.Size = New System.Drawing.Size(61, 13)
        Me.Lbl_Cnfg_Apn2Adr1.TabIndex = 130
        Me.Lbl_Cnfg_Apn2Adr1.Text = "Address #2"
        Me.Lbl_Cnfg_Apn2Adr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Comm_APN1
        '
        Me.GrpBx_Cnfg_Comm_APN1.Controls.Add(Me.MskdTxtBx_Cnfg_Apn1Pass1)
        Me.GrpBx_Cnfg_Comm_APN1.Controls.Add(Me.Lbl_Comm_APN1_Password1)
        Me.GrpBx_Cnfg_Comm_APN1.Controls.Add(Me.Lbl_Comm_APN1_UserName1)
        Me.GrpBx_Cnfg_Comm_APN1.Controls.Add(Me.MskdTxtBx_Cnfg_Apn1UserName1)
        Me.GrpBx_Cnfg_Comm_APN1.Controls.Add(Me.MskdTxtBx_Cnfg_Apn1Adr1)
        Me.GrpBx_Cnfg_Comm_APN1.Controls.Add(Me.Lbl_Cnfg_Apn1Adr1)
        Me.GrpBx_Cnfg_Comm_APN1.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Cnfg_Comm_APN1.Name = "GrpBx_Cnfg_Comm_APN1"
        Me.GrpBx_Cnfg_Comm_APN1.Size = New System.Drawing.Size(676, 93)
        Me.GrpBx_Cnfg_Comm_APN1.TabIndex = 88
        Me.GrpBx_Cnfg_Comm_APN1.TabStop = False
        Me.GrpBx_Cnfg_Comm_APN1.Text = "APN #1"
        '
        'MskdTxtBx_Cnfg_Apn1Pass1
        '
        Me.MskdTxtBx_Cnfg_Apn1Pass1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Apn1Pass1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Apn1Pass1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Apn1Pass1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Apn1Pass1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Cnfg_Apn1Pass1.Location = New System.Drawing.Point(477, 19)
        Me.MskdTxtBx_Cnfg_Apn1Pass1.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Apn1Pass1.Name = "MskdTxtBx_Cnfg_Apn1Pass1"
        Me.MskdTxtBx_Cnfg_Apn1Pass1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Apn1Pass1.ResetOnSpace = False
        Me.MskdTxtBx_Cnfg_Apn1Pass1.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_Apn1Pass1.SkipLiterals = False
        Me.MskdTxtBx_Cnfg_Apn1Pass1.TabIndex = 126
        Me.MskdTxtBx_Cnfg_Apn1Pass1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Apn1Pass1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Comm_APN1_Password1
        '
        Me.Lbl_Comm_APN1_Password1.AutoSize = True
        Me.Lbl_Comm_APN1_Password1.Location = New System.Drawing.Point(357, 26)
        Me.Lbl_Comm_APN1_Password1.Name = "Lbl_Comm_APN1_Password1"
        Me.Lbl_Comm_APN1_Password1.Size = New System.Drawing.Size(69, 13)
        Me.Lbl_Comm_APN1_Password1.TabIndex = 128
        Me.Lbl_Comm_APN1_Password1.Text = "Password #1"
        Me.Lbl_Comm_APN1_Password1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Comm_APN1_UserName1
        '
        Me.Lbl_Comm_APN1_UserName1.AutoSize = True
        Me.Lbl_Comm_APN1_UserName1.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Comm_APN1_UserName1.Name = "Lbl_Comm_APN1_UserName1"
        Me.Lbl_Comm_APN1_UserName1.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_Comm_APN1_UserName1.TabIndex = 127
        Me.Lbl_Comm_APN1_UserName1.Text = "User Name #1"
        Me.Lbl_Comm_APN1_UserName1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Cnfg_Apn1UserName1
        '
        Me.MskdTxtBx_Cnfg_Apn1UserName1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Apn1UserName1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Apn1UserName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Apn1UserName1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Apn1UserName1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_Cnfg_Apn1UserName1.Location = New System.Drawing.Point(157, 19)
        Me.MskdTxtBx_Cnfg_Apn1UserName1.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Apn1UserName1.Name = "MskdTxtBx_Cnfg_Apn1UserName1"
        Me.MskdTxtBx_Cnfg_Apn1UserName1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Apn1UserName1.ResetOnSpace = False
        Me.MskdTxtBx_Cnfg_Apn1UserName1.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Cnfg_Apn1UserName1.SkipLiterals = False
        Me.MskdTxtBx_Cnfg_Apn1UserName1.TabIndex = 125
        Me.MskdTxtBx_Cnfg_Apn1UserName1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Apn1UserName1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MskdTxtBx_Cnfg_Apn1Adr1
        '
        Me.MskdTxtBx_Cnfg_Apn1Adr1.AsciiOnly = True
        Me.MskdTxtBx_Cnfg_Apn1Adr1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Cnfg_Apn1Adr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Cnfg_Apn1Adr1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Cnfg_Apn1Adr1.Location = New System.Drawing.Point(157, 54)
        Me.MskdTxtBx_Cnfg_Apn1Adr1.Mask = "CCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Cnfg_Apn1Adr1.Name = "MskdTxtBx_Cnfg_Apn1Adr1"
        Me.MskdTxtBx_Cnfg_Apn1Adr1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Cnfg_Apn1Adr1.Size = New System.Drawing.Size(205, 20)
        Me.MskdTxtBx_Cnfg_Apn1Adr1.TabIndex = 0
        Me.MskdTxtBx_Cnfg_Apn1Adr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Cnfg_Apn1Adr1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_Apn1Adr1
        '
        Me.Lbl_Cnfg_Apn1Adr1.AutoSize = True
        Me.Lbl_Cnfg_Apn1Adr1.Location = New System.Drawing.Point(31, 56)
        Me.Lbl_Cnfg_Apn1Adr1.Name = "Lbl_Cnfg_Apn1Adr1"
        Me.Lbl_Cnfg_Apn1Adr1.Size = New System.Drawing.Size(61, 13)
        Me.Lbl_Cnfg_Apn1Adr1.TabIndex = 74
        Me.Lbl_Cnfg_Apn1Adr1.Text = "Address #1"
        Me.Lbl_Cnfg_Apn1Adr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_InpFlag
        '
        Me.TbPg_InpFlag.AutoScroll = True
        Me.TbPg_InpFlag.Controls.Add(Me.TblLayout_InputFlags)
        Me.TbPg_InpFlag.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_InpFlag.Name = "TbPg_InpFlag"
        Me.TbPg_InpFlag.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_InpFlag.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_InpFlag.TabIndex = 44
        Me.TbPg_InpFlag.Text = "Input Flags"
        Me.TbPg_InpFlag.UseVisualStyleBackColor = True
        '
        'TblLayout_InputFlags
        '
        Me.TblLayout_InputFlags.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
    End Sub

End Class

End Namespace
