' Polls a device over Modbus holding-register reads on a form timer and decodes the results into
' the form's labels, charts and status arrays. On each PollingTimer tick, GetScadaData may run; it
' disables the timer and then makes a fixed series of SetMBVars and Glb_ReadHoldingRegister calls
' for measurements, digital inputs and outputs, alarm words, scope samples, counters, and optional
' LCD and LED data. At the end it re-arms the timer through CalcPollTmrInterval, so a whole cycle,
' including read time, lasts about MBPollTimeVar milliseconds. Each read is decoded from
' MBRdRegBuf before the next read is set up, and the decoded words go into ScdRdBuffer at fixed
' indices that later steps depend on. ScadaStart and ScadaStop only set flags; the tick handler
' turns those flags into a full stop, or hands control to HandleRequest.
Imports D9001D.MBVariable
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Public DigOUTNo As Byte
    ''' <summary>
    ''' Holds one status per input. The first DigINNo entries are 2-bit codes (0..3) taken from
    ''' ScdRdBuffer(89). Entries from index 8 upward are then overwritten with single bits from the
    ''' external IO read.
    ''' </summary>
    Public DigINSts() As UInt16  'For all digital IO
    ''' <summary>
    ''' Holds one status per output bit (0 or 1). It is filled from the external IO words and then
    ''' overwritten for the first DigOUTNo entries from ScdRdBuffer(216), so the later read wins for
    ''' those entries.
    ''' </summary>
    Public DigOUTSts() As UInt16

    ''' <summary>
    ''' When False, GetScadaData skips the scope read and the scope chart redraw entirely.
    ''' </summary>
    Public ScopeDataEnable As Boolean

    ''' <summary>
    ''' Row 0 is shutdown, row 1 is load dump and row 2 is warning. The column is the running alarm
    ''' count of that kind, and the value is the 1-based alarm number.
    ''' </summary>
    Public AlarmIxTbl(,) As Byte        'For Down loaded, Warning and Shutdown alarm

    ''' <summary>
    ''' Shared between Delay100ms and DelayTimer_Tick: the wait loop spins while it is above zero,
    ''' and each tick subtracts one.
    ''' </summary>
    Public DelayCount As Integer
    ''' <summary>
    ''' Set by ScadaStop; the next PollingTimer tick sees it and calls SetStopParam to disable
    ''' polling.
    ''' </summary>
    Public PollCancel As Boolean
    ''' <summary>
    ''' Harmonic label of the channel the device reports. It is updated only when that index lies
    ''' within 0..HarmChnIxMax.
    ''' </summary>
    Private THDChrtTtlStr As String
    ''' <summary>
    ''' When set, the tick handler stops the polling timer and calls HandleRequest after the poll.
    ''' </summary>
    Public RequestPending As Boolean

    ''' <summary>
    ''' Selected harmonic channel, kept within 0..HarmChnIxMax (19) when it is synced from the
    ''' device.
    ''' </summary>
    Public HarmChnIx As Integer
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' When True, a device-side change of harmonic channel is copied into HarmChnIx and the channel
    ''' combo box.
    ''' </summary>
    Public HarmChnChck As Boolean
    Public ScanModeActive As Boolean


    ''' <summary>
    ''' One-shot flag: the next ScadaStart enables the read buttons and then clears it, whether or
    ''' not the connection is up.
    ''' </summary>
    Public FirstTimeDataReady As Boolean
    ''' <summary>
    ''' Gate for polling: the tick handler calls GetScadaData only while this is True.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean

    ''' <summary>
    ''' Set True after the first successful external IO input read; this code never clears it.
    ''' </summary>
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean

#End Region

#Region "InitLoad/ScadaData"
#Region "GetScadaData"
    ''' <summary>
    ''' Returns 1 when every mandatory read succeeds and 250 when cut short by FastRqstRspns. A
    ''' failed read returns its own status, and an exception returns 0. On an early failure return
    ''' the timer is left disabled, and PollingTimer_Tick decides whether to re-arm it.
    ''' </summary>
    Public Function GetScadaData() As Byte

        Dim i As Integer
        Dim j As Integer

        Dim RDSeqVar(,) As Integer
        Dim ScdSts As Byte
        Dim intBuf_32bit As Integer
        Dim intBuf As Integer
        Dim LngBufInt32 As Long
        Dim LngBufInt16 As Long
        Dim Dblvalue As Double
        Dim StartTime As Long
        Dim W0 As UInt16
        Dim W1 As UInt16
        Dim W2 As UInt16
        Dim W3 As UInt16
        Dim W4 As UInt16
        Dim S16_2 As Int16
        Dim S16_3 As Int16
        Dim S16_4 As Int16
        Dim S16_5 As Int16
        Dim WrdBtShCnt As UInt16
        Dim LedCnt As Integer

        Dim AlarmStr As String
        Dim AlarmBitSts As UInt16
        Dim AlarmNo As Integer

        Dim ShtDwnCnt, LoadDumpCnt, WarnninCnt As Byte

        Try
            ScdSts = 0
            ' Start time in 100 ns ticks, so CalcPollTmrInterval can subtract this cycle's elapsed
            ' time from the poll period.
            StartTime = Now.Ticks

            ' Prevents re-entrant ticks while the blocking reads run. Each normal exit path
            ' re-enables the timer itself.
            PollingTimer.Enabled = False

            i = 0
            j = 0
            Dblvalue = 0
            intBuf = 0

            '-------------------------------------------------------------------
            ' Digital IO Inputs Read
            '-------------------------------------------------------------------
            RDSeqVar = RDScdSequnce
            ' RDSeqVar refers to the same array as RDScdSequnce, because assigning an array copies
            ' only the reference. Entry 0 sets up the main measurement block.
            Call SetMBVars(RDSeqVar, 0)
            '------------------------------------------------------------------
            ScdSts = Glb_ReadHoldingRegister()
            '------------------------------------------------------------------
            If ScdSts = 1 Then
                '---------------------------------------------------------------
                i = 0
                ' Unpacks 115 values (0..114) from consecutive register words. j advances by each
                ' entry's word width, so an entry's position in MBRdRegBuf depends on the sizes of
                ' all the entries before it.
                While (i <= 114)

                    ' A fast request abandons the cycle. The timer is re-armed for the rest of the
                    ' period, and 250 tells the caller the poll was interrupted, not failed.
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' Width code: 1 is unsigned 16-bit, 129 is signed 16-bit, 2 is unsigned 32-bit
                    ' and 130 is signed 32-bit. Any other code leaves the entry unchanged and
                    ' consumes no words.
                    If RegWrdSize(i) = 1 Then
                        ScdRdBuffer(i) = MBRdRegBuf(j)
                        j = j + 1
                    ElseIf RegWrdSize(i) = 129 Then
                        intBuf = MBRdRegBuf(j)
                        ' Sign-extends a 16-bit word: 0xFFF6 (65526) becomes 65526 - 65536 = -10.
                        If (intBuf And &H8000) Then intBuf = intBuf - 65536
                        ScdRdBuffer(i) = intBuf
                        j = j + 1
                    ElseIf RegWrdSize(i) = 2 Then
                        ' Low word first, high word second. For example, MBRdRegBuf(j) = 0x5678
                        ' and MBRdRegBuf(j+1) = 0x1234 give 0x12345678.
                        intBuf_32bit = MBRdRegBuf(j + 1)
                        intBuf_32bit = (intBuf_32bit << 16) + MBRdRegBuf(j)
                        ScdRdBuffer(i) = intBuf_32bit
                        j = j + 2
                    ElseIf RegWrdSize(i) = 130 Then
                        LngBufInt32 = MBRdRegBuf(j + 1)
                        LngBufInt32 = (LngBufInt32 << 16) + MBRdRegBuf(j)
                        ' Sign-extends 32 bits held in a Long. High 0xFFFF and low 0xFFFE give
                        ' 0xFFFFFFFE, which minus 2^32 is -2.
                        If (LngBufInt32 And &H80000000) <> &H0 Then
                            LngBufInt32 = LngBufInt32 - &H100000000L
                        End If
                        ScdRdBuffer(i) = LngBufInt32
                        j = j + 2
                    End If

                    i = i + 1
                End While
                '------------------------------------------------------------------
                'For calculating Scada Value
                '------------------------------------------------------------------
                i = 0
                ' Scaling for entries 0..68. A raw value inside ScdMinMaxVal(i,0)..(i,1) is
                ' divided by DivConstVars(i) and formatted; otherwise the label shows the text in
                ' ScdMinMaxVal(i,2). For example, raw 2305 with divisor 10 displays 230.5 in that
                ' entry's format.
                While (i <= 68)
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    If ((ScdRdBuffer(i) >= CInt(ScdMinMaxVal(i, 0))) And (ScdRdBuffer(i) <= CInt(ScdMinMaxVal(i, 1)))) Then
                        Dblvalue = CDbl(ScdRdBuffer(i)) / CDbl(DivConstVars(i))
                        CalcShdLbl(i).Text = String.Format(ScdValCalcFormat(i), Dblvalue)
                    Else
                        CalcShdLbl(i).Text = CStr(ScdMinMaxVal(i, 2))
                    End If
                    i = i + 1
                End While

                i = 69
                While (i <= 81)
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' For entries 69..81 the raw value 32767 is sent to the out-of-range text even
                    ' when it lies within the min/max limits.
                    If (ScdRdBuffer(i) >= CInt(ScdMinMaxVal(i, 0))) And ((ScdRdBuffer(i) <= CInt(ScdMinMaxVal(i, 1))) And Not (ScdRdBuffer(i) = 32767)) Then
                        Dblvalue = CDbl(ScdRdBuffer(i)) / CDbl(DivConstVars(i))
                        CalcShdLbl(i).Text = String.Format(ScdValCalcFormat(i), Dblvalue)
                    Else
                        CalcShdLbl(i).Text = CStr(ScdMinMaxVal(i, 2))
                    End If
                    i = i + 1
                End While

                ' Entries 82..114 use the same plain range test as 0..68.
                i = 82
                While (i <= 114)
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    If ((ScdRdBuffer(i) >= CInt(ScdMinMaxVal(i, 0))) And (ScdRdBuffer(i) <= CInt(ScdMinMaxVal(i, 1)))) Then
                        Dblvalue = CDbl(ScdRdBuffer(i)) / CDbl(DivConstVars(i))
                        CalcShdLbl(i).Text = String.Format(ScdValCalcFormat(i), Dblvalue)
                    Else
                        CalcShdLbl(i).Text = CStr(ScdMinMaxVal(i, 2))
                    End If

                    i = i + 1
                End While

                SetCalcAnLbl()
                SetCalcOtherUnit()

                ' Entry 114 carries the harmonic channel index reported by the device.
                HarmChnIxOnDev = ScdRdBuffer(114)

                If HarmChnChck = True Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        ' Out-of-range device indices are ignored, so the combo box never receives
                        ' an index outside 0..19.
                        If ((HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0)) Then
                            HarmChnIx = HarmChnIxOnDev
                            Me.CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If

                ' The same range guard protects the HarmLableStr lookup, so a bad index leaves the
                ' previous caption and chart title.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Me.Lbl_Harm_Cap_Chn.Text = (languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114)))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If


                'Dig IN define by 2 bits
                'Read lst word and then read from LSB
                '-----------------------------------------------------------------------------
                '1. ODE 2. ADE 3. IN0 4. IN1 5. IN2 6. IN3 7. IN4 8. IN5 9. IN6 10. IN7 11. IN8
                '-----------------------------------------------------------------------------

                For i = 0 To DigINNo - 1

                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' Input i occupies bits 2i..2i+1 of entry 89. For example, i = 3 shifts right
                    ' by 6 and masks with &H3 to give a value from 0 to 3.
                    DigINSts(i) = CUShort((ScdRdBuffer(89) >> (i * 2)) And &H3)
                Next i

                SetDigINLbl(1)  'Set digital input status
                DrwThdChart()   'Drawing THD chart.
            Else
                Return ScdSts
            End If

            '------------------------------------
            'Digital INs
            '------------------------------------
            Call SetMBVars(RDExternalIO, 0)
            ' A failure here skips the external input decoding but does not end the cycle.
            ScdSts = Glb_ReadHoldingRegister()

            If ScdSts = 1 Then
                DigIN_ScadaData_Initialized_state = True

                W0 = MBRdRegBuf(0)
                W1 = MBRdRegBuf(1)

                ' W2 is the DigINSts write index. Starting it at 8 places word 0's bits 0..15 at
                ' entries 8..23 and word 1's bits at entries 24..39.
                WrdBtShCnt = 1
                W3 = 0
                W2 = 8

                For S16_2 = 0 To 15
                    ' Builds the single-bit mask 1 << bit; the And &HF keeps the shift within
                    ' 0..15.
                    W3 = CUShort(WrdBtShCnt << (S16_2 And &HF))
                    If (W0 And W3) > 0 Then : DigINSts(W2) = 1 : Else : DigINSts(W2) = 0
                    End If
                    W2 = W2 + 1
                Next S16_2

                W3 = 0
                For S16_3 = 0 To 15
                    W3 = CUShort(WrdBtShCnt << (S16_3 And &HF))
                    If (W1 And W3) > 0 Then : DigINSts(W2) = 1 : Else : DigINSts(W2) = 0
                    End If
                    W2 = W2 + 1
                Next S16_3
                SetDigINLbl(1)  'Set digital input status
            End If

            '------------------------------------
            'Digital Outs
            '------------------------------------
            Call SetMBVars(RDExternalIO, 1)
            ' A failure here likewise skips only the external output decoding.
            ScdSts = Glb_ReadHoldingRegister()

            If ScdSts = 1 Then
                DigOut_ScadaData_Initialized_state = True

                W0 = MBRdRegBuf(0)
                W1 = MBRdRegBuf(1)
                W2 = MBRdRegBuf(2)

                WrdBtShCnt = 1
                W4 = 0
                W3 = 0

                ' Only the low 8 bits of word 0 are used, giving entries 0..7. Word 1 fills
                ' entries 8..23 and word 2 fills entries 24..39.
                For S16_3 = 0 To 7
                    W4 = CUShort(WrdBtShCnt << (S16_3 And &HF))
                    If (W0 And W4) > 0 Then : DigOUTSts(W3) = 1 : Else : DigOUTSts(W3) = 0
                    End If
                    W3 = W3 + 1
                Next S16_3

                For S16_4 = 0 To 15
                    W4 = CUShort(WrdBtShCnt << (S16_4 And &HF))
                    If (W1 And W4) > 0 Then : DigOUTSts(W3) = 1 : Else : DigOUTSts(W3) = 0
                    End If
                    W3 = W3 + 1
                Next S16_4

                W4 = 0
                For S16_5 = 0 To 15
                    W4 = CUShort(WrdBtShCnt << (S16_5 And &HF))
                    If (W2 And W4) > 0 Then : DigOUTSts(W3) = 1 : Else : DigOUTSts(W3) = 0
                    End If
                    W3 = W3 + 1
                Next S16_5
            End If

            ' Called whether or not the output read succeeded, so the labels show the array's
            ' current contents either way.
            SetDigOUTLbl(1) 'Set digital output status

            '-------------------------------------------------------------------
            ' Digital IO Alarms
            '-------------------------------------------------------------------
            Call SetMBVars(RDSeqVar, 1)
            '------------------------------------------------------------------
            ScdSts = Glb_ReadHoldingRegister()
            '------------------------------------------------------------------
            If ScdSts = 1 Then
                '---------------------------------------------------------------
                ShtDwnCnt = 0
                LoadDumpCnt = 0
                WarnninCnt = 0
                LedCnt = 0
                j = 0
                i = 115
                ' Copies 96 alarm words into entries 115..210. Shutdown words start at 115, load
                ' dump words at 131 and warning words at 147, 16 words per kind.
                While (i <= 210)
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ScdRdBuffer(i) = MBRdRegBuf(j)
                    j = j + 1
                    i = i + 1
                End While

                ' The labels are cleared first because each set bit appends its own line.
                Me.Lbl_Alarm_Val_ShtDwn.Text = ""
                Me.Lbl_Alarm_Val_LdDmp.Text = ""
                Me.Lbl_Alarm_Val_Wrn.Text = ""
                AlarmStr = ""

                ' Words 0..2 of each kind cover alarm positions 0..47. Only positions below 44 are
                ' decoded, and they are named through FindScadaInputAlarm.
                For LedCnt = 0 To 2

                    For i = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                            PollingTimer.Enabled = True
                            Return 250
                        End If

                        ' Position = word * 16 + bit. For example, word 2 bit 11 is 43 and is
                        ' decoded, while word 2 bit 12 (44) is skipped.
                        If ((LedCnt * 16) + i) < 44 Then
                            AlarmBitSts = (ScdRdBuffer(115 + LedCnt) >> i) And &H1
                            If AlarmBitSts = 1 Then
                                Me.Lbl_Alarm_Val_ShtDwn.Text &= FindScadaInputAlarm((LedCnt * 16) + i) & vbCrLf
                                ShtDwnCnt += 1
                            End If
                            AlarmBitSts = (ScdRdBuffer(131 + LedCnt) >> i) And &H1
                            If AlarmBitSts = 1 Then
                                Me.Lbl_Alarm_Val_LdDmp.Text &= FindScadaInputAlarm((LedCnt * 16) + i) & vbCrLf
                                LoadDumpCnt += 1
                            End If
                            AlarmBitSts = (ScdRdBuffer(147 + LedCnt) >> i) And &H1
                            If AlarmBitSts = 1 Then
                                Me.Lbl_Alarm_Val_Wrn.Text &= FindScadaInputAlarm((LedCnt * 16) + i) & vbCrLf
                                WarnninCnt += 1
                            End If
                        End If
                    Next i
                Next LedCnt
                '------------------------------------------------------------
                For LedCnt = 3 To 15
                    ' Words 3..15 are named from AlarmDefStr and also recorded in AlarmIxTbl.
                    For i = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                            PollingTimer.Enabled = True
                            Return 250
                        End If
                        AlarmBitSts = (ScdRdBuffer(115 + LedCnt) >> i) And &H1


                        If AlarmBitSts = 1 Then
                            ' 1-based alarm number. For example, word 3 bit 0 gives 49, whose text
                            ' is AlarmDefStr(48).
                            AlarmNo = (LedCnt * 16) + i + 1
                            ' Word 15 bit 15 gives 256, which does not fit in a Byte, so that
                            ' alarm is listed but not recorded. The slot index is the running
                            ' count, which already includes alarms from the first loop.
                            If AlarmNo <= Byte.MaxValue Then AlarmIxTbl(0, ShtDwnCnt) = CByte(AlarmNo)
                            AlarmStr = AlarmDefStr(AlarmNo - 1).Trim()
                            Me.Lbl_Alarm_Val_ShtDwn.Text &= AlarmStr & vbCrLf
                            ShtDwnCnt += 1
                        End If

                        AlarmBitSts = (ScdRdBuffer(131 + LedCnt) >> i) And &H1
                        If AlarmBitSts = 1 Then
                            AlarmNo = (LedCnt * 16) + i + 1
                            If AlarmNo <= Byte.MaxValue Then AlarmIxTbl(1, LoadDumpCnt) = CByte(AlarmNo)
                            AlarmStr = AlarmDefStr(AlarmNo - 1).Trim()
                            Me.Lbl_Alarm_Val_LdDmp.Text &= AlarmStr & vbCrLf
                            LoadDumpCnt += 1
                        End If

                        AlarmBitSts = (ScdRdBuffer(147 + LedCnt) >> i) And &H1
                        If AlarmBitSts = 1 Then
                            AlarmNo = (LedCnt * 16) + i + 1
                            If AlarmNo <= Byte.MaxValue Then AlarmIxTbl(2, WarnninCnt) = CByte(AlarmNo)
                            AlarmStr = AlarmDefStr(AlarmNo - 1).Trim()
                            Me.Lbl_Alarm_Val_Wrn.Text &= AlarmStr & vbCrLf
                            WarnninCnt += 1
                        End If
                        '---------------------------------------------------------------
                    Next i
                Next LedCnt
            Else
                Return ScdSts
            End If
            '------------------------------------------------------------------

            Call SetMBVars(RDSeqVar, 3)
            ScdSts = Glb_ReadHoldingRegister()

            If ScdSts = 1 Then
                j = 0
                i = 212
                ' Copies 9 words into entries 212..220; the output bits are then taken from entry
                ' 216.
                While (i <= 220)
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ScdRdBuffer(i) = MBRdRegBuf(j)
                    j = j + 1
                    i = i + 1
                End While


                For i = 0 To DigOUTNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' Output i is bit i of entry 216, which replaces the value decoded from the
                    ' external IO read.
                    DigOUTSts(i) = CUShort((ScdRdBuffer(216) >> i) And &H1)
                Next i
                SetDigOUTLbl(1)

            Else
                Return ScdSts
            End If


            '-------------------------------------------------------------------
            ' Scope Data
            '-------------------------------------------------------------------
            If ScopeDataEnable = True Then

                Call SetMBVars(RDSeqVar, 5)
                ScdSts = Glb_ReadHoldingRegister()

                If ScdSts = 1 Then

                    i = 0
                    ' Decodes 100 scope samples as sign and magnitude, not two's complement:
                    ' 0x8005 becomes -5, and 0x0005 stays 5.
                    While (i <= 99)

                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                            PollingTimer.Enabled = True
                            Return 250
                        End If

                        If (MBRdRegBuf(i) And &H8000) Then
                            ScopeData(i) = -1 * (MBRdRegBuf(i) And &H7FFF)
                        Else
                            ScopeData(i) = MBRdRegBuf(i)
                        End If

                        i = i + 1
                    End While
                    DrwScpChart()
                Else
                    Return ScdSts
                End If
            End If

            '-------------------------------------------------------------------
            ' Counter Data
            '-------------------------------------------------------------------
            Call SetMBVars(RDSeqVar, 6)
            ScdSts = Glb_ReadHoldingRegister()

            If ScdSts = 1 Then

                i = 0
                ' Counters 0..14 take two words each, low word first. The value is divided by
                ' DivConstCntrVars(i) for display, and a disabled label shows "-----" instead.
                While (i <= 14)

                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTime)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    CounterData(i) = (CLng(MBRdRegBuf((2 * i) + 1)) << 16) + MBRdRegBuf(2 * i)
                    Dblvalue = CDbl(CounterData(i)) / CDbl(DivConstCntrVars(i))

                    If (CounterShdLbl(i).Enabled = True) Then
                        CounterShdLbl(i).Text = String.Format(ScdCntrValCalcFormat(i), Dblvalue)
                    Else
                        CounterShdLbl(i).Text = "-----"
                    End If

                    i = i + 1
                End While
            Else
                Return ScdSts
            End If

            Call SetMBVars(RDScdSequnce, 8)
            ScdSts = Glb_ReadHoldingRegister()

            If (ScdSts = 1) Then

                i = 0
                While (i <= 4)

                    ' Counters 15..19 come from a separate read and are decoded the same way.
                    ' Unlike the earlier loops, this one has no FastRqstRspns check.
                    CounterData(i + 15) = (CLng(MBRdRegBuf((2 * i) + 1)) << 16) + MBRdRegBuf(2 * i)
                    Dblvalue = CDbl(CounterData(i + 15)) / CDbl(DivConstCntrVars(i + 15))

                    If (CounterShdLbl(i + 15).Enabled = True) Then
                        CounterShdLbl(i + 15).Text = String.Format(ScdCntrValCalcFormat(i + 15), Dblvalue)
                    Else
                        CounterShdLbl(i + 15).Text = "-----"
                    End If

                    i = i + 1
                End While
            Else : Return ScdSts
            End If

            Call SetMBVars(RDScdSequnce, 9)
            ScdSts = Glb_ReadHoldingRegister()

            If (ScdSts = 1) Then

                ' Combines two words, low word first, and scales the result by the divisor for
                ' counter entry 20.
                LngBufInt16 = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                Dblvalue = CDbl(LngBufInt16) / CDbl(DivConstCntrVars(20))

                If (CounterShdLbl(20).Enabled = True) Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), Dblvalue)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                Return ScdSts
            End If

            Call SetMBVars(RDScdSequnce, 10)
            ScdSts = Glb_ReadHoldingRegister()

            If (ScdSts = 1) Then
                LngBufInt16 = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                Dblvalue = CDbl(LngBufInt16) / CDbl(DivConstCntrVars(20))

                ' Label 21 reuses the divisor and format of entry 20.
                If (CounterShdLbl(21).Enabled = True) Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), Dblvalue)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                Return ScdSts
            End If

            SetUsrPgLbl()

            '-------------------------------------------------------------------
            ' Lcd data
            '-------------------------------------------------------------------
            If LcdRdDataEnb = True Then
                SetGnrlPgLbl()

                ' Reads by literal start address and count, not through a sequence table. A
                ' failure only skips the LCD redraw.
                Call SetMBVars(&H2998, &H40, 8)
                '-------------------------------------------------
                ScdSts = Glb_ReadHoldingRegister()
                '-------------------------------------------------
                If ScdSts = 1 Then
                    DrawLcdPic()
                End If
                '-------------------------------------------------

                Call SetMBVars(&H2B98, 4, 1)
                '----------------------------------------------------
                ScdSts = Glb_ReadHoldingRegister()
                '-----------------------------------------------
                If (ScdSts = 1) Then
                    '--------------------------------------------------
                    For i = 0 To 3
                        ' The first four words are copied into DevLedBytSts before SetLedStatus
                        ' refreshes the LEDs.
                        DevLedBytSts(i) = MBRdRegBuf(i)
                    Next i
                    SetLedStatus()

                End If
            End If
            ' Runs on every completed cycle, whether or not the LCD part was enabled.
            UserOutputs_ReadFromDevice()

            ' Re-arms the timer for the rest of the period, measured from StartTime.
            PollingTimer.Interval = CalcPollTmrInterval(StartTime)
            PollingTimer.Enabled = True

            ' Returns the status of the last read performed: the LED read when LCD data is
            ' enabled, otherwise the final counter read.
            Return ScdSts

        Catch ex As Exception
            If (False) Then
                MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Returning 0 makes PollingTimer_Tick restart the timer at 1200 ms.
            Return CByte(0)

        End Try

    End Function

