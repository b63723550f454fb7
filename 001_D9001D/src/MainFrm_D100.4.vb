' Polls a Modbus device from a WinForms timer and turns the register blocks it reads into the
' form's value labels, alarm lists, digital input and output states, charts and counters.
' ScadaStart arms PollingTimer, and each tick runs GetScadaData. GetScadaData disables the timer
' and issues a fixed sequence of SetMBVars plus Glb_ReadHoldingRegister pairs, each leaving its
' result in MBRdRegBuf, and decodes every result. It then re-arms the timer through
' CalcPollTmrInterval so polls start about one period apart. ScdRdBuffer is shared across those
' passes by fixed index, so later steps read slots that earlier reads filled. ScadaStop only
' raises PollCancel, which the next tick turns into a full stop through SetStopParam.
Imports System
Imports System.Threading
Imports System.Threading.Thread
Imports System.DateTime
Imports DK_MultiControls.DK_LCDPnl

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of digital inputs decoded from the two-bit groups in ScdRdBuffer(89); zero makes that
    ''' loop run no times because DigINNo - 1 is evaluated as Integer -1.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' Number of outputs taken from the bits of ScdRdBuffer(216), bit 0 giving output 0.
    ''' </summary>
    Public DigOUTNo As Byte
    ''' <summary>
    ''' Per-input state: entries from 0 hold two-bit values (0 to 3) from the main block, entries 8
    ''' to 39 hold 0 or 1 from the external-IO read, which runs later and so wins where the two
    ''' ranges meet.
    ''' </summary>
    Public DigINSts() As UShort
    ''' <summary>
    ''' Per-output state, 0 or 1; indexes 0 to 39 are filled from the external-IO read, then the
    ''' first DigOUTNo entries are overwritten from ScdRdBuffer(216) later in the same poll.
    ''' </summary>
    Public DigOUTSts() As UShort
    ''' <summary>
    ''' One hundred scope samples, converted from sign-and-magnitude form to signed integers before
    ''' DrwScpChart draws them.
    ''' </summary>
    Public ScopeData() As Integer
    ''' <summary>
    ''' Gates the scope read; while False the poll skips that request entirely.
    ''' </summary>
    Public ScopeDataEnable As Boolean
    ''' <summary>
    ''' Row 0, 1 or 2 follows the shutdown, load-dump or warning label the alarm is listed on; the
    ''' column is the running count of alarms already listed for that row this poll, and the stored
    ''' value is a one-based alarm number.
    ''' </summary>
    Public AlarmIxTbl(,) As UShort
    ''' <summary>
    ''' Decoded values by fixed slot: 0 to 114 from the first block, 115 to 210 alarm words, 212 to
    ''' 220 from sequence 3. Slots keep their old value until rewritten, so a poll cut short leaves
    ''' a mix of new and old data.
    ''' </summary>
    Public ScdRdBuffer() As Integer
    ''' <summary>
    ''' Countdown shared between Delay100ms, which waits for it to reach zero, and DelayTimer_Tick,
    ''' which decrements it.
    ''' </summary>
    Public DelayCount As Integer
    ''' <summary>
    ''' Set by ScadaStop; PollingTimer_Tick checks it after the poll and stops through SetStopParam.
    ''' </summary>
    Public PollCancel As Boolean
    Public PollStatus As Boolean
    ''' <summary>
    ''' Title text for the harmonic chart, refreshed only when the device reports a channel index in
    ''' range.
    ''' </summary>
    Dim THDChrtTtlStr As String
    ''' <summary>
    ''' When set, the tick stops the polling timer and hands control to HandleRequest.
    ''' </summary>
    Public RequestPending As Boolean
    ''' <summary>
    ''' Channel index selected on the form; HarmChnIxOnDev is the one the device reports in
    ''' ScdRdBuffer(114).
    ''' </summary>
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    ''' <summary>
    ''' Highest valid harmonic channel index, giving 20 channels, 0 to 19.
    ''' </summary>
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' While True, a device channel that differs from HarmChnIx and is in range replaces it and
    ''' moves the combo box selection.
    ''' </summary>
    Public HarmChnChck As Boolean
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Enables the LCD image and LED status reads at the end of each poll.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean
    ''' <summary>
    ''' One-shot: ScadaStart enables the read buttons the first time it sees this set and then
    ''' clears it.
    ''' </summary>
    Public FirstTimeDataReady As Boolean
    ''' <summary>
    ''' GetScadaData runs on a tick only while this is True; otherwise the tick sees a zero result
    ''' and re-arms the timer at 1200 ms.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean
    ''' <summary>
    ''' Becomes True on the first successful external-IO input read and is not cleared in this code.
    ''' </summary>
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean

    ''' <summary>
    ''' Drives the Delay100ms countdown; its tick decrements DelayCount.
    ''' </summary>
    Public WithEvents DelayTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Polling clock; its interval is recalculated after each poll so the period is measured from
    ''' when that poll started.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Runs one complete poll and returns the last read's code, 250 when FastRqstRspns interrupts
    ''' it, or the failing read's code. Reads go out in a fixed order: main block, external IO,
    ''' alarms, sequence 3, optional scope, counters, then optional LCD and LEDs. A failed main,
    ''' alarm, sequence-3, scope or counter read ends the poll at once, while failed external-IO,
    ''' LCD or LED reads are just skipped.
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

        ' Any exception, such as an index past the end of an array, lands in the Catch, which
        ' returns 0; the timer stays disabled until PollingTimer_Tick re-arms it for that code.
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
            ' Row 0 of the read table fetches the main block. The timer was disabled just before
            ' this so no tick can start a second poll while these reads are in progress.
            SetMBVars(SingleDis1, 0)
            ' Every read in this routine treats 1 as success; for a mandatory read any other value
            ' is passed back to the caller unchanged.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                ' Layer 1
                ScdAdrsIx = 0
                RegDataIx = 0
                ' RegWrdSize gives each slot's width and sign: 1 is one unsigned register, &H81
                ' one signed register, 2 two registers low word first, &H82 the same but signed.
                ' Any other code consumes no register and leaves the slot's previous value, so
                ' RegDataIx stays in step with MBRdRegBuf only while the table matches the block's
                ' layout.
                For DisCnt As Integer = 0 To 114

                    ' Is Polling ?
                    '-------------
                    If FastRqstRspns = True Then

                        ' Set Timer to Fast Reply Mode (if not activated)
                        ' -----------------------------------------------
                        PollingTimer.Interval = CalcPollTmrInterval(LastReadTick)
                        ' FastRqstRspns aborts the poll at every step like this: the timer is
                        ' re-armed with the time left in the period and 250 is returned, which
                        ' PollingTimer_Tick does not treat as a retry code. Whatever was decoded
                        ' before this point stays in the buffers and labels.
                        PollingTimer.Enabled = True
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
                            ' Sign extension of a 16-bit value: &HFFFE is 65534, minus 65536 gives
                            ' -2.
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
                        ' Low word first: a high register of 1 and a low register of 2 give 65536
                        ' + 2 = 65538.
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
                        ' ShortWrd is 64-bit, so shifting the high register left by 16 cannot
                        ' overflow.
                        ShortWrd = (ShortWrd << 16) + MBRdRegBuf(RegDataIx)

                        ' Apply Negative Sign Sensing
                        ' ---------------------------
                        If ShortWrd And &H80000000 Then
                            ' Two's complement for 32 bits: high &HFFFF and low &HFFFE give
                            ' &HFFFFFFFE, minus &H100000000 gives -2.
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
                ' Slots 0 to 68 are shown only if the raw value lies within columns 0 and 1 of
                ' ScdMinMaxVal; column 2 supplies the text shown otherwise. A valid value is
                ' divided by DivConstVars and formatted, so raw 2305 with a divisor of 10 and a
                ' one-decimal format shows 230.5.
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
                ' Slots 69 to 81 additionally reject raw &H7FFF even when it lies within the
                ' limits.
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
                ' Slots 82 to 114 use the plain limit check; slot 114 also feeds the harmonic
                ' channel logic below.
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

                            ' Only an in-range device index is adopted; an out-of-range value
                            ' leaves the user's selection as it was.
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

                        End If
                    End If
                End If

                ' Display Hrm chn Name
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    ' Label and chart title use the raw value of slot 114, guarded by the same 0
                    ' to 19 range check.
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
                        ' Returning here leaves DigINSts partly refreshed. Each input takes two
                        ' bits of ScdRdBuffer(89), input i from bits 2i and 2i+1, so a word of 9
                        ' gives input 0 the value 1 and input 1 the value 2.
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

                ' A failed main read returns its code without re-arming the timer;
                ' PollingTimer_Tick restarts it at 1200 ms only for codes 0, 3 and 255.
                GetScadaData = RetVar
                Exit Function

            End If


            ' -------------------------------------------------------------
            ' DI DO Sequence
            ' -------------------------------------------------------------

            SetMBVars(RDExternalIO, 0)
            ' Row 0 of RDExternalIO returns two input words; unlike the main block, a failure here
            ' only skips the input update and the poll continues.
            RetVar = Glb_ReadHoldingRegister()

            If RetVar = 1 Then

                DigIN_ScadaData_Initialized_state = True
                Dim InWrdRead_1 As UInt16, InWrdRead_2 As UInt16 = 0
                Dim DigINBitCheck As UInt16, DigINCount As UInt32 = 0
                Dim DigINWrd1 As UInt16, TotalDigIn As UInt16 = 0
                Dim DigINWrd2 As UInt16

                InWrdRead_1 = MBRdRegBuf(0)
                InWrdRead_2 = MBRdRegBuf(1)
                DigINBitCheck = 1
                DigINWrd1 = 0
                ' External inputs start at DigINSts(8); word 1 fills 8 to 23 and word 2 fills 24
                ' to 39.
                TotalDigIn = 8

                For DigINCount = 0 To 15

                    ' Mask for bit DigINCount, e.g. count 5 gives &H20; And 15 keeps the shift
                    ' within a 16-bit word.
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

                ' Labels are refreshed again now that the external inputs are decoded.
                SetDigINLbl(1)


            End If

            ' Row 1 returns three output words; as with inputs, a failure only skips this block.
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

                ' Only the low 8 bits of the first word are used, then 16 from each of the next
                ' two, filling DigOUTSts(0) to DigOUTSts(39).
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
            ' Row 1 of the main table is the alarm block; this read is mandatory.
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                ' Byte counters; each also serves as the next AlarmIxTbl column for its row.
                Dim ShtDwnAlmCnt As Byte, LdDmpAlmCnt As Byte, WrnAlmCnt As Byte
                Dim FltCntr As UInt16, TotalItemCnt As UInt16

                ShtDwnAlmCnt = 0
                LdDmpAlmCnt = 0
                WrnAlmCnt = 0
                FltCntr = 0
                RegDataIx = 0

                ' Layer 1
                ScdAdrsIx = 115
                ' The 96 registers go straight into slots 115 to 210 with no sign or width
                ' handling.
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
                ' Labels are emptied before appending so each poll rebuilds the lists instead of
                ' adding to the old ones.
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""

                GnrlAlmStr = ""

                ' Start Reading 
                FltCntr = 0
                ' Words 0 to 2 of each group cover alarm numbers 0 to 47, but only 0 to 43 are
                ' checked, with their text from FindScadaInputAlarm. The three groups sit 16 words
                ' apart, starting at slots 115, 131 and 147.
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

                                ' Each set bit adds one line, so the label lists alarms in word
                                ' and bit order.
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
                            ' Advancing the count moves the next shutdown alarm to the following
                            ' AlarmIxTbl column. The stored number is one-based, so word 3 bit 2
                            ' gives 3 * 16 + 2 + 1 = 51, and AlarmDefStr_D100 is read at 50.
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
                            ' Same numbering for the load-dump row 1 of AlarmIxTbl.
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
                            ' Same numbering for the warning row 2 of AlarmIxTbl.
                            WrnAlmCnt += 1

                        End If

                    Next

                Next

            Else
                ' A failed alarm read ends the poll with its code and the timer still disabled.
                GetScadaData = RetVar
                Exit Function
            End If

            ' -------------------------------------------------------------
            ' Read Data Sequence (3)
            ' -------------------------------------------------------------

            ' Read More Portion of Data (Sequence 1)
            ' --------------------------------------
            SetMBVars(SingleDis1, 3)
            RetVar = Glb_ReadHoldingRegister()
            ' Ready
            '
            If RetVar = 1 Then

                RegDataIx = 0

                ' Layer 1
                ScdAdrsIx = 212
                ' Nine registers fill slots 212 to 220 unchanged.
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

                    ' Output i is bit i of slot 216, so &H5 sets outputs 0 and 2; this overwrites
                    ' the values taken from the external-IO read for the first DigOUTNo outputs.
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
                ' Row 5 returns 100 scope samples and is requested only while ScopeDataEnable is
                ' True.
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
                            ' Bit 15 is a sign flag and bits 0 to 14 the magnitude, so &H8005
                            ' becomes -5, not the two's-complement -32763.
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
            ' Row 6 returns 15 counters as 30 registers, each low word first; CLng widens the high
            ' word to 64 bits before the 16-bit shift so the full 32-bit count fits.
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
                        ' Disabled counters show a fixed placeholder instead of a value.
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
            ' Row 8 adds five more counters, stored at CounterData 15 to 19; this loop has no
            ' FastRqstRspns check, so it always runs to the end once the read succeeds.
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
            ' Row 9 carries one 32-bit counter, shown on counter label 20.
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
            ' This read uses the RDScdSequnce table rather than RDScdSequnce_D100; its value goes
            ' to counter label 21.
            RetVar = Glb_ReadHoldingRegister()

            If RetVar = 1 Then

                ' Same low-word-first combination as the previous block.
                ShortWrd = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)

                ScdValCalc = ShortWrd / ModBusRam.DivConstCntrVars(20)

                If CounterShdLbl(21).Enabled Then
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
                ' LCD image read; a failure just skips DrawLcdPic and does not end the poll.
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
                ' Four LED status registers, copied into DevLedBytSts before SetLedStatus applies
                ' them.
                RetVar = Glb_ReadHoldingRegister()

                ' Ready
                ' =====
                If RetVar = 1 Then

                    For DevByteLedCnt As Integer = 0 To 3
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
            ' Successful polls re-arm with the time remaining in the period, measured from
            ' LastReadTick, which was taken when this poll began.
            PollingTimer.Enabled = True

            ' RetVar here is from the last read issued: the LED read when LcdRdDataEnb is set,
            ' otherwise the row-10 read, which must have returned 1 to reach this point.
            GetScadaData = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' False converts to 0 in the Byte result, which PollingTimer_Tick treats as a retry
            ' code.
            GetScadaData = False
        End Try

    End Function
    ''' <summary>
    ''' Reads the device's communication settings into the configuration controls and returns the
    ''' last read's code. ConTyp 2 returns 1 with no reads. Otherwise the configuration lock is
    ''' opened first, row 0 of RDConfigComm gives the Modbus address, and ConTyp 1 also reads row 2
    ''' for the TCP port.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        Dim RetVar As Byte, RdDataArry(,) As Integer
        Try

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

                ' Runs only after UnLockDevCnfgRdPassWord returned 1; otherwise its code is
                ' returned and nothing is read.
                SetMBVars(RdDataArry, 0)

                ' Assigning NumericUpDown.Value outside Minimum to Maximum throws, which ends up
                ' in the Catch and returns 0.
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


                    ' Attempted even if the address read failed; the returned code is then the
                    ' port read's.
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


            GetDevCommCnfg = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' False converts to 0 in the Byte result.
            GetDevCommCnfg = False
        End Try

    End Function
    ''' <summary>
    ''' Returns the timer interval in ms that makes the next poll start one MBPollTimeVar period
    ''' after tck. Ticks are 100 ns, so dividing elapsed ticks by 10000 gives ms. With MBPollTimeVar
    ''' 1000 and 300 ms elapsed the result is 700; if the poll took longer than the period, or less
    ''' than 20 ms would remain, MBPollTimeMin is used.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Dim RetVar As Integer = MBPollTimeMin
        Dim RegDeltTime As Double
        Try

            ' Last Read Tick
            ' --------------
            tck = Now.Ticks - tck
            ' Milliseconds elapsed since the poll began.
            RegDeltTime = (CDbl(tck) / 10000)

            If RegDeltTime > MBPollTimeVar Then
                RetVar = MBPollTimeMin
            ElseIf MBPollTimeVar - RegDeltTime < 20 Then
                RetVar = MBPollTimeMin
            Else
                ' The Double result is rounded on conversion to Integer, e.g. 699.6 becomes 700.
                RetVar = MBPollTimeVar - RegDeltTime
            End If

            ' Return Val
            CalcPollTmrInterval = RetVar

        Catch ex As Exception
            If 1 = 0 Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Fixed 1200 ms fallback, the same interval PollingTimer_Tick uses for retries.
            CalcPollTmrInterval = 1200
        End Try

    End Function
    ''' <summary>
    ''' Starts polling on an open connection and returns GetDeviceCnfg's code, or 0 when not
    ''' connected. FindDevice runs first, ReadFromDevice only when the saved MainTabPg setting is 0,
    ''' then the timer is armed with the full MBPollTimeVar period and the scan flags are set.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Dim RetVar As Byte

        ' Initialize
        ' ----------
        RetVar = False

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
                ' PollCancel is cleared before the timer is enabled so the first tick does not
                ' stop polling at once.
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                SimButEnb = True

            Else
                ' With no connection the timer is not started and only the status text changes.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' Runs whether or not the connection was open, so the read buttons are enabled after
            ' the first call either way.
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
            ' False converts to 0 in the Byte result.
            ScadaStart = False
        End Try

    End Function

    ''' <summary>
    ''' Requests a stop without touching the timer; the next PollingTimer_Tick may still run one
    ''' more poll before it sees PollCancel and calls SetStopParam.
    ''' </summary>
    Public Sub ScadaStop()

        ' Stop Polling to Read SCADA Data
        '-------------------------------
        PollCancel = True
        ScanModeActive = False

    End Sub
    ''' <summary>
    ''' Full stop performed by the tick: disables the timer and clears both status flags.
    ''' </summary>
    Private Sub SetStopParam()
        ' Stop Timer
        ' ----------
        PollingTimer.Enabled = False

        ' Stop Polling Status
        ' ------------------
        PollStatus = False


        ' Stop Scan Mode
        ' --------------
        ScanModeActive = False

    End Sub
    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer, each MBPollTimeMin long, while pumping messages with
    ''' Application.DoEvents, so other handlers, PollingTimer_Tick included, can run during the
    ''' wait. With ms100cnt 3 the count goes 2, 1, 0 and the loop exits after the third tick; zero
    ''' or a negative count returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)

        ' Set System Timer
        ' ----------------------------
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True

        ' Wait to Complete
        ' ----------------
        While DelayCount > 0

            ' Do Events
            ' ---------
            Application.DoEvents()

        End While

        ' Diable Timer
        ' ------------
        DelayTimer.Enabled = False

    End Sub
    ''' <summary>
    ''' Decrements the count shared with Delay100ms; the timer disables itself once the count drops
    ''' below zero, and Delay100ms also disables it when its loop ends at zero.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Decrement Min
        ' -------------
        DelayCount -= 1

        ' In the Last Minutes
        ' -------------------
        If DelayCount < 0 Then

            ' Stop Timer
            ' ----------
            DelayTimer.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Each tick runs one poll when allowed, then decides whether to retry, stop, or hand off to
    ''' HandleRequest.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Nothing is 0 for Byte, so a tick that skips the poll takes the retry branch below.
        Dim RetVar As Byte = Nothing

        ' ---- Working Data ---- ''
        ' ---------------------
        If bool_ScadaDataCancel = True Then
            RetVar = GetScadaData()
        End If

        ' Try to Read After 1.2 Sec
        ' -------------------------
        If (RetVar = 0 _
            Or RetVar = 3 _
            Or RetVar = 255) Then

            ' Restart Timer
            ' -------------
            PollingTimer.Interval = 1200
            ' Codes 0, 3 and 255 re-arm at a fixed 1200 ms, replacing any interval GetScadaData
            ' set; 1 and 250 keep the interval GetScadaData chose.
            PollingTimer.Enabled = True

        End If


        ' Checked after the poll, so a stop request takes effect only once the current tick's poll
        ' has finished.
        If PollCancel = True Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' Handel Messages IF
        ' --------------
        If RequestPending Then
            ' Stop runs after any re-arming above, so the timer is left stopped while
            ' HandleRequest works.
            PollingTimer.Stop()
            HandleRequest()
        End If

    End Sub
    ''' <summary>
    ''' Enables the description text box for a digital input when its function combo box is at index
    ''' 0 and disables it for any other index, including -1 when nothing is selected.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged

        Dim CmBx_Sender As System.Windows.Forms.ComboBox
        ' Stays Nothing only for a sender outside the four handled combo boxes, which the Handles
        ' clause rules out.
        Dim MkTxt_Dest As System.Windows.Forms.MaskedTextBox = Nothing

        ' Set Sender
        CmBx_Sender = sender
        ' Matching by Name maps each combo box to the masked text box with the same input number.
        Select Case CmBx_Sender.Name

            Case CmbBx_Cnfg_Fnc_DigIN01.Name : MkTxt_Dest = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name : MkTxt_Dest = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name : MkTxt_Dest = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name : MkTxt_Dest = Mskd_TxtBx_Cnfg_DigIN04

        End Select

        ' For DigIn .. Apply Status
        ' -------------------------
        If CmBx_Sender.SelectedIndex = 0 Then

            ' Enable DigIn Descriptor
            ' ------------------------
            MkTxt_Dest.Enabled = True

        Else

            ' Disable DigIn Descriptor
            ' ------------------------
            MkTxt_Dest.Enabled = False

        End If

    End Sub
End Class
End Namespace
