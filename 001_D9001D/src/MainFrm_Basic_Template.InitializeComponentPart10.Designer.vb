Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        '
        'Lbl_Cnfg_MnLVltLim1_ValLN
        '
        Me.Lbl_Cnfg_MnLVltLim1_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label189
        '
        Me.Label189.BackColor = System.Drawing.Color.Cyan
        Me.Label189.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label189.Location = New System.Drawing.Point(14, 234)
        Me.Label189.Margin = New System.Windows.Forms.Padding(3)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(160, 24)
        Me.Label189.TabIndex = 82
        Me.Label189.Text = "High Voltage"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label190
        '
        Me.Label190.BackColor = System.Drawing.Color.Cyan
        Me.Label190.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label190.Location = New System.Drawing.Point(14, 264)
        Me.Label190.Margin = New System.Windows.Forms.Padding(3)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(160, 24)
        Me.Label190.TabIndex = 84
        Me.Label190.Text = "Drop Out"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label191
        '
        Me.Label191.BackColor = System.Drawing.Color.Cyan
        Me.Label191.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label191.Location = New System.Drawing.Point(14, 204)
        Me.Label191.Margin = New System.Windows.Forms.Padding(3)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(160, 24)
        Me.Label191.TabIndex = 83
        Me.Label191.Text = "Low Voltage"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnVltDrp_ValLL
        '
        Me.Lbl_Cnfg_MnVltDrp_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnVltDrp_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnVltDrp_ValLL.Location = New System.Drawing.Point(270, 264)
        Me.Lbl_Cnfg_MnVltDrp_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltDrp_ValLL.Name = "Lbl_Cnfg_MnVltDrp_ValLL"
        Me.Lbl_Cnfg_MnVltDrp_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnVltDrp_ValLL.TabIndex = 81
        Me.Lbl_Cnfg_MnVltDrp_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnVltDrp_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnVltDrp
        '
        Me.Lbl_Cnfg_MnVltDrp.AutoSize = True
        Me.Lbl_Cnfg_MnVltDrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_MnVltDrp.Location = New System.Drawing.Point(105, 120)
        Me.Lbl_Cnfg_MnVltDrp.Name = "Lbl_Cnfg_MnVltDrp"
        Me.Lbl_Cnfg_MnVltDrp.Size = New System.Drawing.Size(116, 13)
        Me.Lbl_Cnfg_MnVltDrp.TabIndex = 80
        Me.Lbl_Cnfg_MnVltDrp.Text = "Instant Mains Drop Out"
        Me.Lbl_Cnfg_MnVltDrp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_MnHVltLim_ValLL
        '
        Me.Lbl_Cnfg_MnHVltLim_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnHVltLim_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnHVltLim_ValLL.Location = New System.Drawing.Point(270, 234)
        Me.Lbl_Cnfg_MnHVltLim_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnHVltLim_ValLL.Name = "Lbl_Cnfg_MnHVltLim_ValLL"
        Me.Lbl_Cnfg_MnHVltLim_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnHVltLim_ValLL.TabIndex = 59
        Me.Lbl_Cnfg_MnHVltLim_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnHVltLim_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnHVltLim_ValLN
        '
        Me.Lbl_Cnfg_MnHVltLim_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnHVltLim_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnHVltLim_ValLN.Location = New System.Drawing.Point(180, 234)
        Me.Lbl_Cnfg_MnHVltLim_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnHVltLim_ValLN.Name = "Lbl_Cnfg_MnHVltLim_ValLN"
        Me.Lbl_Cnfg_MnHVltLim_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnHVltLim_ValLN.TabIndex = 25
        Me.Lbl_Cnfg_MnHVltLim_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnHVltLim_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_Cnfg_MnHVltLim
        '
        Me.TrckBr_Cnfg_MnHVltLim.AutoSize = False
        Me.TrckBr_Cnfg_MnHVltLim.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_MnHVltLim.LargeChange = 10
        Me.TrckBr_Cnfg_MnHVltLim.Location = New System.Drawing.Point(284, 84)
        Me.TrckBr_Cnfg_MnHVltLim.Maximum = 1000
        Me.TrckBr_Cnfg_MnHVltLim.Minimum = -999
        Me.TrckBr_Cnfg_MnHVltLim.Name = "TrckBr_Cnfg_MnHVltLim"
        Me.TrckBr_Cnfg_MnHVltLim.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_MnHVltLim.TabIndex = 2
        Me.TrckBr_Cnfg_MnHVltLim.TickFrequency = 5
        Me.TrckBr_Cnfg_MnHVltLim.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_Cnfg_MnHVltLim
        '
        Me.NumUpDwn_Cnfg_MnHVltLim.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_MnHVltLim.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_MnHVltLim.Location = New System.Drawing.Point(554, 84)
        Me.NumUpDwn_Cnfg_MnHVltLim.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_MnHVltLim.Minimum = New Decimal(New Integer() {999, 0, 0, -2147418112})
        Me.NumUpDwn_Cnfg_MnHVltLim.Name = "NumUpDwn_Cnfg_MnHVltLim"
        Me.NumUpDwn_Cnfg_MnHVltLim.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_MnHVltLim.TabIndex = 3
        Me.NumUpDwn_Cnfg_MnHVltLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cnfg_MnVltDrp_ValLN
        '
        Me.Lbl_Cnfg_MnVltDrp_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnVltDrp_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnVltDrp_ValLN.Location = New System.Drawing.Point(180, 264)
        Me.Lbl_Cnfg_MnVltDrp_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnVltDrp_ValLN.Name = "Lbl_Cnfg_MnVltDrp_ValLN"
        Me.Lbl_Cnfg_MnVltDrp_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnVltDrp_ValLN.TabIndex = 79
        Me.Lbl_Cnfg_MnVltDrp_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnVltDrp_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_MnVltDrp
        '
        Me.NumUpDwn_Cnfg_MnVltDrp.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_MnVltDrp.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_MnVltDrp.Location = New System.Drawing.Point(554, 114)
        Me.NumUpDwn_Cnfg_MnVltDrp.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_MnVltDrp.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumUpDwn_Cnfg_MnVltDrp.Name = "NumUpDwn_Cnfg_MnVltDrp"
        Me.NumUpDwn_Cnfg_MnVltDrp.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_MnVltDrp.TabIndex = 5
        Me.NumUpDwn_Cnfg_MnVltDrp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_MnVltDrp
        '
        Me.TrckBr_Cnfg_MnVltDrp.AutoSize = False
        Me.TrckBr_Cnfg_MnVltDrp.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_MnVltDrp.LargeChange = 10
        Me.TrckBr_Cnfg_MnVltDrp.Location = New System.Drawing.Point(284, 114)
        Me.TrckBr_Cnfg_MnVltDrp.Maximum = 500
        Me.TrckBr_Cnfg_MnVltDrp.Name = "TrckBr_Cnfg_MnVltDrp"
        Me.TrckBr_Cnfg_MnVltDrp.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_MnVltDrp.TabIndex = 4
        Me.TrckBr_Cnfg_MnVltDrp.TickFrequency = MBPollTimeMin
        Me.TrckBr_Cnfg_MnVltDrp.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_Cnfg_MnHVltLim
        '
        Me.Lbl_Cnfg_MnHVltLim.AutoSize = True
        Me.Lbl_Cnfg_MnHVltLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_MnHVltLim.Location = New System.Drawing.Point(105, 88)
        Me.Lbl_Cnfg_MnHVltLim.Name = "Lbl_Cnfg_MnHVltLim"
        Me.Lbl_Cnfg_MnHVltLim.Size = New System.Drawing.Size(68, 13)
        Me.Lbl_Cnfg_MnHVltLim.TabIndex = 57
        Me.Lbl_Cnfg_MnHVltLim.Text = "High Voltage"
        Me.Lbl_Cnfg_MnHVltLim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_VltLim_Unt2
        '
        Me.Lbl_Cnfg_VltLim_Unt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Lbl_Cnfg_VltLim_Unt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_VltLim_Unt2.Location = New System.Drawing.Point(270, 175)
        Me.Lbl_Cnfg_VltLim_Unt2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_VltLim_Unt2.Name = "Lbl_Cnfg_VltLim_Unt2"
        Me.Lbl_Cnfg_VltLim_Unt2.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_VltLim_Unt2.TabIndex = 76
        Me.Lbl_Cnfg_VltLim_Unt2.Text = "V1 Ph - Ph"
        Me.Lbl_Cnfg_VltLim_Unt2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_VltLim_Unt1
        '
        Me.Lbl_Cnfg_VltLim_Unt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Lbl_Cnfg_VltLim_Unt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_VltLim_Unt1.Location = New System.Drawing.Point(179, 175)
        Me.Lbl_Cnfg_VltLim_Unt1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_VltLim_Unt1.Name = "Lbl_Cnfg_VltLim_Unt1"
        Me.Lbl_Cnfg_VltLim_Unt1.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_VltLim_Unt1.TabIndex = 75
        Me.Lbl_Cnfg_VltLim_Unt1.Text = "V1 Ph - N"
        Me.Lbl_Cnfg_VltLim_Unt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim_ValLL
        '
        Me.Lbl_Cnfg_MnLVltLim_ValLL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnLVltLim_ValLL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnLVltLim_ValLL.Location = New System.Drawing.Point(270, 204)
        Me.Lbl_Cnfg_MnLVltLim_ValLL.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnLVltLim_ValLL.Name = "Lbl_Cnfg_MnLVltLim_ValLL"
        Me.Lbl_Cnfg_MnLVltLim_ValLL.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnLVltLim_ValLL.TabIndex = 60
        Me.Lbl_Cnfg_MnLVltLim_ValLL.Text = "0,0"
        Me.Lbl_Cnfg_MnLVltLim_ValLL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim
        '
        Me.Lbl_Cnfg_MnLVltLim.AutoSize = True
        Me.Lbl_Cnfg_MnLVltLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_MnLVltLim.Location = New System.Drawing.Point(105, 58)
        Me.Lbl_Cnfg_MnLVltLim.Name = "Lbl_Cnfg_MnLVltLim"
        Me.Lbl_Cnfg_MnLVltLim.Size = New System.Drawing.Size(66, 13)
        Me.Lbl_Cnfg_MnLVltLim.TabIndex = 58
        Me.Lbl_Cnfg_MnLVltLim.Text = "Low Voltage"
        Me.Lbl_Cnfg_MnLVltLim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_VltLim_UntPrc
        '
        Me.Lbl_Cnfg_VltLim_UntPrc.AutoSize = True
        Me.Lbl_Cnfg_VltLim_UntPrc.Location = New System.Drawing.Point(579, 29)
        Me.Lbl_Cnfg_VltLim_UntPrc.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_VltLim_UntPrc.Name = "Lbl_Cnfg_VltLim_UntPrc"
        Me.Lbl_Cnfg_VltLim_UntPrc.Size = New System.Drawing.Size(15, 13)
        Me.Lbl_Cnfg_VltLim_UntPrc.TabIndex = 56
        Me.Lbl_Cnfg_VltLim_UntPrc.Text = "%"
        Me.Lbl_Cnfg_VltLim_UntPrc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_MnLVltLim_ValLN
        '
        Me.Lbl_Cnfg_MnLVltLim_ValLN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_MnLVltLim_ValLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_MnLVltLim_ValLN.Location = New System.Drawing.Point(180, 204)
        Me.Lbl_Cnfg_MnLVltLim_ValLN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_MnLVltLim_ValLN.Name = "Lbl_Cnfg_MnLVltLim_ValLN"
        Me.Lbl_Cnfg_MnLVltLim_ValLN.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_MnLVltLim_ValLN.TabIndex = 43
        Me.Lbl_Cnfg_MnLVltLim_ValLN.Text = "0,0"
        Me.Lbl_Cnfg_MnLVltLim_ValLN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_MnLVltLim
        '
        Me.NumUpDwn_Cnfg_MnLVltLim.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_MnLVltLim.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_MnLVltLim.Location = New System.Drawing.Point(554, 54)
        Me.NumUpDwn_Cnfg_MnLVltLim.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_MnLVltLim.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_MnLVltLim.Minimum = New Decimal(New Integer() {MBPollTimeMin, 0, 0, -2147483648})
        Me.NumUpDwn_Cnfg_MnLVltLim.Name = "NumUpDwn_Cnfg_MnLVltLim"
        Me.NumUpDwn_Cnfg_MnLVltLim.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_MnLVltLim.TabIndex = 1
        Me.NumUpDwn_Cnfg_MnLVltLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_MnLVltLim
        '
        Me.TrckBr_Cnfg_MnLVltLim.AutoSize = False
        Me.TrckBr_Cnfg_MnLVltLim.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_MnLVltLim.LargeChange = 10
        Me.TrckBr_Cnfg_MnLVltLim.Location = New System.Drawing.Point(284, 54)
        Me.TrckBr_Cnfg_MnLVltLim.Maximum = 999
        Me.TrckBr_Cnfg_MnLVltLim.Minimum = -1000
        Me.TrckBr_Cnfg_MnLVltLim.Name = "TrckBr_Cnfg_MnLVltLim"
        Me.TrckBr_Cnfg_MnLVltLim.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_MnLVltLim.TabIndex = 0
        Me.TrckBr_Cnfg_MnLVltLim.TickFrequency = MBPollTimeMin
        Me.TrckBr_Cnfg_MnLVltLim.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TbPg_MainsCnfgFrq
        '
        Me.TbPg_MainsCnfgFrq.Controls.Add(Me.GrpBx_Cnfg_Mains_FrqFail)
        Me.TbPg_MainsCnfgFrq.Controls.Add(Me.GrpBx_Cnfg_Mains_FrqLim)
        Me.TbPg_MainsCnfgFrq.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_MainsCnfgFrq.Name = "TbPg_MainsCnfgFrq"
        Me.TbPg_MainsCnfgFrq.Size = New System.Drawing.Size(899, 635)
        Me.TbPg_MainsCnfgFrq.TabIndex = 38
        Me.TbPg_MainsCnfgFrq.Text = "Frequency"
        Me.TbPg_MainsCnfgFrq.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mains_FrqFail
        '
        Me.GrpBx_Cnfg_Mains_FrqFail.Controls.Add(Me.Lbl_Cnfg_FrqFlTmr_Unt)
        Me.GrpBx_Cnfg_Mains_FrqFail.Controls.Add(Me.NumUpDwn_Cnfg_FrqFlTmr)
        Me.GrpBx_Cnfg_Mains_FrqFail.Controls.Add(Me.TrckBr_Cnfg_FrqFlTmr)
        Me.GrpBx_Cnfg_Mains_FrqFail.Controls.Add(Me.Lbl_Cnfg_FrqFlTmr)
        Me.GrpBx_Cnfg_Mains_FrqFail.Location = New System.Drawing.Point(15, 149)
        Me.GrpBx_Cnfg_Mains_FrqFail.Name = "GrpBx_Cnfg_Mains_FrqFail"
        Me.GrpBx_Cnfg_Mains_FrqFail.Size = New System.Drawing.Size(572, 65)
        Me.GrpBx_Cnfg_Mains_FrqFail.TabIndex = 1
        Me.GrpBx_Cnfg_Mains_FrqFail.TabStop = False
        Me.GrpBx_Cnfg_Mains_FrqFail.Text = "Frequency Fail"
        '
        'Lbl_Cnfg_FrqFlTmr_Unt
        '
        Me.Lbl_Cnfg_FrqFlTmr_Unt.AutoSize = True
        Me.Lbl_Cnfg_FrqFlTmr_Unt.Location = New System.Drawing.Point(515, 27)
        Me.Lbl_Cnfg_FrqFlTmr_Unt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqFlTmr_Unt.Name = "Lbl_Cnfg_FrqFlTmr_Unt"
        Me.Lbl_Cnfg_FrqFlTmr_Unt.Size = New System.Drawing.Size(24, 13)
        Me.Lbl_Cnfg_FrqFlTmr_Unt.TabIndex = 54
        Me.Lbl_Cnfg_FrqFlTmr_Unt.Text = "sec"
        Me.Lbl_Cnfg_FrqFlTmr_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_FrqFlTmr
        '
        Me.NumUpDwn_Cnfg_FrqFlTmr.Location = New System.Drawing.Point(435, 25)
        Me.NumUpDwn_Cnfg_FrqFlTmr.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_FrqFlTmr.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumUpDwn_Cnfg_FrqFlTmr.Name = "NumUpDwn_Cnfg_FrqFlTmr"
        Me.NumUpDwn_Cnfg_FrqFlTmr.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_FrqFlTmr.TabIndex = 1
        Me.NumUpDwn_Cnfg_FrqFlTmr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_FrqFlTmr
        '
        Me.TrckBr_Cnfg_FrqFlTmr.AutoSize = False
        Me.TrckBr_Cnfg_FrqFlTmr.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_FrqFlTmr.Location = New System.Drawing.Point(165, 25)
        Me.TrckBr_Cnfg_FrqFlTmr.Name = "TrckBr_Cnfg_FrqFlTmr"
        Me.TrckBr_Cnfg_FrqFlTmr.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_FrqFlTmr.TabIndex = 0
        Me.TrckBr_Cnfg_FrqFlTmr.TickFrequency = 5
        Me.TrckBr_Cnfg_FrqFlTmr.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_Cnfg_FrqFlTmr
        '
        Me.Lbl_Cnfg_FrqFlTmr.AutoSize = True
        Me.Lbl_Cnfg_FrqFlTmr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_FrqFlTmr.Location = New System.Drawing.Point(106, 27)
        Me.Lbl_Cnfg_FrqFlTmr.Name = "Lbl_Cnfg_FrqFlTmr"
        Me.Lbl_Cnfg_FrqFlTmr.Size = New System.Drawing.Size(33, 13)
        Me.Lbl_Cnfg_FrqFlTmr.TabIndex = 51
        Me.Lbl_Cnfg_FrqFlTmr.Text = "Timer"
        Me.Lbl_Cnfg_FrqFlTmr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Mains_FrqLim
        '
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqHLim_Val2)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Label228)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqLLim_Val2)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqHLim_Val1)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Label234)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqLLim_Val1)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqHLim_Val)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Label242)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqLLim_Val)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqLLim)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqHLim)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.Lbl_Cnfg_FrqLim_UntPrc)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.TrckBr_Cnfg_FrqHLim)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.NumUpDwn_Cnfg_FrqHLim)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.NumUpDwn_Cnfg_FrqLLim)
        Me.GrpBx_Cnfg_Mains_FrqLim.Controls.Add(Me.TrckBr_Cnfg_FrqLLim)
        Me.GrpBx_Cnfg_Mains_FrqLim.Location = New System.Drawing.Point(15, 20)
        Me.GrpBx_Cnfg_Mains_FrqLim.Name = "GrpBx_Cnfg_Mains_FrqLim"
        Me.GrpBx_Cnfg_Mains_FrqLim.Size = New System.Drawing.Size(794, 119)
        Me.GrpBx_Cnfg_Mains_FrqLim.TabIndex = 0
        Me.GrpBx_Cnfg_Mains_FrqLim.TabStop = False
        Me.GrpBx_Cnfg_Mains_FrqLim.Text = "Frequency Limit"
        '
        'Lbl_Cnfg_FrqHLim_Val2
        '
        Me.Lbl_Cnfg_FrqHLim_Val2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_FrqHLim_Val2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_FrqHLim_Val2.Location = New System.Drawing.Point(687, 75)
        Me.Lbl_Cnfg_FrqHLim_Val2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqHLim_Val2.Name = "Lbl_Cnfg_FrqHLim_Val2"
        Me.Lbl_Cnfg_FrqHLim_Val2.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_FrqHLim_Val2.TabIndex = 113
        Me.Lbl_Cnfg_FrqHLim_Val2.Text = "0,0"
        Me.Lbl_Cnfg_FrqHLim_Val2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label228
        '
        Me.Label228.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label228.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label228.Location = New System.Drawing.Point(686, 16)
        Me.Label228.Margin = New System.Windows.Forms.Padding(3)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(80, 24)
        Me.Label228.TabIndex = 117
        Me.Label228.Text = "Hz - 3"
        Me.Label228.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_FrqLLim_Val2
        '
        Me.Lbl_Cnfg_FrqLLim_Val2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_FrqLLim_Val2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_FrqLLim_Val2.Location = New System.Drawing.Point(687, 45)
        Me.Lbl_Cnfg_FrqLLim_Val2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqLLim_Val2.Name = "Lbl_Cnfg_FrqLLim_Val2"
        Me.Lbl_Cnfg_FrqLLim_Val2.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_FrqLLim_Val2.TabIndex = 114
        Me.Lbl_Cnfg_FrqLLim_Val2.Text = "0,0"
        Me.Lbl_Cnfg_FrqLLim_Val2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_FrqHLim_Val1
        '
        Me.Lbl_Cnfg_FrqHLim_Val1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_FrqHLim_Val1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_FrqHLim_Val1.Location = New System.Drawing.Point(601, 75)
        Me.Lbl_Cnfg_FrqHLim_Val1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqHLim_Val1.Name = "Lbl_Cnfg_FrqHLim_Val1"
        Me.Lbl_Cnfg_FrqHLim_Val1.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_FrqHLim_Val1.TabIndex = 107
        Me.Lbl_Cnfg_FrqHLim_Val1.Text = "0,0"
        Me.Lbl_Cnfg_FrqHLim_Val1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label234
        '
        Me.Label234.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label234.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label234.Location = New System.Drawing.Point(600, 16)
        Me.Label234.Margin = New System.Windows.Forms.Padding(3)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(80, 24)
        Me.Label234.TabIndex = 111
        Me.Label234.Text = "Hz - 2"
        Me.Label234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_FrqLLim_Val1
        '
        Me.Lbl_Cnfg_FrqLLim_Val1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_FrqLLim_Val1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_FrqLLim_Val1.Location = New System.Drawing.Point(601, 45)
        Me.Lbl_Cnfg_FrqLLim_Val1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqLLim_Val1.Name = "Lbl_Cnfg_FrqLLim_Val1"
        Me.Lbl_Cnfg_FrqLLim_Val1.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_FrqLLim_Val1.TabIndex = 108
        Me.Lbl_Cnfg_FrqLLim_Val1.Text = "0,0"
        Me.Lbl_Cnfg_FrqLLim_Val1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_FrqHLim_Val
        '
        Me.Lbl_Cnfg_FrqHLim_Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_FrqHLim_Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_FrqHLim_Val.Location = New System.Drawing.Point(515, 76)
        Me.Lbl_Cnfg_FrqHLim_Val.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqHLim_Val.Name = "Lbl_Cnfg_FrqHLim_Val"
        Me.Lbl_Cnfg_FrqHLim_Val.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_FrqHLim_Val.TabIndex = 99
        Me.Lbl_Cnfg_FrqHLim_Val.Text = "0,0"
        Me.Lbl_Cnfg_FrqHLim_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label242
        '
        Me.Label242.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label242.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label242.Location = New System.Drawing.Point(514, 17)
        Me.Label242.Margin = New System.Windows.Forms.Padding(3)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(80, 24)
        Me.Label242.TabIndex = 103
        Me.Label242.Text = "Hz - 1"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_FrqLLim_Val
        '
        Me.Lbl_Cnfg_FrqLLim_Val.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Cnfg_FrqLLim_Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Cnfg_FrqLLim_Val.Location = New System.Drawing.Point(515, 46)
        Me.Lbl_Cnfg_FrqLLim_Val.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqLLim_Val.Name = "Lbl_Cnfg_FrqLLim_Val"
        Me.Lbl_Cnfg_FrqLLim_Val.Size = New System.Drawing.Size(80, 24)
        Me.Lbl_Cnfg_FrqLLim_Val.TabIndex = MBPollTimeMin
        Me.Lbl_Cnfg_FrqLLim_Val.Text = "0,0"
        Me.Lbl_Cnfg_FrqLLim_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Cnfg_FrqLLim
        '
        Me.Lbl_Cnfg_FrqLLim.AutoSize = True
        Me.Lbl_Cnfg_FrqLLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_FrqLLim.Location = New System.Drawing.Point(70, 52)
        Me.Lbl_Cnfg_FrqLLim.Name = "Lbl_Cnfg_FrqLLim"
        Me.Lbl_Cnfg_FrqLLim.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_Cnfg_FrqLLim.TabIndex = 58
        Me.Lbl_Cnfg_FrqLLim.Text = "Low Frequency"
        Me.Lbl_Cnfg_FrqLLim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_FrqHLim
        '
        Me.Lbl_Cnfg_FrqHLim.AutoSize = True
        Me.Lbl_Cnfg_FrqHLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_FrqHLim.Location = New System.Drawing.Point(70, 82)
        Me.Lbl_Cnfg_FrqHLim.Name = "Lbl_Cnfg_FrqHLim"
        Me.Lbl_Cnfg_FrqHLim.Size = New System.Drawing.Size(82, 13)
        Me.Lbl_Cnfg_FrqHLim.TabIndex = 57
        Me.Lbl_Cnfg_FrqHLim.Text = "High Frequency"
        Me.Lbl_Cnfg_FrqHLim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_FrqLim_UntPrc
        '
        Me.Lbl_Cnfg_FrqLim_UntPrc.AutoSize = True
        Me.Lbl_Cnfg_FrqLim_UntPrc.Location = New System.Drawing.Point(460, 25)
        Me.Lbl_Cnfg_FrqLim_UntPrc.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_FrqLim_UntPrc.Name = "Lbl_Cnfg_FrqLim_UntPrc"
        Me.Lbl_Cnfg_FrqLim_UntPrc.Size = New System.Drawing.Size(15, 13)
        Me.Lbl_Cnfg_FrqLim_UntPrc.TabIndex = 56
        Me.Lbl_Cnfg_FrqLim_UntPrc.Text = "%"
        Me.Lbl_Cnfg_FrqLim_UntPrc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_Cnfg_FrqHLim
        '
        Me.TrckBr_Cnfg_FrqHLim.AutoSize = False
        Me.TrckBr_Cnfg_FrqHLim.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_FrqHLim.LargeChange = 10
        Me.TrckBr_Cnfg_FrqHLim.Location = New System.Drawing.Point(165, 80)
        Me.TrckBr_Cnfg_FrqHLim.Maximum = 1000
        Me.TrckBr_Cnfg_FrqHLim.Minimum = -999
        Me.TrckBr_Cnfg_FrqHLim.Name = "TrckBr_Cnfg_FrqHLim"
        Me.TrckBr_Cnfg_FrqHLim.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_FrqHLim.TabIndex = 2
        Me.TrckBr_Cnfg_FrqHLim.TickFrequency = 5
        Me.TrckBr_Cnfg_FrqHLim.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_Cnfg_FrqHLim
        '
        Me.NumUpDwn_Cnfg_FrqHLim.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_FrqHLim.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_FrqHLim.Location = New System.Drawing.Point(435, 80)
        Me.NumUpDwn_Cnfg_FrqHLim.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_FrqHLim.Minimum = New Decimal(New Integer() {999, 0, 0, -2147418112})
        Me.NumUpDwn_Cnfg_FrqHLim.Name = "NumUpDwn_Cnfg_FrqHLim"
        Me.NumUpDwn_Cnfg_FrqHLim.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_FrqHLim.TabIndex = 3
        Me.NumUpDwn_Cnfg_FrqHLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumUpDwn_Cnfg_FrqLLim
        '
        Me.NumUpDwn_Cnfg_FrqLLim.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_FrqLLim.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_FrqLLim.Location = New System.Drawing.Point(435, 50)
        Me.NumUpDwn_Cnfg_FrqLLim.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_FrqLLim.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_FrqLLim.Minimum = New Decimal(New Integer() {MBPollTimeMin, 0, 0, -2147483648})
        Me.NumUpDwn_Cnfg_FrqLLim.Name = "NumUpDwn_Cnfg_FrqLLim"
        Me.NumUpDwn_Cnfg_FrqLLim.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_FrqLLim.TabIndex = 1
        Me.NumUpDwn_Cnfg_FrqLLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_FrqLLim
        '
        Me.TrckBr_Cnfg_FrqLLim.AutoSize = False
        Me.TrckBr_Cnfg_FrqLLim.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_FrqLLim.LargeChange = 10
        Me.TrckBr_Cnfg_FrqLLim.Location = New System.Drawing.Point(165, 50)
        Me.TrckBr_Cnfg_FrqLLim.Maximum = 999
        Me.TrckBr_Cnfg_FrqLLim.Minimum = -1000
        Me.TrckBr_Cnfg_FrqLLim.Name = "TrckBr_Cnfg_FrqLLim"
        Me.TrckBr_Cnfg_FrqLLim.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_FrqLLim.TabIndex = 0
        Me.TrckBr_Cnfg_FrqLLim.TickFrequency = 5
        Me.TrckBr_Cnfg_FrqLLim.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TbPg_MainsContactorBlock
        '
        Me.TbPg_MainsContactorBlock.Controls.Add(Me.GroupBox5)
        Me.TbPg_MainsContactorBlock.Controls.Add(Me.GrpBx_Mains_ContactorBlockOptions)
        Me.TbPg_MainsContactorBlock.Controls.Add(Me.GroupBox2)
        Me.TbPg_MainsContactorBlock.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_MainsContactorBlock.Name = "TbPg_MainsContactorBlock"
        Me.TbPg_MainsContactorBlock.Size = New System.Drawing.Size(899, 635)
        Me.TbPg_MainsContactorBlock.TabIndex = 42
        Me.TbPg_MainsContactorBlock.Text = "Contactor Block"
        Me.TbPg_MainsContactorBlock.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TrckBr_Cnfg_CntcClsPls_Tmr2)
        Me.GroupBox5.Controls.Add(Me.Label236)
        Me.GroupBox5.Controls.Add(Me.TrckBr_Cnfg_CntcOpnPls_Tmr2)
        Me.GroupBox5.Controls.Add(Me.Label237)
        Me.GroupBox5.Controls.Add(Me.TrckBr_Cnfg_CntcUVCoil_Tmr2)
        Me.GroupBox5.Controls.Add(Me.Label240)
        Me.GroupBox5.Controls.Add(Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2)
        Me.GroupBox5.Controls.Add(Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2)
        Me.GroupBox5.Controls.Add(Me.Label243)
        Me.GroupBox5.Controls.Add(Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2)
        Me.GroupBox5.Controls.Add(Me.Label244)
        Me.GroupBox5.Controls.Add(Me.Label245)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 210)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(666, 123)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Circuit Braker"
        '
        'TrckBr_Cnfg_CntcClsPls_Tmr2
        '
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.AutoSize = False
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.LargeChange = 10
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.Location = New System.Drawing.Point(227, 25)
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.Maximum = 1200
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.Name = "TrckBr_Cnfg_CntcClsPls_Tmr2"
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.TabIndex = 6
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.TickFrequency = 5
        Me.TrckBr_Cnfg_CntcClsPls_Tmr2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Location = New System.Drawing.Point(577, 87)
        Me.Label236.Margin = New System.Windows.Forms.Padding(3)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(24, 13)
        Me.Label236.TabIndex = 69
        Me.Label236.Text = "sec"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_Cnfg_CntcOpnPls_Tmr2
        '
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.AutoSize = False
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.LargeChange = 10
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.Location = New System.Drawing.Point(227, 55)
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.Maximum = 1200
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.Name = "TrckBr_Cnfg_CntcOpnPls_Tmr2"
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.TabIndex = 8
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.TickFrequency = 5
        Me.TrckBr_Cnfg_CntcOpnPls_Tmr2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Location = New System.Drawing.Point(577, 57)
        Me.Label237.Margin = New System.Windows.Forms.Padding(3)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(24, 13)
        Me.Label237.TabIndex = 68
        Me.Label237.Text = "sec"
        Me.Label237.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_Cnfg_CntcUVCoil_Tmr2
        '
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.AutoSize = False
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.LargeChange = 10
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.Location = New System.Drawing.Point(227, 85)
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.Maximum = 1200
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.Name = "TrckBr_Cnfg_CntcUVCoil_Tmr2"
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.TabIndex = 10
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.TickFrequency = 5
        Me.TrckBr_Cnfg_CntcUVCoil_Tmr2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(577, 27)
        Me.Label240.Margin = New System.Windows.Forms.Padding(3)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(24, 13)
        Me.Label240.TabIndex = 67
        Me.Label240.Text = "sec"
        Me.Label240.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_CntcClsPls_Tmr2
        '
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.Location = New System.Drawing.Point(497, 25)
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.Name = "NumUpDwn_Cnfg_CntcClsPls_Tmr2"
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.TabIndex = 7
        Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumUpDwn_Cnfg_CntcOpnPls_Tmr2
        '
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Location = New System.Drawing.Point(497, 55)
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Name = "NumUpDwn_Cnfg_CntcOpnPls_Tmr2"
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.TabIndex = 9
        Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label243.Location = New System.Drawing.Point(17, 90)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(124, 13)
        Me.Label243.TabIndex = 65
        Me.Label243.Text = "Under Voltage Coil Timer"
        Me.Label243.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Cnfg_CntcUVCoil_Tmr2
        '
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.DecimalPlaces = 1
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Location = New System.Drawing.Point(497, 85)
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Name = "NumUpDwn_Cnfg_CntcUVCoil_Tmr2"
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.TabIndex = 11
        Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label244.Location = New System.Drawing.Point(17, 59)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(128, 13)
        Me.Label244.TabIndex = 64
        Me.Label244.Text = "Circuit Braker Open Pulse"
        Me.Label244.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
    End Sub
End Class
End Namespace
