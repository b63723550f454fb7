Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_D650))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode2 As System.Windows.Forms.TreeNode
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mains")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Measurements")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Digital IO")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Counters")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rectifiers")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Event Log")
        TreeNode2 = New System.Windows.Forms.TreeNode("Scada", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10})
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaswordProtectionTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtMdTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAlarmsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.GrpBx_Gnrl_Mains = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Gnrl_Rpm = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Rpm_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_BatteryBankTemp = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_BatteryBankTemp_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_AmbientTemp = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_AmbientTemp_Val = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_BatterySoc = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_Sens1Press_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_ChargeLoad = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_ChargeLoad_Val = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_BattVoltAmp = New System.Windows.Forms.Label()
        Me.Lbl_Gnrl_BattVoltAmp_Val = New System.Windows.Forms.Label()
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
        Me.Btn_Pnl_Up = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Down = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Right = New System.Windows.Forms.Button()
        Me.Btn_Pnl_Left = New System.Windows.Forms.Button()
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
        Me.Lbl_Mains_Val_Hz_NA = New System.Windows.Forms.Label()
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
        Me.TableLayoutPanel26 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_CTSensor_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_CTSensor_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_CTSensor_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_CTSensor_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_CTSensor_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_CTSensor_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_CTSensor_I5 = New System.Windows.Forms.Label()
        Me.Lbl_Val_CTSensor_I5 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_CTSensor_I4 = New System.Windows.Forms.Label()
        Me.Lbl_Val_CTSensor_I4 = New System.Windows.Forms.Label()
        Me.Lbl_CTSensorCurrent = New System.Windows.Forms.Label()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_DcParams_VBat3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_DcParams_VBat1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_DcParams_VBat2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_VBat1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_VBat2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_VBat3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_DcParams_Vtarget = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_Vtarget = New System.Windows.Forms.Label()
        Me.Lbl_Nm_DcParams_VBat4 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_VBat4 = New System.Windows.Forms.Label()
        Me.Lbl_OtherDcParamsVoltage = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_BattGroupParams_Load = New System.Windows.Forms.Label()
        Me.Lbl_Nm_BattGroupParams_VBus = New System.Windows.Forms.Label()
        Me.Lbl_Nm_BattGroupParams_IBat = New System.Windows.Forms.Label()
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh = New System.Windows.Forms.Label()
        Me.Lbl_Val_BattGroupParams_VBus = New System.Windows.Forms.Label()
        Me.Lbl_Val_BattGroupParams_IBat = New System.Windows.Forms.Label()
        Me.Lbl_Val_BattGroupParams_RemainingBattAh = New System.Windows.Forms.Label()
        Me.Lbl_Val_BattGroupParams_Load = New System.Windows.Forms.Label()
        Me.Lbl_BatteryGroupParameters = New System.Windows.Forms.Label()
        Me.TblLytPnl_Scada_ChargeState = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_ChargeState_BatteryVolt = New System.Windows.Forms.Label()
        Me.Lbl_Nm_ChargeState_BatSoc = New System.Windows.Forms.Label()
        Me.Lbl_Nm_ChargeState_Load = New System.Windows.Forms.Label()
        Me.Lbl_Nm_ChargeState_BatteryCurrent = New System.Windows.Forms.Label()
        Me.Lbl_Val_ChargeState_BatSoc = New System.Windows.Forms.Label()
        Me.Lbl_Val_ChargeState_Load = New System.Windows.Forms.Label()
        Me.Lbl_Val_ChargeState_BatteryCurrent = New System.Windows.Forms.Label()
        Me.Lbl_Val_ChargeState_BatteryVolt = New System.Windows.Forms.Label()
        Me.Lbl_Mains_ChargeState = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_DcParams_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_DcParams_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_DcParams_I4 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DcParams_I4 = New System.Windows.Forms.Label()
        Me.Lbl_OtherDcParamsCurrent = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_BattBankTemp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_AmbientTemp = New System.Windows.Forms.Label()
        Me.Lbl_Val_BattBankTemp = New System.Windows.Forms.Label()
        Me.Lbl_Val_AmbientTemp = New System.Windows.Forms.Label()
        Me.Lbl_Temp_BattTempAmbientTemp = New System.Windows.Forms.Label()
        Me.TabPg_DigitalIn = New System.Windows.Forms.TabPage()
        Me.Panel_Input_1 = New System.Windows.Forms.Panel()
        Me.Lbl_Input_stt_8 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_7 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_8 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_7 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_8 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_7 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_6 = New System.Windows.Forms.Label()
        Me.Lbl_Input_stt_5 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_6 = New System.Windows.Forms.Label()
        Me.Lbl_Input_fnc_5 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_6 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_5 = New System.Windows.Forms.Label()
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
        Me.Lbl_Output_stt_12 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_12 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_12 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_11 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_11 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_11 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_10 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_10 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_10 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_9 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_8 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_9 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_8 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_9 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_8 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_7 = New System.Windows.Forms.Label()
        Me.Lbl_Output_stt_6 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_7 = New System.Windows.Forms.Label()
        Me.Lbl_Output_fnc_6 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_7 = New System.Windows.Forms.Label()
        Me.Lbl_Output_No_6 = New System.Windows.Forms.Label()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Counters_DcLoadKwhCounter_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_MnsOn_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_MnsOff_Reset = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Counters_AHload_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_AHdch_Reset = New System.Windows.Forms.Button()
        Me.Btn_Counters_Ahchg_Reset = New System.Windows.Forms.Button()
        Me.TabPg_Rectifiers = New System.Windows.Forms.TabPage()
        Me.Tab_ScadaRectifiers = New System.Windows.Forms.TabControl()
        Me.TabPg_Rectifier1 = New System.Windows.Forms.TabPage()
        Me.Lbl_Rec1_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_State = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Counter2 = New System.Windows.Forms.Label()
        Me.Tbl_Rec1_Counter2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec1_Counter1 = New System.Windows.Forms.Label()
        Me.Tbl_Rec1_Counter1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_Rec1_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec1_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec1_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec1_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec1_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec1_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec1_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec1_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_NTC = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tbl_Rectifier1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec1_Val_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Val_V_Vout = New System.Windows.Forms.Label()
        Me.Lbl_Rec1_Nm_V_Vout = New System.Windows.Forms.Label()
        Me.TabPg_Rectifier2 = New System.Windows.Forms.TabPage()
        Me.Lbl_Rec2_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_State = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Counter2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec2_Counter1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_Rec2_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec2_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec2_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec2_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec2_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec2_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec2_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec2_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_NTC = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec2_Val_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Val_V_Vout = New System.Windows.Forms.Label()
        Me.Lbl_Rec2_Nm_V_Vout = New System.Windows.Forms.Label()
        Me.TabPg_Rectifier3 = New System.Windows.Forms.TabPage()
        Me.Lbl_Rec3_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_State = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Counter2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec3_Counter1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_Rec3_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec3_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec3_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec3_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec3_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec3_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec3_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec3_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_NTC = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec3_Val_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Val_V_Vout = New System.Windows.Forms.Label()
        Me.Lbl_Rec3_Nm_V_Vout = New System.Windows.Forms.Label()
        Me.TabPg_Rectifier4 = New System.Windows.Forms.TabPage()
        Me.Lbl_Rec4_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_State = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Counter2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec4_Counter1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_Rec4_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec4_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec4_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Rec4_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec4_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec4_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec4_Fan = New System.Windows.Forms.Label()
        Me.Lbl_Val_Rec4_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_NTC = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Rec4_Val_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_Sva = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_Qvar = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_Cos = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Val_V_Vout = New System.Windows.Forms.Label()
        Me.Lbl_Rec4_Nm_V_Vout = New System.Windows.Forms.Label()
        Me.TabPg_RectifierAvgTot = New System.Windows.Forms.TabPage()
        Me.Lbl_RecG_Counter2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_RecG_Counter1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_RecG_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_RecG_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Nm_RecG_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_RecG_Ntc1 = New System.Windows.Forms.Label()
        Me.Lbl_Val_RecG_Ntc2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_RecG_Ntc3 = New System.Windows.Forms.Label()
        Me.Lbl_RecG_NTC = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_RecG_Nm_Sva = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_CosCap = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_CosCap = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_Freq = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_Freq = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_I_Irms = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_V_Vrms = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_Perc_Pout = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_V_Vpfc = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_I_Iout = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_V_Vout = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_V_Vout = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_CosInd = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_CosInd = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_Pwatt = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_Qcap = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_Qcap = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Nm_Qind = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_Qind = New System.Windows.Forms.Label()
        Me.Lbl_RecG_Val_Sva = New System.Windows.Forms.Label()
        Me.TabPg_Eventlog = New System.Windows.Forms.TabPage()
        Me.DtGrdVw_Event = New System.Windows.Forms.DataGridView()
        Me.DtGrd_Col_EventNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_Event = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_Battery_DOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_BattChargeStage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_DCBusBarVolt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_BattBankTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AmbientTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_BattBankCurr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_DCLoadCurr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AvBattCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_OnlineRectNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_MainsVolt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_MainsFreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AvgDCOutVolt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_TotDCOutCurr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AvgOutPowerPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AvgACInpVolt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_TotACInpCurr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_TotCapPow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_TotIndPow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AvgCapPowFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_AvgIndPowerFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_TotRealPow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_TotAppPow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtGrd_Col_MainsOnHoursCounter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_WriteEventsToFile = New System.Windows.Forms.Button()
        Me.Btn_ReadEventLogFromDevice = New System.Windows.Forms.Button()
        Me.Pnl_Main = New System.Windows.Forms.Panel()
        Me.Tmr_Scada = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel27 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_Sens3Temp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Sens1Temp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Sens2Temp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Sens4Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens1Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens2Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens4Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens3Temp = New System.Windows.Forms.Label()
        Me.Lbl_Temp_SensorTemp1234 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel28 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Nm_Sens7Temp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Sens5Temp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Sens6Temp = New System.Windows.Forms.Label()
        Me.Lbl_Nm_Sens8Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens5Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens6Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens8Temp = New System.Windows.Forms.Label()
        Me.Lbl_Val_Sens7Temp = New System.Windows.Forms.Label()
        Me.Lbl_Temp_SensorTemp5678 = New System.Windows.Forms.Label()
        Me.UsrCnt_DcLoadKwhCounter = New D9001D.usrCounter()
        Me.UsrCnt_MnsOff = New D9001D.usrCounter()
        Me.UsrCnt_MnsOn = New D9001D.usrCounter()
        Me.UsrCnt_AHload = New D9001D.usrCounter()
        Me.UsrCnt_AHchg = New D9001D.usrCounter()
        Me.UsrCnt_AHdch = New D9001D.usrCounter()
        Me.UsrCnt_Rec1_DCout = New D9001D.usrCounter()
        Me.UsrCnt_Rec1_Opert = New D9001D.usrCounter()
        Me.UsrCnt_Rec1_PowOn = New D9001D.usrCounter()
        Me.UsrCnt_Rec1_Capc = New D9001D.usrCounter()
        Me.UsrCnt_Rec1_ACinp = New D9001D.usrCounter()
        Me.UsrCnt_Rec1_Indc = New D9001D.usrCounter()
        Me.UsrCnt_Rec2_PowOn = New D9001D.usrCounter()
        Me.UsrCnt_Rec2_DCout = New D9001D.usrCounter()
        Me.UsrCnt_Rec2_Opert = New D9001D.usrCounter()
        Me.UsrCnt_Rec2_Capc = New D9001D.usrCounter()
        Me.UsrCnt_Rec2_ACinp = New D9001D.usrCounter()
        Me.UsrCnt_Rec2_Indc = New D9001D.usrCounter()
        Me.UsrCnt_Rec3_PowOn = New D9001D.usrCounter()
        Me.UsrCnt_Rec3_DCout = New D9001D.usrCounter()
        Me.UsrCnt_Rec3_Opert = New D9001D.usrCounter()
        Me.UsrCnt_Rec3_Capc = New D9001D.usrCounter()
        Me.UsrCnt_Rec3_ACinp = New D9001D.usrCounter()
        Me.UsrCnt_Rec3_Indc = New D9001D.usrCounter()
        Me.UsrCnt_Rec4_PowOn = New D9001D.usrCounter()
        Me.UsrCnt_Rec4_DCout = New D9001D.usrCounter()
        Me.UsrCnt_Rec4_Opert = New D9001D.usrCounter()
        Me.UsrCnt_Rec4_Capc = New D9001D.usrCounter()
        Me.UsrCnt_Rec4_ACinp = New D9001D.usrCounter()
        Me.UsrCnt_Rec4_Indc = New D9001D.usrCounter()
        Me.UsrCnt_RecG_PowOn = New D9001D.usrCounter()
        Me.UsrCnt_RecG_DCout = New D9001D.usrCounter()
        Me.UsrCnt_RecG_Opert = New D9001D.usrCounter()
        Me.UsrCnt_RecG_Capc = New D9001D.usrCounter()
        Me.UsrCnt_RecG_ACinp = New D9001D.usrCounter()
        Me.UsrCnt_RecG_Indc = New D9001D.usrCounter()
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
        Me.TableLayoutPanel26.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TblLytPnl_Scada_ChargeState.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPg_DigitalIn.SuspendLayout()
        Me.Panel_Input_1.SuspendLayout()
        Me.TabPg_DigitalOut.SuspendLayout()
        Me.Panel_Output_1.SuspendLayout()
        Me.TabPg_Alarms.SuspendLayout()
        Me.TabPg_Counters.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TabPg_Rectifiers.SuspendLayout()
        Me.Tab_ScadaRectifiers.SuspendLayout()
        Me.TabPg_Rectifier1.SuspendLayout()
        Me.Tbl_Rec1_Counter2.SuspendLayout()
        Me.Tbl_Rec1_Counter1.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.Tbl_Rectifier1.SuspendLayout()
        Me.TabPg_Rectifier2.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPg_Rectifier3.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPg_Rectifier4.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.TabPg_RectifierAvgTot.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPg_Eventlog.SuspendLayout()
        CType(Me.DtGrdVw_Event, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel27.SuspendLayout()
        Me.TableLayoutPanel28.SuspendLayout()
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
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaswordProtectionTlStrpMnItm, Me.BtMdTlStrpMnItm, Me.RestartDeviceToolStripMenuItem, Me.ResetAlarmsToolStripMenuItem, Me.UploadLogoToolStripMenuItem, Me.UploadLanguageToolStripMenuItem, Me.LanguageMangmentToolStripMenuItem})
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
        'RestartDeviceToolStripMenuItem
        '
        Me.RestartDeviceToolStripMenuItem.Name = "RestartDeviceToolStripMenuItem"
        Me.RestartDeviceToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RestartDeviceToolStripMenuItem.Text = "Restart Device"
        '
        'ResetAlarmsToolStripMenuItem
        '
        Me.ResetAlarmsToolStripMenuItem.Name = "ResetAlarmsToolStripMenuItem"
        Me.ResetAlarmsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ResetAlarmsToolStripMenuItem.Text = "Reset Alarms"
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
        Me.Main_TabLeft.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", Global.My.MySettings.Default, "D411_Selected_Page", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Main_TabLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_TabLeft.Location = New System.Drawing.Point(0, 0)
        Me.Main_TabLeft.Name = "Main_TabLeft"
        Me.Main_TabLeft.SelectedIndex = Global.My.MySettings.Default.D411_Selected_Page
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
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "General"
        TreeNode3.Name = "Node1"
        TreeNode3.Text = "Mains"
        TreeNode4.Name = "Node2"
        TreeNode4.Text = "Time"
        TreeNode5.Name = "Node3"
        TreeNode5.Text = "Measurements"
        TreeNode6.Name = "Node4"
        TreeNode6.Text = "Digital IO"
        TreeNode7.Name = "Node5"
        TreeNode7.Text = "Alarms"
        TreeNode8.Name = "Node6"
        TreeNode8.Text = "Counters"
        TreeNode9.Name = "Node7"
        TreeNode9.Text = "Rectifiers"
        TreeNode10.Name = "Node8"
        TreeNode10.Text = "Event Log"
        TreeNode2.Name = "Node0"
        TreeNode2.Text = "Scada"
        Me.TrVw_Scada.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
    End Sub

End Class
End Namespace
