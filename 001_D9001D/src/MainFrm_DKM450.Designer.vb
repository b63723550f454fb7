Namespace D9001D
Partial Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TlStrpSprtr2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpSprtr3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpltCntnr_Main = New System.Windows.Forms.SplitContainer()
        Me.Pnl_MainConfig = New System.Windows.Forms.Panel()
        Me.Lbl_Test_Mode_Activation = New System.Windows.Forms.Label()
        Me.Btn_RdFrmFile = New System.Windows.Forms.Button()
        Me.Btn_WrToFile = New System.Windows.Forms.Button()
        Me.Btn_WrToDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmDev = New System.Windows.Forms.Button()
        Me.TbCntrl_MainsCnfg = New System.Windows.Forms.TabControl()
        Me.TbPg_Test = New System.Windows.Forms.TabPage()
        Me.TbCntrl_Test = New System.Windows.Forms.TabControl()
        Me.TbPg_RTC_Test = New System.Windows.Forms.TabPage()
        Me.GrpBx_Cnfg_Mdl_TimeGet = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DtTmPckr_Cnfg_DvDate = New System.Windows.Forms.DateTimePicker()
        Me.DtTmPckr_Cnfg_DvTime = New System.Windows.Forms.DateTimePicker()
        Me.Btn_Cnfg_Mdl_TimeGet = New System.Windows.Forms.Button()
        Me.GrpBx_Cnfg_Mdl_TimeAdj = New System.Windows.Forms.GroupBox()
        Me.TblLytPnl_Cnfg_Gnrl_Time_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DtTmPckr_Cnfg_MdDate = New System.Windows.Forms.DateTimePicker()
        Me.DtTmPckr_Cnfg_MdTime = New System.Windows.Forms.DateTimePicker()
        Me.RdBtn_Cnfg_MdUsrTm = New System.Windows.Forms.RadioButton()
        Me.RdBtn_Cnfg_MdPcTm = New System.Windows.Forms.RadioButton()
        Me.Btn_Cnfg_Mdl_TimeAdj = New System.Windows.Forms.Button()
        Me.TbPg_DigInpOut_Test = New System.Windows.Forms.TabPage()
        Me.Panel_DigInpTestCntr = New System.Windows.Forms.Panel()
        Me.TblLytPnl_Gen_FrqNCur = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Val_DigInpTestCntr1 = New System.Windows.Forms.Label()
        Me.Lbl_DigInpTestCntr1 = New System.Windows.Forms.Label()
        Me.Lbl_DigInpTestCntr2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_DigInpTestCntr2 = New System.Windows.Forms.Label()
        Me.Lbl_DigInputTestCounters = New System.Windows.Forms.Label()
        Me.Panel_Output_1 = New System.Windows.Forms.Panel()
        Me.PctBx_DigOutputs_1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Output_No_1 = New System.Windows.Forms.Label()
        Me.Label345 = New System.Windows.Forms.Label()
        Me.Label347 = New System.Windows.Forms.Label()
        Me.Panel_Input_1 = New System.Windows.Forms.Panel()
        Me.PctBx_DigInputs_2 = New System.Windows.Forms.PictureBox()
        Me.PctBx_DigInputs_1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Input_No_2 = New System.Windows.Forms.Label()
        Me.Lbl_Input_No_1 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TbPg_Modem_Test = New System.Windows.Forms.TabPage()
        Me.Panel_ModemSendCntr = New System.Windows.Forms.Panel()
        Me.Lbl_ModemSendCntr = New System.Windows.Forms.Label()
        Me.TblLytPnl_Engine_BatV = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Val_ModemSendCntr = New System.Windows.Forms.Label()
        Me.Panel_Modem2TestCntr = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Val_Modem2TxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Modem2TxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Modem2RxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Val_Modem2RxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Modem2TestCounters = New System.Windows.Forms.Label()
        Me.Panel_Modem1TestCntr = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Val_Modem1TxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Modem1TxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Modem1RxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Val_Modem1RxTestCntr = New System.Windows.Forms.Label()
        Me.Lbl_Modem1TestCounters = New System.Windows.Forms.Label()
        Me.GrpBx_Test_Modem = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Test_Modem2 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Test_Modem2 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Test_Modem1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Test_Modem1 = New System.Windows.Forms.Label()
        Me.TbPg_RS485_Test = New System.Windows.Forms.TabPage()
        Me.Panel_RS485TestCntr = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Val_RS485TestCntr1 = New System.Windows.Forms.Label()
        Me.Lbl_RS485TestCntr1 = New System.Windows.Forms.Label()
        Me.Lbl_RS485TestCntr2 = New System.Windows.Forms.Label()
        Me.Lbl_Val_RS485TestCntr2 = New System.Windows.Forms.Label()
        Me.Lbl_Test_RS485TestCntr = New System.Windows.Forms.Label()
        Me.GrpBx_Test_RS485 = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Test_RS485_4 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Test_RS485_4 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Test_RS485_3 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Test_RS485_3 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Test_RS485_2 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Test_RS485_2 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Test_RS485_1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Test_RS485_1 = New System.Windows.Forms.Label()
        Me.TbPg_Communication = New System.Windows.Forms.TabPage()
        Me.TbCntrl_Communication = New System.Windows.Forms.TabControl()
        Me.TbPg_Comm_Server = New System.Windows.Forms.TabPage()
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr = New System.Windows.Forms.GroupBox()
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_NorbetecSrvrPort = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_NorbetecSrvrAdr = New System.Windows.Forms.Label()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2 = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Comm_Server2_Password = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Comm_Server2_Password = New System.Windows.Forms.Label()
        Me.Lbl_Comm_Server2_UserName = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Comm_Server2_UserName = New System.Windows.Forms.MaskedTextBox()
        Me.CmbBx_Comm_Server2_FileType = New System.Windows.Forms.ComboBox()
        Me.Lbl_Comm_Server2_DataFileType = New System.Windows.Forms.Label()
        Me.CmbBx_Comm_Server2_SendDirection = New System.Windows.Forms.ComboBox()
        Me.Lbl_Comm_Server2_SendDirection = New System.Windows.Forms.Label()
        Me.CmbBx_Comm_Server2_SendType = New System.Windows.Forms.ComboBox()
        Me.Lbl_Comm_Server2_SendType = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_Srvr2Port2 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_Srvr2Port2 = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_Srvr2Port1 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_Srvr2Port1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Cnfg_Srvr2Adr = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_SrvrAdr2 = New System.Windows.Forms.Label()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1 = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Comm_Server1_Password = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Comm_Server1_Password = New System.Windows.Forms.Label()
        Me.Lbl_Comm_Server1_UserName = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Comm_Server1_UserName = New System.Windows.Forms.MaskedTextBox()
        Me.CmbBx_Comm_Server1_FileType = New System.Windows.Forms.ComboBox()
        Me.Lbl_Comm_Server1_DataFileType = New System.Windows.Forms.Label()
        Me.CmbBx_Comm_Server1_SendDirection = New System.Windows.Forms.ComboBox()
        Me.Lbl_Comm_Server1_SendDirection = New System.Windows.Forms.Label()
        Me.CmbBx_Comm_Server1_SendType = New System.Windows.Forms.ComboBox()
        Me.Lbl_Comm_Server1_SendType = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_Srvr1Port2 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_Srvr1Port2 = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_Srvr1Port1 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_Srvr1Port1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Cnfg_Srvr1Adr = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_SrvrAdr1 = New System.Windows.Forms.Label()
        Me.TbPg_Comm_SNTP = New System.Windows.Forms.TabPage()
        Me.GrpBx_Cnfg_Comm_SNTP2 = New System.Windows.Forms.GroupBox()
        Me.NumUpDwn_Cnfg_Snmp2Port1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Cnfg_SnmpAdr2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrpBx_Cnfg_Comm_SNTP1 = New System.Windows.Forms.GroupBox()
        Me.NumUpDwn_Cnfg_Snmp1Port1 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Comm_SNTPAdr1Port1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Cnfg_SnmpAdr1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Comm_SNTPAdr1 = New System.Windows.Forms.Label()
        Me.TbPg_Comm_APN = New System.Windows.Forms.TabPage()
        Me.GrpBx_Cnfg_Comm_APN2 = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Cnfg_Apn2Pass1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Comm_Apn2_Password1 = New System.Windows.Forms.Label()
        Me.Lbl_Comm_Apn2_UserName1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Cnfg_Apn2UserName1 = New System.Windows.Forms.MaskedTextBox()
        Me.MskdTxtBx_Cnfg_Apn2Adr1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_Apn2Adr1 = New System.Windows.Forms.Label()
        Me.GrpBx_Cnfg_Comm_APN1 = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Cnfg_Apn1Pass1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Comm_APN1_Password1 = New System.Windows.Forms.Label()
        Me.Lbl_Comm_APN1_UserName1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Cnfg_Apn1UserName1 = New System.Windows.Forms.MaskedTextBox()
        Me.MskdTxtBx_Cnfg_Apn1Adr1 = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_Apn1Adr1 = New System.Windows.Forms.Label()
        Me.TbPg_InpFlag = New System.Windows.Forms.TabPage()
        Me.TblLayout_InputFlags = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_InputFlag_8 = New System.Windows.Forms.Label()
        Me.Btn_InputFlag_8 = New System.Windows.Forms.Button()
        Me.PctBx_InputFlag_8 = New System.Windows.Forms.PictureBox()
        Me.lbl_InputFlag_1 = New System.Windows.Forms.Label()
        Me.PctBx_InputFlag_2 = New System.Windows.Forms.PictureBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Btn_InputFlag_7 = New System.Windows.Forms.Button()
        Me.Btn_InputFlag_6 = New System.Windows.Forms.Button()
        Me.Btn_InputFlag_5 = New System.Windows.Forms.Button()
        Me.Btn_InputFlag_3 = New System.Windows.Forms.Button()
        Me.Btn_InputFlag_4 = New System.Windows.Forms.Button()
        Me.Btn_InputFlag_2 = New System.Windows.Forms.Button()
        Me.Btn_InputFlag_1 = New System.Windows.Forms.Button()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.PctBx_InputFlag_1 = New System.Windows.Forms.PictureBox()
        Me.PctBx_InputFlag_3 = New System.Windows.Forms.PictureBox()
        Me.PctBx_InputFlag_4 = New System.Windows.Forms.PictureBox()
        Me.PctBx_InputFlag_5 = New System.Windows.Forms.PictureBox()
        Me.PctBx_InputFlag_6 = New System.Windows.Forms.PictureBox()
        Me.PctBx_InputFlag_7 = New System.Windows.Forms.PictureBox()
        Me.lbl_InputFlag_2 = New System.Windows.Forms.Label()
        Me.lbl_InputFlag_3 = New System.Windows.Forms.Label()
        Me.lbl_InputFlag_4 = New System.Windows.Forms.Label()
        Me.lbl_InputFlag_5 = New System.Windows.Forms.Label()
        Me.lbl_InputFlag_6 = New System.Windows.Forms.Label()
        Me.lbl_InputFlag_7 = New System.Windows.Forms.Label()
        Me.TbPg_Time = New System.Windows.Forms.TabPage()
        Me.GrpBx_Time_UnsuccessfulMessageSending = New System.Windows.Forms.GroupBox()
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt = New System.Windows.Forms.Label()
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_Time_UnsuccessSendingTryPeriod = New System.Windows.Forms.TrackBar()
        Me.Lbl_Time_UnsuccessSendingTryPeriod = New System.Windows.Forms.Label()
        Me.NumUpDwn_Time_UnsuccessSendingNumber = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_Time_UnsuccessSendingNumber = New System.Windows.Forms.TrackBar()
        Me.Lbl_Time_UnsuccessSendingNumber = New System.Windows.Forms.Label()
        Me.GrpBx_Cnfg_Mdl_Time = New System.Windows.Forms.GroupBox()
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt = New System.Windows.Forms.Label()
        Me.NumUpDwn_Time_ReadyStateSendingPeriod = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_Time_ReadyStateSendingPeriod = New System.Windows.Forms.TrackBar()
        Me.Lbl_Time_ReadyStateSendingPeriod = New System.Windows.Forms.Label()
        Me.Lbl_Time_MessageOverTimeAsync_Unt = New System.Windows.Forms.Label()
        Me.TrckBr_Time_MessageOverTimeAsync = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_Time_MessageOverTimeAsync = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Time_MessageOverTimeAsync = New System.Windows.Forms.Label()
        Me.Lbl_Time_MessageOverTimeSync_Unt = New System.Windows.Forms.Label()
        Me.TrckBr_Time_MessageOverTimeSync = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_Time_MessageOverTimeSync = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Time_MessageOverTimeSync = New System.Windows.Forms.Label()
        Me.NumUpDwn_Time_RTC_Calib = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_Time_RTC_Calib = New System.Windows.Forms.TrackBar()
        Me.Lbl_Time_RTC_Calib = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_LclTmZn_Unt = New System.Windows.Forms.Label()
        Me.TrckBr_Cnfg_LclTmZn = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_Cnfg_LclTmZn = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_Tm_LclTmZn = New System.Windows.Forms.Label()
        Me.TbPg_Relays = New System.Windows.Forms.TabPage()
        Me.GrpBx_Relay4 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Cnfg_Relay4_Address = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay4_Address = New System.Windows.Forms.MaskedTextBox()
        Me.CmbBx_Relay4_Op = New System.Windows.Forms.ComboBox()
        Me.Lbl_Cnfg_Relay4_Op = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay4_IdentityCode = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_Relay4_IdentityCode = New System.Windows.Forms.Label()
        Me.GrpBx_Relay3 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Cnfg_Relay3_Address = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay3_Address = New System.Windows.Forms.MaskedTextBox()
        Me.CmbBx_Relay3_Op = New System.Windows.Forms.ComboBox()
        Me.Lbl_Cnfg_Relay3_Op = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay3_IdentityCode = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_Relay3_IdentityCode = New System.Windows.Forms.Label()
        Me.GrpBx_Relay2 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Cnfg_Relay2_Address = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay2_Address = New System.Windows.Forms.MaskedTextBox()
        Me.CmbBx_Relay2_Op = New System.Windows.Forms.ComboBox()
        Me.Lbl_Cnfg_Relay2_Op = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay2_IdentityCode = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_Relay2_IdentityCode = New System.Windows.Forms.Label()
        Me.GrpBx_Relay1 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Cnfg_Relay1_Address = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay1_Address = New System.Windows.Forms.MaskedTextBox()
        Me.CmbBx_Relay1_Op = New System.Windows.Forms.ComboBox()
        Me.Lbl_Cnfg_Relay1_Op = New System.Windows.Forms.Label()
        Me.MskdTxtBx_Relay1_IdentityCode = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_Relay1_IdentityCode = New System.Windows.Forms.Label()
        Me.TbPg_Additional = New System.Windows.Forms.TabPage()
        Me.GrpBx_Cnfg_Comm_SerialNumber = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_Cnfg_SerialNumber = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_SerialNumber = New System.Windows.Forms.Label()
        Me.GrpBx_GBox = New System.Windows.Forms.GroupBox()
        Me.NumUpDwn_Cnfg_GBox_CityPlate = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod = New System.Windows.Forms.Label()
        Me.NumUpDwn_Cnfg_GBox_RestartPeriod = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Cnfg_GBox_RestartPeriod = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_GBox_LocationCode = New System.Windows.Forms.Label()
        Me.MskdTxtBx_GBox_LocationCode = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_GBox_ConventionalSymbol = New System.Windows.Forms.Label()
        Me.MskdTxtBx_GBox_ConventionalSymbol = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_Cnfg_GBox_CityPlate = New System.Windows.Forms.Label()
        Me.TlTip_CnfgIO = New System.Windows.Forms.ToolTip(Me.components)
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemBootMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnFactorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableTestModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableTestModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpltCntnr_Main.Panel1.SuspendLayout()
        Me.SpltCntnr_Main.Panel2.SuspendLayout()
        Me.SpltCntnr_Main.SuspendLayout()
        Me.Pnl_MainConfig.SuspendLayout()
        Me.TbCntrl_MainsCnfg.SuspendLayout()
        Me.TbPg_Test.SuspendLayout()
        Me.TbCntrl_Test.SuspendLayout()
        Me.TbPg_RTC_Test.SuspendLayout()
        Me.GrpBx_Cnfg_Mdl_TimeGet.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpBx_Cnfg_Mdl_TimeAdj.SuspendLayout()
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.SuspendLayout()
        Me.TbPg_DigInpOut_Test.SuspendLayout()
        Me.Panel_DigInpTestCntr.SuspendLayout()
        Me.TblLytPnl_Gen_FrqNCur.SuspendLayout()
        Me.Panel_Output_1.SuspendLayout()
        CType(Me.PctBx_DigOutputs_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Input_1.SuspendLayout()
        CType(Me.PctBx_DigInputs_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_DigInputs_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPg_Modem_Test.SuspendLayout()
        Me.Panel_ModemSendCntr.SuspendLayout()
        Me.TblLytPnl_Engine_BatV.SuspendLayout()
        Me.Panel_Modem2TestCntr.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel_Modem1TestCntr.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GrpBx_Test_Modem.SuspendLayout()
        Me.TbPg_RS485_Test.SuspendLayout()
        Me.Panel_RS485TestCntr.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GrpBx_Test_RS485.SuspendLayout()
        Me.TbPg_Communication.SuspendLayout()
        Me.TbCntrl_Communication.SuspendLayout()
        Me.TbPg_Comm_Server.SuspendLayout()
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.SuspendLayout()
        CType(Me.NumUpDwn_Cnfg_NorbetecSrvrPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.SuspendLayout()
        CType(Me.NumUpDwn_Cnfg_Srvr2Port2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Cnfg_Srvr2Port1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.SuspendLayout()
        CType(Me.NumUpDwn_Cnfg_Srvr1Port2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Cnfg_Srvr1Port1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPg_Comm_SNTP.SuspendLayout()
        Me.GrpBx_Cnfg_Comm_SNTP2.SuspendLayout()
        CType(Me.NumUpDwn_Cnfg_Snmp2Port1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Cnfg_Comm_SNTP1.SuspendLayout()
        CType(Me.NumUpDwn_Cnfg_Snmp1Port1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPg_Comm_APN.SuspendLayout()
        Me.GrpBx_Cnfg_Comm_APN2.SuspendLayout()
        Me.GrpBx_Cnfg_Comm_APN1.SuspendLayout()
        Me.TbPg_InpFlag.SuspendLayout()
        Me.TblLayout_InputFlags.SuspendLayout()
        CType(Me.PctBx_InputFlag_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctBx_InputFlag_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPg_Time.SuspendLayout()
        Me.GrpBx_Time_UnsuccessfulMessageSending.SuspendLayout()
        CType(Me.NumUpDwn_Time_UnsuccessSendingTryPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Time_UnsuccessSendingTryPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Time_UnsuccessSendingNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Time_UnsuccessSendingNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Cnfg_Mdl_Time.SuspendLayout()
        CType(Me.NumUpDwn_Time_ReadyStateSendingPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Time_ReadyStateSendingPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Time_MessageOverTimeAsync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Time_MessageOverTimeAsync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Time_MessageOverTimeSync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Time_MessageOverTimeSync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Time_RTC_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Time_RTC_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_Cnfg_LclTmZn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Cnfg_LclTmZn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPg_Relays.SuspendLayout()
        Me.GrpBx_Relay4.SuspendLayout()
        Me.GrpBx_Relay3.SuspendLayout()
        Me.GrpBx_Relay2.SuspendLayout()
        Me.GrpBx_Relay1.SuspendLayout()
        Me.TbPg_Additional.SuspendLayout()
        Me.GrpBx_Cnfg_Comm_SerialNumber.SuspendLayout()
        Me.GrpBx_GBox.SuspendLayout()
        CType(Me.NumUpDwn_Cnfg_GBox_CityPlate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Cnfg_GBox_RestartPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Pnl_MainConfig.Controls.Add(Me.Lbl_Test_Mode_Activation)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(7, 11)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(182, 159)
        Me.Pnl_MainConfig.TabIndex = 2
        '
        'Lbl_Test_Mode_Activation
        '
        Me.Lbl_Test_Mode_Activation.AutoSize = True
        Me.Lbl_Test_Mode_Activation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Test_Mode_Activation.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Test_Mode_Activation.Location = New System.Drawing.Point(52, 142)
        Me.Lbl_Test_Mode_Activation.Name = "Lbl_Test_Mode_Activation"
        Me.Lbl_Test_Mode_Activation.Size = New System.Drawing.Size(67, 13)
        Me.Lbl_Test_Mode_Activation.TabIndex = 6
        Me.Lbl_Test_Mode_Activation.Text = "Test Mode"
        Me.Lbl_Test_Mode_Activation.Visible = False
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
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Test)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Communication)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_InpFlag)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Time)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Relays)
        Me.TbCntrl_MainsCnfg.Controls.Add(Me.TbPg_Additional)
        Me.TbCntrl_MainsCnfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbCntrl_MainsCnfg.ItemSize = New System.Drawing.Size(47, 18)
        Me.TbCntrl_MainsCnfg.Location = New System.Drawing.Point(0, 0)
        Me.TbCntrl_MainsCnfg.Name = "TbCntrl_MainsCnfg"
        Me.TbCntrl_MainsCnfg.SelectedIndex = 0
        Me.TbCntrl_MainsCnfg.Size = New System.Drawing.Size(801, 454)
        Me.TbCntrl_MainsCnfg.TabIndex = 9
        '
        'TbPg_Test
        '
        Me.TbPg_Test.Controls.Add(Me.TbCntrl_Test)
        Me.TbPg_Test.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Test.Name = "TbPg_Test"
        Me.TbPg_Test.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Test.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Test.TabIndex = 43
        Me.TbPg_Test.Text = "Test"
        Me.TbPg_Test.UseVisualStyleBackColor = True
        '
        'TbCntrl_Test
        '
        Me.TbCntrl_Test.Controls.Add(Me.TbPg_RTC_Test)
        Me.TbCntrl_Test.Controls.Add(Me.TbPg_DigInpOut_Test)
        Me.TbCntrl_Test.Controls.Add(Me.TbPg_Modem_Test)
        Me.TbCntrl_Test.Controls.Add(Me.TbPg_RS485_Test)
        Me.TbCntrl_Test.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbCntrl_Test.Location = New System.Drawing.Point(3, 3)
        Me.TbCntrl_Test.Name = "TbCntrl_Test"
        Me.TbCntrl_Test.SelectedIndex = 0
        Me.TbCntrl_Test.Size = New System.Drawing.Size(787, 422)
        Me.TbCntrl_Test.TabIndex = 0
        '
        'TbPg_RTC_Test
        '
        Me.TbPg_RTC_Test.Controls.Add(Me.GrpBx_Cnfg_Mdl_TimeGet)
        Me.TbPg_RTC_Test.Controls.Add(Me.GrpBx_Cnfg_Mdl_TimeAdj)
        Me.TbPg_RTC_Test.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_RTC_Test.Name = "TbPg_RTC_Test"
        Me.TbPg_RTC_Test.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_RTC_Test.Size = New System.Drawing.Size(779, 396)
        Me.TbPg_RTC_Test.TabIndex = 0
        Me.TbPg_RTC_Test.Text = "RTC"
        Me.TbPg_RTC_Test.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mdl_TimeGet
        '
        Me.GrpBx_Cnfg_Mdl_TimeGet.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpBx_Cnfg_Mdl_TimeGet.Controls.Add(Me.Btn_Cnfg_Mdl_TimeGet)
        Me.GrpBx_Cnfg_Mdl_TimeGet.Location = New System.Drawing.Point(372, 15)
        Me.GrpBx_Cnfg_Mdl_TimeGet.Name = "GrpBx_Cnfg_Mdl_TimeGet"
        Me.GrpBx_Cnfg_Mdl_TimeGet.Size = New System.Drawing.Size(320, 130)
        Me.GrpBx_Cnfg_Mdl_TimeGet.TabIndex = 2
        Me.GrpBx_Cnfg_Mdl_TimeGet.TabStop = False
        Me.GrpBx_Cnfg_Mdl_TimeGet.Text = "Device Time"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DtTmPckr_Cnfg_DvDate, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DtTmPckr_Cnfg_DvTime, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(14, 23)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(205, 34)
        Me.TableLayoutPanel1.TabIndex = 1
        Me.TableLayoutPanel1.Tag = ""
        '
        'DtTmPckr_Cnfg_DvDate
        '
        Me.DtTmPckr_Cnfg_DvDate.CustomFormat = "dd.MM.yyyy"
        Me.DtTmPckr_Cnfg_DvDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_DvDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_Cnfg_DvDate.Location = New System.Drawing.Point(3, 3)
        Me.DtTmPckr_Cnfg_DvDate.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_DvDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_DvDate.Name = "DtTmPckr_Cnfg_DvDate"
        Me.DtTmPckr_Cnfg_DvDate.ShowUpDown = True
        Me.DtTmPckr_Cnfg_DvDate.Size = New System.Drawing.Size(96, 20)
        Me.DtTmPckr_Cnfg_DvDate.TabIndex = 3
        Me.DtTmPckr_Cnfg_DvDate.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'DtTmPckr_Cnfg_DvTime
        '
        Me.DtTmPckr_Cnfg_DvTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_DvTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DtTmPckr_Cnfg_DvTime.Location = New System.Drawing.Point(105, 3)
        Me.DtTmPckr_Cnfg_DvTime.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_DvTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_DvTime.Name = "DtTmPckr_Cnfg_DvTime"
        Me.DtTmPckr_Cnfg_DvTime.ShowUpDown = True
        Me.DtTmPckr_Cnfg_DvTime.Size = New System.Drawing.Size(97, 20)
        Me.DtTmPckr_Cnfg_DvTime.TabIndex = 4
        Me.DtTmPckr_Cnfg_DvTime.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'Btn_Cnfg_Mdl_TimeGet
        '
        Me.Btn_Cnfg_Mdl_TimeGet.Location = New System.Drawing.Point(14, 64)
        Me.Btn_Cnfg_Mdl_TimeGet.Name = "Btn_Cnfg_Mdl_TimeGet"
        Me.Btn_Cnfg_Mdl_TimeGet.Size = New System.Drawing.Size(105, 24)
        Me.Btn_Cnfg_Mdl_TimeGet.TabIndex = 1
        Me.Btn_Cnfg_Mdl_TimeGet.Text = "Get"
        Me.Btn_Cnfg_Mdl_TimeGet.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mdl_TimeAdj
        '
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.TblLytPnl_Cnfg_Gnrl_Time_1)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.Btn_Cnfg_Mdl_TimeAdj)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Name = "GrpBx_Cnfg_Mdl_TimeAdj"
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(320, 130)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.TabIndex = 1
        Me.GrpBx_Cnfg_Mdl_TimeAdj.TabStop = False
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Text = "Device Time Adjust"
        '
        'TblLytPnl_Cnfg_Gnrl_Time_1
        '
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnCount = 3
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdDate, 1, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdTime, 2, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdUsrTm, 0, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdPcTm, 0, 0)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Location = New System.Drawing.Point(10, 22)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Name = "TblLytPnl_Cnfg_Gnrl_Time_1"
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowCount = 2
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Size = New System.Drawing.Size(300, 60)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.TabIndex = 1
        '
        'DtTmPckr_Cnfg_MdDate
        '
        Me.DtTmPckr_Cnfg_MdDate.CustomFormat = "dd.MM.yyyy"
        Me.DtTmPckr_Cnfg_MdDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_Cnfg_MdDate.Location = New System.Drawing.Point(123, 33)
        Me.DtTmPckr_Cnfg_MdDate.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.Name = "DtTmPckr_Cnfg_MdDate"
        Me.DtTmPckr_Cnfg_MdDate.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdDate.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdDate.TabIndex = 3
        Me.DtTmPckr_Cnfg_MdDate.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'DtTmPckr_Cnfg_MdTime
        '
        Me.DtTmPckr_Cnfg_MdTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DtTmPckr_Cnfg_MdTime.Location = New System.Drawing.Point(213, 33)
        Me.DtTmPckr_Cnfg_MdTime.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.Name = "DtTmPckr_Cnfg_MdTime"
        Me.DtTmPckr_Cnfg_MdTime.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdTime.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdTime.TabIndex = 4
        Me.DtTmPckr_Cnfg_MdTime.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'RdBtn_Cnfg_MdUsrTm
        '
        Me.RdBtn_Cnfg_MdUsrTm.AutoSize = True
        Me.RdBtn_Cnfg_MdUsrTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdUsrTm.Location = New System.Drawing.Point(3, 33)
        Me.RdBtn_Cnfg_MdUsrTm.Name = "RdBtn_Cnfg_MdUsrTm"
        Me.RdBtn_Cnfg_MdUsrTm.Size = New System.Drawing.Size(114, 24)
        Me.RdBtn_Cnfg_MdUsrTm.TabIndex = 2
        Me.RdBtn_Cnfg_MdUsrTm.Text = "User Time"
        Me.RdBtn_Cnfg_MdUsrTm.UseVisualStyleBackColor = True
        '
        'RdBtn_Cnfg_MdPcTm
        '
        Me.RdBtn_Cnfg_MdPcTm.AutoSize = True
        Me.RdBtn_Cnfg_MdPcTm.Checked = True
        Me.RdBtn_Cnfg_MdPcTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdPcTm.Location = New System.Drawing.Point(3, 3)
        Me.RdBtn_Cnfg_MdPcTm.Name = "RdBtn_Cnfg_MdPcTm"
        Me.RdBtn_Cnfg_MdPcTm.Size = New System.Drawing.Size(114, 24)
        Me.RdBtn_Cnfg_MdPcTm.TabIndex = 0
        Me.RdBtn_Cnfg_MdPcTm.TabStop = True
        Me.RdBtn_Cnfg_MdPcTm.Text = "PC Time"
        Me.RdBtn_Cnfg_MdPcTm.UseVisualStyleBackColor = True
        '
        'Btn_Cnfg_Mdl_TimeAdj
        '
        Me.Btn_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(10, 89)
        Me.Btn_Cnfg_Mdl_TimeAdj.Name = "Btn_Cnfg_Mdl_TimeAdj"
        Me.Btn_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(117, 24)
        Me.Btn_Cnfg_Mdl_TimeAdj.TabIndex = 1
        Me.Btn_Cnfg_Mdl_TimeAdj.Text = "Set"
        Me.Btn_Cnfg_Mdl_TimeAdj.UseVisualStyleBackColor = True
        '
        'TbPg_DigInpOut_Test
        '
        Me.TbPg_DigInpOut_Test.Controls.Add(Me.Panel_DigInpTestCntr)
        Me.TbPg_DigInpOut_Test.Controls.Add(Me.Panel_Output_1)
        Me.TbPg_DigInpOut_Test.Controls.Add(Me.Panel_Input_1)
        Me.TbPg_DigInpOut_Test.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_DigInpOut_Test.Name = "TbPg_DigInpOut_Test"
        Me.TbPg_DigInpOut_Test.Size = New System.Drawing.Size(779, 396)
        Me.TbPg_DigInpOut_Test.TabIndex = 2
        Me.TbPg_DigInpOut_Test.Text = "Digital Input/Output"
        Me.TbPg_DigInpOut_Test.UseVisualStyleBackColor = True
        '
        'Panel_DigInpTestCntr
        '
        Me.Panel_DigInpTestCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DigInpTestCntr.Controls.Add(Me.TblLytPnl_Gen_FrqNCur)
        Me.Panel_DigInpTestCntr.Controls.Add(Me.Lbl_DigInputTestCounters)
        Me.Panel_DigInpTestCntr.Location = New System.Drawing.Point(20, 155)
        Me.Panel_DigInpTestCntr.Name = "Panel_DigInpTestCntr"
        Me.Panel_DigInpTestCntr.Size = New System.Drawing.Size(341, 122)
        Me.Panel_DigInpTestCntr.TabIndex = 50
        '
        'TblLytPnl_Gen_FrqNCur
        '
        Me.TblLytPnl_Gen_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_FrqNCur.ColumnCount = 2
        Me.TblLytPnl_Gen_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TblLytPnl_Gen_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 451.0!))
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_Val_DigInpTestCntr1, 0, 1)
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_DigInpTestCntr1, 0, 0)
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_DigInpTestCntr2, 1, 0)
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_Val_DigInpTestCntr2, 1, 1)
        Me.TblLytPnl_Gen_FrqNCur.Location = New System.Drawing.Point(8, 41)
        Me.TblLytPnl_Gen_FrqNCur.Name = "TblLytPnl_Gen_FrqNCur"
        Me.TblLytPnl_Gen_FrqNCur.RowCount = 2
        Me.TblLytPnl_Gen_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_FrqNCur.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_FrqNCur.TabIndex = 48
        '
        'Lbl_Val_DigInpTestCntr1
        '
        Me.Lbl_Val_DigInpTestCntr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DigInpTestCntr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_DigInpTestCntr1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_DigInpTestCntr1.Name = "Lbl_Val_DigInpTestCntr1"
        Me.Lbl_Val_DigInpTestCntr1.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_DigInpTestCntr1.TabIndex = 9
        Me.Lbl_Val_DigInpTestCntr1.Text = "0"
        Me.Lbl_Val_DigInpTestCntr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_DigInpTestCntr1
        '
        Me.Lbl_DigInpTestCntr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_DigInpTestCntr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DigInpTestCntr1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_DigInpTestCntr1.Name = "Lbl_DigInpTestCntr1"
        Me.Lbl_DigInpTestCntr1.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_DigInpTestCntr1.TabIndex = 2
        Me.Lbl_DigInpTestCntr1.Text = "Input-I"
        Me.Lbl_DigInpTestCntr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_DigInpTestCntr2
        '
        Me.Lbl_DigInpTestCntr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_DigInpTestCntr2.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_DigInpTestCntr2.Name = "Lbl_DigInpTestCntr2"
        Me.Lbl_DigInpTestCntr2.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_DigInpTestCntr2.TabIndex = 3
        Me.Lbl_DigInpTestCntr2.Text = "Input-II"
        Me.Lbl_DigInpTestCntr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DigInpTestCntr2
        '
        Me.Lbl_Val_DigInpTestCntr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_DigInpTestCntr2.Location = New System.Drawing.Point(163, 25)
        Me.Lbl_Val_DigInpTestCntr2.Name = "Lbl_Val_DigInpTestCntr2"
        Me.Lbl_Val_DigInpTestCntr2.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_DigInpTestCntr2.TabIndex = 10
        Me.Lbl_Val_DigInpTestCntr2.Text = "0"
        Me.Lbl_Val_DigInpTestCntr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_DigInputTestCounters
        '
        Me.Lbl_DigInputTestCounters.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_DigInputTestCounters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_DigInputTestCounters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
End Namespace
