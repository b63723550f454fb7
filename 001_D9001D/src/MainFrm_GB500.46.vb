Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ' Members the sibling windows (MainFrm_D500LiteMK2, MainFrm_D500) each hold for themselves.
    Public AlarmIxTbl(,) As UShort
    Private BCLR() As UInt16
    Dim BSET As UShort()
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Private Const CoefPhNTPhPh As Double = 1.732
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public DelayCount As Integer
    Public DigINNo As Byte
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOUTNo As Byte
    Public DigOut_ScadaData_Initialized_state As Boolean
    Public GlobalUserOutputState As UInt16
    Public HarmChnChck As Boolean
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Public Const HarmChnIxMax As Integer = 19
    Public MainTabIx As Integer
    Private ModbusMasterActiveIx As Int32
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public PollCancel As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean
    Public ScanModeActive As Boolean
    Public ScopeDataEnable As Boolean
    Public SndMaxValBuf() As Short
    Public SndMinValBuf() As Short ' Minimum Allowed Value For The Each Send Index
    Public SndPgIx As Integer = 0
    Public SndTable(,,) As Short
    Private THDChrtTtlStr As String
    Public UsrPgSdwLblIx() As Integer
    Dim passForm As New PassFrm
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Private UsrPgShdLbl() As Label
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label
    Public CounterData() As Int64
    Public CntrsEngSrvVisual() As Boolean
    Public ScdRdBuffer() As Int32
    Public ScopeData() As Integer '[0-99]
    Public InCnfgPar() As UInt16 '[0-44]
    Public SndCnfgPar() As UInt16
    Public SndINNo As Byte
    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table
    Public OutCnfgStrTbl() As String 'Digital Output Config String Table
    Public SndCnfgStrTbl(,) As String 'Senders Config String Table
    Public SndUntStrTbl() As String ' Senders Unit Table
    Public SndScndUntStrTbl() As String
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public DevicePswrdBuf() As UInt16
    Public isGSMOverScada As Boolean

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const AppDebug As Boolean = False
    Private Const DEBUG_ENBL As Boolean = False
    Private Const MainLogExcpCnfg As Boolean = False
    Private Const MenuDebugChck As Boolean = False
    Private Const MsgBxOnOff As Boolean = False
    Private Const Project_Debug_Status_Flg As Boolean = False
    Private Const diagMainMsg As Integer = 0

    ' Request codes of HandleRequest, by the names the callers use (the file button's read is the
    ' read from a file, 3, as its write is the write to a file, 5).
    Private Enum enuRequesttoCom
        ReadAllConfig = 3
        WriteConfig = 4
        WrSimulationButton = 12
    End Enum
    Private Enum MBCntrlReq
        SetCounters = 13
        UserOutput = 17
    End Enum

    ' Results of the device read and write functions: 1 when the request was answered.
    Private Enum enuReadWriteRtn
        ReadWriteSuccessful = 1
    End Enum

    ' SlctMainTab index of the scada view.
    Private Enum enuSelectTab
        ScadaRefTabIx = 0
    End Enum

    ' Counter registers, as the sibling windows write them.
    Private Enum CountersRegsAddr
        ENGINERUNHOURS_L = &HC00
        ENGINERUNHOURS = &H2005
        MAINSKWH = &H2013
        MAINSKVARHIND = &H2014
        MAINSKVARHCAP = &H2015
        EXPORTEDKWH = &H2016
        FUELFILLINGCOUNTER = &H2017
        ENGINERUNHOURS_SET = &H2018
        FUELCONSUMPTION_L = &H2019
    End Enum

    ' DigINParam indexes of the eight inputs, as GetPageStdInConfig writes them.
    Private Enum OLD_ENUM
        Const_DigIn01 = 0
        Const_DigIn02
        Const_DigIn03
        Const_DigIn04
        Const_DigIn05
        Const_DigIn06
        Const_DigIn07
        Const_DigIn08
    End Enum

    ' Slots of MBVariable.GensetMultiLoadParameters, in the order SetPageEngConfig fills them.
    Private Enum GensetMultiLoadParameters_Idx
        CnfgLoadSpdTrsh = 0
        CnfgLoadMinContGS
        CnfgLoadMaxDGS
        CnfgLoadMinStdByGS
        CnfgLoadDlyStart
        CnfgNbhLowerLimit
        CnfgNbhUpperLimit
        CnfgNbClock
        CnfgLoadBalanceDlyStop
        CnfgNbhPerCtrDlyStop
        CnfgMLGSBazica
    End Enum

    ' Word indexes into the engine, electrical and program SRegParam tables and bit numbers in
    ' their BitParam words, as GetPageEngineConfig writes them.
    Private Enum ECU_CnfgEngBitParam
        BitParam0 = 0
    End Enum
    Private Enum ECU_CnfgPrgBitParam
        BitParam0 = 0
    End Enum
    Private Enum ECU_CnfgEngSRegParam
        Cnfg_RPM1 = 0
        Cnfg_RPM2 = 1
        Cnfg_WrnLLim_RPM = 2
        Cnfg_ShtDwnLLim_RPM = 3
        Cnfg_WrnHLim_RPM = 4
        Cnfg_ShtDwnHLim_RPM = 5
        Cnfg_FlTmr = 6
        Cnfg_RpmFail_Tmr = 6
        Cnfg_Ovr_SpdOvrSht = 7
        Cnfg_LosSgnl_AlrmLvl = 8
        Cnfg_LosSgnlDly_Mpu = 9
        Cnfg_VFlWrn_Chrg = 10
        Cnfg_VFlShtDwn_Chrg = 11
        Cnfg_VFlDly_Chrg = 12
        Cnfg_HTTemp = 13
        Cnfg_FlWait_Tmr = 14
        Cnfg_Prht_Tmr = 15
        Cnfg_Crnk_Tmr = 16
        Cnfg_RestTmr_Crnk = 17
        Cnfg_WtSqCrnk_Tmr = 17
        Cnfg_EngHt_Tmr = 18
        Cnfg_HtMth = 19
        Cnfg_ColDwn_Tmr = 20
        Cnfg_StpSlnd_Tmr = 21
        Cnfg_StrtNum = 22
        Cnfg_Chk_Tmr = 23
        Cnfg_IdlSpd_Tmr = 24
        Cnfg_IdlHldOf_Tmr = 25
        Cnfg_GsSlnd_Tmr = 26
        Cnfg_Vlt_CrnkCt = 27
        Cnfg_Frq_CrnkCt = 28
        Cnfg_Rpm_CrnkCt = 29
        Cnfg_ChrgVlt_CrnkCt = 30
        Cnfg_DlyOilPrs_CrnkC = 31
        Cnfg_Vlm_Tnk = 32
        Cnfg_Hrly_Cnsmp = 33
        Cnfg_TOn_Colr = 36
        Cnfg_TOf_Colr = 37
        Cnfg_TOn_Htr = 40
        Cnfg_TOf_Htr = 41
        Cnfg_ColFnOvrRn_Tmr = 44
        Cnfg_OvrRnTmr_Fan = 44
        Cnfg_FnTOn_Cnpy = 46
        Cnfg_FnTOf_Cnpy = 47
        Cnfg_FnTOn_Amb = 50
        Cnfg_FnTOf_Amb = 51
        Cnfg_HrTnc_Srv1 = 54
        Cnfg_MtTnc_Srv1 = 55
        Cnfg_AlrmL_Srv1 = 56
        Cnfg_HrTnc_Srv2 = 57
        Cnfg_MtTnc_Srv2 = 58
        Cnfg_AlrmL_Srv2 = 59
        Cnfg_HrTnc_Srv3 = 60
        Cnfg_MtTnc_Srv3 = 61
        Cnfg_AlrmL_Srv3 = 62
        Cnfg_EngBrnd_J1939 = 63
        Cnfg_EcuTyp_J1939 = 64
        Cnfg_SpdAdj_J1939 = 65
        Cnfg_HAirWrn_J1939 = 66
        Cnfg_HAirShd_J1939 = 67
        Cnfg_LColWrn_J1939 = 68
        Cnfg_LColShd_J1939 = 69
        Cnfg_Engine_BatChrgVlt = 70
        Cnfg_Engine_BatChrgTmr = 71
        Cnfg_FillOutTmr = 72
        Cnfg_LoadSpdTrsh = 73
        Cnfg_LoadMinContGS = 74
        Cnfg_LoadMaxDGS = 75
        Cnfg_LoadMinStdByGS = 76
        Cnfg_LoadDlyStart = 77
        Cnfg_NbhLowerLimit = 78
        Cnfg_NbhUpperLimit = 79
        Cnfg_NbClock = 80
        Cnfg_LoadBalanceDlyStop = 81
        Cnfg_NbhPerCtrDlyStop = 82
        Cnfg_MLGSBazica = 83
        Cnfg_IdlSpdStop_Tmr = 84
        Cnfg_StrtReqTmOut_Tmr = 85
        Cnfg_MsgDly_J1939 = 86
        Cnfg_SpeedAbs_J1939 = 87
        Cnfg_Crnk_OilPumpStpPres = 88
        Cnfg_SPNMask_J1939 = 89
        Cnfg_FMIMask_J1939 = 90
    End Enum
    Private Enum ECU_CnfgElcSRegParam
        Cnfg_WrnLVLim_Bat = 22
        Cnfg_ShtDwnLVLim_Bat = 23
        Cnfg_WrnHVLim_Bat = 24
        Cnfg_ShtDwnHVLim_Bat = 25
        Cnfg_BatVltFail_Tmr = 26
        Cnfg_VFlTmr_Bat = 26
    End Enum
    Private Enum ECU_CnfgPrgSRegParam
        Cnfg_PolNum = 22
        Cnfg_CrnkThtCnt = 23
        Cnfg_LLim_Pmp = 25
        Cnfg_HLim_Pmp = 26
    End Enum
    Private Enum ECU_CnfgEngBitParam0
        Cnf_CanEnbl = 2
        Cnfg_HAir_J1939_AlrmL = 3
        Cnfg_LCol_J1939_AlrmL = 4
        Cnfg_LosSgnl_Chck = 5
        Cnfg_CanDisableMainSpd = 10
    End Enum
    Private Enum ECU_CnfgEngBitParam1
        Cnfg_CrnkCtWOilPrs = 0
        Cnfg_ChrgVltBitInp = 1
        Cnfg_Rst_Srv1 = 7
        Cnfg_Rst_Srv2 = 8
        Cnfg_Rst_Srv3 = 9
    End Enum
    Private Enum ECU_CnfgPrgBitParam0
        FlyWhelFtq = 10
        Cnfg_Eng_Srv_Opt_MntDone = 12
    End Enum


    Public Sub New()
        MBVariable.AllEvntEnb = False   ' Main_Load enables the events once the pages are set up
        InitializeComponent()
        ' Buffers, sized from the loops and register counts that index them, as the sibling windows.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(41), ScopeData(99), CounterData(19), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300"}
        ' The inputs, senders and outputs this window's pages hold.
        DigINNo = 8 : SndINNo = 3 : DigOUTNo = 8
        ScadaInputControlArry = New List(Of Control) : ScadaInputControlState = New List(Of Control)
        ScadaOutputControlArry = New List(Of Control) : ScadaOutputControlState = New List(Of Control)
        AlarmsStringForOutPuts = New List(Of String)
        ' Configuration records, holding their default parameters until a device or a file fills them.
        CnfgPrgPrm = New ConfigStrctr.CnfPrmStrctr(True) : CnfgElcPrm = New ConfigStrctr.ElcPrmStrctr(True) : CnfgEngPrm = New ConfigStrctr.EngPrmStrctr(True)
        CnfgExtrPrm = New ConfigStrctr.ExtraPrmStrctr(True) : CnfgIOPrm = New ConfigStrctr.DIOPrmStrctr(True) : CnfgCommPrm = New ConfigStrctr.CommPrmStrctr(True)
        CnfgSnd01Prm = New ConfigStrctr.Snd01PrmStrctr(True) : CnfgSnd23Prm = New ConfigStrctr.Snd23PrmStrctr(True) : CnfgSnd45Prm = New ConfigStrctr.Snd45PrmStrctr(True)
        CnfgSnd67Prm = New ConfigStrctr.Snd67PrmStrctr(True) : CnfgSynPrm = New ConfigStrctr.SynPrmStrctr(True) : CnfgCalibPrm = New ConfigStrctr.CalibCoeffsStrctr(True)
        CnfgInStr1Prm = New ConfigStrctr.InStrPrm1Strctr(True) : CnfgInStr2Prm = New ConfigStrctr.InStrPrm2Strctr(True) : CnfgInStr3Prm = New ConfigStrctr.InStrPrm3Strctr(True)
        CnfgInStr4Prm = New ConfigStrctr.InStrPrm4Strctr(True)
        ' The scope drawing code rewrites the 100 samples the series holds (the plain layout gives the harmonic series its 32).
        For n As Integer = 0 To 99
            ScopeChart.Series(0).Points.AddXY(n, 0)
        Next
    End Sub

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    ' The connection-type images of the status strip, as the sibling windows load them.
    Private Sub InitConImage()
        CnctTypImg = New Bitmap(2) {}
        CnctTypImg(0) = My.Resources.ComCnct
        CnctTypImg(1) = My.Resources.TcpCnct
        CnctTypImg(2) = My.Resources.UsbCnct
        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom
    End Sub

    ' The status strip's LED images, as the sibling windows load them: even indices off, odd on.
    Private Sub InitProgStsLed()
        Try
            PrgStsLedImg = New Bitmap(5) {}
            PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            PrgStsLedImg(4) = My.Resources.RedLedRedOff
            PrgStsLedImg(5) = My.Resources.RedLedRedOn
            TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
        Catch ex As Exception
        End Try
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
    ''' The three senders' function and second-unit labels on the analog input page.
    ''' </summary>
    Public Sub CrtAnINLbl()
        AnINFncShdLbl = {Lbl_AnIN_Fnc_IN1, Lbl_AnIN_Fnc_IN2, Lbl_AnIN_Fnc_IN3}
        AnINScndValShdLbl = {Lbl_AnIN_Val2_IN1, Lbl_AnIN_Val2_IN2, Lbl_AnIN_Val2_IN3}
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
            If AppDebug Then MsgBox("SetAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If AppDebug Then MsgBox("SetCalcAnLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If AppDebug Then MsgBox("SetCalcOtherUnit() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' The twelve value labels of the user page, in the order of its combo boxes.
    ''' </summary>
    Public Sub CrtUsrPgLbl()
        UsrPgShdLbl = {Lbl_UsrPg_Prm_Val1, Lbl_UsrPg_Prm_Val2, Lbl_UsrPg_Prm_Val3, Lbl_UsrPg_Prm_Val4, Lbl_UsrPg_Prm_Val5, Lbl_UsrPg_Prm_Val6,
                       Lbl_UsrPg_Prm_Val7, Lbl_UsrPg_Prm_Val8, Lbl_UsrPg_Prm_Val9, Lbl_UsrPg_Prm_Val10, Lbl_UsrPg_Prm_Val11, Lbl_UsrPg_Prm_Val12}
    End Sub

    ''' <summary>
    ''' Copies the reading chosen in each of the twelve user page combo boxes (through
    ''' UsrPgSdwLblIx) to its value label; an index of -1 shows nothing.
    ''' </summary>
    Public Sub SetUsrPgLbl()
        Try
            For i As Integer = 0 To 11
                If UsrPgSdwLblIx(i) >= 0 Then UsrPgShdLbl(i).Text = CalcShdLbl(UsrPgSdwLblIx(i)).Text Else UsrPgShdLbl(i).Text = ""
            Next
        Catch ex As Exception
            If AppDebug Then MsgBox("SetUsrPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If AppDebug Then MsgBox("SetGnrlPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>

End Class
End Namespace
