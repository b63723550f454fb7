Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_Basic_Template))
        '
        'Label245
        '
        Label245.Location = New System.Drawing.Point(17, 30)
        Label245.Name = "Label245"
        Label245.Size = New System.Drawing.Size(128, 13)
        Label245.TabIndex = 63
        Label245.Text = "Circuit Braker Close Pulse"
        Label245.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Mains_ContactorBlockOptions
        '
        GrpBx_Mains_ContactorBlockOptions.Controls.Add(Label233)
        GrpBx_Mains_ContactorBlockOptions.Controls.Add(Label206)
        GrpBx_Mains_ContactorBlockOptions.Controls.Add(Label241)
        GrpBx_Mains_ContactorBlockOptions.Controls.Add(CmbBx_MainsCBAuxAlarmLevel)
        GrpBx_Mains_ContactorBlockOptions.Controls.Add(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2)
        GrpBx_Mains_ContactorBlockOptions.Controls.Add(TrckBr_Cnfg_CntcOpnClsFl_Tmr2)
        GrpBx_Mains_ContactorBlockOptions.Location = New System.Drawing.Point(15, MBPollTimeMin)
        GrpBx_Mains_ContactorBlockOptions.Name = "GrpBx_Mains_ContactorBlockOptions"
        GrpBx_Mains_ContactorBlockOptions.Size = New System.Drawing.Size(664, 105)
        GrpBx_Mains_ContactorBlockOptions.TabIndex = 2
        GrpBx_Mains_ContactorBlockOptions.TabStop = False
        GrpBx_Mains_ContactorBlockOptions.Text = "Options"
        '
        'Label233
        '
        Label233.AutoSize = True
        Label233.Location = New System.Drawing.Point(577, 62)
        Label233.Margin = New System.Windows.Forms.Padding(3)
        Label233.Name = "Label233"
        Label233.Size = New System.Drawing.Size(24, 13)
        Label233.TabIndex = 70
        Label233.Text = "sec"
        Label233.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label206
        '
        Label206.AutoSize = True
        Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label206.Location = New System.Drawing.Point(17, 29)
        Label206.Name = "Label206"
        Label206.Size = New System.Drawing.Size(129, 13)
        Label206.TabIndex = 62
        Label206.Text = "MCB Auxiliary Alarm Level"
        Label206.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label241
        '
        Label241.AutoSize = True
        Label241.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label241.Location = New System.Drawing.Point(17, 61)
        Label241.Name = "Label241"
        Label241.Size = New System.Drawing.Size(101, 13)
        Label241.TabIndex = 66
        Label241.Text = "Contactor Fail Timer"
        Label241.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_MainsCBAuxAlarmLevel
        '
        CmbBx_MainsCBAuxAlarmLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CmbBx_MainsCBAuxAlarmLevel.FormattingEnabled = True
        CmbBx_MainsCBAuxAlarmLevel.Items.AddRange(New Object() {"Load Dump", "Warning"})
        CmbBx_MainsCBAuxAlarmLevel.Location = New System.Drawing.Point(255, 27)
        CmbBx_MainsCBAuxAlarmLevel.Name = "CmbBx_MainsCBAuxAlarmLevel"
        CmbBx_MainsCBAuxAlarmLevel.Size = New System.Drawing.Size(130, 21)
        CmbBx_MainsCBAuxAlarmLevel.TabIndex = 61
        '
        'NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2
        '
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.DecimalPlaces = 1
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Location = New System.Drawing.Point(497, 58)
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Name = "NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2"
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.TabIndex = 13
        NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_CntcOpnClsFl_Tmr2
        '
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.AutoSize = False
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.BackColor = System.Drawing.SystemColors.Window
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.LargeChange = 10
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Location = New System.Drawing.Point(227, 58)
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Maximum = 1200
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Name = "TrckBr_Cnfg_CntcOpnClsFl_Tmr2"
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Size = New System.Drawing.Size(260, 25)
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.TabIndex = 12
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.TickFrequency = 5
        TrckBr_Cnfg_CntcOpnClsFl_Tmr2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'GroupBox2
        '
        GroupBox2.BackColor = System.Drawing.Color.Transparent
        GroupBox2.Controls.Add(Label246)
        GroupBox2.Controls.Add(NumUpDwn_Cnfg_CntcTrns_Tmr2)
        GroupBox2.Controls.Add(TrckBr_Cnfg_CntcTrns_Tmr2)
        GroupBox2.Controls.Add(Label247)
        GroupBox2.Location = New System.Drawing.Point(15, 20)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(666, 75)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        GroupBox2.Text = "Contactor Block"
        '
        'Label246
        '
        Label246.AutoSize = True
        Label246.Location = New System.Drawing.Point(578, 26)
        Label246.Margin = New System.Windows.Forms.Padding(3)
        Label246.Name = "Label246"
        Label246.Size = New System.Drawing.Size(24, 13)
        Label246.TabIndex = 54
        Label246.Text = "sec"
        Label246.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_Cnfg_CntcTrns_Tmr2
        '
        NumUpDwn_Cnfg_CntcTrns_Tmr2.DecimalPlaces = 1
        NumUpDwn_Cnfg_CntcTrns_Tmr2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NumUpDwn_Cnfg_CntcTrns_Tmr2.Location = New System.Drawing.Point(498, 24)
        NumUpDwn_Cnfg_CntcTrns_Tmr2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        NumUpDwn_Cnfg_CntcTrns_Tmr2.Maximum = New Decimal(New Integer() {177, 0, 0, 0})
        NumUpDwn_Cnfg_CntcTrns_Tmr2.Name = "NumUpDwn_Cnfg_CntcTrns_Tmr2"
        NumUpDwn_Cnfg_CntcTrns_Tmr2.Size = New System.Drawing.Size(70, 20)
        NumUpDwn_Cnfg_CntcTrns_Tmr2.TabIndex = 5
        NumUpDwn_Cnfg_CntcTrns_Tmr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_Cnfg_CntcTrns_Tmr2
        '
        TrckBr_Cnfg_CntcTrns_Tmr2.AutoSize = False
        TrckBr_Cnfg_CntcTrns_Tmr2.BackColor = System.Drawing.SystemColors.Window
        TrckBr_Cnfg_CntcTrns_Tmr2.LargeChange = 10
        TrckBr_Cnfg_CntcTrns_Tmr2.Location = New System.Drawing.Point(220, 24)
        TrckBr_Cnfg_CntcTrns_Tmr2.Maximum = 1770
        TrckBr_Cnfg_CntcTrns_Tmr2.Name = "TrckBr_Cnfg_CntcTrns_Tmr2"
        TrckBr_Cnfg_CntcTrns_Tmr2.Size = New System.Drawing.Size(260, 25)
        TrckBr_Cnfg_CntcTrns_Tmr2.TabIndex = 4
        TrckBr_Cnfg_CntcTrns_Tmr2.TickFrequency = 5
        TrckBr_Cnfg_CntcTrns_Tmr2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label247
        '
        Label247.AutoSize = True
        Label247.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label247.Location = New System.Drawing.Point(17, 29)
        Label247.Name = "Label247"
        Label247.Size = New System.Drawing.Size(82, 13)
        Label247.TabIndex = 51
        Label247.Text = "Contactor Timer"
        Label247.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TlTip_CnfgIO
        '
        TlTip_CnfgIO.AutoPopDelay = 10000
        TlTip_CnfgIO.InitialDelay = 500
        TlTip_CnfgIO.ReshowDelay = MBPollTimeMin
        '
        'MnStrp_Main
        '
        MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {FileToolStripMenuItem, ToolsToolStripMenuItem, HelpToolStripMenuItem})
        MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        MnStrp_Main.Name = "MnStrp_Main"
        MnStrp_Main.Size = New System.Drawing.Size(1203, 24)
        MnStrp_Main.TabIndex = 4
        MnStrp_Main.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ExitToolStripMenuItem})
        FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        ExitToolStripMenuItem.Image = Global.My.Resources.Resources.ExitIcon
        ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {PaswordProtectionTlStrpMnItm, BtMdTlStrpMnItm, UploadLogoToolStripMenuItem, UploadLanguageToolStripMenuItem})
        ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        ToolsToolStripMenuItem.Text = "Tools"
        '
        'PaswordProtectionTlStrpMnItm
        '
        PaswordProtectionTlStrpMnItm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {EnableTlStrpMnItm, DisableTlStrpMnItm})
        PaswordProtectionTlStrpMnItm.Name = "PaswordProtectionTlStrpMnItm"
        PaswordProtectionTlStrpMnItm.Size = New System.Drawing.Size(182, 22)
        PaswordProtectionTlStrpMnItm.Text = "Password Protection"
        '
        'EnableTlStrpMnItm
        '
        EnableTlStrpMnItm.Checked = True
        EnableTlStrpMnItm.CheckState = System.Windows.Forms.CheckState.Checked
        EnableTlStrpMnItm.Name = "EnableTlStrpMnItm"
        EnableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        EnableTlStrpMnItm.Text = "Enable"
        '
        'DisableTlStrpMnItm
        '
        DisableTlStrpMnItm.Name = "DisableTlStrpMnItm"
        DisableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        DisableTlStrpMnItm.Text = "Disable"
        '
        'BtMdTlStrpMnItm
        '
        BtMdTlStrpMnItm.Enabled = False
        BtMdTlStrpMnItm.Name = "BtMdTlStrpMnItm"
        BtMdTlStrpMnItm.Size = New System.Drawing.Size(182, 22)
        BtMdTlStrpMnItm.Text = "Boot Mode"
        '
        'UploadLogoToolStripMenuItem
        '
        UploadLogoToolStripMenuItem.Name = "UploadLogoToolStripMenuItem"
        UploadLogoToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        UploadLogoToolStripMenuItem.Text = "Upload Logo"
        '
        'UploadLanguageToolStripMenuItem
        '
        UploadLanguageToolStripMenuItem.Name = "UploadLanguageToolStripMenuItem"
        UploadLanguageToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        UploadLanguageToolStripMenuItem.Text = "Upload Language"
        '
        'HelpToolStripMenuItem
        '
        HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {AboutToolStripMenuItem})
        HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        AboutToolStripMenuItem.Image = Global.My.Resources.Resources.Information
        AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        AboutToolStripMenuItem.Text = "About"
        '
        'TlStrp_MainBot
        '
        TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {TlStrpLbl5_ConSts, TlStrpLbl6_ConSts, ToolStripSeparator2, TlStrpLbl3_ConSts, TlStrpLbl4_ConSts, ToolStripSeparator1, TlStrpLbl1_ConSts, TlStrpLbl1_DeviceID, TlStrpSprtr4, TlStrpPrgrssBr, TlStrpLbl2_ConSts, TlStrpSprtr1, TlStrpLbl_CnctType, ToolStripSeparator3, TlStrpLbl1_DataSts, TlStrp_ReadState})
        TlStrp_MainBot.Location = New System.Drawing.Point(0, 689)
        TlStrp_MainBot.Name = "TlStrp_MainBot"
        TlStrp_MainBot.Size = New System.Drawing.Size(1203, 25)
        TlStrp_MainBot.TabIndex = 5
        TlStrp_MainBot.Text = "ToolStrip1"
        '
        'TlStrpLbl5_ConSts
        '
        TlStrpLbl5_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl5_ConSts.Name = "TlStrpLbl5_ConSts"
        TlStrpLbl5_ConSts.Size = New System.Drawing.Size(66, 22)
        TlStrpLbl5_ConSts.Text = "Data Ready"
        '
        'TlStrpLbl6_ConSts
        '
        TlStrpLbl6_ConSts.AutoSize = False
        TlStrpLbl6_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl6_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl6_ConSts.Name = "TlStrpLbl6_ConSts"
        TlStrpLbl6_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl3_ConSts
        '
        TlStrpLbl3_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        TlStrpLbl3_ConSts.Name = "TlStrpLbl3_ConSts"
        TlStrpLbl3_ConSts.Size = New System.Drawing.Size(19, 22)
        TlStrpLbl3_ConSts.Text = "Tx"
        '
        'TlStrpLbl4_ConSts
        '
        TlStrpLbl4_ConSts.AutoSize = False
        TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_ConSts
        '
        TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        TlStrpLbl1_ConSts.Size = New System.Drawing.Size(19, 22)
        TlStrpLbl1_ConSts.Text = "Rx"
        TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpLbl1_DeviceID
        '
        TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        TlStrpLbl1_DeviceID.AutoSize = False
        TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        TlStrpLbl1_DeviceID.Text = "Device ID :"
        TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr4
        '
        TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        TlStrpSprtr4.Name = "TlStrpSprtr4"
        TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpPrgrssBr
        '
        TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        TlStrpPrgrssBr.AutoSize = False
        TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        TlStrpPrgrssBr.Size = New System.Drawing.Size(MBPollTimeMin, 20)
        TlStrpPrgrssBr.Step = 1
        TlStrpPrgrssBr.Visible = False
        '
        'TlStrpLbl2_ConSts
        '
        TlStrpLbl2_ConSts.AutoSize = False
        TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr1
        '
        TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        TlStrpSprtr1.Name = "TlStrpSprtr1"
        TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl_CnctType
        '
        TlStrpLbl_CnctType.AutoSize = False
        TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_DataSts
        '
        TlStrpLbl1_DataSts.AutoSize = False
        TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        TlStrpLbl1_DataSts.Text = "No Connections             "
        TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrp_ReadState
        '
        TlStrp_ReadState.AutoSize = False
        TlStrp_ReadState.Name = "TlStrp_ReadState"
        TlStrp_ReadState.Size = New System.Drawing.Size(180, 22)
        '
        'MainFrm_Basic_Template
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1203, 714)
        Me.Controls.Add(SpltCntnr_Main)
        Me.Controls.Add(MnStrp_Main)
        Me.Controls.Add(TlStrp_MainBot)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 600)
        Me.Name = "MainFrm_D10"
        Me.Text = "Rainbow Plus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SpltCntnr_Main.Panel1.ResumeLayout(False)
        Me.SpltCntnr_Main.Panel2.ResumeLayout(False)
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltCntnr_Main.ResumeLayout(False)
        Me.TbCntrl1_Main.ResumeLayout(False)
        Me.TbPg_ScadaMain.ResumeLayout(False)
        Me.TbPg_ConfigMain.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.TbCntrl_AllViewScd.ResumeLayout(False)
        Me.TbPg_General.ResumeLayout(False)
        Me.GrpBx_Gnrl_KeyBrd.ResumeLayout(False)
        Me.GrpBx_Gnrl_KeyBrd.PerformLayout()
        CType(Me.PctrBx_SnglLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctrBx_Lcd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Gnrl_Mains.ResumeLayout(False)
        Me.GrpBx_Gnrl_Mains.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.PctrBx_EngIcn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PctrBx_GnsIcn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PctrBx_MnsIcn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctrBx_AlrmIcn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_MainsScd.ResumeLayout(False)
        Me.TblLytPnl_Main_P.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Main_Q.ResumeLayout(False)
        Me.TblLytPnl_Main_S.ResumeLayout(False)
        Me.TblLytPnl_Main_Cur.ResumeLayout(False)
        Me.TblLytPnl_Main_Pf.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TbPg_GenScd.ResumeLayout(False)
        Me.TblLytPnl_Gen_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Gen_P.ResumeLayout(False)
        Me.TblLytPnl_Gen_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Gen_Q.ResumeLayout(False)
        Me.TblLytPnl_Gen_Cur.ResumeLayout(False)
        Me.TblLytPnl_Gen_S.ResumeLayout(False)
        Me.TblLytPnl_Gen_FrqNCur.ResumeLayout(False)
        Me.TblLytPnl_Gen_Pf.ResumeLayout(False)
        Me.TbPg_EngineScd.ResumeLayout(False)
        Me.TblLytPnl_Engine_ChrgV.ResumeLayout(False)
        Me.TblLytPnl_Engine_CnpTemp.ResumeLayout(False)
        Me.TblLytPnl_Engine_EngTemp.ResumeLayout(False)
        Me.TblLytPnl_Engine_EngSpd.ResumeLayout(False)
        Me.TblLytPnl_Engine_FLvl.ResumeLayout(False)
        Me.TblLytPnl_Engine_OilTemp.ResumeLayout(False)
        Me.TblLytPnl_Engine_BatV.ResumeLayout(False)
        Me.TblLytPnl_Engine_OilPrs.ResumeLayout(False)
        Me.TbPg_DigINScd.ResumeLayout(False)
        Me.TabCntrl_Scada_Input.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel_Input_1.ResumeLayout(False)
        Me.TbPg_DigOUTScd.ResumeLayout(False)
        Me.TabCntrl_Scada_Output.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        Me.TbPg_AnINScd.ResumeLayout(False)
        Me.TbPg_AnINScd.PerformLayout()
        Me.TblLytPnl_AnIN_Tbl.ResumeLayout(False)
        Me.TbPg_HarmScd.ResumeLayout(False)
        Me.TbPg_HarmScd.PerformLayout()
        CType(Me.ScopeChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.THDChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_AlarmScd.ResumeLayout(False)
        Me.TbCntrl_MainsCnfg.ResumeLayout(False)
        Me.TbPg_MainsCnfgCnt.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_ConTyp.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_ConTyp.PerformLayout()
        CType(Me.PctrBx_Cnfg_Mains_ConTyp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_MainsCnfgTmr.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_Tmrs.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_Tmrs.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_MnFrqFl_Tmr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_MnFrqFl_Tmr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_MnVltFl_Tmr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_MnVltFl_Tmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_MainsCnfgVolt.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_VltFail.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_VltFail.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_MnVltFl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_MnVltFl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Cnfg_Mains_VltLim.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_VltLim.PerformLayout()
        CType(Me.TrckBr_Cnfg_MnHVltLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_MnHVltLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_MnVltDrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_MnVltDrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_MnLVltLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_MnLVltLim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_MainsCnfgFrq.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_FrqFail.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_FrqFail.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_FrqFlTmr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_FrqFlTmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Cnfg_Mains_FrqLim.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mains_FrqLim.PerformLayout()
        CType(Me.TrckBr_Cnfg_FrqHLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_FrqHLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_FrqLLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_FrqLLim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_MainsContactorBlock.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.TrckBr_Cnfg_CntcClsPls_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_CntcOpnPls_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_CntcUVCoil_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_CntcClsPls_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_CntcOpnPls_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_CntcUVCoil_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Mains_ContactorBlockOptions.ResumeLayout(False)
        Me.GrpBx_Mains_ContactorBlockOptions.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_CntcOpnClsFl_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_CntcTrns_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_CntcTrns_Tmr2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
End Namespace
