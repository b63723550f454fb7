' Polls the device in a fixed chain of reads, each prepared by SetMBVars and run by
' Glb_ReadHoldingRegister, whose words arrive in MBRdRegBuf and are unpacked into ScdRdBuffer, the
' digital status arrays, scope and counter data, and form labels. A read counts as good only when
' its status is 1. Most failed reads end the function with that status, but the external IO reads
' and the LCD and LED reads are simply skipped. The polling timer is off for the whole poll, and
' FastRqstRspns is checked between steps. When that flag is set, the timer is re-armed with an
' interval from CalcPollTmrInterval and the function returns 250. Once TimerReArm is set, the
' Finally block switches the timer back on whatever way the function leaves.
Imports System.Math
Imports Microsoft.Win32


Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form


#Region "USER CODE"
    ''' <summary>
    ''' Returns 1 when every required read succeeded, the failing status from
    ''' Glb_ReadHoldingRegister when one did not, 250 when cut short by FastRqstRspns, and 0 when an
    ''' exception was raised.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim ReadSts As Byte
        ' TempValPst1, TempValPst2 and TempValPst5 count the set bits appended to the three alarm
        ' labels and double as the next free column in rows 0, 1 and 2 of AlarmIxTbl.
        Dim TempValPst1 As Byte
        Dim Temp32 As Int32
        Dim i As Int32
        Dim Cnt0 As Integer
        Dim TempValPst2 As Byte
        Dim TempValInt32Tbl(,) As Int32

        Dim AlarmStatus As UInt16
        Dim TempValPst5 As Byte
        Dim AlarmTmpStr As String
        ' Set only after the main reads finish, so the Finally block re-enables the timer only
        ' from that point on.
        Dim TimerReArm As Boolean = False


        Try

            ReadSts = 0
            ' Tick count at the start of the poll, passed to every CalcPollTmrInterval call so
            ' each new interval is worked out from the same starting point.
            Dim TempInt64 As Long = Now.Ticks

            ' The timer stays off until a FastRqstRspns exit or the Finally block turns it on
            ' again, so a failed read that returns before TimerReArm is set leaves it disabled.
            PollingTimer.Enabled = False
            Cnt0 = 0
            i = 0
            Dim RefVar As Double = 0

            Dim RdVar As Int32 = 0
            ' Array assignment copies the reference, so TempValInt32Tbl and RDScdSequnce are the
            ' same table: entries 0, 1, 3, 5 and 6 are used through one name and 8, 9 and 10
            ' through the other.
            TempValInt32Tbl = RDScdSequnce
            SetMBVars(TempValInt32Tbl, 0)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then

                ' RegWrdSize gives each of the 115 entries its layout, and i walks MBRdRegBuf by
                ' one or two words to match. Code 1 is unsigned 16-bit, 129 is signed 16-bit, 2 is
                ' unsigned 32-bit and 130 is signed 32-bit, each with the low word first. With
                ' codes 1, 2 and 129, the entries read words 0, 1–2 and 3. An entry with any other
                ' code is left unwritten and does not advance i.
                For Cnt0 = 0 To 114
                    ' Repeated throughout the function: when a fast request is pending, re-arm the
                    ' timer and return 250 at once, leaving the rest of this poll undone.
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If
                    If RegWrdSize(Cnt0) = 1 Then '------------------------------------------------ Uint16 
                        ScdRdBuffer(Cnt0) = MBRdRegBuf(i)
                        i += 1
                    ElseIf RegWrdSize(Cnt0) = 129 Then                 '---UINT with sign----- 
                        RdVar = MBRdRegBuf(i)
                        ' Two's complement for one word: 0xFFFE gives 65534 − 65536 = −2.
                        If (RdVar And &H8000) <> 0 Then RdVar -= &H10000
                        ScdRdBuffer(Cnt0) = RdVar
                        i += 1
                    ElseIf RegWrdSize(Cnt0) = 2 Then                  '---- Double Words Unsigned
                        Temp32 = MBRdRegBuf(i + 1)
                        ' The high word comes from i+1 and the low word from i. For example, words
                        ' 0x0002 then 0x0001 give 0x00010002 = 65538.
                        Temp32 = (Temp32 << 16) + MBRdRegBuf(i)
                        ScdRdBuffer(Cnt0) = Temp32
                        i += 2
                    ElseIf RegWrdSize(Cnt0) = 130 Then                '---- Double Words signed 

                        ' Int64 holds the full unsigned 32-bit value before the sign test. 0xFFFF
                        ' in both words gives 4294967295, and subtracting 2^32 yields −1.
                        Dim TempSigndvar As Int64
                        TempSigndvar = MBRdRegBuf(i + 1)
                        TempSigndvar = (TempSigndvar << 16) + MBRdRegBuf(i)

                        If (TempSigndvar And &H80000000) <> 0 Then TempSigndvar -= &H100000000L
                        ScdRdBuffer(Cnt0) = TempSigndvar
                        i += 2
                    End If
                Next

                For Cnt0 = 0 To 68
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If

                    ' In-range values are divided by DivConstVars and formatted with
                    ' ScdValCalcFormat. A raw 2305 with divisor 10 shows as 230.5. Out-of-range
                    ' values show the text held in column 2 of ScdMinMaxVal.
                    If ScdRdBuffer(Cnt0) >= CInt(ScdMinMaxVal(Cnt0, 0)) And ScdRdBuffer(Cnt0) <= CInt(ScdMinMaxVal(Cnt0, 1)) Then
                        RefVar = ScdRdBuffer(Cnt0) / DivConstVars(Cnt0)
                        CalcShdLbl(Cnt0).Text = String.Format(ScdValCalcFormat(Cnt0), RefVar)
                    Else
                        CalcShdLbl(Cnt0).Text = ScdMinMaxVal(Cnt0, 2)
                    End If
                Next

                For Cnt0 = 69 To 81
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If

                    ' Entries 69–81 also treat the raw value 0x7FFF (32767) as out of range,
                    ' showing the column 2 text even when it lies within the min/max limits.
                    If (ScdRdBuffer(Cnt0) >= CInt(ScdMinMaxVal(Cnt0, 0))) And ((ScdRdBuffer(Cnt0) <= CInt(ScdMinMaxVal(Cnt0, 1))) And Not (ScdRdBuffer(Cnt0) = &H7FFF)) Then
                        RefVar = ScdRdBuffer(Cnt0) / DivConstVars(Cnt0)
                        CalcShdLbl(Cnt0).Text = String.Format(ScdValCalcFormat(Cnt0), RefVar)
                    Else
                        CalcShdLbl(Cnt0).Text = ScdMinMaxVal(Cnt0, 2)
                    End If
                Next

                For Cnt0 = 82 To 114
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If
                    If ScdRdBuffer(Cnt0) >= CInt(ScdMinMaxVal(Cnt0, 0)) And ScdRdBuffer(Cnt0) <= CInt(ScdMinMaxVal(Cnt0, 1)) Then
                        RefVar = ScdRdBuffer(Cnt0) / DivConstVars(Cnt0)
                        CalcShdLbl(Cnt0).Text = String.Format(ScdValCalcFormat(Cnt0), RefVar)
                    Else
                        CalcShdLbl(Cnt0).Text = ScdMinMaxVal(Cnt0, 2)
                    End If
                Next
                ' Called only after all 115 entry labels have been refreshed.
                SetCalcAnLbl()

                SetCalcOtherUnit()
                ' Entry 114 holds the channel index on the device. When HarmChnChck is set, a
                ' differing index within 0..HarmChnIxMax is adopted and selected in the combo box.
                ' Setting SelectedIndex to a new value raises the combo box's change event.
                HarmChnIxOnDev = ScdRdBuffer(114)
                If HarmChnChck = True Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then

                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If


                '-------------------------- Sets Quick Loadable channel basic info -----------------


                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    ' The same range test guards the HarmLableStr lookup, so an out-of-range index
                    ' leaves the label and chart title unchanged.
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") + " : " + HarmLableStr(ScdRdBuffer(114))

                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If

                For Cnt0 = 0 To DigINNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If
                    ' Each input takes two bits of entry 89: input n reads bits 2n and 2n+1,
                    ' giving 0–3. With entry 89 = 0b1001, input 0 is 1 and input 1 is 2.
                    DigINSts(Cnt0) = (ScdRdBuffer(89) >> (Cnt0 * 2)) And &H3    '---------> FeedBack Inp Adr
                Next
                SetDigINLbl(1)
                DrwThdChart()

            Else
                GetScadaData = ReadSts : Exit Function
            End If

            ' On success the first two words fill DigINSts(12) through DigINSts(43), one bit per
            ' input, low bit first. Word 0 = 0x0005 sets DigINSts(12) = 1, DigINSts(13) = 0 and
            ' DigINSts(14) = 1. On failure nothing here changes and the poll goes on.
            SetMBVars(RDExternalIO, 0)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                DigIN_ScadaData_Initialized_state = True

                Dim TempHstry2DayInp As UInt16 = ((MBRdRegBuf(0)))
                Dim TempHstryDayInp As UInt16 = ((MBRdRegBuf(1)))

                Dim SetDoBit As UInt16 = 1
                Dim setDoCnt As UInt16 = 0
                Dim DirtSetInCnt As UInt16 = 12
                For d As Int16 = 0 To 15

                    ' Masking d with &HF keeps the shift within 0–15, so setDoCnt is the single
                    ' bit d of the word.
                    setDoCnt = (SetDoBit << (d And &HF))

                    If (TempHstry2DayInp And setDoCnt) > 0 Then
                        DigINSts(DirtSetInCnt) = 1
                    Else
                        DigINSts(DirtSetInCnt) = 0
                    End If

                    DirtSetInCnt += 1
                Next

                setDoCnt = 0
                For d As Int16 = 0 To 15
                    setDoCnt = (SetDoBit << (d And &HF))

                    If (TempHstryDayInp And setDoCnt) > 0 Then
                        DigINSts(DirtSetInCnt) = 1
                    Else
                        DigINSts(DirtSetInCnt) = 0
                    End If
                    DirtSetInCnt += 1
                Next
                SetDigINLbl(1)
            End If

            ' Word 0 gives 8 bits to DigOUTSts 0–7, word 1 gives 16 bits to 8–23 and word 2 gives
            ' 16 bits to 24–39. The later decode of entry 216 rewrites DigOUTSts from index 0, so
            ' below DigOUTNo the entry 216 bits are what remain.
            SetMBVars(RDExternalIO, 1)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                DigOut_ScadaData_Initialized_state = True
                Dim TempHstry2DayOut As UInt16 = ((MBRdRegBuf(0)))
                Dim TempHstryDayOut As UInt16 = ((MBRdRegBuf(1))) ' history of remote digital
                Dim TestingDayout As UInt16 = ((MBRdRegBuf(2)))

                Dim SetDoBit1 As UInt16 = 1
                Dim setDoCnt1 As UInt16 = 0
                Dim DirtSetInCnt1 As UInt16 = 0

                For d As Int16 = 0 To 7
                    setDoCnt1 = (SetDoBit1 << (d And &HF))

                    If (TempHstry2DayOut And setDoCnt1) > 0 Then
                        DigOUTSts(DirtSetInCnt1) = 1
                    Else
                        DigOUTSts(DirtSetInCnt1) = 0
                    End If

                    DirtSetInCnt1 += 1
                Next

                For d As Int16 = 0 To 15
                    setDoCnt1 = (SetDoBit1 << (d And &HF))

                    If (TempHstryDayOut And setDoCnt1) > 0 Then
                        DigOUTSts(DirtSetInCnt1) = 1
                    Else
                        DigOUTSts(DirtSetInCnt1) = 0
                    End If

                    DirtSetInCnt1 += 1
                Next

                setDoCnt1 = 0
                For d As Int16 = 0 To 15
                    setDoCnt1 = (SetDoBit1 << (d And &HF))

                    If (TestingDayout And setDoCnt1) > 0 Then
                        DigOUTSts(DirtSetInCnt1) = 1
                    Else
                        DigOUTSts(DirtSetInCnt1) = 0
                    End If

                    DirtSetInCnt1 += 1
                Next
            End If

            ' Outside the If, so the output labels are refreshed even when the external IO read
            ' failed.
            SetDigOUTLbl(1)

            ' Entry 1 of the table returns 96 words, copied one-to-one and unsigned into
            ' ScdRdBuffer 115–210. The alarm loops below use three 16-word groups starting at
            ' entries 115, 131 and 147.
            SetMBVars(TempValInt32Tbl, 1)
            ReadSts = Glb_ReadHoldingRegister()

            If ReadSts = 1 Then
                TempValPst1 = 0
                TempValPst2 = 0
                TempValPst5 = 0
                Temp32 = 0
                i = 0

                For Cnt0 = 115 To 210
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If
                    ScdRdBuffer(Cnt0) = MBRdRegBuf(i)
                    i += 1
                Next


                ' Cleared first so each label lists only the bits set in this poll.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                AlarmTmpStr = ""

                ' The first three words of each group cover bits 0–43 only: all of words 0 and 1
                ' plus bits 0–11 of word 2. Their text comes from FindScadaInputAlarm with that
                ' bit number, for example bit 3 of entry 116 gives 19. These alarms are counted
                ' but not entered in AlarmIxTbl.
                For Temp32 = 0 To 2

                    For Cnt0 = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                            PollingTimer.Enabled = True
                            GetScadaData = 250 : Exit Function
                        End If


                        If (Cnt0 + (Temp32 * 16)) < 44 Then
                            AlarmStatus = (ScdRdBuffer(115 + Temp32) >> Cnt0) And &H1

                            If AlarmStatus = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + FindScadaInputAlarm(((Temp32 * 16) + Cnt0)) + vbNewLine

                                TempValPst1 += 1

                            End If


                            AlarmStatus = (ScdRdBuffer(131 + Temp32) >> Cnt0) And &H1
                            If AlarmStatus = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + FindScadaInputAlarm(((Temp32 * 16) + Cnt0)) + vbNewLine
                                TempValPst2 += 1

                            End If

                            AlarmStatus = (ScdRdBuffer(147 + Temp32) >> Cnt0) And &H1
                            If AlarmStatus = 1 Then

                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + FindScadaInputAlarm(((Temp32 * 16) + Cnt0)) + vbNewLine
                                TempValPst5 += 1


                            End If


                        End If

                    Next
                Next

                ' Words 3–15 of each group use 1-based numbers, Temp32*16 + Cnt0 + 1, stored in
                ' AlarmIxTbl and looked up in AlarmDefStr at number − 1. Bit 2 of entry 118 gives
                ' 51 and AlarmDefStr(50). Since the counters carry over from the first pass, these
                ' entries start after that pass's count.
                For Temp32 = 3 To 15
                    For Cnt0 = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                            PollingTimer.Enabled = True
                            GetScadaData = 250 : Exit Function
                        End If
                        AlarmStatus = (ScdRdBuffer(115 + Temp32) >> Cnt0) And &H1
                        If AlarmStatus = 1 Then

                            AlarmIxTbl(0, TempValPst1) = ((Temp32 * 16) + Cnt0 + 1)
                            AlarmTmpStr = AlarmDefStr(AlarmIxTbl(0, TempValPst1) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + AlarmTmpStr + vbNewLine
                            TempValPst1 += 1

                        End If

                        AlarmStatus = (ScdRdBuffer(131 + Temp32) >> Cnt0) And &H1
                        If AlarmStatus = 1 Then

                            AlarmIxTbl(1, TempValPst2) = ((Temp32 * 16) + Cnt0 + 1)
                            AlarmTmpStr = AlarmDefStr(AlarmIxTbl(1, TempValPst2) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + AlarmTmpStr + vbNewLine

                            TempValPst2 += 1

                        End If

                        AlarmStatus = (ScdRdBuffer(147 + Temp32) >> Cnt0) And &H1
                        If AlarmStatus = 1 Then
                            AlarmIxTbl(2, TempValPst5) = ((Temp32 * 16) + Cnt0 + 1)
                            AlarmTmpStr = AlarmDefStr(AlarmIxTbl(2, TempValPst5) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + AlarmTmpStr + vbNewLine
                            TempValPst5 += 1

                        End If

                    Next

                Next


            Else
                GetScadaData = ReadSts : Exit Function
            End If

            ' Entry 3 returns 9 words for ScdRdBuffer 212–220. Entry 216 then supplies one bit per
            ' digital output, bit n for output n.
            SetMBVars(TempValInt32Tbl, 3)
            ReadSts = Glb_ReadHoldingRegister()

            If ReadSts = 1 Then
                i = 0

                For Cnt0 = 212 To 220
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If

                    ScdRdBuffer(Cnt0) = MBRdRegBuf(i)
                    i += 1
                Next

                For Cnt0 = 0 To DigOUTNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If
                    DigOUTSts(Cnt0) = (ScdRdBuffer(216) >> (Cnt0)) And &H1
                Next
                SetDigOUTLbl(1)
            Else
                GetScadaData = ReadSts : Exit Function
            End If

            ' When scope data is enabled, entry 5 returns 100 words decoded as sign and magnitude
            ' rather than two's complement. Bit 15 is the sign and bits 0–14 the size, so 0x8005
            ' becomes −5, not −32763.
            If ScopeDataEnable = True Then
                '------------------------------- Read Scope Data
                SetMBVars(TempValInt32Tbl, 5)
                ReadSts = Glb_ReadHoldingRegister()

                If ReadSts = 1 Then

                    For Cnt0 = 0 To 99
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                            PollingTimer.Enabled = True
                            GetScadaData = 250 : Exit Function
                        End If
                        If (MBRdRegBuf(Cnt0) And &H8000) <> 0 Then
                            ScopeData(Cnt0) = -1 * (MBRdRegBuf(Cnt0) And &H7FFF)
                        Else
                            ScopeData(Cnt0) = MBRdRegBuf(Cnt0)
                        End If

                    Next
                    DrwScpChart()
                Else
                    GetScadaData = ReadSts : Exit Function
                End If
            End If

            '------------------------------- Counters -------------------
            SetMBVars(TempValInt32Tbl, 6)
            ' Entry 6 returns 30 words for counters 0–14, two per counter with the low word first.
            ' Words 0x0010 and 0x0001 give 65552 before DivConstCntrVars scaling. A disabled label
            ' shows "-----" whatever the value.
            ReadSts = Glb_ReadHoldingRegister()

            If ReadSts = 1 Then

                For Cnt0 = 0 To 14
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                        PollingTimer.Enabled = True
                        GetScadaData = 250 : Exit Function
                    End If
                    CounterData(Cnt0) = (CLng(MBRdRegBuf(((Cnt0) * 2) + 1)) << 16) + MBRdRegBuf((Cnt0) * 2)
                    RefVar = CounterData(Cnt0) / DivConstCntrVars(Cnt0)
                    If CounterShdLbl(Cnt0).Enabled = True Then
                        CounterShdLbl(Cnt0).Text = String.Format(ScdCntrValCalcFormat(Cnt0), RefVar)
                    Else
                        CounterShdLbl(Cnt0).Text = "-----"
                    End If
                Next
            Else
                GetScadaData = ReadSts : Exit Function
            End If

            ' Counters 15–19 come from entry 8 in the same two-word layout. Unlike the other
            ' loops, this one does not check FastRqstRspns.
            SetMBVars(RDScdSequnce, 8)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                For Cnt0 = 0 To 4
                    CounterData(Cnt0 + 15) = (CLng(MBRdRegBuf(((Cnt0) * 2) + 1)) << 16) + MBRdRegBuf((Cnt0) * 2)
                    RefVar = CounterData(Cnt0 + 15) / DivConstCntrVars(Cnt0 + 15)
                    If CounterShdLbl(Cnt0 + 15).Enabled = True Then
                        CounterShdLbl(Cnt0 + 15).Text = String.Format(ScdCntrValCalcFormat(Cnt0 + 15), RefVar)
                    Else
                        CounterShdLbl(Cnt0 + 15).Text = "-----"
                    End If
                Next
            Else
                GetScadaData = ReadSts : Exit Function
            End If

            ' Counter 20 is only scaled and shown here. It is not stored in CounterData.
            SetMBVars(RDScdSequnce, 9)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then

                Dim tempCounter20 As Long = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                Dim tempCounter20_floatVal As Double = tempCounter20 / DivConstCntrVars(20)
                If CounterShdLbl(20).Enabled = True Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), tempCounter20_floatVal)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If

            Else
                GetScadaData = ReadSts : Exit Function
            End If

            ' The value from entry 10 goes to label 21 but uses counter 20's divisor and format.
            SetMBVars(RDScdSequnce, 10)
            '-----------------counter 21 created for counter 20's second page -----------
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then

                Dim tempCounter20 As Long = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                Dim tempCounter20_floatVal As Double = tempCounter20 / DivConstCntrVars(20)
                If CounterShdLbl(21).Enabled = True Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), tempCounter20_floatVal)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If

            Else
                GetScadaData = ReadSts : Exit Function
            End If


            '******************************User Programming**********************************

            SetUsrPgLbl()

            '************************************************************************************

            If LcdRdDataEnb = True Then
                ' The LCD and LED reads are optional. A failed read only skips drawing or the LED
                ' update and does not end the poll.
                SetGnrlPgLbl()
                SetMBVars(10648, 64, 8)
                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    '---------------------------- Draws The LCD Pic 
                    DrawLcdPic()
                End If
                ' The four words are copied as they are into DevLedBytSts before SetLedStatus
                ' runs.
                SetMBVars(11160, 4, 1)
                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    For Cnt0 = 0 To 3
                        DevLedBytSts(Cnt0) = MBRdRegBuf(Cnt0)
                    Next
                    SetLedStatus()

                End If

            End If

            UserOutputs_ReadFromDevice()

            ' The timer is re-armed once the synchroscope and regulator reads below have finished.
            PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
            ' From here on every exit, including a failed read or an exception, re-enables the
            ' timer in the Finally block with the interval just set.
            TimerReArm = True

            ' The text is compared in both decimal-separator forms. When it reads zero the
            ' synchroscope reads are skipped and their values show "---".
            If Lbl_Mains_Val_V_L1N.Text = "0.0 V" Or Lbl_Mains_Val_V_L1N.Text = "0,0 V" Then
                Lbl_SynchroscopeDeltaVValue.Text = "---"
                Lbl_SynchroscopeDeltaFValue.Text = "---"
                Lbl_SynchroscopeDeltaPhaseValue.Text = "---"
            Else
                ' Three limits used by the checks below: the first word divided by 10 (5 gives
                ' 0.5), then the second and third words as they are.
                SetMBVars(1445, 3, 1)

                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    MaxFrDiff = (MBRdRegBuf(0) / 10)
                    MaxVltDiff = MBRdRegBuf(1)
                    MaxAngDiff = MBRdRegBuf(2)
                Else
                    GetScadaData = ReadSts : Exit Function
                End If
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                    PollingTimer.Enabled = True
                    GetScadaData = 250 : Exit Function
                End If
                Dim ScdSynchrosStsVar As Byte = 0
                SetMBVars(1528, 1, 1)
                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    ' Bit 8 of this word chooses which of the two register pairs supplies the two
                    ' voltages read next.
                    ScdSynchrosStsVar = (MBRdRegBuf(0) >> 8) And &H1
                Else
                    GetScadaData = ReadSts : Exit Function
                End If

                If ScdSynchrosStsVar = 0 Then
                    SetMBVars(10246, 1, 1)

                Else
                    SetMBVars(10258, 1, 1)
                End If


                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    ' Convert.ToUInt16 rounds the decimal quotient to the nearest integer, with
                    ' ties to even: 2305 becomes 230.5 and then 230, while 2315 becomes 231.5 and
                    ' then 232.
                    GenVoltL1Nval = Convert.ToUInt16(MBRdRegBuf(0) / 10D)
                Else
                    GetScadaData = ReadSts : Exit Function
                End If

                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                    PollingTimer.Enabled = True
                    GetScadaData = 250 : Exit Function
                End If

                If ScdSynchrosStsVar = 0 Then
                    SetMBVars(10240, 1, 1)
                Else
                    SetMBVars(10252, 1, 1)
                End If

                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    MainVoltL1Nval = Convert.ToUInt16(MBRdRegBuf(0) / 10D)
                Else
                    GetScadaData = ReadSts : Exit Function
                End If

                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                    PollingTimer.Enabled = True
                    GetScadaData = 250 : Exit Function
                End If

                ' The difference is shown signed, but the check compares its absolute value:
                ' generator 231 and mains 229 show "2" and pass when MaxVltDiff is at least 2.
                Lbl_SynchroscopeDeltaVValue.Text = (CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)).ToString()

                If MaxVltDiff >= Math.Abs(CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)) Then
                    Lbl_SynchroscopeDeltaVChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaVChck.Text = "---"
                End If

                SetMBVars(10339, 1, 1)
                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    Dim TempValFreGen As Integer = 0
                    ' Words above 0x8000 are made negative by subtracting 65536, while exactly
                    ' 0x8000 stays +32768. Dividing by 10D and storing in an Integer rounds, and
                    ' then the value is divided by 10 again: 5003 gives 500.3, then 500, then 50.
                    If MBRdRegBuf(0) > &H8000 Then
                        TempValFreGen = (MBRdRegBuf(0) - 65536) / 10D
                        GenFreqval = (TempValFreGen / 10)

                    Else
                        TempValFreGen = (MBRdRegBuf(0)) / 10D
                        GenFreqval = (TempValFreGen / 10)

                    End If

                Else
                    GetScadaData = ReadSts : Exit Function
                End If

                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                    PollingTimer.Enabled = True
                    GetScadaData = 250 : Exit Function
                End If

                SetMBVars(10338, 1, 1)

                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    Dim tmpValFrMain As Integer = 0
                    If MBRdRegBuf(0) > &H8000 Then
                        tmpValFrMain = (MBRdRegBuf(0) - 65536) / 10D
                        MainFreqval = (tmpValFrMain / 10)
                    Else
                        tmpValFrMain = (MBRdRegBuf(0)) / 10D
                        MainFreqval = (tmpValFrMain / 10)
                    End If
                Else
                    GetScadaData = ReadSts : Exit Function
                End If

                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                    PollingTimer.Enabled = True
                    GetScadaData = 250 : Exit Function
                End If

                ' Unlike the voltage difference, the frequency difference is shown as an absolute
                ' value.
                Lbl_SynchroscopeDeltaFValue.Text = Math.Abs(GenFreqval - MainFreqval).ToString()

                If MaxFrDiff >= Math.Abs(GenFreqval - MainFreqval) Then
                    Lbl_SynchroscopeDeltaFChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaFChck.Text = "---"
                End If
                SetMBVars(10336, 1, 1)
                ReadSts = Glb_ReadHoldingRegister()
                If ReadSts <> 1 Then GetScadaData = ReadSts : Exit Function
                ' (65536 − w) × −1 equals w − 65536, so 0xFFF6 (65526) gives −10.
                If MBRdRegBuf(0) > &H8000 Then
                    MainPhaseval = ((65536 - MBRdRegBuf(0)) * -1)
                Else
                    MainPhaseval = MBRdRegBuf(0)
                End If
                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                    PollingTimer.Enabled = True
                    GetScadaData = 250 : Exit Function
                End If

                AquaGaugeDeltaPhase.Value = MainPhaseval
                Lbl_SynchroscopeDeltaPhaseValue.Text = MainPhaseval.ToString()

                ' The check compares the size of the phase only, so −10 and +10 pass or fail
                ' alike.
                If MaxAngDiff >= Math.Abs(MainPhaseval) Then
                    Lbl_SynchroscopeDeltaPhaseChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaPhaseChck.Text = "---"
                End If

            End If

            '----------------------- FreqOffset-------------
            Dim FreqOffsetValue As Int16 = 50
            ' The default of 50 is used only until this read succeeds. The word divided by 10 is
            ' rounded into an Int16, so 500 gives 50.
            SetMBVars(1437, 1, 1)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                FreqOffsetValue = (MBRdRegBuf(0)) / 10D
            Else : GetScadaData = ReadSts : Exit Function
            End If

            Dim FrizeSpeedCorr As Int16 = 0
            SetMBVars(11377, 1, 1)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                If MBRdRegBuf(0) > &H8000 Then
                    ' The correction word is signed and divided by 10, and half of it is added to
                    ' the offset. With offset 50 and word 0xFF9C (−100, giving −10), the result is
                    ' 50 + (−5) = 45.
                    FrizeSpeedCorr = (MBRdRegBuf(0) - 65536) / 10D
                    SpeedCorrPercentval = (FreqOffsetValue + (FrizeSpeedCorr / 2D))

                Else
                    FrizeSpeedCorr = (MBRdRegBuf(0)) / 10D
                    SpeedCorrPercentval = (FreqOffsetValue + (FrizeSpeedCorr / 2D))

                End If
            Else : GetScadaData = ReadSts : Exit Function
            End If

            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                PollingTimer.Enabled = True
                GetScadaData = 250 : Exit Function
            End If
            ' ProgressBar.Value throws when outside Minimum..Maximum. The catch then returns 0,
            ' and because TimerReArm is already set the timer still restarts.
            prgBrSynchroscopeGov.Value = SpeedCorrPercentval
            Lbl_SynchroscopeGovValue.Text = SpeedCorrPercentval.ToString()

            Dim VoltOffsetValue As Int16 = 50
            SetMBVars(1441, 1, 1)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                VoltOffsetValue = (MBRdRegBuf(0)) / 10D
            Else : GetScadaData = ReadSts : Exit Function
            End If


            Dim VoltCorrFrize As Int16 = 0
            SetMBVars(11378, 1, 1)
            ReadSts = Glb_ReadHoldingRegister()
            If ReadSts = 1 Then
                If MBRdRegBuf(0) > &H8000 Then
                    VoltCorrFrize = (MBRdRegBuf(0) - 65536) / 10D
                    ' The voltage side subtracts half the correction instead of adding it: with
                    ' offset 50 and correction −10, the result is 50 − (−5) = 55.
                    VoltCorrPercentval = (VoltOffsetValue - (VoltCorrFrize / 2D))

                Else
                    VoltCorrFrize = (MBRdRegBuf(0)) / 10D
                    VoltCorrPercentval = (VoltOffsetValue - (VoltCorrFrize / 2D))

                End If
            Else : GetScadaData = ReadSts : Exit Function
            End If

            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(TempInt64)
                PollingTimer.Enabled = True
                GetScadaData = 250 : Exit Function
            End If
            prgBrSynchroscopeAvr.Value = VoltCorrPercentval
            Lbl_SynchroscopeAvrValue.Text = VoltCorrPercentval.ToString()


            ' Every earlier failure has already returned, so ReadSts here is 1 from the last read.
            GetScadaData = ReadSts

        Catch ex As Exception
            ' Any exception gives 0. The timer comes back on only if the exception came after it
            ' was re-armed.
            GetScadaData = 0
        Finally
            ' Finally runs on every exit, including the Exit Function paths. Before TimerReArm is
            ' set only the FastRqstRspns exits, which enable the timer themselves, leave it
            ' running.
            If TimerReArm Then
                PollingTimer.Enabled = True
            End If
        End Try

    End Function

#End Region

End Class
End Namespace
