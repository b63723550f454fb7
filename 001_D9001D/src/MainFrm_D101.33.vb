Imports System.IO
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ' The members the sibling windows each hold for themselves and this window's pieces use
    ' without holding: buffers, paths, timers, request codes, debug switches.
    Private Const B_MSG As Boolean = False
    Private Const LogDebug As Boolean = False
    Private Const DebugOn As Boolean = False
    Private Const DebugBreakpoint As Boolean = False
    Private Const isDebug As Boolean = False
    ' The event save dialog's filter lists the .csv files first.
    Private Const FltrCSV As Integer = 1
    ' A sender curve holds 16 points, as CompareSender's callers in the sibling windows name it.
    Private Const NO_OF_IN_VALUES As Integer = 16
    ' The flash write status word the language upload polls (CheckIAP_Status), one register.
    Private Const IAP_StatusAddr As UShort = &H2975US
    Private Const IAP_StatusRdNum As Byte = 1
    Private Const CoefPhNTPhPh As Double = 1.732

    ' RequestType's values as the window's buttons set them and HandleRequest dispatches them.
    Private Enum CommRqstMode
        ChngHarmChn = 0
        GenSet = 1
        ReadDevice = 2
        ReadFile = 3
        WriteDevice = 4
        WriteFile = 5
        CounterReset = 6
        EventRead = 7
        EventWriteToFile = 8
        SetDevTime = 9
        SetBootMode = 10
        OpenLinkFrame = 11
        Smltr_Cntrl = 12
        WriteMainsCounters = 13
        LngReadFromDevice = 14
        LngWriteToFile = 15
        LngWriteToDevice = 16
        UsrPgOutput = 17
    End Enum
    ' The sender chart's curve kinds, the rows of its caption table.
    Private Enum TypEnum
        Press = 0
        Temp = 1
        Precent = 2
    End Enum
    Private Enum MainTabEnum
        ScadaMainTab = 0
        ConfigMainTab = 1
    End Enum

    Private BCLR() As UInt16
    Public PollStatus As Boolean
    Dim THDChrtSclIx As Int32
    Private THDChrtTtlStr As String
    Private EvntRcrdPathStr As String
    Dim LangFilePathStr As String
    Public UsrPgPrmIxBuf() As Int32
    Public UsrPgSdwLblIx() As Integer
    Public isGSMOverScada As Boolean
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Dim CounterSetVal As UInt32
    Dim CounterSetAddr As UInt16
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public AlarmsStringForOutPuts As New List(Of String)
    Public SndTable(,,) As Short
    Public SndMaxValBuf() As Short
    Public SndMinValBuf() As Short
    Private ModbusMasterActiveIx As Int32
    Private ComFunc As New CommonFunctions
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Public ScdRdBuffer() As Int32
    Public DigINNo As Byte
    Public DigOUTNo As Byte
    Public DigINSts() As UInt16
    Public DigOUTSts() As UInt16
    Public OutCnfgPar() As UInt16
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean
    Public AlarmIxTbl(,) As UInt16
    Public HarmChnIxOnDev As Integer
    Public CounterData() As Int64
    Public CntrsEngSrvVisual() As Boolean
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean

    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim flag As Boolean = False

        Dim fs As FileStream = Nothing
        Try
            ' File layout is three UInt16 header words, then the data words, then one UInt32
            ' checksum.
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim r As New BinaryReader(fs)
            Dim Chck32BitSum As Integer = 0
            Dim Chck16BitVal As UInt16 = 0
            Dim Chck32TypVal As Integer = 0
            Dim PrmSize As Integer = getPrmFileLength(CInt(fs.Length))

            ' Files shorter than 3844 bytes are rejected without reading anything. A file that
            ' passes this but ends early throws EndOfStreamException, and the Catch handles it.
            If (fs.Length >= 3844) Then
                For i = 0 To 2
                    Chck16BitVal = r.ReadUInt16
                    Chck32BitSum += Chck16BitVal
                    ' PrmTypInfo is filled as it is read and cleared again on every failure path,
                    ' so it is only left set after a good checksum.
                    PrmTypInfo(i) = Chck16BitVal
                Next
                ' PrmSize / 2 is a floating division and CInt rounds. A PrmSize of 4096 gives
                ' indices 0 to 2047, which is 2048 words and the same count that PrmtrsSaveToPrm
                ' writes. DataBuf must hold that many entries, or the exception path returns
                ' False.
                For i = 0 To CInt(PrmSize / 2 - 1)
                    Chck16BitVal = r.ReadUInt16
                    Chck32BitSum += Chck16BitVal
                    ' DataBuf is filled before the checksum is compared. On a mismatch it still
                    ' holds the file's words, so callers must not use it when the result is False.
                    DataBuf(i) = Chck16BitVal
                Next
                ' The checksum is the plain sum of every UInt16 word, the three header words
                ' included, kept in an Integer. With 2051 words the sum is at most 2051 × 65535 =
                ' 134,412,285, so it stays positive and fits, and Convert.ToUInt32 does not throw.
                If (r.ReadUInt32 = Convert.ToUInt32(Chck32BitSum And &HFFFFFFFF)) Then
                    flag = True
                Else
                    flag = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                flag = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            r.Close()
            fs.Close()

        Catch ex As Exception

            MsgBox(languageDict("ParametersLoadFromFile") & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try

        Return flag

    End Function

    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim flag As Boolean = False
        Dim fs As FileStream = Nothing
        Dim r As BinaryWriter
        Dim Chck32BitSum As Integer = 0

        Try

            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            r = New BinaryWriter(fs)

            Chck32BitSum = 0

            For i = 0 To 2
                Chck32BitSum += PrmTypInfo(i)
                r.Write(PrmTypInfo(i))
            Next
            ' This writes 6 + 4096 + 4 = 4106 bytes in the same order the loader reads them.
            ' DataBuf needs at least 2048 entries.
            For i = 0 To 2047
                Chck32BitSum += DataBuf(i)
                r.Write(DataBuf(i))
            Next
            r.Write(Convert.ToUInt32(Chck32BitSum And &HFFFFFFFF))

            r.Close()
            fs.Close()

        Catch ex As Exception
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    Private Sub GetAllPageCnfgData()
        ' One Try covers every step, so an exception skips all the steps after it. The message
        ' appears only when DgbMsgEnbl is set.
        Try

            GetPageModuleConfig()   'loads module's config. parameter  on all pages
            GetPageGensConfig()     'loads Gens's config. parameter    on all pages
            GetPageMainsConfig()    'loads Mains's config. parameter   on all pages
            GetPageEngineConfig()    'loads Engine's config. parameter   on all pages
            GetPageCommConfig()  'loads Comm's config. parameter  on all pages
            GetPageStdInConfig()    'loads Std-In's config. parameter      on all pages
            GetPageStdOutConfig() 'loads Std-Out's config. parameter       on all pages
            GetPageSnd1Config() 'loads Snd1's config. parameter      on all pages
            GetPageSnd2Config() 'loads Snd2's config. parameter      on all pages
            GetPageSnd3Config() 'loads Snd3's config. parameter      on all pages

            InitGetCnfgPrgPrm() 'initializes prg parameter  to new received data
            InitGetCnfgElcPrm() 'initializes elc parameter  to new received data
            InitGetCnfgEngPrm() 'initializes eng parameter  to new received data
            InitGetCnfgExtrPrm() 'initializes extr parameter  to new received data

            InitGetCnfgIOPrm()  'initializes io parameter  to new received data
            InitGetCnfgSnd01Prm()   'initializes snd01 parameter  to new received data
            InitGetCnfgSnd23Prm()   'initializes snd23 parameter  to new received data
            InitGetCnfgSnd45Prm()   'initializes snd45 parameter  to new received data
            InitGetCnfgSnd67Prm()   'initializes snd67 parameter  to new received data
            InitGetCnfgCommPrm()  'initializes comm parameter  to new received data

            InitGetCnfgSynPrm() 'initializes syn parameter  to new received data
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()

        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub GetDevConStatus()
        Try

            ' Convert.ToByte and CType to Byte round the Decimal and throw above 255. A throw
            ' leaves the earlier fields updated and the later ones unchanged.
            DevConStatus.SlvAddrs = Convert.ToByte(NumUpDwn_Cnfg_ModBusAdr.Value)
            DevConStatus.MbTcpPort = Convert.ToInt32(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
            DevConStatus.NetworkIp(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
            DevConStatus.NetworkIp(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
            DevConStatus.NetworkIp(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)

            DevConStatus.GateWayIp(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
            DevConStatus.GateWayIp(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
            DevConStatus.GateWayIp(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
            DevConStatus.GateWayIp(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)

            DevConStatus.SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
            DevConStatus.SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
            DevConStatus.SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
            DevConStatus.SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)

            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Function GetDeviceCnfgAllFrmFile() As Int32
        ' Every step runs even after an earlier one returns a nonzero count. The caller gets the
        ' total of all counts.
        Dim ErrCnt As Integer = 0
        ErrCnt += InitSetCnfgPrgPrm()      'initializes prg parameter
        ErrCnt += InitSetCnfgElcPrm()      'initializes elc parameter
        ErrCnt += InitSetCnfgEngPrm()      'initializes eng parameter
        ErrCnt += InitSetCnfgExtrPrm()     'initializes extr parameter
        ErrCnt += InitSetCnfgIOPrm()       'initializes io parameter
        ErrCnt += InitSetCnfgSnd01Prm()    'initializes snd01 parameter
        ErrCnt += InitSetCnfgSnd23Prm()    'initializes snd23 parameter
        ErrCnt += InitSetCnfgSnd45Prm()    'initializes snd45 parameter
        ErrCnt += InitSetCnfgSnd67Prm()    'initializes snd67 parameter
        ErrCnt += InitSetCnfgCommPrm()     'initializes comm parameter
        ErrCnt += InitSetCnfgSynPrm()      'initializes syncr parameter
        ErrCnt += InitSetCnfgInStr1Prm()
        ErrCnt += InitSetCnfgInStr2Prm()
        ErrCnt += InitSetCnfgInStr3Prm()
        ErrCnt += InitSetCnfgInStr4Prm()

        Return ErrCnt
    End Function

    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            ' 1 bar is 14.503795 psi, so 2.0 bar gives 29.0 psi.
            Return Val * 14.503795
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0.0
    End Function

    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            ' 100 °C gives 212 °F, and -40 gives -40.
            Return Val * 1.8 + 32.0
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0.0
    End Function

    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Int32) As String

        Try
            Dim EngStr As String = ""

            ' The type indices match SetUnitLblStr: 0 is pressure, 1 is temperature, and 2 is a
            ' percentage with no second unit. Any other index returns an empty string.
            Select Case TypIx
                Case 0
                    EngStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    EngStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    EngStr = "---"
            End Select

            Return EngStr
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return "???"
    End Function

    Private Function SetUnitLblStr(ByVal TypIx As Int32) As String()
        Try
            Dim Str(1) As String
            ' Str(0) is the stored unit and Str(1) is the converted unit shown beside it. For a
            ' percentage the second label is a single space.
            Select Case TypIx
                Case 0
                    Str(0) = "Bar" : Str(1) = "Psi"
                Case 1
                    Str(0) = "°C" : Str(1) = "°F"
                Case 2
                    Str(0) = "%" : Str(1) = " "
                Case Else
                    Str(0) = "---" : Str(1) = "---"
            End Select

            Return Str
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return New String() {"???", "???"}
    End Function

    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short

        Try
            Dim SouSalModIx As Int32 = SndIx
            Dim ModCnt As Integer
            Dim MaxVal As Int16

            MaxVal = 0
            ' Only column 1 of the 16 rows for this sender is scanned. Starting from 0 means an
            ' all-negative column still yields 0 before the floor is applied.
            For ModCnt = 0 To 15
                If (ValBuf(SouSalModIx, ModCnt, 1) > MaxVal) Then
                    MaxVal = ValBuf(SouSalModIx, ModCnt, 1)
                End If
            Next
            ' The result must stay at least 3 above the sender's minimum, or at least 3 when that
            ' minimum is not negative. With a minimum of -20 the floor is -17, which becomes -19
            ' after the headroom step.
            If SndMinValBuf(SouSalModIx) < 0 Then
                If (MaxVal < (SndMinValBuf(SouSalModIx) + 3)) Then MaxVal = CShort(SndMinValBuf(SouSalModIx) + 3)
            Else
                If (MaxVal < 3) Then MaxVal = 3
            End If
            ' This adds 10% headroom, rounded to the nearest Short. A largest value of 50 gives
            ' 55, and the floor of 3 stays 3 (3.3 rounds down). A largest value above 29788
            ' is held at Short.MaxValue.
            MaxVal = CShort(Math.Min(110 * MaxVal / 100.0, Short.MaxValue))
            Return MaxVal
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 3
    End Function

    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short

        Try
            Dim SouSalModIx As Int32 = SndIx
            Dim ModCnt As Integer
            Dim MinVal As Int16

            MinVal = 0
            For ModCnt = 0 To 15
                If (ValBuf(SouSalModIx, ModCnt, 1) < MinVal) Then
                    MinVal = ValBuf(SouSalModIx, ModCnt, 1)
                End If
            Next

            ' The result is never above 0. A negative minimum is pushed 10% further down: -20
            ' gives -22, and -15 gives -16.5, which rounds to -16.
            If (MinVal >= 0) Then
                MinVal = 0
            Else
                MinVal = CShort(110 * MinVal / 100.0)
            End If

            Return MinVal
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)

        Dim NomData1 As Decimal() = NomValSet(0)
        Dim NomData2 As Decimal() = NomValSet(1)
        Dim NomData3 As Decimal() = NomValSet(2)

        Dim NomVal1 As Decimal = NomData1(2)
        Dim NomVal2 As Decimal = NomData2(2)
        Dim NomVal3 As Decimal = NomData3(2)

        Dim tmp As Decimal

        ' Rows 0 to 3 refresh one limit each, 255 refreshes all four, and any other value changes
        ' nothing. The three label columns follow nominal sets 0, 1 and 2.
        Select Case RowIx
            Case 0
                ' Limit = nominal rpm × (1 + percent / 100). For example, 1500 rpm at -10 gives
                ' 1350, and 1800 rpm at +12 gives 2016. The label shows it rounded to whole rpm.
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 1
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 2
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 3
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 255
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)

                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)

                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)

                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
        End Select

    End Sub

    Private Sub RfrshDisplydVal()

        Dim tmp As Decimal = 0D

        tmp = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", tmp)

        tmp = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", tmp)

        ' Displayed values are the parameter times the transformer ratio. For example, 230 V with
        ' a ratio of 2 shows 460.0.
        tmp = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", tmp)

        tmp = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", tmp)

    End Sub

    Private Function NomValSet(ByVal Slct As Integer) As Decimal()

        Dim Val(2) As Decimal

        ' This returns voltage, frequency and rpm in that order. Callers read index 2 for rpm. A
        ' Slct outside 0 to 2 returns all zeros.
        Select Case Slct
            Case 0
                Val(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                Val(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                Val(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                Val(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                Val(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                Val(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select

        Return Val

    End Function

    ''' <summary>
    ''' Unpacks the read block at 1536 into DigIN37Str..DigIN44Str and the DNS fields, using the
    ''' same layout as the packing functions. Returns 1 on success and 0 otherwise.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Try

            Dim ix As Integer
            Dim ixBase As Integer

            InitSetCnfgInStr4Prm = 0

            ixBase = 1536

            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(ixBase + 0)
            ' The mark and the checksum are copied before the mark is tested, so they change even
            ' when the block turns out to be unmarked.
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(ixBase + 1)

            ' On an unmarked block every string field keeps its previous contents and the function
            ' returns 0.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then

                Exit Function

            End If

            For ix = 0 To 9

                ' Each target array needs at least 21 elements (indices 0..20). A shorter one
                ' throws, and the fields filled so far stay changed.
                CnfgInStr4Prm.DigIN37Str(ix * 2) = MBVariable.MBRdRegBuf(ixBase + 2 + ix) And &HFF
                CnfgInStr4Prm.DigIN37Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 2 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN38Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 13 + ix)) And &HFF
                CnfgInStr4Prm.DigIN38Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 13 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN39Str(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 23 + ix)) And &HFF
                CnfgInStr4Prm.DigIN39Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 23 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN40Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 34 + ix)) And &HFF
                CnfgInStr4Prm.DigIN40Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 34 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN41Str(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 44 + ix)) And &HFF
                CnfgInStr4Prm.DigIN41Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 44 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN42Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 55 + ix)) And &HFF
                CnfgInStr4Prm.DigIN42Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 55 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN43Str(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 65 + ix)) And &HFF
                CnfgInStr4Prm.DigIN43Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 65 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN44Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 76 + ix)) And &HFF
                CnfgInStr4Prm.DigIN44Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 76 + ix) >> 8) And &HFF

                ' The DNS settings use the same 21-byte string layout as the input labels. They
                ' occupy the last two pairs (registers 86..127).
                CnfgInStr4Prm.DNSIpConfAddress(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 86 + ix)) And &HFF
                CnfgInStr4Prm.DNSIpConfAddress(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 86 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 97 + ix)) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 97 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DNSDomainName(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 107 + ix)) And &HFF
                CnfgInStr4Prm.DNSDomainName(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 107 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 118 + ix)) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 118 + ix) >> 8) And &HFF

            Next

            ' The seam registers are split here. The low byte finishes one string at index 20 and
            ' the high byte starts the next at index 0.
            CnfgInStr4Prm.DigIN37Str(20) = (MBVariable.MBRdRegBuf(ixBase + 12)) And &HFF
            CnfgInStr4Prm.DigIN38Str(0) = (MBVariable.MBRdRegBuf(ixBase + 12) >> 8) And &HFF

            CnfgInStr4Prm.DigIN39Str(20) = (MBVariable.MBRdRegBuf(ixBase + 33)) And &HFF
            CnfgInStr4Prm.DigIN40Str(0) = (MBVariable.MBRdRegBuf(ixBase + 33) >> 8) And &HFF

            CnfgInStr4Prm.DigIN41Str(20) = (MBVariable.MBRdRegBuf(ixBase + 54)) And &HFF
            CnfgInStr4Prm.DigIN42Str(0) = (MBVariable.MBRdRegBuf(ixBase + 54) >> 8) And &HFF

            CnfgInStr4Prm.DigIN43Str(20) = (MBVariable.MBRdRegBuf(ixBase + 75)) And &HFF
            CnfgInStr4Prm.DigIN44Str(0) = (MBVariable.MBRdRegBuf(ixBase + 75) >> 8) And &HFF

            CnfgInStr4Prm.DNSIpConfAddress(20) = (MBVariable.MBRdRegBuf(ixBase + 96)) And &HFF
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBVariable.MBRdRegBuf(ixBase + 96) >> 8) And &HFF

            CnfgInStr4Prm.DNSDomainName(20) = (MBVariable.MBRdRegBuf(ixBase + 117)) And &HFF
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBVariable.MBRdRegBuf(ixBase + 117) >> 8) And &HFF

            InitSetCnfgInStr4Prm = 1

            Exit Function

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            InitSetCnfgInStr4Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Packs DigIN37Str..DigIN44Str and the DNS fields into the write block at 1536. This is the
    ''' inverse of InitSetCnfgInStr4Prm, so any offset changed here must change there too.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Try

            Dim ix As Integer
            Dim ixBase As Integer
            Dim BCVAL As UShort

            InitGetCnfgInStr4Prm = 0

            ixBase = 1536

            MBVariable.MBWrRegBuf(ixBase + 0) = CnfgInStr4Prm.BlockInitMark
            ' As in block 1408, the checksum register is sent as 0 and the sum is kept in
            ' ChckSumBuf(15).
            MBVariable.MBWrRegBuf(ixBase + 1) = 0

            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then

                Exit Function

            End If
            For ix = 0 To 9
                MBVariable.MBWrRegBuf(ixBase + 2 + ix) = CnfgInStr4Prm.DigIN37Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 2 + ix) += (CUShort(CnfgInStr4Prm.DigIN37Str(ix * 2 + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(ixBase + 13 + ix) = CnfgInStr4Prm.DigIN38Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 13 + ix) += (CUShort(CnfgInStr4Prm.DigIN38Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 23 + ix) = CnfgInStr4Prm.DigIN39Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 23 + ix) += (CUShort(CnfgInStr4Prm.DigIN39Str(ix * 2 + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(ixBase + 34 + ix) = CnfgInStr4Prm.DigIN40Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 34 + ix) += (CUShort(CnfgInStr4Prm.DigIN40Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 44 + ix) = CnfgInStr4Prm.DigIN41Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 44 + ix) += (CUShort(CnfgInStr4Prm.DigIN41Str(ix * 2 + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(ixBase + 55 + ix) = CnfgInStr4Prm.DigIN42Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 55 + ix) += (CUShort(CnfgInStr4Prm.DigIN42Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 65 + ix) = CnfgInStr4Prm.DigIN43Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 65 + ix) += (CUShort(CnfgInStr4Prm.DigIN43Str(ix * 2 + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 76 + ix) = CnfgInStr4Prm.DigIN44Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 76 + ix) += (CUShort(CnfgInStr4Prm.DigIN44Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 86 + ix) = CnfgInStr4Prm.DNSIpConfAddress(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 86 + ix) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(ix * 2 + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 97 + ix) = CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 97 + ix) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 107 + ix) = CnfgInStr4Prm.DNSDomainName(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 107 + ix) += (CUShort(CnfgInStr4Prm.DNSDomainName(ix * 2 + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 118 + ix) = CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 118 + ix) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 2)) << 8) And &HFF00

            Next

            ' The seam registers are written after the loop. The loop never touches registers 12,
            ' 33, 54, 75, 96 and 117, so this order cannot overwrite them.
            MBVariable.MBWrRegBuf(ixBase + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00

            BCVAL = 0

            '===============================================================================
            ' Calculate and save checksum
            '===============================================================================
            For ix = 2 To 127
                ' The sum runs over the 252 data bytes of registers 2..127. It is at most 64260,
                ' which fits a UShort.
                BCVAL += MBVariable.MBWrRegBuf(ixBase + ix) And &HFF
                BCVAL += MBVariable.MBWrRegBuf(ixBase + ix) >> 8
            Next
            ' The sum for block 1536 goes into slot 15, next to slot 14 used for block 1408.
            ChckSumBuf(15) = BCVAL
            '--------------------------------------------------------------------------------
            InitGetCnfgInStr4Prm = 1

            Exit Function

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            InitGetCnfgInStr4Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds every digital input name through InitDigitalInputScadaNames. Exceptions are
    ''' swallowed, so a failed refresh leaves the labels as they were with no message.
    ''' </summary>
    Public Sub SetDigINLbl(lblslct As Byte)
        Try

            InitDigitalInputScadaNames()

            Exit Sub

        Catch ex As Exception
            If False Then

                MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds every digital output name through InitDigitalOutputScadaNames. Errors are handled
    ''' the same way as in SetDigINLbl.
    ''' </summary>
    Public Sub SetDigOUTLbl(lblslct As Byte)

        Try
            InitDigitalOutputScadaNames()
            Exit Sub

        Catch ex As Exception

            If False Then

                MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    Public Sub CrtDigINLbl()
        Try

            Exit Sub

        Catch ex As Exception
            If False Then

                MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    Public Sub CrtDigOUTLbl()

        Try

            Exit Sub

        Catch ex As Exception

            If False Then

                MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Sets up the standard input page, the standard output page and the three Snd pages, in that
    ''' order.
    ''' </summary>
    Private Sub InitCnfgDigIO()

        SetPageStdInConfig()
        SetPageStdOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()

    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum records of 32 words from EvntReadBuf into grid rows starting at
    ''' EvntNumOffs. An exception not caught per cell ends the loop silently and leaves the later
    ''' rows as they were.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim cnt2 As Integer
        Dim cnt3 As Integer
        Dim WrkIdx As Integer
        Dim strng As String
        Dim DqYr As Integer
        Dim Wrk_uint64_1 As Long
        Dim strng2 As String
        Dim strngTime As String
        Dim C As Double
        Dim StrtIdx2 As Integer

        Try

            strng = ""
            cnt2 = 0
            cnt3 = 0
            WrkIdx = 0
            DqYr = 0
            Dim SByt As SByte = 0

            For cnt2 = 0 To RdEvntNum - 1
                WrkIdx = cnt2 * 32
                strng = ""

                ' Each event is 32 words starting at cnt2 * 32. A record whose first or second
                ' word is &HFFFF counts as empty, so both must differ for it to be decoded.
                If (EvntReadBuf(WrkIdx) <> &HFFFF) And (EvntReadBuf(WrkIdx + 1) <> &HFFFF) Then
                    ' --------------------------------------------------------------------------
                    DqYr = EvntReadBuf(WrkIdx)

                    strng2 = Nothing
                    ' Bit 15 of word 0 only adds the EvntGensDevice(1) line under the event text.
                    ' The other 15 bits are the event code.
                    If (DqYr And &H8000) <> 0 Then
                        strng2 = EvntGensDevice(1)
                        DqYr = DqYr And &H7FFF
                    End If

                    ' Codes below &H300 are alarms: the high byte (0 to 2) picks the alarm group
                    ' and the full code goes to EventRecordsInputFunctionTest. A code that matches
                    ' no branch leaves the text empty apart from the device line.
                    If DqYr < &H300 Then
                        strng = EvntAlrmCode(DqYr \ 256) & vbCrLf
                        strng &= EventRecordsInputFunctionTest(DqYr)

                    ElseIf DqYr = &H800 Then
                        strng = EvntCode(0)

                    ElseIf DqYr = &H1000 Then
                        strng = EvntCode(1)

                    ElseIf DqYr >= &H1001 And DqYr <= &H1010 Then
                        ' &H1001 to &H1010 map to password level entries 0 to 15, so for codes in
                        ' this branch the clamp never changes the index.
                        StrtIdx2 = DqYr - &H1001
                        If (StrtIdx2 < 0 Or StrtIdx2 > &HF) Then
                            StrtIdx2 = &HF
                        End If
                        strng = EvntCode(2) & vbCrLf
                        strng &= EvntPGmPswLvlCode(StrtIdx2)


                    ElseIf DqYr = &H2000 Then
                        strng = EvntCode(3)

                    ElseIf DqYr = &H2001 Then
                        strng = EvntCode(4)

                    ElseIf DqYr = &H2002 Then
                        strng = EvntCode(5)

                    ElseIf DqYr = &H2003 Then
                        strng = EvntCode(6)

                    ElseIf DqYr = &H2004 Then
                        strng = EvntCode(7)

                    ElseIf DqYr = &H2005 Then
                        strng = EvntCode(8)

                    ElseIf DqYr = &H2006 Then
                        strng = EvntCode(9)

                    ElseIf DqYr = &H2007 Then
                        strng = EvntCode(10)

                    End If

                    If strng2 IsNot Nothing Then
                        strng &= vbCrLf & strng2
                    End If
                    Try
                        ' If setting the text fails, the cell gets the Error text. A row that does
                        ' not exist throws again, and the outer handler then stops the whole fill.
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = strng
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try


                    ' --------------------------------------------------------------------------
                    DqYr = EvntReadBuf(WrkIdx + 1)
                    ' Word 1 holds the time packed as hours in bits 15-11, minutes in bits 10-5
                    ' and seconds in 2-second units in bits 4-0, so &H8A6F shows as 17.19.30.
                    cnt3 = (DqYr >> 11) And &H1F
                    strng = String.Format("{0:00}.", cnt3)
                    cnt3 = (DqYr >> 5) And &H3F
                    strng &= String.Format("{0:00}.", cnt3)
                    cnt3 = ((DqYr And &H1F) << 1)
                    strngTime = strng & String.Format("{0:00}", cnt3)
                    DqYr = EvntReadBuf(WrkIdx + 2)

                    ' Word 2 holds the date as day in bits 4-0, month in bits 8-5 and years since
                    ' 2000 in bits 15-9. The cell shows day.month.year with the time on the next
                    ' line.
                    cnt3 = DqYr And &H1F
                    strng = String.Format("{0:00}.", cnt3)
                    cnt3 = (DqYr >> 5) And &HF
                    strng &= String.Format("{0:00}.", cnt3)
                    cnt3 = ((DqYr >> 9) And &H7F) + 2000
                    strng &= String.Format("{0:00}", cnt3)

                    strng &= vbCrLf & strngTime
                    ' Output strng  for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Date").Value = strng

                    ' --------------------------------------------------------------------------

                    DqYr = EvntReadBuf(WrkIdx + 3)
                    ' Mode
                    cnt3 = (DqYr And &HFF)
                    ' The low byte of the mode is a single flag of 1, 2, 4 or 8. Any other value,
                    ' including combined flags, shows UnknownMode.
                    If cnt3 = 1 Then
                        strng = ModeStringTbl(0)
                    ElseIf cnt3 = 2 Then
                        strng = ModeStringTbl(1)
                    ElseIf cnt3 = 4 Then
                        strng = ModeStringTbl(2)
                    ElseIf cnt3 = 8 Then
                        strng = ModeStringTbl(3)
                    Else
                        strng = languageDict("UnknownMode")
                    End If
                    ' Output Mode for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Mode").Value = strng

                    ' --------------------------------------------------------------------------

                    ' State
                    cnt3 = (DqYr >> 8) And &HFF
                    ' The high byte of word 3 indexes EventStatStringTbl, and out-of-range values
                    ' show the table's last entry.
                    If cnt3 >= EventStatStringTbl.Length Then
                        cnt3 = EventStatStringTbl.Length - 1
                    End If

                    strng = EventStatStringTbl(cnt3)
                    strng = strng.Trim
                    ' Output state for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_State").Value = strng

                    ' --------------------------------------------------------------------------

                    DqYr = EvntReadBuf(WrkIdx + 4)                                                      'GVolL1L2
                    strng = String.Format("L1 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 5)                                                      'GVolL2L3
                    strng &= String.Format("L2 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 6)                                                      'GVolL3L1
                    strng &= String.Format("L3 : {0:000} V", DqYr)
                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GVolt").Value = strng

                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 7)                                                      'GCurL1
                    strng = String.Format("L1 : {0:0000} A", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 8)                                                      'GCurL2
                    strng &= String.Format("L2 : {0:0000} A", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 9)                                                      'GCurL3
                    strng &= String.Format("L3 : {0:0000} A", DqYr)
                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GCur").Value = strng

                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 10)
                    ' The low byte of word 10 is the power factor in hundredths, read as a signed
                    ' byte: &HA0 is -96 and shows "-0.96". Positive values are capped at
                    ' MBPollTimeMin, and values below -100 show as -1.00. Any exception here shows
                    ' "0.00" and decoding goes on.
                    Try
                        cnt3 = Convert.ToByte(DqYr Mod 256)
                        If (cnt3 < &H80) Then
                            If cnt3 > MBPollTimeMin Then
                                cnt3 = MBPollTimeMin
                            End If
                            SByt = cnt3
                        Else
                            If cnt3 - &H100 < -100 Then
                                cnt3 = 156
                            End If
                            SByt = cnt3 - &H100
                        End If
                        ' Gpf
                        strng = String.Format("{0:0.00}", SByt / 100)
                        ' Output strng for Event #cnt2
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GPf").Value = strng
                    Catch ex As Exception
                        Dim xw As Boolean = False

                        If xw Then
                            MessageBox.Show(ex.ToString(), "RAINBOW", MessageBoxButtons.OK)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try


                    '-------------------------------------------------------------------------

                    ' -----> Frequence
                    cnt3 = (DqYr >> 8) And &HFF
                    DqYr = EvntReadBuf(WrkIdx + 11)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:00.0} Hz", (cnt3 \ 10) / 10)
                    ' Output frequence for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GFrq").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Hp
                    cnt3 = (DqYr >> 8) And &HFF
                    If cnt3 = 255 Then
                        strng = ".... Bar" & vbCrLf
                        strng &= ".... Psi"
                    Else
                        strng = String.Format("{0:00.0} Bar", (cnt3 / 10.0)) & vbCrLf
                        strng &= String.Format("{0:000.0} Psi", ((cnt3 * 14.503795) / 10.0))
                    End If
                    ' Output Hp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_OilPrs").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tmp 
                    DqYr = EvntReadBuf(WrkIdx + 12)
                    ' Each byte temperature counts 2 °C steps, and &H7F means no reading.
                    ' Fahrenheit uses integer math, cnt3 * 18 \ 10 + 32, so a raw 45 gives 90 °C
                    ' and 194 °F.
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> FlLvl

                    cnt3 = (DqYr >> 8) And &HFF
                    If cnt3 = 255 Then
                        strng = ".... %"
                    Else
                        strng = String.Format("{0:00} %", cnt3)
                    End If

                    ' Output Fuel Level for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_FlLvl").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tmh 
                    DqYr = EvntReadBuf(WrkIdx + 13)
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_OilTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> EngSpd
                    cnt3 = (DqYr >> 8) And &HFF
                    DqYr = EvntReadBuf(WrkIdx + 14)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:0000} Rpm", cnt3)
                    ' Output Rpm for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngSpd").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> BatVolt
                    cnt3 = (DqYr >> 8) And &HFF
                    DqYr = EvntReadBuf(WrkIdx + 15)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:00.0} Vdc", (cnt3 \ 10) / 10)
                    ' Output BatVolt for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_BatVolt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> ChrgVlt
                    cnt3 = (DqYr >> 8) And &HFF
                    strng = String.Format("{0:00.0} Vdc", CDbl(cnt3))
                    ' Output ChrgVlt for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_ChrgVlt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tma 
                    DqYr = EvntReadBuf(WrkIdx + 16)
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_CnpyTemp").Value = strng

                    ' The high byte of word 16 is ambient temperature, with the same encoding as
                    ' the canopy temperature in the low byte.
                    SByt = CSByte((((DqYr >> 8) And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AmbTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> GPw
                    DqYr = EvntReadBuf(WrkIdx + 17)
                    ' Generator power is a signed 16-bit value, so &HFFF6 shows -0010 kW.
                    If (DqYr And &H8000) <> 0 Then
                        DqYr -= &H10000
                    End If
                    strng = String.Format("{0:0000} kW", DqYr)
                    ' Output GPw for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GWatt").Value = strng

                    '-------------------------------------------------------------------------

                    ' Words 18 to 24 are not decoded: this window's grid has no mains columns.

                    ' SPN
                    DqYr = ((EvntReadBuf(WrkIdx + 26) And &HFF) << 8) + ((EvntReadBuf(WrkIdx + 25) >> 8) And &HFF)
                    ' The SPN is 16 bits: the low byte of word 26 is the high part and the high
                    ' byte of word 25 is the low part. The FMI that follows is the high byte of
                    ' word 26.
                    strng = String.Format("{0:00000}", DqYr)
                    ' Output SPN for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_SPN").Value = strng

                    ' ----------------
                    ' FMI 
                    DqYr = (EvntReadBuf(WrkIdx + 26) >> 8) And &HFF
                    strng = String.Format("{0:000}", DqYr)
                    ' Output FMI for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_FMI").Value = strng

                    ' -------------------------------------------------------------------------- 
                    DqYr = EvntReadBuf(WrkIdx + 27)
                    ' Word 27 is air differential pressure in tenths of a kPa. 253 shows 25.3 kPa,
                    ' 0.253 Bar and 3.669 Psi (1 kPa = 0.01 bar = 0.145 psi).
                    C = (DqYr / 10.0)
                    strng = String.Format("{0:0.000} Bar", C * 0.01) & vbCrLf
                    strng &= String.Format("{0:0.000} Psi", C * 0.145) & vbCrLf
                    strng &= String.Format("{0:0.0} kPa", C)

                    ' Output air differential pressure for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AirDifPrs").Value = strng


                    '--------------
                    ' Air Intake Temperature_AmbientAirTemp

                    DqYr = EvntReadBuf(WrkIdx + 28)

                    ' Words 28 and 29 are whole degrees Celsius, not the 2 °C steps used by the
                    ' byte temperatures.
                    strng = String.Format("{0:000} °C", DqYr) & vbCrLf
                    strng &= String.Format("{0:000} °F", ((DqYr * 18) \ 10) + 32)


                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AmbAirTemp").Value = strng


                    '--------------
                    ' Exhaust Gas Temperature
                    DqYr = EvntReadBuf(WrkIdx + 29)

                    strng = String.Format("{0:000} °C", DqYr) & vbCrLf
                    strng &= String.Format("{0:000} °F", ((DqYr * 18) \ 10) + 32)


                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_ExGasTemp").Value = strng


                    ' ---------------------                                                                            Data[30 + 31]: RunHr
                    Wrk_uint64_1 = 0
                    ' Run hours are a 32-bit count in hundredths of an hour, with word 31 high and
                    ' word 30 low. For example, 1 and &H86A0 give 100000, shown as 01000.0 hr.
                    Wrk_uint64_1 = EvntReadBuf(WrkIdx + 31) * &H10000 + EvntReadBuf(WrkIdx + 30)
                    strng = String.Format("{0:00000.0} hr", (Wrk_uint64_1 / 100D))

                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngRunHours").Value = strng
                    ' -------------------------------------------------------------------------- 

                Else

                    ' Event's string is empty
                    strng = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = strng

                    ' An empty record fills every column from index 2 on with "....", which
                    ' overwrites values left from an earlier fill.
                    For cnt3 = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells(cnt3).Value = "...."
                    Next cnt3


                    If (cnt2 = &H2) Then
                        WrkIdx = 3
                    End If

                End If

            Next cnt2
        Catch ex As Exception
            Dim xw As Boolean = False

            If xw Then
            End If
        End Try

    End Sub

    ' <Summary>
    ' Select Event Page command return 0 if successful or error type.
    ' </Summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        ' Writes the page number to register &H2007. An exception also returns 0, the same value
        ' as success.
        Try
            Dim RetErr As Byte = 0

            SetMBVars(&H2007, 1, 1)

            MBRegisterDataVar = PageNum

            RetErr = Glb_WriteSingleRegister()

            Return RetErr

        Catch ex As Exception
            If False Then
                MsgBox("SelectEvntPage() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click

        Try

            btnUserOutputClick(CType(sender, Button))

        Catch ex As Exception
            If False Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            ' Clearing the flags keeps a failed click from leaving a request queued.
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    Public Sub SetUserOutputs(ByVal index As Integer)
        Dim retErr As Integer
        Dim Wrk_UserOutputState As Integer
        Dim Wrk_index As UInt16
        Dim tmpInt As Integer

        Try
            ' The index is 1-based. Bit index-1 of the last state read from the device decides
            ' whether bit 15 is set in the value sent to &H2009, so output 2 with its bit on sends
            ' &H8002.
            Wrk_UserOutputState = GlobalUserOutputState And (1 << (index - 1))
            Wrk_index = Convert.ToUInt16(index)
            If Wrk_UserOutputState > 0 Then
                Wrk_index = Wrk_index Or &H8000
            Else
                Wrk_index = Wrk_index Or &H0
            End If

            retErr = 0

            MBRegisterDataVar = Wrk_index
            SetMBVars(&H2009, 1, 1)
            retErr = Glb_WriteSingleRegister()

            If retErr = 1 Then
                tmpInt = 0
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub Update_UserOutputsNames(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click
        Try

            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then
                MsgBox("Update_UserOutputsNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Only the first three names are shown, though the settings hold sixteen.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
    End Sub

    Public Sub UserOutputs_ReadFromDevice()

        Dim retErr As Short
        Dim bitstatus As UInt16
        Dim indx As Integer

        Try

            ' Register &H2BCC holds one bit per user output, bit n for output n+1. The value is
            ' also kept in GlobalUserOutputState, which SetUserOutputs reads when building its
            ' write.
            SetMBVars(&H2BCC, 1, 1)
            retErr = Glb_ReadHoldingRegister()

            If retErr > 0 Then
                bitstatus = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)

                For indx = 0 To 15
                    If (((bitstatus >> (indx And &HF)) And &H1) > 0) Then

                        ' An output with no matching PctBx control is skipped, because
                        ' SelectUserOutputsControls finds nothing to set.
                        SelectUserOutputsControls("PctBx_UserOutputs_", indx + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", indx + 1, 0)
                    End If
                Next indx

            End If

        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        Dim ctrl As Control
        Dim strngCollect As String
        Dim ctrlstr As String

        For Each ctrl In TblLayout_UserOutputs.Controls
            If (ctrl.Name.ToString.Contains(type)) Then
                strngCollect = type
                strngCollect += index.ToString
                ctrlstr = ctrl.Name.ToString
                ' The full-name comparison keeps PctBx_UserOutputs_1 from also matching
                ' PctBx_UserOutputs_10 through Contains.
                If (strngCollect = ctrlstr) Then
                    Set_UserOutputsState(state, ctrl)
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try

            If (State > 0) Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If False Then
                MsgBox("Set_UserOutputsState() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick
        Dim ctrl As Control
        Dim index As Integer
        Dim strinfindx As String
        Dim strng As String


        Try

            ctrl = CType(sender, Control)
            ' The control names share a 16-character prefix, so the rest is the output number. A
            ' suffix that does not parse gives 0, and then no setting changes.
            If ctrl.Name.Length > 16 Then
                strinfindx = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(strinfindx, index)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                strng = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(strng) Then Exit Try

                Select Case index
                    Case 1
                        My.Settings.UserRelay1 = strng

                    Case 2
                        My.Settings.UserRelay2 = strng

                    Case 3
                        My.Settings.UserRelay3 = strng

                    Case 4
                        My.Settings.UserRelay4 = strng

                    Case 5
                        My.Settings.UserRelay5 = strng

                    Case 6
                        My.Settings.UserRelay6 = strng

                    Case 7
                        My.Settings.UserRelay7 = strng

                    Case 8
                        My.Settings.UserRelay8 = strng

                    Case 9
                        My.Settings.UserRelay9 = strng

                    Case 10
                        My.Settings.UserRelay10 = strng

                    Case 11
                        My.Settings.UserRelay11 = strng

                    Case 12
                        My.Settings.UserRelay12 = strng

                    Case 13
                        My.Settings.UserRelay13 = strng

                    Case 14
                        My.Settings.UserRelay14 = strng

                    Case 15
                        My.Settings.UserRelay15 = strng

                    Case 16
                        My.Settings.UserRelay16 = strng

                End Select
            End If
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_SetLabelNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Dim index As Integer
        Dim strinfindx As String

        Try

            ' The digits after the 16-character name prefix become btnClckUserOutputsIdx. A suffix
            ' that does not parse gives 0, and a shorter name keeps the previous index.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                strinfindx = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(strinfindx, index)
                btnClckUserOutputsIdx = index
            End If

            ' Nothing is written here. RequestType 17 with RequestPending queues the write, which
            ' UploadUserOutputs later sends using btnClckUserOutputsIdx.
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If False Then
                MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    Private Sub UploadUserOutputs()

        Try

            ' The write is skipped while not connected.
            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
            If False Then
                MsgBox("UploadUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    Private Sub btn_EngineRunHours_write_Click(sender As System.Object, e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Dim EgnRnhours As UInt32
        Dim strng As String

        Try
            EgnRnhours = 0

            strng = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")

            ' Non-numeric input gets message 4, and numbers outside the UInt32 range get message
            ' 3.
            If IsNumeric(strng) Then
                If IsUint32(strng) Then
                    UInt32.TryParse(strng, EgnRnhours)

                    If WriteEngineRunHoursUint32(EgnRnhours) Then
                        MsgBox(languageDict("CntrsSetClearMsg1"))
                    Else
                        MsgBox(languageDict("CntrsSetClearMsg2"))
                    End If
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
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
                    MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Or MBRdRegBuf(0) = &HD101 Then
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
                        ElseIf MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Then
                            DeviceType = 2

                        ElseIf MBRdRegBuf(0) = &HD300 Then
                            DeviceType = 3
                        ElseIf MBRdRegBuf(0) = &HD101 Then
                            DeviceType = 4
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
                Threading.Thread.Sleep(MBPollTimeMin)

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
            Threading.Thread.Sleep(MBPollTimeMin)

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

    ' Controls the window's code names (language texts, refresh slider, charts, user page values)
    ' that none of its designer pieces declares.
    Friend WithEvents GrpBx_Cnfg_Comm_MBAdr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_ModBusAdr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_ModBusTcpPort As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_WebRfsh As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_RbwRfrsh As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_RbwRfrsh As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_RbwRfrsh_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EngSrlNum As System.Windows.Forms.Label
    Friend WithEvents THDChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ScopeChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Lbl_UsrPg_Prm_Val1, Lbl_UsrPg_Prm_Val2, Lbl_UsrPg_Prm_Val3, Lbl_UsrPg_Prm_Val4, Lbl_UsrPg_Prm_Val5, Lbl_UsrPg_Prm_Val6,
                      Lbl_UsrPg_Prm_Val7, Lbl_UsrPg_Prm_Val8, Lbl_UsrPg_Prm_Val9, Lbl_UsrPg_Prm_Val10, Lbl_UsrPg_Prm_Val11, Lbl_UsrPg_Prm_Val12 As System.Windows.Forms.Label
    Private Const DgbMsgEnbl As Boolean = False
    Private Const DEBUGGING_ENABLED As Boolean = False
    Public DevicePswrdBuf() As UInt16
    Private btnClckUserOutputsIdx As Integer
    Public GlobalUserOutputState As UInt16

    Public Sub New()
        MBVariable.AllEvntEnb = False   ' the layout sets values before their slider ranges; MainFrm_D101_Load enables the events
        InitializeComponent()
    End Sub

    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        ' Node k shows scada page k; the LCD is read while the general page is shown.
        TbCntrl_AllViewScd.SelectTab(e.Node.Index)
        LcdRdDataEnb = (e.Node.Index = 0)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        ' A group node opens its first page, child k its page k, as the tab controls' code selects them.
        Dim GrpTbCntrl() As TabControl = {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg, TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}
        Dim GrpTabIx() As Integer = {10, 20, 40, 50, 60, 70, 80}
        Dim GrpNd As TreeNode = If(e.Node.Parent, e.Node)
        Dim PgIx As Integer = If(e.Node.Parent Is Nothing, 0, e.Node.Index)
        If PgIx < GrpTbCntrl(GrpNd.Index).TabPages.Count Then GrpTbCntrl(GrpNd.Index).SelectedIndex = PgIx
        SlctMainTab(GrpTabIx(GrpNd.Index))
    End Sub

    Private Sub MainFrm_D101_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ScopeData(99)
        ReDim OutCnfgPar(44), DigINSts(43), DigOUTSts(39), CounterData(20), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim SndTable(2, 15, 1), SndMaxValBuf(2), SndMinValBuf(2), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15), EvntReadBuf(MaxEventNum * 32 - 1)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300", "D101"}
        ' The inputs and outputs this window's pages and scada labels hold.
        DigINNo = 6 : DigOUTNo = 5
        ' Configuration records, holding their default parameters until a device or a file fills them.
        CnfgPrgPrm = New ConfigStrctr.CnfPrmStrctr(True) : CnfgElcPrm = New ConfigStrctr.ElcPrmStrctr(True) : CnfgEngPrm = New ConfigStrctr.EngPrmStrctr(True)
        CnfgExtrPrm = New ConfigStrctr.ExtraPrmStrctr(True) : CnfgIOPrm = New ConfigStrctr.DIOPrmStrctr(True) : CnfgCommPrm = New ConfigStrctr.CommPrmStrctr(True)
        CnfgSnd01Prm = New ConfigStrctr.Snd01PrmStrctr(True) : CnfgSnd23Prm = New ConfigStrctr.Snd23PrmStrctr(True) : CnfgSnd45Prm = New ConfigStrctr.Snd45PrmStrctr(True)
        CnfgSnd67Prm = New ConfigStrctr.Snd67PrmStrctr(True) : CnfgSynPrm = New ConfigStrctr.SynPrmStrctr(True) : CnfgCalibPrm = New ConfigStrctr.CalibCoeffsStrctr(True)
        CnfgInStr1Prm = New ConfigStrctr.InStrPrm1Strctr(True) : CnfgInStr2Prm = New ConfigStrctr.InStrPrm2Strctr(True) : CnfgInStr3Prm = New ConfigStrctr.InStrPrm3Strctr(True)
        CnfgInStr4Prm = New ConfigStrctr.InStrPrm4Strctr(True)
        ScadaInputControlArry = New List(Of Control)
        ScadaOutputControlArry = New List(Of Control)
        MainControlModule.PollingTimer = PollingTimer
        MyBtnImg = New DevBtnImg
        CrtAllShdwLbl()
        ChangeComponentLanguage()
        DataBndDigIN()
        DataBndDigOUT()
        DataBndAnIN()
        DataBndMisc()
        DataBndConfig()
        DataBindUsrPg()
        InitPnlButton()
        MBVariable.AllEvntEnb = True
        MBVariable.FastRqstRspns = False
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr
        If MBVariable.workOfflineD500 Then
            ' Opened from a .prm file: the connection window has loaded its words.
            GetDeviceCnfgAllFrmFile()
            InitCnfgDigIO()
            SetPageModuleConfig()
            SetPageGensConfig()
            SetPageMainsConfig()
            SetPageEngConfig()
            SetPageCommConfig()
            Btn_WrToFile.Enabled = True
            MBVariable.workOfflineD500 = False
        Else
            Remote_Connect()
        End If
    End Sub

    ''' <summary>
    ''' Points the shadow label tables at the window's scada labels: a placeholder for each index
    ''' the polling code writes and no label of this window shows.
    ''' </summary>
    Public Sub CrtAllShdwLbl()
        For i As Integer = 0 To 164
            CalcShdLbl(i) = New Label
        Next
        Dim CalcLbl As New Dictionary(Of Integer, Label) From {
            {3, Lbl_Gen_Val_V_L1N}, {4, Lbl_Gen_Val_V_L2N}, {5, Lbl_Gen_Val_V_L3N}, {9, Lbl_Gen_Val_V_L12}, {10, Lbl_Gen_Val_V_L21}, {11, Lbl_Gen_Val_V_L31},
            {15, Lbl_Gen_Val_A_L1}, {16, Lbl_Gen_Val_A_L2}, {17, Lbl_Gen_Val_A_L3}, {19, Lbl_Gen_Val_A_NCur},
            {23, Lbl_Gen_Val_kW_L1}, {24, Lbl_Gen_Val_kW_L2}, {25, Lbl_Gen_Val_kW_L3}, {27, Lbl_Gen_Val_kW_Tot},
            {31, Lbl_Gen_Val_kVAr_L1}, {32, Lbl_Gen_Val_kVAr_L2}, {33, Lbl_Gen_Val_kVAr_L3}, {35, Lbl_Gen_Val_kVAr_Tot},
            {39, Lbl_Gen_Val_kVA_L1}, {40, Lbl_Gen_Val_kVA_L2}, {41, Lbl_Gen_Val_kVA_L3}, {43, Lbl_Gen_Val_kVA_Tot},
            {47, Lbl_Gen_Val_Pf_L1}, {48, Lbl_Gen_Val_Pf_L2}, {49, Lbl_Gen_Val_Pf_L3}, {51, Lbl_Gen_Val_Pf_Tot}, {55, Lbl_Gen_Val_Hz_NA},
            {56, Lbl_Engine_Val_V_ChrgV}, {57, Lbl_Engine_Val_V_BatV}, {69, Lbl_AnIN_Val_IN1}, {70, Lbl_AnIN_Val_IN2}, {71, Lbl_AnIN_Val_IN3},
            {77, Lbl_Engine_Val_Bar_OilPrs}, {78, Lbl_Engine_Val_C_EngTemp}, {79, Lbl_Engine_Val_Prc_FlLvl}, {80, Lbl_Engine_Val_C_OilTemp},
            {81, Lbl_Engine_Val_C_CnpTemp}, {91, Lbl_Engine_Val_Rpm_EngSpd}}
        For Each Pair As KeyValuePair(Of Integer, Label) In CalcLbl
            CalcShdLbl(Pair.Key) = Pair.Value
        Next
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
        CounterShdLbl(18) = Lbl_Cntrs_ExportedTotalKWh_Val
        CounterShdLbl(20) = Lbl_Cntrs_FuelConsumption_Val
    End Sub

    ' Each analog input's reading in its second unit, by the sender kind its page set.
    Public Sub SetCalcAnLbl()
        Dim ScndLbl() As Label = {Lbl_AnIN_Val2_IN1, Lbl_AnIN_Val2_IN2, Lbl_AnIN_Val2_IN3}
        For i As Integer = 0 To 2
            If IsNumeric(CalcShdLbl(69 + i).Text) Then
                ScndLbl(i).Text = CnvrtUnitToUnitStr(Val(CalcShdLbl(69 + i).Text), objSenderChart_Glb.SndTypIx(i))
            Else
                ScndLbl(i).Text = CalcShdLbl(69 + i).Text
            End If
        Next
    End Sub

    ' The engine readings in their second unit: oil pressure in psi, temperatures in Fahrenheit.
    Public Sub SetCalcOtherUnit()
        Dim FrstLbl() As Label = {Lbl_Engine_Val_Bar_OilPrs, Lbl_Engine_Val_C_EngTemp, Lbl_Engine_Val_C_OilTemp, Lbl_Engine_Val_C_CnpTemp}
        Dim ScndLbl() As Label = {Lbl_Engine_Val_Psi_OilPrs, Lbl_Engine_Val_F_EngTemp, Lbl_Engine_Val_F_OilTemp, Lbl_Engine_Val_F_CnpTemp}
        For i As Integer = 0 To 3
            If IsNumeric(FrstLbl(i).Text) Then
                ScndLbl(i).Text = CnvrtUnitToUnitStr(Val(FrstLbl(i).Text), If(i = 0, 0, 1))
            Else
                ScndLbl(i).Text = FrstLbl(i).Text
            End If
        Next
    End Sub

    ' The general page repeats the readings of the mains, genset, engine and counter pages.
    Public Sub SetGnrlPgLbl()
        Dim Src() As Integer = {0, 1, 2, 6, 7, 8, 12, 13, 14, 54, 26, 34, 42, 50, 3, 4, 5, 9, 10, 11, 15, 16, 17, 55, 27, 35, 43, 51, 57, 91, 77, 78, 80, 79}
        Dim Dst() As Label = {Lbl_GnrlMains_Val_V_L1N, Lbl_GnrlMains_Val_V_L2N, Lbl_GnrlMains_Val_V_L3N, Lbl_GnrlMains_Val_V_L1L2, Lbl_GnrlMains_Val_V_L2L3, Lbl_GnrlMains_Val_V_L3L1,
                              Lbl_GnrlMains_Val_A_L1, Lbl_GnrlMains_Val_A_L2, Lbl_GnrlMains_Val_A_L3, Lbl_GnrlMains_Val_Hz_NA, Lbl_GnrlMains_Val_kW_Tot, Lbl_GnrlMains_Val_kVAr_Tot, Lbl_GnrlMains_Val_kVA_Tot, Lbl_GnrlMains_Val_Pf_Tot,
                              Lbl_GnrlGens_Val_V_L1N, Lbl_GnrlGens_Val_V_L2N, Lbl_GnrlGens_Val_V_L3N, Lbl_GnrlGens_Val_V_L1L2, Lbl_GnrlGens_Val_V_L2L3, Lbl_GnrlGens_Val_V_L3L1,
                              Lbl_GnrlGens_Val_A_L1, Lbl_GnrlGens_Val_A_L2, Lbl_GnrlGens_Val_A_L3, Lbl_GnrlGens_Val_Hz_NA, Lbl_GnrlGens_Val_kW_Tot, Lbl_GnrlGens_Val_kVAr_Tot, Lbl_GnrlGens_Val_kVA_Tot, Lbl_GnrlGens_Val_Pf_Tot,
                              Lbl_GnrlEng_Val_V_BatV, Lbl_GnrlEng_Val_Rpm_EngSpd, Lbl_GnrlEng_Val_Bar_OilPrs, Lbl_GnrlEng_Val_C_EngTemp, Lbl_GnrlEng_Val_C_OilTemp, Lbl_GnrlEng_Val_Prc_FlLvl}
        For i As Integer = 0 To Dst.Length - 1
            Dst(i).Text = CalcShdLbl(Src(i)).Text
        Next
        Dim CntrSrc() As Integer = {3, 6, 9, 10, 11, 12, 13, 14}
        Dim CntrDst() As Label = {Lbl_GnrlEng_Val_RunHrs, Lbl_GnrlGens_Val_TotkWh, Lbl_GnrlEng_Val_HrsSrv1, Lbl_GnrlEng_Val_DaySrv1, Lbl_GnrlEng_Val_HrsSrv2, Lbl_GnrlEng_Val_DaySrv2,
                                  Lbl_GnrlEng_Val_HrsSrv3, Lbl_GnrlEng_Val_DaySrv3}
        For i As Integer = 0 To CntrDst.Length - 1
            CntrDst(i).Text = CounterShdLbl(CntrSrc(i)).Text
        Next
        Lbl_Gnrl_Alarm_Val.Text = Lbl_Alarm_Val_ShtDwn.Text & Lbl_Alarm_Val_LdDmp.Text & Lbl_Alarm_Val_Wrn.Text
    End Sub

    ''' <summary>
    ''' Reads, once the configuration is unlocked, which engine service intervals are set: a
    ''' counter pair of two zero words shows dashes. Returns the last read's result.
    ''' </summary>
    Public Function GetDeviceCnfg() As Byte
        Dim tmpByte As Byte = UnLockDevCnfgRdPassWord()
        If tmpByte = 1 Then
            MBVariable.SetMBVars(ModBusRam.RDCnfgSequnce, 10)
            tmpByte = MBVariable.Glb_ReadHoldingRegister()
            If tmpByte = 1 Then
                Dim SrvLbl(,) As Label = {{Lbl_Cntrs_EngSrvToHr1_Val, Lbl_Cntrs_EngSrvToDay1_Val}, {Lbl_Cntrs_EngSrvToHr2_Val, Lbl_Cntrs_EngSrvToDay2_Val},
                                          {Lbl_Cntrs_EngSrvToHr3_Val, Lbl_Cntrs_EngSrvToDay3_Val}}
                For i As Integer = 0 To 2
                    CntrsEngSrvVisual(i) = Not (MBVariable.MBRdRegBuf(3 * i) = 0 And MBVariable.MBRdRegBuf(3 * i + 1) = 0)
                    SrvLbl(i, 0).Enabled = CntrsEngSrvVisual(i)
                    SrvLbl(i, 1).Enabled = CntrsEngSrvVisual(i)
                Next
                SetClrCntrsRstBtn(True)
            End If
        End If
        Return tmpByte
    End Function

    ''' <summary>
    ''' Parse configuration data for all inputs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageStdInConfig()

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        Dim ConfigDataIN1 As UShort = CnfgIOPrm.DigINParam(0)
        ' Each digital input has one UShort word in DigINParam, which ParseInputData splits into
        ' the fields set below. Inputs 1 to 4 use indices 0 to 3.
        Dim InpDatPars As INDataPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, InpDatPars.InpDly)

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        ConfigDataIN1 = CnfgIOPrm.DigINParam(1)
        InpDatPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, InpDatPars.InpDly)

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        ConfigDataIN1 = CnfgIOPrm.DigINParam(2)
        InpDatPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, InpDatPars.InpDly)

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        ConfigDataIN1 = CnfgIOPrm.DigINParam(3)
        InpDatPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, InpDatPars.InpDly)

    End Sub

    ''' <summary>
    ''' Parse configuration data for all outputs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageStdOutConfig()

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        ' Output words go straight to the combos as indexes with no parsing. Outputs 1 to 5 use
        ' DigOUTParam indices 0 to 4.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))

    End Sub


End Class
End Namespace
