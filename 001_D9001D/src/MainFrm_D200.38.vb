Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const DEBUGGING_ENABLED As Boolean = False

    Private Const DbgMsgOnOff As Boolean = False
    Private Const ManuelDebug As Boolean = False
    Private Const CrtDbgExcptnChKBool As Boolean = False
    ' The device's flash (IAP) status register, read by CheckIAP_Status.
    Private Const IapSts As UShort = MBRegAddr.IAPStatus

    Public DigINNo As Byte
    Public DigOUTNo As Byte
    Public SndINNo As Byte
    Public InCnfgPar() As UInt16
    Public SndCnfgPar() As UInt16
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean
    Public CounterData() As Int64
    Public CntrsEngSrvVisual() As Boolean
    ' Rows are 0 shutdown, 1 load dump and 2 warning; entries are 1-based alarm numbers.
    Public AlarmIxTbl(,) As Integer
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label
    Public UsrPgShdLbl() As Label
    Public ScdRdBuffer() As Int32
    Private THDChrtTtlStr As String
    Public HarmChnIxOnDev As Integer
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean

    ' Controls the window's code names and no piece declares (placed by PlainLayout).
    Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView
    Friend WithEvents DtGrd_Col_EventNo, DtGrd_Col_Event, DtGrd_Col_Date, DtGrd_Col_Mode, DtGrd_Col_State, DtGrd_Col_GVolt, DtGrd_Col_GCur, DtGrd_Col_GPf,
        DtGrd_Col_GFrq, DtGrd_Col_OilPrs, DtGrd_Col_EngTemp, DtGrd_Col_FlLvl, DtGrd_Col_OilTemp, DtGrd_Col_EngSpd, DtGrd_Col_BatVolt, DtGrd_Col_ChrgVlt,
        DtGrd_Col_CnpyTemp, DtGrd_Col_AmbTemp, DtGrd_Col_GWatt, DtGrd_Col_MVolt, DtGrd_Col_MFrq, DtGrd_Col_SPN, DtGrd_Col_FMI, DtGrd_Col_AirDifPrs,
        DtGrd_Col_AmbAirTemp, DtGrd_Col_ExGasTemp, DtGrd_Col_EngRunHours As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChckBx_Cnfg_EvntPrdc As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Mdl_WklySch, GrpBx_Cnfg_Mdl_TimeAdj, GrpBx_Cnfg_Mdl_LclTmZn, GrpBx_Cnfg_DtLog_Period As System.Windows.Forms.GroupBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Mon As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Mon, Lbl_Cnfg_WklySch_Tue, Lbl_Cnfg_WklySch_Wed, Lbl_Cnfg_WklySch_Thu, Lbl_Cnfg_WklySch_Fri, Lbl_Cnfg_WklySch_Sat,
        Lbl_Cnfg_WklySch_Sun, Lbl_Cnfg_Tm_LclTmZn, Lbl_Cnfg_LclTmZn_Unt, Lbl_Cnfg_DtLogPeriod, Lbl_Cnfg_DtLogPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Btn_Schdl_MonAllOn, Btn_Schdl_MonAllOff, Btn_Schdl_TueAllOn, Btn_Schdl_WedAllOn, Btn_Schdl_ThuAllOn, Btn_Schdl_FriAllOn, Btn_Schdl_SatAllOn,
        Btn_Schdl_SunAllOn, Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Private BCLR() As UInt16
    Public GlobalUserOutputState As UInt16
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr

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
    Public EvntReadBuf() As UInt16
    Public LastEventIx As Integer
    Public RdEvntNum As UInt16
    Public SndTable(,,) As Short
    Public SndMaxValBuf() As Short

    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table 
    Public OutCnfgStrTbl() As String 'Digital Output Config String Table
    Public SndCnfgStrTbl(,) As String 'Senders Config String Table 
    Public SndUntStrTbl() As String ' Senders Unit Table
    Public SndScndUntStrTbl() As String
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public DevicePswrdBuf() As UInt16
    Public Const MBPollTimeMin As Integer = 100


    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub


    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Hand the timer to the shared module first, so later setup and the connection code use this
    ''' form's timer.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15), AnINFncShdLbl(2), AnINScndValShdLbl(2)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(19), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300", "D200"}
        ' The inputs, senders and outputs this window's pages and scada labels hold.
        DigINNo = 6 : SndINNo = 3 : DigOUTNo = 3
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
        AlarmsStringForOutPuts = New List(Of String)
        ScadaOutputControlState = New List(Of Control)
        MainControlModule.PollingTimer = PollingTimer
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
    ''' Root node k opens tab k, for k from 0 to 11. Cases are checked in order, so a name matching
    ''' no root node, such as a child node, reads all 12 root nodes and needs them all to exist.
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
        End Select

        ' LCD data reading is on only while node 0 is selected; any other node, child nodes
        ' included, turns it off.
        If NdName = TrVw_MainScd.Nodes(0).Name Then
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If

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
            If False Then MsgBox("MainFrm_D200/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If False Then MsgBox("MainFrm_D200/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
                If MBRdRegBuf(0) = &HD200 Then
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
                        ' The D200 is device type 4, as the connection form sets it for its files.
                        DeviceType = 4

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
    ''' The value labels of the user page, one for each of its twelve combo boxes.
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
End Class
End Namespace
