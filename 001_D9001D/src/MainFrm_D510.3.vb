' Refreshes the D510 form from the device in one polling pass. GetScadaData stops PollingTimer,
' then runs a series of holding-register reads, each prepared by SetMBVars and performed by
' Glb_ReadHoldingRegister. After each read it decodes the shared MBRdRegBuf into ScdRdBuffer,
' DigINSts, DigOUTSts, ScopeData, CounterData and AlarmIxTbl, then writes scaled text into the
' label arrays and redraws the charts. Because MBRdRegBuf is reused for every block and decoding
' always starts at index 0, each SetMBVars call must directly precede its read. Most loops check
' FastRqstRspns; when it is set, the pass stops early, restarts the timer and returns 250.
Imports D9001D.MainControlModule
Imports D9001D.MBVariable
Imports D9001D.ModBusRam
Imports AxWMPLib
Imports System.Math
Imports D9001D.MainFrm_D510
Imports D9001D.MainFrm.clsAlarmHstData

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Field"
    ''' <summary>
    ''' Counts of digital inputs and outputs that bound the unpacking loops. Byte minus the Integer
    ''' 1 is an Integer, so a zero count gives a bound of -1 and the loop is skipped.
    ''' </summary>
    Public DigINNo, DigOUTNo As Byte
    ''' <summary>
    ''' Per-input status. The first pass stores a 2-bit code (0 to 3) taken from register 89. A
    ''' successful external I/O read then overwrites entries 8 to 39 with 0 or 1, so the array needs
    ''' at least 40 entries.
    ''' </summary>
    Public DigINSts As UInt16()
    ''' <summary>
    ''' Per-output status, 0 or 1. Entries 0 to 39 come from the external I/O read, and entries
    ''' below DigOUTNo are then overwritten from ScdRdBuffer(216).
    ''' </summary>
    Public DigOUTSts As UInt16()
    ''' <summary>
    ''' Process graph samples, 100 per read, decoded as sign-magnitude and drawn by DrwScpChart.
    ''' </summary>
    Public ScopeData() As Int32
    ''' <summary>
    ''' When False, the process graph block is not read at all, which removes one register read from
    ''' each pass.
    ''' </summary>
    Public ScopeDataEnable As Boolean
    ''' <summary>
    ''' Raw 32-bit counters 0 to 19, each built from a register pair. The counters shown in labels
    ''' 20 and 21 are not stored here.
    ''' </summary>
    Public CounterData() As Int64
    ''' <summary>
    ''' Alarm numbers by kind: row 0 is shutdown, row 1 load dump and row 2 warning. The column is
    ''' the running count of that kind, so alarms from the first three words advance the count
    ''' without writing a column.
    ''' </summary>
    Public AlarmIxTbl(,) As Byte
    ''' <summary>
    ''' Display labels that run parallel to ScdRdBuffer indices 0 to 114.
    ''' </summary>
    Public CalcShdLbl() As Label
    ''' <summary>
    ''' Counter labels 0 to 21. A disabled label shows "-----" instead of a value.
    ''' </summary>
    Public CounterShdLbl() As Label
    ''' <summary>
    ''' Decoded values indexed by signal number rather than register offset. Indices 0 to 114 hold
    ''' measurements, 115 to 210 hold alarm words and 212 to 220 hold the output status block, so
    ''' the array needs at least 221 entries.
    ''' </summary>
    Public ScdRdBuffer() As Int32

    ''' <summary>
    ''' Set to the harmonic channel name whenever the device reports an in-range channel, before
    ''' DrwThdChart runs.
    ''' </summary>
    Private THDChrtTtlStr As String

    ''' <summary>
    ''' Channel selected in CmbBx_HarmChnIx; it is only ever assigned values from 0 to HarmChnIxMax.
    ''' </summary>
    Public HarmChnIx As Int32
    ''' <summary>
    ''' Channel last reported by the device in ScdRdBuffer(114). It may be out of range, so it is
    ''' checked before each use.
    ''' </summary>
    Public HarmChnIxOnDev As Int32
    ''' <summary>
    ''' Highest valid channel index, giving 20 channels numbered 0 to 19.
    ''' </summary>
    Public Const HarmChnIxMax As Int32 = 19
    ''' <summary>
    ''' When True, a channel change made on the device is copied to HarmChnIx and to the combo box.
    ''' </summary>
    Public HarmChnChck As Boolean

    ''' <summary>
    ''' Gates the general page, LCD picture and LED reads, each of which adds register reads to the
    ''' pass.
    ''' </summary>
    Private LcdRdDataEnb As Boolean

    ''' <summary>
    ''' Set True after the first successful read of the external input block; nothing here sets it
    ''' back to False.
    ''' </summary>
    Public DigIN_ScadaData_Initialized_state As Boolean
    ''' <summary>
    ''' Set True after the first successful read of the external output block; nothing here resets
    ''' it.
    ''' </summary>
    Public DigOut_ScadaData_Initialized_state As Boolean
#End Region

    ''' <summary>
    ''' Stopped while a pass runs. It is restarted with CalcPollTmrInterval(CrntTcks) when the pass
    ''' completes or yields to a fast request.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

