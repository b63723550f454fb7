Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDKM_210
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaswordProtectionTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtMdTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageMangmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlStrp_MainBot = New System.Windows.Forms.ToolStrip()
        Me.TlStrpLbl5_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl6_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl3_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl4_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl1_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl1_DeviceID = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpSprtr4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpPrgrssBr = New System.Windows.Forms.ToolStripProgressBar()
        Me.TlStrpLbl2_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpSprtr1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl_CnctType = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl1_DataSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrp_ReadState = New System.Windows.Forms.ToolStripLabel()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.Main_TabLeft = New System.Windows.Forms.TabControl()
        Me.TabPg_Parameters = New System.Windows.Forms.TabPage()
        Me.Pnl_MainConfig = New System.Windows.Forms.Panel()
        Me.Btn_WrToDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmFile = New System.Windows.Forms.Button()
        Me.Btn_WrToFile = New System.Windows.Forms.Button()
        Me.TrVw_Configuration = New System.Windows.Forms.TreeView()
        Me.Pnl_Main = New System.Windows.Forms.Panel()
        Me.MnStrp_Main.SuspendLayout()
        Me.TlStrp_MainBot.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.Main_TabLeft.SuspendLayout()
        Me.TabPg_Parameters.SuspendLayout()
        Me.Pnl_MainConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnStrp_Main
        '
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1008, 24)
        Me.MnStrp_Main.TabIndex = 5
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
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaswordProtectionTlStrpMnItm, Me.BtMdTlStrpMnItm, Me.UploadLogoToolStripMenuItem, Me.LanguageMangmentToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'PaswordProtectionTlStrpMnItm
        '
        Me.PaswordProtectionTlStrpMnItm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableTlStrpMnItm, Me.DisableTlStrpMnItm})
        Me.PaswordProtectionTlStrpMnItm.Name = "PaswordProtectionTlStrpMnItm"
        Me.PaswordProtectionTlStrpMnItm.Size = New System.Drawing.Size(194, 22)
        Me.PaswordProtectionTlStrpMnItm.Text = "Password Protection"
        '
        'EnableTlStrpMnItm
        '
        Me.EnableTlStrpMnItm.Checked = True
        Me.EnableTlStrpMnItm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableTlStrpMnItm.Name = "EnableTlStrpMnItm"
        Me.EnableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        Me.EnableTlStrpMnItm.Text = "Enable"
        '
        'DisableTlStrpMnItm
        '
        Me.DisableTlStrpMnItm.Name = "DisableTlStrpMnItm"
        Me.DisableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        Me.DisableTlStrpMnItm.Text = "Disable"
        '
        'BtMdTlStrpMnItm
        '
        Me.BtMdTlStrpMnItm.Name = "BtMdTlStrpMnItm"
        Me.BtMdTlStrpMnItm.Size = New System.Drawing.Size(194, 22)
        Me.BtMdTlStrpMnItm.Text = "Boot Mode"
        '
        'UploadLogoToolStripMenuItem
        '
        Me.UploadLogoToolStripMenuItem.Name = "UploadLogoToolStripMenuItem"
        Me.UploadLogoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UploadLogoToolStripMenuItem.Text = "Upload Logo"
        '
        'LanguageMangmentToolStripMenuItem
        '
        Me.LanguageMangmentToolStripMenuItem.Name = "LanguageMangmentToolStripMenuItem"
        Me.LanguageMangmentToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LanguageMangmentToolStripMenuItem.Text = "Language Managment"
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
        'TlStrp_MainBot
        '
        Me.TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpLbl5_ConSts, Me.TlStrpLbl6_ConSts, Me.ToolStripSeparator2, Me.TlStrpLbl3_ConSts, Me.TlStrpLbl4_ConSts, Me.ToolStripSeparator1, Me.TlStrpLbl1_ConSts, Me.TlStrpLbl1_DeviceID, Me.TlStrpSprtr4, Me.TlStrpPrgrssBr, Me.TlStrpLbl2_ConSts, Me.TlStrpSprtr1, Me.TlStrpLbl_CnctType, Me.ToolStripSeparator3, Me.TlStrpLbl1_DataSts, Me.TlStrp_ReadState})
        Me.TlStrp_MainBot.Location = New System.Drawing.Point(0, 705)
        Me.TlStrp_MainBot.Name = "TlStrp_MainBot"
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1008, 25)
        Me.TlStrp_MainBot.TabIndex = 7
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
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(19, 22)
        Me.TlStrpLbl3_ConSts.Text = "Tx"
        '
        'TlStrpLbl4_ConSts
        '
        Me.TlStrpLbl4_ConSts.AutoSize = False
        Me.TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        Me.TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_ConSts
        '
        Me.TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(19, 22)
        Me.TlStrpLbl1_ConSts.Text = "Rx"
        Me.TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpLbl1_DeviceID
        '
        Me.TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpLbl1_DeviceID.AutoSize = False
        Me.TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        Me.TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        Me.TlStrpLbl1_DeviceID.Text = "Device ID :"
        Me.TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr4
        '
        Me.TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr4.Name = "TlStrpSprtr4"
        Me.TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpPrgrssBr
        '
        Me.TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpPrgrssBr.AutoSize = False
        Me.TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(100, 20)
        Me.TlStrpPrgrssBr.Step = 1
        Me.TlStrpPrgrssBr.Visible = False
        '
        'TlStrpLbl2_ConSts
        '
        Me.TlStrpLbl2_ConSts.AutoSize = False
        Me.TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        Me.TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        Me.TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr1
        '
        Me.TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TlStrpSprtr1.Name = "TlStrpSprtr1"
        Me.TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl_CnctType
        '
        Me.TlStrpLbl_CnctType.AutoSize = False
        Me.TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        Me.TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_DataSts
        '
        Me.TlStrpLbl1_DataSts.AutoSize = False
        Me.TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        Me.TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        Me.TlStrpLbl1_DataSts.Text = "No Connections             "
        Me.TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrp_ReadState
        '
        Me.TlStrp_ReadState.AutoSize = False
        Me.TlStrp_ReadState.Name = "TlStrp_ReadState"
        Me.TlStrp_ReadState.Size = New System.Drawing.Size(150, 22)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.MainSplitContainer)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 24)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1008, 681)
        Me.PnlMain.TabIndex = 8
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.Main_TabLeft)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Main)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1008, 681)
        Me.MainSplitContainer.SplitterDistance = 170
        Me.MainSplitContainer.TabIndex = 7
        '
        'Main_TabLeft
        '
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Parameters)
        Me.Main_TabLeft.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", My.MySettings.Default, "D411_Selected_Page", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Main_TabLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_TabLeft.Location = New System.Drawing.Point(0, 0)
        Me.Main_TabLeft.Name = "Main_TabLeft"
        Me.Main_TabLeft.SelectedIndex = My.MySettings.Default.D411_Selected_Page
        Me.Main_TabLeft.Size = New System.Drawing.Size(166, 677)
        Me.Main_TabLeft.TabIndex = 0
        '
        'TabPg_Parameters
        '
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(158, 651)
        Me.TabPg_Parameters.TabIndex = 1
        Me.TabPg_Parameters.Text = "Configuration"
        Me.TabPg_Parameters.UseVisualStyleBackColor = True
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(3, 468)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(152, 180)
        Me.Pnl_MainConfig.TabIndex = 3
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(108, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmDev
        '
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(22, 16)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(108, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmFile
        '
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(22, 56)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(108, 28)
        Me.Btn_RdFrmFile.TabIndex = 1
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToFile
        '
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_WrToFile.Location = New System.Drawing.Point(23, 136)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(108, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TrVw_Configuration
        '
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        Me.TrVw_Configuration.Size = New System.Drawing.Size(152, 645)
        Me.TrVw_Configuration.TabIndex = 2
        '
        'Pnl_Main
        '
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(830, 677)
        Me.Pnl_Main.TabIndex = 0
        '
        'DeviceConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Name = "DeviceConfigForm"
        Me.Text = "Rainbow Plus DKM-210"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.PnlMain.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.Main_TabLeft.ResumeLayout(False)
        Me.TabPg_Parameters.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaswordProtectionTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMangmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
End Class
End Namespace