#End Region

#Region "GetDeviceCnfg"
    ''' <summary>
    ''' ConTyp 2 returns 1 without touching the device. Otherwise the config password is unlocked
    ''' first, and every read depends on that. Only ConTyp 0 also reads the baud rate and the RS485
    ''' enable flag. The result is the status of the last step attempted.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte

        Dim RDSeqDevCmnVar(,) As Integer
        Dim ScdSts As Byte

        Try
            If ConTyp = 2 Then Return CByte(1)

            ScdSts = CByte(0)
            RDSeqDevCmnVar = RDConfigComm
            ScdSts = UnLockDevCnfgRdPassWord()

            If ScdSts = 1 Then

                'Read Modbus Address
                Call SetMBVars(RDSeqDevCmnVar, 0)
                '-----------------------------
                ScdSts = Glb_ReadHoldingRegister()
                '-----------------------------
                If ScdSts = 1 Then
                    ' A failed address read leaves the control unchanged, and the baud and RS485
                    ' reads still run.
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
                End If

                If ConTyp = 0 Then
                    'Read Communication Baud Rate
                    Call SetMBVars(RDSeqDevCmnVar, 1)
                    '-----------------------------
                    ScdSts = Glb_ReadHoldingRegister()
                    '-----------------------------
                    If ScdSts = 1 Then
                        Call SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBRdRegBuf(0))
                    End If

                    'Read Rs485Enb
                    Call SetMBVars(RDSeqDevCmnVar, 3)
                    '--------------------------------
                    ScdSts = Glb_ReadHoldingRegister()
                    '--------------------------------
                    If ScdSts = 1 Then
                        ' RS485 enable is bit 7 of the returned word.
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)
                    End If

                End If

            End If

            Return ScdSts

        Catch ex As Exception
            If (False) Then
                MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return CByte(0)

        End Try

    End Function