#Region "Get Data From Scada"
    ''' <summary>
    ''' Returns the non-1 result of a failed required read, 250 when a fast request interrupts, or 0
    ''' on an exception. Otherwise it returns the result of the last read attempted. Failures of the
    ''' external I/O, LCD and LED reads do not end the pass.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim Res As Byte
        Try
            Res = 0
            Dim CrntTcks As Int64
            ' Pass start time, passed to CalcPollTmrInterval at every exit that restarts the
            ' timer.
            CrntTcks = Now.Ticks

            'Stop Polling Timer
            PollingTimer.Enabled = False

            ' MBrdByteIx counts 16-bit registers in MBRdRegBuf, not bytes, and advances by one or
            ' two per signal.
            Dim ii, MBrdByteIx As Int32
            Dim mbi32, TcpRcvDataLen As Int32
            Dim mbi64 As Int64
            Dim CalcValDouble As Double

            ii = 0
            MBrdByteIx = 0
            CalcValDouble = 0

            TcpRcvDataLen = 0

            ' Block 0 holds measurements 0 to 114. A failed read returns at once, before any label
            ' is touched.
            SetMBVars(RDScdSequnce, 0)
            Res = Glb_ReadHoldingRegister()
            If Res <> 1 Then
                GetScadaData = Res
                Exit Function
            End If

            '#Region "Calc Data"
            For ii = 0 To 114
                ' A pending fast request takes priority over the refresh: the timer restarts, 250
                ' is returned, and labels not yet reached keep their previous text.
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                    PollingTimer.Enabled = True
                    GetScadaData = 250
                    Exit Function
                End If
                ' RegWrdSize sets each signal's width: 1 takes one register as is (0 to 65535),
                ' 129 takes one register as signed 16-bit, 2 takes two registers low word first,
                ' and 130 takes two registers as signed 32-bit. Any other code leaves the entry
                ' unchanged and consumes no register.
                If RegWrdSize(ii) = 1 Then
                    ScdRdBuffer(ii) = MBRdRegBuf(MBrdByteIx)
                    MBrdByteIx = MBrdByteIx + 1
                ElseIf RegWrdSize(ii) = 129 Then
                    TcpRcvDataLen = MBRdRegBuf(MBrdByteIx)
                    ' Sign extension from 16 bits: 0xFFFE, or 65534, becomes -2.
                    If ((TcpRcvDataLen And &H8000) <> 0) Then TcpRcvDataLen = TcpRcvDataLen - 65536
                    ScdRdBuffer(ii) = TcpRcvDataLen
                    MBrdByteIx = MBrdByteIx + 1
                ElseIf RegWrdSize(ii) = 2 Then
                    ' The low word sits at the lower index, so buffer values 0x0001 then 0x0002
                    ' give 0x00020001, or 131073.
                    mbi32 = MBRdRegBuf(MBrdByteIx + 1)
                    mbi32 = (mbi32 << 16) + MBRdRegBuf(MBrdByteIx)
                    ScdRdBuffer(ii) = mbi32
                    MBrdByteIx = MBrdByteIx + 2
                ElseIf RegWrdSize(ii) = 130 Then
                    ' Built in Int64 so the shift stays in range. A high word of 0xFFFF and a low
                    ' word of 0xFFFE give 4294967294, and subtracting 4294967296 yields -2.
                    mbi64 = MBRdRegBuf(MBrdByteIx + 1)
                    mbi64 = (mbi64 << 16) + MBRdRegBuf(MBrdByteIx)
                    If ((mbi64 And &H80000000) <> 0) Then mbi64 = mbi64 - 4294967296
                    ScdRdBuffer(ii) = mbi64
                    MBrdByteIx = MBrdByteIx + 2
                End If
            Next

            For ii = 0 To 68
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                    PollingTimer.Enabled = True
                    GetScadaData = 250
                    Exit Function
                End If
                ' In-range values are divided by DivConstVars and formatted with ScdValCalcFormat,
                ' so raw 2305 with a divisor of 10 becomes 230.5. Out-of-range values show the
                ' text in ScdMinMaxVal(ii, 2). VB's And here does not short-circuit, so both
                ' bounds are always evaluated.
                If (ScdRdBuffer(ii) >= CInt(ScdMinMaxVal(ii, 0)) And ScdRdBuffer(ii) <= CInt(ScdMinMaxVal(ii, 1))) Then
                    CalcValDouble = ScdRdBuffer(ii) / DivConstVars(ii)
                    CalcShdLbl(ii).Text = String.Format(ScdValCalcFormat(ii), CalcValDouble)
                Else
                    CalcShdLbl(ii).Text = ScdMinMaxVal(ii, 2)
                End If
            Next

            For ii = 69 To 81
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                    PollingTimer.Enabled = True
                    GetScadaData = 250
                    Exit Function
                End If
                ' Signals 69 to 81 also treat 32767 as invalid, even when it lies inside the
                ' limits.
                If ScdRdBuffer(ii) >= CInt(ScdMinMaxVal(ii, 0)) And (ScdRdBuffer(ii) <= CInt(ScdMinMaxVal(ii, 1)) And (ScdRdBuffer(ii) <> 32767)) Then
                    CalcValDouble = ScdRdBuffer(ii) / DivConstVars(ii)
                    CalcShdLbl(ii).Text = String.Format(ScdValCalcFormat(ii), CalcValDouble)
                Else
                    CalcShdLbl(ii).Text = ScdMinMaxVal(ii, 2)
                End If
            Next

            For ii = 82 To 114
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                    PollingTimer.Enabled = True
                    GetScadaData = 250
                    Exit Function
                End If
                ' Index 114, the harmonic channel, is also scaled and shown here before it is used
                ' below.
                If ScdRdBuffer(ii) >= CInt(ScdMinMaxVal(ii, 0)) And ScdRdBuffer(ii) <= CInt(ScdMinMaxVal(ii, 1)) Then
                    CalcValDouble = ScdRdBuffer(ii) / DivConstVars(ii)
                    CalcShdLbl(ii).Text = String.Format(ScdValCalcFormat(ii), CalcValDouble)
                Else
                    CalcShdLbl(ii).Text = ScdMinMaxVal(ii, 2)
                End If
            Next

            ' Called only after all three loops finish, so they see this pass's label values.
            SetCalcAnLbl()
            SetCalcOtherUnit()

            ' The device channel replaces the selection only when HarmChnChck is set, the value
            ' differs and it lies in 0 to 19. An out-of-range value is ignored.
            HarmChnIxOnDev = ScdRdBuffer(114)  '   Harm Cannel
            If HarmChnChck Then
                If HarmChnIxOnDev <> HarmChnIx Then
                    If ((HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0)) Then
                        HarmChnIx = HarmChnIxOnDev
                        CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                    End If
                End If
            End If
            ' The channel caption is updated whether or not HarmChnChck is set.
            If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))
                THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
            End If

            For ii = 0 To DigINNo - 1
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                    PollingTimer.Enabled = True
                    GetScadaData = 250
                    Exit Function
                End If
                ' Two bits per input are taken from register 89; input 3 uses bits 6 and 7, so
                ' 0x00C0 gives DigINSts(3) = 3.
                DigINSts(ii) = (ScdRdBuffer(89) >> (2 * ii)) And &H3
            Next
            ' Input labels are drawn here from the 2-bit codes and again after the external I/O
            ' read.
            SetDigINLbl(1)
            DrwThdChart()

            ' External input block. A failed read is skipped and the pass continues.
            SetMBVars(RDExternalIO, 0)
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                Dim tmpReg1, tmpReg2, tmpB1 As UInt16

                Dim byteVal As UInt16
                DigIN_ScadaData_Initialized_state = True
                ' Bit kx of the low register becomes DigINSts(8 + kx), and the high register fills
                ' 24 to 39. For example, a low register of 0x0005 sets inputs 8 and 10 to 1.
                tmpReg1 = MBRdRegBuf(0)    '  LSB
                tmpReg2 = MBRdRegBuf(1)    '  MSB

                tmpB1 = 1
                byteVal = 0
                Dim jx As UInt16
                Dim kx As Short
                jx = 8
                For kx = 0 To 15
                    ' tmpB1 is 1, so byteVal is a single-bit mask; And &HF keeps the shift within
                    ' 0 to 15.
                    byteVal = (tmpB1 << (kx And &HF))
                    If (tmpReg1 And byteVal) > 0 Then
                        DigINSts(jx) = 1
                    Else
                        DigINSts(jx) = 0
                    End If
                    jx += 1
                Next

                byteVal = 0
                For kx = 0 To 15
                    byteVal = (tmpB1 << (kx And &HF))
                    If (tmpReg2 And byteVal) > 0 Then
                        DigINSts(jx) = 1
                    Else
                        DigINSts(jx) = 0
                    End If
                    jx += 1
                Next
                SetDigINLbl(1)
            End If

            ' External output block of three registers. Only the low 8 bits of the first register
            ' are used, for outputs 0 to 7; the other two registers give 16 bits each, for outputs
            ' 8 to 39.
            SetMBVars(RDExternalIO, 1)
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                DigOut_ScadaData_Initialized_state = True
                Dim tmpReg0, tmpReg1, tmpReg2, tmpB1 As UInt16

                Dim byteVal As UInt16
                tmpReg0 = MBRdRegBuf(0)    '  LSB
                tmpReg1 = MBRdRegBuf(1)
                tmpReg2 = MBRdRegBuf(2)    '  MSB
                tmpB1 = 1
                byteVal = 0
                Dim jx As UInt16
                Dim kx As Short
                jx = 0
                For kx = 0 To 7
                    byteVal = (tmpB1 << (kx And &HF))
                    If (tmpReg0 And byteVal) > 0 Then
                        DigOUTSts(jx) = 1
                    Else
                        DigOUTSts(jx) = 0
                    End If
                    jx += 1
                Next

                For kx = 0 To 15
                    byteVal = (tmpB1 << (kx And &HF))
                    If (tmpReg1 And byteVal) > 0 Then
                        DigOUTSts(jx) = 1
                    Else
                        DigOUTSts(jx) = 0
                    End If
                    jx += 1
                Next

                byteVal = 0
                For kx = 0 To 15
                    byteVal = (tmpB1 << (kx And &HF))
                    If (tmpReg2 And byteVal) > 0 Then
                        DigOUTSts(jx) = 1
                    Else
                        DigOUTSts(jx) = 0
                    End If
                    jx += 1
                Next
            End If
            ' Runs even after a failed read, which redisplays the previous DigOUTSts.
            SetDigOUTLbl(1)


            ' Block 1 holds 96 alarm words, copied unchanged into ScdRdBuffer 115 to 210. A failed
            ' read ends the pass.
            SetMBVars(RDScdSequnce, 1)
            Res = Glb_ReadHoldingRegister()
            If Res <> 1 Then
                GetScadaData = Res
                Exit Function
            End If
            Dim ShtDwnCunt, LoadDumpCunt, WrnCunt As Byte
            ShtDwnCunt = 0
            LoadDumpCunt = 0
            WrnCunt = 0
            MBrdByteIx = 0
            For ii = 115 To 210         ' ALARM SIGNALS ADDRESS STARTED
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                    PollingTimer.Enabled = True
                    GetScadaData = 250
                    Exit Function
                End If
                ScdRdBuffer(ii) = MBRdRegBuf(MBrdByteIx)
                MBrdByteIx = MBrdByteIx + 1
            Next    ' ALARM SIGNALS ADDRESS END

            ' Cleared so that alarms no longer set disappear; each active alarm then appends one
            ' line.
            Lbl_Alarm_Val_ShtDwn.Text = ""
            Lbl_Alarm_Val_LdDmp.Text = ""
            Lbl_Alarm_Val_Wrn.Text = ""
            Dim alrm As String
            alrm = ""
            Dim bitVal As UInt16
            Dim AlramIx As Int32
            Dim AlarmNo As Int32
            ' There are three parallel groups of 16 words: shutdown at 115, load dump at 131 and
            ' warning at 147. The same offset and bit mean the same alarm in each group. Words 0
            ' to 2 name input alarms through FindScadaInputAlarm with index word*16+bit, and
            ' indexes of 44 and above (word 2, bits 12 to 15) are ignored.
            For AlramIx = 0 To 2
                For ii = 0 To 15
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ((ii + (AlramIx * 16)) < 44) Then
                        bitVal = ((ScdRdBuffer(115 + AlramIx) >> ii) And &H1)
                        If bitVal = 1 Then
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + FindScadaInputAlarm((AlramIx * 16) + ii) + vbNewLine
                            ShtDwnCunt = ShtDwnCunt + 1
                        End If
                        bitVal = ((ScdRdBuffer(131 + AlramIx) >> ii) And &H1)
                        If bitVal = 1 Then
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + FindScadaInputAlarm((AlramIx * 16) + ii) + vbNewLine
                            LoadDumpCunt = LoadDumpCunt + 1
                        End If
                        bitVal = ((ScdRdBuffer(147 + AlramIx) >> ii) And &H1)
                        If bitVal = 1 Then
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + FindScadaInputAlarm((AlramIx * 16) + ii) + vbNewLine
                            WrnCunt = WrnCunt + 1
                        End If
                    End If
                Next
            Next
            ' For words 3 to 15, the alarm number is word*16+bit+1, so word 4 bit 2 gives 67 and
            ' the text AlarmDefStr(66). Number 256 (word 15 bit 15) fails the Byte check and is
            ' not stored in AlarmIxTbl, but its text is still shown.
            For AlramIx = 3 To 15
                For ii = 0 To 15
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    bitVal = ((ScdRdBuffer(115 + AlramIx) >> ii) And &H1)
                    If bitVal = 1 Then
                        AlarmNo = (AlramIx * 16) + ii + 1
                        If AlarmNo <= Byte.MaxValue Then AlarmIxTbl(0, ShtDwnCunt) = CByte(AlarmNo)
                        alrm = AlarmDefStr(AlarmNo - 1).Trim()
                        Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & alrm & vbNewLine
                        ShtDwnCunt = ShtDwnCunt + 1
                    End If
                    bitVal = ((ScdRdBuffer(131 + AlramIx) >> ii) And &H1)
                    If bitVal = 1 Then
                        AlarmNo = (AlramIx * 16) + ii + 1
                        If AlarmNo <= Byte.MaxValue Then AlarmIxTbl(1, LoadDumpCunt) = CByte(AlarmNo)
                        alrm = AlarmDefStr(AlarmNo - 1).Trim()
                        Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + alrm + vbNewLine
                        LoadDumpCunt = LoadDumpCunt + 1

                    End If
                    bitVal = ((ScdRdBuffer(147 + AlramIx) >> ii) And &H1)
                    If bitVal = 1 Then
                        AlarmNo = (AlramIx * 16) + ii + 1
                        If AlarmNo <= Byte.MaxValue Then AlarmIxTbl(2, WrnCunt) = CByte(AlarmNo)
                        alrm = AlarmDefStr(AlarmNo - 1).Trim()
                        Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + alrm + vbNewLine
                        WrnCunt = WrnCunt + 1

                    End If
                Next
            Next

            '#Region "Read Digital OutPut Status"
            SetMBVars(RDScdSequnce, 3)
            ' Block 3 fills ScdRdBuffer 212 to 220. A failed read ends the pass.
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                MBrdByteIx = 0
                For ii = 212 To 220
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(ii) = MBRdRegBuf(MBrdByteIx)
                    MBrdByteIx = MBrdByteIx + 1

                Next
                For ii = 0 To DigOUTNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' One bit per output from ScdRdBuffer(216): bit ii gives output ii, replacing
                    ' the value from the external output block.
                    DigOUTSts(ii) = ((ScdRdBuffer(216) >> ii) And &H1)
                Next
                SetDigOUTLbl(1)
            Else
                GetScadaData = Res
                Exit Function
            End If
            '#Region "Read Digital OutPut Status"

            '#Region "Read Only For Process Graph"
            If ScopeDataEnable = True Then
                ' Reads the process graph block only when ScopeDataEnable is set. A failed read
                ' ends the pass.
                Dim SignIx As Int32
                SetMBVars(RDScdSequnce, 5)
                Res = Glb_ReadHoldingRegister()
                If Res = 1 Then
                    For Ii = 0 To 99
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        ' Sign-magnitude decoding: bit 15 is the sign and bits 0 to 14 the
                        ' magnitude, so 0x8005 gives -5, not the two's-complement -32763.
                        SignIx = MBRdRegBuf(Ii)
                        SignIx = SignIx And &H8000
                        If SignIx <> 0 Then
                            ScopeData(Ii) = -1 * (MBRdRegBuf(Ii) And &H7FFF)
                        Else
                            ScopeData(Ii) = MBRdRegBuf(Ii)
                        End If
                    Next
                    DrwScpChart()
                Else
                    GetScadaData = Res
                    Exit Function
                End If
                '#Region "Read Only For Process Graph"
            End If
            '#Region "Reading Counters Value"

            SetMBVars(RDScdSequnce, 6)
            ' Block 6 holds 15 counters as register pairs, low word first.
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                For Ii = 0 To 14
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' CLng before the shift keeps the high word from overflowing Int32; a high
                    ' word of 1 and a low word of 16 give 65552.
                    CounterData(Ii) = (CLng(MBRdRegBuf(2 * Ii + 1)) << 16) + (MBRdRegBuf(2 * Ii))
                    CalcValDouble = CounterData(Ii) / DivConstCntrVars(Ii)
                    If CounterShdLbl(Ii).Enabled = True Then
                        CounterShdLbl(Ii).Text = String.Format(ScdCntrValCalcFormat(Ii), CalcValDouble)
                    Else
                        CounterShdLbl(Ii).Text = "-----"
                    End If
                Next
            Else
                GetScadaData = Res
                Exit Function
            End If
            ' Block 8 supplies counters 15 to 19, again read from the start of MBRdRegBuf. This
            ' loop does not check FastRqstRspns.
            SetMBVars(RDScdSequnce, 8)
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                For Ii = 0 To 4
                    CounterData(Ii + 15) = (CLng(MBRdRegBuf(2 * Ii + 1)) << 16) + (MBRdRegBuf(2 * Ii))
                    CalcValDouble = CounterData(Ii + 15) / DivConstCntrVars(Ii + 15)
                    If CounterShdLbl(Ii + 15).Enabled = True Then
                        CounterShdLbl(Ii + 15).Text = String.Format(ScdCntrValCalcFormat(Ii + 15), CalcValDouble)
                    Else
                        CounterShdLbl(Ii + 15).Text = "-----"
                    End If
                Next
            Else
                GetScadaData = Res
                Exit Function
            End If

            ' Block 9 holds one counter for label 20; it is not kept in CounterData.
            SetMBVars(RDScdSequnce, 9)
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                Dim FanCounter As Int64
                FanCounter = (CLng(MBRdRegBuf(1)) << 16) + (MBRdRegBuf(0))
                Dim CalcFanCntrVal As Double
                CalcFanCntrVal = FanCounter / DivConstCntrVars(20)
                If CounterShdLbl(20).Enabled = True Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), CalcFanCntrVal)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                GetScadaData = Res
                Exit Function
            End If

            ' Block 10 fills label 21 but uses the divisor and format of entry 20.
            SetMBVars(RDScdSequnce, 10)
            Res = Glb_ReadHoldingRegister()
            If Res = 1 Then
                Dim FanCounter As Int64
                FanCounter = (CLng(MBRdRegBuf(1)) << 16) + (MBRdRegBuf(0))
                Dim CalcFanCntrVal As Double
                CalcFanCntrVal = FanCounter / DivConstCntrVars(20)
                If CounterShdLbl(21).Enabled = True Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), CalcFanCntrVal)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                GetScadaData = Res
                Exit Function
            End If
            ' SetUsrPgLbl runs on every completed pass; the general page, LCD and LED work runs
            ' only when LcdRdDataEnb is set.
            SetUsrPgLbl()
            If LcdRdDataEnb = True Then

                SetGnrlPgLbl()

                ' A failed LCD read only skips DrawLcdPic, but its result still reaches Res.
                SetMBVars(&H2998, &H40, &H8)
                Res = Glb_ReadHoldingRegister()

                If Res = 1 Then
                    DrawLcdPic()
                End If
                SetMBVars(&H2B98, 4, 1)


                Res = Glb_ReadHoldingRegister()
                If Res = 1 Then
                    For ii = 0 To 3
                        ' The four LED registers are copied into DevLedBytSts before SetLedStatus
                        ' uses them.
                        DevLedBytSts(ii) = MBRdRegBuf(ii)
                    Next
                    SetLedStatus()
                End If
            End If
            ' Runs last, just before the timer restarts.
            UserOutputs_ReadFromDevice()
            PollingTimer.Interval = CalcPollTmrInterval(CrntTcks)
            PollingTimer.Enabled = True
            ' Res is the result of the last read attempted, so a failed LED read returns a value
            ' other than 1 even though all labels were updated.
            GetScadaData = Res
            '#Region "Reading Counters Value"
        Catch ex As Exception
            ' Any exception ends the pass and returns 0; the message is shown only when DbgFlg is
            ' set.
            If DbgFlg = True Then
                MsgBox("GetScadaData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetScadaData = 0
        End Try
    End Function
#End Region

End Class
End Namespace
