Namespace D9001D
Partial Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("States")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Measurements")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Main")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("THD")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Harmonics")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Max Avg Values")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Energy")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scada", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("None")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_440))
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
        Me.TabPg_Scada = New System.Windows.Forms.TabPage()
        Me.TrVw_Scada = New System.Windows.Forms.TreeView()
        Me.TabPg_Parameters = New System.Windows.Forms.TabPage()
        Me.Pnl_MainConfig = New System.Windows.Forms.Panel()
        Me.Btn_WrToDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmFile = New System.Windows.Forms.Button()
        Me.Btn_WrToFile = New System.Windows.Forms.Button()
        Me.TrVw_Configuration = New System.Windows.Forms.TreeView()
        Me.Pnl_Scada = New System.Windows.Forms.Panel()
        Me.Tab_Scada = New System.Windows.Forms.TabControl()
        Me.TabPg_States = New System.Windows.Forms.TabPage()
        Me.TabPg_Measurements = New System.Windows.Forms.TabPage()
        Me.TabPg_Main = New System.Windows.Forms.TabPage()
        Me.TabPg_THD = New System.Windows.Forms.TabPage()
        Me.TabPg_Alarms = New System.Windows.Forms.TabPage()
        Me.Lbl_Alarm_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Alarm = New System.Windows.Forms.Label()
        Me.TabPg_Hrm = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPg_MaxAvgVal = New System.Windows.Forms.TabPage()
        Me.TabPg_Energy = New System.Windows.Forms.TabPage()
        Me.TabPg_Records = New System.Windows.Forms.TabPage()
        Me.lbl_ChooseRecordType = New System.Windows.Forms.Label()
        Me.cmbBx_ChooseRecordType = New System.Windows.Forms.ComboBox()
        Me.Btn_ShowRecords = New System.Windows.Forms.Button()
        Me.DtGrid_Records = New System.Windows.Forms.DataGridView()
        Me.Pnl_Main = New System.Windows.Forms.Panel()
        Me.Tmr_Scada = New System.Windows.Forms.Timer(Me.components)
        Me.Color_Dialog = New System.Windows.Forms.ColorDialog()
        Me.MnStrp_Main.SuspendLayout()
        Me.TlStrp_MainBot.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.Main_TabLeft.SuspendLayout()
        Me.TabPg_Scada.SuspendLayout()
        Me.TabPg_Parameters.SuspendLayout()
        Me.Pnl_MainConfig.SuspendLayout()
        Me.Pnl_Scada.SuspendLayout()
        Me.Tab_Scada.SuspendLayout()
        Me.TabPg_Alarms.SuspendLayout()
        Me.TabPg_Hrm.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPg_Records.SuspendLayout()
        CType(Me.DtGrid_Records, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MnStrp_Main
        '
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1496, 24)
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
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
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
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1496, 25)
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
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(18, 22)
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
        Me.PnlMain.Size = New System.Drawing.Size(1496, 681)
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
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Scada)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Main)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1496, 681)
        Me.MainSplitContainer.SplitterDistance = 252
        Me.MainSplitContainer.TabIndex = 7
        '
        'Main_TabLeft
        '
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Scada)
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Parameters)
        Me.Main_TabLeft.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", My.MySettings.Default, "D411_Selected_Page", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Main_TabLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_TabLeft.Location = New System.Drawing.Point(0, 0)
        Me.Main_TabLeft.Name = "Main_TabLeft"
        Me.Main_TabLeft.SelectedIndex = My.MySettings.Default.D411_Selected_Page
        Me.Main_TabLeft.Size = New System.Drawing.Size(248, 677)
        Me.Main_TabLeft.TabIndex = 0
        '
        'TabPg_Scada
        '
        Me.TabPg_Scada.Controls.Add(Me.TrVw_Scada)
        Me.TabPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Scada.Name = "TabPg_Scada"
        Me.TabPg_Scada.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Scada.Size = New System.Drawing.Size(240, 651)
        Me.TabPg_Scada.TabIndex = 0
        Me.TabPg_Scada.Text = "Scada"
        Me.TabPg_Scada.UseVisualStyleBackColor = True
        '
        'TrVw_Scada
        '
        Me.TrVw_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Scada.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Scada.Name = "TrVw_Scada"
        TreeNode1.Name = "Node1"
        TreeNode1.Text = "States"
        TreeNode2.Name = "Node2"
        TreeNode2.Text = "Measurements"
        TreeNode3.Name = "Node3"
        TreeNode3.Text = "Main"
        TreeNode4.Name = "Node4"
        TreeNode4.Text = "THD"
        TreeNode5.Name = "Node5"
        TreeNode5.Text = "Alarms"
        TreeNode6.Name = "Node6"
        TreeNode6.Text = "Harmonics"
        TreeNode7.Name = "Node7"
        TreeNode7.Text = "Max Avg Values"
        TreeNode8.Name = "Node8"
        TreeNode8.Text = "Energy"
        TreeNode9.Name = "Node0"
        TreeNode9.Text = "Scada"
        Me.TrVw_Scada.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode9})
        Me.TrVw_Scada.Size = New System.Drawing.Size(234, 645)
        Me.TrVw_Scada.TabIndex = 0
        '
        'TabPg_Parameters
        '
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(240, 651)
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
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(234, 180)
        Me.Pnl_MainConfig.TabIndex = 3
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(190, 28)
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
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(190, 28)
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
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(190, 28)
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
        Me.Btn_WrToFile.Size = New System.Drawing.Size(190, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TrVw_Configuration
        '
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        TreeNode10.Name = "Node0"
        TreeNode10.Text = "None"
        Me.TrVw_Configuration.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode10})
        Me.TrVw_Configuration.Size = New System.Drawing.Size(234, 645)
        Me.TrVw_Configuration.TabIndex = 2
        '
        'Pnl_Scada
        '
        Me.Pnl_Scada.Controls.Add(Me.Tab_Scada)
        Me.Pnl_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Scada.Name = "Pnl_Scada"
        Me.Pnl_Scada.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Scada.TabIndex = 1
        '
        'Tab_Scada
        '
        Me.Tab_Scada.Controls.Add(Me.TabPg_States)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Measurements)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Main)
        Me.Tab_Scada.Controls.Add(Me.TabPg_THD)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Alarms)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Hrm)
        Me.Tab_Scada.Controls.Add(Me.TabPg_MaxAvgVal)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Energy)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Records)
        Me.Tab_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Scada.Name = "Tab_Scada"
        Me.Tab_Scada.SelectedIndex = 0
        Me.Tab_Scada.Size = New System.Drawing.Size(1236, 677)
        Me.Tab_Scada.TabIndex = 0
        '
        'TabPg_States
        '
        Me.TabPg_States.AutoScroll = True
        Me.TabPg_States.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_States.Name = "TabPg_States"
        Me.TabPg_States.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_States.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_States.TabIndex = 0
        Me.TabPg_States.Text = "States"
        Me.TabPg_States.UseVisualStyleBackColor = True
        '
        'TabPg_Measurements
        '
        Me.TabPg_Measurements.AutoScroll = True
        Me.TabPg_Measurements.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Measurements.Name = "TabPg_Measurements"
        Me.TabPg_Measurements.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Measurements.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Measurements.TabIndex = 1
        Me.TabPg_Measurements.Text = "Measurements"
        Me.TabPg_Measurements.UseVisualStyleBackColor = True
        '
        'TabPg_Main
        '
        Me.TabPg_Main.AutoScroll = True
        Me.TabPg_Main.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Main.Name = "TabPg_Main"
        Me.TabPg_Main.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Main.TabIndex = 2
        Me.TabPg_Main.Text = "Main"
        Me.TabPg_Main.UseVisualStyleBackColor = True
        '
        'TabPg_THD
        '
        Me.TabPg_THD.AutoScroll = True
        Me.TabPg_THD.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_THD.Name = "TabPg_THD"
        Me.TabPg_THD.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_THD.TabIndex = 5
        Me.TabPg_THD.Text = "THD"
        Me.TabPg_THD.UseVisualStyleBackColor = True
        '
        'TabPg_Alarms
        '
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Alarm)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Alarm)
        Me.TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Alarms.Name = "TabPg_Alarms"
        Me.TabPg_Alarms.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Alarms.TabIndex = 3
        Me.TabPg_Alarms.Text = "Alarms"
        Me.TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Alarm
        '
        Me.Lbl_Alarm_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Alarm_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Alarm.Location = New System.Drawing.Point(26, 29)
        Me.Lbl_Alarm_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Alarm.Name = "Lbl_Alarm_Cap_Alarm"
        Me.Lbl_Alarm_Cap_Alarm.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Alarm.TabIndex = 13
        Me.Lbl_Alarm_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Alarm_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Alarm
        '
        Me.Lbl_Alarm_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(25, 59)
        Me.Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Me.Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Alarm.TabIndex = 12
        Me.Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Hrm
        '
        Me.TabPg_Hrm.AutoScroll = True
        Me.TabPg_Hrm.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_Hrm.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Hrm.Name = "TabPg_Hrm"
        Me.TabPg_Hrm.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Hrm.TabIndex = 4
        Me.TabPg_Hrm.Text = "Harmonics"
        Me.TabPg_Hrm.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(72, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(298, 40)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(101, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 40)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "I3"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(150, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 40)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "VR"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 40)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "I1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 40)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "I2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(199, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 40)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "VS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(248, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 40)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "VT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_MaxAvgVal
        '
        Me.TabPg_MaxAvgVal.AutoScroll = True
        Me.TabPg_MaxAvgVal.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_MaxAvgVal.Name = "TabPg_MaxAvgVal"
        Me.TabPg_MaxAvgVal.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_MaxAvgVal.TabIndex = 6
        Me.TabPg_MaxAvgVal.Text = "Max Avg Values"
        Me.TabPg_MaxAvgVal.UseVisualStyleBackColor = True
        '
        'TabPg_Energy
        '
        Me.TabPg_Energy.AutoScroll = True
        Me.TabPg_Energy.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Energy.Name = "TabPg_Energy"
        Me.TabPg_Energy.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Energy.TabIndex = 7
        Me.TabPg_Energy.Text = "Energy"
        Me.TabPg_Energy.UseVisualStyleBackColor = True
        '
        'TabPg_Records
        '
        Me.TabPg_Records.Controls.Add(Me.lbl_ChooseRecordType)
        Me.TabPg_Records.Controls.Add(Me.cmbBx_ChooseRecordType)
        Me.TabPg_Records.Controls.Add(Me.Btn_ShowRecords)
        Me.TabPg_Records.Controls.Add(Me.DtGrid_Records)
        Me.TabPg_Records.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Records.Name = "TabPg_Records"
        Me.TabPg_Records.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Records.TabIndex = 8
        Me.TabPg_Records.Text = "Records"
        Me.TabPg_Records.UseVisualStyleBackColor = True
        '
        'lbl_ChooseRecordType
        '
        Me.lbl_ChooseRecordType.AutoSize = True
        Me.lbl_ChooseRecordType.Location = New System.Drawing.Point(28, 476)
        Me.lbl_ChooseRecordType.Name = "lbl_ChooseRecordType"
        Me.lbl_ChooseRecordType.Size = New System.Drawing.Size(108, 13)
        Me.lbl_ChooseRecordType.TabIndex = 8
        Me.lbl_ChooseRecordType.Text = "Choose Record Type"
        '
        'cmbBx_ChooseRecordType
        '
        Me.cmbBx_ChooseRecordType.FormattingEnabled = True
        Me.cmbBx_ChooseRecordType.Items.AddRange(New Object() {"Harmonic", "Outage", "Mains Load Profile", "Feeder Load Profile", "Mains Param Profile", "Feeder Param Profile"})
        Me.cmbBx_ChooseRecordType.Location = New System.Drawing.Point(157, 472)
        Me.cmbBx_ChooseRecordType.Name = "cmbBx_ChooseRecordType"
        Me.cmbBx_ChooseRecordType.Size = New System.Drawing.Size(171, 21)
        Me.cmbBx_ChooseRecordType.TabIndex = 7
        '
        'Btn_ShowRecords
        '
        Me.Btn_ShowRecords.Location = New System.Drawing.Point(157, 499)
        Me.Btn_ShowRecords.Name = "Btn_ShowRecords"
        Me.Btn_ShowRecords.Size = New System.Drawing.Size(171, 28)
        Me.Btn_ShowRecords.TabIndex = 1
        Me.Btn_ShowRecords.Text = "Read Records"
        Me.Btn_ShowRecords.UseVisualStyleBackColor = True
        '
        'DtGrid_Records
        '
        Me.DtGrid_Records.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtGrid_Records.Location = New System.Drawing.Point(30, 25)
        Me.DtGrid_Records.Name = "DtGrid_Records"
        Me.DtGrid_Records.Size = New System.Drawing.Size(930, 435)
        Me.DtGrid_Records.TabIndex = 0
        '
        'Pnl_Main
        '
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Main.TabIndex = 0
        '
        'Tmr_Scada
        '
        Me.Tmr_Scada.Interval = 500
        '
        'frmGlobalMain_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1496, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalMain_440"
        Me.Text = "Rainbow Plus DKM-440"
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
        Me.TabPg_Scada.ResumeLayout(False)
        Me.TabPg_Parameters.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.Pnl_Scada.ResumeLayout(False)
        Me.Tab_Scada.ResumeLayout(False)
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_Hrm.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPg_Records.ResumeLayout(False)
        Me.TabPg_Records.PerformLayout()
        CType(Me.DtGrid_Records, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