#End Region

    ''' <summary>
    ''' Returns the milliseconds left until the next poll, so that the period counts from the start
    ''' of the cycle. With MBPollTimeVar = 1000 and 350 ms elapsed, the result is 650. With 990 ms
    ''' elapsed, only 10 ms remain, which is below 20, so MBPollTimeMin is used. Any overrun also
    ''' falls back to MBPollTimeMin.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer

        Dim PollTmout As Integer = MBPollTimeMin
        Dim TimeDiff As Double

        Try
            tck = Now.Ticks - tck

            ' A DateTime tick is 100 ns, so 10000 ticks make one millisecond.
            TimeDiff = CDbl(tck) / 10000       'Convert ticks to millisecond

            If TimeDiff > MBPollTimeVar Then
                PollTmout = MBPollTimeMin
                Return PollTmout
            End If

            If (MBPollTimeVar - TimeDiff) < CDbl(20) Then
                PollTmout = MBPollTimeMin
                Return PollTmout
            End If

            ' Assigning the Double to an Integer rounds to the nearest whole millisecond.
            PollTmout = MBPollTimeVar - TimeDiff

            Return PollTmout

        Catch ex As Exception
            If (False) Then
                MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On any error a fixed 1200 ms interval is used.
            Return CInt(1200)
        End Try

    End Function

    ''' <summary>
    ''' Starts polling only when ConnectStatus is True. It returns the status from GetDeviceCnfg, or
    ''' 0 when not connected or on error.
    ''' </summary>
    Public Function ScadaStart() As Byte

        Dim rval As Byte

        Try
            rval = CByte(0)

            If (ConnectStatus = True) Then

                FindDevice()

                ' Port A settings are read only when the main tab page setting is 0.
                If My.Settings.MainTabPg = 0 Then ReadFromDevice()        'Read Port A setting if mainframe tabpage active
                rval = GetDeviceCnfg()

                ' The first tick uses the full period, and later ticks use the intervals from
                ' CalcPollTmrInterval.
                PollingTimer.Interval = CInt(MBPollTimeVar)
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True

                GrpBx_Gnrl_KeyBrd.Enabled = True
                SimButEnb = True

            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' Runs even when not connected, so the read buttons are enabled once regardless.
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return rval

        Catch ex As Exception
            If (False) Then
                MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return CByte(0)
        End Try

    End Function


    ''' <summary>
    ''' Only sets flags. The timer keeps running until its next tick sees PollCancel and calls
    ''' SetStopParam.
    ''' </summary>
    Public Sub ScadaStop()

        PollCancel = True
        ScanModeActive = False

    End Sub

#End Region

#Region "Delay/ Tick"
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Waits about ms100cnt × MBPollTimeMin milliseconds while pumping messages. Because of
    ''' DoEvents, other handlers, including PollingTimer ticks, can run during the wait. A count of
    ''' zero or less returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True

        While DelayCount > 0
            System.Windows.Forms.Application.DoEvents()
        End While

        DelayTimer.Enabled = False
    End Sub

    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick

        ' Once the waiter has exited at 0, one more tick may take the count below zero, and that
        ' tick disables the timer.
        DelayCount -= 1

        If DelayCount < 0 Then DelayTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs a poll when bool_ScadaDataCancel is True. It then applies a restart, stop or hand-off
    ''' rule based on the result and the shared flags.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick

        Dim wkBtSts As Byte


        ' When the poll is skipped, wkBtSts keeps its default of 0, so the 1200 ms restart below
        ' still applies.
        If bool_ScadaDataCancel = True Then

            wkBtSts = GetScadaData()

        End If

        '--------------------------------
        If wkBtSts = 0 Or wkBtSts = 3 Or wkBtSts = 255 Then

            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True

        End If

        ' Checked after the restart so that a stop requested during the poll overrides it.
        If PollCancel = True Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' Stop() comes before HandleRequest so no poll runs during the request. This handler does
        ' not restart the timer afterwards.
        If RequestPending = True Then
            PollingTimer.Stop()
            HandleRequest()

        End If
    End Sub

#End Region

End Class
End Namespace
