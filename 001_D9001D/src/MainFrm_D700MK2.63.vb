Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const gblDebug As Boolean = False
    Private Const SilentExcpFlg As Boolean = False
    Private Const MsgEnable As Boolean = False
    Private Const LogFileStatus As Boolean = False
    Private Const _DBG_SHOW_EXCEPTION As Boolean = False
    Private Const MBExcptnActive As Boolean = False
    Private Const debugBln As Boolean = False
    Private Const SysErrPopup As Boolean = False
    Private Const PrgDebug As Boolean = False
    Private Const dbgMsgEnb As Boolean = False

    ' Rows of a sender's curve (SndUsr_Define's first bound).
    Private Const cParmVal As Integer = 16

    Public Const MBPollTimeMin As Int32 = 100

    ' Event log read: pages of records, registers a record.
    Private Enum LenOf
        EvntPgNo = 7
        EvntBlcng = 32
    End Enum

    ' Register addresses of the language pages and the flash status, under the names this window uses.
    Private Enum MBStartAddress
        LngRead = MBVariable.BaseAddrLng
        LngWrite = MBVariable.BaseAddrLng
        LanguageSlavePageSelect = MBVariable.PageSelect
        ResetRegister = MBVariable.IP_FLASH_Out_ADDR
        SingleBitIAP_Reg = MBVariable.IAPSectorConfirm
    End Enum

    Private Enum MBCoilQntty
        SingleCoil = 1
    End Enum

    Private Enum MBRegQntty
        SingleReg = 1
    End Enum

    ' The language menu's requests, at HandleRequest's case numbers.
    Private Class ModbusTCP
        Public Enum ModbusTCPRequestType
            LngReadFromDevice = 14
            WriteLngToFile = 15
            UploadLng = 16
        End Enum
    End Class

    ' DeviceType values: 1 the twelve-input model, 2 the eight-input model.
    Private Class ConfigEnumrtr
        Public Enum enDeviceType
            enD9001D = 1
            enD9001T = 2
        End Enum
    End Class

    Private Enum CDeviceType
        DEV_D700MK2LTCI_XXX = 1
        DEV_D700MK2GTCI_XXX = 2
    End Enum

    Dim passForm As New PassFrm
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public CnfgModeEnable As Boolean    ' Configuration Model Enable or Disable
    Public MainTabIx As Integer
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public UsrPgPrmIxBuf() As Int32
    Public UsrPgSdwLblIx() As Integer
    Public ScdRdBuffer() As Int32
    Public DigINSts() As UInt16
    Public DigOUTSts() As UInt16
    Public CounterShdLbl() As Label
    Public CounterData() As Int64
    Public ScopeData() As Int32
    Public AlarmIxTbl(,) As UShort
    Public SndMaxValBuf() As Short
    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table
    Public OutCnfgStrTbl() As String 'Digital Output Config String Table
    Public SndCnfgStrTbl(,) As String 'Senders Config String Table
    Public SndUntStrTbl() As String ' Senders Unit Table
    Public SndScndUntStrTbl() As String
    Public DevicePswrdBuf() As UInt16
    Private UsrPgShdLbl() As Label
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ModbusMasterActiveIx As Int32
    Dim THDChrtSclIx As Int32
    Dim ScopeChrtSclIx As Integer
    Private THDChrtTtlStr As String
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Public HarmChnChck As Boolean
    Public ScopeDataEnable As Boolean
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public AlarmsStringForOutPuts As New List(Of String)
    Dim CnfgPrmPathStr As String
    Private EvntRcrdPathStr As String
    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean
    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceIsWriteable As Boolean 'Flag to check whether the Device is a Write or Read only device
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean
    Public PollStatus As Boolean
    Dim LcdRdDataEnb As Boolean
    Private DeviceTypNm() As String
    Public isGSMOverScada As Boolean
    Public DigOUTNo As Byte
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigIN_ScadaData_LabelVisible_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean
    Public SynchronizationGlobalParametersFileArray(97) As Int32
    Public SynchronizationGlobalParametersFileArrayU(97) As UInt16

    ' Synchroscope readings: mains and genset voltage, frequency and phase, the limits read with
    ' them, and the governor and AVR corrections.
    Private MainVoltL1Nval, GenVoltL1Nval, MainFreqval, GenFreqval As Decimal
    Private MaxVltDiff, MaxFrDiff, MaxAngDiff As Decimal
    Private MainPhaseval, VoltCorrPercentval, SpeedCorrPercentval As Int16

    ' Controls the code names that no designer piece declares.
    Friend WithEvents TbCntrl_EngineCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbCntrl_MainsCnfg As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_GensCnfgFrq As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensCnfgCur As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_MainsCnfgVolt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_MainsCnfgFrq As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineCnfgOpt As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgWifi As System.Windows.Forms.TabPage
    Friend WithEvents cmbBx_PeakLoppingPriority As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_WrnLVLim_BatII As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_WrnHVLim_BatII As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_ShtDwnLVLim_BatII As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_ShtDwnHVLim_BatII As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_WrnLVLim_BatII As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WrnHVLim_BatII As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnLVLim_BatII As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ShtDwnHVLim_BatII As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_BatIIVltLim As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_SynchroscopeDeltaVValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaVChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaPhaseValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaPhaseChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaFValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeDeltaFChck As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeGovValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_SynchroscopeAvrValue As System.Windows.Forms.Label
    Friend WithEvents prgBrSynchroscopeGov As System.Windows.Forms.ProgressBar
    Friend WithEvents prgBrSynchroscopeAvr As System.Windows.Forms.ProgressBar
    Friend WithEvents AquaGaugeDeltaPhase As AquaControls.AquaGauge
    Friend WithEvents Lbl_Cnfg_MnLVltLim_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_MnLVltLim As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_MnHVltLim As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnLVltWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnLFrqWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnLFrqShd As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnHFrqWrn As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnHFrqShd As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_FrqLLim As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_FrqHLim As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MnLVltLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MdmConnectionType As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnFrqLim_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim As System.Windows.Forms.Label
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mains_VltLim As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mains_FrqLim As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Gens_FrqLim As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_AnnIPAdr As System.Windows.Forms.GroupBox

    Public WithEvents PollingTimer As New System.Windows.Forms.Timer

    Public Sub New()
        MBVariable.AllEvntEnb = False    'the designer sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Buffers, sized from the loops and register counts that index them, configuration records with
    ''' their defaults until a device or a file fills them.
    ''' </summary>
    Private Sub InitBuffers()
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(21), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(7, 15, 1), SndMaxValBuf(7), SndMinValBuf(7)
        ReDim EvntReadBuf(LenOf.EvntPgNo * 64 * LenOf.EvntBlcng - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), SynchronizationGlobalArray(97), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500"}
        ComFunc = New CommonFunctions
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
    End Sub

    ''' <summary>
    ''' The eight senders' function and second-unit labels on the analog input page.
    ''' </summary>
    Public Sub CrtAnINLbl()
        AnINFncShdLbl = {Lbl_AnIN_Fnc_IN1, Lbl_AnIN_Fnc_IN2, Lbl_AnIN_Fnc_IN3, Lbl_AnIN_Fnc_IN4, Lbl_AnIN_Fnc_IN5, Lbl_AnIN_Fnc_IN6, Lbl_AnIN_Fnc_IN7, Lbl_AnIN_Fnc_IN8}
        AnINScndValShdLbl = {Lbl_AnIN_Val2_IN1, Lbl_AnIN_Val2_IN2, Lbl_AnIN_Val2_IN3, Lbl_AnIN_Val2_IN4, Lbl_AnIN_Val2_IN5, Lbl_AnIN_Val2_IN6, Lbl_AnIN_Val2_IN7, Lbl_AnIN_Val2_IN8}
    End Sub

    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        TbCntrl_AllViewScd.SelectTab(e.Node.Index)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        RefreshTrVwCnfg(e.Node.Name)
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitBuffers()
        MainControlModule.PollingTimer = PollingTimer
        If MBVariable.workOfflineD500 = True Then DeviceType = deviceTypeWorkOffline
        ChangeComponentLanguage()
        SetClrCntrsRstBtn(False)
        PollStatus = False
        CrtCalcLbl()
        CrtAnINLbl()
        CrtCntrLbl()
        CrtUsrPgLbl()
        CrtDigINLbl()
        CrtDigOUTLbl()
        DigInStrASCII()
        DataBndDigIN()
        DataBndDigOUT()
        DataBndAnIN()
        DataBndMisc()
        DataBndConfig()
        DataBindUsrPg()
        InitScndValLbl()
        InitPnlButton()
        LoadValuesToGUI_GensetSynchronizationParameters()
        InitConImage()
        InitProgStsLed()
        MBVariable.AllEvntEnb = True
        MBVariable.FastRqstRspns = False
        UserOutputsLabel_updateNames()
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
            MBVariable.workOfflineD500 = False
        Else
            Remote_Connect()
        End If
    End Sub

    Private Sub InitConImage()
        ReDim MBVariable.CnctTypImg(2)
        ' Index order is 0 for serial, 1 for TCP and 2 for USB.
        MBVariable.CnctTypImg(0) = My.Resources.ComCnct
        MBVariable.CnctTypImg(1) = My.Resources.TcpCnct
        MBVariable.CnctTypImg(2) = My.Resources.UsbCnct
        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom
    End Sub

    Private Sub InitProgStsLed()
        Try
            ' Images come in pairs per colour, off at the even index and on at the odd index.
            ReDim MBVariable.PrgStsLedImg(5)
            MBVariable.PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            MBVariable.PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            MBVariable.PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            MBVariable.PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            MBVariable.PrgStsLedImg(4) = My.Resources.RedLedRedOff
            MBVariable.PrgStsLedImg(5) = My.Resources.RedLedRedOn
            TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            ReDim MBVariable.AlrmImg(1)
            MBVariable.AlrmImg(0) = My.Resources.Warn
            MBVariable.AlrmImg(1) = My.Resources.WarnRed
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills CalcShdLbl so that every index from 0 to 164 holds a Label, and those with an
    ''' on-screen reading hold the form's own label.
    ''' </summary>
    Public Sub CrtCalcLbl()
        Try
            For i As Integer = 0 To 164
                CalcShdLbl(i) = New Label
            Next
            CalcShdLbl(0) = Lbl_Mains_Val_V_L1N
            CalcShdLbl(1) = Lbl_Mains_Val_V_L2N
            CalcShdLbl(2) = Lbl_Mains_Val_V_L3N
            CalcShdLbl(3) = Lbl_Gen_Val_V_L1N
            CalcShdLbl(4) = Lbl_Gen_Val_V_L2N
            CalcShdLbl(5) = Lbl_Gen_Val_V_L3N
            CalcShdLbl(6) = Lbl_Mains_Val_V_L12
            CalcShdLbl(7) = Lbl_Mains_Val_V_L21
            CalcShdLbl(8) = Lbl_Mains_Val_V_L31
            CalcShdLbl(9) = Lbl_Gen_Val_V_L12
            CalcShdLbl(10) = Lbl_Gen_Val_V_L21
            CalcShdLbl(11) = Lbl_Gen_Val_V_L31
            CalcShdLbl(12) = Lbl_Mains_Val_A_L1
            CalcShdLbl(13) = Lbl_Mains_Val_A_L2
            CalcShdLbl(14) = Lbl_Mains_Val_A_L3
            CalcShdLbl(15) = Lbl_Gen_Val_A_L1
            CalcShdLbl(16) = Lbl_Gen_Val_A_L2
            CalcShdLbl(17) = Lbl_Gen_Val_A_L3
            CalcShdLbl(18) = Lbl_Mains_Val_A_NCur
            CalcShdLbl(HarmChnIxMax) = Lbl_Gen_Val_A_NCur
            CalcShdLbl(20) = Lbl_Mains_Val_kW_L1
            CalcShdLbl(21) = Lbl_Mains_Val_kW_L2
            CalcShdLbl(22) = Lbl_Mains_Val_kW_L3
            CalcShdLbl(23) = Lbl_Gen_Val_kW_L1
            CalcShdLbl(24) = Lbl_Gen_Val_kW_L2
            CalcShdLbl(25) = Lbl_Gen_Val_kW_L3
            CalcShdLbl(26) = Lbl_Mains_Val_kW_Tot
            CalcShdLbl(27) = Lbl_Gen_Val_kW_Tot
            CalcShdLbl(28) = Lbl_Mains_Val_kVAr_L1
            CalcShdLbl(29) = Lbl_Mains_Val_kVAr_L2
            CalcShdLbl(30) = Lbl_Mains_Val_kVAr_L3
            CalcShdLbl(31) = Lbl_Gen_Val_kVAr_L1
            CalcShdLbl(32) = Lbl_Gen_Val_kVAr_L2
            CalcShdLbl(33) = Lbl_Gen_Val_kVAr_L3
            CalcShdLbl(34) = Lbl_Mains_Val_kVAr_Tot
            CalcShdLbl(35) = Lbl_Gen_Val_kVAr_Tot
            CalcShdLbl(36) = Lbl_Mains_Val_kVA_L1
            CalcShdLbl(37) = Lbl_Mains_Val_kVA_L2
            CalcShdLbl(38) = Lbl_Mains_Val_kVA_L3
            CalcShdLbl(39) = Lbl_Gen_Val_kVA_L1
            CalcShdLbl(40) = Lbl_Gen_Val_kVA_L2
            CalcShdLbl(41) = Lbl_Gen_Val_kVA_L3
            CalcShdLbl(42) = Lbl_Mains_Val_kVA_Tot
            CalcShdLbl(43) = Lbl_Gen_Val_kVA_Tot
            CalcShdLbl(44) = Lbl_Mains_Val_Pf_L1
            CalcShdLbl(45) = Lbl_Mains_Val_Pf_L2
            CalcShdLbl(46) = Lbl_Mains_Val_Pf_L3
            CalcShdLbl(47) = Lbl_Gen_Val_Pf_L1
            CalcShdLbl(48) = Lbl_Gen_Val_Pf_L2
            CalcShdLbl(49) = Lbl_Gen_Val_Pf_L3
            CalcShdLbl(50) = Lbl_Mains_Val_Pf_Tot
            CalcShdLbl(51) = Lbl_Gen_Val_Pf_Tot
            CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA
            CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA
            CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV
            CalcShdLbl(57) = Lbl_Engine_Val_V_BatV
            CalcShdLbl(69) = Lbl_AnIN_Val_IN1
            CalcShdLbl(70) = Lbl_AnIN_Val_IN2
            CalcShdLbl(71) = Lbl_AnIN_Val_IN3
            CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs
            CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp
            CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl
            CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp
            CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp
            CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills CounterShdLbl from 0 to 21 in register order from MBRegAddr.GenRuns; 15 to 19 and 21
    ''' are the counters set at &amp;H2013 to &amp;H2017 and &amp;H2019. Indexes with no label on the
    ''' page keep a placeholder.
    ''' </summary>
    Public Sub CrtCntrLbl()
        For i As Integer = 0 To 21
            CounterShdLbl(i) = New Label
        Next
        CounterShdLbl(0) = Lbl_Cntrs_GensRun_Val
        CounterShdLbl(1) = Lbl_Cntrs_GensCrnk_Val
        CounterShdLbl(3) = Lbl_Cntrs_EngRunHr_Val
        CounterShdLbl(6) = Lbl_Cntrs_GenTotkW_Val
        CounterShdLbl(7) = Lbl_Cntrs_GenTotkVarI_Val
        CounterShdLbl(8) = Lbl_Cntrs_GenTotkVarC_Val
        CounterShdLbl(9) = Lbl_Cntrs_EngSrvToHr1_Val
        CounterShdLbl(10) = Lbl_Cntrs_EngSrvToDay1_Val
        CounterShdLbl(15) = Lbl_Cntrs_MainsTotalKWh_Val
        CounterShdLbl(16) = Lbl_Cntrs_MainsTotalKVArh_Ind_Val
        CounterShdLbl(17) = Lbl_Cntrs_MainsTotalKVArh_Cap_Val
        CounterShdLbl(18) = Lbl_Cntrs_ExportedTotalKWh_Val
        CounterShdLbl(19) = Lbl_Cntrs_FuelCounter_Val
        CounterShdLbl(21) = Lbl_Cntrs_FuelConsumption_Val
    End Sub

    ''' <summary>
    ''' The value labels of the twelve user page rows, each beside its parameter box.
    ''' </summary>
    Public Sub CrtUsrPgLbl()
        Dim UsrPgCmbBx() As ComboBox = {CmbBx_Scd_UsrPg_Prm1, CmbBx_Scd_UsrPg_Prm2, CmbBx_Scd_UsrPg_Prm3, CmbBx_Scd_UsrPg_Prm4, CmbBx_Scd_UsrPg_Prm5, CmbBx_Scd_UsrPg_Prm6,
                                        CmbBx_Scd_UsrPg_Prm7, CmbBx_Scd_UsrPg_Prm8, CmbBx_Scd_UsrPg_Prm9, CmbBx_Scd_UsrPg_Prm10, CmbBx_Scd_UsrPg_Prm11, CmbBx_Scd_UsrPg_Prm12}
        ReDim UsrPgShdLbl(11)
        For i As Integer = 0 To 11
            UsrPgShdLbl(i) = New Label With {.Name = "Lbl_UsrPg_Prm_Val" & (i + 1), .AutoSize = True}
            UsrPgCmbBx(i).Parent.Controls.Add(UsrPgShdLbl(i))
            UsrPgShdLbl(i).Location = New Point(UsrPgCmbBx(i).Right + 10, UsrPgCmbBx(i).Top + 3)
        Next
    End Sub

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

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
                If MBRdRegBuf(0) = &HD702 Or MBRdRegBuf(0) = &HD720 Then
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
                        DeviceType = ConfigEnumrtr.enDeviceType.enD9001D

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
            If False Then MsgBox("MainFrm_D501/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If False Then MsgBox("MainFrm_D500/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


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
            If dbgMsgEnb Then MsgBox("SetAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If dbgMsgEnb Then MsgBox("SetCalcAnLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If dbgMsgEnb Then MsgBox("SetCalcOtherUnit() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reading chosen in each of the twelve user page boxes (through UsrPgSdwLblIx) to
    ''' its value label; an index of -1 shows nothing.
    ''' </summary>
    Public Sub SetUsrPgLbl()
        Try
            For i As Integer = 0 To 11
                If UsrPgSdwLblIx(i) >= 0 Then UsrPgShdLbl(i).Text = CalcShdLbl(UsrPgSdwLblIx(i)).Text Else UsrPgShdLbl(i).Text = ""
            Next
        Catch ex As Exception
            If dbgMsgEnb Then MsgBox("SetUsrPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
                                 Lbl_Cntrs_EngRunHr_Val, Lbl_Cntrs_GenTotkW_Val, Lbl_Cntrs_EngSrvToHr1_Val, Lbl_Cntrs_EngSrvToDay1_Val}
        Dim DstLbl() As Label = {Lbl_GnrlMains_Val_V_L1N, Lbl_GnrlMains_Val_V_L2N, Lbl_GnrlMains_Val_V_L3N, Lbl_GnrlMains_Val_V_L1L2, Lbl_GnrlMains_Val_V_L2L3, Lbl_GnrlMains_Val_V_L3L1,
                                 Lbl_GnrlMains_Val_A_L1, Lbl_GnrlMains_Val_A_L2, Lbl_GnrlMains_Val_A_L3, Lbl_GnrlMains_Val_Hz_NA, Lbl_GnrlMains_Val_kW_Tot, Lbl_GnrlMains_Val_kVAr_Tot, Lbl_GnrlMains_Val_kVA_Tot, Lbl_GnrlMains_Val_Pf_Tot,
                                 Lbl_GnrlGens_Val_V_L1N, Lbl_GnrlGens_Val_V_L2N, Lbl_GnrlGens_Val_V_L3N, Lbl_GnrlGens_Val_V_L1L2, Lbl_GnrlGens_Val_V_L2L3, Lbl_GnrlGens_Val_V_L3L1,
                                 Lbl_GnrlGens_Val_A_L1, Lbl_GnrlGens_Val_A_L2, Lbl_GnrlGens_Val_A_L3, Lbl_GnrlGens_Val_Hz_NA, Lbl_GnrlGens_Val_kW_Tot, Lbl_GnrlGens_Val_kVAr_Tot, Lbl_GnrlGens_Val_kVA_Tot, Lbl_GnrlGens_Val_Pf_Tot,
                                 Lbl_GnrlEng_Val_V_BatV, Lbl_GnrlEng_Val_Rpm_EngSpd, Lbl_GnrlEng_Val_Bar_OilPrs, Lbl_GnrlEng_Val_C_EngTemp, Lbl_GnrlEng_Val_C_OilTemp, Lbl_GnrlEng_Val_Prc_FlLvl,
                                 Lbl_GnrlEng_Val_RunHrs, Lbl_GnrlGens_Val_TotkWh, Lbl_GnrlEng_Val_HrsSrv1, Lbl_GnrlEng_Val_DaySrv1}
        Try
            For i As Integer = 0 To DstLbl.Length - 1
                DstLbl(i).Text = SrcLbl(i).Text
            Next
            Lbl_Gnrl_Alarm_Val.Text = Lbl_Alarm_Val_ShtDwn.Text & Lbl_Alarm_Val_LdDmp.Text & Lbl_Alarm_Val_Wrn.Text
        Catch ex As Exception
            If dbgMsgEnb Then MsgBox("SetGnrlPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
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

End Class
End Namespace
