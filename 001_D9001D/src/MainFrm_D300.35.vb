Imports System.IO.Ports
Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const DEBUGGING_ENABLED As Boolean = False
    Private Const BlckDbgInfoMsgBox As Boolean = False
    Private Const blnTest As Boolean = False
    Private Const TraceFlg As Boolean = False
    Private Const SendErrEnable As Boolean = False

    ' Word indexes into CnfgElcPrm.SRegParam, as SetPageMainsConfig reads them back.
    Private Const GnsCfgReg0Ix As Integer = 0
    Private Const GnsCfgReg1Ix As Integer = 1
    Private Const GnsCfgReg2Ix As Integer = 2
    Private Const GnsCfgReg3Ix As Integer = 3
    Private Const GnsCfgReg4Ix As Integer = 4
    Private Const GnsCfgReg5Ix As Integer = 5
    Private Const GnsCfgReg6Ix As Integer = 6
    Private Const GnsCfgReg7Ix As Integer = 7
    Private Const GnsCfgReg8Ix As Integer = 8
    Private Const GnsCfgReg9Ix As Integer = 9
    Private Const GnsCfgReg10Ix As Integer = 10
    Private Const GnsCfgReg11Ix As Integer = 11
    Private Const GnsCfgReg12Ix As Integer = 12
    Private Const GnsCfgReg13Ix As Integer = 13
    Private Const GnsCfgReg14Ix As Integer = 14
    Private Const GnsCfgReg15Ix As Integer = 15
    Private Const GnsCfgReg16Ix As Integer = 16
    Private Const GnsCfgReg17Ix As Integer = 17
    Private Const GnsCfgReg18Ix As Integer = 18
    Private Const GnsCfgReg20Ix As Integer = 20
    Private Const GnsCfgReg21Ix As Integer = 21
    Private Const GnsCfgReg27Ix As Integer = 27
    Private Const GnsCfgReg28Ix As Integer = 28
    Private Const GnsCfgReg29Ix As Integer = 29
    Private Const GnsCfgReg30Ix As Integer = 30
    Private Const GnsCfgReg31Ix As Integer = 31
    Private Const GnsCfgReg32Ix As Integer = 32
    Private Const GnsCfgReg33Ix As Integer = 33
    Private Const GnsCfgReg34Ix As Integer = 34
    Private Const GnsCfgReg35Ix As Integer = 35
    Private Const GnsCfgReg36Ix As Integer = 36
    Private Const GnsCfgReg37Ix As Integer = 37
    Private Const GnsCfgReg38Ix As Integer = 38
    Private Const GnsCfgReg39Ix As Integer = 39
    Private Const GnsCfgReg40Ix As Integer = 40
    Private Const GnsCfgReg41Ix As Integer = 41
    Private Const GnsCfgReg42Ix As Integer = 42
    Private Const GnsCfgReg43Ix As Integer = 43
    Private Const GnsCfgReg44Ix As Integer = 44
    Private Const GnsCfgReg45Ix As Integer = 45
    Private Const GnsCfgReg46Ix As Integer = 46
    Private Const GnsCfgReg47Ix As Integer = 47
    Private Const GnsCfgReg48Ix As Integer = 48
    Private Const GnsCfgReg49Ix As Integer = 49
    Private Const GnsCfgReg50Ix As Integer = 50
    Private Const GnsCfgReg51Ix As Integer = 51
    Private Const GnsCfgReg52Ix As Integer = 52
    Private Const GnsCfgReg53Ix As Integer = 53
    Private Const GnsCfgReg54Ix As Integer = 54
    Private Const GnsCfgReg55Ix As Integer = 55
    Private Const GnsCfgReg56Ix As Integer = 56
    Private Const GnsCfgReg57Ix As Integer = 57

    ' Image indexes of the panel buttons (DevBtnImg: 0 led off, 2 led on, 4 red led on) and of
    ' the single line picture (1 for mains on, 2 for genset on).
    Private Enum eLedIx
        Red = 0
        LightGreen = 2
        LightRed = 4
    End Enum
    Private Enum eGnsMnsCntr
        BothOff = 0
        MnsOn = 1
        GnsOn = 2
        BothOn = 3
    End Enum

    ' Request codes as HandleRequest dispatches them.
    Private Enum RqstType
        ChngHarmChn = 0
        SlctMainTab = 1
        RdFromDev = 2
        RdFromFile = 3
        WrToDev = 4
        WrToFile = 5
        CounterReset = 6
        EventLogRead = 7
        EventLogWrToFile = 8
        SetDevTime = 9
        SetBootMode = 10
        OpenConnection = 11
        SimulateButton = 12
        WriteCounter = 13
        ReadLanguageFromDevice = 14
        WriteLanguageToFile = 15
        UpLoadLng = 16
        UpLoadOutPuts = 17
    End Enum
    Private Enum Requests
        Rd_Frm_Dev = RqstType.RdFromDev
        Wr_To_File = RqstType.WrToFile
        CounterReset = RqstType.CounterReset
    End Enum

    Public PollStatus As Boolean
    Public PollCancel As Boolean
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Dim THDChrtSclIx As Int32
    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String
    Dim LangFilePathStr As String
    Public UsrPgPrmIxBuf() As Int32
    Public UsrPgSdwLblIx() As Integer
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Private FileSaveTime As DateTime
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public DeviceType As Integer
    Private DeviceTypNm() As String
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    ' Event log: 400 records of 32 words, read in 7 pages of 32 blocks of 64 words.
    Public Const MaxEventNum As Integer = 400
    Private Const MaxEventPageSize As Integer = 64
    Private Const EvntPerPageSize As Integer = 32
    Private Const EvntPageEvntCnt As Integer = 32
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public AlarmsStringForOutPuts As New List(Of String)
    Public SndTable(,,) As Short
    Public SndMaxValBuf() As Short
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ComFunc As New CommonFunctions
    Public CalcShdLbl() As Label
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public DigINSts() As UInt16
    Public DigOUTSts() As UInt16
    Public OutCnfgPar() As UInt16
    Public CntrsEngSrvVisual() As Boolean
    Private BCLR() As UInt16
    Public CounterShdLbl() As Label
    Public DigINNo As Byte
    Public DigOUTNo As Byte
    Public SndINNo As Byte
    Public InCnfgPar() As UInt16
    Public SndCnfgPar() As UInt16
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean
    Private THDChrtTtlStr As String
    Public HarmChnIxOnDev As Integer
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean
    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table
    Public OutCnfgStrTbl() As String 'Digital Output Config String Table
    Public SndCnfgStrTbl(,) As String 'Senders Config String Table
    Public SndUntStrTbl() As String ' Senders Unit Table
    Public SndScndUntStrTbl() As String
    Public CounterData() As Int64
    Public AlarmIxTbl(,) As UShort
    Public ScdRdBuffer() As Int32
    Public UsrPgShdLbl() As Label
    Public DevicePswrdBuf() As UInt16

    Public Sub New()
        AllEvntEnb = False              'the plain layout sets values before their ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    ''' <summary>
    ''' Hand the timer to the shared module first, so later setup and the connection code use this
    ''' form's timer.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15), AnINFncShdLbl(3), AnINScndValShdLbl(3)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(19), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255), ScdRdBuffer(&HDC)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300"}
        ' The inputs, senders and outputs this window's pages and scada labels hold.
        DigINNo = 8 : SndINNo = 3 : DigOUTNo = 4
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

    ''' <summary>
    ''' Opens the configuration page for the tree node whose Name equals NdName. A name that matches
    ''' no case leaves every tab control as it was.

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
                    MBRdRegBuf(0) = &HD545 Or MBRdRegBuf(0) = &HD501 Then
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
    End Sub

    ''' <summary>
    ''' Shows each sender's function, as GetSndINConfigType found it, on the analog input page.
    ''' </summary>


    ' Device kinds as FindDevice sets DeviceType: 1 for the D700 family, 2 for the D500 family, 3 for the D300.
    Private Enum DevTypIx
        None = 0
        D5M = 1
        D5MB = 2
        D5MB_500 = 3
    End Enum

    ''' <summary>
    ''' ConTyp 1 reads the TCP/IP port, 0 and 2 read no link setting of their own. The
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
                ' This window holds no RS485 or network address fields: only the TCP/IP port is read.
                If ConTyp = 1 Then
                    '---------------------TCP/IP port
                    MBVariable.SetMBVars(AllRdRegs, 2)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt = 1 Then
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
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
                MsgBox("MainFrm_D300/ScadaStart() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Return 0

    End Function

    Public Sub ScadaStop()
        ' These are only flags. The timer keeps running until its next tick, which sees PollCancel
        ' and calls SetStopParam.
        PollCancel = True
        ScanModeActive = False
    End Sub

    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub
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

    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged
        Dim objcmbbxsend As ComboBox
        Dim ADMaskedTxtBx As System.Windows.Forms.MaskedTextBox = Nothing

        objcmbbxsend = CType(sender, ComboBox)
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
        End Select

        ' Only the first function choice enables the value field. No selection (index -1) disables
        ' it, like any other choice.
        If (objcmbbxsend.SelectedIndex = 0) Then
            ADMaskedTxtBx.Enabled = True
        Else
            ADMaskedTxtBx.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The user page's twelve value labels, in the order of the user page combo boxes.
    ''' </summary>
    Public Sub CrtUsrPgLbl()
        UsrPgShdLbl = {Lbl_UsrPg_Prm_Val1, Lbl_UsrPg_Prm_Val2, Lbl_UsrPg_Prm_Val3, Lbl_UsrPg_Prm_Val4, Lbl_UsrPg_Prm_Val5, Lbl_UsrPg_Prm_Val6,
                       Lbl_UsrPg_Prm_Val7, Lbl_UsrPg_Prm_Val8, Lbl_UsrPg_Prm_Val9, Lbl_UsrPg_Prm_Val10, Lbl_UsrPg_Prm_Val11, Lbl_UsrPg_Prm_Val12}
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

    '**************************************************************************************************************
    '   GetScadaData()
    '**************************************************************************************************************
    Public Function GetScadaData() As Byte
        ' Polls one full screen update. It returns 1 when the last read succeeded, the failing
        ' status when a required read fails, 250 on a FastRqstRspns exit, and 0 on any exception.
        Dim RcvStatus As Byte
        Dim j, i As Integer
        Dim RegAdd(,) As Integer

        Dim CalcData As Double
        Dim tempS32 As Int32

        Dim tempU16_1 As UInt16
        Dim tempU16_2 As UInt16
        Dim tempU16_3 As UInt16
        Dim tempStrA As String
        Dim tempUInt16 As UInt16
        Dim tempUInt8 As Integer
        Dim ShtDwnAlrmCntr As Byte
        Dim LdDmpAlrmCntr As Byte
        Dim WrnAlrmCntr As Byte
        Dim Time_srt As Int64
        Dim DataIsNotValid As Boolean

        Try
            RcvStatus = &H0
            ' Start time of this poll, handed to CalcPollTmrInterval each time the timer is
            ' restarted.
            Time_srt = Now.Ticks
            ' The timer stays off while the poll runs, so no Tick is raised mid-poll. Only the
            ' normal end and the FastRqstRspns exits turn it back on; the early returns on a
            ' failed read and the Catch leave it disabled.
            PollingTimer.Enabled = False

            j = 0
            i = 0
            CalcData = 0.0
            tempS32 = 0
            RegAdd = RDScdSequnce
            Call MBVariable.SetMBVars(RegAdd, &H0)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                For j = 0 To 114
                    ' FastRqstRspns abandons this poll at the next check: the timer is restarted
                    ' and 250 is returned, a value distinct from the 0 and 1 status codes. The
                    ' same check repeats in every long loop below.
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' i is the word cursor into MBRdRegBuf and advances by each entry's width. A
                    ' RegWrdSize code other than 1, 2, &H81 or &H82 consumes no word and leaves
                    ' that ScdRdBuffer entry with its previous value.
                    If RegWrdSize(j) = 1 Then
                        ScdRdBuffer(j) = MBVariable.MBRdRegBuf(i)
                        i = i + 1

                    ElseIf RegWrdSize(j) = &H81 Then

                        ' Code &H81 marks a signed 16-bit word: bit 15 set means negative, so
                        ' 0xFFFE (65534) becomes 65534 - 65536 = -2.
                        tempS32 = MBVariable.MBRdRegBuf(i)
                        If (tempS32 And &H8000) Then
                            tempS32 = tempS32 - &H10000
                        End If
                        ScdRdBuffer(j) = tempS32
                        i = i + 1

                    ElseIf RegWrdSize(j) = 2 Then

                        ' Code 2 is a 32-bit value sent low word first; low 0x0001 at i and high
                        ' 0x0002 at i + 1 give 0x00020001 = 131073.
                        tempS32 = MBVariable.MBRdRegBuf(i + 1)
                        tempS32 = (tempS32 << &H10) + MBVariable.MBRdRegBuf(i)
                        ScdRdBuffer(j) = tempS32
                        i = i + 2

                    ElseIf RegWrdSize(j) = &H82 Then
                        ' Code &H82 is assembled in Int64, and values above Int32.MaxValue are
                        ' folded back to negatives, so 0xFFFFFFFF becomes -1 before it is stored
                        ' in the Int32 buffer.
                        Dim tempS16B As Int64
                        tempS16B = MBVariable.MBRdRegBuf(i + 1)
                        tempS16B = (tempS16B << &H10) + MBVariable.MBRdRegBuf(i)
                        If (tempS16B > 2147483647) Then
                            tempS16B = tempS16B - &H100000000
                        End If
                        ScdRdBuffer(j) = tempS16B
                        i = i + 2
                    End If
                Next

                For j = 0 To 68
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' A raw value inside the ScdMinMaxVal(j, 0)..ScdMinMaxVal(j, 1) range is
                    ' divided by DivConstVars(j) and formatted; for example 2305 with divisor 10
                    ' shows 230.5. Outside the range the text in ScdMinMaxVal(j, 2) is shown.
                    If ScdRdBuffer(j) >= CType(ScdMinMaxVal(j, &H0), Integer) And ScdRdBuffer(j) <= CType(ScdMinMaxVal(j, &H1), Integer) Then
                        CalcData = CType(ScdRdBuffer(j), Double) / CType(DivConstVars(j), Double)
                        CalcShdLbl(j).Text = String.Format(ScdValCalcFormat(j), CalcData)
                    Else
                        CalcShdLbl(j).Text = ScdMinMaxVal(j, &H2)
                    End If
                Next

                For j = &H45 To &H51
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' In this group &H7FFF also counts as no value and gets the ScdMinMaxVal(j, 2)
                    ' text even when it lies inside the range.
                    If ScdRdBuffer(j) >= CType(ScdMinMaxVal(j, &H0), Integer) And ScdRdBuffer(j) <= CType(ScdMinMaxVal(j, &H1), Integer) And ScdRdBuffer(j) <> &H7FFF Then
                        CalcData = CType(ScdRdBuffer(j), Double) / CType(DivConstVars(j), Double)
                        CalcShdLbl(j).Text = String.Format(ScdValCalcFormat(j), CalcData)
                    Else
                        CalcShdLbl(j).Text = ScdMinMaxVal(j, &H2)
                    End If
                Next


                For j = &H52 To &H72
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ScdRdBuffer(j) >= CType(ScdMinMaxVal(j, &H0), Integer) And ScdRdBuffer(j) <= CType(ScdMinMaxVal(j, &H1), Integer) Then
                        CalcData = CType(ScdRdBuffer(j), Double) / CType(DivConstVars(j), Double)
                        CalcShdLbl(j).Text = String.Format(ScdValCalcFormat(j), CalcData)
                    Else
                        CalcShdLbl(j).Text = ScdMinMaxVal(j, &H2)
                    End If
                Next

                Call SetCalcAnLbl()
                Call SetCalcOtherUnit()

                ' Entry &H72 holds the harmonic channel the device is showing.
                HarmChnIxOnDev = ScdRdBuffer(&H72)
                ' When HarmChnChck is set, the combo box follows the device's channel, but only
                ' for values 0..HarmChnIxMax and only when it differs from the current selection.
                If (HarmChnChck) Then
                    If (HarmChnIxOnDev <> HarmChnIx) Then
                        If (HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0) Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If

                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict.Item("Channel") & " : " & HarmLableStr(ScdRdBuffer(&H72))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(&H72))
                End If

                For j = 0 To DigINNo - 1
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' Each local input takes two bits of ScdRdBuffer(89), with input j at bits 2j
                    ' and 2j + 1. Input 3 reads bits 6 and 7, giving a state of 0..3.
                    DigINSts(j) = (ScdRdBuffer(89) >> (j * 2)) And &H3
                Next
                SetDigINLbl(1)
                DataIsNotValid = Drw_ThdChart()

            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            Call MBVariable.SetMBVars(RDExternalIO, &H0)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            ' A failed external input read does not end the poll; the inputs keep their previous
            ' states. The same holds for the external outputs below.
            If RcvStatus = &H1 Then
                DigIN_ScadaData_Initialized_state = True


                Dim tempU16_DINst1 As UInt16
                Dim tempU16_DINst2 As UInt16
                Dim tempU8_ARINst1 As UInt16 = 1
                Dim tempU16_MASK As UInt16 = 0
                ' External inputs are stored from index 8 onward, after the local inputs; the two
                ' 16-bit words fill DigINSts(8) to DigINSts(39).
                Dim tempCounter As UInt16 = 8
                Dim i1 As Int16

                tempU16_DINst1 = MBVariable.MBRdRegBuf(&H0)
                tempU16_DINst2 = MBVariable.MBRdRegBuf(&H1)

                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_DINst1 And tempU16_MASK) > 0) Then
                        DigINSts(tempCounter) = 1
                    Else
                        DigINSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                tempU16_MASK = 0
                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_DINst2 And tempU16_MASK) > 0) Then
                        DigINSts(tempCounter) = 1
                    Else
                        DigINSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                Call SetDigINLbl(1)

            End If


            '-------------------------------------------------
            Call MBVariable.SetMBVars(RDExternalIO, &H1)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                DigOut_ScadaData_Initialized_state = True

                tempU16_1 = MBVariable.MBRdRegBuf(&H0)
                tempU16_2 = MBVariable.MBRdRegBuf(&H1)
                tempU16_3 = MBVariable.MBRdRegBuf(&H2)
                Dim tempU8_ARINst1 As UInt16 = 1
                Dim tempU16_MASK As UInt16 = 0
                ' External outputs take 8 bits from the first word and 16 from each of the other
                ' two, filling DigOUTSts(0) to DigOUTSts(39).
                Dim tempCounter As UInt16 = 0
                Dim i1 As Int16
                For i1 = 0 To 7
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_1 And tempU16_MASK) > 0) Then
                        DigOUTSts(tempCounter) = 1
                    Else
                        DigOUTSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_2 And tempU16_MASK) > 0) Then
                        DigOUTSts(tempCounter) = 1
                    Else
                        DigOUTSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                tempU16_MASK = 0
                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_3 And tempU16_MASK) > 0) Then
                        DigOUTSts(tempCounter) = 1
                    Else
                        DigOUTSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next
            End If

            Call SetDigOUTLbl(1)

            '-----------------------------------------------------------
            Call MBVariable.SetMBVars(RegAdd, &H1)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                ShtDwnAlrmCntr = &H0
                LdDmpAlrmCntr = &H0
                WrnAlrmCntr = &H0
                tempUInt8 = 0
                i = 0
                ' Sequence 1 fills 96 words, &H73..&HD2: 16 words of shutdown bits from &H73,
                ' load-dump bits from &H83 and warning bits from &H93.
                For j = &H73 To &HD2
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(j) = MBVariable.MBRdRegBuf(i)
                    i = i + 1
                Next

                ' The labels are cleared before the loops append one line per active alarm, so a
                ' poll with no alarm leaves them empty.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                tempStrA = ""
                tempUInt8 = 0

                For tempUInt8 = 0 To 2
                    For j = 0 To 15
                        If (FastRqstRspns = True) Then
                            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        ' In the first three words of each group only bits 0..43 are input alarms,
                        ' named by FindScadaInputAlarm; bits 44..47 are not shown.
                        If (j + (tempUInt8) * 16) < 44 Then
                            tempUInt16 = CType((ScdRdBuffer(&H73 + tempUInt8) >> j) And &H1, UInt16)
                            If tempUInt16 = &H1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm((j + (tempUInt8) * 16)) & vbCrLf
                                ShtDwnAlrmCntr = ShtDwnAlrmCntr + 1
                            End If
                            tempUInt16 = CType((ScdRdBuffer(&H83 + tempUInt8) >> j) And &H1, UInt16)
                            If tempUInt16 = &H1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm((j + (tempUInt8) * 16)) & vbCrLf
                                LdDmpAlrmCntr = LdDmpAlrmCntr + 1
                            End If
                            tempUInt16 = CType((ScdRdBuffer(&H93 + tempUInt8) >> j) And &H1, UInt16)
                            If tempUInt16 = &H1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm((j + (tempUInt8) * 16)) & vbCrLf
                                WrnAlrmCntr = WrnAlrmCntr + 1
                            End If
                        End If
                    Next
                Next

                ' The counters also include the input alarms above, so AlarmIxTbl positions taken
                ' by input alarms are not written here.
                For tempUInt8 = 3 To 15
                    For j = 0 To 15
                        If (FastRqstRspns = True) Then
                            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        tempUInt16 = CType((ScdRdBuffer(&H73 + tempUInt8) >> j) And &H1, UInt16)
                        If tempUInt16 = &H1 Then
                            ' AlarmIxTbl stores a 1-based alarm number (word times 16, plus bit,
                            ' plus 1), and AlarmDefStr is read at that number minus 1. Word 5, bit
                            ' 2 gives 83 and the text AlarmDefStr(82).
                            AlarmIxTbl(0, ShtDwnAlrmCntr) = CUShort(((tempUInt8) * 16) + j + 1)
                            tempStrA = AlarmDefStr(AlarmIxTbl(0, ShtDwnAlrmCntr) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & tempStrA & vbCrLf
                            ShtDwnAlrmCntr = ShtDwnAlrmCntr + 1
                        End If

                        tempUInt16 = CType((ScdRdBuffer(&H83 + tempUInt8) >> j) And &H1, UInt16)
                        If tempUInt16 = &H1 Then
                            AlarmIxTbl(1, LdDmpAlrmCntr) = CUShort(((tempUInt8) * 16) + j + 1)
                            tempStrA = AlarmDefStr(AlarmIxTbl(1, LdDmpAlrmCntr) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & tempStrA & vbCrLf
                            LdDmpAlrmCntr = LdDmpAlrmCntr + 1
                        End If

                        tempUInt16 = CType((ScdRdBuffer(&H93 + tempUInt8) >> j) And &H1, UInt16)
                        If tempUInt16 = &H1 Then
                            AlarmIxTbl(2, WrnAlrmCntr) = CUShort(((tempUInt8) * 16) + j + 1)
                            tempStrA = AlarmDefStr(AlarmIxTbl(2, WrnAlrmCntr) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & tempStrA & vbCrLf
                            WrnAlrmCntr = WrnAlrmCntr + 1
                        End If
                    Next
                Next
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            '-----------------------------------------------------------
            ' read and Convert DigOut states 
            '-----------------------------------------------------------
            ' Digital output sataus 
            Call MBVariable.SetMBVars(RegAdd, &H3)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                i = 0
                For j = &HD4 To &HDC
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(j) = MBVariable.MBRdRegBuf(i)
                    i = i + 1
                Next
                ' This read comes after the external output read, so for indices below DigOUTNo
                ' the bit from ScdRdBuffer(&HD8) replaces what the external word set. Unlike the
                ' inputs, each output here is one bit.
                For i = 0 To DigOUTNo - 1
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    DigOUTSts(i) = (ScdRdBuffer(&HD8) >> i) And &H1
                Next
                Call SetDigOUTLbl(1)
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            ' Scope data
            If ScopeDataEnable = True Then
                Call MBVariable.SetMBVars(RegAdd, &H5)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then
                    For i = 0 To 99
                        If (FastRqstRspns = True) Then
                            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        ' Scope samples are sign-magnitude, not two's complement: bit 15 is the
                        ' sign and bits 0..14 the size, so 0x8005 becomes -5.
                        If ((MBVariable.MBRdRegBuf(i)) And &H8000) Then
                            ScopeData(i) = -1 * ((MBVariable.MBRdRegBuf(i)) And &H7FFF)
                        Else
                            ScopeData(i) = MBVariable.MBRdRegBuf(i)
                        End If

                    Next
                    DataIsNotValid = Drw_ScpChart()
                Else
                    GetScadaData = RcvStatus
                    Exit Function
                End If
            End If

            Call MBVariable.SetMBVars(RegAdd, &H6)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                For i = 0 To 14
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' Each counter is two words, low word first. High 0x0001 and low 0x86A0 give
                    ' 65536 + 34464 = 100000, which with a divisor of 10 shows 10000.0. A disabled
                    ' label shows "-----" instead.
                    CounterData(i) = (CLng(MBVariable.MBRdRegBuf(2 * i + &H1)) << &H10) + MBVariable.MBRdRegBuf(2 * i)
                    CalcData = CType(CounterData(i), Double) / CType(DivConstCntrVars(i), Double)
                    If CType(CounterShdLbl(i).Enabled, Boolean) Then
                        CounterShdLbl(i).Text = String.Format(ScdCntrValCalcFormat(i), CalcData)
                    Else
                        CounterShdLbl(i).Text = "-----"
                    End If

                Next
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            Call MBVariable.SetMBVars(RDScdSequnce, &H8)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                For i = 0 To 4
                    CounterData(i + 15) = (CLng(MBVariable.MBRdRegBuf(2 * i + &H1)) << &H10) + MBVariable.MBRdRegBuf(2 * i)
                    CalcData = CType(CounterData(i + 15), Double) / CType(DivConstCntrVars(i + 15), Double)
                    If CType(CounterShdLbl(i + 15).Enabled, Boolean) Then
                        CounterShdLbl(i + 15).Text = String.Format(ScdCntrValCalcFormat(i + 15), CalcData)
                    Else
                        CounterShdLbl(i + 15).Text = "-----"
                    End If
                Next
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            Call MBVariable.SetMBVars(RDScdSequnce, &H9)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                Dim tmpVar As Int64
                Dim NewValue As Double
                ' Counter 20 is shown but not kept in CounterData.
                tmpVar = (CLng(MBVariable.MBRdRegBuf(&H1)) << &H10) + MBVariable.MBRdRegBuf(&H0)
                NewValue = CType(tmpVar, Double) / CType(DivConstCntrVars(20), Double)
                If CType(CounterShdLbl(20).Enabled, Boolean) Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), NewValue)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If


            Call MBVariable.SetMBVars(RDScdSequnce, &HA)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                Dim tmpVar As Int64
                Dim NewValue As Double
                tmpVar = (CLng(MBVariable.MBRdRegBuf(&H1)) << &H10) + MBVariable.MBRdRegBuf(&H0)
                NewValue = CType(tmpVar, Double) / CType(DivConstCntrVars(20), Double)
                If CType(CounterShdLbl(21).Enabled, Boolean) Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), NewValue)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            Call SetUsrPgLbl()

            ' The LCD image and LED states are read only while LcdRdDataEnb is set, and a failed
            ' read here does not end the poll.
            If LcdRdDataEnb = True Then
                Call SetGnrlPgLbl()
                'start read Lcd image
                Call MBVariable.SetMBVars(10648, 64, 8)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then
                    Call DrawLcdPic()
                End If

                ' Read the device LEDs status from the device 
                Call MBVariable.SetMBVars(11160, 4, 1)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then
                    For i = 0 To 3
                        DevLedBytSts(i) = MBVariable.MBRdRegBuf(i)
                    Next
                    Call SetLedStatus()
                End If
            End If

            Call UserOutputs_ReadFromDevice()

            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
            PollingTimer.Enabled = True
            ' The result is the status of the last read made: the LED read when LcdRdDataEnb is
            ' set, otherwise the sequence &HA read.
            GetScadaData = RcvStatus
        Catch ex As Exception
            If (False) Then
                MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetScadaData = &H0
        End Try
    End Function

    Public Function Drw_ThdChart() As Boolean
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
            If False Then MsgBox("MainFrm_D300/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' The caller keeps this as DataIsNotValid: True when the chart could not be drawn.
            Drw_ThdChart = True
        End Try


    End Function

    Public Function Drw_ScpChart() As Boolean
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
            If False Then MsgBox("MainFrm_D300/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Drw_ScpChart = True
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
                                 Lbl_Mains_Val_A_L1, Lbl_Mains_Val_A_L2, Lbl_Mains_Val_A_L3, Lbl_Mains_Val_Hz_NA, Lbl_Mains_Val_kW_Tot, Lbl_Mains_Val_kVAr_Tot, Lbl_Mains_Val_kVA_Tot,
                                 Lbl_Gen_Val_V_L1N, Lbl_Gen_Val_V_L2N, Lbl_Gen_Val_V_L3N, Lbl_Gen_Val_V_L12, Lbl_Gen_Val_V_L21, Lbl_Gen_Val_V_L31,
                                 Lbl_Gen_Val_A_L1, Lbl_Gen_Val_A_L2, Lbl_Gen_Val_A_L3, Lbl_Gen_Val_Hz_NA, Lbl_Gen_Val_kW_Tot, Lbl_Gen_Val_kVAr_Tot, Lbl_Gen_Val_kVA_Tot, Lbl_Gen_Val_Pf_Tot,
                                 Lbl_Engine_Val_V_BatV, Lbl_Engine_Val_Rpm_EngSpd, Lbl_Engine_Val_Bar_OilPrs, Lbl_Engine_Val_C_EngTemp, Lbl_Engine_Val_C_OilTemp, Lbl_Engine_Val_Prc_FlLvl,
                                 Lbl_Cntrs_EngRunHr_Val, Lbl_Cntrs_GenTotkW_Val, Lbl_Cntrs_EngSrvToHr1_Val, Lbl_Cntrs_EngSrvToDay1_Val, Lbl_Cntrs_EngSrvToHr2_Val, Lbl_Cntrs_EngSrvToDay2_Val,
                                 Lbl_Cntrs_EngSrvToHr3_Val, Lbl_Cntrs_EngSrvToDay3_Val}
        Dim DstLbl() As Label = {Lbl_GnrlMains_Val_V_L1N, Lbl_GnrlMains_Val_V_L2N, Lbl_GnrlMains_Val_V_L3N, Lbl_GnrlMains_Val_V_L1L2, Lbl_GnrlMains_Val_V_L2L3, Lbl_GnrlMains_Val_V_L3L1,
                                 Lbl_GnrlMains_Val_A_L1, Lbl_GnrlMains_Val_A_L2, Lbl_GnrlMains_Val_A_L3, Lbl_GnrlMains_Val_Hz_NA, Lbl_GnrlMains_Val_kW_Tot, Lbl_GnrlMains_Val_kVAr_Tot, Lbl_GnrlMains_Val_kVA_Tot,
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

End Class
End Namespace

