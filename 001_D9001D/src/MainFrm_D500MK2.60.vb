Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ' Bit numbers 0 to 16, used as in BSET(BIT14) and as list item offsets (BitCnt + BIT16).
    Private Const BIT0 As Integer = 0
    Private Const BIT1 As Integer = 1
    Private Const BIT2 As Integer = 2
    Private Const BIT3 As Integer = 3
    Private Const BIT4 As Integer = 4
    Private Const BIT5 As Integer = 5
    Private Const BIT6 As Integer = 6
    Private Const BIT7 As Integer = 7
    Private Const BIT8 As Integer = 8
    Private Const BIT9 As Integer = 9
    Private Const BIT10 As Integer = 10
    Private Const BIT11 As Integer = 11
    Private Const BIT12 As Integer = 12
    Private Const BIT13 As Integer = 13
    Private Const BIT14 As Integer = 14
    Private Const BIT15 As Integer = 15
    Private Const BIT16 As Integer = 16

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const DEBUG_VS2008 As Boolean = False
    Private Const DEBUGGING_ENABLED As Boolean = False
    Private Const MsgBoxOnOff As Boolean = False
    Private Const IsEnDbgLog As Boolean = False
    Private Const MBComEn As Boolean = False

    Public PollStatus As Boolean
    Dim THDChrtSclIx As Int32
    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String
    Dim LangFilePathStr As String
    Public UsrPgPrmIxBuf() As Int32

    ''' <summary>
    ''' Set by FindDevice, for connection type 3 only.
    ''' </summary>
    Public isGSMOverScada As Boolean
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Private FileSaveTime As DateTime
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public UsrPgSdwLblIx() As Integer
    Private DeviceTypNm() As String
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Public Const MaxEventNum As Integer = 400      'Scheduled Event Row Number
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaInputControlState As IList(Of Control)
    Public SndMaxValBuf() As Short
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ModbusMasterActiveIx As Int32
    Public AlarmIxTbl(,) As Integer
    Public AlarmsStringForOutPuts As New List(Of String)
    Public BaudSet As Integer 'Variable to store the Baud Rate setting of Connected Device
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Public CnfgModeEnable As Boolean    ' Configuration Model Enable or Disable
    Public ConnectType As Integer 'Flag to check which is used to connect with device
    Public CounterData() As Int64
    Public CounterShdLbl() As Label
    Public DeviceIsWriteable As Boolean 'Flag to check whether the Device is a Write or Read only device
    Public DigINSts() As UInt16
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOUTNo As Byte
    Public DigOUTSts() As UInt16
    Public DigOut_ScadaData_Initialized_state As Boolean
    Public FirstTimeDataReady As Boolean 'Flag is used to know whether the data received is from device first time or later
    Public HarmChnChck As Boolean
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Private LcdRdDataEnb As Boolean
    Public MainTabIx As Integer
    Public ParitySet As Integer 'Variable to store the Parity setting of Connected Device
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public PortName As String 'Variable to store Port Name of Connected Device
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScanModeActive As Boolean
    Public ScdRdBuffer() As Int32
    Dim ScopeChrtSclIx As Integer
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean
    Private THDChrtTtlStr As String
    Public bool_ScadaDataCancel As Boolean 'Flag to check Scada_Data request has to be continue or stop
    Dim passForm As New PassFrm
    ' Bit numbers within a configuration word, as ChckBitOnValue takes them.
    Private Enum BitPos
        Bit00 = 0
        Bit01 = 1
        Bit02 = 2
        Bit03 = 3
        Bit04 = 4
        Bit05 = 5
        Bit06 = 6
        Bit07 = 7
        Bit08 = 8
        Bit09 = 9
        Bit10 = 10
        Bit11 = 11
        Bit12 = 12
    End Enum
    ' Word indexes into CnfgPrgPrm.SRegParam, as GetPageCommConfig writes them.
    Private Enum eSReg
        MODEM_TYP = 9
        BAUD_RATE = 10
        WEB_REFRESH_PERIOD = 12
        MODBUS_ADDRESS = 13
        RS485_BAUD_RATE = 14
        RBW_SERVER_PORT1 = 45
        RBW_SERVER_PORT2 = 46
        RBW_SERVER_UPLOAD_WAIT_TIME = 51
        WEB_SERVER_PORT = 52
        ETHERNET_SERVER_PORT = 53
        SMTP_SERVER_PORT = 54
        PING_PERIOD = 55
    End Enum
    ' Double-word indexes: GPS position into CnfgPrgPrm.DRegParam, GSM connection type into CnfgElcPrm.DRegParam.
    Private Enum eDReg
        GPS_LATITUTE = 0
        GPS_LONGITUTE = 1
        GSM_CONNECTION_TYPE = 11
    End Enum
    ' Word index into CnfgPrgPrm.BitParam of the message and communication bits.
    Private Enum eBitParam
        Msg_Bit_Parameters = 0
    End Enum
    ' Bit numbers within that word, as GetPageCommConfig sets them.
    Private Enum eMsgBit
        ANNUNCIATOR_MODE = 1
        SMS_ENABLE = 5
        GPRS_ENABLE = 6
        RS485_ENABLE = 7
        ETHERNET_ENABLE = 8
        SMS_TRANSDUCER_FAIL_MODE = 14
    End Enum
    ' Word indexes into MBVariable.PrmTypInfo.
    Private Enum eCnfgPart
        DeviceType = 0
    End Enum
    ' Indexes into CnfgSnmpPrm.BitParam0 (security level, algorithms) and BitParam1 (trap version, destinations).
    Private Enum eBitParameterSnmp
        SecLev = 0
        AuthAlg = 1
        PrivacyAlg = 2
        TrapVer = 0
        TrapDest1 = 1
        TrapDest2 = 2
        TrapDest3 = 3
        TrapDest4 = 4
    End Enum
    ' Request codes HandleRequest dispatches for the language menu and the event log.
    Private Enum USER_REQ
        LANGUAGE_RD_DEVICE = 14
        LANGUAGE_WR_FILE = 15
        LANGUAGE_UPLOAD = 16
    End Enum
    Private Enum ModBusRequestEnum
        Event_Log = 7
        Event_Write = 8
    End Enum
    ' DeviceType as FindDevice sets it for this window's devices, whose pages hold all eight senders.
    Private Enum DeviceTypes
        D500PDC = 2
    End Enum
    ' Debug switches of this window's code: off.
    Private Class CommonConst
        Public Const DebugON As Boolean = False
    End Class
    Private Const CtrlDebug As Boolean = False
    Private Const DebugDK As Boolean = False
    Private Const DebugPrintEna As Boolean = False
    Private Const DisplayErrorInd As Boolean = False
    Private Const IsInDebugMode As Boolean = False
    Private Const beDebug As Boolean = False
    Private Const TraceOnFLAG As Boolean = False
    Private Const MsgBoxFlg As Boolean = False
    Private Const MsgBoxDebugFlg As Boolean = False
    ' Synchroscope values of the monitoring page, as GetScadaData reads them.
    Private GenVoltL1Nval As UInt16
    Private MainVoltL1Nval As UInt16
    Private GenFreqval As Double
    Private MainFreqval As Double
    Private MainPhaseval As Integer
    Private MaxFrDiff As Double
    Private MaxVltDiff As Integer
    Private MaxAngDiff As Integer
    Private VoltCorrPercentval As Int16
    Private SpeedCorrPercentval As Int16
    Public DigIN_ScadaData_LabelVisible_state As Boolean
    ' Controls the window's code sets and reads that no designer piece declares.
    Friend WithEvents AquaGaugeDeltaPhase As AquaControls.AquaGauge
    Friend WithEvents ChckBx_Cnfg_Trap_Dest1_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Trap_Dest2_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Trap_Dest3_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Trap_Dest4_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_AnOutput1Source As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_AnOutput2Source As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_LubricatingFailAlarmType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_PreLubricatingDays As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Snmp_Auth_Algorithm As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Snmp_Privacy_Algorithm As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Snmp_Security_Level As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Snmp_Trap_Version As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker_PreLubricationHour As System.Windows.Forms.DateTimePicker
    Friend WithEvents GrpBx_Cnfg_Comm_DNS_Server As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Gens_DcCurrRatio As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mdl_TiltAngErr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_DnsServerIpAddr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnDcCurrRatio As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_LubricatingDuration As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_LubricatingFailAlarmType As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_LubricatingLowOilPress As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_LubricatingLowOilTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_PreLubricatingDays As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_PreLubricatingHour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_TiltAngErr As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeAvrValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaFChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaFValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaPhaseChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaPhaseValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaVChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaVValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeGovValue As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Auth_Pass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Community_Password As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Community_Trap_Password As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Community_Write_Password As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Context_Name As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Privacy_Pass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Snmp_System_Contact As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Snmp_System_Desc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Snmp_System_Location As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Snmp_System_Name As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_User_Name As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDW_Alarm_AlarmWarningTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDW_Alarm_LowVoltShut As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDW_Alarm_OverCurrLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDW_Alarm_OverLoadLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_AnOutput1_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_AnOutput1_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_AnOutput2_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_AnOutput2_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_DnsServerIpAddrOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_DnsServerIpAddrOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_DnsServerIpAddrOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_DnsServerIpAddrOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_LubricatingDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_LubricatingLowOilPress As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_LubricatingLowOilTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TiltAngErr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp1Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp1Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp1Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp1Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp2Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp2Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp2Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp2Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp3Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp3Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp3Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp3Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp4Oct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp4Oct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp4Oct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_TrapDestIp4Oct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Opt_BatBankContDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Opt_BatBankNomVolt As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Opt_StartChargeVoltage As System.Windows.Forms.NumericUpDown
    Friend WithEvents TbCntrl_AnOutputs As System.Windows.Forms.TabControl
    Friend WithEvents TbCntrl_DcGenParams As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_ComCnfgSnmp As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DcGensCnfgAlrm As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DcGensCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DcGensCnfgPID As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DcGensCnfgRectifier As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgLubricating As System.Windows.Forms.TabPage
    Friend WithEvents TrckBr_Cnfg_GnDcCurrRatio As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_LubricatingDuration As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_LubricatingLowOilPress As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_LubricatingLowOilTime As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_TiltAngErr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Dc_Opt_StartChargeVoltage As System.Windows.Forms.TrackBar
    Friend WithEvents prgBrSynchroscopeAvr As System.Windows.Forms.ProgressBar
    Friend WithEvents prgBrSynchroscopeGov As System.Windows.Forms.ProgressBar
    Friend WithEvents CmbBx_Cnfg_MdmBaud As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdmConnectionType As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBx_Cnfg_Comm_AnnIPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Gens_FrqLim As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mains_FrqLim As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mains_VltLim As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_RmtBatt1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnFrqLim_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MdmConnectionType As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim_ValLN As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_SSID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_WifiPass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_AnnIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TbCntrl_EngineCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbCntrl_MainsCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_ComCnfgWifi As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DevCnfgRmtBattery As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgCur As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgFrq As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_MainsCnfgFrq As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_MainsCnfgVolt As System.Windows.Forms.TabPage
    Friend WithEvents TrckBr_Cnfg_FrqHLim As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_FrqLLim As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnHFrqShd As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnHFrqWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnLFrqShd As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnLFrqWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnLVltWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOverCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdCapacitiveLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdInductiveLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdReactiveTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbVltTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_MnHVltLim As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_MnLVltLim As System.Windows.Forms.TrackBar

    ' Sender curve kinds, in the row order of the curve editor's caption table.
    Private Enum SndType
        Pressure = 0
        Temperature = 1
        Percent = 2
    End Enum
    ' Word indexes into CnfgEngPrm.SRegParam / BitParam, as GetPageEngineConfig writes them.
    Private Enum eEngineParameters
        O2ValuesXt_ = 0
        PrimarSpeedNominal = 0
        SecundarSpeedNominal = 1
        LowFailureSpeedWarningLimit = 2
        HighFailureSpeedShutOffLimit = 3
        WPrimarSpeedWrn = 4
        HighFailureSpeedWarningLimit = 5
        RpmFailureTmr = 6
        OvrSpdOvrShtLim = 7
        SignalLoss = 8
        SignalLossDelay = 9
        VoltageFailChgWrnLimit = 10
        VoltageFailChgShutLimit = 11
        VoltageFailChgDly = 12
        HeatTemperature = 13
        FlashWaitTmr = 14
        FuelFlowTmr = 14
        PrehtTmr = 15
        CrankTmr = 16
        WaitToSquelchCrankTmr = 17
        EngHeatTmr = 18
        ColDwnTmr = 20
        StopSolendTmr = 21
        StartNumber = 22
        CheckTmr = 23
        IdleSpdTmr = 24
        IdleHoldOffTmr = 25
        GasSolendTmr = 26
        vltCrnkCnt = 27
        frqCrnkCnt = 28
        rpmCrnkCnt = 29
        eonCrnkCnt = 30
        OilPressCrnkDly = 31
        TankVol = 32
        HourlyFlow = 33
        CoolingTempTOn = 36
        CoolingTempTOf = 37
        HeaterTempTOn = 40
        HeaterTempTOf = 41
        ColOverRunTmr = 44
        FanTempOnCnpy = 46
        FanTempOfCnpy = 47
        FanTempOnAmb = 50
        FanTempOfAmb = 51
        HrTSrvc1 = 54
        MtTSrvc1 = 55
        AlrmL_1 = 56
        HrTSrvc2 = 57
        MtTSrvc2 = 58
        AlrmL_2 = 59
        HrTSrvc3 = 60
        MtTSrvc3 = 61
        AlrmL_3 = 62
        J1939_EngBrand = 63
        J1939_EcuType = 64
        J1939_EngineSpdAdjust = 65
        J1939_HighAirWarning = 66
        J1939_HighAirShutOff = 67
        J1939_LowColWarning = 68
        J1939_LowColShutOff = 69
        Eng_BatChrgVlt = 70
        Eng_BatChrgTmr = 71
        FillOutTmr = 72
        DepLoadValues = 73
        IdleSpeedForSTOPCommand = 84
        StartReqTmOut = 85
        J1939_DelayTmr = 86
        J1939_AbsDifferenceSpeed = 87
        Crnk_OilPumpStopPress = 88
        J1939_SpecialFilter = 89
        J1939_SpecialFailFilter = 90
    End Enum

    ' Word indexes into CnfgElcPrm.SRegParam, as GetPageEngineConfig writes them.
    Private Enum eElecParameters
        LowVoltageFailureWarningLimit = 22
        LowVoltageShutDownLimit = 23
        HighVoltageFailureWarningLimit = 24
        HighVoltageFailureShutDownLimit = 25
        BatteryFailureTmr = 26
        VoltageFailureTmr = 26
    End Enum

    ' Word indexes into CnfgPrgPrm.SRegParam, as GetPageEngineConfig writes them.
    Private Enum eParamPrg_SregValues
        NumPulsesPerTurn_ = 22
        CrnkThtCnt_ = 23
        DEFAULT_PrmThres_Pres_OilPmp = 25
        PrmThres_Pres_OilPmp_HisThres_OP = 26
    End Enum

    ' Word indexes into CnfgPrgPrm.BitParam.
    Private Enum eParamPrg_BitValues
        NfcTrdCr1Total_ = 0
        Unload_LedsStr_ = 3
    End Enum

    ' Bit numbers within the program and engine bit words.
    Private Enum eParamPrg_BitValuesCmd
        CanEnable = 2
        IgnoreState = 3
        InvertState = 4
        DisableRxECMSpeed = 10
        SetFrequncyToRmp = 10
        ToggleActiveSpeed = 11
    End Enum

    ' Bit numbers within CnfgPrgPrm.BitParam(3).
    Private Enum eParamSys_BitValuesCmd
        MeDone = 12
    End Enum

    ' Bit numbers within CnfgEngPrm.BitParam(0).
    Private Enum eEnginParamBitValuesCmd
        SpeedSensorsandChargeVCriticF = 5
    End Enum
    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table 
    Public OutCnfgStrTbl() As String 'Digital Output Config String Table
    Public SndCnfgStrTbl(,) As String 'Senders Config String Table 
    Public SndUntStrTbl() As String ' Senders Unit Table
    Public SndScndUntStrTbl() As String
    Public DevicePswrdBuf() As UInt16
    Public Const MBPollTimeMin As Integer = 100

    ' Names of the device kinds, connection kinds and request codes this window compares with:
    ' DeviceType as FindDevice sets it, ConnectType as the connection form sets it, and
    ' RequestType as HandleRequest dispatches it.
    Private Class [Enum]
        Public Enum DeviceTypeName
            D700 = 1
            D500 = 2
            D300 = 3
        End Enum
        Public Enum ConnectionType
            SERIAL = 0
            ETHERNET = 1
            USB_BULK = 2
        End Enum
        Public Enum RequestType
            BootModeReadHold = 10
            SimButtonsWrite = 12
        End Enum
    End Class

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    Public isOverScada As Boolean

    ''' <summary>
    ''' Hand the timer to the shared module first, so later setup and the connection code use this
    ''' form's timer.
    ''' </summary>
    Public Sub New()
        MBVariable.AllEvntEnb = False   ' Main_Load enables the events once the pages are set up
        InitializeComponent()
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(16)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(19), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(7, 15, 1), SndMaxValBuf(7), SndMinValBuf(7)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), SynchronizationGlobalArray(97), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300"}
        ' Configuration records, holding their default parameters until a device or a file fills them.
        CnfgPrgPrm = New ConfigStrctr.CnfPrmStrctr(True) : CnfgElcPrm = New ConfigStrctr.ElcPrmStrctr(True) : CnfgEngPrm = New ConfigStrctr.EngPrmStrctr(True)
        CnfgExtrPrm = New ConfigStrctr.ExtraPrmStrctr(True) : CnfgIOPrm = New ConfigStrctr.DIOPrmStrctr(True) : CnfgCommPrm = New ConfigStrctr.CommPrmStrctr(True)
        CnfgSnd01Prm = New ConfigStrctr.Snd01PrmStrctr(True) : CnfgSnd23Prm = New ConfigStrctr.Snd23PrmStrctr(True) : CnfgSnd45Prm = New ConfigStrctr.Snd45PrmStrctr(True)
        CnfgSnd67Prm = New ConfigStrctr.Snd67PrmStrctr(True) : CnfgSynPrm = New ConfigStrctr.SynPrmStrctr(True) : CnfgCalibPrm = New ConfigStrctr.CalibCoeffsStrctr(True)
        CnfgInStr1Prm = New ConfigStrctr.InStrPrm1Strctr(True) : CnfgInStr2Prm = New ConfigStrctr.InStrPrm2Strctr(True) : CnfgInStr3Prm = New ConfigStrctr.InStrPrm3Strctr(True)
        CnfgInStr4Prm = New ConfigStrctr.InStrPrm4Strctr(True) : CnfgSnmpPrm = New ConfigStrctr.SnmpPrmStrctr(True)
        ScadaInputControlArry = New List(Of Control)
        ScadaInputControlState = New List(Of Control)
        ScadaOutputControlArry = New List(Of Control)
        ScadaOutputControlState = New List(Of Control)
        MainControlModule.PollingTimer = PollingTimer
        ReadLanguageToolStripMenuItem.Visible = False
        WriteLngToFileToolStripMenuItem.Visible = False
        ' Set before the setup calls below, so they already see the offline device type.
        If MBVariable.workOfflineD500 = True Then DeviceType = deviceTypeWorkOffline

        ChangeComponentLanguage()

        SetFrameSize()

        HideUnUsedObj()

        GetSwVersion()

        SetClrCntrsRstBtn(False)

        PollStatus = False

        CrtAllShdwLbl()

        DigInStrASCII()

        DataBndDigIN()

        DataBndDigOUT()

        DataBndAnIN()

        DataBndMisc()

        DataBndConfig()

        DataBindUsrPg()

        InitScndValLbl()

        InitUsrSettings()

        ' Called again because InitUsrSettings has just filled UsrPgPrmIxBuf; the first call runs
        ' before those saved indexes are loaded.
        DataBindUsrPg()
        InitPnlButton()
        LoadValuesToGUI_GensetSynchronizationParameters()



        MBVariable.AllEvntEnb = True

        'Variable flag to control polling request,
        'new feature of Version 1.1.2

        MBVariable.FastRqstRspns = False
        UserOutputsLabel_updateNames()
        ' The status bar items are handed over before Remote_Connect, so connection progress can
        ' be shown from the start.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr

        If MBVariable.workOfflineD500 Then

            'Get Configuration parameter data from file
            GetDeviceCnfgAllFrmFile()


            InitCnfgDigIO()

            SetPageModuleConfig()

            SetPageGensConfig()

            SetPageMainsConfig()

            SetPageEngConfig()

            SetPageCommConfig()

            If Me.Btn_WrToFile.Enabled = False Then Me.Btn_WrToFile.Enabled = True
            ' The offline flag is used once: after the file is loaded it is cleared, so the next
            ' load of this form connects to the device.
            MBVariable.workOfflineD500 = False
        Else
            Remote_Connect()
        End If


    End Sub

    Private Sub SetMainTab()
        Dim SavdTabIx As Int32

        Try

            SavdTabIx = My.Settings.MainTabPg

            ' Any nonzero saved tab opens tab 10, not the saved tab itself, and only when
            ' configuration mode is on.
            If SavdTabIx <> 0 And CnfgModeEnable = True Then
                SlctMainTab(10)
            Else
                SlctMainTab(0)
            End If

        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetMainTab() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub SetFrameSize()
        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height
    End Sub

    Private Sub HideUnUsedObj()
    End Sub

    Private Sub InitUsrSettings()
        ' The Catch below reuses this local, so it needs no declaration of its own.
        Dim ex As Exception

        ' One Try covers every setting, so the first failure skips all the settings after it and
        ' they keep their defaults.
        Try

            'Pass Enable button
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                CnfgModeEnable = True
            End If

            'Connection Type
            If My.Settings.ConType_UsrSet > 2 Then My.Settings.ConType_UsrSet = 0

            ConnectType = My.Settings.ConType_UsrSet

            'Port Name
            PortName = My.Settings.PortName_UsrSet

            'Baud rate
            BaudSet = My.Settings.BaudRt_UsrSet

            ParitySet = My.Settings.Parity_UsrSet

            'Time Scale with Polling Time
            If My.Settings.THDSclIx_UsrSet < 10 Or My.Settings.THDSclIx_UsrSet > MBPollTimeMin Then
                My.Settings.THDSclIx_UsrSet = MBPollTimeMin
            End If

            THDChrtSclIx = My.Settings.THDSclIx_UsrSet

            SetScale_THD_Graph(THDChrtSclIx)

            'Scope Scale
            If My.Settings.ScopeSclIx_UsrSet < 1 Or My.Settings.ScopeSclIx_UsrSet > 5 Then
                My.Settings.ScopeSclIx_UsrSet = 5
            End If

            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet

            SetScale_Scope_Graph(ScopeChrtSclIx)

            'Event Record file path
            If My.Settings.EvntRcrdPath = "" Then
                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath
            End If

            'Configuration Parameters backup file path
            If My.Settings.CnfgPrmPath = "" Then
                CnfgPrmPathStr = My.Application.Info.DirectoryPath
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                CnfgPrmPathStr = My.Settings.CnfgPrmPath
            End If

            If My.Settings.LangFilePathStr = "" Then
                LangFilePathStr = My.Application.Info.DirectoryPath & "\LangFilesForDevice"
                My.Settings.LangFilePathStr = LangFilePathStr
            Else
                LangFilePathStr = My.Settings.LangFilePathStr
            End If

            'User page settings
            If My.Settings.UsrPgPrmIx1 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx1 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(0) = My.Settings.UsrPgPrmIx1

            If My.Settings.UsrPgPrmIx2 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx2 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(1) = My.Settings.UsrPgPrmIx2

            If My.Settings.UsrPgPrmIx3 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx3 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(2) = My.Settings.UsrPgPrmIx3

            If My.Settings.UsrPgPrmIx4 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx4 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(3) = My.Settings.UsrPgPrmIx4

            If My.Settings.UsrPgPrmIx5 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx5 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(4) = My.Settings.UsrPgPrmIx5


            If My.Settings.UsrPgPrmIx6 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx6 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(5) = My.Settings.UsrPgPrmIx6

            If My.Settings.UsrPgPrmIx7 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx7 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(6) = My.Settings.UsrPgPrmIx7

            If My.Settings.UsrPgPrmIx8 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx8 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(7) = My.Settings.UsrPgPrmIx8

            If My.Settings.UsrPgPrmIx9 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx9 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(8) = My.Settings.UsrPgPrmIx9

            If My.Settings.UsrPgPrmIx10 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx10 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(9) = My.Settings.UsrPgPrmIx10

            If My.Settings.UsrPgPrmIx11 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx11 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(10) = My.Settings.UsrPgPrmIx11

            If My.Settings.UsrPgPrmIx12 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx12 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(11) = My.Settings.UsrPgPrmIx12

        Catch ex

            ' Unlike the other handlers, errors here are always shown, not only when DEBUGGING_ENABLED is
            ' set.
            MessageBox.Show(ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub GetSwVersion()

        Try
            ' The version is appended to the current title, so a second call would add it twice.
            ' If the format or lookup fails, the title stays unchanged.
            Me.Text = Me.Text + String.Format(languageDict("Version") + " {0}.{1}.{2}", My.Application.Info.Version.Major, _
                                      My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("GetSwVersion() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub
    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        Dim NdNameStr As String

        NdNameStr = e.Node.Name

        RefreshTrVwScd(NdNameStr)

    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        Dim NdNameStr As String

        NdNameStr = e.Node.Name

        RefreshTrVwCnfg(NdNameStr)
    End Sub

    ''' <summary>
    ''' Root node k opens tab k, for k from 0 to 12. Cases are checked in order, so a name matching
    ''' no root node, such as a child node, reads all 13 root nodes and needs them all to exist.
    ''' When names repeat, the first match wins.
    ''' </summary>
    Private Sub RefreshTrVwScd(ByVal NdName As String)

        Select Case NdName

            Case TrVw_MainScd.Nodes(0).Name
                TbCntrl_AllViewScd.SelectTab(0)
            Case TrVw_MainScd.Nodes(1).Name
                TbCntrl_AllViewScd.SelectTab(1)
            Case TrVw_MainScd.Nodes(2).Name
                TbCntrl_AllViewScd.SelectTab(2)
            Case TrVw_MainScd.Nodes(3).Name
                TbCntrl_AllViewScd.SelectTab(3)
            Case TrVw_MainScd.Nodes(4).Name
                TbCntrl_AllViewScd.SelectTab(4)
            Case TrVw_MainScd.Nodes(5).Name
                TbCntrl_AllViewScd.SelectTab(5)
            Case TrVw_MainScd.Nodes(6).Name
                TbCntrl_AllViewScd.SelectTab(6)
            Case TrVw_MainScd.Nodes(7).Name
                TbCntrl_AllViewScd.SelectTab(7)
            Case TrVw_MainScd.Nodes(8).Name
                TbCntrl_AllViewScd.SelectTab(8)
            Case TrVw_MainScd.Nodes(9).Name
                TbCntrl_AllViewScd.SelectTab(9)
            Case TrVw_MainScd.Nodes(10).Name
                TbCntrl_AllViewScd.SelectTab(10)
            Case TrVw_MainScd.Nodes(11).Name
                TbCntrl_AllViewScd.SelectTab(11)
            Case TrVw_MainScd.Nodes(12).Name
                TbCntrl_AllViewScd.SelectTab(12)
        End Select

        ' LCD data reading is on only while node 0 is selected; any other node, child nodes
        ' included, turns it off.
        If NdName = TrVw_MainScd.Nodes(0).Name Then
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If

    End Sub




    Sub GetDigINConfigType()
        Dim i, j As Byte
        Dim PtrCnt As UInt16

        Try

            For i = 0 To DigINNo - 1

                '-------------------Unit TYpe------------------------------------------
                PtrCnt = InCnfgPar(i) And InCnfgMask(0)
                ' And 15 keeps the shift within a 16-bit word. With mask &H00F0, shift 4 and shift
                ' mask &HF, a parameter of &H0035 gives 3.
                PtrCnt = (PtrCnt >> (InCnfgShft(0) And 15)) And InCnfgShftMask(0)
                ' Codes beyond the table fall back to the last entry of DigINDefStr.
                If PtrCnt >= DigINDefStr.Length Then PtrCnt = DigINDefStr.Length - 1
                InCnfgStrTbl(i, 0) = DigINDefStr(PtrCnt).Trim

                For j = 1 To 6
                    PtrCnt = InCnfgPar(i) And InCnfgMask(j)
                    PtrCnt = (PtrCnt >> (InCnfgShft(j) And 15)) And InCnfgShftMask(j)

                    ' Fields 1 to 6 are not range checked. An index past the end of InCnfgStr(j)
                    ' ends the whole loop in the Catch, and later inputs keep their previous
                    ' strings.
                    InCnfgStrTbl(i, j) = InCnfgStr(j)(PtrCnt)
                Next

            Next

        Catch ex As Exception
            If False Then MsgBox("GetDigINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Sub GetSndINConfigType()
        Dim i, j As Byte
        Dim PtrCnt As UInt16

        Try

            For i = 0 To SndINNo - 1

                '-------------------Unit TYpe------------------------------------------
                PtrCnt = SndCnfgPar(i) And SndCnfgMask(0)
                PtrCnt = (PtrCnt >> (SndCnfgShft(0) And 15)) And SndCnfgShftMask(0)
                ' Codes beyond the table fall back to the last sender name.
                If PtrCnt >= SenderNameStr.Length Then PtrCnt = SenderNameStr.Length - 1
                ' Sender type 0 means the channel has no sender. Its labels are hidden and its
                ' string table entries are left as they were.
                If PtrCnt > 0 Then
                    HideShwSnd(i, True) 'Set Sender Visible on Main form
                    SndCnfgStrTbl(i, 0) = SenderNameStr(PtrCnt).Trim
                    SndUntStrTbl(i) = SenderUnitStr(PtrCnt).Trim
                    '------sndscnd 3.40-----
                    SndScndUntStrTbl(i) = SenderScndUnitStr(PtrCnt).Trim
                    '-----------------------

                    For j = 1 To 8
                        PtrCnt = SndCnfgPar(i) And SndCnfgMask(j)
                        PtrCnt = (PtrCnt >> (SndCnfgShft(j) And 15)) And SndCnfgShftMask(j)

                        SndCnfgStrTbl(i, j) = SndCnfgStr(j)(PtrCnt)
                    Next
                Else
                    HideShwSnd(i, False) 'Set Sender invisible on Main form
                End If


            Next

        Catch ex As Exception
            If False Then MsgBox("GetSndINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Sub GetOUTConfigType()
        Dim Ptr As UInt16
        Dim i As Byte

        Try
            i = 0
            ' Covers outputs 0 to 39. A code past the end of DigOUTDefStr shows its last entry.
            Do Until i > 39
                Ptr = OutCnfgPar(i)
                If Ptr >= DigOUTDefStr.Length Then Ptr = DigOUTDefStr.Length - 1
                OutCnfgStrTbl(i) = DigOUTDefStr(Ptr).Trim
                i += 1
            Loop
        Catch ex As Exception
            If False Then MsgBox("GetOUTConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Sub SetEngnSndLblVisible()
        Dim Oilp, EngTem, FlLvl, OilTem, CnpTem As Boolean
        Dim i As Integer

        Oilp = False
        EngTem = False
        FlLvl = False
        OilTem = False
        CnpTem = False

        For i = 0 To CByte(SndINNo - 1)
            ' Matching is by substring of the translated sender name. A gauge appears only if
            ' SenderNameStr and languageDict hold the same wording.
            If InStr(SndCnfgStrTbl(i, 0), languageDict.Item("OilPressure")) <> 0 Then Oilp = True
            If InStr(SndCnfgStrTbl(i, 0), languageDict.Item("EngineTemperature")) <> 0 Then EngTem = True
            If InStr(SndCnfgStrTbl(i, 0), languageDict.Item("FuelLevel")) <> 0 Then FlLvl = True
            If InStr(SndCnfgStrTbl(i, 0), languageDict.Item("OilTemperature")) <> 0 Then OilTem = True
            If InStr(SndCnfgStrTbl(i, 0), languageDict.Item("CanopyTemperature")) <> 0 Then CnpTem = True
        Next

        Lbl_Engine_Cap_OilPrs.Visible = Oilp
        TblLytPnl_Engine_OilPrs.Visible = Oilp

        Lbl_Engine_Cap_EngTemp.Visible = EngTem
        TblLytPnl_Engine_EngTemp.Visible = EngTem

        Lbl_Engine_Cap_FlLvl.Visible = FlLvl
        TblLytPnl_Engine_FLvl.Visible = FlLvl

        Lbl_Engine_Cap_OilTemp.Visible = OilTem
        TblLytPnl_Engine_OilTemp.Visible = OilTem

        Lbl_Engine_Cap_CnpTemp.Visible = CnpTem
        TblLytPnl_Engine_CnpTemp.Visible = CnpTem
    End Sub

    Private Sub HideShwSnd(ByVal ChnIx As Byte, ByVal Sts As Boolean)

        ' Only channels 0–2 have labels, and channel n also toggles calculated label 69 + n. Other
        ' channels are ignored.
        Select Case ChnIx

            Case 0
                Lbl_AnIN_No_IN1.Visible = Sts
                Lbl_AnIN_Fnc_IN1.Visible = Sts
                AnINFncShdLbl(0).Visible = Sts
                AnINScndValShdLbl(0).Visible = Sts
                CalcShdLbl(69).Visible = Sts

            Case 1
                Lbl_AnIN_No_IN2.Visible = Sts
                Lbl_AnIN_Fnc_IN2.Visible = Sts

                AnINFncShdLbl(1).Visible = Sts
                AnINScndValShdLbl(1).Visible = Sts
                CalcShdLbl(70).Visible = Sts

            Case 2
                Lbl_AnIN_No_IN3.Visible = Sts
                Lbl_AnIN_Fnc_IN3.Visible = Sts

                AnINFncShdLbl(2).Visible = Sts
                AnINScndValShdLbl(2).Visible = Sts
                CalcShdLbl(71).Visible = Sts

        End Select

    End Sub

    'find the device ID
    Public Function FindDevice() As String

        Try
            If My.Settings.ConType_UsrSet = 3 Then
                ' This applies only to connection type 3. A non-zero value in register 65535 marks
                ' a GSM link over SCADA, and the Modbus timeout is raised to 5000 ms for it.
                SetMBVars(65535, 1, 1)
                If Glb_ReadHoldingRegister = 1 Then
                    If MBRdRegBuf(0) > 0 Then
                        isGSMOverScada = True
                        MBTimeOutVar = 5000
                    Else
                        isGSMOverScada = False
                    End If
                End If
            End If

            '------------------Check for Modem check end-------------------------
            Dim ReturnStrng As String = ""

            ' Three registers from 10609 hold the device ID, hardware version and software
            ' version, used in that order below.
            SetMBVars(10609, 3, 1)
            If Glb_ReadHoldingRegister = 1 Then
                '*******************************************************************************
                If MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD300 Or MBRdRegBuf(0) = &HD509 Or _
                    MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Or MBRdRegBuf(0) = &HD502 Or MBRdRegBuf(0) = &HD512 Then
                    'Device founded
                    Try
                        DevTypInfo(0) = MBRdRegBuf(0)
                        DevTypInfo(1) = MBRdRegBuf(1)
                        DevTypInfo(2) = MBRdRegBuf(2)
                        SWVersion = MBRdRegBuf(2)
                        ReturnStrng = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                        '-----------------------------------------------
                        ReturnStrng += " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", Globalization.CultureInfo.InvariantCulture)
                        ' The raw version is read as hex digits and then scaled: raw &H34 gives
                        ' "34", which becomes 3.4. A raw value with a digit A–F cannot convert to
                        ' a number, so the inner Catch reports the device as not found.
                        ReturnStrng += " - SW Ver: " & ((Hex(MBRdRegBuf(2)) / 10).ToString("0.0", Globalization.CultureInfo.InvariantCulture))

                        ' DeviceType groups the accepted IDs. 0 stands for no usable device, and
                        ' that is what the page setup below receives on any failure.
                        If MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD509 Then
                            DeviceType = 1
                        ElseIf MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Or MBRdRegBuf(0) = &HD502 Or MBRdRegBuf(0) = &HD512 Then
                            DeviceType = 2

                        ElseIf MBRdRegBuf(0) = &HD300 Then
                            DeviceType = 3
                        Else
                            DeviceType = 0
                        End If
                        ' The connect steps look for the device's name in this text.
                        If MBRdRegBuf(0) = &HD502 Or MBRdRegBuf(0) = &HD512 Then ReturnStrng += " - D500 MK2"

                        ' The test is on the raw value, so 50 is &H32, shown as 3.2. Raw &H33
                        ' (3.3) and later set the flag.
                        If MBRdRegBuf(2) > 50 Then
                            TCP_Version_33 = True 'After v3.3 sw version
                        Else
                            TCP_Version_33 = False 'Fore v3.3 sw version
                        End If

                    Catch ex As Exception
                        ReturnStrng = languageDict.Item("DeviceNotFound")
                        DeviceType = 0
                    End Try
                Else
                    'Device type is not founded or undefined
                    ReturnStrng = languageDict.Item("DeviceNotFound")
                    DeviceType = 0
                End If

            Else
                'No device connected
                ReturnStrng = languageDict.Item("DeviceNotFound")
                DeviceType = 0
            End If

            TlStrpLbl1_DeviceID.Text = ReturnStrng

            '-------------------------------------------------------------------- 
            'Load device background picture
            LoadBckgrndPic()
            SetPageForDevice()
            SetRelatedDataBind()

            FindDevice = ReturnStrng

        Catch ex As Exception
            If False Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception returns an empty string, unlike a failed detection, which returns the
            ' translated DeviceNotFound text.
            FindDevice = ""
        End Try


    End Function

    '---------------------v3.37------------------------

    Function UnLockDevCnfgRdPassWord() As Byte
        Dim RetVal As Byte

        Try
            RetVal = 0
            'Read Selected Password 
            SetMBVars(10615, 1, 1)
            ' Any result other than 1 skips the write and is returned as the failure code.
            RetVal = Glb_ReadHoldingRegister()
            If RetVal = 1 Then

                ' The currently selected password is read back from the device and written to 8192
                ' unchanged, as the password to send.
                MBRegisterDataVar = MBRdRegBuf(0)

                'Send Password
                SetMBVars(8192, 1, 1)
                RetVal = Glb_WriteSingleRegister()

                ' Pause before the next request so the device can act on the write.
                Thread.Sleep(MBPollTimeMin)

            End If

            UnLockDevCnfgRdPassWord = RetVal
        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            UnLockDevCnfgRdPassWord = 0
        End Try
    End Function

    Function UnLockDevCnfgWrPassWord() As Byte
        Dim RetVal As Byte

        Try
            RetVal = 0
            ' Uses slot 1 as filled by GetDevicePassWord, so that call must have succeeded first.
            MBRegisterDataVar = DevicePswrdBuf(1) 'Set for admin password
            SetMBVars(8192, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            Thread.Sleep(MBPollTimeMin)

            UnLockDevCnfgWrPassWord = RetVal
        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgWrPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            UnLockDevCnfgWrPassWord = 0
        End Try
    End Function

    Function GetDevicePassWord() As Byte
        Dim RetVal As Byte
        Try
            RetVal = 0
            RetVal = UnLockDevCnfgRdPassWord()
            If RetVal = 1 Then
                'Read All Passwords
                SetMBVars(530, 3, 1)
                ' On a failed read, DevicePswrdBuf keeps its earlier contents.
                RetVal = Glb_ReadHoldingRegister()
                If RetVal = 1 Then
                    DevicePswrdBuf(0) = MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBRdRegBuf(2)
                End If
            End If

            GetDevicePassWord = RetVal
        Catch ex As Exception
            If False Then MsgBox(" GetDevicePassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            GetDevicePassWord = 0
        End Try
    End Function
    '--------------------------------------------------
    'v3.37

    Public Function ResetDevCounters(ByVal CntrsIx As UInt16) As Byte
        Dim WrResult As Byte

        Try
            WrResult = 0
            ' The counter index is sent as the value of register 8196. The function returns 1 only
            ' when the write reports 1.
            MBRegisterDataVar = CntrsIx
            SetMBVars(8196, 1, 1)
            WrResult = Glb_WriteSingleRegister()

            If WrResult = 1 Then
                ResetDevCounters = 1
            Else
                ResetDevCounters = 0
            End If
        Catch ex As Exception
            If False Then MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ResetDevCounters = 0
        End Try

    End Function

    ''' <summary>
    ''' Builds every hidden label set in one call by running the five builders in the order below.
    ''' </summary>
    Public Sub CrtAllShdwLbl()

        ' There is no Try here, so an exception in any builder skips the builders after it and
        ' passes to the caller.
        Call CrtCalcLbl()

        Call CrtDigINLbl()

        Call CrtDigOUTLbl()

        Call CrtAnINLbl()

        Call CrtCntrLbl()

    End Sub

    ''' <summary>
    ''' Fills CalcShdLbl so that every index from 0 to 164 holds a Label, and those with an
    ''' on-screen reading hold the form's own label.
    ''' </summary>
    Public Sub CrtCalcLbl()

        Try
            Dim i As Integer = 0
            Dim MaxIx As Integer = 164

            'Calculated Values
            For i = 0 To MaxIx Step 1
                CalcShdLbl(i) = New Label
            Next

            'AC Bus 
            CalcShdLbl(0) = Lbl_Mains_Val_V_L1N              'Main ADC Volt Harm 1 L1
            CalcShdLbl(1) = Lbl_Mains_Val_V_L2N              'Main ADC Volt Harm 2 L1
            CalcShdLbl(2) = Lbl_Mains_Val_V_L3N              'Main ADC Volt Harm 3 L1
            CalcShdLbl(3) = Lbl_Gen_Val_V_L1N                'Gen ADC Volt Harm 1 L1
            CalcShdLbl(4) = Lbl_Gen_Val_V_L2N                'Gen ADC Volt Harm 2 L1
            CalcShdLbl(5) = Lbl_Gen_Val_V_L3N                'Gen ADC Volt Harm 3 L1
            CalcShdLbl(6) = Lbl_Mains_Val_V_L12              'Main ADC Volt Harm 1 L2
            CalcShdLbl(7) = Lbl_Mains_Val_V_L21              'Main ADC Volt Harm 2 L2
            CalcShdLbl(8) = Lbl_Mains_Val_V_L31              'Main ADC Volt Harm 3 L2
            CalcShdLbl(9) = Lbl_Gen_Val_V_L12                'Gen ADC Volt Harm 1 L2
            CalcShdLbl(10) = Lbl_Gen_Val_V_L21               'Gen ADC Volt Harm 2 L2
            CalcShdLbl(11) = Lbl_Gen_Val_V_L31               'Gen ADC Volt Harm 3 L2

            CalcShdLbl(12) = Lbl_Mains_Val_A_L1              'Main ADC Current Harm 1 L1
            CalcShdLbl(13) = Lbl_Mains_Val_A_L2              'Main ADC Current Harm 2 L1
            CalcShdLbl(14) = Lbl_Mains_Val_A_L3              'Main ADC Current Harm 3 L1
            CalcShdLbl(15) = Lbl_Gen_Val_A_L1                'Gen ADC Current Harm 1 L1
            CalcShdLbl(16) = Lbl_Gen_Val_A_L2                'Gen ADC Current Harm 2 L1
            CalcShdLbl(17) = Lbl_Gen_Val_A_L3                'Gen ADC Current Harm 3 L1
            CalcShdLbl(18) = Lbl_Mains_Val_A_NCur            'Main ADC Current Harm 1 N
            CalcShdLbl(HarmChnIxMax) = Lbl_Gen_Val_A_NCur    'Gen ADC Current Harm 1 N

            CalcShdLbl(20) = Lbl_Mains_Val_kW_L1             'Mains kW L1
            CalcShdLbl(21) = Lbl_Mains_Val_kW_L2             'Mains kW L2
            CalcShdLbl(22) = Lbl_Mains_Val_kW_L3             'Mains kW L3
            CalcShdLbl(23) = Lbl_Gen_Val_kW_L1               'Gen kW L1
            CalcShdLbl(24) = Lbl_Gen_Val_kW_L2               'Gen kW L2
            CalcShdLbl(25) = Lbl_Gen_Val_kW_L3               'Gen kW L3
            CalcShdLbl(26) = Lbl_Mains_Val_kW_Tot            'Mains kW Tot
            CalcShdLbl(27) = Lbl_Gen_Val_kW_Tot              'Gen kW Tot

            CalcShdLbl(28) = Lbl_Mains_Val_kVAr_L1           'Mains kVAr L1
            CalcShdLbl(29) = Lbl_Mains_Val_kVAr_L2           'Mains kVAr L2
            CalcShdLbl(30) = Lbl_Mains_Val_kVAr_L3           'Mains kVAr L3
            CalcShdLbl(31) = Lbl_Gen_Val_kVAr_L1             'Gen kVAr L1
            CalcShdLbl(32) = Lbl_Gen_Val_kVAr_L2             'Gen kVAr L2
            CalcShdLbl(33) = Lbl_Gen_Val_kVAr_L3             'Gen kVAr L3
            CalcShdLbl(34) = Lbl_Mains_Val_kVAr_Tot          'Mains kVAr Tot
            CalcShdLbl(35) = Lbl_Gen_Val_kVAr_Tot            'Gen kVAr Tot

            CalcShdLbl(36) = Lbl_Mains_Val_kVA_L1            'Mains kVA L1
            CalcShdLbl(37) = Lbl_Mains_Val_kVA_L2            'Mains kVA L2
            CalcShdLbl(38) = Lbl_Mains_Val_kVA_L3            'Mains kVA L3
            CalcShdLbl(39) = Lbl_Gen_Val_kVA_L1              'Gen kVA L1
            CalcShdLbl(40) = Lbl_Gen_Val_kVA_L2              'Gen kVA L2
            CalcShdLbl(41) = Lbl_Gen_Val_kVA_L3              'Gen kVA L3
            CalcShdLbl(42) = Lbl_Mains_Val_kVA_Tot           'Mains kVA Tot
            CalcShdLbl(43) = Lbl_Gen_Val_kVA_Tot             'Gen kVA Tot

            CalcShdLbl(44) = Lbl_Mains_Val_Pf_L1             'Mains Power Factor L1
            CalcShdLbl(45) = Lbl_Mains_Val_Pf_L2             'Mains Power Factor L2
            CalcShdLbl(46) = Lbl_Mains_Val_Pf_L3             'Mains Power Factor L3
            CalcShdLbl(47) = Lbl_Gen_Val_Pf_L1               'Gen Power Factor L1
            CalcShdLbl(48) = Lbl_Gen_Val_Pf_L2               'Gen Power Factor L2
            CalcShdLbl(49) = Lbl_Gen_Val_Pf_L3               'Gen Power Factor L3
            CalcShdLbl(50) = Lbl_Mains_Val_Pf_Tot            'Main Power Factor Ttl 
            CalcShdLbl(51) = Lbl_Gen_Val_Pf_Tot              'Gen Power Factor Ttl 

            CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA             'Mains Freq
            CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA               'Gen Freq

            CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV          'ENGINE CHARG V
            CalcShdLbl(57) = Lbl_Engine_Val_V_BatV           'ENGINE BAT V

            CalcShdLbl(69) = Lbl_AnIN_Val_IN1                'AnIN IN1 
            CalcShdLbl(70) = Lbl_AnIN_Val_IN2                'AnIN IN2 
            CalcShdLbl(71) = Lbl_AnIN_Val_IN3                'AnIN IN3 
            CalcShdLbl(72) = Lbl_AnIN_Val_IN4                'AnIN IN4 

            CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs       'OIL PRESSURE
            CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp        'ENG TEMP
            CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl        'FUEL LEVEL
            CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp        'OIL TEMP
            CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp        'CNP TEMP

            CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd       'ENG SPEED

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The eight senders' function and second-unit labels on the analog input page.
    ''' </summary>
    Public Sub CrtAnINLbl()
        AnINFncShdLbl = {Lbl_AnIN_Fnc_IN1, Lbl_AnIN_Fnc_IN2, Lbl_AnIN_Fnc_IN3, Lbl_AnIN_Fnc_IN4, Lbl_AnIN_Fnc_IN5, Lbl_AnIN_Fnc_IN6, Lbl_AnIN_Fnc_IN7, Lbl_AnIN_Fnc_IN8}
        AnINScndValShdLbl = {Lbl_AnIN_Val2_IN1, Lbl_AnIN_Val2_IN2, Lbl_AnIN_Val2_IN3, Lbl_AnIN_Val2_IN4, Lbl_AnIN_Val2_IN5, Lbl_AnIN_Val2_IN6, Lbl_AnIN_Val2_IN7, Lbl_AnIN_Val2_IN8}
    End Sub

    ''' <summary>
    ''' Fills CounterShdLbl from 0 to 21. Counters 0 to 14 stand in register order from
    ''' MBRegAddr.GenRuns (runs, cranks, on load, run hours, hours and days to service, the three
    ''' energies, then hours and days of services 1 to 3); 15 to 19 and 21 are the counters set at
    ''' &amp;H2013 to &amp;H2017 and &amp;H2019. Indexes with no label on the page keep a placeholder.
    ''' </summary>
    Public Sub CrtCntrLbl()
        For i As Integer = 0 To 21
            CounterShdLbl(i) = New Label
        Next
        CounterShdLbl(0) = Lbl_Cntrs_GensRun_Val
        CounterShdLbl(1) = Lbl_Cntrs_GensCrnk_Val
        CounterShdLbl(2) = Lbl_Cntrs_Genset_On_Load_Val
        CounterShdLbl(3) = Lbl_Cntrs_EngRunHr_Val
        CounterShdLbl(6) = Lbl_Cntrs_GenTotkW_Val
        CounterShdLbl(7) = Lbl_Cntrs_GenTotkVarI_Val
        CounterShdLbl(8) = Lbl_Cntrs_GenTotkVarC_Val
        CounterShdLbl(9) = Lbl_Cntrs_EngSrvToHr1_Val
        CounterShdLbl(10) = Lbl_Cntrs_EngSrvToDay1_Val
        CounterShdLbl(11) = Lbl_Cntrs_EngSrvToHr2_Val
        CounterShdLbl(12) = Lbl_Cntrs_EngSrvToDay2_Val
        CounterShdLbl(13) = Lbl_Cntrs_EngSrvToHr3_Val
        CounterShdLbl(14) = Lbl_Cntrs_EngSrvToDay3_Val
        CounterShdLbl(15) = Lbl_Cntrs_MainsTotalKWh_Val
        CounterShdLbl(16) = Lbl_Cntrs_MainsTotalKVArh_Ind_Val
        CounterShdLbl(17) = Lbl_Cntrs_MainsTotalKVArh_Cap_Val
        CounterShdLbl(18) = Lbl_Cntrs_ExportedTotalKWh_Val
        CounterShdLbl(19) = Lbl_Cntrs_FuelCounter_Val
        CounterShdLbl(21) = Lbl_Cntrs_FuelConsumption_Val
    End Sub

    ''' <summary>
    ''' Shows each sender's function, as GetSndINConfigType found it, on the analog input page.
    ''' </summary>
    Public Sub SetAnINLbl()
        Try
            For i As Integer = 0 To SndINNo - 1
                AnINFncShdLbl(i).Text = SndCnfgStrTbl(i, 0)
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Adds each sender's unit to its reading; a reading out of range keeps its text alone.
    ''' </summary>
    Public Sub SetCalcAnLbl()
        Try
            For i As Integer = 0 To SndINNo - 1
                If IsNumeric(CalcShdLbl(&H45 + i).Text) Then CalcShdLbl(&H45 + i).Text &= " " & SndUntStrTbl(i)
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetCalcAnLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Shows each sender's reading in its second unit: pressure bar to psi, temperature Celsius to
    ''' Fahrenheit, any other kind unchanged. A reading out of range is copied as it is.
    ''' </summary>
    Public Sub SetCalcOtherUnit()
        Dim ValDbl As Double
        Try
            For i As Integer = 0 To SndINNo - 1
                ValDbl = Val(CalcShdLbl(&H45 + i).Text)
                If Not IsNumeric(Split(CalcShdLbl(&H45 + i).Text, " ")(0)) Then
                    AnINScndValShdLbl(i).Text = CalcShdLbl(&H45 + i).Text
                Else
                    If InStr(SndCnfgStrTbl(i, 0), languageDict("Pressure")) <> 0 Then
                        ValDbl = ValDbl * BarToPsiConst
                    ElseIf InStr(SndCnfgStrTbl(i, 0), languageDict("Temperature")) <> 0 Then
                        ValDbl = ValDbl * CntToFhrMulConst + CntToFhrAddConst
                    End If
                    AnINScndValShdLbl(i).Text = String.Format("{0:0.0} ", ValDbl) & SndScndUntStrTbl(i)
                End If
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetCalcOtherUnit() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reading chosen in each of the twelve user page combo boxes (through
    ''' UsrPgSdwLblIx) to its value label; an index of -1 shows nothing.
    ''' </summary>
    Public Sub SetUsrPgLbl()
        Dim UsrPgLbl() As Label = {Lbl_UsrPg_Prm_Val1, Lbl_UsrPg_Prm_Val2, Lbl_UsrPg_Prm_Val3, Lbl_UsrPg_Prm_Val4, Lbl_UsrPg_Prm_Val5, Lbl_UsrPg_Prm_Val6,
                                   Lbl_UsrPg_Prm_Val7, Lbl_UsrPg_Prm_Val8, Lbl_UsrPg_Prm_Val9, Lbl_UsrPg_Prm_Val10, Lbl_UsrPg_Prm_Val11, Lbl_UsrPg_Prm_Val12}
        Try
            For i As Integer = 0 To 11
                If UsrPgSdwLblIx(i) >= 0 Then UsrPgLbl(i).Text = CalcShdLbl(UsrPgSdwLblIx(i)).Text Else UsrPgLbl(i).Text = ""
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetUsrPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the mains, genset, engine, counter and alarm readings of their own pages to the
    ''' general page.
    ''' </summary>
    Public Sub SetGnrlPgLbl()
        Dim SrcLbl() As Label = {Lbl_Mains_Val_V_L1N, Lbl_Mains_Val_V_L2N, Lbl_Mains_Val_V_L3N, Lbl_Mains_Val_V_L12, Lbl_Mains_Val_V_L21, Lbl_Mains_Val_V_L31,
                                 Lbl_Mains_Val_A_L1, Lbl_Mains_Val_A_L2, Lbl_Mains_Val_A_L3, Lbl_Mains_Val_Hz_NA, Lbl_Mains_Val_kW_Tot, Lbl_Mains_Val_kVAr_Tot, Lbl_Mains_Val_kVA_Tot, Lbl_Mains_Val_Pf_Tot,
                                 Lbl_Gen_Val_V_L1N, Lbl_Gen_Val_V_L2N, Lbl_Gen_Val_V_L3N, Lbl_Gen_Val_V_L12, Lbl_Gen_Val_V_L21, Lbl_Gen_Val_V_L31,
                                 Lbl_Gen_Val_A_L1, Lbl_Gen_Val_A_L2, Lbl_Gen_Val_A_L3, Lbl_Gen_Val_Hz_NA, Lbl_Gen_Val_kW_Tot, Lbl_Gen_Val_kVAr_Tot, Lbl_Gen_Val_kVA_Tot, Lbl_Gen_Val_Pf_Tot,
                                 Lbl_Engine_Val_V_BatV, Lbl_Engine_Val_Rpm_EngSpd, Lbl_Engine_Val_Bar_OilPrs, Lbl_Engine_Val_C_EngTemp, Lbl_Engine_Val_C_OilTemp, Lbl_Engine_Val_Prc_FlLvl,
                                 Lbl_Cntrs_EngRunHr_Val, Lbl_Cntrs_GenTotkW_Val, Lbl_Cntrs_EngSrvToHr1_Val, Lbl_Cntrs_EngSrvToDay1_Val, Lbl_Cntrs_EngSrvToHr2_Val, Lbl_Cntrs_EngSrvToDay2_Val,
                                 Lbl_Cntrs_EngSrvToHr3_Val, Lbl_Cntrs_EngSrvToDay3_Val}
        Dim DstLbl() As Label = {Lbl_GnrlMains_Val_V_L1N, Lbl_GnrlMains_Val_V_L2N, Lbl_GnrlMains_Val_V_L3N, Lbl_GnrlMains_Val_V_L1L2, Lbl_GnrlMains_Val_V_L2L3, Lbl_GnrlMains_Val_V_L3L1,
                                 Lbl_GnrlMains_Val_A_L1, Lbl_GnrlMains_Val_A_L2, Lbl_GnrlMains_Val_A_L3, Lbl_GnrlMains_Val_Hz_NA, Lbl_GnrlMains_Val_kW_Tot, Lbl_GnrlMains_Val_kVAr_Tot, Lbl_GnrlMains_Val_kVA_Tot, Lbl_GnrlMains_Val_Pf_Tot,
                                 Lbl_GnrlGens_Val_V_L1N, Lbl_GnrlGens_Val_V_L2N, Lbl_GnrlGens_Val_V_L3N, Lbl_GnrlGens_Val_V_L1L2, Lbl_GnrlGens_Val_V_L2L3, Lbl_GnrlGens_Val_V_L3L1,
                                 Lbl_GnrlGens_Val_A_L1, Lbl_GnrlGens_Val_A_L2, Lbl_GnrlGens_Val_A_L3, Lbl_GnrlGens_Val_Hz_NA, Lbl_GnrlGens_Val_kW_Tot, Lbl_GnrlGens_Val_kVAr_Tot, Lbl_GnrlGens_Val_kVA_Tot, Lbl_GnrlGens_Val_Pf_Tot,
                                 Lbl_GnrlEng_Val_V_BatV, Lbl_GnrlEng_Val_Rpm_EngSpd, Lbl_GnrlEng_Val_Bar_OilPrs, Lbl_GnrlEng_Val_C_EngTemp, Lbl_GnrlEng_Val_C_OilTemp, Lbl_GnrlEng_Val_Prc_FlLvl,
                                 Lbl_GnrlEng_Val_RunHrs, Lbl_GnrlGens_Val_TotkWh, Lbl_GnrlEng_Val_HrsSrv1, Lbl_GnrlEng_Val_DaySrv1, Lbl_GnrlEng_Val_HrsSrv2, Lbl_GnrlEng_Val_DaySrv2,
                                 Lbl_GnrlEng_Val_HrsSrv3, Lbl_GnrlEng_Val_DaySrv3}
        Try
            For i As Integer = 0 To DstLbl.Length - 1
                DstLbl(i).Text = SrcLbl(i).Text
            Next
            Lbl_Gnrl_Alarm_Val.Text = Lbl_Alarm_Val_ShtDwn.Text & Lbl_Alarm_Val_LdDmp.Text & Lbl_Alarm_Val_Wrn.Text
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetGnrlPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' ConTyp 0 reads the RS485 settings, 1 reads the TCP/IP settings, and 2 reads nothing. The
    ''' device ID is read for 0 and 1. Returns 1 on success and 0 on failure or exception.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte

        Dim ADResultByt As Byte
        Dim AllRdRegs(,) As Integer
        Dim boo_Dbg As Boolean

        Try
            ' For ConTyp 2 this reports success without touching the device or any control.
            If ConTyp = 2 Then Return 1

            ' Boolean False converts to Byte 0, so the status starts as failure.
            ADResultByt = False
            AllRdRegs = ModBusRam.RDConfigComm
            ' Nothing below runs unless the unlock returns exactly 1.
            ADResultByt = UnLockDevCnfgRdPassWord()

            If ADResultByt = 1 Then
                '-------------------------
                '---------------------Device Id
                MBVariable.SetMBVars(AllRdRegs, 0)
                ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                If ADResultByt = 1 Then
                    ' This value is assigned directly rather than through SetNumUpDwnValue.
                    ' NumericUpDown throws if the value is out of its range, and the Catch then
                    ' returns 0 and skips the remaining reads.
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.MBRdRegBuf(0)
                End If
                '----------------------------------------
                If ConTyp = 0 Then
                    'read baud rate  
                    MBVariable.SetMBVars(AllRdRegs, 1)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt = 1 Then
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBVariable.MBRdRegBuf(0))
                    End If
                    'read rs485 enable
                    MBVariable.SetMBVars(AllRdRegs, 3)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt = 1 Then
                        ' The RS485 and Ethernet enables share register row 3. RS485 uses bit 7
                        ' and Ethernet uses bit 8.
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 7)
                    End If
                ElseIf ConTyp = 1 Then
                    '------------------------------------------------
                    '---------------------TCP/IP port
                    MBVariable.SetMBVars(AllRdRegs, 2)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt = 1 Then
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
                    End If
                    'read tcpip enable
                    MBVariable.SetMBVars(AllRdRegs, 3)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt = 1 Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 8)
                    End If
                    '------------------------------------------------------------------
                    MBVariable.SetMBVars(AllRdRegs, 4)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt = 1 Then
                        'Ip address
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, CByte(MBVariable.MBRdRegBuf(0) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, CByte((MBVariable.MBRdRegBuf(0) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, CByte(MBVariable.MBRdRegBuf(1) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, CByte((MBVariable.MBRdRegBuf(1) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, CByte(MBVariable.MBRdRegBuf(2) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, CByte((MBVariable.MBRdRegBuf(2) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, CByte(MBVariable.MBRdRegBuf(3) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, CByte((MBVariable.MBRdRegBuf(3) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, CByte(MBVariable.MBRdRegBuf(4) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, CByte((MBVariable.MBRdRegBuf(4) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, CByte(MBVariable.MBRdRegBuf(5) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, CByte((MBVariable.MBRdRegBuf(5) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct1, CByte(MBVariable.MBRdRegBuf(6) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct2, CByte((MBVariable.MBRdRegBuf(6) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct3, CByte(MBVariable.MBRdRegBuf(7) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct4, CByte((MBVariable.MBRdRegBuf(7) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct1, CByte(MBVariable.MBRdRegBuf(8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct2, CByte((MBVariable.MBRdRegBuf(8) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct3, CByte(MBVariable.MBRdRegBuf(9) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct4, CByte((MBVariable.MBRdRegBuf(9) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct1, CByte(MBVariable.MBRdRegBuf(10) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct2, CByte((MBVariable.MBRdRegBuf(10) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct3, CByte(MBVariable.MBRdRegBuf(11) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct4, CByte((MBVariable.MBRdRegBuf(11) >> 8) And &HFF))
                    End If
                End If
            End If

            ' This holds the status of the last read performed on this path, so an earlier failed
            ' read is masked by a later successful one.
            GetDevCommCnfg = ADResultByt

            Exit Function

        Catch ex As Exception
            boo_Dbg = False '1
            If (boo_Dbg) Then
                MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' tck is an earlier DateTime tick count. Returns the time left in the poll period, in
    ''' milliseconds, clamped to MBPollTimeMin.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer

        Dim MyCalcPollTmrInterval As Integer
        Dim NewTick As Long
        Dim MS100 As Double
        Dim boo_Dbg As Boolean

        Try
            MyCalcPollTmrInterval = MBPollTimeMin
            NewTick = Now.Ticks  'get new tick

            NewTick = NewTick - tck 'substaract old and new tick
            ' Ticks are 100 ns units, so dividing by 10,000 gives milliseconds. For example,
            ' 3,500,000 ticks is 350 ms, and with MBPollTimeVar = 1000 the next interval is 650.
            MS100 = NewTick / (10 * 1000)
            If (MS100 > MBVariable.MBPollTimeVar) Then
                MyCalcPollTmrInterval = MBPollTimeMin
            ElseIf ((MBVariable.MBPollTimeVar - MS100) < 20) Then
                MyCalcPollTmrInterval = MBPollTimeMin
            Else
                MyCalcPollTmrInterval = CInt(MBVariable.MBPollTimeVar - MS100)
            End If

            CalcPollTmrInterval = MyCalcPollTmrInterval

            Exit Function

        Catch ex As Exception
            boo_Dbg = False '1
            If (boo_Dbg) Then
                MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        ' Returned only when an exception occurs. The error message is suppressed because boo_Dbg
        ' is forced to False.
        Return 1200

    End Function

    ''' <summary>
    ''' Returns the GetDeviceCnfg status when connected. When not connected, polling is not started
    ''' and 0 is returned.
    ''' </summary>
    Public Function ScadaStart() As Byte

        Dim ADResultByt As Byte
        Dim boo_Dbg As Boolean

        Try
            ADResultByt = False

            If MBVariable.ConnectStatus = True Then
                FindDevice()
                If My.Settings.MainTabPg = 0 Then
                    'Read Config from device and fill on tab1
                    ReadFromDevice()
                End If
                'Read Config and Fill On Global Variables
                ADResultByt = GetDeviceCnfg()

                ' The interval is set before Enabled so the first tick already uses MBPollTimeVar.
                PollingTimer.Interval = MBVariable.MBPollTimeVar
                ' PollCancel must be cleared before the timer is enabled. Otherwise the first tick
                ' would stop polling at once.
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!") ' "Please check the connection!"
                ScanModeActive = False
            End If
            ' This runs whether or not the connection check passed, and only once, because the
            ' flag is cleared.
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            ScadaStart = ADResultByt
            Exit Function

        Catch ex As Exception
            boo_Dbg = False '1
            If (boo_Dbg) Then
                MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Return 0

    End Function

    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        ' Each tick lasts MBPollTimeMin milliseconds, so the total wait is ms100cnt times
        ' MBPollTimeMin.
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' DoEvents keeps the form responsive, but it also lets other handlers run during the wait,
        ' including PollingTimer_Tick. A count of 0 or less returns immediately.
        Do Until DelayCount <= 0
            System.Windows.Forms.Application.DoEvents()
        Loop
        DelayTimer.Enabled = False
    End Sub


    Private Sub DataBndConfig()
        ' Any exception ends this method silently and leaves the remaining controls at their
        ' designer state. So a bad list for one control also skips every default set after it.
        Try
            'Config.General
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            'Config.Language
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            'Config.Unit Function
            SetRelatedDataBind()
            ''Mains Config
            ''power meter
            ChckBx_Cnfg_MdExrOnLd.Enabled = False

            ' The exercise schedule controls start at the first entry and disabled for all seven
            ' slots. Slot 5 sets its time pickers before its day box, but order among these
            ' assignments does not matter.
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False

            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False

            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False

            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False

            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False

            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False

            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False

            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False

            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False

            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False

            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False

            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False

            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False

            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False
            ''Connection Type
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The picture is set here by hand to stay in step with index 0 of the connection type
            ' list. Keep both in step if the list order changes.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            ''Gen Config
            ''Connection Type
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            ''Gen Protection
            ''gen unbalanced protection
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            ''gen over current
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            ''gen unbalanced current
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            'Config.Com Setup
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            'Modem Baud Rate
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            ' RS485
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0
            'Config.Alarms
            '''' Counters
            ''RPM threshold level set
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            ''Loss Of Signal Alarm Level set
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0
            ''service1 - 2 - 3
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0
            'J1939
            'Eng brand
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' The list is cleared before filling, so this block can run again without duplicating
            ' engine brands.
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            'Ecu type
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)

            ' Index 0 needs both J1939 lists from ModBusRam to be non-empty. Otherwise the
            ' remaining defaults are skipped.
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0

            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            '----------------------------------------------
            RfrshDisplydVal()

        Catch ex As Exception
            If False = True Then MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub


    Public Sub DrwScpChart()
        Try
            Dim i As Integer
            Dim SndVal As Integer
            Dim SrSndVal As System.Windows.Forms.DataVisualization.Charting.Series

            ' The series must already hold 100 points, edited in place. Samples are clamped to
            ' ±5120 and plotted at X = sample index.
            If ScopeChart.Series(0) IsNot Nothing Then

                SrSndVal = New System.Windows.Forms.DataVisualization.Charting.Series
                SrSndVal = ScopeChart.Series(0)
                ScopeChart.Series.Clear()
                SndVal = 0
                For i = 0 To 99
                    SndVal = ScopeData(i)
                    If SndVal < -5120 Then
                        SndVal = -5120
                    Else
                        If SndVal > 5120 Then
                            SndVal = 5120
                        End If
                    End If

                    SrSndVal.Points(i).YValues(0) = SndVal
                    SrSndVal.Points(i).XValue = i
                Next
                ScopeChart.Titles("Ttl_Scope").Text = languageDict.Item("ScopeMeter") & " : " & _
                                                        CalcShdLbl(0 + HarmChnIxOnDev).Text
                ScopeChart.Series.Add(SrSndVal)
                ScopeChart.ResetAutoValues()
            End If

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500MK2/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub

    Public Sub DrwThdChart()
        Try
            Dim i As Integer
            Dim SndVal As Double
            Dim SrSndVal As System.Windows.Forms.DataVisualization.Charting.Series

            ' The series must already hold at least 32 points (X 0 to 31), because existing points
            ' are edited and none are added.
            If THDChart.Series(0) IsNot Nothing Then

                SrSndVal = New System.Windows.Forms.DataVisualization.Charting.Series
                SrSndVal = THDChart.Series(0)
                ' The same series object is added back at the end, with ResetAutoValues, so the
                ' edited points are redrawn and axis auto-scaling is recomputed.
                THDChart.Series.Clear()

                ' Even harmonic positions are forced to 0, so only odd orders carry values. Point
                ' 1 comes from buffer 97, and orders 3 to 31 come from buffers 99 to 113.
                SrSndVal.Points(0).YValues(0) = 0.0
                SrSndVal.Points(0).XValue = 0.0
                ' Register values are tenths of a percent, so 123 becomes 12.3. Results are
                ' clamped to 0–100 before plotting.
                SndVal = ScdRdBuffer(97) / 10.0
                If SndVal < 0.0 Then
                    SndVal = 0.0
                Else
                    If SndVal > 100 Then
                        SndVal = 100
                    End If
                End If

                SrSndVal.Points(1).YValues(0) = SndVal
                SrSndVal.Points(1).XValue = 1.0
                For i = 1 To 15
                    SrSndVal.Points(2 * i).YValues(0) = 0.0
                    SrSndVal.Points(2 * i).XValue = 2 * i
                    SndVal = ScdRdBuffer(98 + (i)) / 10.0
                    If SndVal < 0.0 Then
                        SndVal = 0.0
                    Else
                        If SndVal > 100 Then
                            SndVal = 100
                        End If
                    End If
                    SrSndVal.Points(2 * i + 1).YValues(0) = SndVal
                    SrSndVal.Points(2 * i + 1).XValue = 2 * i + 1
                Next
                THDChart.Titles("Ttl_Harmonic").Text = languageDict.Item("Harmonics") & " : THD = " & _
                                                        CalcShdLbl(97).Text
                THDChart.Series.Add(SrSndVal)
                THDChart.ResetAutoValues()
            End If

        Catch ex As Exception
            ' The condition is constant False, so the message box never shows and failures pass
            ' silently.
            If False Then MsgBox("MainFrm_D500MK2/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub

    Public WithEvents PollingTimer As New System.Windows.Forms.Timer

    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        ' The timer turns itself off once the count passes zero. Delay100ms also disables it when
        ' its loop exits.
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim ADResultByt As Byte
        If bool_ScadaDataCancel Then
            ADResultByt = GetScadaData()
        End If
        ' ADResultByt stays 0 when bool_ScadaDataCancel is False, so that case also takes this
        ' 1200 ms branch. Results 0, 3 and 0xFF are the ones that slow polling to 1200 ms.
        If (ADResultByt = 0) Or (ADResultByt = 3) Or (ADResultByt = &HFF) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' This is checked after the retry re-enable above, so a pending cancel always wins and the
        ' timer ends up disabled.
        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        If RequestPending Then  'in zaman handle request e gire biliyorsun. 
            ' The timer is stopped before handing off, so no further poll tick fires from it while
            ' HandleRequest runs.
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub


    'First Page (1)
    'Enable Digital Inputs 
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN09.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN10.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN11.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN12.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged
        Dim objcmbbxsend As ComboBox
        Dim ADMaskedTxtBx As System.Windows.Forms.MaskedTextBox = Nothing

        objcmbbxsend = CType(sender, ComboBox)
        ' Every combo in the Handles list has a case here. A sender without a case would leave
        ' ADMaskedTxtBx as Nothing and throw below.
        Select Case objcmbbxsend.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN08
            Case CmbBx_Cnfg_Fnc_DigIN09.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN09
            Case CmbBx_Cnfg_Fnc_DigIN10.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN10
            Case CmbBx_Cnfg_Fnc_DigIN11.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN11
            Case CmbBx_Cnfg_Fnc_DigIN12.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN12
            Case CmbBx_Cnfg_Fnc_DigIN13.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN13
            Case CmbBx_Cnfg_Fnc_DigIN14.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN14
            Case CmbBx_Cnfg_Fnc_DigIN15.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN15
            Case CmbBx_Cnfg_Fnc_DigIN16.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN16
            Case CmbBx_Cnfg_Fnc_DigIN17.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN17
            Case CmbBx_Cnfg_Fnc_DigIN18.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN18
            Case CmbBx_Cnfg_Fnc_DigIN19.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN19
            Case CmbBx_Cnfg_Fnc_DigIN20.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN20
            Case CmbBx_Cnfg_Fnc_DigIN21.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN21
            Case CmbBx_Cnfg_Fnc_DigIN22.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN22
            Case CmbBx_Cnfg_Fnc_DigIN23.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN23
            Case CmbBx_Cnfg_Fnc_DigIN24.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN24
            Case CmbBx_Cnfg_Fnc_DigIN25.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN25
            Case CmbBx_Cnfg_Fnc_DigIN26.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN26
            Case CmbBx_Cnfg_Fnc_DigIN27.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN27
            Case CmbBx_Cnfg_Fnc_DigIN28.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN28
            Case CmbBx_Cnfg_Fnc_DigIN29.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN29
            Case CmbBx_Cnfg_Fnc_DigIN30.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN30
            Case CmbBx_Cnfg_Fnc_DigIN31.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN31
            Case CmbBx_Cnfg_Fnc_DigIN32.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN32
            Case CmbBx_Cnfg_Fnc_DigIN33.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN33
            Case CmbBx_Cnfg_Fnc_DigIN34.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN34
            Case CmbBx_Cnfg_Fnc_DigIN35.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN35
            Case CmbBx_Cnfg_Fnc_DigIN36.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN36
            Case CmbBx_Cnfg_Fnc_DigIN37.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN37
            Case CmbBx_Cnfg_Fnc_DigIN38.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN38
            Case CmbBx_Cnfg_Fnc_DigIN39.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN39
            Case CmbBx_Cnfg_Fnc_DigIN40.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN40
            Case CmbBx_Cnfg_Fnc_DigIN41.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN41
            Case CmbBx_Cnfg_Fnc_DigIN42.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN42
            Case CmbBx_Cnfg_Fnc_DigIN43.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN43
            Case CmbBx_Cnfg_Fnc_DigIN44.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN44
        End Select

        ' Only the first function choice enables the value field. No selection (index -1) disables
        ' it, like any other choice.
        If (objcmbbxsend.SelectedIndex = 0) Then
            ADMaskedTxtBx.Enabled = True
        Else
            ADMaskedTxtBx.Enabled = False
        End If

    End Sub

    ' The DC genset pages' number boxes and their sliders follow each other, as the page's other pairs do:
    ' the values the window stores in tenths have their slider in tenths.
    Private Sub NumUpDw_Alarm_HighVoltShut_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_Alarm_HighVoltShut.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Alarm_HighVoltShut.Value = NumUpDw_Alarm_HighVoltShut.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Alarm_HighVoltShut_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Alarm_HighVoltShut.Scroll
        If AllEvntEnb Then NumUpDw_Alarm_HighVoltShut.Value = TrckBr_Dc_Alarm_HighVoltShut.Value / 10D
    End Sub

    Private Sub NumUpDw_Alarm_HighVoltWarn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_Alarm_HighVoltWarn.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Alarm_HighVoltWarn.Value = NumUpDw_Alarm_HighVoltWarn.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Alarm_HighVoltWarn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Alarm_HighVoltWarn.Scroll
        If AllEvntEnb Then NumUpDw_Alarm_HighVoltWarn.Value = TrckBr_Dc_Alarm_HighVoltWarn.Value / 10D
    End Sub

    Private Sub NumUpDwn_Opt_NomBoostVolt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_NomBoostVolt.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_NomBoostVolt.Value = NumUpDwn_Opt_NomBoostVolt.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Opt_NomBoostVolt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_NomBoostVolt.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_NomBoostVolt.Value = TrckBr_Dc_Opt_NomBoostVolt.Value / 10D
    End Sub

    Private Sub NumUpDwn_Opt_NomChargeVoltage_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_NomChargeVoltage.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_NomChargeVoltage.Value = NumUpDwn_Opt_NomChargeVoltage.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Opt_NomChargeVoltage_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_NomChargeVoltage.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_NomChargeVoltage.Value = TrckBr_Dc_Opt_NomChargeVoltage.Value / 10D
    End Sub

    Private Sub NumUpDwn_Rec_RecKwDot1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecKwDot1.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecKwDot1.Value = NumUpDwn_Rec_RecKwDot1.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Rec_RecKwDot1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecKwDot1.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecKwDot1.Value = TrckBr_Dc_Rec_RecKwDot1.Value / 10D
    End Sub

    Private Sub NumUpDwn_Rec_RecKwDot2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecKwDot2.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecKwDot2.Value = NumUpDwn_Rec_RecKwDot2.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Rec_RecKwDot2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecKwDot2.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecKwDot2.Value = TrckBr_Dc_Rec_RecKwDot2.Value / 10D
    End Sub

    Private Sub NumUpDwn_Rec_RecKwDot3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecKwDot3.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecKwDot3.Value = NumUpDwn_Rec_RecKwDot3.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Rec_RecKwDot3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecKwDot3.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecKwDot3.Value = TrckBr_Dc_Rec_RecKwDot3.Value / 10D
    End Sub

    Private Sub NumUpDwn_Rec_RecKwDot4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecKwDot4.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecKwDot4.Value = NumUpDwn_Rec_RecKwDot4.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Rec_RecKwDot4_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecKwDot4.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecKwDot4.Value = TrckBr_Dc_Rec_RecKwDot4.Value / 10D
    End Sub

    Private Sub NumUpDwn_Rec_RecKwDot5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecKwDot5.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecKwDot5.Value = NumUpDwn_Rec_RecKwDot5.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Rec_RecKwDot5_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecKwDot5.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecKwDot5.Value = TrckBr_Dc_Rec_RecKwDot5.Value / 10D
    End Sub

    Private Sub NumUpDwn_Rec_RecKwDot6_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecKwDot6.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecKwDot6.Value = NumUpDwn_Rec_RecKwDot6.Value * 10
    End Sub

    Private Sub TrckBr_Dc_Rec_RecKwDot6_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecKwDot6.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecKwDot6.Value = TrckBr_Dc_Rec_RecKwDot6.Value / 10D
    End Sub

    Private Sub NumUpDw_PID_CurrGGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_PID_CurrGGain.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_PID_CurrGGain.Value = NumUpDw_PID_CurrGGain.Value
    End Sub

    Private Sub TrckBr_Dc_PID_CurrGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_PID_CurrGGain.Scroll
        If AllEvntEnb Then NumUpDw_PID_CurrGGain.Value = TrckBr_Dc_PID_CurrGGain.Value
    End Sub

    Private Sub NumUpDw_PID_DGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_PID_DGain.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_PID_DGain.Value = NumUpDw_PID_DGain.Value
    End Sub

    Private Sub TrckBr_Dc_PID_DGain_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_PID_DGain.Scroll
        If AllEvntEnb Then NumUpDw_PID_DGain.Value = TrckBr_Dc_PID_DGain.Value
    End Sub

    Private Sub NumUpDw_PID_IGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_PID_IGain.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_PID_IGain.Value = NumUpDw_PID_IGain.Value
    End Sub

    Private Sub TrckBr_Dc_PID_IGain_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_PID_IGain.Scroll
        If AllEvntEnb Then NumUpDw_PID_IGain.Value = TrckBr_Dc_PID_IGain.Value
    End Sub

    Private Sub NumUpDw_PID_PGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_PID_PGain.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_PID_PGain.Value = NumUpDw_PID_PGain.Value
    End Sub

    Private Sub TrckBr_Dc_PID_PGain_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_PID_PGain.Scroll
        If AllEvntEnb Then NumUpDw_PID_PGain.Value = TrckBr_Dc_PID_PGain.Value
    End Sub

    Private Sub NumUpDw_PID_RpmGGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_PID_RpmGGain.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_PID_RpmGGain.Value = NumUpDw_PID_RpmGGain.Value
    End Sub

    Private Sub TrckBr_Dc_PID_RpmGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_PID_RpmGGain.Scroll
        If AllEvntEnb Then NumUpDw_PID_RpmGGain.Value = TrckBr_Dc_PID_RpmGGain.Value
    End Sub

    Private Sub NumUpDw_PID_VoltGGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDw_PID_VoltGGain.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_PID_VoltGGain.Value = NumUpDw_PID_VoltGGain.Value
    End Sub

    Private Sub TrckBr_Dc_PID_VoltGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_PID_VoltGGain.Scroll
        If AllEvntEnb Then NumUpDw_PID_VoltGGain.Value = TrckBr_Dc_PID_VoltGGain.Value
    End Sub

    Private Sub NumUpDwn_Opt_BoostExecTime_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_BoostExecTime.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_BoostExecTime.Value = NumUpDwn_Opt_BoostExecTime.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_BoostExecTime_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_BoostExecTime.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_BoostExecTime.Value = TrckBr_Dc_Opt_BoostExecTime.Value
    End Sub

    Private Sub NumUpDwn_Opt_BoostStartCurrent_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_BoostStartCurrent.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_BoostStartCurrent.Value = NumUpDwn_Opt_BoostStartCurrent.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_BoostStartCurrent_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_BoostStartCurrent.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_BoostStartCurrent.Value = TrckBr_Dc_Opt_BoostStartCurrent.Value
    End Sub

    Private Sub NumUpDwn_Opt_IdleSpeedRpm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_IdleSpeedRpm.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_IdleSpeedRpm.Value = NumUpDwn_Opt_IdleSpeedRpm.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_IdleSpeedRpm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_IdleSpeedRpm.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_IdleSpeedRpm.Value = TrckBr_Dc_Opt_IdleSpeedRpm.Value
    End Sub

    Private Sub NumUpDwn_Opt_MaxBatTemp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_MaxBatTemp.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_MaxBatTemp.Value = NumUpDwn_Opt_MaxBatTemp.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_MaxBatTemp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_MaxBatTemp.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_MaxBatTemp.Value = TrckBr_Dc_Opt_MaxBatTemp.Value
    End Sub

    Private Sub NumUpDwn_Opt_MaxChargeCurrent_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_MaxChargeCurrent.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_MaxChargeCurrent.Value = NumUpDwn_Opt_MaxChargeCurrent.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_MaxChargeCurrent_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_MaxChargeCurrent.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_MaxChargeCurrent.Value = TrckBr_Dc_Opt_MaxChargeCurrent.Value
    End Sub

    Private Sub NumUpDwn_Opt_MaxChargeTime_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_MaxChargeTime.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_MaxChargeTime.Value = NumUpDwn_Opt_MaxChargeTime.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_MaxChargeTime_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_MaxChargeTime.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_MaxChargeTime.Value = TrckBr_Dc_Opt_MaxChargeTime.Value
    End Sub

    Private Sub NumUpDwn_Opt_RpmHighLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_RpmHighLim.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_RpmHighLim.Value = NumUpDwn_Opt_RpmHighLim.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_RpmHighLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_RpmHighLim.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_RpmHighLim.Value = TrckBr_Dc_Opt_RpmHighLim.Value
    End Sub

    Private Sub NumUpDwn_Opt_StopCurrPer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Opt_StopCurrPer.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Opt_StopCurrPer.Value = NumUpDwn_Opt_StopCurrPer.Value
    End Sub

    Private Sub TrckBr_Dc_Opt_StopCurrPer_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Opt_StopCurrPer.Scroll
        If AllEvntEnb Then NumUpDwn_Opt_StopCurrPer.Value = TrckBr_Dc_Opt_StopCurrPer.Value
    End Sub

    Private Sub NumUpDwn_Rec_RecRpmDot1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecRpmDot1.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecRpmDot1.Value = NumUpDwn_Rec_RecRpmDot1.Value
    End Sub

    Private Sub TrckBr_Dc_Rec_RecRpmDot1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecRpmDot1.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecRpmDot1.Value = TrckBr_Dc_Rec_RecRpmDot1.Value
    End Sub

    Private Sub NumUpDwn_Rec_RecRpmDot2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecRpmDot2.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecRpmDot2.Value = NumUpDwn_Rec_RecRpmDot2.Value
    End Sub

    Private Sub TrckBr_Dc_Rec_RecRpmDot2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecRpmDot2.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecRpmDot2.Value = TrckBr_Dc_Rec_RecRpmDot2.Value
    End Sub

    Private Sub NumUpDwn_Rec_RecRpmDot3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecRpmDot3.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecRpmDot3.Value = NumUpDwn_Rec_RecRpmDot3.Value
    End Sub

    Private Sub TrckBr_Dc_Rec_RecRpmDot3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecRpmDot3.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecRpmDot3.Value = TrckBr_Dc_Rec_RecRpmDot3.Value
    End Sub

    Private Sub NumUpDwn_Rec_RecRpmDot4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecRpmDot4.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecRpmDot4.Value = NumUpDwn_Rec_RecRpmDot4.Value
    End Sub

    Private Sub TrckBr_Dc_Rec_RecRpmDot4_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecRpmDot4.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecRpmDot4.Value = TrckBr_Dc_Rec_RecRpmDot4.Value
    End Sub

    Private Sub NumUpDwn_Rec_RecRpmDot5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecRpmDot5.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecRpmDot5.Value = NumUpDwn_Rec_RecRpmDot5.Value
    End Sub

    Private Sub TrckBr_Dc_Rec_RecRpmDot5_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecRpmDot5.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecRpmDot5.Value = TrckBr_Dc_Rec_RecRpmDot5.Value
    End Sub

    Private Sub NumUpDwn_Rec_RecRpmDot6_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Rec_RecRpmDot6.ValueChanged
        If AllEvntEnb Then TrckBr_Dc_Rec_RecRpmDot6.Value = NumUpDwn_Rec_RecRpmDot6.Value
    End Sub

    Private Sub TrckBr_Dc_Rec_RecRpmDot6_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Dc_Rec_RecRpmDot6.Scroll
        If AllEvntEnb Then NumUpDwn_Rec_RecRpmDot6.Value = TrckBr_Dc_Rec_RecRpmDot6.Value
    End Sub

    Private Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

    Private Structure SndTypDataPars
        Public SndTyp As Integer
        Public UnUsed As Integer
        Public AlarmLvl As Integer
        Public AlarmHnd As Integer
        Public AlarmOpn As Integer
        Public LoAlrm As Integer
        Public LoWarn As Integer
        Public HiAlrm As Integer
        Public HiWarn As Integer
    End Structure

End Class
End Namespace
