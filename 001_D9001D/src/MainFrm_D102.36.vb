Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ' Controls the window's code names and no designer piece declares.
    Friend WithEvents TbPg_ComCnfgEmail As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_EMail As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_Ethr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_Smtp As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_EMailOnEngineRunStop As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EMailOnIPChng As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EMailOnMainsChange As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EthrntGtwyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_EMailAccnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailPort As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailPswrd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailServer As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GwyIpAdr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IpSubMsk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_NtwIpAdr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GnOverCurTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnUnbCurTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnUnbVltTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOverCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbVltTmr As System.Windows.Forms.TrackBar

    ' Members the sibling windows each hold for themselves (MainFrm_D100, MainFrm_D500).
    Private Const DEBUGMOD As Boolean = False
    Private Const DgbMsgEnbl As Boolean = False
    Private Const ReadExcpnMsgBoxEnbl As Boolean = False
    Private Const blnEnableErrMssg As Boolean = False
    Private Const DebugEnb As Integer = 0
    Private Const DEBUGGING_ENABLED As Boolean = False
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table 
    Public SndUntStrTbl() As String ' Senders Unit Table
    Public SndScndUntStrTbl() As String
    Private passForm As New PassFrm
    Dim ScopeChrtSclIx As Integer 'User Set Scale index
    Dim THDChrtSclIx As Int32
    Public PassPrtctEnbl As Boolean 'Password Protection Enable/ Disable Flag
    Public CnfgModeEnable As Boolean 'User is in Config Mode 'check Configuration Mode
    Public MainTabIx As Integer
    Private BSET() As UShort
    Private BCLR() As UShort
    Dim CnfgPrmPathStr As String
    Dim LangFilePathStr As String
    Public UsrPgPrmIxBuf() As Int32
    Public UsrPgSdwLblIx() As Integer
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Public SndTable(,,) As Short
    Public SndMaxValBuf() As Short
    Public SndMinValBuf() As Short
    Private ModbusMasterActiveIx As Int32
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Private ComFunc As New CommonFunctions
    Public AlarmsStringForOutPuts As List(Of String)
    Public GlobalUserOutputState As UShort
    Dim CounterSetAddr As UShort, CounterSetVal As UInt32
    Dim btnClckUserOutputsIdx As Integer

    ' The requests HandleRequest serves, numbered as the buttons that queue them set RequestType.
    Private Enum RequestEnum
        ChngHarmChn_Rqst = 0
        SetCnfgModeOn_Rqts = 1
        ReadFromDvc_Rqst = 2
        ReadFromFile_Rqst = 3
        WriteToDvc_Rqst = 4
        WriteToFile_Rqst = 5
        CntrRst_Rqst = 6
        EventRead_Rqst = 7
        EventWriteToFile_Rqst = 8
        SetDvcDtTm_Rqst = 9
        SetBoot_Rqst = 10
        Logout_Rqst = 11
        Simulate_Rqst = 12
        ResetMainsCntr_Rqst = 13
        ReadFromDvc_LngRqst = 14
        WriteLang_Rqst = 15
        UploadingLanguage_Rqst = 16
        UploadUserOutputs_Rqst = 17
    End Enum

    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sizes the window's buffers, creates its records and timers, builds its shadow labels and
    ''' either loads the file chosen offline or connects, as the sibling windows' Load does.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15), AnINFncShdLbl(2), AnINScndValShdLbl(2)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(21), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        ' Named by the DeviceType numbers FindDevice gives.
        DeviceTypNm = {"", "D700", "D500", "D300", "D100"}
        ' The inputs, senders and outputs this window's pages and scada labels hold.
        DigINNo = 4 : SndINNo = 3 : DigOUTNo = 5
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
        AlarmsStringForOutPuts = New List(Of String)
        ' The poll and the wait of Delay100ms run on these timers; their handlers are in the window.
        PollingTimer = New System.Windows.Forms.Timer With {.Interval = MBPollTimeMin}
        DelayTimer = New System.Windows.Forms.Timer With {.Interval = MBPollTimeMin}
        AddHandler PollingTimer.Tick, AddressOf PollingTimer_Tick
        AddHandler DelayTimer.Tick, AddressOf DelayTimer_Tick
        MainControlModule.PollingTimer = PollingTimer
        If MBVariable.workOfflineD500 = True Then DeviceType = deviceTypeWorkOffline

        ChangeComponentLanguage()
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
        InitPnlButton()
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

    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        ' Root node k stands for scada page k, as TbCntrl_AllViewScd_SelectedIndexChanged selects node k for page k.
        If e.Node.Parent Is Nothing AndAlso e.Node.Index < TbCntrl_AllViewScd.TabPages.Count Then TbCntrl_AllViewScd.SelectTab(e.Node.Index)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        RefreshTrVwCnfg(e.Node.Name)
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    Public SndINNo As Byte
    Public InCnfgPar() As UInt16                    ' input config params 
    Public OutCnfgPar() As UInt16                   'output config params
    Public OutCnfgStrTbl() As String
    Public SndCnfgPar() As UInt16
    Public SndCnfgStrTbl(,) As String
    Public CounterData() As Long
    Public CntrsEngSrvVisual() As Boolean
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label

    Public DevicePswrdBuf() As UInt16
    Public Const MBPollTimeMin As Integer = 100
    Public isGSMOverScada As Boolean

#Region "FOR GSM MODEM"


#End Region


#Region "helper sub and function "
    Public Sub GetOUTConfigType()
        Dim tmpVar As UInt16
        Dim idx As Byte
        Dim tmpbool As Boolean
        Try
            ' OutCnfgPar and OutCnfgStrTbl need at least 40 entries. An exception stops the loop,
            ' and the remaining entries keep their previous text.
            For idx = 0 To 39
                tmpVar = OutCnfgPar(idx)
                ' Codes past the end of DigOUTDefStr fall back to its last entry. With 10 entries,
                ' a code of 25 uses index 9.
                tmpbool = tmpVar >= DigOUTDefStr.Length
                If tmpbool = True Then
                    tmpVar = DigOUTDefStr.Length - 1
                End If
                OutCnfgStrTbl(idx) = DigOUTDefStr(tmpVar).Trim
            Next idx
        Catch ex As Exception
            tmpbool = False
            If tmpbool Then
                MsgBox("GetOUTConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Public Sub SetEngnSndLblVisible()
        Dim OilTPrsEn As Boolean = False
        Dim EngTEn As Boolean = False
        Dim FuelLvlEn As Boolean = False
        Dim OilTEn As Boolean = False
        Dim CnpTEn As Boolean = False
        Dim idx As Integer
        ' When SndINNo is 0 the limit is -1 and the loop does not run.
        Dim Lmt As Integer = CInt(SndINNo) - 1
        Dim tmpbool As Boolean
        For idx = 0 To Lmt
            ' Sensors are matched by localized text, so column 0 of SndCnfgStrTbl must be in the
            ' same language as languageDict. A panel is shown if any channel's text contains the
            ' name.
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("OilPressure")) <> 0
            If tmpbool Then
                OilTPrsEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("EngineTemperature")) <> 0
            If tmpbool Then
                EngTEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("FuelLevel")) <> 0
            If tmpbool Then
                FuelLvlEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("OilTemperature")) <> 0
            If tmpbool Then
                OilTEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("CanopyTemperature")) <> 0
            If tmpbool Then
                CnpTEn = True
            End If
        Next idx
        ' Panels with no matching channel are hidden as well as shown, so calling this again after
        ' a configuration change updates both ways.
        Lbl_Engine_Cap_OilPrs.Visible = OilTPrsEn
        TblLytPnl_Engine_OilPrs.Visible = OilTPrsEn
        Lbl_Engine_Cap_EngTemp.Visible = EngTEn
        TblLytPnl_Engine_EngTemp.Visible = EngTEn
        Lbl_Engine_Cap_FlLvl.Visible = FuelLvlEn
        TblLytPnl_Engine_FLvl.Visible = FuelLvlEn
        Lbl_Engine_Cap_OilTemp.Visible = OilTEn
        TblLytPnl_Engine_OilTemp.Visible = OilTEn
        Lbl_Engine_Cap_CnpTemp.Visible = CnpTEn
        TblLytPnl_Engine_CnpTemp.Visible = CnpTEn
    End Sub
    Private Sub HideShwSnd(ByVal ChnIx As Byte, ByVal Sts As Boolean)
        ' Channels 0 to 2 map to CalcShdLbl 69 to 71. Any other index changes nothing.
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

    Public Function FindDevice() As String
        Try
            Dim tmpStr As String
            Dim tmpVar As Double
            Dim IsConnected As Boolean
            ' For connection type 3, a nonzero value in register 65535 marks GSM over SCADA and
            ' raises the timeout to 5000. If this read fails, isGSMOverScada keeps its previous
            ' value.
            If My.Settings.ConType_UsrSet = 3 Then
                SetMBVars(65535, 1, 1)
                If Glb_ReadHoldingRegister() = 1 Then
                    Dim GSMMark As Boolean = MBRdRegBuf(0) > 0
                    If GSMMark = True Then
                        isGSMOverScada = True
                        MBTimeOutVar = 5000
                    Else
                        isGSMOverScada = False
                    End If
                End If
            End If
            tmpStr = ""
            SetMBVars(10609, 3, 1)                     'make reading configuration setting
            IsConnected = Glb_ReadHoldingRegister() = 1   'if read holding success? 
            If (IsConnected) Then
                IsConnected = MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD300 Or MBRdRegBuf(0) = &HD509 Or MBRdRegBuf(0) = &HD100 Or MBRdRegBuf(0) = &HD545
                If (IsConnected) Then
                    Try
                        DevTypInfo(0) = MBRdRegBuf(0)
                        DevTypInfo(1) = MBRdRegBuf(1)
                        DevTypInfo(2) = MBRdRegBuf(2)
                        SWVersion = MBRdRegBuf(2)   'NOTE!!
                        tmpStr = "Device ID: " & If(MBRdRegBuf(0) = &HD100, "D100MKII", MBRdRegBuf(0).ToString("X4"))   ' the connect code looks for this window's device by that name
                        tmpStr = tmpStr & " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        ' The firmware register is shown by reading its hex digits as a decimal
                        ' number and dividing by ten, e.g. 0x33 gives "33" and then "3.3". A hex
                        ' digit A-F makes the division throw, and the device is then reported as
                        ' not found.
                        tmpStr = tmpStr & " - SW Ver: " & (Hex(MBRdRegBuf(2)) / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        IsConnected = MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD509
                        If (IsConnected) Then
                            ' The ID maps to DeviceType as follows: D700 and D509 give 1, D500
                            ' gives 2, D300 gives 3, D100 gives 4, and anything else gives 0.
                            DeviceType = 1
                        Else
                            IsConnected = MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD545
                            If (IsConnected) Then
                                DeviceType = 2
                            Else
                                IsConnected = MBRdRegBuf(0) = &HD300
                                If (IsConnected) Then
                                    DeviceType = 3
                                Else
                                    IsConnected = MBRdRegBuf(0) = &HD100
                                    If (IsConnected) Then
                                        DeviceType = 4
                                    Else
                                        DeviceType = 0
                                    End If
                                End If
                            End If
                        End If
                        ' This compares the raw register value, not the displayed text. For
                        ' example, 0x33 (51) sets the flag and 0x32 (50) clears it.
                        IsConnected = MBRdRegBuf(2) > 50
                        If (IsConnected) Then
                            TCP_Version_33 = True
                        Else
                            TCP_Version_33 = False
                        End If
                    Catch ex As Exception
                        tmpStr = languageDict("DeviceNotFound") '"Device not found, please check your connection settings ..."
                        DeviceType = 0
                    End Try
                Else
                    tmpStr = languageDict("DeviceNotFound") '"Device not found, please check your connection settings ..."
                    DeviceType = 0
                End If
            Else
                tmpStr = languageDict("DeviceNotFound")  '"Device not found, please check your connection settings ..."
                DeviceType = 0
            End If
            ' These run on both the found and the not-found paths, so a failed search also
            ' rebuilds the page for DeviceType 0.
            TlStrpLbl1_DeviceID.Text = tmpStr
            LoadBckgrndPic()
            SetPageForDevice()
            SetRelatedDataBind()
            FindDevice = tmpStr
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If (IsConnected) Then
                MsgBox("MainFrm_D102/FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An empty string is returned only when an exception escapes. A failed search returns
            ' the not-found text instead.
            FindDevice = ""
        End Try
    End Function

    Public Function UnLockDevCnfgRdPassWord() As Byte
        Try
            Dim tmpByte As Byte
            tmpByte = 0
            SetMBVars(10615, 1, 1) 'Try to read who is reset
            tmpByte = Glb_ReadHoldingRegister()
            Dim IsConnected = tmpByte = 1
            If (IsConnected) Then
                ' The value read from 10615 is written back unchanged to 8192. The result is 1
                ' only if both the read and the write succeed.
                MBRegisterDataVar = MBRdRegBuf(0)
                SetMBVars(8192, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                ' Waits MBPollTimeMin (100 ms) after the write before the next request goes out.
                Sleep(MBPollTimeMin)
            End If
            UnLockDevCnfgRdPassWord = tmpByte
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    Public Function UnLockDevCnfgWrPassWord() As Byte
        Try
            Dim tmpByte As Byte = 0

            ' This depends on GetDevicePassWord having filled DevicePswrdBuf first. If it has not,
            ' the buffer holds whatever was there before.
            MBRegisterDataVar = DevicePswrdBuf(1)
            SetMBVars(8192, 1, 1)
            tmpByte = Glb_WriteSingleRegister()
            Sleep(MBPollTimeMin)
            UnLockDevCnfgWrPassWord = tmpByte
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("UnLockDevCnfgWrPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    Public Function GetDevicePassWord() As Byte
        Dim tmpByte As Byte 'Indicates if read/write is success or not 
        Try
            tmpByte = 0
            ' The password registers are read only after the unlock succeeds. DevicePswrdBuf stays
            ' unchanged if either step fails.
            tmpByte = UnLockDevCnfgRdPassWord()
            If (tmpByte = 1) Then
                SetMBVars(530, 3, 1)              'Set password write variables.
                tmpByte = Glb_ReadHoldingRegister()
                If (tmpByte = 1) Then
                    DevicePswrdBuf(0) = MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBRdRegBuf(2)
                End If
            End If
            GetDevicePassWord = tmpByte
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("MainFrm_D102/GetDevicePassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    Public Function ResetDevCounters(ByVal CntrsIx As UInt16) As Byte
        Try
            Dim tmpByte As Byte = 0
            Dim Succes As Boolean

            ' The returned value is 1 only when the write succeeds, and 0 otherwise, including on
            ' an exception.
            MBRegisterDataVar = CntrsIx
            SetMBVars(8196, 1, 1)
            tmpByte = Glb_WriteSingleRegister()
            Succes = tmpByte = 1
            If (Succes) Then
                Return 1
            End If
            Return 0
        Catch ex As Exception
            Dim Succes = False
            If (Succes) Then
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    Public Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte
        Try
            Dim tmpbyte As Byte
            Dim tmpVar As Double
            Dim GeneralCntr As Integer
            If (DlyCnt > 0) Then
                Delay100ms(DlyCnt)
            End If
            tmpbyte = 0
            tmpVar = 0
            SetMBVars(RDScdSequnce_D100, 6)
            tmpbyte = Glb_ReadHoldingRegister()
            If (tmpbyte = 1) Then
                For GeneralCntr = 0 To 14
                    ' Each counter is 32 bits spread over two registers, with the high word at the
                    ' odd index. For example, buf(1)=2 and buf(0)=100 give 2*65536+100 = 131172,
                    ' which is then divided by DivConstCntrVars for display.
                    CounterData(GeneralCntr) = (CType(MBRdRegBuf((2 * GeneralCntr) + 1), Long) * 65536) + CType(MBRdRegBuf(2 * GeneralCntr), Long)
                    tmpVar = CType(CounterData(GeneralCntr), Double) / DivConstCntrVars(GeneralCntr)
                    ' A label disabled in GetDeviceCnfg shows dashes instead of a value, even
                    ' though its counter is still stored in CounterData.
                    If (CounterShdLbl(GeneralCntr).Enabled) Then
                        CounterShdLbl(GeneralCntr).Text = String.Format(ScdCntrValCalcFormat(GeneralCntr), tmpVar)
                    Else
                        CounterShdLbl(GeneralCntr).Text = "-----"
                    End If
                Next
            Else
                ' If the first block fails, the second block is never read and labels 15 to 19
                ' keep their old text.
                RfrshCountersLbl = tmpbyte
                Exit Function
            End If
            SetMBVars(RDScdSequnce_D100, 8)
            tmpbyte = Glb_ReadHoldingRegister()
            If (tmpbyte = 1) Then
                For GeneralCntr = 0 To 4
                    ' The second block fills counters 15 to 19, and the buffer index starts again
                    ' at 0 for this read.
                    CounterData(GeneralCntr + 15) = (CType(MBRdRegBuf((2 * GeneralCntr) + 1), Long) * 65536) + CType(MBRdRegBuf(2 * GeneralCntr), Long)
                    tmpVar = CType(CounterData(GeneralCntr + 15), Double) / DivConstCntrVars(GeneralCntr + 15)
                    If (CounterShdLbl(GeneralCntr + 15).Enabled) Then
                        CounterShdLbl(GeneralCntr + 15).Text = String.Format(ScdCntrValCalcFormat(GeneralCntr + 15), tmpVar)
                    Else
                        CounterShdLbl(GeneralCntr + 15).Text = "-----"
                    End If
                Next
                Return 1
            End If
            RfrshCountersLbl = tmpbyte
        Catch ex As Exception
            Dim Succes = False
            If (Succes) Then
                MsgBox(" RfrshCountersLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    Public Function GetDeviceCnfg() As Byte
        Try
            Dim tmpByte As Byte 'Indicates if read/write is success or not 
            Dim DevParArr(,) As Integer
            Dim CntSnd As Integer
            tmpByte = 0
            DevParArr = RDCnfgSequnce
            tmpByte = UnLockDevCnfgRdPassWord()
            ' Nothing is read unless the unlock succeeds, and in that case the unlock result is
            ' returned.
            If (tmpByte = 1) Then
                SetMBVars(DevParArr, 0)
                tmpByte = Glb_ReadHoldingRegister()
                If (tmpByte = 1) Then
                    ' InCnfgPar needs 45 entries and OutCnfgPar 45. The buffer must hold at least
                    ' 89 registers.
                    For i As Integer = 0 To 44
                        InCnfgPar(i) = MBRdRegBuf(i)
                    Next
                    GetDigINConfigType()
                    SetDigINLbl(0)
                    For i As Integer = 0 To 44
                        OutCnfgPar(i) = MBRdRegBuf(i + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)

                End If
                ' One register is read per sensor channel, from sequence entries 1 to SndINNo.
                ' When SndINNo is 0 the loop does not run.
                For CntSnd = 0 To ((SndINNo - 1))
                    SetMBVars(DevParArr, CntSnd + 1)
                    tmpByte = Glb_ReadHoldingRegister()
                    If (tmpByte = 1) Then
                        SndCnfgPar(CntSnd) = MBRdRegBuf(0)
                    Else
                        ' The first failed channel read stops the loop. The sensor text is then
                        ' not rebuilt, but panel visibility is still set from the existing table.
                        GoTo LabelA
                    End If
                Next
LabelA:
                If (tmpByte = 1) Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If
                SetEngnSndLblVisible()

                SetMBVars(DevParArr, 10)
                tmpByte = Glb_ReadHoldingRegister()
                If (tmpByte = 1) Then

                    ' Each service interval is a pair of registers at offsets 0/1, 3/4 and 6/7.
                    ' When both registers of a pair are zero, its to-hour and to-day labels are
                    ' disabled, so RfrshCountersLbl shows dashes for them.
                    If (MBRdRegBuf(0) = 0 And MBRdRegBuf(1) = 0) Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If
                    If (MBRdRegBuf(3) = 0 And MBRdRegBuf(4) = 0) Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If
                    If (MBRdRegBuf(6) = 0 And MBRdRegBuf(7) = 0) Then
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
                SetMBVars(RDExternalIO, 0)
                ' The return value is the result of this last read only. Earlier failures after
                ' the unlock do not change it.
                tmpByte = Glb_ReadHoldingRegister()

            End If
            GetDeviceCnfg = tmpByte

        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try
    End Function
#End Region


    Public DigINNo As Byte
    Public DigOUTNo As Byte
    Public DigINSts() As UShort
    Public DigOUTSts() As UShort
    Public ScopeData() As Integer
    Public ScopeDataEnable As Boolean
    Public AlarmIxTbl(,) As UShort
    Public ScdRdBuffer() As Integer
    Public DelayCount As Integer
    Public PollCancel As Boolean
    Public PollStatus As Boolean
    Dim THDChrtTtlStr As String
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Public Const HarmChnIxMax As Integer = 19
    Public HarmChnChck As Boolean
    Public ScanModeActive As Boolean
    Dim LcdRdDataEnb As Boolean
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean

    Public WithEvents DelayTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Polls the device in fixed steps: measured values, external inputs and outputs, alarms, more
    ''' values, scope, counters, then panel image and LEDs. It returns 1 on success, 250 when a
    ''' pending request cut the poll short, and otherwise the failed read's code. The polling timer
    ''' is turned off first so no tick can start a second poll while reads block. Every exit that
    ''' returns 250, and the normal end, turns the timer back on. A failed required read exits with
    ''' the timer still off.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim RetVar As Byte, ScdAdrsIx As Integer, RegDataIx As Integer
        Dim SingleDis1(,) As Integer
        Dim MBCmd As Byte, IntBuff As Integer, LastReadTick As Long
        Dim ShortWrd As Int64, ScdValCalc As Double, SlvMsgSts As Integer
        Dim StckHgtWrd1 As UShort, StckHgtWrd2 As UShort, StckHgtWrd3 As UShort, StckHgtWrd4 As UShort, StckHgtWrd5 As UShort, StckHgtWrd6 As UShort
        Dim DigINWrd As Short, DigOUTWrd As UShort, StepValWrd As UShort, NxtBit As Short
        Dim ZoneBit As Short, JunkBit As Short
        Dim HourCntr As UShort, MinutCntr As UShort, SecndCntr As UShort
        Dim MsgWrd As UShort, StCnt As Integer, StpCnt As Integer, AryRng As Integer
        Dim RegData As UInt16, GnrlAlmStr As String, DifAlarmCnt As Byte, DigOutWrdMask As UShort
        Dim ProIcnORbtn As Byte, AlmICnORbtn As Byte, SetIcnORbtn As Byte, ScadIcnORbtn As Byte
        Dim OutStatus1 As Int64, HoldData1 As Double, OutStatus2 As Int64, HoldData2 As Double
        Dim WaitPollInterval As Integer
        Dim SglRdBxBuff As Boolean, SglRdBxVar As Boolean
        Dim SglRdBxParam As Boolean

        Try

            ' Initialize Return Variable
            RetVar = 0
            ' Last Read Tick
            LastReadTick = Now.Ticks
            ' Stop Timer
            PollingTimer.Enabled = False

            ' -------------------------------------------------------------------------
            ' Scada Addresses
            ' -------------------------------------------------------------------------

            ScdAdrsIx = 0
            RegDataIx = 0
            ' Clear and Initialize Counter
            ShortWrd = 0
            IntBuff = 0


            ' ==============================================================

            ' Read Input Data
            ' ----------------
            SingleDis1 = ModBusRam.RDScdSequnce_D100
            SetMBVars(SingleDis1, 0)
            ' RetVar 1 means the read succeeded, and every step below tests for that value.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                ' Layer 1
                ScdAdrsIx = 0
                RegDataIx = 0
                ' Fills ScdRdBuffer(0..114) in order. RegDataIx advances by the word size of each
                ' entry, so buffer index and register index drift apart after the first 2-word
                ' entry. Any other size code keeps the old buffer value and consumes no register.
                For DisCnt As Integer = 0 To 114

                    ' Is Polling ?
                    '-------------
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        ' 250 is none of the tick handler's retry codes, so the interval set just
                        ' above is kept. Labels already written in this poll keep their new
                        ' values, and the rest keep the previous poll's values.
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' How Many Register Read per Data
                    ' -------------------------------
                    If ModBusRam.RegWrdSize(ScdAdrsIx) = 1 Then


                        ' On First Register Read
                        ' ----------------------
                        ScdRdBuffer(ScdAdrsIx) = MBRdRegBuf(RegDataIx)

                        ' Increment
                        ' ---------
                        RegDataIx += 1

                    ElseIf ModBusRam.RegWrdSize(ScdAdrsIx) = &H81 Then

                        ' On First Register Read
                        ' ----------------------
                        IntBuff = MBRdRegBuf(RegDataIx)

                        ' Apply Negative Sign Sensing
                        ' ---------------------------
                        If IntBuff And &H8000 Then
                            ' Makes the 16-bit register two's complement. Example: 0xFFFE = 65534
                            ' - 65536 = -2.
                            IntBuff -= &H10000
                        End If

                        ' Save Data
                        ' ---------
                        ScdRdBuffer(ScdAdrsIx) = IntBuff

                        'Increment
                        '-----------
                        RegDataIx += 1
                    ElseIf ModBusRam.RegWrdSize(ScdAdrsIx) = 2 Then

                        ' On First Register Read
                        ' ----------------------
                        SlvMsgSts = MBRdRegBuf(RegDataIx + 1)
                        ' The high word is at RegDataIx + 1 and the low word at RegDataIx.
                        ' Shifting an Integer by 16 wraps, so a high word of 0xFFFF gives a
                        ' negative result.
                        SlvMsgSts = (SlvMsgSts << 16) + MBRdRegBuf(RegDataIx)

                        ' Save Data
                        ' ---------
                        ScdRdBuffer(ScdAdrsIx) = SlvMsgSts

                        'Increment
                        '-----------
                        RegDataIx += 2
                    ElseIf ModBusRam.RegWrdSize(ScdAdrsIx) = &H82 Then

                        ' Register 1
                        ' ----------
                        ShortWrd = MBRdRegBuf(RegDataIx + 1)
                        ' Same word order as size 2, but built in an Int64 so the unsigned 32-bit
                        ' value is exact before the sign is applied.
                        ShortWrd = (ShortWrd << 16) + MBRdRegBuf(RegDataIx)

                        ' Apply Negative Sign Sensing
                        ' ---------------------------
                        If ShortWrd And &H80000000 Then
                            ' Example: high 0xFFFF and low 0xFFFF give 4294967295 - 4294967296 =
                            ' -1, which fits the Integer buffer.
                            ShortWrd -= &H100000000
                        End If

                        ' Save Data
                        ' ---------
                        ScdRdBuffer(ScdAdrsIx) = ShortWrd


                        'Increment
                        '-----------
                        RegDataIx += 2
                    End If


                    ' Finish Data Box ?
                    ' -----------------
                    ScdAdrsIx += 1

                Next

                ' LAYER 2
                ' -------

                ' Start on Scada Index Area
                ' -------------------------
                ScdAdrsIx = 0
                ' Each value is shown as raw / divisor using its format only when raw lies within
                ' the min and max columns of ScdMinMaxVal. Otherwise column 2's text is shown
                ' instead. Example: raw 2305 with divisor 10 shows 230.5.
                For DisCnt As Integer = 0 To 68

                    ' Is Polling ?
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Check Valid Data
                    If (ScdRdBuffer(ScdAdrsIx) >= CInt(ModBusRam.ScdMinMaxVal(ScdAdrsIx, 0))) And (ScdRdBuffer(ScdAdrsIx) <= CInt(ModBusRam.ScdMinMaxVal(ScdAdrsIx, 1))) Then

                        ' Calculate Value
                        ScdValCalc = ScdRdBuffer(ScdAdrsIx) / ModBusRam.DivConstVars(ScdAdrsIx)

                        ' Show Value
                        CalcShdLbl(ScdAdrsIx).Text = String.Format(ModBusRam.ScdValCalcFormat(ScdAdrsIx), ScdValCalc)
                    Else

                        ' Show No Data Label
                        CalcShdLbl(ScdAdrsIx).Text = ModBusRam.ScdMinMaxVal(ScdAdrsIx, 2)
                    End If
                    ' Increment
                    ScdAdrsIx += 1

                Next

                ' Start on Scada Index Area
                ' -------------------------
                ScdAdrsIx = 69
                ' In this range only, a raw value of 32767 also shows the column-2 text, even when
                ' it lies inside min and max.
                For DisCnt As Integer = 69 To 81

                    ' Is Polling ?
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Check Valid Data
                    If (ScdRdBuffer(ScdAdrsIx) >= CInt(ModBusRam.ScdMinMaxVal(ScdAdrsIx, 0))) And (ScdRdBuffer(ScdAdrsIx) <= CInt(ModBusRam.ScdMinMaxVal(ScdAdrsIx, 1))) And (ScdRdBuffer(ScdAdrsIx) <> &H7FFF) Then

                        ' Calculate Value
                        ScdValCalc = ScdRdBuffer(ScdAdrsIx) / ModBusRam.DivConstVars(ScdAdrsIx)

                        ' Show Value
                        CalcShdLbl(ScdAdrsIx).Text = String.Format(ModBusRam.ScdValCalcFormat(ScdAdrsIx), ScdValCalc)
                    Else

                        ' Show No Data Label
                        CalcShdLbl(ScdAdrsIx).Text = ModBusRam.ScdMinMaxVal(ScdAdrsIx, 2)
                    End If

                    ' Increment
                    ScdAdrsIx += 1

                Next

                ' Start on Scada Index Area
                ' -------------------------
                ScdAdrsIx = 82
                For DisCnt As Integer = 82 To 114

                    ' Is Polling ?
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Check Valid Data
                    If (ScdRdBuffer(ScdAdrsIx) >= CInt(ModBusRam.ScdMinMaxVal(ScdAdrsIx, 0))) And (ScdRdBuffer(ScdAdrsIx) <= CInt(ModBusRam.ScdMinMaxVal(ScdAdrsIx, 1))) Then

                        ' Calculate Value
                        ScdValCalc = ScdRdBuffer(ScdAdrsIx) / ModBusRam.DivConstVars(ScdAdrsIx)

                        ' Show Value
                        CalcShdLbl(ScdAdrsIx).Text = String.Format(ModBusRam.ScdValCalcFormat(ScdAdrsIx), ScdValCalc)
                    Else

                        ' Show No Data Label
                        CalcShdLbl(ScdAdrsIx).Text = ModBusRam.ScdMinMaxVal(ScdAdrsIx, 2)
                    End If

                    ' Increment
                    ScdAdrsIx += 1

                Next

                ' LAYER 3
                ' -------
                SetCalcAnLbl()

                ' '' --- Set UnitLbl and CalcShdLbl --- ''
                SetCalcOtherUnit()

                ' Set Harm. chn Ix (on Device)
                HarmChnIxOnDev = ScdRdBuffer(114)

                ' Test if User Verified a Valid Harm Chn Ix
                If (HarmChnChck = True) Then

                    ' Is Verify found required Ix
                    If (HarmChnIxOnDev <> HarmChnIx) Then

                        ' Verify Ready, Take Ix Source as a basic
                        If (HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0) Then

                            ' The device's channel is adopted only when it differs from the local
                            ' one and lies in 0..HarmChnIxMax. Out-of-range values leave the local
                            ' index and the combo box unchanged.
                            HarmChnIx = HarmChnIxOnDev
                            ' The combo box is kept in step with the adopted index.
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

                        End If
                    End If
                End If

                ' Display Hrm chn Name
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))

                    ' Set THD. Str
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If

                ' LAYER 4
                ' -------

                ' Start on Scada Index Area
                ' -------------------------
                For DIdIx As Int32 = 0 To (DigINNo - 1)

                    ' Is Polling ?
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' -----------------------------------
                    ' ------ DigIN Logical Groups -------
                    ' ---- in_0, in_1, ... in_xx
                    ' -----------------------------------
                    DigINSts(DIdIx) = ((ScdRdBuffer(89) >> (DIdIx * 2)) And 3)

                Next

                ' Set Initial Label
                SetDigINLbl(1)

                ' Just Update Chart when Data is OK
                ' ---------------------------
                DrwThdChart()

            Else

                ' A failed first read stops the whole poll here, so nothing after it is updated
                ' this time.
                GetScadaData = RetVar
                Exit Function

            End If


            ' -------------------------------------------------------------
            ' DI DO Sequence
            ' -------------------------------------------------------------

            SetMBVars(RDExternalIO, 0)
            ' A failed external input or output read does not abort the poll; those arrays just
            ' keep their previous contents.
            RetVar = Glb_ReadHoldingRegister()

            If RetVar = 1 Then

                ' Set on every successful external read and never cleared here.
                DigIN_ScadaData_Initialized_state = True
                Dim InWrdRead_1 As UInt16, InWrdRead_2 As UInt16 = 0
                Dim DigINBitCheck As UInt16, DigINCount As UInt32 = 0
                Dim DigINWrd1 As UInt16, TotalDigIn As UInt16 = 0
                Dim DigINWrd2 As UInt16

                InWrdRead_1 = MBRdRegBuf(0)
                InWrdRead_2 = MBRdRegBuf(1)
                DigINBitCheck = 1
                DigINWrd1 = 0
                TotalDigIn = 8

                ' Bit n of the first word goes to DigINSts(8 + n) and bit n of the second word to
                ' DigINSts(24 + n). DigINSts must therefore hold at least 40 entries. Indexes
                ' below DigINNo that are also 8 or higher overwrite the values set just above.
                For DigINCount = 0 To 15

                    DigINWrd1 = DigINBitCheck << (DigINCount And 15)

                    If (InWrdRead_1 And DigINWrd1) > 0 Then
                        DigINSts(TotalDigIn) = 1
                    Else
                        DigINSts(TotalDigIn) = 0
                    End If

                    TotalDigIn += 1
                Next

                DigINWrd2 = 0

                For DigINCount = 0 To 15

                    DigINWrd2 = DigINBitCheck << (DigINCount And 15)

                    If (InWrdRead_2 And DigINWrd2) > 0 Then
                        DigINSts(TotalDigIn) = 1
                    Else
                        DigINSts(TotalDigIn) = 0
                    End If

                    TotalDigIn += 1
                Next

                SetDigINLbl(1)


            End If

            SetMBVars(RDExternalIO, 1)
            RetVar = Glb_ReadHoldingRegister()

            If RetVar = 1 Then
                DigOut_ScadaData_Initialized_state = True
                Dim OtWrdRead_1 As UInt16, OtWrdRead_2 As UInt16, OtWrdRead_3 As UInt16
                Dim DigOutBitCheck As UInt16, DigOutCount As UInt32
                Dim DigOutWrd1 As UInt16, TotalDigOut As UInt16
                Dim DigOutWrd2 As UInt16, DigOutWrd3 As UInt16

                OtWrdRead_1 = MBRdRegBuf(0)
                OtWrdRead_2 = MBRdRegBuf(1)
                OtWrdRead_3 = MBRdRegBuf(2)
                DigOutBitCheck = 1
                DigOutWrd1 = 0
                TotalDigOut = 0

                ' Only the low 8 bits of the first word are used, giving outputs 0..7. The second
                ' word fills 8..23 and the third fills 24..39.
                For DigOutCount = 0 To 7

                    DigOutWrd1 = DigOutBitCheck << (DigOutCount And 15)

                    If (OtWrdRead_1 And DigOutWrd1) > 0 Then
                        DigOUTSts(TotalDigOut) = 1
                    Else
                        DigOUTSts(TotalDigOut) = 0
                    End If

                    TotalDigOut += 1

                Next

                DigOutWrd2 = 0

                For DigOutCount = 0 To 15

                    DigOutWrd2 = DigOutBitCheck << (DigOutCount And 15)

                    If (OtWrdRead_2 And DigOutWrd2) > 0 Then
                        DigOUTSts(TotalDigOut) = 1
                    Else
                        DigOUTSts(TotalDigOut) = 0
                    End If

                    TotalDigOut += 1

                Next

                ' Each output bit maps to one DigOUTSts entry in word order.
                DigOutWrd3 = 0

                For DigOutCount = 0 To 15

                    DigOutWrd3 = DigOutBitCheck << (DigOutCount And 15)

                    If (OtWrdRead_3 And DigOutWrd3) > 0 Then
                        DigOUTSts(TotalDigOut) = 1
                    Else
                        DigOUTSts(TotalDigOut) = 0
                    End If

                    TotalDigOut += 1

                Next

            End If


            ' Initialize Data SHOW
            Call SetDigOUTLbl(1)

            ' -------------------------------------------------------------
            ' Read Data (Forced to Run)
            ' -------------------------------------------------------------

            SetMBVars(SingleDis1, 1)
            ' Row 1 of SingleDis1 is the alarm block, and it must succeed for the poll to
            ' continue.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                Dim ShtDwnAlmCnt As Byte, LdDmpAlmCnt As Byte, WrnAlmCnt As Byte
                Dim FltCntr As UInt16, TotalItemCnt As UInt16

                ShtDwnAlmCnt = 0
                LdDmpAlmCnt = 0
                WrnAlmCnt = 0
                FltCntr = 0
                RegDataIx = 0

                ' Layer 1
                ScdAdrsIx = 115
                ' Copies 96 registers into ScdRdBuffer(115..210). Shutdown words start at 115,
                ' load dump words at 131 and warning words at 147, 16 words each.
                For DisCnt As Integer = ScdAdrsIx To ScdAdrsIx + 95

                    ' Is Polling ?
                    '-------------
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Read Data
                    ScdRdBuffer(DisCnt) = MBRdRegBuf(RegDataIx)

                    ' Increment ReadData Index
                    ' ------------------------
                    RegDataIx += 1
                Next

                ' Initial clearing
                Lbl_Alarm_Val_ShtDwn.Text = ""
                ' The three alarm labels are rebuilt from empty on every poll, so cleared alarms
                ' disappear.
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""

                GnrlAlmStr = ""

                ' Start Reading 
                FltCntr = 0
                ' In the first three words only bit numbers 0..43 are shown, so bits 12 to 15 of
                ' the third word are skipped. These come from FindScadaInputAlarm by bit number.
                ' Words 3..15 are handled in the next loop, where the first alarm number is 49.
                For KeyDataIx As Byte = 0 To 2

                    For AlmCnt As Byte = 0 To 15

                        ' Is Polling ?
                        '-------------
                        If FastRqstRspns = True Then

                            ' Set Timer to Fast Reply Mode (if not activated)
                            ' -----------------------------------------------
                            PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        ' Not Bigger than Available Alarm Indication
                        ' -------------------------------------------
                        If (AlmCnt + (KeyDataIx * 16)) < 44 Then

                            ' Fault Bits available
                            ' --------------------
                            RegData = (ScdRdBuffer(115 + (KeyDataIx)) >> AlmCnt) And &H1

                            ' Check Data Status
                            ' -----------------
                            If RegData = 1 Then

                                Lbl_Alarm_Val_ShtDwn.Text += (FindScadaInputAlarm(((KeyDataIx * 16) + AlmCnt)) & vbCrLf)
                                ShtDwnAlmCnt += 1

                            End If

                            ' Fault Bits available
                            ' --------------------
                            RegData = (ScdRdBuffer(131 + (KeyDataIx)) >> AlmCnt) And &H1

                            ' Check Data Status
                            ' -----------------
                            If RegData = 1 Then

                                Lbl_Alarm_Val_LdDmp.Text += (FindScadaInputAlarm(((KeyDataIx * 16) + AlmCnt)) & vbCrLf)
                                LdDmpAlmCnt += 1
                            End If


                            ' Fault Bits available
                            ' --------------------
                            RegData = (ScdRdBuffer(147 + (KeyDataIx)) >> AlmCnt) And &H1

                            ' Check Data Status
                            ' -----------------
                            If RegData = 1 Then

                                Lbl_Alarm_Val_Wrn.Text += (FindScadaInputAlarm(((KeyDataIx * 16) + AlmCnt)) & vbCrLf)
                                WrnAlmCnt += 1
                            End If
                        End If

                    Next

                Next

                ' keyDataIx Remains 3
                ' Continue on Fault Cnt=35 to 43
                For KeyDataIx As Byte = 3 To 15

                    ' Calculate Real Flt Cnt
                    '-----------------------


                    For AlmCnt As Byte = 0 To 15

                        ' Is Polling ?
                        '-------------
                        If FastRqstRspns = True Then

                            ' Set Timer to Fast Reply Mode (if not activated)
                            ' -----------------------------------------------
                            PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        ' Fault Bits available
                        ' --------------------
                        RegData = (ScdRdBuffer(115 + (KeyDataIx)) >> AlmCnt) And &H1
                        ' Check Data Status
                        ' -----------------
                        If RegData = 1 Then

                            ' Read Alarm No
                            AlarmIxTbl(0, ShtDwnAlmCnt) = (KeyDataIx * 16) + AlmCnt + 1

                            ' Read from Predefined Table
                            GnrlAlmStr = (ModBusRam.AlarmDefStr_D100(AlarmIxTbl(0, ShtDwnAlmCnt) - 1)).Trim()

                            ' Set String Value
                            Lbl_Alarm_Val_ShtDwn.Text += (GnrlAlmStr & vbCrLf)
                            ' AlarmIxTbl stores 1-based alarm numbers, row 0 shutdown, 1 load
                            ' dump, 2 warning. The column is the running count, which includes
                            ' alarms from the first pass. The text is AlarmDefStr_D100 at number -
                            ' 1.
                            ShtDwnAlmCnt += 1

                        End If

                        ' Fault Bits available
                        ' --------------------
                        RegData = (ScdRdBuffer(131 + (KeyDataIx)) >> AlmCnt) And &H1
                        ' Check Data Status
                        ' -----------------
                        If RegData = 1 Then

                            ' Read Alarm No
                            AlarmIxTbl(1, LdDmpAlmCnt) = (KeyDataIx * 16) + AlmCnt + 1

                            ' Read from Predefined Table
                            GnrlAlmStr = (ModBusRam.AlarmDefStr_D100(AlarmIxTbl(1, LdDmpAlmCnt) - 1)).Trim()

                            ' Set String Value
                            Lbl_Alarm_Val_LdDmp.Text += (GnrlAlmStr & vbCrLf)
                            LdDmpAlmCnt += 1

                        End If

                        ' Fault Bits available
                        ' --------------------
                        RegData = (ScdRdBuffer(147 + (KeyDataIx)) >> AlmCnt) And &H1
                        ' Check Data Status
                        ' -----------------
                        If RegData = 1 Then

                            ' Read Alarm No
                            AlarmIxTbl(2, WrnAlmCnt) = (KeyDataIx * 16) + AlmCnt + 1

                            ' Read from Predefined Table
                            GnrlAlmStr = (ModBusRam.AlarmDefStr_D100(AlarmIxTbl(2, WrnAlmCnt) - 1)).Trim()

                            ' Set String Value
                            Lbl_Alarm_Val_Wrn.Text += (GnrlAlmStr & vbCrLf)
                            WrnAlmCnt += 1

                        End If

                    Next

                Next

            Else
                ' A failed alarm read ends the poll, leaving the alarm labels empty.
                GetScadaData = RetVar
                Exit Function
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (3)
            ' -------------------------------------------------------------

            ' Read More Portion of Data (Sequence 1)
            ' --------------------------------------
            SetMBVars(SingleDis1, 3)
            ' Row 3 is read next, and its failure ends the poll after the alarms are shown.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                RegDataIx = 0

                ' Layer 1
                ScdAdrsIx = 212
                ' Copies 9 registers into ScdRdBuffer(212..220).
                For DisCnt As Integer = ScdAdrsIx To ScdAdrsIx + 8

                    ' Is Polling ?
                    '-------------
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Read Data
                    ScdRdBuffer(DisCnt) = MBRdRegBuf(RegDataIx)

                    ' Increment ReadData Index
                    ' ------------------------
                    RegDataIx += 1
                Next

                ' LAYER 2
                ' -------

                For DigOUTIx As Int32 = 0 To (DigOUTNo - 1)
                    ' ' Is Polling ?
                    ' -------------
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Rewrites outputs 0..DigOUTNo-1 from buffer 216, one bit each. These values
                    ' replace the external-output ones for those indexes before the second
                    ' SetDigOUTLbl.
                    DigOUTSts(DigOUTIx) = ((ScdRdBuffer(216) >> DigOUTIx) And 1)

                Next

                ' Initialize Data SHOW
                Call SetDigOUTLbl(1)
            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (Scope)
            ' -------------------------------------------------------------

            ' Is Scope Data Ready to Asking ?
            ' -------------------------------
            If ScopeDataEnable = True Then

                ' Read Scope Part Data (Sequence Scope)
                SetMBVars(SingleDis1, 5)
                ' Scope samples are read only while ScopeDataEnable is True, so otherwise the
                ' scope chart is not redrawn.
                RetVar = Glb_ReadHoldingRegister()
                ' Ready
                '
                If RetVar = 1 Then
                    ' Initial Data
                    For RdScopeData As Integer = 0 To 99

                        ' Is Polling ?
                        ' -------------
                        If FastRqstRspns = True Then

                            ' Set Timer to Fast Reply Mode (if not activated)
                            ' -----------------------------------------------
                            PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        ' Convert to UInt32 -- Save Just
                        If (MBRdRegBuf(RdScopeData) And &H8000) Then
                            ' Sign-magnitude, not two's complement: bit 15 is the sign and bits
                            ' 0..14 the size. Example: 0x8005 gives -5.
                            ScopeData(RdScopeData) = -1 * (MBRdRegBuf(RdScopeData) And &H7FFF)

                        Else
                            ScopeData(RdScopeData) = MBRdRegBuf(RdScopeData)
                        End If

                    Next

                    ' Draw Scope
                    DrwScpChart()
                Else
                    GetScadaData = RetVar
                    Exit Function
                End If
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (4)
            ' -------------------------------------------------------------

            ' Read More Portion of Data (Sequence 1)
            ' --------------------------------------
            SetMBVars(SingleDis1, 6)
            ' Reads 15 counters as 32-bit values, low word first. Example: high 1, low 2 gives
            ' 65538, and with divisor 10 it shows 6553.8. A disabled label shows "-----" even
            ' though the value is still computed.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                ' Initial Data
                For CouCnt As Byte = 0 To 14

                    ' Is Polling ?
                    ' -------------
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        ' Counters already written keep their new values when the poll is cut
                        ' short here.
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Read Raw Data
                    CounterData(CouCnt) = (CLng(MBRdRegBuf((2 * CouCnt) + 1)) << 16) + MBRdRegBuf(2 * CouCnt)

                    ' Calculate Value
                    ScdValCalc = CounterData(CouCnt) / ModBusRam.DivConstCntrVars(CouCnt)

                    ' Show Value
                    If CounterShdLbl(CouCnt).Enabled Then
                        CounterShdLbl(CouCnt).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(CouCnt), ScdValCalc)
                    Else
                        ' A disabled counter keeps the placeholder text even when its value reads
                        ' back.
                        CounterShdLbl(CouCnt).Text = "-----"
                    End If

                Next
            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (6)
            ' -------------------------------------------------------------

            ' Read More Portion of Data (Sequence 2)
            ' --------------------------------------
            SetMBVars(ModBusRam.RDScdSequnce_D100, 8)
            ' Fills counters 15..19 in the same low-word-first layout.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                ' Initial Data
                For CouCnt As Byte = 0 To 4

                    ' Read Raw Data
                    CounterData(CouCnt + 15) = (CLng(MBRdRegBuf((2 * CouCnt) + 1)) << 16) + MBRdRegBuf(2 * CouCnt)

                    ' Calculate Value
                    ScdValCalc = CounterData(CouCnt + 15) / ModBusRam.DivConstCntrVars(CouCnt + 15)

                    ' Show Value
                    If CounterShdLbl(CouCnt + 15).Enabled Then
                        ' Counters 15..19 follow the same enabled rule as the first fifteen.
                        CounterShdLbl(CouCnt + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(CouCnt + 15), ScdValCalc)
                    Else
                        CounterShdLbl(CouCnt + 15).Text = "-----"
                    End If

                Next

            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (7)
            ' -------------------------------------------------------------

            ' Read More Portion of Data (Sequence 1)
            ' --------------------------------------
            SetMBVars(ModBusRam.RDScdSequnce_D100, 9)
            ' Counter 20 is read and shown on its own.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                ' Initial Data
                ShortWrd = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)

                ' Calculate Value
                ScdValCalc = ShortWrd / ModBusRam.DivConstCntrVars(20)

                ' Show Value
                If CounterShdLbl(20).Enabled Then
                    ' Counter 20 is shown only when its label is enabled.
                    CounterShdLbl(20).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), ScdValCalc)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If

            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (8)
            ' -------------------------------------------------------------

            SetMBVars(ModBusRam.RDScdSequnce, 10)
            ' This step reads from ModBusRam.RDScdSequnce rather than RDScdSequnce_D100.
            RetVar = Glb_ReadHoldingRegister()

            If RetVar = 1 Then

                ShortWrd = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)

                ' Counter 21 uses the divisor and format entries of counter 20.
                ScdValCalc = ShortWrd / ModBusRam.DivConstCntrVars(20)

                If CounterShdLbl(21).Enabled Then
                    ' Shown on counter 21's label, though the value is scaled like counter 20.
                    CounterShdLbl(21).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), ScdValCalc)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If

            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' Set Stack Level @User Page
            ' ---------------------------------
            Call SetUsrPgLbl()

            ' Ready to Read Panel Present Status
            ' ----------------------------------
            If LcdRdDataEnb = True Then

                ' Set Digital Caption
                Call SetGnrlPgLbl()

                ' Read Image (LCD Panel)
                SetMBVars(10648, 64, 8)
                ' Failure of the panel image or LED read does not abort the poll. The last read's
                ' code is still what the poll returns.
                RetVar = Glb_ReadHoldingRegister()

                ' Ready
                ' =====
                If RetVar = 1 Then

                    ' Draw Image
                    Call DrawLcdPic()
                End If

                ' Read LedStatus Byte
                '--------------------------------------------------------------------------
                ' --------------------------------------------------------------------------

                SetMBVars(11160, 4, 1)
                ' The LED read runs even when the panel image read failed.
                RetVar = Glb_ReadHoldingRegister()

                ' Ready
                ' =====
                If RetVar = 1 Then

                    For DevByteLedCnt As Integer = 0 To 3
                        ' Copies 4 registers into DevLedBytSts(0..3).
                        DevLedBytSts(DevByteLedCnt) = MBRdRegBuf(DevByteLedCnt)
                    Next

                    'Set Led Status
                    ' -----------------------------
                    Call SetLedStatus()

                End If
            End If

            ' User Defined Output Update
            ' --------------------------
            Call UserOutputs_ReadFromDevice()

            ' Set Poll Status ON
            PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
            ' The interval is counted from the poll start, so the time spent reading shortens the
            ' wait.
            PollingTimer.Enabled = True

            ' RetVar is the result of the last read done. When the LED read runs, its failure code
            ' reaches the tick handler even though earlier reads succeeded.
            GetScadaData = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' False converts to 0, which the tick handler treats as a failed poll and retries
            ' after 1200 ms.
            GetScadaData = False
        End Try

    End Function
    ''' <summary>
    ''' Reads the device's Modbus address, and for ConTyp 1 also the TCP port, after unlocking
    ''' config reads. ConTyp 2 returns 1 without any bus traffic. The return value is the last
    ''' step's code.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        Dim RetVar As Byte, RdDataArry(,) As Integer
        Try

            ' ConTyp 2 skips the unlock and both reads.
            If ConTyp = 2 Then
                GetDevCommCnfg = 1 : Exit Function
            End If


            ' Initialize Return Variable
            RetVar = 0

            ' Initialize Array
            RdDataArry = RDConfigComm

            ' ------------------------------------------------
            ' Read Device Modbus Communication Sets by Serial
            RetVar = UnLockDevCnfgRdPassWord()

            ' Is UnLock Ready ?
            If RetVar = 1 Then

                ' Row 0 of RDConfigComm holds the address and row 2 the TCP port.
                SetMBVars(RdDataArry, 0)

                RetVar = Glb_ReadHoldingRegister()
                ' Ready
                '
                If RetVar = 1 Then

                    ' ChangeParam
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
                End If

                ' ' ---------------------
                If ConTyp = 0 Then
                    ' ------------------------------------------------
                    ' Read Device Modbus Communication Sets by TCP
                ElseIf ConTyp = 1 Then


                    ' Only read for TCP, so serial connections refresh the address alone.
                    SetMBVars(RdDataArry, 2)

                    RetVar = Glb_ReadHoldingRegister()
                    ' Ready
                    '
                    If RetVar = 1 Then

                        ' Set Port No.
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))
                    End If
                End If
            End If


            ' With ConTyp 1 this is the port read's result, so a failed address read still returns
            ' 1 when the port read succeeds.
            GetDevCommCnfg = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Returns 0 when reading the configuration throws.
            GetDevCommCnfg = False
        End Try

    End Function
    ''' <summary>
    ''' Returns the delay until the next poll so polls start about MBPollTimeVar ms apart, counted
    ''' from the start of the previous poll. The delay is never below MBPollTimeMin. Example with
    ''' MBPollTimeVar 500: 320 ms elapsed gives 180, 490 ms elapsed gives 100 (less than 20 left),
    ''' and 600 ms elapsed gives 100.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Dim RetVar As Integer = MBPollTimeMin
        Dim RegDeltTime As Double
        Try

            ' Last Read Tick
            ' --------------
            tck = Now.Ticks - tck
            ' DateTime ticks are 100 ns, so dividing by 10000 gives milliseconds.
            RegDeltTime = (CDbl(tck) / 10000)

            ' More elapsed time than the poll period still waits the minimum instead of firing at
            ' once.
            If RegDeltTime > MBPollTimeVar Then
                RetVar = MBPollTimeMin
            ElseIf MBPollTimeVar - RegDeltTime < 20 Then
                RetVar = MBPollTimeMin
            Else
                ' Assigning the Double to Integer rounds, so 179.6 ms left becomes 180.
                RetVar = MBPollTimeVar - RegDeltTime
            End If

            ' Return Val
            CalcPollTmrInterval = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Used only when the calculation throws, and matches the retry delay used by the tick
            ' handler.
            CalcPollTmrInterval = 1200
        End Try

    End Function
    ''' <summary>
    ''' Starts polling only when connected. Polling starts whatever GetDeviceCnfg returns, and that
    ''' result is what this function returns.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Dim RetVar As Byte

        ' Initialize
        ' ----------
        RetVar = False

        ' Any exception makes the function return 0.
        Try

            ' Is Openned ?
            ' -------
            If ConnectStatus = True Then

                ' --- Find Device --- ''
                ' --------------
                FindDevice()

                ' First Reading (Only Tab = 0)
                ' ----------------------------
                If My.Settings.MainTabPg = 0 Then

                    ' ---- Read Data from Device ---- ''
                    ' -------------------------------
                    ReadFromDevice()
                End If

                ' Get Device Data Data
                ' --------------------
                RetVar = GetDeviceCnfg()

                ' Start Polling to Read SCADA Data
                ' --------------------------------
                PollingTimer.Interval = MBPollTimeVar
                ' The first tick waits a full MBPollTimeVar, and later ticks use
                ' CalcPollTmrInterval.
                PollCancel = False
                PollStatus = True
                ' Enabling the timer is what starts polling, because each tick runs one poll.
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                SimButEnb = True

            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' Runs whether or not the connection was open, so the two buttons are enabled once
            ' even after a failed start.
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

            ' Return Val
            ' ----------
            ScadaStart = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' False converts to 0 for the Byte return.
            ScadaStart = False
        End Try

    End Function

    ''' <summary>
    ''' Only raises flags. The timer keeps running until the next tick sees PollCancel and calls
    ''' SetStopParam, so PollStatus stays True until then.
    ''' </summary>
    Public Sub ScadaStop()

        ' Stop Polling to Read SCADA Data
        '-------------------------------
        PollCancel = True
        ' Cleared here at once, before the timer actually stops on the next tick.
        ScanModeActive = False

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

    Private Sub Btn_SetMainsTotalKVArhInd_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", MsgBxPrgTitleStr)

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    CounterSetAddr = &H2014
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_SetMainsTotalKVArhCap_Click(sender As System.Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            ' Cancelling the box returns an empty string, which IsNumeric rejects, so cancelling
            ' shows CntrsSetClearMsg4 and stages nothing.
            resp = InputBox(languageDict.Item("SetMainsTotalKVArh(Cap)") & " :", MsgBxPrgTitleStr)
            If IsNumeric(resp) Then
                If (IsUint32(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    ' This only stages the request. Fill value, address and type before
                    ' RequestPending, so the flag is never set alongside fields left over from an
                    ' earlier request.
                    CounterSetVal = tmpUInt32
                    ' Counter addresses used in this file are 8213, 8214, 8215 and 8217; 8216 is
                    ' taken by the run-hours write below.
                    CounterSetAddr = 8213
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetExportedKWh_Click(sender As System.Object, e As EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            resp = InputBox(languageDict.Item("SetExportedKWh") & " :", MsgBxPrgTitleStr)
            If IsNumeric(resp) Then
                If (IsUint32(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8214
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetFuelCounter_Click(sender As System.Object, e As EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            resp = InputBox(languageDict.Item("SetFuelFillingCnt") & " :", MsgBxPrgTitleStr)
            If IsNumeric(resp) Then
                If (IsUint32(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8215
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetFuelConsumption_Click(sender As System.Object, e As EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim resp As String
            Dim tmpUInt32 As UInt32 = 0
            resp = InputBox(languageDict.Item("SetFuelConsumptionCnt") & " :", MsgBxPrgTitleStr)
            If IsNumeric(resp) Then
                If (IsUint32(resp)) Then
                    UInt32.TryParse(resp, tmpUInt32)
                    CounterSetVal = tmpUInt32
                    CounterSetAddr = 8217
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MessageBox.Show(languageDict.Item("CntrsSetClearMsg3"), MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(languageDict.Item("CntrsSetClearMsg4"), MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sequence is unlock, then the 32-bit value into registers 3072-3073, then &amp;HAAAA to Addr.
    ''' Each step runs only if the previous one returned 1. With no Try here, exceptions reach the
    ''' caller, unlike the run-hours variant, which returns False.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean
        '############################# Unlock device Config write access
        Dim retVal As Integer = UnLockDevCnfgWrPassWord()
        If retVal = 1 Then
            ' The low word goes in buffer slot 0 and the high word in slot 1. For 70000 (&H11170),
            ' slot 1 = 1 and slot 0 = &H1170 (4464).
            MBWrRegBuf(1) = CUShort((value >> 16) And &HFFFFL)
            MBWrRegBuf(0) = CUShort(value And &HFFFFL)
            SetMBVars(3072, 2, 1)
            retVal = Glb_WriteMultiRegister()
            If retVal = 1 Then
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                retVal = Glb_WriteSingleRegister()
                If retVal = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same unlock, value and &amp;HAAAA sequence as WriteMainsCounters, with register 8216 as the
    ''' target. Every failure, including an exception, returns False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Try
            Dim retVal As Integer = UnLockDevCnfgWrPassWord()
            If retVal = 1 Then
                MBWrRegBuf(1) = CUShort((Hours >> 16) And &HFFFFL)
                MBWrRegBuf(0) = CUShort(Hours And &HFFFFL)
                SetMBVars(3072, 2, 1)
                retVal = Glb_WriteMultiRegister()
                If retVal = 1 Then
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(8216, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Single 16-bit write to register 8197, with no unlock step, so hours above 65535 cannot be
    ''' sent this way.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean
        Try
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub InitDigitalOutputScadaNames()

        Dim counter As Integer = 0
        ' The list is padded to 41 slots (0..40) so label suffixes can be used directly as
        ' indexes. Slots with no matching label keep a blank Control, so setting Text later does
        ' not throw.
        If ScadaOutputControlArry.Count < 40 Then
            For c = 0 To 40
                Dim ScadaOutputControl As New Control
                Dim ScadaOutputState As New Control

                ScadaOutputControlArry.Add(ScadaOutputControl)
                ScadaOutputControlState.Add(ScadaOutputState)
            Next
        End If

        For Each ControlItem As Control In Panel_Output_1.Controls
            If ControlItem.Name.Contains("Lbl_Output_fnc_") Then
                ' Index 15 is the length of "Lbl_Output_fnc_". The rest of the name must be an
                ' integer from 0 to 40, or CInt or the indexer throws.
                Dim strArr As String = ControlItem.Name.Substring(15, ControlItem.Name.Length - 15)
                ScadaOutputControlArry.Item(CInt(strArr)) = ControlItem
            ElseIf ControlItem.Name.Contains("Lbl_Output_stt_") Then
                Dim strArr As String = ControlItem.Name.Substring(15, ControlItem.Name.Length - 15)
                ScadaOutputControlState.Item(CInt(strArr)) = ControlItem
            End If
        Next


        ' Output c (0-based) is shown on label c+1, so slot 0 is never written here.
        For c = 0 To 39
            ScadaOutputControlArry(c + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(c))
            ScadaOutputControlState(c + 1).Text = ExtDigOut_State_String(DigOUTSts(c))
            ScadaOutputControlState(c + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(c))
        Next

    End Sub

    Private Sub InitDigitalInputScadaNames()

        Dim counter As Integer = 0
        ' Padded to 45 slots (0..44) on the same scheme as the outputs.
        If ScadaInputControlArry.Count < 44 Then
            For c = 0 To 44
                Dim ScadaInputControl As New Control
                Dim ScadaInputState As New Control

                ScadaInputControlArry.Add(ScadaInputControl)
                ScadaInputControlState.Add(ScadaInputState)
            Next
        End If

        For Each ControlItem As Control In Panel_Input_1.Controls
            If ControlItem.Name.Contains("Lbl_Input_fnc_") Then
                ' Index 14 is the length of "Lbl_Input_fnc_". The suffix must be an integer no
                ' larger than 44.
                Dim strArr As String = ControlItem.Name.Substring(14, ControlItem.Name.Length - 14)
                ScadaInputControlArry.Item(CInt(strArr)) = ControlItem
            ElseIf ControlItem.Name.Contains("Lbl_Input_stt_") Then
                Dim strArr As String = ControlItem.Name.Substring(14, ControlItem.Name.Length - 14)
                ScadaInputControlState.Item(CInt(strArr)) = ControlItem
            End If
        Next

        For c = 0 To 43
            ScadaInputControlArry(c + 1).Text = CheckDigitalInputScadaName(c)

            If DeviceType = 1 Then
                If c < 12 Then
                    ScadaInputControlState(c + 1).Text = DigINStsStr(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = DigINStsColor(DigINSts(c))
                Else
                    ScadaInputControlState(c + 1).Text = ExtDigIn_State_String(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = ExtDigIn_State_Color(DigINSts(c))
                End If
            Else
                ' For devices other than type 1, the first 8 inputs map to labels 1..8 and
                ' expansion inputs map to label c+5, which leaves labels 9..12 unused. Input 8,
                ' for example, goes to label 13.
                If c < 8 Then
                    ScadaInputControlState(c + 1).Text = DigINStsStr(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = DigINStsColor(DigINSts(c))
                ElseIf c < 40 Then
                    ScadaInputControlState(c + 1 + 4).Text = ExtDigIn_State_String(DigINSts(c))
                    ScadaInputControlState(c + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(c))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The DigINParam word for the input is decoded to find its function. Input numbers outside
    ''' 0..43 match no Case.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Int32) As String
        Dim DigInStr As String = ""
        Dim tmpDataWord As UInt16
        Dim tmpDINDataPars As INDataPars
        tmpDataWord = CnfgIOPrm.DigINParam(InputNumber)
        tmpDINDataPars = ParseInputData(tmpDataWord)
        ' A function code of 0 is the user-function case.
        If tmpDINDataPars.InpFunc = 0 Then
            Select Case InputNumber
                Case 0
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
            If DigInStr.Trim = "" Then DigInStr = "User Function"
        Else
            ' For any other code, the default text for that function is used, trimmed of padding.
            DigInStr = DigINDefStr(tmpDINDataPars.InpFunc)
            DigInStr = DigInStr.Trim
        End If
        Return DigInStr
    End Function

    ''' <summary>
    ''' ErrCode is never changed, so the result is always 1.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        Dim ErrCode As Byte = 1
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        Return ErrCode
    End Function

    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        ' TrackBar and NumericUpDown both throw ArgumentOutOfRangeException for values outside
        ' their Minimum..Maximum. Each parameter must fit the ranges of both controls it feeds.
        ' Only indexes 0, 1 and 7..10 are loaded here.
        trcBrCntrl_MultiLoadSubstraction.Value = GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = GensetMultiLoadParameters(0)
        trcBrCntrl_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        trcBrCntrl_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        trcBrCntrl_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        trcBrCntrl_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        trcBrCntrl_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
    End Sub

    ''' <summary>
    ''' Maps an event-record code to a name. Codes 0..43 are input numbers. &amp;H101..&amp;H12B and
    ''' &amp;H201..&amp;H22B carry the input number in the low byte, so &amp;H105 gives input 5. Any
    ''' other code is alarm text chosen by its low byte, so &amp;H305 gives alarm 5.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim RetString As String
        Dim tmpStsFound As Boolean = False
        Dim tmpStsLine As Integer = 0
        Dim tmpDataWord As UInt16
        Dim tmpDINDataPars As INDataPars

        RetString = ""

        If tmpRecordCode < 44 Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode
        ElseIf tmpRecordCode > &H100 And tmpRecordCode < &H12C Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode - &H100
        ElseIf tmpRecordCode > &H200 And tmpRecordCode < &H22C Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode - &H200
        End If

        If tmpStsFound Then
            tmpDataWord = CnfgIOPrm.DigINParam(tmpStsLine)
            tmpDINDataPars = ParseInputData(tmpDataWord)
            ' Same naming rule as CheckDigitalInputScadaName: function 0 uses the configured input
            ' name, any other code uses the default function text.
            If tmpDINDataPars.InpFunc = 0 Then
                RetString += DigitalInputNames(tmpStsLine)
            Else
                RetString += DigINDefStr(tmpDINDataPars.InpFunc).ToString.Trim
            End If
        Else
            RetString += AlarmDefStr_D100(tmpRecordCode Mod &H100).Trim
        End If
        Return RetString
    End Function


    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try


            Dim tmpStrFound As Boolean
            Dim tmpDataWord As UInt16
            Dim tmpDINDataPars As INDataPars
            Dim tmpInCntr As Integer
            Dim recordStr As String
            tmpStrFound = False
            tmpInCntr = 0
            recordStr = ""

            tmpDataWord = CnfgIOPrm.DigINParam(tmpInputNo)
            tmpDINDataPars = ParseInputData(tmpDataWord)

            If tmpDINDataPars.InpFunc = 0 Then
                recordStr += DigitalInputNames(tmpInputNo)
            Else
                recordStr += DigINDefStr(tmpDINDataPars.InpFunc).ToString.Trim
            End If

            Return recordStr
        Catch ex As Exception
        End Try
        ' Reached only when the lookup throws, for example on an input number outside the
        ' DigINParam range.
        Return Nothing
    End Function

    ''' <summary>
    ''' Names are stored in four blocks of 12: Str1 holds inputs 0..11, Str2 holds 12..23, Str3
    ''' holds 24..35 and Str4 holds 36..43. Any other number returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim EvRecTxt As String = ""

        Select Case InputNo
            Case 0
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select

        Return EvRecTxt
    End Function

    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        ' TrackBar.Scroll is raised only by user input, not by setting Value in code, so these two
        ' handlers do not call each other endlessly.
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            ' The track bar holds tenths of a volt, so position 2305 shows 230.5 V.
            NumUpDwn_Cnfg_GnNomVlt3.Value = TrckBr_Cnfg_GnNomVlt3.Value / 10D
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Points each counter slot that GetScadaData fills at its label on the counters page.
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
    ''' The twelve user page slots show nothing (-1) until their combo boxes pick a reading.
    ''' </summary>
    Public Sub CrtUsrPgLbl()
        For i As Integer = 0 To UsrPgSdwLblIx.Length - 1
            UsrPgSdwLblIx(i) = -1
        Next
    End Sub

End Class
End Namespace
