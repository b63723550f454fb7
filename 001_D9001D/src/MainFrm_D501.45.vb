Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const dbgMsgEnb As Boolean = False
    Private Const MBDebug As Boolean = False
    Private Const bool_PrintExceptions As Boolean = False
    Private Const eeDebugMode As Boolean = False

    ' GetLastTenEvent's parFct bits: a previous page of events exists / the current page alone holds
    ' the records asked for.
    Private Const GEVT_MlPg As Byte = 1
    Private Const GEVT_SgEvnt As Byte = 2

    Dim passForm As New PassFrm
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public MainTabIx As Integer
    Dim BSET As UShort()
    Private BCLR() As UInt16
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Private FileSaveTime As DateTime
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public UsrPgSdwLblIx() As Integer
    Private UsrPgShdLbl() As Label
    Private DeviceTypNm() As String
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Public Const MaxEventNum As Integer = 400      'Scheduled Event Row Number
    Public EvntReadBuf() As UInt16
    Public LastEventIx As Integer
    Public RdEvntNum As UInt16
    Public DeviceIsWriteable As Boolean 'Flag to check whether the Device is a Write or Read only device
    Public GlobalUserOutputState As UInt16
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ModbusMasterActiveIx As Int32

    ' The requests HandleRequest serves, in its order.
    Private Enum Requests
        ChngHarmChn = 0
        ScnTab = 1
        ReadFrmDev = 2
        ReadFrmFile = 3
        WriteToDevice = 4
        WriteToFile = 5
        ResetCounter = 6
        EventRead = 7
        EventWrite = 8
        SetDevTime = 9
        SetBootMode = 10
        CommuConnect = 11
        SimulateButton = 12
        SetMainsCounter = 13
        LngReadFromDev = 14
        LngWriteToFile = 15
        UploadLng = 16
        UploadUsrPg = 17
    End Enum

    ' The language menu's requests, under the names its handlers use.
    Private Enum RequestState
        RdTempLng = Requests.LngReadFromDev
        WriteTmpLngToFile = Requests.LngWriteToFile
        WrTempLng = Requests.UploadLng
    End Enum

    ' Rows of GensVoltLimLblSet and GensFrqLimLblSet.
    Private Enum eGensVoltFrqLim
        LowShld = 0
        LowWrn = 1
        HighWrn = 2
        HighShld = 3
    End Enum

    ' Rows of MainsFrqLimLblSet.
    Private Enum eMainsFrqLim
        Low = 0
        High = 1
    End Enum

    Public Sub New()
        MBVariable.AllEvntEnb = False    'the designer sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    ''' <summary>
    ''' Buffers, sized from the loops and register counts that index them, configuration records with
    ''' their defaults until a device or a file fills them, and the charts' area, series and title.
    ''' </summary>
    Private Sub InitBuffers()
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(19), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300"}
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
    ''' The three senders' function and second-unit labels on the analog input page.
    ''' </summary>
    Public Sub CrtAnINLbl()
        AnINFncShdLbl = {Lbl_AnIN_Fnc_IN1, Lbl_AnIN_Fnc_IN2, Lbl_AnIN_Fnc_IN3}
        AnINScndValShdLbl = {Lbl_AnIN_Val2_IN1, Lbl_AnIN_Val2_IN2, Lbl_AnIN_Val2_IN3}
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
        CounterShdLbl(20) = Lbl_Cntrs_FuelConsumptionEcu_Val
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

End Class
End Namespace
