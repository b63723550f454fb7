Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_DK45MKII))
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mains")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compressor")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Digital IO")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Counters")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Event Log")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scada", New System.Windows.Forms.TreeNode() {TreeNode21, TreeNode22, TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27, TreeNode28})
        Dim TreeNode211 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("None")
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaswordProtectionTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtMdTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadLanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.TabPg_General = New System.Windows.Forms.TabPage()
        Me.PctrBx_Lcd = New System.Windows.Forms.PictureBox()
        Me.GrpBx_Gnrl_Mains = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Gnrl_Rpm = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Rpm_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens1Temp = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens1Temp_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens2Temp = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens2Temp_Val = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens1Press = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens1Press_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens2Press = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens2Press_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_T1_T2 = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_T1_T2_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_P1_P2 = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_P1_P2_Val = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_GnrlInp_Nm_V_L1N = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_V_L1N = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Nm_V_L2N = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_V_L2N = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Gens = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Nm_V_L3N = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_V_L3N = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Nm_V_L1L2 = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_V_L1L2 = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Nm_V_L2L3 = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_V_L2L3 = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Nm_V_L3L1 = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_V_L3L1 = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Nm_Freq = New System.Windows.Forms.Label()
        Me.Lbl_GnrlInp_Val_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Alrms = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Alarm_Val = New System.Windows.Forms.Label()
        Me.PctrBx_AlrmIcn = New System.Windows.Forms.PictureBox()
        Me.GrpBx_Gnrl_KeyBrd = New System.Windows.Forms.GroupBox()
        Me.Lbl_PnlBtn_Stop = New System.Windows.Forms.Label()
        Me.Lbl_PnlBtn_Run = New System.Windows.Forms.Label()
        Me.Btn_Pnl_Up = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Down = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Right = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Stop = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Left = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Run = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.TabPg_Mains = New System.Windows.Forms.TabPage()
        Me.TblLytPnl_Main_PhtN = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_V_V3N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_V2N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_V1N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_V3N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_V2N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_V1N = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_PhtPh = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_V_U31 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_U23 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_U12 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_U31 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_U23 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_U12 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_PhtPh = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_FrqNCur = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_AvVolt = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_AvVolt = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_FrqAvVolt = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_PhtN = New System.Windows.Forms.Label()
        Me.TabPg_Time = New System.Windows.Forms.TabPage()
        Me.GrpBx_Cnfg_Mdl_TimeAdj = New System.Windows.Forms.GroupBox()
        Me.TblLytPnl_Cnfg_Gnrl_Time_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DtTmPckr_Cnfg_MdDate = New System.Windows.Forms.DateTimePicker()
        Me.DtTmPckr_Cnfg_MdTime = New System.Windows.Forms.DateTimePicker()
        Me.RdBtn_Cnfg_MdUsrTm = New System.Windows.Forms.RadioButton()
        Me.RdBtn_Cnfg_MdPcTm = New System.Windows.Forms.RadioButton()
        Me.Btn_Cnfg_Mdl_TimeAdj = New System.Windows.Forms.Button()
        Me.TblLytPnl_Time = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Time_Val_Sec = New System.Windows.Forms.Label()
        Me.Lbl_Time_Val_Min = New System.Windows.Forms.Label()
        Me.Lbl_Time_Val_Hour = New System.Windows.Forms.Label()
        Me.Lbl_Time_Nm_Sec = New System.Windows.Forms.Label()
        Me.Lbl_Time_Nm_Min = New System.Windows.Forms.Label()
        Me.Lbl_Time_Nm_Hour = New System.Windows.Forms.Label()
        Me.Lbl_Time = New System.Windows.Forms.Label()
        Me.TabPg_Engine = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_C_T1_T2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_B_P1_P2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_C_T1_T2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_B_P1_P2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_DiffTP = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_B_P1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_B_P2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_B_P1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_B_P2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_p1p2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_C_T1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_C_T2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_C_T1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_C_T2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_t1t2 = New System.Windows.Forms.Label()
        Me.TabPg_DigitalIn = New System.Windows.Forms.TabPage()
        Me.Panel_Input_1 = New System.Windows.Forms.Panel()
        Me.Lbl_Input_stt_4 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_3 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_4 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_3 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_4 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_3 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_1 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_1 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_1 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TabPg_DigitalOut = New System.Windows.Forms.TabPage()
        Me.Panel_Output_1 = New System.Windows.Forms.Panel()
        Me.Lbl_Output_stt_5 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_5 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_5 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_4 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_3 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_4 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_3 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_4 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_3 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_2 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_1 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_2 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_1 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_2 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_1 = New System.Windows.Forms.Label()
        Me.Label345 = New System.Windows.Forms.Label()
        Me.Label346 = New System.Windows.Forms.Label()
        Me.Label347 = New System.Windows.Forms.Label()
        Me.TabPg_Alarms = New System.Windows.Forms.TabPage()
        Me.Lbl_Alarm_Cap_Wrn = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Wrn = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Alarm = New System.Windows.Forms.Label()
        Me.TabPg_Counters = New System.Windows.Forms.TabPage()
        Me.Btn_Counters_ServicesAll_Reset = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Counters_RunHour_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_MotorStarHour_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_LoadHour_Reset = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Counters_ServA_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_ServD_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_ServC_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_ServB_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_ServE_Reset = New System.Windows.Forms.Button()
        Me.TabPg_Eventlog = New System.Windows.Forms.TabPage()
        Me.Btn_WriteEventsToFile = New System.Windows.Forms.Button()
        Me.Btn_ReadEventLogFromDevice = New System.Windows.Forms.Button()
        Me.Dgv_Events = New System.Windows.Forms.DataGridView()
        Me.Pnl_Main = New System.Windows.Forms.Panel()
        Me.Tmr_Scada = New System.Windows.Forms.Timer(Me.components)
        Me.Color_Dialog = New System.Windows.Forms.ColorDialog()
        Me.UsrCnt_RunHour = New D9001D.usrCounter()
        Me.UsrCnt_LoadHour = New D9001D.usrCounter()
        Me.UsrCnt_MotorStrHour = New D9001D.usrCounter()
        Me.UsrCnt_ServiceE = New D9001D.usrCounter()
        Me.UsrCnt_ServiceA = New D9001D.usrCounter()
        Me.UsrCnt_ServiceB = New D9001D.usrCounter()
        Me.UsrCnt_ServiceC = New D9001D.usrCounter()
        Me.UsrCnt_ServiceD = New D9001D.usrCounter()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_VoltIm = New System.Windows.Forms.Label()
        Me.Lbl_Mains_AnOutTripPerc = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_VoltImb = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_TripPerc = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_VoltImb_AnOutTrpPer = New System.Windows.Forms.Label()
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
        Me.TabPg_General.SuspendLayout()
        CType(Me.PctrBx_Lcd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Gnrl_Mains.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.PctrBx_AlrmIcn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Gnrl_KeyBrd.SuspendLayout()
        Me.TabPg_Mains.SuspendLayout()
        Me.TblLytPnl_Main_PhtN.SuspendLayout()
        Me.TblLytPnl_Main_PhtPh.SuspendLayout()
        Me.TblLytPnl_Main_FrqNCur.SuspendLayout()
        Me.TabPg_Time.SuspendLayout()
        Me.GrpBx_Cnfg_Mdl_TimeAdj.SuspendLayout()
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.SuspendLayout()
        Me.TblLytPnl_Time.SuspendLayout()
        Me.TabPg_Engine.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPg_DigitalIn.SuspendLayout()
        Me.Panel_Input_1.SuspendLayout()
        Me.TabPg_DigitalOut.SuspendLayout()
        Me.Panel_Output_1.SuspendLayout()
        Me.TabPg_Alarms.SuspendLayout()
        Me.TabPg_Counters.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TabPg_Eventlog.SuspendLayout()
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnStrp_Main
        '
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1291, 24)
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
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaswordProtectionTlStrpMnItm, Me.BtMdTlStrpMnItm, Me.UploadLogoToolStripMenuItem, Me.UploadLanguageToolStripMenuItem, Me.LanguageMangmentToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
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
        'UploadLanguageToolStripMenuItem
        '
        Me.UploadLanguageToolStripMenuItem.Name = "UploadLanguageToolStripMenuItem"
        Me.UploadLanguageToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UploadLanguageToolStripMenuItem.Text = "Upload Language"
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
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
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
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1291, 25)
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
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(20, 22)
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
        Me.PnlMain.Size = New System.Drawing.Size(1291, 681)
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
        Me.MainSplitContainer.Size = New System.Drawing.Size(1291, 681)
        Me.MainSplitContainer.SplitterDistance = 217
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
        Me.Main_TabLeft.Size = New System.Drawing.Size(213, 677)
        Me.Main_TabLeft.TabIndex = 0
        '
        'TabPg_Scada
        '
        Me.TabPg_Scada.Controls.Add(Me.TrVw_Scada)
        Me.TabPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Scada.Name = "TabPg_Scada"
        Me.TabPg_Scada.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Scada.Size = New System.Drawing.Size(205, 651)
        Me.TabPg_Scada.TabIndex = 0
        Me.TabPg_Scada.Text = "Scada"
        Me.TabPg_Scada.UseVisualStyleBackColor = True
        '
        'TrVw_Scada
        '
        Me.TrVw_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Scada.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Scada.Name = "TrVw_Scada"
        TreeNode21.Name = "Node0"
        TreeNode21.Text = "General"
        TreeNode22.Name = "Node1"
        TreeNode22.Text = "Mains"
        TreeNode23.Name = "Node2"
        TreeNode23.Text = "Time"
        TreeNode24.Name = "Node3"
        TreeNode24.Text = "Compressor"
        TreeNode25.Name = "Node4"
        TreeNode25.Text = "Digital IO"
        TreeNode26.Name = "Node5"
        TreeNode26.Text = "Alarms"
        TreeNode27.Name = "Node6"
        TreeNode27.Text = "Counters"
        TreeNode28.Name = "Node7"
        TreeNode28.Text = "Event Log"
        TreeNode29.Name = "Node0"
        TreeNode29.Text = "Scada"
        Me.TrVw_Scada.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode29})
        Me.TrVw_Scada.Size = New System.Drawing.Size(199, 645)
        Me.TrVw_Scada.TabIndex = 0
        '
        'TabPg_Parameters
        '
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(205, 651)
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
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(199, 180)
        Me.Pnl_MainConfig.TabIndex = 3
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(155, 28)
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
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(155, 28)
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
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(155, 28)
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
        Me.Btn_WrToFile.Size = New System.Drawing.Size(155, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TrVw_Configuration
        '
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        TreeNode211.Name = "Node0"
        TreeNode211.Text = "None"
        Me.TrVw_Configuration.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode211})
        Me.TrVw_Configuration.Size = New System.Drawing.Size(199, 645)
        Me.TrVw_Configuration.TabIndex = 2
        '
        'Pnl_Scada
        '
        Me.Pnl_Scada.Controls.Add(Me.Tab_Scada)
        Me.Pnl_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Scada.Name = "Pnl_Scada"
        Me.Pnl_Scada.Size = New System.Drawing.Size(1066, 677)
        Me.Pnl_Scada.TabIndex = 1
        '
        'Tab_Scada
        '
        Me.Tab_Scada.Controls.Add(Me.TabPg_General)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Mains)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Time)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Engine)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DigitalIn)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DigitalOut)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Alarms)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Counters)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Eventlog)
        Me.Tab_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Scada.Name = "Tab_Scada"
        Me.Tab_Scada.SelectedIndex = 0
        Me.Tab_Scada.Size = New System.Drawing.Size(1066, 677)
        Me.Tab_Scada.TabIndex = 0
        '
        'TabPg_General
        '
        Me.TabPg_General.AutoScroll = True
        Me.TabPg_General.BackColor = System.Drawing.SystemColors.Control
        Me.TabPg_General.Controls.Add(Me.PctrBx_Lcd)
        Me.TabPg_General.Controls.Add(Me.GrpBx_Gnrl_Mains)
        Me.TabPg_General.Controls.Add(Me.GrpBx_Gnrl_KeyBrd)
        Me.TabPg_General.Controls.Add(Me.ShapeContainer1)
        Me.TabPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_General.Name = "TabPg_General"
        Me.TabPg_General.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_General.TabIndex = 2
        Me.TabPg_General.Text = "General"
        '
        'PctrBx_Lcd
        '
        Me.PctrBx_Lcd.BackColor = System.Drawing.Color.Gainsboro
        Me.PctrBx_Lcd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PctrBx_Lcd.Location = New System.Drawing.Point(33, 39)
        Me.PctrBx_Lcd.Name = "PctrBx_Lcd"
        Me.PctrBx_Lcd.Size = New System.Drawing.Size(256, 128)
        Me.PctrBx_Lcd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctrBx_Lcd.TabIndex = 14
        Me.PctrBx_Lcd.TabStop = False
        '
        'GrpBx_Gnrl_Mains
        '
        Me.GrpBx_Gnrl_Mains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel7)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel9)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alrms)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alarm_Val)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.PctrBx_AlrmIcn)
        Me.GrpBx_Gnrl_Mains.Location = New System.Drawing.Point(15, 196)
        Me.GrpBx_Gnrl_Mains.Name = "GrpBx_Gnrl_Mains"
        Me.GrpBx_Gnrl_Mains.Size = New System.Drawing.Size(733, 274)
        Me.GrpBx_Gnrl_Mains.TabIndex = 12
        Me.GrpBx_Gnrl_Mains.TabStop = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Rpm, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Rpm_Val, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens1Temp, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens1Temp_Val, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens2Temp, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens2Temp_Val, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens1Press, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens1Press_Val, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens2Press, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens2Press_Val, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_T1_T2, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_T1_T2_Val, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_P1_P2, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_P1_P2_Val, 1, 6)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(173, 18)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 15
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(211, 246)
        Me.TableLayoutPanel7.TabIndex = 73
        '
        'Lbl_Gnrl_Rpm
        '
        Me.Lbl_Gnrl_Rpm.AutoSize = True
        Me.Lbl_Gnrl_Rpm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Rpm.Location = New System.Drawing.Point(3, 109)
        Me.Lbl_Gnrl_Rpm.Name = "Lbl_Gnrl_Rpm"
        Me.Lbl_Gnrl_Rpm.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_Rpm.TabIndex = 70
        Me.Lbl_Gnrl_Rpm.Text = "Rpm"
        Me.Lbl_Gnrl_Rpm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Rpm_Val
        '
        Me.Lbl_Gnrl_Rpm_Val.AutoSize = True
        Me.Lbl_Gnrl_Rpm_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Rpm_Val.Location = New System.Drawing.Point(108, 109)
        Me.Lbl_Gnrl_Rpm_Val.Name = "Lbl_Gnrl_Rpm_Val"
        Me.Lbl_Gnrl_Rpm_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_Rpm_Val.TabIndex = 69
        Me.Lbl_Gnrl_Rpm_Val.Text = "----"
        Me.Lbl_Gnrl_Rpm_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Sens1Temp
        '
        Me.Lbl_Gnrl_Sens1Temp.AutoSize = True
        Me.Lbl_Gnrl_Sens1Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens1Temp.Location = New System.Drawing.Point(3, 13)
        Me.Lbl_Gnrl_Sens1Temp.Name = "Lbl_Gnrl_Sens1Temp"
        Me.Lbl_Gnrl_Sens1Temp.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_Sens1Temp.TabIndex = 37
        Me.Lbl_Gnrl_Sens1Temp.Text = "Sens-1 Temp"
        Me.Lbl_Gnrl_Sens1Temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Sens1Temp_Val
        '
        Me.Lbl_Gnrl_Sens1Temp_Val.AutoSize = True
        Me.Lbl_Gnrl_Sens1Temp_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens1Temp_Val.Location = New System.Drawing.Point(108, 13)
        Me.Lbl_Gnrl_Sens1Temp_Val.Name = "Lbl_Gnrl_Sens1Temp_Val"
        Me.Lbl_Gnrl_Sens1Temp_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_Sens1Temp_Val.TabIndex = 40
        Me.Lbl_Gnrl_Sens1Temp_Val.Text = "---- °C"
        Me.Lbl_Gnrl_Sens1Temp_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Sens2Temp
        '
        Me.Lbl_Gnrl_Sens2Temp.AutoSize = True
        Me.Lbl_Gnrl_Sens2Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens2Temp.Location = New System.Drawing.Point(3, 29)
        Me.Lbl_Gnrl_Sens2Temp.Name = "Lbl_Gnrl_Sens2Temp"
        Me.Lbl_Gnrl_Sens2Temp.Size = New System.Drawing.Size(99, 16)
        Me.Lbl_Gnrl_Sens2Temp.TabIndex = 38
        Me.Lbl_Gnrl_Sens2Temp.Text = "Sens-2 Temp"
        Me.Lbl_Gnrl_Sens2Temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Sens2Temp_Val
        '
        Me.Lbl_Gnrl_Sens2Temp_Val.AutoSize = True
        Me.Lbl_Gnrl_Sens2Temp_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens2Temp_Val.Location = New System.Drawing.Point(108, 29)
        Me.Lbl_Gnrl_Sens2Temp_Val.Name = "Lbl_Gnrl_Sens2Temp_Val"
        Me.Lbl_Gnrl_Sens2Temp_Val.Size = New System.Drawing.Size(100, 16)
        Me.Lbl_Gnrl_Sens2Temp_Val.TabIndex = 41
        Me.Lbl_Gnrl_Sens2Temp_Val.Text = "---- °C"
        Me.Lbl_Gnrl_Sens2Temp_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
End Namespace
