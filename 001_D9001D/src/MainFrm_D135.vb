' Builds the main window of a device configuration tool: a fixed left panel holds four read/write
' buttons for the device and for files, and a tabbed area on the right. One tab shows pressure,
' temperature and oil gauges with alarm and relay lamps. The other holds temperature, pressure,
' oil-level and serial settings as paired track bars and number boxes. A menu and a bottom status
' strip complete the window. The constructor clears the shared AllEvntEnb flag before
' InitializeComponent runs, so value-changed handlers that check it ignore the values the designer
' assigns.
Imports DK_MultiControls
Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrm_D135
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ToolTip is created with this container, so it is tied to the form's component container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent also uses this value as the Y position of the baud-rate and data-bit
    ''' boxes, a unit label and two gauges, and as the width of the Tx and Rx labels, so changing it
    ''' shifts that layout.
    ''' </summary>
    Public Const HarmChnIxMax As Integer = 19    'Maximum # of Harmonic channels

    ''' <summary>
    ''' The order of the two calls matters: if AllEvntEnb were cleared after InitializeComponent,
    ''' handlers would already have seen every designer assignment. InitializeComponent also fixes
    ''' the width at 1024 and limits the height to 545 to 550.
    ''' </summary>
    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_D135))
        Me.TlStrpSprtr2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpSprtr3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpltCntnr_Main = New System.Windows.Forms.SplitContainer()
        Me.Pnl_MainConfig = New System.Windows.Forms.Panel()
        Me.Btn_RdFrmFile = New System.Windows.Forms.Button()
        Me.Btn_WrToFile = New System.Windows.Forms.Button()
        Me.Btn_WrToDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmDev = New System.Windows.Forms.Button()
        Me.TbCntrl_MainsCnfg = New System.Windows.Forms.TabControl()
        Me.TbPg_Scada = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.PctBx_RelayStts = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PctBx_OilLevAlrm = New System.Windows.Forms.PictureBox()
        Me.PctBx_TempAlrm = New System.Windows.Forms.PictureBox()
        Me.PctBx_PressAlrm = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AquaGaugeOilLevel = New AquaControls.AquaGauge()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TbPg_Calibration = New System.Windows.Forms.TabPage()
        Me.GrpBox_Comm = New System.Windows.Forms.GroupBox()
        Me.CmbBx_DataBit = New System.Windows.Forms.ComboBox()
        Me.Lbl_DataBit = New System.Windows.Forms.Label()
        Me.CmbBx_Stopbit = New System.Windows.Forms.ComboBox()
        Me.Lbl_Stopbit = New System.Windows.Forms.Label()
        Me.CmbBx_Parity = New System.Windows.Forms.ComboBox()
        Me.Lbl_Parity = New System.Windows.Forms.Label()
        Me.CmbBx_BaudRate = New System.Windows.Forms.ComboBox()
        Me.Lbl_BaudRate = New System.Windows.Forms.Label()
        Me.NumUpDwn_SlvAdr = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_SlaveAdr = New System.Windows.Forms.Label()
        Me.GrpBox_OilLevel = New System.Windows.Forms.GroupBox()
        Me.ChckBx_DisOilLvlAlrm = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumUpDwn_OilLev = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_OilLev = New System.Windows.Forms.TrackBar()
        Me.Lbl_OilLev = New System.Windows.Forms.Label()
        Me.GrpBox_Pressure = New System.Windows.Forms.GroupBox()
        Me.Lbl_Pressure = New System.Windows.Forms.Label()
        Me.TrckBr_Pressure = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_Pressure = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_Rpm1_Unt = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbl_PressureSensRange = New System.Windows.Forms.Label()
        Me.TrckBr_PressureSensorRange = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_PressureCalibMax = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_PressureSensorRange = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_PressureCalibMax = New System.Windows.Forms.TrackBar()
        Me.Lbl_PressureCalibMax = New System.Windows.Forms.Label()
        Me.Lbl_PressureCalibMin = New System.Windows.Forms.Label()
        Me.TrckBr_PressureCalibMin = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_PressureCalibMin = New System.Windows.Forms.NumericUpDown()
        Me.GrpBox_Temp = New System.Windows.Forms.GroupBox()
        Me.Lbl_TempCalibOffset = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrckBr_TempCalibOffset = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_TempCalibOffset = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Temperature = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrckBr_Temperature = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_Temperature = New System.Windows.Forms.NumericUpDown()
        Me.TlTip_CnfgIO = New System.Windows.Forms.ToolTip(Me.components)
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAllParametersDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSetMinPressureCalibrationValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSetMaxPressureCalibrationValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.AquaGaugeTemp = New AquaControls.AquaGauge()
        Me.AquaGaugePressure = New AquaControls.AquaGauge()
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpltCntnr_Main.Panel1.SuspendLayout()
        Me.SpltCntnr_Main.Panel2.SuspendLayout()
        Me.SpltCntnr_Main.SuspendLayout()
        Me.Pnl_MainConfig.SuspendLayout()
        Me.TbCntrl_MainsCnfg.SuspendLayout()
        Me.TbPg_Scada.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PctBx_RelayStts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PctBx_OilLevAlrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_TempAlrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_PressAlrm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TbPg_Calibration.SuspendLayout()
        Me.GrpBox_Comm.SuspendLayout()
        CType(Me.NumUpDwn_SlvAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_OilLevel.SuspendLayout()
        CType(Me.NumUpDwn_OilLev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_OilLev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Pressure.SuspendLayout()
        CType(Me.TrckBr_Pressure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Pressure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_PressureSensorRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_PressureCalibMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_PressureSensorRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_PressureCalibMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_PressureCalibMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_PressureCalibMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBox_Temp.SuspendLayout()
        CType(Me.TrckBr_TempCalibOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TempCalibOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Temperature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Temperature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnStrp_Main.SuspendLayout()
        Me.TlStrp_MainBot.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlStrpSprtr2
        '
        Me.TlStrpSprtr2.Name = "TlStrpSprtr2"
        Me.TlStrpSprtr2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpSprtr3
        '
        Me.TlStrpSprtr3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr3.Name = "TlStrpSprtr3"
        Me.TlStrpSprtr3.Size = New System.Drawing.Size(6, 25)
        '
        'SpltCntnr_Main
        '
        Me.SpltCntnr_Main.BackColor = System.Drawing.SystemColors.Control
        Me.SpltCntnr_Main.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpltCntnr_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpltCntnr_Main.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SpltCntnr_Main.Location = New System.Drawing.Point(0, 24)
        Me.SpltCntnr_Main.Name = "SpltCntnr_Main"
        '
        'SpltCntnr_Main.Panel1
        '
        Me.SpltCntnr_Main.Panel1.Controls.Add(Me.Pnl_MainConfig)
        '
        'SpltCntnr_Main.Panel2
        '
        Me.SpltCntnr_Main.Panel2.AutoScroll = True
        Me.SpltCntnr_Main.Panel2.AutoScrollMinSize = New System.Drawing.Size(700, 450)
        Me.SpltCntnr_Main.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SpltCntnr_Main.Panel2.Controls.Add(Me.TbCntrl_MainsCnfg)
        Me.SpltCntnr_Main.Size = New System.Drawing.Size(1008, 458)
        Me.SpltCntnr_Main.SplitterDistance = 200
        Me.SpltCntnr_Main.SplitterWidth = 3
        Me.SpltCntnr_Main.TabIndex = 3
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(7, 11)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(182, 159)
        Me.Pnl_MainConfig.TabIndex = 2
        '
        'Btn_RdFrmFile
        '
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(21, 45)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(138, 28)
        Me.Btn_RdFrmFile.TabIndex = 4
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToFile
        '
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Location = New System.Drawing.Point(21, 79)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(138, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Location = New System.Drawing.Point(21, 113)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(138, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmDev
        '
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(21, 11)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(138, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        '
        'TbCntrl_MainsCnfg
        '
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Scada)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Calibration)
        Me.TbCntrl_MainsCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbCntrl_MainsCnfg.ItemSize = New System.Drawing.Size(47, 18)
        Me.TbCntrl_MainsCnfg.Location = New System.Drawing.Point(0, 0)
        Me.TbCntrl_MainsCnfg.Name = "TbCntrl_MainsCnfg"
        Me.TbCntrl_MainsCnfg.SelectedIndex = 0
        Me.TbCntrl_MainsCnfg.Size = New System.Drawing.Size(801, 454)
        Me.TbCntrl_MainsCnfg.TabIndex = 9
        '
        'TbPg_Scada
        '
        Me.TbPg_Scada.Controls.Add(Me.GroupBox5)
        Me.TbPg_Scada.Controls.Add(Me.GroupBox4)
        Me.TbPg_Scada.Controls.Add(Me.GroupBox3)
        Me.TbPg_Scada.Controls.Add(Me.GroupBox2)
        Me.TbPg_Scada.Controls.Add(Me.GroupBox1)
        Me.TbPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Scada.Name = "TbPg_Scada"
        Me.TbPg_Scada.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Scada.TabIndex = 41
        Me.TbPg_Scada.Text = "Measurements"
        Me.TbPg_Scada.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PctBx_RelayStts)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Location = New System.Drawing.Point(17, 316)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(193, 66)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Relay"
        '
        'PctBx_RelayStts
        '
        Me.PctBx_RelayStts.BackgroundImage = My.Resources.GrnLedGrnOff
        Me.PctBx_RelayStts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_RelayStts.Location = New System.Drawing.Point(110, 20)
        Me.PctBx_RelayStts.Name = "PctBx_RelayStts"
        Me.PctBx_RelayStts.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_RelayStts.TabIndex = 6
        Me.PctBx_RelayStts.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Relay Status"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PctBx_OilLevAlrm)
        Me.GroupBox4.Controls.Add(Me.PctBx_TempAlrm)
        Me.GroupBox4.Controls.Add(Me.PctBx_PressAlrm)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 245)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(762, 69)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Alarms"
        '
        'PctBx_OilLevAlrm
        '
        Me.PctBx_OilLevAlrm.BackgroundImage = My.Resources.RedLedRedOff
        Me.PctBx_OilLevAlrm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_OilLevAlrm.Location = New System.Drawing.Point(620, 34)
        Me.PctBx_OilLevAlrm.Name = "PctBx_OilLevAlrm"
        Me.PctBx_OilLevAlrm.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_OilLevAlrm.TabIndex = 9
        Me.PctBx_OilLevAlrm.TabStop = False
        '
        'PctBx_TempAlrm
        '
        Me.PctBx_TempAlrm.BackgroundImage = My.Resources.RedLedRedOff
        Me.PctBx_TempAlrm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_TempAlrm.Location = New System.Drawing.Point(364, 34)
        Me.PctBx_TempAlrm.Name = "PctBx_TempAlrm"
        Me.PctBx_TempAlrm.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_TempAlrm.TabIndex = 8
        Me.PctBx_TempAlrm.TabStop = False
        '
        'PctBx_PressAlrm
        '
        Me.PctBx_PressAlrm.BackgroundImage = My.Resources.RedLedRedOff
        Me.PctBx_PressAlrm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_PressAlrm.Location = New System.Drawing.Point(110, 34)
        Me.PctBx_PressAlrm.Name = "PctBx_PressAlrm"
        Me.PctBx_PressAlrm.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_PressAlrm.TabIndex = 7
        Me.PctBx_PressAlrm.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(597, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Oil Level Alarm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(335, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Temperature Alarm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(88, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Pressure Alarm"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AquaGaugeOilLevel)
        Me.GroupBox3.Location = New System.Drawing.Point(528, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(249, 234)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Oil Level"
        '
        'AquaGaugeOilLevel
        '
        Me.AquaGaugeOilLevel.BackColor = System.Drawing.Color.Transparent
        Me.AquaGaugeOilLevel.DecimalPlaces = 0
        Me.AquaGaugeOilLevel.DialAlpha = 255
        Me.AquaGaugeOilLevel.DialBorderColor = System.Drawing.Color.LightBlue
        Me.AquaGaugeOilLevel.DialColor = System.Drawing.Color.SteelBlue
        Me.AquaGaugeOilLevel.DialText = "---"
        Me.AquaGaugeOilLevel.DialTextColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeOilLevel.DialTextFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.AquaGaugeOilLevel.DialTextVOffset = 20
        Me.AquaGaugeOilLevel.DigitalValue = 0.0!
        Me.AquaGaugeOilLevel.DigitalValueBackAlpha = 1
        Me.AquaGaugeOilLevel.DigitalValueBackColor = System.Drawing.Color.White
        Me.AquaGaugeOilLevel.DigitalValueColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeOilLevel.DigitalValueDecimalPlaces = 0
        Me.AquaGaugeOilLevel.DigitalValueVisible = False
        Me.AquaGaugeOilLevel.Glossiness = 120.0!
        Me.AquaGaugeOilLevel.Location = New System.Drawing.Point(24, 17)
        Me.AquaGaugeOilLevel.MaxValue = 100.0!
        Me.AquaGaugeOilLevel.MinValue = 0.0!
        Me.AquaGaugeOilLevel.Name = "AquaGaugeOilLevel"
        Me.AquaGaugeOilLevel.NoOfDivisions = 4
        Me.AquaGaugeOilLevel.PointerColor = System.Drawing.Color.Black
        Me.AquaGaugeOilLevel.RimAlpha = 255
        Me.AquaGaugeOilLevel.RimColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeOilLevel.ScaleColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeOilLevel.ScaleFontSizeDivider = 22
        Me.AquaGaugeOilLevel.Size = New System.Drawing.Size(200, 200)
        Me.AquaGaugeOilLevel.TabIndex = 1
        Me.AquaGaugeOilLevel.Threshold1Color = System.Drawing.Color.LawnGreen
        Me.AquaGaugeOilLevel.Threshold1Start = 0.0!
        Me.AquaGaugeOilLevel.Threshold1Stop = 0.0!
        Me.AquaGaugeOilLevel.Threshold2Color = System.Drawing.Color.Red
        Me.AquaGaugeOilLevel.Threshold2Start = 0.0!
        Me.AquaGaugeOilLevel.Threshold2Stop = 0.0!
        Me.AquaGaugeOilLevel.Value = 0.0!
        Me.AquaGaugeOilLevel.ValueToDigital = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AquaGaugeTemp)
        Me.GroupBox2.Location = New System.Drawing.Point(272, 9)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(249, 234)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Temperature"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AquaGaugePressure)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(249, 234)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pressure"
        '
        'TbPg_Calibration
        '
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Comm)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_OilLevel)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Pressure)
        Me.TbPg_Calibration.Controls.Add(Me.GrpBox_Temp)
        Me.TbPg_Calibration.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Calibration.Name = "TbPg_Calibration"
        Me.TbPg_Calibration.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Calibration.TabIndex = 42
        Me.TbPg_Calibration.Text = "Parameters"
        Me.TbPg_Calibration.UseVisualStyleBackColor = True
        '
        'GrpBox_Comm
        '
        Me.GrpBox_Comm.Controls.Add(Me.CmbBx_DataBit)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_DataBit)
        Me.GrpBox_Comm.Controls.Add(Me.CmbBx_Stopbit)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_Stopbit)
        Me.GrpBox_Comm.Controls.Add(Me.CmbBx_Parity)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_Parity)
        Me.GrpBox_Comm.Controls.Add(Me.CmbBx_BaudRate)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_BaudRate)
        Me.GrpBox_Comm.Controls.Add(Me.NumUpDwn_SlvAdr)
        Me.GrpBox_Comm.Controls.Add(Me.Lbl_SlaveAdr)
        Me.GrpBox_Comm.Location = New System.Drawing.Point(17, 317)
        Me.GrpBox_Comm.Name = "GrpBox_Comm"
        Me.GrpBox_Comm.Size = New System.Drawing.Size(720, MBPollTimeMin)
        Me.GrpBox_Comm.TabIndex = 83
        Me.GrpBox_Comm.TabStop = False
        Me.GrpBox_Comm.Text = "Communication"
        '
        'CmbBx_DataBit
        '
        Me.CmbBx_DataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_DataBit.FormattingEnabled = True
        Me.CmbBx_DataBit.Items.AddRange(New Object() {"8 Bit", "9 Bit"})
        Me.CmbBx_DataBit.Location = New System.Drawing.Point(590, HarmChnIxMax)
        Me.CmbBx_DataBit.Name = "CmbBx_DataBit"
        Me.CmbBx_DataBit.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_DataBit.TabIndex = 9
        '
        'Lbl_DataBit
        '
        Me.Lbl_DataBit.AutoSize = True
        Me.Lbl_DataBit.Location = New System.Drawing.Point(514, 24)
        Me.Lbl_DataBit.Name = "Lbl_DataBit"
        Me.Lbl_DataBit.Size = New System.Drawing.Size(42, 13)
        Me.Lbl_DataBit.TabIndex = 8
        Me.Lbl_DataBit.Text = "DataBit"
        '
        'CmbBx_Stopbit
        '
        Me.CmbBx_Stopbit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Stopbit.FormattingEnabled = True
        Me.CmbBx_Stopbit.Items.AddRange(New Object() {" 1   stopbit", "0.5 stopbit", "2    stopbit", "1.5 stopbit"})
        Me.CmbBx_Stopbit.Location = New System.Drawing.Point(108, 54)
        Me.CmbBx_Stopbit.Name = "CmbBx_Stopbit"
        Me.CmbBx_Stopbit.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_Stopbit.TabIndex = 7
        '
        'Lbl_Stopbit
        '
        Me.Lbl_Stopbit.AutoSize = True
        Me.Lbl_Stopbit.Location = New System.Drawing.Point(13, 59)
        Me.Lbl_Stopbit.Name = "Lbl_Stopbit"
        Me.Lbl_Stopbit.Size = New System.Drawing.Size(41, 13)
        Me.Lbl_Stopbit.TabIndex = 6
        Me.Lbl_Stopbit.Text = "StopBit"
        '
        'CmbBx_Parity
        '
        Me.CmbBx_Parity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Parity.FormattingEnabled = True
        Me.CmbBx_Parity.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.CmbBx_Parity.Location = New System.Drawing.Point(366, 56)
        Me.CmbBx_Parity.Name = "CmbBx_Parity"
        Me.CmbBx_Parity.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_Parity.TabIndex = 5
        '
        'Lbl_Parity
        '
        Me.Lbl_Parity.AutoSize = True
        Me.Lbl_Parity.Location = New System.Drawing.Point(277, 61)
        Me.Lbl_Parity.Name = "Lbl_Parity"
        Me.Lbl_Parity.Size = New System.Drawing.Size(33, 13)
        Me.Lbl_Parity.TabIndex = 4
        Me.Lbl_Parity.Text = "Parity"
        '
        'CmbBx_BaudRate
        '
        Me.CmbBx_BaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_BaudRate.FormattingEnabled = True
        Me.CmbBx_BaudRate.Items.AddRange(New Object() {"4800", "9600", "19200", "38400"})
        Me.CmbBx_BaudRate.Location = New System.Drawing.Point(366, HarmChnIxMax)
        Me.CmbBx_BaudRate.Name = "CmbBx_BaudRate"
        Me.CmbBx_BaudRate.Size = New System.Drawing.Size(121, 21)
        Me.CmbBx_BaudRate.TabIndex = 3
        '
        'Lbl_BaudRate
        '
        Me.Lbl_BaudRate.AutoSize = True
        Me.Lbl_BaudRate.Location = New System.Drawing.Point(277, 24)
        Me.Lbl_BaudRate.Name = "Lbl_BaudRate"
        Me.Lbl_BaudRate.Size = New System.Drawing.Size(58, 13)
        Me.Lbl_BaudRate.TabIndex = 2
        Me.Lbl_BaudRate.Text = "Baud Rate"
        '
        'NumUpDwn_SlvAdr
        '
        Me.NumUpDwn_SlvAdr.Location = New System.Drawing.Point(110, 20)
        Me.NumUpDwn_SlvAdr.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_SlvAdr.Name = "NumUpDwn_SlvAdr"
        Me.NumUpDwn_SlvAdr.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_SlvAdr.TabIndex = 1
        '
        'Lbl_SlaveAdr
        '
        Me.Lbl_SlaveAdr.AutoSize = True
        Me.Lbl_SlaveAdr.Location = New System.Drawing.Point(13, 24)
        Me.Lbl_SlaveAdr.Name = "Lbl_SlaveAdr"
        Me.Lbl_SlaveAdr.Size = New System.Drawing.Size(75, 13)
        Me.Lbl_SlaveAdr.TabIndex = 0
        Me.Lbl_SlaveAdr.Text = "Slave Address"
        '
        'GrpBox_OilLevel
        '
        Me.GrpBox_OilLevel.Controls.Add(Me.ChckBx_DisOilLvlAlrm)
        Me.GrpBox_OilLevel.Controls.Add(Me.Label3)
        Me.GrpBox_OilLevel.Controls.Add(Me.NumUpDwn_OilLev)
        Me.GrpBox_OilLevel.Controls.Add(Me.TrckBr_OilLev)
        Me.GrpBox_OilLevel.Controls.Add(Me.Lbl_OilLev)
        Me.GrpBox_OilLevel.Location = New System.Drawing.Point(17, 237)
        Me.GrpBox_OilLevel.Name = "GrpBox_OilLevel"
        Me.GrpBox_OilLevel.Size = New System.Drawing.Size(720, 77)
        Me.GrpBox_OilLevel.TabIndex = 82
        Me.GrpBox_OilLevel.TabStop = False
        Me.GrpBox_OilLevel.Text = "Oil Level"
        '
        'ChckBx_DisOilLvlAlrm
        '
        Me.ChckBx_DisOilLvlAlrm.AutoSize = True
        Me.ChckBx_DisOilLvlAlrm.Location = New System.Drawing.Point(15, 52)
        Me.ChckBx_DisOilLvlAlrm.Name = "ChckBx_DisOilLvlAlrm"
        Me.ChckBx_DisOilLvlAlrm.Size = New System.Drawing.Size(134, 17)
        Me.ChckBx_DisOilLvlAlrm.TabIndex = 84
        Me.ChckBx_DisOilLvlAlrm.Text = "Disable Oil Alarm Level"
        Me.ChckBx_DisOilLvlAlrm.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(511, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDwn_OilLev
        '
        Me.NumUpDwn_OilLev.Increment = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumUpDwn_OilLev.Location = New System.Drawing.Point(430, 17)
        Me.NumUpDwn_OilLev.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_OilLev.Name = "NumUpDwn_OilLev"
        Me.NumUpDwn_OilLev.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_OilLev.TabIndex = 81
        Me.NumUpDwn_OilLev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_OilLev
        '
        Me.TrckBr_OilLev.AutoSize = False
        Me.TrckBr_OilLev.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_OilLev.LargeChange = 25
        Me.TrckBr_OilLev.Location = New System.Drawing.Point(160, 17)
        Me.TrckBr_OilLev.Maximum = MBPollTimeMin
        Me.TrckBr_OilLev.Name = "TrckBr_OilLev"
        Me.TrckBr_OilLev.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_OilLev.SmallChange = 25
        Me.TrckBr_OilLev.TabIndex = 80
        Me.TrckBr_OilLev.TickFrequency = 25
        Me.TrckBr_OilLev.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_OilLev
        '
        Me.Lbl_OilLev.AutoSize = True
        Me.Lbl_OilLev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_OilLev.Location = New System.Drawing.Point(13, 22)
        Me.Lbl_OilLev.Name = "Lbl_OilLev"
        Me.Lbl_OilLev.Size = New System.Drawing.Size(77, 13)
        Me.Lbl_OilLev.TabIndex = 82
        Me.Lbl_OilLev.Text = "Oil Alarm Level"
        Me.Lbl_OilLev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBox_Pressure
        '
        Me.GrpBox_Pressure.Controls.Add(Me.Lbl_Pressure)
        Me.GrpBox_Pressure.Controls.Add(Me.TrckBr_Pressure)
        Me.GrpBox_Pressure.Controls.Add(Me.NumUpDwn_Pressure)
        Me.GrpBox_Pressure.Controls.Add(Me.Lbl_Cnfg_Rpm1_Unt)
        Me.GrpBox_Pressure.Controls.Add(Me.Label6)
        Me.GrpBox_Pressure.Controls.Add(Me.Lbl_PressureSensRange)
        Me.GrpBox_Pressure.Controls.Add(Me.TrckBr_PressureSensorRange)
        Me.GrpBox_Pressure.Controls.Add(Me.NumUpDwn_PressureCalibMax)
        Me.GrpBox_Pressure.Controls.Add(Me.NumUpDwn_PressureSensorRange)
        Me.GrpBox_Pressure.Controls.Add(Me.TrckBr_PressureCalibMax)
        Me.GrpBox_Pressure.Controls.Add(Me.Lbl_PressureCalibMax)
        Me.GrpBox_Pressure.Controls.Add(Me.Lbl_PressureCalibMin)
        Me.GrpBox_Pressure.Controls.Add(Me.TrckBr_PressureCalibMin)
        Me.GrpBox_Pressure.Controls.Add(Me.NumUpDwn_PressureCalibMin)
        Me.GrpBox_Pressure.Location = New System.Drawing.Point(17, 102)
        Me.GrpBox_Pressure.Name = "GrpBox_Pressure"
        Me.GrpBox_Pressure.Size = New System.Drawing.Size(720, 132)
        Me.GrpBox_Pressure.TabIndex = 81
        Me.GrpBox_Pressure.TabStop = False
        Me.GrpBox_Pressure.Text = "Pressure"
        '
        'Lbl_Pressure
        '
        Me.Lbl_Pressure.AutoSize = True
        Me.Lbl_Pressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Pressure.Location = New System.Drawing.Point(13, 106)
        Me.Lbl_Pressure.Name = "Lbl_Pressure"
        Me.Lbl_Pressure.Size = New System.Drawing.Size(106, 13)
        Me.Lbl_Pressure.TabIndex = 91
        Me.Lbl_Pressure.Text = "Pressure Alarm Level"
        Me.Lbl_Pressure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_Pressure
        '
        Me.TrckBr_Pressure.AutoSize = False
        Me.TrckBr_Pressure.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Pressure.Location = New System.Drawing.Point(161, 101)
        Me.TrckBr_Pressure.Maximum = 65000
        Me.TrckBr_Pressure.Name = "TrckBr_Pressure"
        Me.TrckBr_Pressure.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Pressure.TabIndex = 89
        Me.TrckBr_Pressure.TickFrequency = 5
        Me.TrckBr_Pressure.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_Pressure
        '
        Me.NumUpDwn_Pressure.Location = New System.Drawing.Point(431, 101)
        Me.NumUpDwn_Pressure.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Pressure.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Pressure.Name = "NumUpDwn_Pressure"
        Me.NumUpDwn_Pressure.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Pressure.TabIndex = 90
        Me.NumUpDwn_Pressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cnfg_Rpm1_Unt
        '
        Me.Lbl_Cnfg_Rpm1_Unt.AutoSize = True
        Me.Lbl_Cnfg_Rpm1_Unt.Location = New System.Drawing.Point(511, 104)
        Me.Lbl_Cnfg_Rpm1_Unt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_Rpm1_Unt.Name = "Lbl_Cnfg_Rpm1_Unt"
        Me.Lbl_Cnfg_Rpm1_Unt.Size = New System.Drawing.Size(31, 13)
        Me.Lbl_Cnfg_Rpm1_Unt.TabIndex = 92
        Me.Lbl_Cnfg_Rpm1_Unt.Text = "mBar"
        Me.Lbl_Cnfg_Rpm1_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(511, HarmChnIxMax)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "mBar"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_PressureSensRange
        '
        Me.Lbl_PressureSensRange.AutoSize = True
        Me.Lbl_PressureSensRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PressureSensRange.Location = New System.Drawing.Point(13, 22)
        Me.Lbl_PressureSensRange.Name = "Lbl_PressureSensRange"
        Me.Lbl_PressureSensRange.Size = New System.Drawing.Size(119, 13)
        Me.Lbl_PressureSensRange.TabIndex = 81
        Me.Lbl_PressureSensRange.Text = "Pressure Sensor Range"
        Me.Lbl_PressureSensRange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrckBr_PressureSensorRange
        '
        Me.TrckBr_PressureSensorRange.AutoSize = False
        Me.TrckBr_PressureSensorRange.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_PressureSensorRange.Location = New System.Drawing.Point(161, 17)
        Me.TrckBr_PressureSensorRange.Maximum = 65535
        Me.TrckBr_PressureSensorRange.Name = "TrckBr_PressureSensorRange"
        Me.TrckBr_PressureSensorRange.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_PressureSensorRange.TabIndex = 79
        Me.TrckBr_PressureSensorRange.TickFrequency = 5
        Me.TrckBr_PressureSensorRange.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_PressureCalibMax
        '
        Me.NumUpDwn_PressureCalibMax.Location = New System.Drawing.Point(431, 73)
        Me.NumUpDwn_PressureCalibMax.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_PressureCalibMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_PressureCalibMax.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumUpDwn_PressureCalibMax.Name = "NumUpDwn_PressureCalibMax"
        Me.NumUpDwn_PressureCalibMax.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_PressureCalibMax.TabIndex = 86
        Me.NumUpDwn_PressureCalibMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_PressureCalibMax.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'NumUpDwn_PressureSensorRange
        '
        Me.NumUpDwn_PressureSensorRange.Location = New System.Drawing.Point(431, 17)
        Me.NumUpDwn_PressureSensorRange.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_PressureSensorRange.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_PressureSensorRange.Name = "NumUpDwn_PressureSensorRange"
        Me.NumUpDwn_PressureSensorRange.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_PressureSensorRange.TabIndex = 80
        Me.NumUpDwn_PressureSensorRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_PressureCalibMax
        '
        Me.TrckBr_PressureCalibMax.AutoSize = False
        Me.TrckBr_PressureCalibMax.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_PressureCalibMax.Location = New System.Drawing.Point(161, 73)
        Me.TrckBr_PressureCalibMax.Maximum = 65000
        Me.TrckBr_PressureCalibMax.Minimum = 5000
        Me.TrckBr_PressureCalibMax.Name = "TrckBr_PressureCalibMax"
        Me.TrckBr_PressureCalibMax.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_PressureCalibMax.TabIndex = 85
        Me.TrckBr_PressureCalibMax.TickFrequency = 5
        Me.TrckBr_PressureCalibMax.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_PressureCalibMax.Value = 5000
        '
        'Lbl_PressureCalibMax
        '
        Me.Lbl_PressureCalibMax.AutoSize = True
        Me.Lbl_PressureCalibMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PressureCalibMax.Location = New System.Drawing.Point(13, 78)
        Me.Lbl_PressureCalibMax.Name = "Lbl_PressureCalibMax"
        Me.Lbl_PressureCalibMax.Size = New System.Drawing.Size(123, 13)
        Me.Lbl_PressureCalibMax.TabIndex = 87
        Me.Lbl_PressureCalibMax.Text = "Pressure Calibration Max"
        Me.Lbl_PressureCalibMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_PressureCalibMin
        '
        Me.Lbl_PressureCalibMin.AutoSize = True
        Me.Lbl_PressureCalibMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PressureCalibMin.Location = New System.Drawing.Point(13, 50)
        Me.Lbl_PressureCalibMin.Name = "Lbl_PressureCalibMin"
        Me.Lbl_PressureCalibMin.Size = New System.Drawing.Size(120, 13)
        Me.Lbl_PressureCalibMin.TabIndex = 84
        Me.Lbl_PressureCalibMin.Text = "Pressure Calibration Min"
        Me.Lbl_PressureCalibMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_PressureCalibMin
        '
        Me.TrckBr_PressureCalibMin.AutoSize = False
        Me.TrckBr_PressureCalibMin.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_PressureCalibMin.Location = New System.Drawing.Point(161, 45)
        Me.TrckBr_PressureCalibMin.Maximum = 65535
        Me.TrckBr_PressureCalibMin.Minimum = 5000
        Me.TrckBr_PressureCalibMin.Name = "TrckBr_PressureCalibMin"
        Me.TrckBr_PressureCalibMin.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_PressureCalibMin.TabIndex = 82
        Me.TrckBr_PressureCalibMin.TickFrequency = 5
        Me.TrckBr_PressureCalibMin.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_PressureCalibMin.Value = 5000
        '
        'NumUpDwn_PressureCalibMin
        '
        Me.NumUpDwn_PressureCalibMin.Location = New System.Drawing.Point(431, 45)
        Me.NumUpDwn_PressureCalibMin.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_PressureCalibMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_PressureCalibMin.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumUpDwn_PressureCalibMin.Name = "NumUpDwn_PressureCalibMin"
        Me.NumUpDwn_PressureCalibMin.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_PressureCalibMin.TabIndex = 83
        Me.NumUpDwn_PressureCalibMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_PressureCalibMin.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'GrpBox_Temp
        '
        Me.GrpBox_Temp.Controls.Add(Me.Lbl_TempCalibOffset)
        Me.GrpBox_Temp.Controls.Add(Me.Label8)
        Me.GrpBox_Temp.Controls.Add(Me.TrckBr_TempCalibOffset)
        Me.GrpBox_Temp.Controls.Add(Me.NumUpDwn_TempCalibOffset)
        Me.GrpBox_Temp.Controls.Add(Me.Lbl_Temperature)
        Me.GrpBox_Temp.Controls.Add(Me.Label1)
        Me.GrpBox_Temp.Controls.Add(Me.TrckBr_Temperature)
        Me.GrpBox_Temp.Controls.Add(Me.NumUpDwn_Temperature)
        Me.GrpBox_Temp.Location = New System.Drawing.Point(17, 9)
        Me.GrpBox_Temp.Name = "GrpBox_Temp"
        Me.GrpBox_Temp.Size = New System.Drawing.Size(720, 90)
        Me.GrpBox_Temp.TabIndex = 80
        Me.GrpBox_Temp.TabStop = False
        Me.GrpBox_Temp.Text = "Temperature"
        '
        'Lbl_TempCalibOffset
        '
        Me.Lbl_TempCalibOffset.AutoSize = True
        Me.Lbl_TempCalibOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_TempCalibOffset.Location = New System.Drawing.Point(12, 28)
        Me.Lbl_TempCalibOffset.Name = "Lbl_TempCalibOffset"
        Me.Lbl_TempCalibOffset.Size = New System.Drawing.Size(150, 13)
        Me.Lbl_TempCalibOffset.TabIndex = 78
        Me.Lbl_TempCalibOffset.Text = "Temperature Calibration Offset"
        Me.Lbl_TempCalibOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(510, 26)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "°C"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_TempCalibOffset
        '
        Me.TrckBr_TempCalibOffset.AutoSize = False
        Me.TrckBr_TempCalibOffset.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_TempCalibOffset.Location = New System.Drawing.Point(160, 23)
        Me.TrckBr_TempCalibOffset.Maximum = 32767
        Me.TrckBr_TempCalibOffset.Minimum = -32768
        Me.TrckBr_TempCalibOffset.Name = "TrckBr_TempCalibOffset"
        Me.TrckBr_TempCalibOffset.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_TempCalibOffset.TabIndex = 76
        Me.TrckBr_TempCalibOffset.TickFrequency = 5
        Me.TrckBr_TempCalibOffset.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_TempCalibOffset
        '
        Me.NumUpDwn_TempCalibOffset.Location = New System.Drawing.Point(430, 23)
        Me.NumUpDwn_TempCalibOffset.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_TempCalibOffset.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.NumUpDwn_TempCalibOffset.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.NumUpDwn_TempCalibOffset.Name = "NumUpDwn_TempCalibOffset"
        Me.NumUpDwn_TempCalibOffset.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TempCalibOffset.TabIndex = 77
        Me.NumUpDwn_TempCalibOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Temperature
        '
        Me.Lbl_Temperature.AutoSize = True
        Me.Lbl_Temperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Temperature.Location = New System.Drawing.Point(12, 55)
        Me.Lbl_Temperature.Name = "Lbl_Temperature"
        Me.Lbl_Temperature.Size = New System.Drawing.Size(125, 13)
        Me.Lbl_Temperature.TabIndex = 74
        Me.Lbl_Temperature.Text = "Temperature Alarm Level"
        Me.Lbl_Temperature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(510, 53)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "°C"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrckBr_Temperature
        '
        Me.TrckBr_Temperature.AutoSize = False
        Me.TrckBr_Temperature.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Temperature.Location = New System.Drawing.Point(160, 50)
        Me.TrckBr_Temperature.Maximum = 1200
        Me.TrckBr_Temperature.Name = "TrckBr_Temperature"
        Me.TrckBr_Temperature.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Temperature.TabIndex = 72
        Me.TrckBr_Temperature.TickFrequency = 5
        Me.TrckBr_Temperature.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NumUpDwn_Temperature
        '
        Me.NumUpDwn_Temperature.DecimalPlaces = 1
        Me.NumUpDwn_Temperature.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Temperature.Location = New System.Drawing.Point(430, 50)
        Me.NumUpDwn_Temperature.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Temperature.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumUpDwn_Temperature.Name = "NumUpDwn_Temperature"
        Me.NumUpDwn_Temperature.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Temperature.TabIndex = 73
        Me.NumUpDwn_Temperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.ExitToolStripMenuItem.Image = My.Resources.ExitIcon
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
        Me.AboutToolStripMenuItem.Image = My.Resources.Information
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAllParametersDefaultToolStripMenuItem, Me.AutoSetMinPressureCalibrationValueToolStripMenuItem, Me.AutoSetMaxPressureCalibrationValueToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'SetAllParametersDefaultToolStripMenuItem
        '
        Me.SetAllParametersDefaultToolStripMenuItem.Name = "SetAllParametersDefaultToolStripMenuItem"
        Me.SetAllParametersDefaultToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.SetAllParametersDefaultToolStripMenuItem.Text = "Set all parameters default"
        '
        'AutoSetMinPressureCalibrationValueToolStripMenuItem
        '
        Me.AutoSetMinPressureCalibrationValueToolStripMenuItem.Name = "AutoSetMinPressureCalibrationValueToolStripMenuItem"
        Me.AutoSetMinPressureCalibrationValueToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AutoSetMinPressureCalibrationValueToolStripMenuItem.Text = "Auto set min pressure calibrtion value"
        '
        'AutoSetMaxPressureCalibrationValueToolStripMenuItem
        '
        Me.AutoSetMaxPressureCalibrationValueToolStripMenuItem.Name = "AutoSetMaxPressureCalibrationValueToolStripMenuItem"
        Me.AutoSetMaxPressureCalibrationValueToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AutoSetMaxPressureCalibrationValueToolStripMenuItem.Text = "Auto set max pressure calibration value"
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
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(HarmChnIxMax, 22)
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
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(HarmChnIxMax, 22)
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
        Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(MBPollTimeMin, 20)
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
        Me.TlStrp_ReadState.Size = New System.Drawing.Size(180, 22)
        '
        'AquaGaugeTemp
        '
        Me.AquaGaugeTemp.BackColor = System.Drawing.Color.Transparent
        Me.AquaGaugeTemp.DecimalPlaces = 0
        Me.AquaGaugeTemp.DialAlpha = 255
        Me.AquaGaugeTemp.DialBorderColor = System.Drawing.Color.LightBlue
        Me.AquaGaugeTemp.DialColor = System.Drawing.Color.SteelBlue
        Me.AquaGaugeTemp.DialText = "---"
        Me.AquaGaugeTemp.DialTextColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeTemp.DialTextFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.AquaGaugeTemp.DialTextVOffset = 20
        Me.AquaGaugeTemp.DigitalValue = 0.0!
        Me.AquaGaugeTemp.DigitalValueBackAlpha = 1
        Me.AquaGaugeTemp.DigitalValueBackColor = System.Drawing.Color.White
        Me.AquaGaugeTemp.DigitalValueColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeTemp.DigitalValueDecimalPlaces = 0
        Me.AquaGaugeTemp.DigitalValueVisible = False
        Me.AquaGaugeTemp.Glossiness = 120.0!
        Me.AquaGaugeTemp.Location = New System.Drawing.Point(25, HarmChnIxMax)
        Me.AquaGaugeTemp.MaxValue = 120.0!
        Me.AquaGaugeTemp.MinValue = -40.0!
        Me.AquaGaugeTemp.Name = "AquaGaugeTemp"
        Me.AquaGaugeTemp.NoOfDivisions = 16
        Me.AquaGaugeTemp.PointerColor = System.Drawing.Color.Black
        Me.AquaGaugeTemp.RimAlpha = 255
        Me.AquaGaugeTemp.RimColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeTemp.ScaleColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugeTemp.ScaleFontSizeDivider = 22
        Me.AquaGaugeTemp.Size = New System.Drawing.Size(200, 200)
        Me.AquaGaugeTemp.TabIndex = 1
        Me.AquaGaugeTemp.Threshold1Color = System.Drawing.Color.LawnGreen
        Me.AquaGaugeTemp.Threshold1Start = 0.0!
        Me.AquaGaugeTemp.Threshold1Stop = 0.0!
        Me.AquaGaugeTemp.Threshold2Color = System.Drawing.Color.Red
        Me.AquaGaugeTemp.Threshold2Start = 0.0!
        Me.AquaGaugeTemp.Threshold2Stop = 0.0!
        Me.AquaGaugeTemp.Value = 0.0!
        Me.AquaGaugeTemp.ValueToDigital = True
        '
        'AquaGaugePressure
        '
        Me.AquaGaugePressure.BackColor = System.Drawing.Color.Transparent
        Me.AquaGaugePressure.DecimalPlaces = 1
        Me.AquaGaugePressure.DialAlpha = 255
        Me.AquaGaugePressure.DialBorderColor = System.Drawing.Color.LightBlue
        Me.AquaGaugePressure.DialColor = System.Drawing.Color.SteelBlue
        Me.AquaGaugePressure.DialText = "---"
        Me.AquaGaugePressure.DialTextColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugePressure.DialTextFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.AquaGaugePressure.DialTextVOffset = 20
        Me.AquaGaugePressure.DigitalValue = 0.0!
        Me.AquaGaugePressure.DigitalValueBackAlpha = 1
        Me.AquaGaugePressure.DigitalValueBackColor = System.Drawing.Color.White
        Me.AquaGaugePressure.DigitalValueColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugePressure.DigitalValueDecimalPlaces = 0
        Me.AquaGaugePressure.DigitalValueVisible = False
        Me.AquaGaugePressure.Glossiness = 120.0!
        Me.AquaGaugePressure.Location = New System.Drawing.Point(25, HarmChnIxMax)
        Me.AquaGaugePressure.MaxValue = 10.0!
        Me.AquaGaugePressure.MinValue = 0.0!
        Me.AquaGaugePressure.Name = "AquaGaugePressure"
        Me.AquaGaugePressure.PointerColor = System.Drawing.Color.Black
        Me.AquaGaugePressure.RimAlpha = 255
        Me.AquaGaugePressure.RimColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugePressure.ScaleColor = System.Drawing.Color.PapayaWhip
        Me.AquaGaugePressure.ScaleFontSizeDivider = 22
        Me.AquaGaugePressure.Size = New System.Drawing.Size(200, 200)
        Me.AquaGaugePressure.TabIndex = 0
        Me.AquaGaugePressure.Tag = ""
        Me.AquaGaugePressure.Threshold1Color = System.Drawing.Color.LawnGreen
        Me.AquaGaugePressure.Threshold1Start = 0.0!
        Me.AquaGaugePressure.Threshold1Stop = 0.0!
        Me.AquaGaugePressure.Threshold2Color = System.Drawing.Color.Red
        Me.AquaGaugePressure.Threshold2Start = 0.0!
        Me.AquaGaugePressure.Threshold2Stop = 0.0!
        Me.AquaGaugePressure.Value = 0.0!
        Me.AquaGaugePressure.ValueToDigital = False
        '
        'MainFrm_D135
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1008, 507)
        Me.Controls.Add(Me.SpltCntnr_Main)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1024, 550)
        Me.MinimumSize = New System.Drawing.Size(1024, 545)
        Me.Name = "MainFrm_D10"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rainbow Plus"
        Me.SpltCntnr_Main.Panel1.ResumeLayout(False)
        Me.SpltCntnr_Main.Panel2.ResumeLayout(False)
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltCntnr_Main.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.TbCntrl_MainsCnfg.ResumeLayout(False)
        Me.TbPg_Scada.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PctBx_RelayStts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PctBx_OilLevAlrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_TempAlrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_PressAlrm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TbPg_Calibration.ResumeLayout(False)
        Me.GrpBox_Comm.ResumeLayout(False)
        Me.GrpBox_Comm.PerformLayout()
        CType(Me.NumUpDwn_SlvAdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_OilLevel.ResumeLayout(False)
        Me.GrpBox_OilLevel.PerformLayout()
        CType(Me.NumUpDwn_OilLev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_OilLev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Pressure.ResumeLayout(False)
        Me.GrpBox_Pressure.PerformLayout()
        CType(Me.TrckBr_Pressure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Pressure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_PressureSensorRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_PressureCalibMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_PressureSensorRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_PressureCalibMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_PressureCalibMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_PressureCalibMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBox_Temp.ResumeLayout(False)
        Me.GrpBox_Temp.PerformLayout()
        CType(Me.TrckBr_TempCalibOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TempCalibOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Temperature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Temperature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "Form1Designer"

    Friend WithEvents TlStrpSprtr2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpSprtr3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Panel1 stays 200 wide when the form resizes. Panel2 shows scroll bars once it is smaller
    ''' than 700 by 450.
    ''' </summary>
    Friend WithEvents SpltCntnr_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    ''' <summary>
    ''' Measurements is added first and selected at index 0, so the window opens on the gauges.
    ''' </summary>
    Friend WithEvents TbCntrl_MainsCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_Calibration As System.Windows.Forms.TabPage
    Friend WithEvents GrpBox_Pressure As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Pressure As System.Windows.Forms.Label
    ''' <summary>
    ''' Range 0 to 65000, while NumUpDwn_Pressure goes up to 65535. Copying a box value above 65000
    ''' onto this bar throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TrckBr_Pressure As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Pressure As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Rpm1_Unt As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_PressureSensRange As System.Windows.Forms.Label
    ''' <summary>
    ''' Range 0 to 65535, the same as NumUpDwn_PressureSensorRange, so either value fits the other.
    ''' </summary>
    Friend WithEvents TrckBr_PressureSensorRange As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Minimum and start value are 5000. Assigning a smaller value, from the device or a file,
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents NumUpDwn_PressureCalibMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_PressureSensorRange As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Range 5000 to 65000, starting at 5000. Its number box allows up to 65535, so box values
    ''' above 65000 do not fit this bar.
    ''' </summary>
    Friend WithEvents TrckBr_PressureCalibMax As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_PressureCalibMax As System.Windows.Forms.Label
    Friend WithEvents Lbl_PressureCalibMin As System.Windows.Forms.Label
    ''' <summary>
    ''' Range 5000 to 65535, starting at 5000. This matches its number box, unlike the calibration
    ''' maximum pair.
    ''' </summary>
    Friend WithEvents TrckBr_PressureCalibMin As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Same 5000 floor and start value as the calibration maximum, so the same throw applies to
    ''' smaller values.
    ''' </summary>
    Friend WithEvents NumUpDwn_PressureCalibMin As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Public, unlike the other fields. A tip appears after 500 ms and stays visible for 10
    ''' seconds.
    ''' </summary>
    Public WithEvents TlTip_CnfgIO As System.Windows.Forms.ToolTip
    Friend WithEvents GrpBox_Temp As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_TempCalibOffset As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_TempCalibOffset As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Range -32768 to 32767, the signed 16-bit range, same as its track bar. If the two are kept
    ''' in step, setting either from the other throws when their limits differ.
    ''' </summary>
    Friend WithEvents NumUpDwn_TempCalibOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Temperature As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Temperature As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Shows tenths, stepping 0.1 up to 120. Its track bar runs 0 to 1200, so one bar unit is 0.1
    ''' °C; for example, 25.3 °C sits at 253.
    ''' </summary>
    Friend WithEvents NumUpDwn_Temperature As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Top-level menus run File, Help, Tools in the order they are added.
    ''' </summary>
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAllParametersDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Docked at the bottom. Items aligned Right (device ID, a separator and the progress bar)
    ''' collect at the right end, and the rest run from the left in list order.
    ''' </summary>
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Fixed at 12 by 12 with no text and a Zoom background, so it can show only a scaled
    ''' background image; TlStrpLbl4_ConSts and TlStrpLbl2_ConSts are set up the same way.
    ''' </summary>
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Fixed at 300 wide, so longer text is cut off rather than growing the label.
    ''' </summary>
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Hidden at start and advances by 1 per step.
    ''' </summary>
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Fixed at 188 wide; its start text is padded with trailing spaces.
    ''' </summary>
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Starts empty at a fixed 180 width.
    ''' </summary>
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GrpBox_OilLevel As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Steps by 25, like the track bar's small and large change.
    ''' </summary>
    Friend WithEvents NumUpDwn_OilLev As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Its Maximum is MBPollTimeMin, while NumUpDwn_OilLev keeps the NumericUpDown default range of
    ''' 0 to 100.
    ''' </summary>
    Friend WithEvents TrckBr_OilLev As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_OilLev As System.Windows.Forms.Label
    Friend WithEvents AutoSetMinPressureCalibrationValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoSetMaxPressureCalibrationValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GroupBox1 holds the pressure gauge, GroupBox2 the temperature gauge and GroupBox3 the oil
    ''' gauge, left to right.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Dial runs 0 to 10 with one decimal place.
    ''' </summary>
    Friend WithEvents AquaGaugePressure As AquaControls.AquaGauge
    ''' <summary>
    ''' Dial runs 0 to 100 in 4 divisions of 25, matching the 25-step oil alarm level.
    ''' </summary>
    Friend WithEvents AquaGaugeOilLevel As AquaControls.AquaGauge
    ''' <summary>
    ''' All three alarm lamps start with the red off image; the relay lamp starts with the green off
    ''' image.
    ''' </summary>
    Friend WithEvents PctBx_OilLevAlrm As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_TempAlrm As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_PressAlrm As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Dial runs -40 to 120 in 16 divisions, 10 °C each.
    ''' </summary>
    Friend WithEvents AquaGaugeTemp As AquaControls.AquaGauge
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PctBx_RelayStts As System.Windows.Forms.PictureBox
    Friend WithEvents GrpBox_Comm As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_BaudRate As System.Windows.Forms.Label
    ''' <summary>
    ''' Accepts 0 to 247.
    ''' </summary>
    Friend WithEvents NumUpDwn_SlvAdr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_SlaveAdr As System.Windows.Forms.Label
    ''' <summary>
    ''' DropDownList with no preset selection, so SelectedIndex stays -1 until code picks one.
    ''' Indices 0 to 3 are 4800 to 38400 baud.
    ''' </summary>
    Friend WithEvents CmbBx_BaudRate As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' DropDownList with items 8 Bit at index 0 and 9 Bit at index 1, and no preset selection.
    ''' </summary>
    Friend WithEvents CmbBx_DataBit As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DataBit As System.Windows.Forms.Label
    ''' <summary>
    ''' Items run 1, 0.5, 2, 1.5 stop bits, not in size order. Code that turns SelectedIndex into a
    ''' setting depends on this order, so don't sort or insert items.
    ''' </summary>
    Friend WithEvents CmbBx_Stopbit As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Stopbit As System.Windows.Forms.Label
    ''' <summary>
    ''' Index 0 is None, 1 is Even and 2 is Odd.
    ''' </summary>
    Friend WithEvents CmbBx_Parity As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Parity As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts unchecked.
    ''' </summary>
    Friend WithEvents ChckBx_DisOilLvlAlrm As System.Windows.Forms.CheckBox

#End Region

End Class
End Namespace
