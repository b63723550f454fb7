Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const DebugAll As Integer = 0
    Private Const DebugInfo As Boolean = False
    Private Const DebugOutpLevel As Integer = 0
    Private Const debugShowError As Boolean = False
    Private Const ShowMessageBoxes As Boolean = False
    Private Const EXCPTN_SHW_MD_FL As Boolean = False

    ''' <summary>Request codes HandleRequest dispatches, as its cases number them.</summary>
    Private Enum CmmndTypEnm
        HarmChn = 0
        TbCnfg = 1
        Rd_DevByUsr = 2
        RdFromFile = 3
        Wr_DevByUsr = 4
        WrToFile = 5
        CountersReset = 6
        EventRead = 7
        EventWrToFile = 8
        Cnfg_Mdl_StTimeAdj = 9
        OnCnfg = 10
        OnCnCln_C2 = 11
        SimBttn = 12
        WrCountr = 13
        LngFrmDevice = 14
        WrLng2File = 15
        UploadLanguage = 16
        UploadUserOutputs = 17
        CountersReset1 = 18
    End Enum

    ''' <summary>The views SlctMainTab shows, as its cases number them.</summary>
    Private Enum CnfgTabModeEnm
        Scada = 0
        Cnfg = 10
        GensCnfg = 20
        NetCnfg = 30
        EngineCnfg = 40
        SndCnfg = 50
        DigINCnfg = 60
        DigOUTCnfg = 70
        CommCnfg = 80
    End Enum

    ''' <summary>The pages of TbCntrl1_Main: monitoring first, configuration second.</summary>
    Private Enum TbCntrlMainModeEnm
        Scd = 0
        Cnfg = 1
    End Enum

    ''' <summary>The page of TbCntrl_AllViewScd that shows the LCD.</summary>
    Private Enum MainTabInScd
        TabMain = 0
    End Enum

    Private Enum UsrConst
        IP_FldMxVl255 = 255
    End Enum

    Private Enum ChartScaleConst
        CONSTAllChartScale40 = 2
        CONSTAllChartScale80 = 4
    End Enum

    ' The device's flash page status register (IAP), as the sibling windows read it.
    Private Const DevAddr_IAPSts As Integer = 10613

    Private BCLR() As UInt16
    Dim passForm As New PassFrm
    Dim ScopeChrtSclIx As Integer
    Dim THDChrtSclIx As Int32
    Public PassPrtctEnbl As Boolean
    Public CnfgModeEnable As Boolean
    Public MainTabIx As Integer
    Public PollStatus As Boolean
    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String
    Public isGSMOverScada As Boolean
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Public UsrPgSdwLblIx() As Integer
    Public SndTable(,,) As Short
    Public SndMinValBuf() As Short
    Private ComFunc As New CommonFunctions
    Public InCnfgStrTbl(,) As String
    Public OutCnfgStrTbl() As String

    Friend WithEvents Lbl_Output_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_20 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_22 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_24 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_ScndUnt As System.Windows.Forms.CheckBox

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    ''' <summary>
    ''' Sizes the buffers the window's code indexes, creates its configuration records, timers and the
    ''' charts' points, and then either connects to the device or shows the connection state.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(76), CounterShdLbl(19), ScdRdBuffer(&HDC), InCnfgPar(44), OutCnfgPar(44), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(19)
        ReDim DevicePswrdBuf(2), ChckSumBuf(15), UsrPgSdwLblIx(11), SndTable(3, 15, 1), SndMinValBuf(3), InCnfgStrTbl(43, 6), OutCnfgStrTbl(44)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D470"}
        ' Configuration records, holding their default parameters until a device or a file fills them.
        CnfgPrgPrm = New ConfigStrctr.CnfPrmStrctr(True) : CnfgElcPrm = New ConfigStrctr.ElcPrmStrctr(True) : CnfgEngPrm = New ConfigStrctr.EngPrmStrctr(True)
        CnfgExtrPrm = New ConfigStrctr.ExtraPrmStrctr(True) : CnfgIOPrm = New ConfigStrctr.DIOPrmStrctr(True) : CnfgCommPrm = New ConfigStrctr.CommPrmStrctr(True)
        CnfgSnd01Prm = New ConfigStrctr.Snd01PrmStrctrDK470(True) : CnfgSnd23Prm = New ConfigStrctr.Snd23PrmStrctr(True) : CnfgSnd45Prm = New ConfigStrctr.Snd45PrmStrctr(True)
        CnfgSnd67Prm = New ConfigStrctr.Snd67PrmStrctr(True) : CnfgSynPrm = New ConfigStrctr.SynPrmStrctr(True) : CnfgCalibPrm = New ConfigStrctr.CalibCoeffsStrctr(True)
        CnfgInStr1Prm = New ConfigStrctr.InStrPrm1Strctr(True) : CnfgInStr2Prm = New ConfigStrctr.InStrPrm2Strctr(True) : CnfgInStr3Prm = New ConfigStrctr.InStrPrm3Strctr(True)
        CnfgInStr4Prm = New ConfigStrctr.InStrPrm4Strctr(True)
        ScadaInputControlArry = New List(Of Control)
        ScadaInputControlState = New List(Of Control)
        ScadaOutputControlArry = New List(Of Control)
        ScadaOutputControlState = New List(Of Control)
        For i As Integer = 0 To 99
            ScopeChart.Series(0).Points.AddXY(i, 0)
        Next
        PollingTimer = New System.Windows.Forms.Timer
        MainControlModule.PollingTimer = PollingTimer

        ChangeComponentLanguage()
        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height
        CrtCalcLbl()
        CrtCntrLbl()
        CrtDigINLbl()
        CrtDigOUTLbl()
        DigInStrASCII()
        DataBndDigIN()
        DataBndDigOUT()
        DataBndMisc()
        DataBndConfig()
        InitScndValLbl()
        InitUsrSettings()
        InitPnlButton()
        MBVariable.AllEvntEnb = True
        MBVariable.FastRqstRspns = False
        UserOutputsLabel_updateNames()
        ' The status bar items are handed over before Remote_Connect, so connection progress can
        ' be shown from the start.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr
        Remote_Connect()
    End Sub

    ''' <summary>
    ''' The user's saved choices: password protection, graph scales and the folders of the event,
    ''' parameter and language files.
    ''' </summary>
    Private Sub InitUsrSettings()
        Try
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                PassPrtctEnbl = True
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                PassPrtctEnbl = False
                CnfgModeEnable = True
            End If

            If My.Settings.THDSclIx_UsrSet < 10 Or My.Settings.THDSclIx_UsrSet > MBPollTimeMin Then
                My.Settings.THDSclIx_UsrSet = MBPollTimeMin
            End If
            THDChrtSclIx = My.Settings.THDSclIx_UsrSet
            SetScale_THD_Graph(THDChrtSclIx)

            If My.Settings.ScopeSclIx_UsrSet < 1 Or My.Settings.ScopeSclIx_UsrSet > 5 Then
                My.Settings.ScopeSclIx_UsrSet = 5
            End If
            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet
            SetScale_Scope_Graph(ScopeChrtSclIx)

            If My.Settings.EvntRcrdPath = "" Then
                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath
            End If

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
        Catch ex As Exception
            MessageBox.Show(ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        RefreshTrVwScd(e.Node.Name)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        RefreshTrVwCnfg(e.Node.Name)
    End Sub

    ''' <summary>
    ''' Root node k opens page k of the monitoring pages, as TbCntrl_AllViewScd's handler selects
    ''' node k for page k. The LCD is read while the first node is selected.
    ''' </summary>
    Private Sub RefreshTrVwScd(ByVal NdName As String)
        Try
            Dim NdIx As Integer = TrVw_MainScd.Nodes.IndexOfKey(NdName)
            If NdIx >= 0 And NdIx < TbCntrl_AllViewScd.TabPages.Count Then TbCntrl_AllViewScd.SelectTab(NdIx)
            LcdRdDataEnb = (NdIx = MainTabInScd.TabMain)
        Catch ex As Exception
            If debugShowError Then MsgBox("RefreshTrVwScd() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Root node k stands for the configuration group ChangeComponentLanguage names it (module,
    ''' generator, mains, engine, analog inputs, digital inputs, digital outputs, communication,
    ''' synchronization), child j for page j of the group's tab control. A group node opens its first
    ''' page; mains and synchronization have no page in this window and open nothing.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        Dim GrpTab() As Integer = {CnfgTabModeEnm.Cnfg, CnfgTabModeEnm.GensCnfg, 0, CnfgTabModeEnm.EngineCnfg, CnfgTabModeEnm.SndCnfg,
                                   CnfgTabModeEnm.DigINCnfg, CnfgTabModeEnm.DigOUTCnfg, CnfgTabModeEnm.CommCnfg}
        Dim GrpTbCntrl() As TabControl = {TbCntrl_DevCnfg, TbCntrl_GensCnfg, Nothing, TbCntrl_EngineCnfg, TbCntrl_SndCnfg, TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}
        Try
            Dim Nd() As TreeNode = TrVw_MainConfig.Nodes.Find(NdName, True)
            If Nd.Length = 0 Then Exit Sub
            Dim GrpNd As TreeNode = If(Nd(0).Parent Is Nothing, Nd(0), Nd(0).Parent)
            Dim GrpIx As Integer = GrpNd.Index
            If GrpIx >= GrpTab.Length OrElse GrpTbCntrl(GrpIx) Is Nothing Then Exit Sub
            Dim PgIx As Integer = If(Nd(0).Parent Is Nothing, 0, Nd(0).Index)
            If PgIx < GrpTbCntrl(GrpIx).TabPages.Count Then GrpTbCntrl(GrpIx).SelectedIndex = PgIx
            MainTabIx = GrpTab(GrpIx)
            SlctMainTab(MainTabIx)
        Catch ex As Exception
            If debugShowError Then MsgBox("RefreshTrVwCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the device code, hardware and software version from register 10609 and sets
    ''' DeviceType for the pages: this window's device has the four senders and eight inputs of
    ''' type 2.
    ''' </summary>
    Public Function FindDevice() As String
        Try
            Dim ReturnStrng As String = ""
            SetMBVars(10609, 3, 1)
            If Glb_ReadHoldingRegister() = 1 And MBRdRegBuf(0) = &HD470 Then
                DevTypInfo(0) = MBRdRegBuf(0)
                DevTypInfo(1) = MBRdRegBuf(1)
                DevTypInfo(2) = MBRdRegBuf(2)
                SWVersion = MBRdRegBuf(2)
                ReturnStrng = "Device ID: " & MBRdRegBuf(0).ToString("X4") & " - HW Ver: " & MBRdRegBuf(1).ToString & " - SW Ver: " & Hex(MBRdRegBuf(2))
                DeviceType = 2
            Else
                ReturnStrng = languageDict.Item("DeviceNotFound")
                DeviceType = 0
            End If
            TlStrpLbl1_DeviceID.Text = ReturnStrng
            LoadBckgrndPic()
            SetPageForDevice()
            SetRelatedDataBind()
            Return ReturnStrng
        Catch ex As Exception
            If debugShowError Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The function and option texts of each digital input, from its configuration word.
    ''' </summary>
    Sub GetDigINConfigType()
        Dim PtrCnt As UInt16
        Try
            For i As Integer = 0 To DigINNo - 1
                PtrCnt = (InCnfgPar(i) And InCnfgMask(0)) >> (InCnfgShft(0) And 15) And InCnfgShftMask(0)
                If PtrCnt >= DigINDefStr.Length Then PtrCnt = DigINDefStr.Length - 1
                InCnfgStrTbl(i, 0) = DigINDefStr(PtrCnt).Trim
                For j As Integer = 1 To 6
                    PtrCnt = (InCnfgPar(i) And InCnfgMask(j)) >> (InCnfgShft(j) And 15) And InCnfgShftMask(j)
                    InCnfgStrTbl(i, j) = InCnfgStr(j)(PtrCnt)
                Next
            Next
        Catch ex As Exception
            If debugShowError Then MsgBox("GetDigINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>The function text of each digital output, from its configuration word.</summary>
    Sub GetOUTConfigType()
        Dim Ptr As UInt16
        Try
            For i As Integer = 0 To OutCnfgStrTbl.Length - 1
                Ptr = OutCnfgPar(i)
                If Ptr >= DigOUTDefStr.Length Then Ptr = DigOUTDefStr.Length - 1
                OutCnfgStrTbl(i) = DigOUTDefStr(Ptr).Trim
            Next
        Catch ex As Exception
            If debugShowError Then MsgBox("GetOUTConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the harmonics of the selected channel: THD at order 1 (buffer 97 in tenths of a
    ''' percent), the odd orders 3 to 31 from buffers 99 on; the even orders stay 0. Returns True
    ''' when the chart could not be drawn.
    ''' </summary>
    Public Function Drw_ThdChart() As Boolean
        Try
            Dim SrSndVal As DataVisualization.Charting.Series = THDChart.Series(0)
            SrSndVal.Points(1).YValues(0) = Math.Min(Math.Max(ScdRdBuffer(97) / 10.0, 0.0), 100.0)
            For i As Integer = 1 To 15
                SrSndVal.Points(2 * i).YValues(0) = 0.0
                SrSndVal.Points(2 * i + 1).YValues(0) = Math.Min(Math.Max(ScdRdBuffer(98 + i) / 10.0, 0.0), 100.0)
            Next
            THDChart.Titles("Ttl_Harmonic").Text = languageDict.Item("Harmonics") & " : " & THDChrtTtlStr
            THDChart.ResetAutoValues()
            THDChart.Invalidate()
            Return False
        Catch ex As Exception
            If debugShowError Then MsgBox("Drw_ThdChart() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return True
        End Try
    End Function

    ''' <summary>Draws the 100 scope samples, clamped to +-5120. Returns True when it could not.</summary>
    Public Function Drw_ScpChart() As Boolean
        Try
            Dim SrSndVal As DataVisualization.Charting.Series = ScopeChart.Series(0)
            For i As Integer = 0 To 99
                SrSndVal.Points(i).YValues(0) = Math.Min(Math.Max(ScopeData(i), -5120), 5120)
            Next
            ScopeChart.Titles("Ttl_Scope").Text = languageDict.Item("ScopeMeter") & " : " & THDChrtTtlStr
            ScopeChart.ResetAutoValues()
            ScopeChart.Invalidate()
            Return False
        Catch ex As Exception
            If debugShowError Then MsgBox("Drw_ScpChart() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The labels of the values GetScadaData shows by index: 0 to 51 the input (mains) and output
    ''' (genset) voltages, currents, powers and power factors in the order of the measurement
    ''' block, 52 the frequency, 53 the harmonic channel the device shows (no label), 54 to 56 the three temperatures, 57 the work hours,
    ''' 58 to 60 the motor service times (minutes), 61 and 62 the service times (hours). Indexes
    ''' without a label on the page keep a placeholder.
    ''' </summary>
    Public Sub CrtCalcLbl()
        For i As Integer = 0 To CalcShdLbl.Length - 1
            CalcShdLbl(i) = New Label
        Next
        Dim Lbl() As Label = {Lbl_Mains_Val_V_L1N, Lbl_Mains_Val_V_L2N, Lbl_Mains_Val_V_L3N, Lbl_Gen_Val_V_L1N, Lbl_Gen_Val_V_L2N, Lbl_Gen_Val_V_L3N,
                              Lbl_Mains_Val_V_L12, Lbl_Mains_Val_V_L21, Lbl_Mains_Val_V_L31, Lbl_Gen_Val_V_L12, Lbl_Gen_Val_V_L21, Lbl_Gen_Val_V_L31,
                              Lbl_Mains_Val_A_L1, Lbl_Mains_Val_A_L2, Lbl_Mains_Val_A_L3, Lbl_Gen_Val_A_L1, Lbl_Gen_Val_A_L2, Lbl_Gen_Val_A_L3, Lbl_Mains_Val_A_NCur, Lbl_Gen_Val_A_NCur,
                              Lbl_Mains_Val_kW_L1, Lbl_Mains_Val_kW_L2, Lbl_Mains_Val_kW_L3, Lbl_Gen_Val_kW_L1, Lbl_Gen_Val_kW_L2, Lbl_Gen_Val_kW_L3, Lbl_Mains_Val_kW_Tot, Lbl_Gen_Val_kW_Tot,
                              Lbl_Mains_Val_kVAr_L1, Lbl_Mains_Val_kVAr_L2, Lbl_Mains_Val_kVAr_L3, Lbl_Gen_Val_kVAr_L1, Lbl_Gen_Val_kVAr_L2, Lbl_Gen_Val_kVAr_L3, Lbl_Mains_Val_kVAr_Tot, Lbl_Gen_Val_kVAr_Tot,
                              Lbl_Mains_Val_kVA_L1, Lbl_Mains_Val_kVA_L2, Lbl_Mains_Val_kVA_L3, Lbl_Gen_Val_kVA_L1, Lbl_Gen_Val_kVA_L2, Lbl_Gen_Val_kVA_L3, Lbl_Mains_Val_kVA_Tot, Lbl_Gen_Val_kVA_Tot,
                              Lbl_Mains_Val_Pf_L1, Lbl_Mains_Val_Pf_L2, Lbl_Mains_Val_Pf_L3, Lbl_Gen_Val_Pf_L1, Lbl_Gen_Val_Pf_L2, Lbl_Gen_Val_Pf_L3, Lbl_Mains_Val_Pf_Tot, Lbl_Gen_Val_Pf_Tot,
                              Lbl_Mains_Val_Hz_NA, New Label,
                              Lbl_Gnrl_Sens1Temp_Val, Lbl_Gnrl_Sens2Temp_Val, Lbl_Gnrl_Sens3Temp_Val, Lbl_Gnrl_WorkHours_Val,
                              Lbl_Gnrl_Mt1ServTime_Val, Lbl_Gnrl_Mt2ServTime_Val, Lbl_Gnrl_Mt3ServTime_Val, Lbl_Gnrl_Serv1Time_Val, Lbl_Gnrl_Serv2Time_Val}
        For i As Integer = 0 To Lbl.Length - 1
            CalcShdLbl(i) = Lbl(i)
        Next
    End Sub

    ''' <summary>
    ''' The counter labels in the order of the counter block the resets name: run hours, the motor
    ''' service times 1 to 3, general services 1 and 2, the two input impact counters; 15 to 17 the
    ''' mains energies. Indexes with no label on the page keep a placeholder.
    ''' </summary>
    Public Sub CrtCntrLbl()
        For i As Integer = 0 To CounterShdLbl.Length - 1
            CounterShdLbl(i) = New Label
        Next
        Dim Lbl() As Label = {Lbl_Cntrs_EngRunHr_Val, Lbl_Cntrs_EngSrvToMin1_Val, Lbl_Cntrs_EngSrvToMin2_Val, Lbl_Cntrs_EngSrvToMin3_Val,
                              Lbl_Cntrs_GnrlSrvToHr1_Val, Lbl_Cntrs_GnrlSrvToHr2_Val, Lbl_Cntrs_DigInImpact1_Val, Lbl_Cntrs_DigInImpact2_Val}
        For i As Integer = 0 To Lbl.Length - 1
            CounterShdLbl(i) = Lbl(i)
        Next
        CounterShdLbl(15) = Lbl_Cntrs_MainsTotalKWh_Val
        CounterShdLbl(16) = Lbl_Cntrs_MainsTotalKVArh_Ind_Val
        CounterShdLbl(17) = Lbl_Cntrs_MainsTotalKVArh_Cap_Val
    End Sub

    ''' <summary>
    ''' Copies the input and output readings of their own pages to the general page.
    ''' </summary>
    Public Sub SetGnrlPgLbl()
        Dim SrcLbl() As Label = {Lbl_Mains_Val_V_L1N, Lbl_Mains_Val_V_L2N, Lbl_Mains_Val_V_L3N, Lbl_Mains_Val_V_L12, Lbl_Mains_Val_V_L21, Lbl_Mains_Val_V_L31,
                                 Lbl_Mains_Val_A_L1, Lbl_Mains_Val_A_L2, Lbl_Mains_Val_A_L3, Lbl_Mains_Val_Hz_NA, Lbl_Mains_Val_kW_Tot, Lbl_Mains_Val_kVAr_Tot, Lbl_Mains_Val_kVA_Tot, Lbl_Mains_Val_Pf_Tot,
                                 Lbl_Gen_Val_V_L1N, Lbl_Gen_Val_V_L2N, Lbl_Gen_Val_V_L3N, Lbl_Gen_Val_V_L12, Lbl_Gen_Val_V_L21, Lbl_Gen_Val_V_L31}
        Dim DstLbl() As Label = {Lbl_GnrlInp_Val_V_L1N, Lbl_GnrlInp_Val_V_L2N, Lbl_GnrlInp_Val_V_L3N, Lbl_GnrlInp_Val_V_L1L2, Lbl_GnrlInp_Val_V_L2L3, Lbl_GnrlInp_Val_V_L3L1,
                                 Lbl_GnrlInp_Val_A_L1, Lbl_GnrlInp_Val_A_L2, Lbl_GnrlInp_Val_A_L3, Lbl_GnrlInp_Val_Hz_NA, Lbl_GnrlInp_Val_kW_Tot, Lbl_GnrlInp_Val_kVAr_Tot, Lbl_GnrlInp_Val_kVA_Tot, Lbl_GnrlInp_Val_Pf_Tot,
                                 Lbl_GnrlOut_Val_V_L1N, Lbl_GnrlOut_Val_V_L2N, Lbl_GnrlOut_Val_V_L3N, Lbl_GnrlOut_Val_V_L1L2, Lbl_GnrlOut_Val_V_L2L3, Lbl_GnrlOut_Val_V_L3L1}
        Try
            For i As Integer = 0 To DstLbl.Length - 1
                DstLbl(i).Text = SrcLbl(i).Text
            Next
            Lbl_Gnrl_Alarm_Val.Text = Lbl_Alarm_Val_ShtDwn.Text & Lbl_Alarm_Val_Wrn.Text
        Catch ex As Exception
            If debugShowError Then MsgBox("SetGnrlPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
