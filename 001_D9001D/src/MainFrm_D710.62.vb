Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const DebugStatus As Boolean = False
    Private Const D710SHOWERROR As Boolean = False
    Private Const DbgMdRnng As Boolean = False
    Private Const dbg_ALL_LngBitValue As Integer = 0
    Private Const ReadExcptnMsgBox As Boolean = False
    Private Const isShowMsg As Boolean = False
    Private Const DgbFlg As Boolean = False
    Private Const MsgBoxFlg As Boolean = False
    Private Const StopErrMsg As Boolean = False
    Private Class SysOpt
        Public Const DbgAct As Boolean = False
    End Class


    ' DeviceType as FindDevice sets it: the D710 and D700 family is 1, the D500 family 2.
    Private Enum eDeviceType
        D710 = 1
        D700 = 1
        D500 = 2
    End Enum

    ' The user output states: the register read back (its writes go to 8201) and the picture boxes
    ' that show them.
    Private Const ECM_USER_OUTPUTS_STS_REG_ADDR As Integer = &H2D28
    Private Const PAGE1_PCTR_BX_USER_OUTPUTS_BASE_STR As String = "PctBx_UserOutputs_"
    Private EnableDynamicPropertyBindingWithGensetMainFrm As Boolean

    Public CounterShdLbl() As Label
    Public ScdRdBuffer() As Int32
    Public DigINSts() As UInt16
    Public DigOUTSts() As UInt16
    Public MainTabIx As Integer
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Public HarmChnChck As Boolean
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    Public FirstTimeDataReady As Boolean 'Flag is used to know whether the data received is from device first time or later
    Public AlarmIxTbl(,) As UShort
    Dim passForm As New PassFrm
    Public bool_ScadaDataCancel As Boolean 'Flag to check Scada_Data request has to be continue or stop
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public CounterData() As Int64
    Public AlarmsStringForOutPuts As New List(Of String)
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean
    Public InCnfgPar() As UInt16
    Public OutCnfgPar() As UInt16
    Public SndCnfgPar() As UInt16
    Public DeviceIsWriteable As Boolean 'Flag to check whether the Device is a Write or Read only device
    Public CntrsEngSrvVisual() As Boolean
    Public DigOUTNo As Byte
    Public DigOut_ScadaData_Initialized_state As Boolean
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigIN_ScadaData_LabelVisible_state As Boolean
    Private THDChrtTtlStr As String
    Public SynchronizationGlobalParametersFileArray() As Int32
    Public SynchronizationGlobalParametersFileArrayU() As UInt16

    ' Synchroscope readings: mains and genset voltage, frequency and phase, the allowed
    ' differences, and the governor and AVR corrections.
    Private MainVoltL1Nval As UInt16
    Private GenVoltL1Nval As UInt16
    Private MainFreqval As Double
    Private GenFreqval As Double
    Private MainPhaseval As Integer
    Private MaxVltDiff As Integer
    Private MaxFrDiff As Double
    Private MaxAngDiff As Integer
    Private SpeedCorrPercentval As Decimal
    Private VoltCorrPercentval As Decimal

    Friend WithEvents cmbBx_PeakLoppingPriority As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_AnnIPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_SynchroscopeDeltaVValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaVChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaFValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaFChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaPhaseValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaPhaseChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeGovValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeAvrValue As System.Windows.Forms.Label
    Friend WithEvents prgBrSynchroscopeGov As System.Windows.Forms.ProgressBar
    Friend WithEvents prgBrSynchroscopeAvr As System.Windows.Forms.ProgressBar
    Friend WithEvents AquaGaugeDeltaPhase As AquaControls.AquaGauge

    ' Word indexes into CnfgPrgPrm.SRegParam / WRegParam and CnfgExtrPrm.SRegParam, as the page
    ' readers of this window index them with numbers.
    Private Enum RgIx
        LcdCntrst = 0
        ScrnScrlTmr = 1
        Lng = 2
        GDefDsply = 3
        FltHldOf = 4
        AlrmRly = 5
        FuelVolumePerInputPulses = 6
        SimPIN = 11
        FlshRlyOn = 15
        RtcCoef = 16
        FlshRlyOff = 43
        UntFnctntly = 44
        DtLogPeriod = 56
        BckLghOffTmr = 57
        PriorToTransfer_Tmr = 58
        LclTmZn = 59
        TrndSmplInt = 0
        SNTPPort1 = 1
        SNTPPort2 = 2
        SNTP_RfrshRt = 3
        MdExrDay_Mon1 = 16
        MdExrDay_Mon2 = 17
        MdExrDay_Tue1 = 18
        MdExrDay_Tue2 = 19
        MdExrDay_Wed1 = 20
        MdExrDay_Wed2 = 21
        MdExrDay_Thu1 = 22
        MdExrDay_Thu2 = 23
        MdExrDay_Fri1 = 24
        MdExrDay_Fri2 = 25
        MdExrDay_Sat1 = 26
        MdExrDay_Sat2 = 27
        MdExrDay_Sun1 = 28
        MdExrDay_Sun2 = 29
        MdExrPrm_1 = 30
        MdExrPrm_2 = 31
        MdExrPrm_3 = 32
        MdExrPrm_4 = 33
        MdExrPrm_5 = 34
        MdExrPrm_6 = 35
        MdExrPrm_7 = 36
        MdExrPrm_8 = 37
        MdExrPrm_9 = 38
        MdExrPrm_10 = 39
        MdExrPrm_11 = 40
        MdExrPrm_12 = 41
        MdExrPrm_13 = 42
        MdExrPrm_14 = 43
        MdExrPrm_15 = 44
        MdExrPrm_16 = 45
        MdExrPrm_17 = 46
        MdExrPrm_18 = 47
        MdExrPrm_19 = 48
        MdExrPrm_20 = 49
        MdExrPrm_21 = 50
    End Enum

    ' Words of CnfgPrgPrm.BitParam that GetPageModuleConfig writes, as SetPageModuleConfig reads them.
    Private Enum BitRgIx
        CTLStsIndx0 = 1
        CTLStsIndx1 = 0
        CTLStsIndx2 = 2
        CTLStsIndx3 = 3
        CTLStsIndx4 = 4
    End Enum

    ' Bit numbers within those words, as SetPageModuleConfig reads them.
    Private Enum BitIx
        IntAlrmRly = 0
        SmsCmndEnb = 0
        BzrEnb = 0
        OpnWthLstMd = 1
        RvrsCTDir = 1
        EmrBckUp = 2
        EMailOnMainsChange = 2
        SmsOnIPChng = 2
        CTLctn = 3
        MdExrOnLd = 3
        CheckAutoNotReady = 3
        EMailOnIPChng = 3
        MdExr7Dy = 4
        DlydSimMain = 4
        FuelCntrPulsFromMPU = 4
        WebCntrl = 4
        EvntPrdc = 5
        FuelVolumeUnit = 5
        WebPrgrm = 5
        EvntMdChng = 6
        SmsOnEngineRunStop = 6
        EthrntGtwyEnb = 6
        EvntMnFail = 7
        EMailOnEngineRunStop = 7
        GprsGtWyEnb = 7
        EvntMnRstr = 8
        TwoFuelCntr = 8
        EvntEngStr = 8
        EvntShtDwn = 9
        OilPrsSwPr = 9
        TmrsDualEq = 9
        EvntEngStp = 9
        EvntLdDmp = 10
        CTSec = 10
        EvntGnsOnLd = 10
        EvntWrn = 11
        EvntGnsOffLd = 11
        RemConEn = 12
        WrnBfrStrt = 12
        RmtLckEn = 12
        EngCntOnly = 13
        LtchAllWrn = 13
        StpStsScr = 13
        CheckUnitNotTested = 13
        StsPrmptEn = 14
        GSMLocActive = 14
        DisStopLoadDump = 14
        EvntPgmEnt = 15
        MdExrEnb = 15
    End Enum

    ' Communication page: CnfgPrgPrm.SRegParam words, the bits of its BitParam(0) word and the
    ' DRegParam words, as GetPageCommConfig writes them.
    Private Enum eSRegs
        ModemInUse = 9
        ModemBaudRateSelect = 10
        WebUpdateTimeInterval = 12
        SlaveAddressRS485 = 13
        RS485_BaudRateIndex = 14
        RbwServerport1 = 45
        RbwServerport2 = 46
        RailBoxUpdateTime = 51
        WebServerPort = 52
        ModbusTCPServerPort = 53
        SMTPServerPort = 54
        TimeInterval_PingHost_Time = 55
    End Enum
    Private Enum eBitParamSet
        Word2 = 0
    End Enum
    Private Enum eBitPositions
        AnnunciatormodeActive = 1
        SMSEnabled = 5
        GPRSEnabled = 6
        RS485Enabled = 7
        EthernetCardEnabled = 8
        SMSOnModeChangeEnable = 14
    End Enum
    Private Enum eDRegs
        LongitudeL = 0
        LongitudeH = 1
    End Enum
    Private Enum eArrayIndex
        zero = 0
        one = 1
        two = 2
        three = 3
    End Enum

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

    ''' <summary>
    ''' Set by FindDevice, for connection type 3 only.
    ''' </summary>
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public WithEvents PollingTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public UsrPgSdwLblIx() As Integer
    Private DeviceTypNm() As String
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaInputControlState As IList(Of Control)
    Public SndMaxValBuf() As Short
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ModbusMasterActiveIx As Int32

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

    Public Sub New()
        MBVariable.AllEvntEnb = False    'the designer sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    Public isOverScada As Boolean

    ''' <summary>
    ''' Hand the timer to the shared module first, so later setup and the connection code use this
    ''' form's timer.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15)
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
        CnfgInStr4Prm = New ConfigStrctr.InStrPrm4Strctr(True)
        ScadaInputControlArry = New List(Of Control)
        ScadaInputControlState = New List(Of Control)
        ScadaOutputControlArry = New List(Of Control)
        ScadaOutputControlState = New List(Of Control)
        ' The scope drawing code rewrites 100 points in place (the plain layout gives the harmonic series its 32).
        For n As Integer = 0 To 99
            ScopeChart.Series(0).Points.AddXY(n, 0)
        Next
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

    Public Function DrwThdChart() As Boolean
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
            If False Then MsgBox("MainFrm_D710/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' The caller keeps this as DataIsNotValid: True when the chart could not be drawn.
            DrwThdChart = True
        End Try


    End Function

    Public Function DrwScpChart() As Boolean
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
            If False Then MsgBox("MainFrm_D710/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            DrwScpChart = True
        End Try


    End Function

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
                    MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Or MBRdRegBuf(0) = &HD710 Or MBRdRegBuf(0) = &HD711 Then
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
                        If MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD509 Or MBRdRegBuf(0) = &HD710 Or MBRdRegBuf(0) = &HD711 Then
                            DeviceType = 1
                        ElseIf MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Then
                            DeviceType = 2

                        ElseIf MBRdRegBuf(0) = &HD300 Then
                            DeviceType = 3
                        Else
                            DeviceType = 0
                        End If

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

#Region " GetDeviceCnfg "
    '**************************************************************************************************************
    '   GetDeviceCnfg()
    '**************************************************************************************************************
    Public Function GetDeviceCnfg() As Byte
        ' Reads the device configuration after unlocking it with the read password. It returns 1
        ' on success, the failing status otherwise, and 0 on any exception.
        Dim RcvStatus As Byte
        Dim RegAdd(,) As Integer
        Dim i As Integer

        Try
            RcvStatus = &H0
            RegAdd = RDCnfgSequnce
            ' Nothing is read unless the unlock returns 1; otherwise its status is returned as is.
            RcvStatus = UnLockDevCnfgRdPassWord()
            If RcvStatus = &H1 Then
                Call MBVariable.SetMBVars(RegAdd, &H0)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()

                If RcvStatus = &H1 Then
                    ' Input Configuration
                    For i = 0 To 44
                        InCnfgPar(i) = MBVariable.MBRdRegBuf(i)
                    Next
                    GetDigINConfigType()
                    SetDigINLbl(0)

                    For i = 0 To 44
                        OutCnfgPar(i) = MBVariable.MBRdRegBuf(i + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)
                End If

                ' One read per SndINNo entry, with sequence index i + 1. The loop stops at the
                ' first failure, and labels are updated only if the last read returned 1. With
                ' SndINNo = 0 the loop does not run and the status of the read above decides.
                For i = 0 To SndINNo - 1
                    Call MBVariable.SetMBVars(RegAdd, i + 1)
                    RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                    If RcvStatus = &H1 Then
                        SndCnfgPar(i) = MBVariable.MBRdRegBuf(&H0)
                    Else
                        Exit For
                    End If
                Next
                If RcvStatus = &H1 Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If

                SetEngnSndLblVisible()
                '-----------------------------------------------------------------------------
                'si time
                Call MBVariable.SetMBVars(RegAdd, &HA)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then

                    ' Each service interval is a pair of registers (0/1, 3/4, 6/7). When both are
                    ' zero the interval is treated as unused: its CntrsEngSrvVisual flag is
                    ' cleared and its labels are disabled.
                    If MBVariable.MBRdRegBuf(&H0) = 0 And MBVariable.MBRdRegBuf(&H1) = 0 Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If

                    If MBVariable.MBRdRegBuf(&H3) = 0 And MBVariable.MBRdRegBuf(&H4) = 0 Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If

                    If MBVariable.MBRdRegBuf(&H6) = 0 And MBVariable.MBRdRegBuf(&H7) = 0 Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    SetClrCntrsRstBtn(True)
                End If

                ' The function returns the status of this last read. A failure here reports
                ' failure even when the configuration was read, and a success here returns 1 even
                ' if an earlier read failed.
                Call MBVariable.SetMBVars(RDExternalIO, &H0)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            End If

            GetDeviceCnfg = RcvStatus
        Catch ex As Exception
            ' The message box is switched off, so any exception only returns 0.
            If (False) Then
                MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetDeviceCnfg = &H0
        End Try
    End Function
#End Region

End Class
End Namespace
