Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_DKG255
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Also the DelayTimer period, so Delay100ms counts in units of 100 ms.
    ''' </summary>
    Public Const MBPollTimeMin As Int32 = 100 ' min poll time for MB

    '----------------------------------------------------------------------
    Public Function CalcPollTmrInterval(ByVal tck As Int64) As Int32
        Dim tmrval As Int32 = MBPollTimeMin
        Dim dly As Double
        Try
            tck = Now.Ticks - tck
            dly = tck / 10000
            ' Elapsed time is in ms, since a tick is 100 ns. For example, with MBPollTimeVar 1000
            ' and 350 ms spent, the next interval is 650. If less than 20 ms would remain, or the
            ' cycle overran, it falls back to MBPollTimeMin.
            If dly > (MBPollTimeVar) Then
                tmrval = MBPollTimeMin
            ElseIf (((MBPollTimeVar) - dly) < 20) Then
                tmrval = MBPollTimeMin
            Else
                tmrval = CInt((MBPollTimeVar) - dly)
            End If
            Return tmrval
        Catch ex As Exception
            If (0) Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 1200
        End Try
    End Function
    '------------------------------------------------------------------------------
    '------------#1------ 
    Public Function ScadaStart() As Byte
        Dim rslt As Byte
        Try
            rslt = 0
            If (ConnectStatus) Then
                FindDevice()
                PollingTimer.Interval = MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If
            ' A result of 1 only means no exception occurred. It is also returned when not
            ' connected, so callers must check ScanModeActive to know whether polling started.
            rslt = 1
        Catch ex As Exception
            If (0) Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            rslt = 0
        End Try
        Return rslt
    End Function

    '-----------------

    Public Sub ScadaStop()
        ' Only flags are set here. PollingTimer is stopped on its next tick, when
        ' PollingTimer_Tick sees PollCancel.
        PollCancel = True
        ScanModeActive = False
    End Sub

    '-----------------
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    '-----------------
    Private Sub Delay100ms(ByVal ms100cnt As Int32)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' This busy-waits while pumping messages, so other events, including PollingTimer ticks,
        ' can run before it returns. The total wait is about ms100cnt × 100 ms. A count of 0 or
        ' less returns at once.
        While (DelayCount > 0)
            Application.DoEvents()
        End While
        DelayTimer.Enabled = False
    End Sub

    '------------
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        ' The timer disables itself only once the count drops below zero. Delay100ms leaves its
        ' loop at zero and disables the timer there.
        If (DelayCount < 0) Then
            DelayTimer.Enabled = False
        End If
    End Sub

    '------#1----------- 
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim rlst As Byte
        ' When this condition is false, rlst keeps its default 0, so the interval also falls back
        ' to 1200 ms. Results 3 and 255 are treated the same way.
        If (bool_ScadaDataCancel And (TbCntrl_MainsCnfg.SelectedIndex = 0)) Then
            rlst = GetScadaData()
        End If
        If ((rlst = 0) Or (rlst = 3) Or (rlst = 255)) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        If (PollCancel) Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        If (RequestPending) Then
            ' The timer is stopped before the request runs. Dialogs and DoEvents inside the
            ' handlers pump messages, and a live timer would re-enter this tick handler.
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

    '----------------------------------
    Private Sub HandleRequest()

        ' Each handled case clears RequestPending only after the operation finishes, then restarts
        ' PollingTimer. FastRqstRspns is cleared before the operation starts.
        Select Case RequestType
            Case 2
                FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 3
                FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case 4
                FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5
                FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 6
            Case 7
            Case 8
                FastRqstRspns = False
                ReturnFactorySettings()
                RequestPending = False
                PollingTimer.Start()
            Case 9
                FastRqstRspns = False
                ResetAlarms()
                RequestPending = False
                PollingTimer.Start()
            Case 10
                FastRqstRspns = False
                ResetAll()
                RequestPending = False
                PollingTimer.Start()
        End Select

    End Sub
    '--------------------------------
    '=====================================================================
    '==33=====2===========================
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    '==34=====2===========================
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub


    '------------------------------
    '========================================================================
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Int32) As Decimal
        Dim EF, RS, RV As Int32
        Dim DivVal As Int32 = 1
        If (FrmtVal < 1) Then
            DivVal = CInt(10 ^ DigAftrPnt)
        End If
        EF = (CInt(Val * DivVal))
        RS = (CInt(FrmtVal * DivVal))
        ' Integer Mod keeps the sign of EF, so negative values round toward zero. For example,
        ' -12.37 with step 0.05 gives -12.35. A step that scales to 0 makes Mod throw.
        RV = (EF) Mod RS
        Return CDec((EF - RV) / DivVal)
    End Function

    '=====================================================================
    '------------------------------------------------------------------------------
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Byte)
        ' Values are clamped first because assigning NumericUpDown.Value outside Minimum..Maximum
        ' throws ArgumentOutOfRangeException. Any other exception is swallowed and the control
        ' keeps its old value.
        Try
            If (CType(val, Decimal) > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (CType(val, Decimal) < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = CType(val, Decimal)
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Int32)
        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As UInt16)
        Try
            If (CType(val, Decimal) > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (CType(val, Decimal) < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = CType(val, Decimal)
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Decimal)
        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As System.Windows.Forms.NumericUpDown, ByVal val As Int32)
        Dim num As Double
        Try
            If (val > numUpDown.Maximum) Then
                num = CDbl(numUpDown.Maximum)
            ElseIf (val < numUpDown.Minimum) Then
                num = CDbl(numUpDown.Minimum)
            Else
                ' Val is a raw integer scaled by DecimalPlaces. For example, 235 shows as 23.5
                ' with one decimal and 2.35 with two. Other DecimalPlaces values assign nothing.
                num = val
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = CType(num, Decimal)
                    Case 1
                        numUpDown.Value = CType(num / 10, Decimal)
                    Case 2
                        numUpDown.Value = CType(num / 100, Decimal)
                End Select
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '-----------------------------------------------------------------------


    '==============4===========================
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim RsltFlg As Boolean = False

        Try

            Dim fs As System.IO.FileStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim binRd As System.IO.BinaryReader = New System.IO.BinaryReader(fs)
            Dim Cs, RS, ID As Int32
            Cs = 0
            RS = 0
            ID = 0
            Dim incj As Integer 'increment 

            ' Only a file of exactly 70 bytes is accepted: 3 type words (6 bytes), 30 parameter
            ' words (60) and a 4-byte checksum. All are read little-endian, as BinaryReader reads
            ' them.
            If (fs.Length = 2 * 3 + 2 * 30 + 4) Then
                ID = 0
                For incj = 0 To 2
                    RS = binRd.ReadUInt16()
                    Cs += RS
                    PrmTypInfo(ID) = RS
                    ID = ID + 1
                Next

                ID = 0
                For incj = 0 To 29
                    RS = binRd.ReadUInt16()
                    Cs += RS
                    ' DataBuf is filled before the checksum is checked, so after a False result it
                    ' may hold the file's unverified words. Callers must test the result before
                    ' using the buffer.
                    DataBuf(ID) = RS
                    ID = ID + 1
                Next

                Dim rt As UInt32 = binRd.ReadUInt32()
                ' The checksum is the plain sum of all 33 words. It is at most 33 × 65535 =
                ' 2,162,655, so Int32 never overflows. PrmtrsSaveToPrm must sum the same words in
                ' the same way.
                If (rt = Convert.ToUInt32((Cs) And &HFFFFFFFF)) Then
                    RsltFlg = True
                Else
                    RsltFlg = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If

            Else
                RsltFlg = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            binRd.Close()

            fs.Close()

        Catch ex As Exception
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try

        Return RsltFlg
    End Function
    '------------------------------------------------------------
    '==========4=================================
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Try

            Dim fs As System.IO.FileStream = New System.IO.FileStream(filename, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
            Dim writer As System.IO.BinaryWriter = New System.IO.BinaryWriter(fs)
            Dim Cs As Int32
            Cs = 0
            Dim position As Int64 = fs.Length
            Dim incj As Integer 'increment 

            ' The loader expects each written element to take exactly two bytes, so PrmTypInfo and
            ' DataBuf elements must stay UInt16 to keep the 70-byte layout.
            For incj = 0 To 2
                Cs += PrmTypInfo(incj)
                writer.Write(PrmTypInfo(incj))
            Next
            position = fs.Length

            For incj = 0 To 29
                Cs += DataBuf(incj)
                writer.Write(DataBuf(incj))
            Next

            position = fs.Length

            writer.Write(Convert.ToUInt32((Cs) And &HFFFFFFFF))
            position = fs.Length

            writer.Close()
            fs.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    '========4=================================

    Private Sub SetPageForDevice()
        Dim KgPrmtr As Boolean
        Try
            Select Case DeviceType
                Case 1
                    KgPrmtr = True
                Case 2
                    KgPrmtr = False
            End Select
        Catch ex As Exception
            If (0) Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '------------------
    '====2==================================

    '--------------------------------
    '--------------------------
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Int32 = 64, Optional ByVal BlckCnt As Int32 = 32, Optional ByVal Cfc As Int32 = 1, Optional ByVal RdWr As Int32 = 0)
        Dim MxVal As Int32
        Dim RgTb As Int32
        If (sts) Then
            Select Case ConnectType
                Case 0
                    ' With the defaults, ConnectType 0 or 1 gives a maximum of 32 × 1 = 32. Any
                    ' other ConnectType, or a register total not above UsbMaxDataSize, leaves the
                    ' maximum at 0.
                    MxVal = BlckCnt * Cfc
                Case 1
                    MxVal = BlckCnt * Cfc
                Case 2
                    RgTb = (RegCnt * BlckCnt)
                    If (RdWr = 0) Then
                        ' The USB payload per block is 28 registers for a read and 26 for a write.
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    If ((RgTb) > UsbMaxDataSize) Then
                        MxVal = CByte(RgTb \ UsbMaxDataSize) * Cfc
                        If ((RgTb Mod UsbMaxDataSize) > 0) Then
                            MxVal = CByte(BlckCnt + 1) * Cfc
                        End If
                    End If
            End Select
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = MxVal
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub
    '-----------------------------
    '50=========================================
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (AllEvntEnb) Then
            ' This queues ResetAll, which PollingTimer_Tick runs on its next tick.
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '========2===================================
    Private Sub SetLedStatus()
        Dim i, LddEnbNo As Int32
        Try
            For i = 0 To 3
                For LddEnbNo = 0 To 7
                    ' Each DevLedBytSts entry packs eight 2-bit LED states, giving 32 LEDs in
                    ' DevLedSts(0..31). For example, DevLedBytSts(1) = &H24 sets LED 8 to 0, LED 9
                    ' to 1 and LED 10 to 2.
                    DevLedSts(((i * 8) + LddEnbNo)) = ((DevLedBytSts(i) >> (2 * LddEnbNo)) And &H3)
                Next
            Next


        Catch ex As Exception

        End Try
    End Sub
    '------------------------------------------
    '==============2===================================
    Private Sub ReadFromFile()
        Dim ReadPcPrpty, WrtPcPrpty, ReadFlPrpty, WrtFlPrpty, FilRsl As Boolean
        ReadPcPrpty = Btn_RdFrmDev.Enabled
        WrtPcPrpty = Btn_WrToDev.Enabled
        ReadFlPrpty = Btn_RdFrmFile.Enabled
        WrtFlPrpty = Btn_WrToFile.Enabled

        ' All four buttons are disabled while the operation runs. They are restored to their saved
        ' states on cancel or failure, and all enabled on success.
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        Dim OpenDlg As New System.Windows.Forms.OpenFileDialog
        With OpenDlg
            .Title = languageDict("ParametersLoadFromFile")

            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The file loads into MBRdRegBuf and then goes through SetConfgPrgPrm, the same
                ' path GetDeviceCnfgAll takes after a device read.
                FilRsl = PrmtrsLoadToPrm(.FileName, MBRdRegBuf)
                If (FilRsl) Then
                    SetConfgPrgPrm()
                    MsgBox("ReadOK!", MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    Btn_RdFrmDev.Enabled = True
                    Btn_WrToDev.Enabled = True
                    Btn_WrToFile.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                Else
                    Btn_RdFrmDev.Enabled = ReadPcPrpty
                    Btn_WrToDev.Enabled = WrtPcPrpty
                    Btn_WrToFile.Enabled = WrtFlPrpty
                    Btn_RdFrmFile.Enabled = ReadFlPrpty
                End If

                ' The folder is remembered even when loading failed.
                Dim filinf As New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = filinf.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            Else
                Btn_RdFrmDev.Enabled = ReadPcPrpty
                Btn_WrToDev.Enabled = WrtPcPrpty
                Btn_WrToFile.Enabled = WrtFlPrpty
                Btn_RdFrmFile.Enabled = ReadFlPrpty
            End If
        End With
    End Sub

    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This only queues the request. PollingTimer_Tick runs it, so it takes effect only while
        ' scanning and connected.
        If ((ScanModeActive) And ConnectStatus) Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '------------------------------------------------------------
    '========2===================================

    Private Sub ReadFromDevice()
        Dim ReadPcPrpty, WrtPcPrpty, ReadFlPrpty, WrtFlPrpty As Boolean
        ReadPcPrpty = Btn_RdFrmDev.Enabled
        WrtPcPrpty = Btn_WrToDev.Enabled
        ReadFlPrpty = Btn_RdFrmFile.Enabled
        WrtFlPrpty = Btn_WrToFile.Enabled

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        Try
            GetDeviceCnfgAll()
            If (ReadSequenceSuccesfullyDone) Then

                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Else
                TlStrp_ReadState.Text = "ReadPackageFail"
                Btn_RdFrmDev.Enabled = ReadPcPrpty
                Btn_WrToDev.Enabled = WrtPcPrpty
                Btn_WrToFile.Enabled = WrtFlPrpty
                Btn_RdFrmFile.Enabled = ReadFlPrpty
            End If
        Catch ex As Exception
            If (0) Then MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '------------------------------------------------------------
    '=====2=========================
    Private Sub WriteToFile()
        Try
            Dim ReadPcPrpty, WrtPcPrpty, ReadFlPrpty, WrtFlPrpty As Boolean
            ReadPcPrpty = Btn_RdFrmDev.Enabled
            WrtPcPrpty = Btn_WrToDev.Enabled
            ReadFlPrpty = Btn_RdFrmFile.Enabled
            WrtFlPrpty = Btn_WrToFile.Enabled

            Btn_RdFrmDev.Enabled = False
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = False
            Btn_RdFrmFile.Enabled = False
            ' Page values are gathered into MBWrRegBuf before the dialog opens, so the file holds
            ' what is on screen, not the last device read.
            GetAllPageCnfgData()

            Dim SaveData As New SaveFileDialog
            With SaveData
                Dim FilRsl As Boolean
                .Title = "ParametersSaveToFile"
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' This builds, for example, "Parameters_01A2_ID007_" followed by ddMMyy_HHmmss,
                ' from PrmTypInfo(0) = &H1A2 as four hex digits and a slave address of 7 padded to
                ' three digits.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    FilRsl = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If (FilRsl) Then MsgBox("WriteOK", MsgBoxStyle.Information, "ParametersSaveToFile")

                    Dim filinf As New System.IO.FileInfo(.FileName)
                    CnfgPrmPathStr = filinf.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr

                End If
            End With

            Btn_RdFrmDev.Enabled = ReadPcPrpty
            Btn_WrToDev.Enabled = WrtPcPrpty
            Btn_WrToFile.Enabled = WrtFlPrpty
            Btn_RdFrmFile.Enabled = ReadFlPrpty
        Catch ex As Exception
            If (0) Then MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '-------------------------------
    '========2===================================
    Private Sub WriteToDevice()
        Dim ReadPcPrpty, WrtPcPrpty, ReadFlPrpty, WrtFlPrpty As Boolean
        ReadPcPrpty = Btn_RdFrmDev.Enabled
        WrtPcPrpty = Btn_WrToDev.Enabled
        ReadFlPrpty = Btn_RdFrmFile.Enabled
        WrtFlPrpty = Btn_WrToFile.Enabled

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Dim rslt As Byte
        Try
            If (ConnectStatus) Then
                rslt = 0
                GetAllPageCnfgData()
                TlStrp_ReadState.Text = "WriteStarted"
                ' These are the same SetMBVars arguments that GetDeviceCnfgAll uses, so a write
                ' covers the same register block that a read fills.
                SetMBVars(0, 29, 1)
                TlStrp_ReadState.Text = languageDict("WriteStarted")
                ' With sts False only the bar is hidden and reset. The remaining arguments are
                ' ignored.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                rslt = Glb_WriteMultiRegister()
                TlStrp_ReadState.Text = "WriteDone"
                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Else
                MsgBox("Not connected", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                Btn_RdFrmDev.Enabled = ReadPcPrpty
                Btn_WrToDev.Enabled = WrtPcPrpty
                Btn_WrToFile.Enabled = WrtFlPrpty
                Btn_RdFrmFile.Enabled = ReadFlPrpty
            End If

        Catch ex As Exception
            If (0) Then MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '====2=========================
    '---------------------------
    Public Function GetDeviceCnfgAll() As Byte
        Dim rsult As Byte
        Try
            rsult = 0
            ' The device type is copied into PrmTypInfo(0) before reading, so a later save to file
            ' carries it in the file name and header. A failed read clears PrmTypInfo again.
            PrmTypInfo(0) = DevTypInfo(0)

            ' The buffer is cleared so that a failed read cannot leave stale values behind.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(0, 29, 1) 'set multi-modbus reg. read-wr address
            TlStrp_ReadState.Text = "ReadStarted"
            ' This is reset before the read, so an exception inside the read leaves it False.
            ' ReadFromDevice decides button states from it.
            ReadSequenceSuccesfullyDone = False
            rsult = Glb_ReadHoldingRegister()
            ' Only a result of 1 counts as success.
            If (rsult = 1) Then
                SetConfgPrgPrm()
                Btn_WrToDev.Enabled = True
                TlStrp_ReadState.Text = "ReadDone"
                ReadSequenceSuccesfullyDone = True
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                Btn_WrToDev.Enabled = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                TlStrp_ReadState.Text = "ReadFail"
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                ReadSequenceSuccesfullyDone = False
            End If
            Return rsult
        Catch ex As Exception
            If (0) Then MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "ReadFail"
            Return 0
        End Try
    End Function
    '-------------------------
    Private Sub GetAllPageCnfgData()
        Try
            GetConfgPrgPrm()
        Catch ex As Exception
            If (0) Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
End Class
End Namespace
