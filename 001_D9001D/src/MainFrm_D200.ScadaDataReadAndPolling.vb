' Polls a device on a timer using Modbus holding-register reads and shows the results on the form.
' The PollingTimer tick calls GetScadaData, which stops the timer and runs a fixed sequence of
' reads. Each read is prepared by SetMBVars and run by Glb_ReadHoldingRegister, and the words in
' MBRdRegBuf are decoded into ScdRdBuffer, the digital status arrays, CounterData and ScopeData
' before labels and charts are redrawn. Before a normal finish or a FastRqstRspns exit, the timer
' is re-armed through CalcPollTmrInterval so that one cycle lasts about MBPollTimeVar ms; after a
' failed read or an exception, the tick re-arms it at 1200 ms for results 0, 3 or 255. ScadaStart
' reads the device configuration and enables the timer. ScadaStop only raises PollCancel, and the
' next tick switches polling off through SetStopParam or hands control to HandleRequest when
' RequestPending is set.
Imports System.IO.Ports
Imports System
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.Drawing.Imaging
Imports System.AppDomain
Imports DigitalKeyboard


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form


#Region " Methods "
#Region "Scada"
    ''' <summary>
    ''' Returns 250 when FastRqstRspns aborts a cycle and 0 on an exception. A failed read in the
    ''' main sequence returns that read's own result. Otherwise it returns the result of the last
    ''' read made, which is the LED read when LcdRdDataEnb is set and the index-10 counter read when
    ''' it is not. Only the 250 path and the normal end re-enable PollingTimer itself.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim ScdDtIx As Integer
        Dim ScdValIx As Integer
        Dim DtArray(,) As Integer
        Dim RxByts As Byte
        Dim RegCnt As Integer
        Dim ScdDt As Double
        Dim Cntval As Integer
        Dim StartWrdTime As Long
        Dim ReadVal As Integer
        Dim CntrReadVal2Reg As Long

        Dim DINTmp As UShort
        Dim ReadDINRg As UShort
        Dim ReadDINrep As UShort
        Dim ReadDINWrd1 As UShort
        Dim ReadDINWrd2 As UShort

        Dim DOUTTmp As UShort
        Dim ReadDOUTRg As UShort
        Dim ReadDOUTrep As UShort
        Dim ReadDOUTWrd1 As UShort
        Dim ReadDOUTWrd2 As UShort
        Dim ReadDOUTWrd3 As UShort

        Dim AlarmMax As UShort
        Dim ShtDwnCnt As Byte
        Dim LdDmpCnt As Byte
        Dim WrnCnt As Byte
        Dim AlmDsTxt As String

        Dim AlmCntIx2 As Int32
        Dim Counter2Reg As Long
        Dim CounterDat As Double
        Dim EFFCntr As Long

        Try
            RxByts = 0

            ' The start time is passed to every CalcPollTmrInterval call below, so time spent
            ' reading is subtracted from the next interval.
            StartWrdTime = Now.Ticks

            'Disable Polling timer
            PollingTimer.Enabled = False

            'Bring all scada data from the device
            ScdDtIx = 0

            ' RegCnt is the word position in MBRdRegBuf. It moves by one or two words per
            ' ScdRdBuffer entry, so it runs ahead of ScdDtIx whenever two-word values occur.
            RegCnt = 0

            AlmCntIx2 = 0

            ScdDt = 0.0

            CntrReadVal2Reg = 0

            'Bring scada  data from the device

            DtArray = RDScdSequnce

            ' DtArray is RDScdSequnce, so every SetMBVars(DtArray, n) below and
            ' SetMBVars(RDScdSequnce, n) further down select rows of the same table. The code
            ' treats a read result of 1 as a good read with MBRdRegBuf filled.
            SetMBVars(DtArray, 0)

            RxByts = Glb_ReadHoldingRegister()
            If RxByts = 1 Then
                ScdDtIx = 0

                ' RegWrdSize codes: 1 is one unsigned word, 129 is one signed word, 2 is two
                ' words, and 130 is two signed words. An entry with any other code takes no words
                ' and keeps its previous ScdRdBuffer value.
                Do While (ScdDtIx < 115)
                    ' When a fast request is waiting, the cycle is dropped at once and the timer
                    ' is re-armed. Whatever was decoded so far stays in the buffers, and the
                    ' remaining reads wait for the next tick.
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    If RegWrdSize(ScdDtIx) = 1 Then
                        ScdRdBuffer(ScdDtIx) = MBRdRegBuf(RegCnt)
                        RegCnt = RegCnt + 1

                    ElseIf RegWrdSize(ScdDtIx) = 129 Then
                        ReadVal = MBRdRegBuf(RegCnt)

                        'Check signed
                        If ((ReadVal And 32768) <> 0) Then
                            ' Two's complement on 16 bits: for example, a raw 65534 (0xFFFE)
                            ' becomes -2.
                            ReadVal = ReadVal - 65536
                        End If

                        ScdRdBuffer(ScdDtIx) = CInt(ReadVal)
                        RegCnt = RegCnt + 1

                    ElseIf RegWrdSize(ScdDtIx) = 2 Then
                        ' Two-word values arrive low word first. With a low word of 5 and a high
                        ' word of 1, the result is 1·65536 + 5 = 65541.
                        Cntval = MBRdRegBuf(RegCnt + 1)
                        Cntval = (Cntval << 16) + MBRdRegBuf(RegCnt)
                        ScdRdBuffer(ScdDtIx) = Cntval
                        RegCnt = RegCnt + 2

                    ElseIf RegWrdSize(ScdDtIx) = 130 Then
                        ' The value is built in a Long so the shift cannot overflow. If bit 31 is
                        ' set, 2^32 is subtracted: a low word and high word of 0xFFFF each give
                        ' 4294967295, which becomes -1.
                        CntrReadVal2Reg = MBRdRegBuf(RegCnt + 1)
                        CntrReadVal2Reg = (CntrReadVal2Reg << 16) + MBRdRegBuf(RegCnt)

                        'Check signed
                        If (CntrReadVal2Reg And 2147483648) <> 0 Then
#Disable Warning BC42016 ' Conversion from 'Long' to 'Integer' might lose data.
                            CntrReadVal2Reg = CntrReadVal2Reg - 4294967296
#Enable Warning BC42016 ' Conversion from 'Long' to 'Integer' might lose data.
                        End If
                        ScdRdBuffer(ScdDtIx) = CntrReadVal2Reg
                        RegCnt = RegCnt + 2
                    End If

                    ScdDtIx = ScdDtIx + 1
                Loop

                ScdDtIx = 0

                ' Entries 0–68 are shown only when the raw value lies within ScdMinMaxVal columns
                ' 0 and 1. The value is divided by DivConstVars and formatted; for example, a raw
                ' 2305 with a divisor of 10 gives 230.5. Out-of-range values show the column-2
                ' text instead.
                Do While (ScdDtIx < 69)
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    If (ScdRdBuffer(ScdDtIx) >= CInt(ScdMinMaxVal(ScdDtIx, 0)) And ScdRdBuffer(ScdDtIx) <= CInt(ScdMinMaxVal(ScdDtIx, 1))) Then
                        ScdDt = ScdRdBuffer(ScdDtIx) / DivConstVars(ScdDtIx)
                        CalcShdLbl(ScdDtIx).Text = String.Format(ScdValCalcFormat(ScdDtIx), ScdDt)
                    Else
                        CalcShdLbl(ScdDtIx).Text = ScdMinMaxVal(ScdDtIx, 2)
                    End If
                    ScdDtIx += 1
                Loop

                'Be Careful ScdDtIx=69 & 70 in SetCalcAnLbl() SetCalcOtherUnit() is changed
                ScdDtIx = 69
                Do While (ScdDtIx < 82)
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    ' For this range, a raw 32767 is also treated as invalid and shown with the
                    ' column-2 text, even when it falls inside the min/max limits.
                    If (ScdRdBuffer(ScdDtIx) >= CInt(ScdMinMaxVal(ScdDtIx, 0)) And (ScdRdBuffer(ScdDtIx) <= CInt(ScdMinMaxVal(ScdDtIx, 1)) And ScdRdBuffer(ScdDtIx) <> (32767))) Then
                        ScdDt = ScdRdBuffer(ScdDtIx) / DivConstVars(ScdDtIx)
                        CalcShdLbl(ScdDtIx).Text = String.Format(ScdValCalcFormat(ScdDtIx), ScdDt)
                    Else
                        CalcShdLbl(ScdDtIx).Text = ScdMinMaxVal(ScdDtIx, 2)
                    End If
                    ScdDtIx += 1
                Loop

                ScdDtIx = 82

                ' Entries 82–114 use the same min/max check as the first range, without the 32767
                ' exclusion.
                Do While (ScdDtIx < 115)
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    If (ScdRdBuffer(ScdDtIx) >= CInt(ScdMinMaxVal(ScdDtIx, 0)) And ScdRdBuffer(ScdDtIx) <= CInt(ScdMinMaxVal(ScdDtIx, 1))) Then
                        ScdDt = ScdRdBuffer(ScdDtIx) / DivConstVars(ScdDtIx)
                        CalcShdLbl(ScdDtIx).Text = String.Format(ScdValCalcFormat(ScdDtIx), ScdDt)
                    Else
                        CalcShdLbl(ScdDtIx).Text = ScdMinMaxVal(ScdDtIx, 2)
                    End If
                    ScdDtIx += 1
                Loop

                'Calculated Analog command
                SetCalcAnLbl()
                'calculated other shared data
                SetCalcOtherUnit()
                'on device channel index => ScdRdBuffer(114)
                HarmChnIxOnDev = ScdRdBuffer(114)
                ' The device's channel is adopted only when the check flag is on, it differs from
                ' the local HarmChnIx, and it lies within 0..HarmChnIxMax.
                If (HarmChnChck) Then
                    If (Not (HarmChnIxOnDev = HarmChnIx)) Then
                        If ((HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0)) Then
                            HarmChnIx = HarmChnIxOnDev
                            'Selecting combo box index will start the event of combo box
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If
                ' The caption and chart title are updated whether or not HarmChnChck is set, but
                ' only for an index that HarmLableStr can hold.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))


                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If


                ' Each digital input takes two bits of ScdRdBuffer(89), starting at bit 0. For
                ' example, a raw 13 (binary 1101) gives input 0 = 1 and input 1 = 3.
                For ScdDtIx = 0 To DigINNo - 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    'Digital input
                    DigINSts(ScdDtIx) = CType(((ScdRdBuffer(89) >> (ScdDtIx * 2)) And 3), UShort)
                Next

                Call SetDigINLbl(1)

                Call DrwThdChart() 'Harmonic chart 
            Else
                ' A failed first read returns the read result without re-enabling the timer.
                ' PollingTimer_Tick re-arms it at 1200 ms when that result is 0, 3 or 255.
                Return RxByts
            End If

            ' This external-IO read does not end the cycle on failure. Its decoding is skipped,
            ' and polling continues with the output read.
            SetMBVars(RDExternalIO, 0)

            RxByts = Glb_ReadHoldingRegister()

            If (RxByts = 1) Then

                DigIN_ScadaData_Initialized_state = True


                ReadDINWrd1 = MBRdRegBuf(0)
                ReadDINWrd2 = MBRdRegBuf(1)

                ReadDINrep = 1 'this is for bit AND process
                ReadDINRg = 0

                ' Bits from the two external input words go to DigINSts(8) onward. Word 1 bit 0
                ' maps to index 8 and word 2 bit 0 maps to index 24, for 32 entries up to index
                ' 39.
                DINTmp = 8

                For BtAm As Short = 0 To 15
                    ' Masking the bit number with &HF keeps the shift within 0–15, so the result
                    ' is a single-bit mask of the 16-bit word.
                    ReadDINRg = ReadDINrep << (BtAm And &HF)

                    If ((ReadDINWrd1 And ReadDINRg)) > 0 Then
                        DigINSts(DINTmp) = 1
                    Else
                        DigINSts(DINTmp) = 0
                    End If
                    DINTmp = DINTmp + 1

                Next

                ReadDINRg = 0

                For BtAm As Short = 0 To 15
                    ReadDINRg = ReadDINrep << (BtAm And &HF)

                    If ((ReadDINWrd2 And ReadDINRg)) > 0 Then
                        DigINSts(DINTmp) = 1
                    Else
                        DigINSts(DINTmp) = 0
                    End If
                    DINTmp = DINTmp + 1

                Next

                ' Refreshes the input labels a second time so that the external input bits just
                ' decoded are shown.
                Call SetDigINLbl(1)

            End If

            ' Row 1 of RDExternalIO gives three output words. Only the low 8 bits of word 1 are
            ' used, for DigOUTSts 0–7; word 2 fills 8–23 and word 3 fills 24–39.
            SetMBVars(RDExternalIO, 1)

            RxByts = Glb_ReadHoldingRegister()

            If (RxByts = 1) Then

                DigOut_ScadaData_Initialized_state = True

                ReadDOUTWrd1 = MBRdRegBuf(0)
                ReadDOUTWrd2 = MBRdRegBuf(1)
                ReadDOUTWrd3 = MBRdRegBuf(2)

                ReadDOUTrep = 1 'this is for bit AND process
                ReadDOUTRg = 0

                DOUTTmp = 0

                For BtAm As Short = 0 To 7
                    ReadDOUTRg = ReadDOUTrep << (BtAm And &HF)
                    If ((ReadDOUTWrd1 And ReadDOUTRg)) > 0 Then
                        DigOUTSts(DOUTTmp) = 1
                    Else
                        DigOUTSts(DOUTTmp) = 0
                    End If
                    DOUTTmp = DOUTTmp + 1
                Next

                For BtAm As Short = 0 To 15
                    ReadDOUTRg = ReadDOUTrep << (BtAm And &HF)
                    If ((ReadDOUTWrd2 And ReadDOUTRg)) > 0 Then
                        DigOUTSts(DOUTTmp) = 1
                    Else
                        DigOUTSts(DOUTTmp) = 0
                    End If
                    DOUTTmp = DOUTTmp + 1
                Next

                ReadDOUTRg = 0

                For BtAm As Short = 0 To 15
                    ReadDOUTRg = ReadDOUTrep << (BtAm And &HF)
                    If ((ReadDOUTWrd3 And ReadDOUTRg)) > 0 Then
                        DigOUTSts(DOUTTmp) = 1
                    Else
                        DigOUTSts(DOUTTmp) = 0
                    End If
                    DOUTTmp = DOUTTmp + 1
                Next
            End If

            ' Runs even when the output read failed, in which case the labels show the previous
            ' DigOUTSts values.
            Call SetDigOUTLbl(1)

            ' Alarm block: 96 words are copied unchanged into ScdRdBuffer(115..210). Three groups
            ' start at 115, 131 and 147, each 16 words long.
            SetMBVars(DtArray, 1)

            RxByts = Glb_ReadHoldingRegister()
            If (RxByts = 1) Then
                ShtDwnCnt = 0
                LdDmpCnt = 0
                WrnCnt = 0
                AlarmMax = 0
                'Read all alarms
                ScdDtIx = 0

                ' A failed alarm read returns before the alarm labels are cleared, so the previous
                ' alarm lists stay on screen.
                For ScdValIx = 115 To 210
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If
                    ScdRdBuffer(ScdValIx) = MBRdRegBuf(ScdDtIx)
                    ScdDtIx = ScdDtIx + 1
                Next

                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                AlmDsTxt = ""

                'Find all alarm
                'Always Read ScdRdBuffer(ScdDtIx +Alarm Index) not only Alarm are ON.

                For ScdDtIx = 0 To 2
                    For ScdValIx = 0 To 15
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                            PollingTimer.Enabled = True
                            Return (250)
                        End If

                        ' Only the first 44 bits of each group are input alarms named by
                        ' FindScadaInputAlarm: words 0 and 1 in full and bits 0–11 of word 2. For
                        ' example, bit 3 of ScdRdBuffer(116) names alarm 19.
                        If ((ScdValIx + ScdDtIx * 16) < 44) Then
                            ReadVal = CType((ScdRdBuffer(115 + ScdDtIx) >> ScdValIx And 1), UShort)
                            If (ReadVal = 1) Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm(ScdDtIx * 16 + ScdValIx) & vbNewLine
                                ShtDwnCnt = ShtDwnCnt + 1
                            End If

                            ReadVal = CType((ScdRdBuffer(131 + ScdDtIx) >> ScdValIx And 1), UShort)
                            If (ReadVal = 1) Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm(ScdDtIx * 16 + ScdValIx) & vbNewLine
                                LdDmpCnt = LdDmpCnt + 1
                            End If

                            ReadVal = CType((ScdRdBuffer(147 + ScdDtIx) >> ScdValIx And 1), UShort)
                            If (ReadVal = 1) Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm(ScdDtIx * 16 + ScdValIx) & vbNewLine
                                WrnCnt = WrnCnt + 1
                            End If
                        End If

                    Next
                Next

                'create index table for alarms
                For ScdDtIx = 3 To 15
                    ' Words 3–15 of each group hold the remaining alarms. Each set bit stores a
                    ' 1-based number, ScdDtIx·16 + bit + 1, in AlarmIxTbl and shows AlarmDefStr at
                    ' that number minus 1; word 3 bit 0 gives 49 and AlarmDefStr(48). The counts
                    ' carry on from the input-alarm pass, so table columns start after those
                    ' entries. A group can reach at most 44 + 208 = 252, which fits the Byte
                    ' counters.
                    For AlmCntIx2 = 0 To 15
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                            PollingTimer.Enabled = True
                            Return (250)
                        End If

                        ReadVal = CType((ScdRdBuffer(115 + ScdDtIx) >> AlmCntIx2 And 1), UShort)
                        If (ReadVal = 1) Then
                            AlarmIxTbl(0, ShtDwnCnt) = (ScdDtIx * 16 + AlmCntIx2 + 1)
                            AlmDsTxt = AlarmDefStr(AlarmIxTbl(0, ShtDwnCnt) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & AlmDsTxt & vbNewLine
                            ShtDwnCnt = ShtDwnCnt + 1
                        End If


                        ReadVal = CType((ScdRdBuffer(131 + ScdDtIx) >> AlmCntIx2 And 1), UShort)
                        If (ReadVal = 1) Then
                            AlarmIxTbl(1, LdDmpCnt) = (ScdDtIx * 16 + AlmCntIx2 + 1)
                            AlmDsTxt = AlarmDefStr(AlarmIxTbl(1, LdDmpCnt) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & AlmDsTxt & vbNewLine
                            LdDmpCnt = LdDmpCnt + 1
                        End If

                        ReadVal = CType((ScdRdBuffer(147 + ScdDtIx) >> AlmCntIx2 And 1), UShort)
                        If (ReadVal = 1) Then
                            AlarmIxTbl(2, WrnCnt) = (ScdDtIx * 16 + AlmCntIx2 + 1)
                            AlmDsTxt = AlarmDefStr(AlarmIxTbl(2, WrnCnt) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & AlmDsTxt & vbNewLine
                            WrnCnt = WrnCnt + 1
                        End If
                    Next
                Next
            Else
                Return RxByts
            End If

            ' Row 3 gives 9 words stored at ScdRdBuffer(212..220). Word 216 then supplies one bit
            ' per digital output, which overwrites DigOUTSts(0..DigOUTNo-1) from the earlier
            ' three-word read.
            SetMBVars(DtArray, 3)

            RxByts = Glb_ReadHoldingRegister()
            If (RxByts = 1) Then
                'read scope data status
                ScdDtIx = 0
                For ScdValIx = 212 To 220
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If
                    ScdRdBuffer(ScdValIx) = MBRdRegBuf(ScdDtIx)
                    ScdDtIx = ScdDtIx + 1
                Next

                For ScdDtIx = 0 To DigOUTNo - 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    'Digital Output
                    DigOUTSts(ScdDtIx) = (ScdRdBuffer(216) >> ScdDtIx) And 1

                Next

                Call SetDigOUTLbl(1)
            Else
                Return RxByts
            End If

            ' Scope samples use sign-and-magnitude rather than the two's complement used above.
            ' Bit 15 is the sign and the low 15 bits are the size, so 0x8005 becomes -5.
            If ScopeDataEnable Then
                SetMBVars(DtArray, 5)

                RxByts = Glb_ReadHoldingRegister()
                If (RxByts = 1) Then
                    ScdDtIx = 0

                    Do While ScdDtIx < 100
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                            PollingTimer.Enabled = True
                            Return (250)
                        End If

                        ReadVal = MBRdRegBuf(ScdDtIx)

                        'Check signed
                        If ((ReadVal And 32768) <> 0) Then
                            ScopeData(ScdDtIx) = -1 * (ReadVal And 32767)
                        Else
                            ScopeData(ScdDtIx) = ReadVal
                        End If
                        ScdDtIx = ScdDtIx + 1
                    Loop
                    Call DrwScpChart() ' Draw the scope chart 
                Else
                    Return RxByts

                End If
            End If

            ' Counters 0–14 are two words each, low word first. CLng on the high word stops the
            ' shift from overflowing: a high word of 2 and a low word of 10 give 131082. A
            ' disabled counter label shows dashes instead of a value.
            SetMBVars(DtArray, 6)

            RxByts = Glb_ReadHoldingRegister()

            If (RxByts = 1) Then
                For ScdDtIx = 0 To 14
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
                        PollingTimer.Enabled = True
                        Return (250)
                    End If

                    CounterData(ScdDtIx) = ((CLng(MBRdRegBuf(ScdDtIx * 2 + 1)) << 16) + MBRdRegBuf(ScdDtIx * 2))

                    ScdDt = CounterData(ScdDtIx) / DivConstCntrVars(ScdDtIx)

                    If CounterShdLbl(ScdDtIx).Enabled Then
                        CounterShdLbl(ScdDtIx).Text = String.Format(ScdCntrValCalcFormat(ScdDtIx), ScdDt)
                    Else
                        CounterShdLbl(ScdDtIx).Text = "-----"
                    End If

                Next
            Else
                Return RxByts

            End If

            ' Row 8 of the same sequence table holds five more two-word counters, stored at
            ' CounterData(15..19) and shown with their own divisors and formats.
            SetMBVars(RDScdSequnce, 8)
            RxByts = Glb_ReadHoldingRegister()

            If (RxByts = 1) Then
                For ScdDtIx = 0 To 4
                    CounterData(ScdDtIx + 15) = ((CLng(MBRdRegBuf(ScdDtIx * 2 + 1)) << 16) + MBRdRegBuf(ScdDtIx * 2))
                    ScdDt = CounterData(ScdDtIx + 15) / DivConstCntrVars(ScdDtIx + 15)
                    If CounterShdLbl(ScdDtIx + 15).Enabled Then
                        CounterShdLbl(ScdDtIx + 15).Text = String.Format(ScdCntrValCalcFormat(ScdDtIx + 15), ScdDt)
                    Else
                        CounterShdLbl(ScdDtIx + 15).Text = "-----"
                    End If

                Next
            Else
                Return RxByts

            End If

            '  CounterData2Reg
            SetMBVars(RDScdSequnce, 9)
            RxByts = Glb_ReadHoldingRegister()

            If (RxByts = 1) Then
                ' This counter is shown in label 20 only and is not stored in CounterData.
                Counter2Reg = ((CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0))
                CounterDat = Counter2Reg / DivConstCntrVars(20)

                If CounterShdLbl(20).Enabled Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), CounterDat)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                Return RxByts

            End If

            SetMBVars(RDScdSequnce, 10)
            RxByts = Glb_ReadHoldingRegister()

            If (RxByts = 1) Then
                ' This value goes to label 21 but is scaled and formatted with the index-20
                ' divisor and format.
                EFFCntr = ((CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0))
                CounterDat = EFFCntr / DivConstCntrVars(20)

                If CounterShdLbl(21).Enabled Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), CounterDat)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                Return RxByts

            End If

            'Set user tab Label
            SetUsrPgLbl()

            ' The LCD and LED reads are optional. A failure in either skips only its own drawing
            ' and does not end the cycle.
            If LcdRdDataEnb Then
                'Set General tab Label
                Call SetGnrlPgLbl()


                'Draw the LCD of the Device
                SetMBVars(&H2998S, 64, 8) 'Read the LCD from the device
                RxByts = Glb_ReadHoldingRegister()
                If (RxByts = 1) Then
                    DrawLcdPic()
                End If

                SetMBVars(&H2B98S, 4, 1)
                RxByts = Glb_ReadHoldingRegister()
                If (RxByts = 1) Then
                    ' The four returned words are stored one per entry in DevLedBytSts before
                    ' SetLedStatus redraws the LEDs.
                    For ScdDtIx = 0 To 3
                        DevLedBytSts(ScdDtIx) = MBRdRegBuf(ScdDtIx)
                    Next

                    Call SetLedStatus()
                End If
            End If

            ' The return value of this call is not kept, so it does not affect the result this
            ' function returns.
            Call UserOutputs_ReadFromDevice()

            ' Re-arms the timer for the rest of the MBPollTimeVar period measured from
            ' StartWrdTime. RxByts holds the last read's result.
            PollingTimer.Interval = CalcPollTmrInterval(StartWrdTime)
            PollingTimer.Enabled = True
            Return (RxByts)
        Catch ex As Exception
            ' An exception leaves the timer disabled. The tick sees the 0 result and re-arms it at
            ' 1200 ms.
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' ConTyp 2 returns 1 without any device access. For the other types, the config password must
    ''' unlock first, and then the Modbus address is read. ConTyp 1 also reads the TCP port, while 0
    ''' reads nothing further. The result is that of the last step attempted.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        Dim DtArray(,) As Integer
        Dim RxByts As Byte
        Try
            If (ConTyp = 2) Then
                Return (1)
            End If

            RxByts = 0
            DtArray = RDConfigComm

            RxByts = UnLockDevCnfgRdPassWord()

            If (RxByts = 1) Then

                SetMBVars(DtArray, 0)
                RxByts = Glb_ReadHoldingRegister()
                If (RxByts = 1) Then
                    ' NumericUpDown.Value throws when given a value outside its Minimum–Maximum
                    ' range. The Catch then makes this function return 0.
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
                End If

                If (ConTyp = 0) Then
                ElseIf (ConTyp = 1) Then
                    SetMBVars(DtArray, 2)
                    RxByts = Glb_ReadHoldingRegister()
                    If (RxByts = 1) Then

                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))

                    End If

                End If
            End If

            Return (RxByts)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Returns the time left in the MBPollTimeVar period after the elapsed time since tck, falling
    ''' back to MBPollTimeMin when too little remains. With a period of 1000 ms: 300 ms elapsed
    ''' gives 700; 990 ms elapsed leaves 10, which is under 20, so the minimum is used; 1200 ms
    ''' elapsed also gives the minimum.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Dim VarPollTmrInterval As Integer
        VarPollTmrInterval = MBPollTimeMin
        Dim tcks As Double

        Try
            'Calculate the polling timer interval - Variable time

            tck = Now.Ticks - tck
            ' Dividing a Long by a Long in Visual Basic gives a Double, so fractions of a
            ' millisecond are kept before the comparisons.
            tcks = tck / TimeSpan.TicksPerMillisecond
            If (tcks > MBPollTimeVar) Then
                VarPollTmrInterval = MBPollTimeMin
            ElseIf (MBPollTimeVar - tcks < 20) Then 'this is to make sure there some time for polling
                VarPollTmrInterval = MBPollTimeMin
            Else
                VarPollTmrInterval = CInt(MBPollTimeVar - tcks)
            End If
            Return (VarPollTmrInterval)

        Catch ex As Exception
            ' A fixed 1200 ms is used when the calculation throws, for example if the remaining
            ' time does not fit in an Integer.
            Return (1200)
        End Try
    End Function

    ''' <summary>
    ''' Runs only with an open connection. It checks the device, reads device data only when the
    ''' MainTabPg setting is 0, and reads the configuration. It then starts polling with a full
    ''' MBPollTimeVar interval and returns the configuration read's result.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Dim RxByts As Byte
        Try
            RxByts = 0

            'Check the device and bring the application status
            If (MBVariable.ConnectStatus = True) Then
                Call FindDevice() 'Check the device
                If My.Settings.MainTabPg = 0 Then 'If application starts. Applicaiton start MainTabPg=0
                    Call ReadFromDevice()
                End If
                RxByts = GetDeviceCnfg() 'Get the configuration of the device that application need to know
                PollingTimer.Interval = MBPollTimeVar
                ' PollCancel is cleared before the timer starts, so a stop requested earlier does
                ' not end polling on the first tick.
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

            ' This one-time enabling of the read buttons runs whether or not the connection check
            ' passed.
            If (FirstTimeDataReady) Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False

            End If

            Return (RxByts)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' The timer is not stopped here. The next tick still runs one poll and then turns polling off
    ''' through SetStopParam.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True ' disable polling timer
        ScanModeActive = False
    End Sub

    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Busy-waits with DoEvents until DelayTimer has counted ms100cnt down to 0, about ms100cnt ×
    ''' MBPollTimeMin ms in total. Other form events, including PollingTimer ticks, can run during
    ''' the wait. A count of 0 or less returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True

        While (DelayCount > 0)
            System.Windows.Forms.Application.DoEvents()
        End While
        DelayTimer.Enabled = False
    End Sub

    Private Sub DelayTimer_Tick(sender As System.Object, e As System.EventArgs) Handles DelayTimer.Tick
        ' The wait loop ends when the count reaches 0. The timer switches itself off only once the
        ' count goes below zero, as a backstop.
        DelayCount = DelayCount - 1
        If (DelayCount < 0) Then
            DelayTimer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' PollResult starts at 0, so when bool_ScadaDataCancel is False no poll runs and the 0 branch
    ''' re-arms the timer at 1200 ms.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim PollResult As Byte

        'Read all the scada data from device
        If bool_ScadaDataCancel Then
            PollResult = GetScadaData()
        End If

        ' A result of 250 from a fast-request exit is not in this list, so the interval that
        ' GetScadaData set is kept.
        If (PollResult = 0 Or PollResult = 3 Or PollResult = 255) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        If (PollCancel) Then
            'disable polling timer
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' Stopping the timer before HandleRequest keeps a poll tick from running while the request
        ' is being served.
        If (RequestPending) Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

    ''' <summary>
    ''' The six configuration combos share this handler. The sender's Name picks its paired masked
    ''' text box, which is enabled only while the combo's first item is selected.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged,
                                                                                                              CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged,
                                                                                                              CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged,
                                                                                                              CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged,
                                                                                                              CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged,
                                                                                                              CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged
        Dim ComboBox As ComboBox
        Dim MaskedTextBox As MaskedTextBox = Nothing


        ComboBox = CType(sender, System.Windows.Forms.ComboBox)

        Select Case CStr(ComboBox.Name)
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                MaskedTextBox = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                MaskedTextBox = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                MaskedTextBox = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                MaskedTextBox = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                MaskedTextBox = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                MaskedTextBox = Mskd_TxtBx_Cnfg_DigIN06
        End Select

        If (ComboBox.SelectedIndex = 0) Then
            MaskedTextBox.Enabled = True
        Else
            MaskedTextBox.Enabled = False
        End If

    End Sub

#End Region
#End Region

End Class
End Namespace
