Namespace D9001D
Partial Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Digital IO")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Harmonics")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Counters")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Event Log")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scada", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("None")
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
        Me.TabPg_General = New System.Windows.Forms.TabPage()
        Me.TblLytPnl_Time = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Time_Val_Sec = New System.Windows.Forms.Label()
        Me.Lbl_Time_Val_Min = New System.Windows.Forms.Label()
        Me.Lbl_Time_Val_Hour = New System.Windows.Forms.Label()
        Me.Lbl_Time_Nm_Sec = New System.Windows.Forms.Label()
        Me.Lbl_Time_Nm_Min = New System.Windows.Forms.Label()
        Me.Lbl_Time_Nm_Hour = New System.Windows.Forms.Label()
        Me.Lbl_Time = New System.Windows.Forms.Label()
        Me.TblLytPnl_ConnStatus = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_ConnSta_Cap_Ethernet = New System.Windows.Forms.Label()
        Me.Lbl_ConnSta_Cap_GPRS = New System.Windows.Forms.Label()
        Me.Lbl_ConnSta_Val_Ethernet = New System.Windows.Forms.Label()
        Me.Lbl_ConnSta_Val_GPRS = New System.Windows.Forms.Label()
        Me.Lbl_ConnSta_Cap_UsbHost = New System.Windows.Forms.Label()
        Me.PctBx_ConnSta_Val_UsbHost = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbl_ConnSta_Cap = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_P = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_kW_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kW_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kW_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kW_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_V1 = New System.Windows.Forms.Label()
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
        Me.TblLytPnl_Main_Q = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_kVAr_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVAr_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVAr_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVAr_V1 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_S = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_kVA_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVA_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVA_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVA_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVA_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVA_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVA_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVA_V1 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_Cur = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_A_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_I1 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_Pf = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_Pf_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_Pf_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_Pf_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_Pf_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Pf_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Pf_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Pf_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Pf_V3 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_FrqNCur = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_NCur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_NCur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_Pf = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_FrqNCur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_Cur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_S = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_Q = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_P = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_PhtN = New System.Windows.Forms.Label()
        Me.TabPg_DigitalIO = New System.Windows.Forms.TabPage()
        Me.Panel_Output_1 = New System.Windows.Forms.Panel()
        Me.Lbl_Output_stt_2 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_1 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_2 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_1 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_2 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_1 = New System.Windows.Forms.Label()
        Me.Label345 = New System.Windows.Forms.Label()
        Me.Label346 = New System.Windows.Forms.Label()
        Me.Label347 = New System.Windows.Forms.Label()
        Me.Panel_Input_1 = New System.Windows.Forms.Panel()
        Me.Lbl_Input_stt_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_1 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_1 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_1 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TabPg_Scope = New System.Windows.Forms.TabPage()
        Me.Grp_Harmonics_Channel_Selected = New System.Windows.Forms.GroupBox()
        Me.Btn_Scope_Scl_Down = New System.Windows.Forms.Button()
        Me.Btn_Scope_Scl_Up = New System.Windows.Forms.Button()
        Me.Btn_SelectColor8 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor7 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor5 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor4 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor6 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor2 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor3 = New System.Windows.Forms.Button()
        Me.Btn_SelectColor1 = New System.Windows.Forms.Button()
        Me.Chk_Harmonics_I3 = New System.Windows.Forms.CheckBox()
        Me.Btn_SelectColor = New System.Windows.Forms.Button()
        Me.Chk_Harmonics_U31 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_I2 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_U23 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_I1 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_L3 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_U12 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_L2 = New System.Windows.Forms.CheckBox()
        Me.Chk_Harmonics_L1 = New System.Windows.Forms.CheckBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Btn_ReadHarmonics = New System.Windows.Forms.Button()
        Me.TabPg_Harmonics = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btn_THD_Scl_Down = New System.Windows.Forms.Button()
        Me.Btn_THD_Scl_Up = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor8 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor7 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor5 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor4 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor6 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor2 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor3 = New System.Windows.Forms.Button()
        Me.Btn_SelectTHDColor1 = New System.Windows.Forms.Button()
        Me.Chk_THD_I3 = New System.Windows.Forms.CheckBox()
        Me.Btn_SelectTHDColor = New System.Windows.Forms.Button()
        Me.Chk_THD_U31 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_I2 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_U23 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_I1 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_V3 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_U12 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_V2 = New System.Windows.Forms.CheckBox()
        Me.Chk_THD_V1 = New System.Windows.Forms.CheckBox()
        Me.Chart_THD = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Btn_ReadHarmonics2 = New System.Windows.Forms.Button()
        Me.TabPg_Alarms = New System.Windows.Forms.TabPage()
        Me.Lbl_Alarm_Cap_Wrn = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Wrn = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Alarm = New System.Windows.Forms.Label()
        Me.TabPg_Counters = New System.Windows.Forms.TabPage()
        Me.TabCnt_Counters = New System.Windows.Forms.TabControl()
        Me.TabPg_Cnt = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.UsrCnt_Daily_kVArInd = New D9001D.usrCounter()
        Me.UsrCnt_Daily_kWh = New D9001D.usrCounter()
        Me.UsrCnt_Daily_kVArCap = New D9001D.usrCounter()
        Me.UsrCnt_InputCounter2 = New D9001D.usrCounter()
        Me.UsrCnt_InputCounter1 = New D9001D.usrCounter()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.UsrCnt_kWhExp_2 = New D9001D.usrCounter()
        Me.UsrCnt_kWhImp_2 = New D9001D.usrCounter()
        Me.UsrCnt_kVArhInd_2 = New D9001D.usrCounter()
        Me.Btn_Counters_kVArCap2_Set = New System.Windows.Forms.Button()
        Me.UsrCnt_kVArhCap_2 = New D9001D.usrCounter()
        Me.Btn_Counters_kVArInd2_Set = New System.Windows.Forms.Button()
        Me.Btn_Counters_kWImp2_Set = New System.Windows.Forms.Button()
        Me.Btn_Counters_kWExp2_Set = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.UsrCnt_kWhExp_1 = New D9001D.usrCounter()
        Me.UsrCnt_kWhImp_1 = New D9001D.usrCounter()
        Me.UsrCnt_kVArhInd_1 = New D9001D.usrCounter()
        Me.Btn_Counters_kWImp1_Set = New System.Windows.Forms.Button()
        Me.Btn_Counters_kVArCap1_Set = New System.Windows.Forms.Button()
        Me.UsrCnt_kVArhCap_1 = New D9001D.usrCounter()
        Me.Btn_Counters_kVArInd1_Set = New System.Windows.Forms.Button()
        Me.Btn_Counters_kWExp1_Set = New System.Windows.Forms.Button()
        Me.TabPg_Mins = New System.Windows.Forms.TabPage()
        Me.Btn_ResetMinMax = New System.Windows.Forms.Button()
        Me.Btn_Reset_MaxCounters = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Usrcnt_Min_V1 = New D9001D.usrCounter()
        Me.Usrcnt_Min_V2 = New D9001D.usrCounter()
        Me.Usrcnt_Min_V3 = New D9001D.usrCounter()
        Me.Usrcnt_Min_IAvg = New D9001D.usrCounter()
        Me.Usrcnt_Min_I3 = New D9001D.usrCounter()
        Me.Usrcnt_Min_I2 = New D9001D.usrCounter()
        Me.Usrcnt_Min_I1 = New D9001D.usrCounter()
        Me.Usrcnt_Min_U12 = New D9001D.usrCounter()
        Me.Usrcnt_Min_U23 = New D9001D.usrCounter()
        Me.Usrcnt_Min_U31 = New D9001D.usrCounter()
        Me.Usrcnt_Min_Freq = New D9001D.usrCounter()
        Me.Usrcnt_Min_kWhImp = New D9001D.usrCounter()
        Me.Usrcnt_Min_kWhExp = New D9001D.usrCounter()
        Me.Usrcnt_Min_kVArInd = New D9001D.usrCounter()
        Me.Usrcnt_Min_kVArCap = New D9001D.usrCounter()
        Me.Usrcnt_Max_V1 = New D9001D.usrCounter()
        Me.Usrcnt_Max_V2 = New D9001D.usrCounter()
        Me.Usrcnt_Max_V3 = New D9001D.usrCounter()
        Me.Usrcnt_Max_U12 = New D9001D.usrCounter()
        Me.Usrcnt_Max_U23 = New D9001D.usrCounter()
        Me.Usrcnt_Max_U31 = New D9001D.usrCounter()
        Me.Usrcnt_Max_I1 = New D9001D.usrCounter()
        Me.Usrcnt_Max_I2 = New D9001D.usrCounter()
        Me.Usrcnt_Max_I3 = New D9001D.usrCounter()
        Me.Usrcnt_Max_IAvg = New D9001D.usrCounter()
        Me.Usrcnt_Max_Freq = New D9001D.usrCounter()
        Me.Usrcnt_Max_kWhImp = New D9001D.usrCounter()
        Me.Usrcnt_Max_kWhExp = New D9001D.usrCounter()
        Me.Usrcnt_Max_kVArInd = New D9001D.usrCounter()
        Me.Usrcnt_Max_kVArCap = New D9001D.usrCounter()
        Me.Btn_Reset_MinCounters = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPg_Demand = New System.Windows.Forms.TabPage()
        Me.Btn_ResetDemandsValues = New System.Windows.Forms.Button()
        Me.Btn_ResetDemanValues = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.UsrCnt_Demand_I2 = New D9001D.usrCounter()
        Me.UsrCnt_Demand_I1 = New D9001D.usrCounter()
        Me.UsrCnt_Demand_I3 = New D9001D.usrCounter()
        Me.UsrCnt_Demand_IAvg = New D9001D.usrCounter()
        Me.UsrCnt_Demand_kW = New D9001D.usrCounter()
        Me.UsrCnt_Demand_kVAr = New D9001D.usrCounter()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TabPg_Eventlog = New System.Windows.Forms.TabPage()
        Me.Btn_WriteEventsToFile = New System.Windows.Forms.Button()
        Me.Btn_ReadEventLogFromDevice = New System.Windows.Forms.Button()
        Me.Dgv_Events = New System.Windows.Forms.DataGridView()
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
        Me.TabPg_General.SuspendLayout()
        Me.TblLytPnl_Time.SuspendLayout()
        Me.TblLytPnl_ConnStatus.SuspendLayout()
        CType(Me.PctBx_ConnSta_Val_UsbHost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TblLytPnl_Main_P.SuspendLayout()
        Me.TblLytPnl_Main_PhtN.SuspendLayout()
        Me.TblLytPnl_Main_PhtPh.SuspendLayout()
        Me.TblLytPnl_Main_Q.SuspendLayout()
        Me.TblLytPnl_Main_S.SuspendLayout()
        Me.TblLytPnl_Main_Cur.SuspendLayout()
        Me.TblLytPnl_Main_Pf.SuspendLayout()
        Me.TblLytPnl_Main_FrqNCur.SuspendLayout()
        Me.TabPg_DigitalIO.SuspendLayout()
        Me.Panel_Output_1.SuspendLayout()
        Me.Panel_Input_1.SuspendLayout()
        Me.TabPg_Scope.SuspendLayout()
        Me.Grp_Harmonics_Channel_Selected.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPg_Harmonics.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Chart_THD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPg_Alarms.SuspendLayout()
        Me.TabPg_Counters.SuspendLayout()
        Me.TabCnt_Counters.SuspendLayout()
        Me.TabPg_Cnt.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPg_Mins.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPg_Demand.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPg_Eventlog.SuspendLayout()
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'MnStrp_Main
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1496, 24)
        Me.MnStrp_Main.TabIndex = 5
        Me.MnStrp_Main.Text = "MenuStrip1"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.ExitIcon
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        'ToolsToolStripMenuItem
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaswordProtectionTlStrpMnItm, Me.BtMdTlStrpMnItm, Me.UploadLogoToolStripMenuItem, Me.LanguageMangmentToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        'PaswordProtectionTlStrpMnItm
        Me.PaswordProtectionTlStrpMnItm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableTlStrpMnItm, Me.DisableTlStrpMnItm})
        Me.PaswordProtectionTlStrpMnItm.Name = "PaswordProtectionTlStrpMnItm"
        Me.PaswordProtectionTlStrpMnItm.Size = New System.Drawing.Size(194, 22)
        Me.PaswordProtectionTlStrpMnItm.Text = "Password Protection"
        'EnableTlStrpMnItm
        Me.EnableTlStrpMnItm.Checked = True
        Me.EnableTlStrpMnItm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableTlStrpMnItm.Name = "EnableTlStrpMnItm"
        Me.EnableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        Me.EnableTlStrpMnItm.Text = "Enable"
        'DisableTlStrpMnItm
        Me.DisableTlStrpMnItm.Name = "DisableTlStrpMnItm"
        Me.DisableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        Me.DisableTlStrpMnItm.Text = "Disable"
        'BtMdTlStrpMnItm
        Me.BtMdTlStrpMnItm.Name = "BtMdTlStrpMnItm"
        Me.BtMdTlStrpMnItm.Size = New System.Drawing.Size(194, 22)
        Me.BtMdTlStrpMnItm.Text = "Boot Mode"
        'UploadLogoToolStripMenuItem
        Me.UploadLogoToolStripMenuItem.Name = "UploadLogoToolStripMenuItem"
        Me.UploadLogoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UploadLogoToolStripMenuItem.Text = "Upload Logo"
        'LanguageMangmentToolStripMenuItem
        Me.LanguageMangmentToolStripMenuItem.Name = "LanguageMangmentToolStripMenuItem"
        Me.LanguageMangmentToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LanguageMangmentToolStripMenuItem.Text = "Language Managment"
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.Information
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        'TlStrp_MainBot
        Me.TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpLbl5_ConSts, Me.TlStrpLbl6_ConSts, Me.ToolStripSeparator2, Me.TlStrpLbl3_ConSts, Me.TlStrpLbl4_ConSts, Me.ToolStripSeparator1, Me.TlStrpLbl1_ConSts, Me.TlStrpLbl1_DeviceID, Me.TlStrpSprtr4, Me.TlStrpPrgrssBr, Me.TlStrpLbl2_ConSts, Me.TlStrpSprtr1, Me.TlStrpLbl_CnctType, Me.ToolStripSeparator3, Me.TlStrpLbl1_DataSts, Me.TlStrp_ReadState})
        Me.TlStrp_MainBot.Location = New System.Drawing.Point(0, 705)
        Me.TlStrp_MainBot.Name = "TlStrp_MainBot"
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1496, 25)
        Me.TlStrp_MainBot.TabIndex = 7
        Me.TlStrp_MainBot.Text = "ToolStrip1"
        'TlStrpLbl5_ConSts
        Me.TlStrpLbl5_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl5_ConSts.Name = "TlStrpLbl5_ConSts"
        Me.TlStrpLbl5_ConSts.Size = New System.Drawing.Size(66, 22)
        Me.TlStrpLbl5_ConSts.Text = "Data Ready"
        'TlStrpLbl6_ConSts
        Me.TlStrpLbl6_ConSts.AutoSize = False
        Me.TlStrpLbl6_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl6_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl6_ConSts.Name = "TlStrpLbl6_ConSts"
        Me.TlStrpLbl6_ConSts.Size = New System.Drawing.Size(12, 12)
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        'TlStrpLbl3_ConSts
        Me.TlStrpLbl3_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl3_ConSts.Name = "TlStrpLbl3_ConSts"
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(18, 22)
        Me.TlStrpLbl3_ConSts.Text = "Tx"
        'TlStrpLbl4_ConSts
        Me.TlStrpLbl4_ConSts.AutoSize = False
        Me.TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        Me.TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'TlStrpLbl1_ConSts
        Me.TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(20, 22)
        Me.TlStrpLbl1_ConSts.Text = "Rx"
        Me.TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TlStrpLbl1_DeviceID
        Me.TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpLbl1_DeviceID.AutoSize = False
        Me.TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        Me.TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        Me.TlStrpLbl1_DeviceID.Text = "Device ID :"
        Me.TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TlStrpSprtr4
        Me.TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr4.Name = "TlStrpSprtr4"
        Me.TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        'TlStrpPrgrssBr
        Me.TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpPrgrssBr.AutoSize = False
        Me.TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(100, 20)
        Me.TlStrpPrgrssBr.Step = 1
        Me.TlStrpPrgrssBr.Visible = False
        'TlStrpLbl2_ConSts
        Me.TlStrpLbl2_ConSts.AutoSize = False
        Me.TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        Me.TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        Me.TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TlStrpSprtr1
        Me.TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TlStrpSprtr1.Name = "TlStrpSprtr1"
        Me.TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        'TlStrpLbl_CnctType
        Me.TlStrpLbl_CnctType.AutoSize = False
        Me.TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        Me.TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        'TlStrpLbl1_DataSts
        Me.TlStrpLbl1_DataSts.AutoSize = False
        Me.TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        Me.TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        Me.TlStrpLbl1_DataSts.Text = "No Connections             "
        Me.TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TlStrp_ReadState
        Me.TlStrp_ReadState.AutoSize = False
        Me.TlStrp_ReadState.Name = "TlStrp_ReadState"
        Me.TlStrp_ReadState.Size = New System.Drawing.Size(150, 22)
        'PnlMain
        Me.PnlMain.Controls.Add(Me.MainSplitContainer)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 24)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1496, 681)
        Me.PnlMain.TabIndex = 8
        'MainSplitContainer
        Me.MainSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        'MainSplitContainer.Panel1
        Me.MainSplitContainer.Panel1.Controls.Add(Me.Main_TabLeft)
        'MainSplitContainer.Panel2
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Scada)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Main)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1496, 681)
        Me.MainSplitContainer.SplitterDistance = 252
        Me.MainSplitContainer.TabIndex = 7
        'Main_TabLeft
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Scada)
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Parameters)
        Me.Main_TabLeft.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", My.MySettings.Default, "D411_Selected_Page", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Main_TabLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_TabLeft.Location = New System.Drawing.Point(0, 0)
        Me.Main_TabLeft.Name = "Main_TabLeft"
        Me.Main_TabLeft.SelectedIndex = My.MySettings.Default.D411_Selected_Page
        Me.Main_TabLeft.Size = New System.Drawing.Size(248, 677)
        Me.Main_TabLeft.TabIndex = 0
        'TabPg_Scada
        Me.TabPg_Scada.Controls.Add(Me.TrVw_Scada)
        Me.TabPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Scada.Name = "TabPg_Scada"
        Me.TabPg_Scada.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Scada.Size = New System.Drawing.Size(240, 651)
        Me.TabPg_Scada.TabIndex = 0
        Me.TabPg_Scada.Text = "Scada"
        Me.TabPg_Scada.UseVisualStyleBackColor = True
        'TrVw_Scada
        Me.TrVw_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Scada.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Scada.Name = "TrVw_Scada"
        TreeNode11.Name = "Node1"
        TreeNode11.Text = "General"
        TreeNode12.Name = "Node3"
        TreeNode12.Text = "Digital IO"
        TreeNode13.Name = "Node1"
        TreeNode13.Text = "Harmonics"
        TreeNode14.Name = "Node3"
        TreeNode14.Text = "Alarms"
        TreeNode15.Name = "Node4"
        TreeNode15.Text = "Counters"
        TreeNode16.Name = "Node5"
        TreeNode16.Text = "Event Log"
        TreeNode17.Name = "Node0"
        TreeNode17.Text = "Scada"
        Me.TrVw_Scada.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode17})
        Me.TrVw_Scada.Size = New System.Drawing.Size(234, 645)
        Me.TrVw_Scada.TabIndex = 0
        'TabPg_Parameters
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(240, 651)
        Me.TabPg_Parameters.TabIndex = 1
        Me.TabPg_Parameters.Text = "Configuration"
        Me.TabPg_Parameters.UseVisualStyleBackColor = True
        'Pnl_MainConfig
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
        'Btn_WrToDev
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(190, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        'Btn_RdFrmDev
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(22, 16)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(190, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        'Btn_RdFrmFile
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(22, 56)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(190, 28)
        Me.Btn_RdFrmFile.TabIndex = 1
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        'Btn_WrToFile
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_WrToFile.Location = New System.Drawing.Point(23, 136)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(190, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        'TrVw_Configuration
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        TreeNode18.Name = "Node0"
        TreeNode18.Text = "None"
        Me.TrVw_Configuration.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode18})
        Me.TrVw_Configuration.Size = New System.Drawing.Size(234, 645)
        Me.TrVw_Configuration.TabIndex = 2
        'Pnl_Scada
        Me.Pnl_Scada.Controls.Add(Me.Tab_Scada)
        Me.Pnl_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Scada.Name = "Pnl_Scada"
        Me.Pnl_Scada.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Scada.TabIndex = 1
        'Tab_Scada
        Me.Tab_Scada.Controls.Add(Me.TabPg_General)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DigitalIO)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Scope)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Harmonics)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Alarms)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Counters)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Eventlog)
        Me.Tab_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Scada.Name = "Tab_Scada"
        Me.Tab_Scada.SelectedIndex = 0
        Me.Tab_Scada.Size = New System.Drawing.Size(1236, 677)
        Me.Tab_Scada.TabIndex = 0
        'TabPg_General
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Time)
        Me.TabPg_General.Controls.Add(Me.Lbl_Time)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_ConnStatus)
        Me.TabPg_General.Controls.Add(Me.TextBox3)
        Me.TabPg_General.Controls.Add(Me.TextBox4)
        Me.TabPg_General.Controls.Add(Me.Label8)
        Me.TabPg_General.Controls.Add(Me.TextBox2)
        Me.TabPg_General.Controls.Add(Me.Label5)
        Me.TabPg_General.Controls.Add(Me.TextBox1)
        Me.TabPg_General.Controls.Add(Me.Label6)
        Me.TabPg_General.Controls.Add(Me.Lbl_ConnSta_Cap)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_P)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_Q)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_S)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_Cur)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_Pf)
        Me.TabPg_General.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_Pf)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_FrqNCur)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_Cur)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_S)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_Q)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_P)
        Me.TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TabPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_General.Name = "TabPg_General"
        Me.TabPg_General.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_General.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_General.TabIndex = 0
        Me.TabPg_General.Text = "General"
        Me.TabPg_General.UseVisualStyleBackColor = True
        'TblLytPnl_Time
        Me.TblLytPnl_Time.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Time.ColumnCount = 3
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Sec, 2, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Min, 1, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Hour, 0, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Sec, 2, 0)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Min, 1, 0)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Hour, 0, 0)
        Me.TblLytPnl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Time.Location = New System.Drawing.Point(19, 453)
        Me.TblLytPnl_Time.Name = "TblLytPnl_Time"
        Me.TblLytPnl_Time.RowCount = 2
        Me.TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Time.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Time.TabIndex = 36
        'Lbl_Time_Val_Sec
        Me.Lbl_Time_Val_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Sec.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Time_Val_Sec.Name = "Lbl_Time_Val_Sec"
        Me.Lbl_Time_Val_Sec.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Sec.TabIndex = 7
        Me.Lbl_Time_Val_Sec.Text = "- -"
        Me.Lbl_Time_Val_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Lbl_Time_Val_Min
        Me.Lbl_Time_Val_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Min.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Time_Val_Min.Name = "Lbl_Time_Val_Min"
        Me.Lbl_Time_Val_Min.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Min.TabIndex = 6
        Me.Lbl_Time_Val_Min.Text = "- -"
        Me.Lbl_Time_Val_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Lbl_Time_Val_Hour
        Me.Lbl_Time_Val_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Hour.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Time_Val_Hour.Name = "Lbl_Time_Val_Hour"
        Me.Lbl_Time_Val_Hour.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Hour.TabIndex = 5
        Me.Lbl_Time_Val_Hour.Text = "- -"
        Me.Lbl_Time_Val_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Lbl_Time_Nm_Sec
        Me.Lbl_Time_Nm_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Time_Nm_Sec.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Time_Nm_Sec.Name = "Lbl_Time_Nm_Sec"
        Me.Lbl_Time_Nm_Sec.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Sec.TabIndex = 4
        Me.Lbl_Time_Nm_Sec.Text = "Second"
        Me.Lbl_Time_Nm_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Lbl_Time_Nm_Min
        Me.Lbl_Time_Nm_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Time_Nm_Min.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Time_Nm_Min.Name = "Lbl_Time_Nm_Min"
        Me.Lbl_Time_Nm_Min.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Min.TabIndex = 3
        Me.Lbl_Time_Nm_Min.Text = "Minute"
        Me.Lbl_Time_Nm_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Lbl_Time_Nm_Hour
        Me.Lbl_Time_Nm_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
End Namespace
