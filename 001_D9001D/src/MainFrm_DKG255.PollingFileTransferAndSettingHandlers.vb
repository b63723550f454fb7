' Runs the parameter page of the form: a polling timer keeps calling GetScadaData, and between
' polls it runs at most one queued request, such as a device read or write, a .prm file load or
' save, or a single-register command. Buttons and menus only set RequestType, RequestPending and
' FastRqstRspns. PollingTimer_Tick then stops the timer and calls HandleRequest, which runs the
' request and restarts the timer. Register values flow one way in and one way out: SetConfgPrgPrm
' shows MBRdRegBuf on the page, and GetConfgPrgPrm copies the page into MBWrRegBuf, which device
' writes and file saves send on. A .prm file holds three type words, thirty data words and a
' 32-bit sum that is checked on load. Remote_Connect picks the link type from ConnectionDataPack
' and starts the timer.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_DKG255
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    Public Function CalcPollTmrInterval(ByVal tck As Int64) As Int32
        ' Returns the timer interval that fills up the rest of one MBPollTimeVar-millisecond
        ' cycle, given the tick stamp taken when the cycle began. Example with MBPollTimeVar 1000:
        ' 300 ms elapsed gives 700. 990 ms elapsed leaves 10, which is under 20, so MBPollTimeMin
        ' is returned. 1500 ms elapsed also gives MBPollTimeMin.
        Dim tmrval As Int32 = MBPollTimeMin
        Dim dly As Double
        Try
            ' The parameter is reused: on entry it holds the start stamp, and after this line it
            ' holds the elapsed DateTime ticks, which are 100 ns each, so dividing by 10000 gives
            ' milliseconds.
            tck = Now.Ticks - tck
            dly = tck / 10000
            If dly > (MBPollTimeVar) Then
                tmrval = MBPollTimeMin
            ElseIf (((MBPollTimeVar) - dly) < 20) Then
                ' A remainder under 20 ms is treated as no time left, so the timer never gets a
                ' very short interval.
                tmrval = MBPollTimeMin
            Else
                tmrval = CInt((MBPollTimeVar) - dly)
            End If
            Return tmrval
        Catch ex As Exception
            If (0) Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' If the calculation throws, 1200 ms is returned, the same fallback interval that
            ' PollingTimer_Tick uses after a failed poll.
            Return 1200
        End Try
    End Function
    '------------------------------------------------------------------------------
    '------------#1------ 
    Public Function ScadaStart() As Byte
        Dim rslt As Byte
        ' Polling starts only when ConnectStatus is already True. The result is 1 whenever no
        ' exception occurs, even in the not-connected branch, so 1 means the call finished, not
        ' that polling is running.
        Try
            rslt = 0
            If (ConnectStatus) Then
                FindDevice()
                ' The first tick waits one full MBPollTimeVar period. PollCancel must be cleared
                ' before the timer is enabled, or the first tick would stop polling again at once.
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
            rslt = 1
        Catch ex As Exception
            If (0) Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            rslt = 0
        End Try
        Return rslt
    End Function

    '-----------------

    Public Sub ScadaStop()
        ' Only raises the flag; the timer itself is switched off on the next tick, when
        ' PollingTimer_Tick sees PollCancel and calls SetStopParam. Clearing ScanModeActive
        ' straight away makes Btn_RdFrmFile_Click ignore further clicks.
        PollCancel = True
        ScanModeActive = False
    End Sub

    '-----------------
    Private Sub SetStopParam()
        ' Final stop state after PollCancel is seen: the timer is off and both status flags are
        ' False.
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    '-----------------
    Private Sub Delay100ms(ByVal ms100cnt As Int32)
        ' Waits without blocking the message loop: DelayTimer_Tick counts DelayCount down once per
        ' MBPollTimeMin, and DoEvents keeps pumping messages until the count reaches 0. For
        ' example, ms100cnt 3 waits about three MBPollTimeMin intervals. Because messages are
        ' pumped, clicks and PollingTimer ticks can run during the wait.
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While (DelayCount > 0)
            Application.DoEvents()
        End While
        DelayTimer.Enabled = False
    End Sub

    '------------
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        ' The wait loop ends when the count reaches 0. The timer only disables itself once the
        ' count drops below zero, and Delay100ms disables it in any case after the loop.
        DelayCount -= 1
        If (DelayCount < 0) Then
            DelayTimer.Enabled = False
        End If
    End Sub

    '------#1----------- 
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        ' rlst starts at 0 because a Byte defaults to 0. When the poll is skipped, either because
        ' bool_ScadaDataCancel is False or because a tab other than the first is selected, the
        ' 1200 ms branch below still runs.
        Dim rlst As Byte
        If (bool_ScadaDataCancel And (TbCntrl_MainsCnfg.SelectedIndex = 0)) Then
            rlst = GetScadaData()
        End If
        ' GetScadaData results 0, 3 and 255 set the next interval to 1200 ms. Any other result
        ' keeps the current interval.
        If ((rlst = 0) Or (rlst = 3) Or (rlst = 255)) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' Cancellation is checked after the poll, so the poll already in progress in this tick
        ' still completes.
        If (PollCancel) Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        If (RequestPending) Then
            ' The timer is stopped before the request runs so that no further ticks fire while a
            ' long read, write or dialog is running. Each handled case in HandleRequest restarts
            ' it.
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

    '----------------------------------
    Private Sub HandleRequest()

        ' Values match the click handlers: 2 reads from the device, 3 loads a file, 4 writes to
        ' the device, 5 saves a file, and 8, 9 and 10 are the single-register commands. Each
        ' handled case clears FastRqstRspns, runs its action, then clears RequestPending and
        ' restarts the timer.
        Select Case RequestType
            Case 2
                FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                ' RequestPending is cleared only after the action returns, so a request queued
                ' while the action was running is overwritten by this line.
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
        ' AllLoopEnable is cleared before the form is disposed, so code that tests it sees the
        ' shutdown before the window goes away.
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    '==34=====2===========================
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Modal; the form's timers keep ticking while the About box is open.
        AboutFrm.ShowDialog()
    End Sub


    '------------------------------
    '========================================================================
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Int32) As Decimal
        ' Rounds Val toward zero to a whole multiple of FrmtVal. When the step is below 1, both
        ' values are scaled by 10^DigAftrPnt so the Mod works on integers. Example: Val 3.47,
        ' FrmtVal 0.05, DigAftrPnt 2 gives DivVal 100, EF 347, RS 5, RV 2, and the result 3.45.
        ' Val 23 with FrmtVal 5 gives 20. Val -23 gives -20, because Mod keeps the sign of the
        ' dividend. A FrmtVal that scales to 0 throws DivideByZeroException.
        Dim EF, RS, RV As Int32
        Dim DivVal As Int32 = 1
        If (FrmtVal < 1) Then
            DivVal = CInt(10 ^ DigAftrPnt)
        End If
        ' CInt rounds half to even, so Val 3.475 scales to 347.5, which becomes 348. The result is
        ' then 3.45.
        EF = (CInt(Val * DivVal))
        RS = (CInt(FrmtVal * DivVal))
        RV = (EF) Mod RS
        Return CDec((EF - RV) / DivVal)
    End Function

    '=====================================================================
    '------------------------------------------------------------------------------
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Byte)
        ' Each overload clamps val into the control's Minimum..Maximum before assigning it. An
        ' out-of-range register therefore shows as the nearest limit, and a later write sends that
        ' limit, not the device's value. Assigning Value raises ValueChanged, which moves the
        ' paired TrackBar when AllEvntEnb is True.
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
    ''' <summary>
    ''' The Int32 comparison widens to Decimal, so no value is lost in the clamp.
    ''' </summary>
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
    ''' <summary>
    ''' MBRdRegBuf is passed ByRef as a UInt16 array to PrmtrsLoadToPrm, so SetConfgPrgPrm lands on
    ''' this overload for every NumericUpDown it fills.
    ''' </summary>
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
    ''' <summary>
    ''' Decimal overload for values that already carry a fraction; same clamp as the other
    ''' overloads.
    ''' </summary>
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
    ''' <summary>
    ''' Treats val as a fixed-point integer scaled by 10^DecimalPlaces. Example: DecimalPlaces 1 and
    ''' val 125 show 12.5, and val 99999 against a Maximum of 500 shows 500. Only 0, 1 or 2 decimal
    ''' places assign an in-range value; with more places, the control keeps its old value unless
    ''' the clamp applies.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As System.Windows.Forms.NumericUpDown, ByVal val As Int32)
        Dim num As Double
        Try
            If ((val / (10 ^ numUpDown.DecimalPlaces)) > numUpDown.Maximum) Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf ((val / (10 ^ numUpDown.DecimalPlaces)) < numUpDown.Minimum) Then
                numUpDown.Value = numUpDown.Minimum
            Else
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
        ' Expected layout, read with BinaryReader's little-endian order: three UInt16 type words
        ' into PrmTypInfo(0..2), thirty UInt16 data words into DataBuf(0..29), then a UInt32
        ' holding the plain sum of those 33 words. Example: type words 1, 2 and 3 followed by
        ' thirty zeros need a stored sum of 6. Returns True only when the size and the sum both
        ' match.
        Dim RsltFlg As Boolean = False

        Dim fs As System.IO.FileStream = Nothing
        Try

            fs = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim binRd As System.IO.BinaryReader = New System.IO.BinaryReader(fs)
            Dim Cs, RS, ID As Int32
            Cs = 0
            RS = 0
            ID = 0
            Dim incj As Integer 'increment 

            ' 3 words × 2 bytes + 30 words × 2 bytes + 4 checksum bytes = 70 bytes. A file of any
            ' other length is rejected before anything is read, and DataBuf is left untouched.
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
                    ' DataBuf is filled before the sum is checked, so on a checksum failure the
                    ' caller's buffer already holds the rejected file's data even though False is
                    ' returned.
                    DataBuf(ID) = RS
                    ID = ID + 1
                Next

                Dim rt As UInt32 = binRd.ReadUInt32()
                ' The largest possible sum is 33 × 65535 = 2162655, which fits in Int32 and is
                ' never negative. The And with the Integer literal &HFFFFFFFF, which is -1, leaves
                ' Cs unchanged, so the conversion to UInt32 cannot overflow.
                If (rt = Convert.ToUInt32((Cs) And &HFFFFFFFF)) Then
                    RsltFlg = True
                Else
                    RsltFlg = False
                    ' On a rejected file the type words are wiped, so a later save does not reuse
                    ' a half-loaded type.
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
            ' Open or read errors, such as a missing file or a file locked by another program, end
            ' here. The type words are cleared and the stream is closed if it was opened.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try

        Return RsltFlg
    End Function
    '------------------------------------------------------------
    '==========4=================================
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' Mirrors the layout that PrmtrsLoadToPrm expects: the three PrmTypInfo entries, then
        ' DataBuf(0..29), then their sum as a UInt32. FileMode.Create replaces any existing file
        ' of the same name. DataBuf must hold at least 30 entries, or the loop throws
        ' IndexOutOfRangeException and False is returned.
        Try

            Dim fs As System.IO.FileStream = New System.IO.FileStream(filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim writer As System.IO.BinaryWriter = New System.IO.BinaryWriter(fs)
            Dim Cs As Int32
            Cs = 0
            Dim position As Int64 = fs.Length
            Dim incj As Integer 'increment 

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

            ' The sum covers the type words as well as the data words, matching the check made on
            ' load.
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
        ' Sets the progress bar maximum to the expected number of transfer steps. Serial
        ' (ConnectType 0) and TCP (1) use one step per block: BlckCnt × Cfc. USB (2) packs RegCnt
        ' × BlckCnt registers into packets of 28 for reads or 26 for writes, rounding up. With the
        ' defaults, a read is 2048 registers: 2048 \ 28 = 73 with remainder 4, so 74 steps; a
        ' write is 2048 \ 26 = 78 with remainder 20, so 79 steps.
        Dim MxVal As Int32
        Dim RgTb As Int32
        If (sts) Then
            Select Case ConnectType
                Case 0
                    MxVal = BlckCnt * Cfc
                Case 1
                    MxVal = BlckCnt * Cfc
                Case 2
                    RgTb = (RegCnt * BlckCnt)
                    If (RdWr = 0) Then
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    ' A USB total that fits in one packet leaves MxVal at 0. CByte throws
                    ' OverflowException if the packet count exceeds 255.
                    If ((RgTb) > UsbMaxDataSize) Then
                        MxVal = CByte(RgTb \ UsbMaxDataSize) * Cfc
                        If ((RgTb Mod UsbMaxDataSize) > 0) Then
                            MxVal = CByte((RgTb \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select
            ' The step counter is reset with the bar, so counting starts from zero for each new
            ' transfer.
            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = MxVal
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            ' Every call in this document passes False, so here the bar is only hidden and reset.
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub
    '-----------------------------
    '50=========================================
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Queues request 10, the same request as the ResetAll menu item, but only while AllEvntEnb
        ' is True.
        If (AllEvntEnb) Then
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '========2===================================
    Private Sub SetLedStatus()
        ' Unpacks DevLedBytSts(0..3) into DevLedSts(0..31). Each source element holds eight 2-bit
        ' fields in its low 16 bits, and field n of element i goes to index i × 8 + n. Example:
        ' DevLedBytSts(1) = &H24 gives DevLedSts(8) = 0, DevLedSts(9) = 1 and DevLedSts(10) = 2.
        ' Any exception is swallowed without a message.
        Dim i, LddEnbNo As Int32
        Try
            For i = 0 To 3
                For LddEnbNo = 0 To 7
                    DevLedSts(((i * 8) + LddEnbNo)) = ((DevLedBytSts(i) >> (2 * LddEnbNo)) And &H3)
                Next
            Next


        Catch ex As Exception

        End Try
    End Sub
    '------------------------------------------
    '==============2===================================
    Private Sub ReadFromFile()
        ' The four button states are saved and all four buttons are disabled during the dialog. On
        ' a good load all four are enabled; on a cancelled dialog or a failed load the saved
        ' states come back.
        Dim ReadPcPrpty, WrtPcPrpty, ReadFlPrpty, WrtFlPrpty, FilRsl As Boolean
        ReadPcPrpty = Btn_RdFrmDev.Enabled
        WrtPcPrpty = Btn_WrToDev.Enabled
        ReadFlPrpty = Btn_RdFrmFile.Enabled
        WrtFlPrpty = Btn_WrToFile.Enabled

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
                ' The file's thirty words go into MBRdRegBuf, the same buffer that a device read
                ' fills, so SetConfgPrgPrm shows both sources the same way.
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

                ' The folder is remembered after any confirmed dialog, even when the load failed.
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
        ' This handler queues a file load only while scanning is active and the link is up.
        ' Btn_RdFrmFile_Click_1, which the Handles clause binds to the button, queues it without
        ' these checks.
        If ((ScanModeActive) And ConnectStatus) Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '------------------------------------------------------------
    '========2===================================

    Private Sub ReadFromDevice()
        ' Success is judged by the ReadSequenceSuccesfullyDone flag that GetDeviceCnfgAll sets,
        ' not by its return value. GetDeviceCnfgAll also sets Btn_WrToDev itself; the failure
        ' branch here then overwrites that with the saved state.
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
        ' The page is copied into MBWrRegBuf before the dialog opens, so the saved data is what
        ' the page showed when the request ran. Whatever the outcome, the buttons return to their
        ' earlier states after the Try block; unlike the read paths, a successful save does not
        ' enable all four.
        Dim ReadPcPrpty, WrtPcPrpty, ReadFlPrpty, WrtFlPrpty As Boolean
        Try
            ReadPcPrpty = Btn_RdFrmDev.Enabled
            WrtPcPrpty = Btn_WrToDev.Enabled
            ReadFlPrpty = Btn_RdFrmFile.Enabled
            WrtFlPrpty = Btn_WrToFile.Enabled

            Btn_RdFrmDev.Enabled = False
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = False
            Btn_RdFrmFile.Enabled = False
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
                ' Example default name: PrmTypInfo(0) = 255 and MBSlvAddrVar = 7 give
                ' "Parameters_00FF_ID007_" followed by the date as ddMMyy and the time as HHmmss.
                ' FileSaveTime is taken just before the dialog opens, so the name shows when the
                ' dialog was opened.
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' MBWrRegBuf is saved, and loading fills MBRdRegBuf. Entries 0, 28 and 29 are
                    ' not set by GetConfgPrgPrm, so the file carries whatever those entries last
                    ' held; after a Tools command they are 0.
                    FilRsl = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If (FilRsl) Then MsgBox("WriteOK", MsgBoxStyle.Information, "ParametersSaveToFile")

                    Dim filinf As New System.IO.FileInfo(.FileName)
                    CnfgPrmPathStr = filinf.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr

                End If
            End With

        Catch ex As Exception
            MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
        Btn_RdFrmDev.Enabled = ReadPcPrpty
        Btn_WrToDev.Enabled = WrtPcPrpty
        Btn_WrToFile.Enabled = WrtFlPrpty
        Btn_RdFrmFile.Enabled = ReadFlPrpty
    End Sub
    '-------------------------------
    '========2===================================
    Private Sub WriteToDevice()
        ' Sends the page to the device over the same 0..29 register range that GetDeviceCnfgAll
        ' reads. A Glb_WriteMultiRegister result of 1 enables all four buttons; any other result,
        ' no connection, or an exception restores the states saved on entry.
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
                ' The page is gathered first, so the registers sent reflect the controls as they
                ' are now, clamped to each control's range.
                GetAllPageCnfgData()
                TlStrp_ReadState.Text = "WriteStarted"
                SetMBVars(0, 29, 1)
                TlStrp_ReadState.Text = languageDict("WriteStarted")
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                rslt = Glb_WriteMultiRegister()
                TlStrp_ReadState.Text = If(rslt = 1, "WriteDone", "WriteFail")
                If (rslt = 1) Then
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
            Else
                MsgBox("Not connected", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                Btn_RdFrmDev.Enabled = ReadPcPrpty
                Btn_WrToDev.Enabled = WrtPcPrpty
                Btn_WrToFile.Enabled = WrtFlPrpty
                Btn_RdFrmFile.Enabled = ReadFlPrpty
            End If

        Catch ex As Exception
            MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Btn_RdFrmDev.Enabled = ReadPcPrpty
            Btn_WrToDev.Enabled = WrtPcPrpty
            Btn_WrToFile.Enabled = WrtFlPrpty
            Btn_RdFrmFile.Enabled = ReadFlPrpty
        End Try
    End Sub

    '====2=========================
    '---------------------------
    Public Function GetDeviceCnfgAll() As Byte
        ' Reads registers 0..29 from the device into MBRdRegBuf and shows them on the page.
        ' Returns the Glb_ReadHoldingRegister result, where 1 means success, or 0 on an exception.
        ' On success it enables Btn_WrToDev and sets ReadSequenceSuccesfullyDone; on failure it
        ' clears PrmTypInfo and disables Btn_WrToDev.
        Dim rsult As Byte
        Try
            rsult = 0
            ' The device type word is copied into PrmTypInfo(0) so that a later file save writes
            ' it into the file and its default name.
            PrmTypInfo(0) = DevTypInfo(0)

            ' The buffer is cleared first, so a read that fills only part of it leaves zeros
            ' rather than values from an earlier device.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(0, 29, 1) 'set multi-modbus reg. read-wr address
            TlStrp_ReadState.Text = "ReadStarted"
            ' The flag is cleared before the read, so ReadFromDevice sees False unless this read
            ' itself succeeds.
            ReadSequenceSuccesfullyDone = False
            rsult = Glb_ReadHoldingRegister()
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
        ' The Byte result of GetConfgPrgPrm is not checked, so a failed copy leaves MBWrRegBuf
        ' partly updated without any sign to the caller.
        Try
            GetConfgPrgPrm()
        Catch ex As Exception
            If (0) Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies MBRdRegBuf into the parameter page, page order top to bottom from register 1.
    ''' GetConfgPrgPrm writes the same indices back. Register 0 is not shown on the page. The CanBus
    ''' check box comes last, at 27, as D10 keeps its CanBus switch after the commands.
    ''' </summary>
    Private Function SetConfgPrgPrm() As Byte
        Try
            'General Settings
            SetNumUpDwnValue(NumUpDwn_CrankTeethCount, MBRdRegBuf(1))
            SetNumUpDwnValue(NumUpDwn_StartingRPMFuel, MBRdRegBuf(2))
            SetNumUpDwnValue(NumUpDwn_RunningRPMFuel, MBRdRegBuf(3))
            SetNumUpDwnValue(NumUpDwn_SpeedRampingRPM, MBRdRegBuf(4))
            SetNumUpDwnValue(NumUpDwn_LowBatteryVoltage, MBRdRegBuf(5))
            SetNumUpDwnValue(NumUpDwn_ActuatorMaximumValue, MBRdRegBuf(6))
            SetNumUpDwnValue(NumUpDwn_ActuatorMinimumValue, MBRdRegBuf(7))

            'Speed-RPM
            SetNumUpDwnValue(NumUpDwn_NominalSpeed, MBRdRegBuf(8))
            SetNumUpDwnValue(NumUpDwn_IdleSpeed, MBRdRegBuf(9))
            SetNumUpDwnValue(NumUpDwn_DelayedOverspeedLimit, MBRdRegBuf(10))
            SetNumUpDwnValue(NumUpDwn_ImmediateOverspeedLimit, MBRdRegBuf(11))
            SetNumUpDwnValue(NumUpDwn_OverspeedDelayTimer, MBRdRegBuf(12))
            SetNumUpDwnValue(NumUpDwn_CrankingRPM, MBRdRegBuf(13))
            SetNumUpDwnValue(NumUpDwn_RunningRPM, MBRdRegBuf(14))

            'PID
            SetNumUpDwnValue(NumUpDwn_GlobalGain, MBRdRegBuf(15))
            SetNumUpDwnValue(NumUpDwn_ProportionalGain, MBRdRegBuf(16))
            SetNumUpDwnValue(NumUpDwn_IntegralGain, MBRdRegBuf(17))
            SetNumUpDwnValue(NumUpDwn_DifferentialGain, MBRdRegBuf(18))
            ' A register value beyond the combo box's item count throws
            ' ArgumentOutOfRangeException. The catch below then leaves every later control, 20 to
            ' 27, unchanged and returns 0.
            CmbBx_PIDAutoSetup.SelectedIndex = MBRdRegBuf(19)

            'Aux-Droop-Trim
            SetNumUpDwnValue(NumUpDwn_AuxSpeed, MBRdRegBuf(20))
            SetNumUpDwnValue(NumUpDwn_DroopGain, MBRdRegBuf(21))
            SetNumUpDwnValue(NumUpDwn_TrimGain, MBRdRegBuf(22))
            CmbBx_AuxEnable.SelectedIndex = MBRdRegBuf(23)
            CmbBx_TrimEnable.SelectedIndex = MBRdRegBuf(24)

            'Commands
            SetNumUpDwnValue(NumUpDwn_RestoreConfig, MBRdRegBuf(25))
            SetNumUpDwnValue(NumUpDwn_SaveConfig, MBRdRegBuf(26))
            ' Any nonzero register value checks the box, including the 65535 that GetConfgPrgPrm
            ' stores for True.
            ChckBx_RpmReadFromCanBus.Checked = CType(MBRdRegBuf(27), Boolean)

            SetConfgPrgPrm = 1
        Catch ex As Exception
            If (0) Then MsgBox("SetConfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetConfgPrgPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Copies the parameter page into MBWrRegBuf at the indices SetConfgPrgPrm reads.
    ''' </summary>
    Private Function GetConfgPrgPrm() As Byte
        Try
            'General Settings
            MBWrRegBuf(1) = NumUpDwn_CrankTeethCount.Value
            MBWrRegBuf(2) = NumUpDwn_StartingRPMFuel.Value
            MBWrRegBuf(3) = NumUpDwn_RunningRPMFuel.Value
            MBWrRegBuf(4) = NumUpDwn_SpeedRampingRPM.Value
            MBWrRegBuf(5) = NumUpDwn_LowBatteryVoltage.Value
            MBWrRegBuf(6) = NumUpDwn_ActuatorMaximumValue.Value
            MBWrRegBuf(7) = NumUpDwn_ActuatorMinimumValue.Value

            'Speed-RPM
            MBWrRegBuf(8) = NumUpDwn_NominalSpeed.Value
            MBWrRegBuf(9) = NumUpDwn_IdleSpeed.Value
            MBWrRegBuf(10) = NumUpDwn_DelayedOverspeedLimit.Value
            MBWrRegBuf(11) = NumUpDwn_ImmediateOverspeedLimit.Value
            MBWrRegBuf(12) = NumUpDwn_OverspeedDelayTimer.Value
            MBWrRegBuf(13) = NumUpDwn_CrankingRPM.Value
            MBWrRegBuf(14) = NumUpDwn_RunningRPM.Value

            'PID
            MBWrRegBuf(15) = NumUpDwn_GlobalGain.Value
            MBWrRegBuf(16) = NumUpDwn_ProportionalGain.Value
            MBWrRegBuf(17) = NumUpDwn_IntegralGain.Value
            MBWrRegBuf(18) = NumUpDwn_DifferentialGain.Value
            ' With nothing selected, SelectedIndex is -1, which cannot be stored in UInt16; the
            ' resulting exception stops the copy at this entry.
            MBWrRegBuf(19) = CmbBx_PIDAutoSetup.SelectedIndex

            'Aux-Droop-Trim
            MBWrRegBuf(20) = NumUpDwn_AuxSpeed.Value
            MBWrRegBuf(21) = NumUpDwn_DroopGain.Value
            MBWrRegBuf(22) = NumUpDwn_TrimGain.Value
            MBWrRegBuf(23) = CmbBx_AuxEnable.SelectedIndex
            MBWrRegBuf(24) = CmbBx_TrimEnable.SelectedIndex

            'Commands
            MBWrRegBuf(25) = NumUpDwn_RestoreConfig.Value
            MBWrRegBuf(26) = NumUpDwn_SaveConfig.Value
            ' A Boolean True converts to the all-ones unsigned value, so the register gets 65535,
            ' not 1. False gives 0.
            MBWrRegBuf(27) = ChckBx_RpmReadFromCanBus.Checked

            GetConfgPrgPrm = 1
        Catch ex As Exception
            If (0) Then MsgBox("GetConfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            GetConfgPrgPrm = 0
        End Try
    End Function

    '=====================================================================
    ' Tools menu commands: each writes 1 to its command register
    Private Sub ReturnFactorySettings()
        ' Clearing MBWrRegBuf discards the page values gathered earlier; the next device write or
        ' file save gathers them again through GetAllPageCnfgData. Only success shows a message. A
        ' result other than 1 passes silently, and the timer resumes in HandleRequest either way.
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8193, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("ReturnFactorySettings()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same single-register write as ReturnFactorySettings, aimed at the next address, 8194.
    ''' </summary>
    Private Sub ResetAlarms()
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8194, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("ResetAlarms()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same single-register write at 8195, the last of the three consecutive command addresses.
    ''' </summary>
    Private Sub ResetAll()
        Try
            Dim RetVal As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8195, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If (RetVal = 1) Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("ResetAll()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '=====================================================================
    Public Sub Remote_Connect()                               'Remote connection request executes from main form load

        ' Each connect routine records ConnectType and copies CancelMonitoring into
        ' bool_ScadaDataCancel. With CancelMonitoring True, ScadaStart starts full polling. With
        ' False, the timer still runs, but PollingTimer_Tick skips GetScadaData and falls back to
        ' 1200 ms, so ticks only carry out queued requests.
        Select Case ConnectionDataPack.ConnectionType
            Case MainControlModule.ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case MainControlModule.ConnectionTypes.USB
                Remote_USB_Connect()
            Case MainControlModule.ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select
        If (ConnectStatus = True And ConnectionDataPack.CancelMonitoring = True) Then
            ScadaStart()
        ElseIf (ConnectStatus = True And ConnectionDataPack.CancelMonitoring = False) Then
            PollingTimer.Enabled = True
        End If

    End Sub

    Private Sub Remote_TCP_Connect()                                    'Remote connection within TCP/IP type
        ' Any request queued before the reconnect is dropped, so a stale click cannot run on the
        ' new link.
        RequestPending = False
        ConnectType = 1                                                 'Local state for remote TCP/IP communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            FindDevice()
            TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
        Else
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_USB_Connect()                                    'Remote connection within USB type
        RequestPending = False
        ConnectType = 2                                                 'Local state for remote USB communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            FindDevice()
            TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
        Else
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_Serial_Connect()                                 'Remote connection within serial type
        ' The port settings are copied from MBSerPort before the link is checked, so the form's
        ' fields match the port even when ConnectStatus is False.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity

        RequestPending = False
        ConnectType = 0                                                 'Local state for remote serial communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            FindDevice()
            TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
        Else
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    '=====================================================================
    ' Buttons and menus: the clicks only queue the request, PollingTimer_Tick runs it in HandleRequest
    Private Sub Btn_RdFrmDev_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ' The clicks only store the request. A second click before the next tick replaces
        ' RequestType, so only the latest request runs. Nothing here checks the connection;
        ' WriteToDevice checks ConnectStatus itself.
        RequestType = &H2              ' Read from device
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_WrToDev_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = &H4              ' Write to device
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_WrToFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        RequestType = &H5              ' Write to file
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_RdFrmFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        RequestType = &H3              ' Read from file
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub ReturnFactorySettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReturnFactorySettingsToolStripMenuItem.Click
        ' 8, 9 and 10 map to ReturnFactorySettings, ResetAlarms and ResetAll in HandleRequest.
        RequestType = 8
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub ResetAlarmsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetAlarmsToolStripMenuItem.Click
        RequestType = 9
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub ResetAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetAllToolStripMenuItem.Click
        RequestType = 10
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        ' On the first tab the buttons keep their states. On any other tab both read buttons are
        ' enabled, so a device read or file load is always offered there, and the write buttons
        ' keep their states.
        Dim BtnRdFrmFileVal, BtnWrToDevVal, BtnWrToFileVal, BtnRdFrmDevVal As Boolean
        BtnRdFrmDevVal = Btn_RdFrmDev.Enabled
        BtnWrToDevVal = Btn_WrToDev.Enabled
        BtnRdFrmFileVal = Btn_RdFrmFile.Enabled
        BtnWrToFileVal = Btn_WrToFile.Enabled

        If (TbCntrl_MainsCnfg.SelectedIndex = 0) Then
            Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
            Btn_WrToFile.Enabled = BtnWrToFileVal
        Else
            Btn_RdFrmDev.Enabled = True
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_RdFrmFile.Enabled = True
            Btn_WrToFile.Enabled = BtnWrToFileVal
        End If
    End Sub

    '=====================================================================
    ' Each parameter's NumericUpDown and TrackBar follow each other
    Private Sub NumUpDwn_CrankTeethCount_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_CrankTeethCount.ValueChanged
        ' Both directions are gated by AllEvntEnb, so while it is False the two controls can
        ' differ. A TrackBar value outside its Minimum..Maximum throws
        ' ArgumentOutOfRangeException, which is not caught, so each TrackBar's range must cover
        ' its NumericUpDown's range. Setting TrackBar.Value does not raise Scroll, so the pair
        ' does not loop.
        If AllEvntEnb Then TrckBr_CrankTeethCount.Value = Convert.ToInt32(NumUpDwn_CrankTeethCount.Value)
    End Sub

    Private Sub TrckBr_CrankTeethCount_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_CrankTeethCount.Scroll
        ' Scroll fires only on user movement. The assignment then raises ValueChanged, which
        ' writes the same value back to the TrackBar and changes nothing further.
        If AllEvntEnb Then NumUpDwn_CrankTeethCount.Value = TrckBr_CrankTeethCount.Value
    End Sub

    Private Sub NumUpDwn_StartingRPMFuel_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_StartingRPMFuel.ValueChanged
        ' A fractional value is rounded half to even before it reaches the TrackBar, so 12.5 shows
        ' as 12, and the next scroll sets the NumericUpDown to a whole number.
        If AllEvntEnb Then TrckBr_StartingRPMFuel.Value = Convert.ToInt32(NumUpDwn_StartingRPMFuel.Value)
    End Sub

    Private Sub TrckBr_StartingRPMFuel_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_StartingRPMFuel.Scroll
        ' The NumericUpDown throws ArgumentOutOfRangeException if the TrackBar allows a value
        ' outside its range; this handler does not catch it.
        If AllEvntEnb Then NumUpDwn_StartingRPMFuel.Value = TrckBr_StartingRPMFuel.Value
    End Sub

    Private Sub NumUpDwn_RunningRPMFuel_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_RunningRPMFuel.ValueChanged
        If AllEvntEnb Then TrckBr_RunningRPMFuel.Value = Convert.ToInt32(NumUpDwn_RunningRPMFuel.Value)
    End Sub

    Private Sub TrckBr_RunningRPMFuel_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_RunningRPMFuel.Scroll
        If AllEvntEnb Then NumUpDwn_RunningRPMFuel.Value = TrckBr_RunningRPMFuel.Value
    End Sub

    Private Sub NumUpDwn_SpeedRampingRPM_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_SpeedRampingRPM.ValueChanged
        If AllEvntEnb Then TrckBr_SpeedRampingRPM.Value = Convert.ToInt32(NumUpDwn_SpeedRampingRPM.Value)
    End Sub

    Private Sub TrckBr_SpeedRampingRPM_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_SpeedRampingRPM.Scroll
        If AllEvntEnb Then NumUpDwn_SpeedRampingRPM.Value = TrckBr_SpeedRampingRPM.Value
    End Sub

    Private Sub NumUpDwn_LowBatteryVoltage_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_LowBatteryVoltage.ValueChanged
        If AllEvntEnb Then TrckBr_LowBatteryVoltage.Value = Convert.ToInt32(NumUpDwn_LowBatteryVoltage.Value)
    End Sub

    Private Sub TrckBr_LowBatteryVoltage_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_LowBatteryVoltage.Scroll
        If AllEvntEnb Then NumUpDwn_LowBatteryVoltage.Value = TrckBr_LowBatteryVoltage.Value
    End Sub

    Private Sub NumUpDwn_ActuatorMaximumValue_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ActuatorMaximumValue.ValueChanged
        If AllEvntEnb Then TrckBr_ActuatorMaximumValue.Value = Convert.ToInt32(NumUpDwn_ActuatorMaximumValue.Value)
    End Sub

    Private Sub TrckBr_ActuatorMaximumValue_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ActuatorMaximumValue.Scroll
        If AllEvntEnb Then NumUpDwn_ActuatorMaximumValue.Value = TrckBr_ActuatorMaximumValue.Value
    End Sub

    Private Sub NumUpDwn_ActuatorMinimumValue_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ActuatorMinimumValue.ValueChanged
        If AllEvntEnb Then TrckBr_ActuatorMinimumValue.Value = Convert.ToInt32(NumUpDwn_ActuatorMinimumValue.Value)
    End Sub

    Private Sub TrckBr_ActuatorMinimumValue_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ActuatorMinimumValue.Scroll
        If AllEvntEnb Then NumUpDwn_ActuatorMinimumValue.Value = TrckBr_ActuatorMinimumValue.Value
    End Sub

    Private Sub NumUpDwn_NominalSpeed_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_NominalSpeed.ValueChanged
        If AllEvntEnb Then TrckBr_NominalSpeed.Value = Convert.ToInt32(NumUpDwn_NominalSpeed.Value)
    End Sub

    Private Sub TrckBr_NominalSpeed_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_NominalSpeed.Scroll
        If AllEvntEnb Then NumUpDwn_NominalSpeed.Value = TrckBr_NominalSpeed.Value
    End Sub

    Private Sub NumUpDwn_IdleSpeed_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_IdleSpeed.ValueChanged
        If AllEvntEnb Then TrckBr_IdleSpeed.Value = Convert.ToInt32(NumUpDwn_IdleSpeed.Value)
    End Sub

    Private Sub TrckBr_IdleSpeed_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_IdleSpeed.Scroll
        If AllEvntEnb Then NumUpDwn_IdleSpeed.Value = TrckBr_IdleSpeed.Value
    End Sub

    Private Sub NumUpDwn_DelayedOverspeedLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_DelayedOverspeedLimit.ValueChanged
        If AllEvntEnb Then TrckBr_DelayedOverspeedLimit.Value = Convert.ToInt32(NumUpDwn_DelayedOverspeedLimit.Value)
    End Sub

    Private Sub TrckBr_DelayedOverspeedLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_DelayedOverspeedLimit.Scroll
        If AllEvntEnb Then NumUpDwn_DelayedOverspeedLimit.Value = TrckBr_DelayedOverspeedLimit.Value
    End Sub

    Private Sub NumUpDwn_ImmediateOverspeedLimit_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ImmediateOverspeedLimit.ValueChanged
        If AllEvntEnb Then TrckBr_ImmediateOverspeedLimit.Value = Convert.ToInt32(NumUpDwn_ImmediateOverspeedLimit.Value)
    End Sub

    Private Sub TrckBr_ImmediateOverspeedLimit_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ImmediateOverspeedLimit.Scroll
        If AllEvntEnb Then NumUpDwn_ImmediateOverspeedLimit.Value = TrckBr_ImmediateOverspeedLimit.Value
    End Sub

    Private Sub NumUpDwn_OverspeedDelayTimer_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_OverspeedDelayTimer.ValueChanged
        If AllEvntEnb Then TrckBr_OverspeedDelayTimer.Value = Convert.ToInt32(NumUpDwn_OverspeedDelayTimer.Value)
    End Sub

    Private Sub TrckBr_OverspeedDelayTimer_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_OverspeedDelayTimer.Scroll
        If AllEvntEnb Then NumUpDwn_OverspeedDelayTimer.Value = TrckBr_OverspeedDelayTimer.Value
    End Sub

    Private Sub NumUpDwn_CrankingRPM_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_CrankingRPM.ValueChanged
        If AllEvntEnb Then TrckBr_CrankingRPM.Value = Convert.ToInt32(NumUpDwn_CrankingRPM.Value)
    End Sub

    Private Sub TrckBr_CrankingRPM_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_CrankingRPM.Scroll
        If AllEvntEnb Then NumUpDwn_CrankingRPM.Value = TrckBr_CrankingRPM.Value
    End Sub

    Private Sub NumUpDwn_RunningRPM_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_RunningRPM.ValueChanged
        If AllEvntEnb Then TrckBr_RunningRPM.Value = Convert.ToInt32(NumUpDwn_RunningRPM.Value)
    End Sub

    Private Sub TrckBr_RunningRPM_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_RunningRPM.Scroll
        If AllEvntEnb Then NumUpDwn_RunningRPM.Value = TrckBr_RunningRPM.Value
    End Sub

    Private Sub NumUpDwn_GlobalGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_GlobalGain.ValueChanged
        ' The gain controls follow the same pattern; a gain NumericUpDown with decimal places
        ' loses its fraction whenever its TrackBar is moved.
        If AllEvntEnb Then TrckBr_GlobalGain.Value = Convert.ToInt32(NumUpDwn_GlobalGain.Value)
    End Sub

    Private Sub TrckBr_GlobalGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_GlobalGain.Scroll
        If AllEvntEnb Then NumUpDwn_GlobalGain.Value = TrckBr_GlobalGain.Value
    End Sub

    Private Sub NumUpDwn_ProportionalGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_ProportionalGain.ValueChanged
        If AllEvntEnb Then TrckBr_ProportionalGain.Value = Convert.ToInt32(NumUpDwn_ProportionalGain.Value)
    End Sub

    Private Sub TrckBr_ProportionalGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_ProportionalGain.Scroll
        If AllEvntEnb Then NumUpDwn_ProportionalGain.Value = TrckBr_ProportionalGain.Value
    End Sub

    Private Sub NumUpDwn_IntegralGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_IntegralGain.ValueChanged
        If AllEvntEnb Then TrckBr_IntegralGain.Value = Convert.ToInt32(NumUpDwn_IntegralGain.Value)
    End Sub

    Private Sub TrckBr_IntegralGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_IntegralGain.Scroll
        If AllEvntEnb Then NumUpDwn_IntegralGain.Value = TrckBr_IntegralGain.Value
    End Sub

    Private Sub NumUpDwn_DifferentialGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_DifferentialGain.ValueChanged
        If AllEvntEnb Then TrckBr_DifferentialGain.Value = Convert.ToInt32(NumUpDwn_DifferentialGain.Value)
    End Sub

    Private Sub TrckBr_DifferentialGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_DifferentialGain.Scroll
        If AllEvntEnb Then NumUpDwn_DifferentialGain.Value = TrckBr_DifferentialGain.Value
    End Sub

    Private Sub NumUpDwn_AuxSpeed_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_AuxSpeed.ValueChanged
        If AllEvntEnb Then TrckBr_AuxSpeed.Value = Convert.ToInt32(NumUpDwn_AuxSpeed.Value)
    End Sub

    Private Sub TrckBr_AuxSpeed_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_AuxSpeed.Scroll
        If AllEvntEnb Then NumUpDwn_AuxSpeed.Value = TrckBr_AuxSpeed.Value
    End Sub

    Private Sub NumUpDwn_DroopGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_DroopGain.ValueChanged
        If AllEvntEnb Then TrckBr_DroopGain.Value = Convert.ToInt32(NumUpDwn_DroopGain.Value)
    End Sub

    Private Sub TrckBr_DroopGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_DroopGain.Scroll
        If AllEvntEnb Then NumUpDwn_DroopGain.Value = TrckBr_DroopGain.Value
    End Sub

    Private Sub NumUpDwn_TrimGain_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_TrimGain.ValueChanged
        If AllEvntEnb Then TrckBr_TrimGain.Value = Convert.ToInt32(NumUpDwn_TrimGain.Value)
    End Sub

    Private Sub TrckBr_TrimGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_TrimGain.Scroll
        ' The last pair on the page; SetConfgPrgPrm and GetConfgPrgPrm store this control at
        ' register 22.
        If AllEvntEnb Then NumUpDwn_TrimGain.Value = TrckBr_TrimGain.Value
    End Sub
End Class
End Namespace
