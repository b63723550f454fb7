' Polls a device over Modbus, reading holding-register blocks one after another and decoding them
' into scaled value labels, digital input and output states, alarm lists, scope and harmonic
' charts, and counters. GetScadaData runs the cycle: for each block it calls SetMBVars to pick the
' registers, then Glb_ReadHoldingRegister to fill MBRdRegBuf, which is decoded into ScdRdBuffer or
' into the arrays the labels read from. CalcPollTmrInterval sets the timer interval at the end of
' a cycle so that each full cycle stays close to MBPollTimeVar milliseconds. GetDevCommCnfg
' unlocks configuration reading and loads the device's communication settings into the
' configuration controls.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one of four things: the result of the last read it performed; 250 when FastRqstRspns
    ''' interrupts the cycle; the failing code when one of the aborting reads fails; or 0 on an
    ''' exception. Reads of external I/O, output bits and the LCD data do not abort the cycle when
    ''' they fail. Only the early 250 exits and the normal end re-enable PollingTimer, so after a
    ''' failure return or an exception the timer stays disabled.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim MBRes As Byte
        Dim RdIX As Integer
        Dim KIX As Integer
        Dim cnst2dArray(,) As Integer
        Dim TmeStart As Int64
        Dim OutVar As Double
        Dim IntIX As Integer
        Dim CalRng As Integer
        Dim InpWrd As UInt16
        Dim InpSts As UInt16
        Dim InpIX As UInt16
        Dim DigiIgnIX As UInt16
        Dim DigiIgnSts As UInt16
        Dim AlarmFlgText As String
        Dim InpDwrd As UInt16
        Dim AlrmCnt As Integer
        Dim AlrmSDCnt As Byte
        Dim AlrmLDCnt As Byte
        Dim AlrmWACnt As Byte
        Dim TempLong As Int64
        Dim TempSng As Double
        Dim TempLong1 As Int64
        Dim TempSng1 As Double
        Dim ex As Exception

        Try
            MBRes = 0
            ' Start time in ticks, so CalcPollTmrInterval can subtract the time this cycle took
            ' from the target period.
            TmeStart = Now.Ticks
            ' Stops the timer for the whole cycle. Every exit that re-arms it uses an interval
            ' recomputed from TmeStart.
            Me.PollingTimer.Enabled = False

            RdIX = 0
            KIX = 0
            OutVar = 0
            IntIX = 0
            ' The same sequence table is reused for several blocks. The second SetMBVars argument
            ' selects which entry the next read covers.
            cnst2dArray = ModBusRam.RDScdSequnce

            SetMBVars(cnst2dArray, 0)
            MBRes = Glb_ReadHoldingRegister()
            If MBRes = MBFunctionRes.SuccessOpr Then
                RdIX = OpndStIX00
                While RdIX <= OpndStIX00_End
                    ' Pattern repeated in every long loop: when a fast request is pending, the
                    ' cycle is abandoned mid-way with 250 after the timer is re-armed. Any values
                    ' already decoded are kept, and the rest keep the previous cycle's contents.
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    ' RdIX steps one ScdRdBuffer slot per value, but KIX steps one or two Modbus
                    ' words depending on RegWrdSize, so the two indexes drift apart after the
                    ' first 32-bit value. A size matching no branch advances neither the buffer
                    ' word nor the slot's content.
                    If ModBusRam.RegWrdSize(RdIX) = MBRegDwrd.Wrd16Bit Then
                        ScdRdBuffer(RdIX) = MBRdRegBuf(KIX)
                        KIX += 1
                    ElseIf ModBusRam.RegWrdSize(RdIX) = MBRegDwrd.S_Wrd16Bit Then
                        IntIX = MBRdRegBuf(KIX)
                        ' Sign-extends a 16-bit word. For example, 0xFFFE (65534) becomes 65534 -
                        ' 65536 = -2.
                        If (IntIX And &H8000) Then IntIX = IntIX - &H10000
                        ScdRdBuffer(RdIX) = IntIX
                        KIX += 1
                    ElseIf ModBusRam.RegWrdSize(RdIX) = MBRegDwrd.Dwrd32Bit Then
                        ' 32-bit values arrive low word first: the word at KIX is the low half and
                        ' KIX+1 is the high half. Low 0x0001 with high 0x0002 gives 0x00020001 =
                        ' 131073.
                        CalRng = MBRdRegBuf(KIX + 1)
                        CalRng = (CalRng << 16) + MBRdRegBuf(KIX)
                        ScdRdBuffer(RdIX) = CalRng
                        KIX += 2
                    ElseIf ModBusRam.RegWrdSize(RdIX) = MBRegDwrd.S_Dwrd32Bit Then
                        ' Built in an Int64 so the unsigned 32-bit value fits before the sign
                        ' adjustment. For example, 0xFFFFFFFF becomes 4294967295 - 4294967296 =
                        ' -1.
                        TempLong = MBRdRegBuf(KIX + 1)
                        TempLong = (TempLong << 16) + MBRdRegBuf(KIX)
                        If (TempLong And &H80000000) Then TempLong = TempLong - &H100000000L
                        ScdRdBuffer(RdIX) = TempLong
                        KIX += 2
                    End If

                    RdIX += 1
                End While

                ' Display is split into three ranges, 00..68, 69..81 and 82.._End. Only the middle
                ' range also rejects the value 32767.
                RdIX = OpndStIX00

                While RdIX <= OpndStIX68
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    ' Columns 0 and 1 of ScdMinMaxVal are the accepted minimum and maximum. An
                    ' in-range raw value is divided by its DivConstVars entry and formatted, so
                    ' raw 2305 with divisor 10 becomes 230.5. Out-of-range values show the column
                    ' 2 text instead.
                    If ScdRdBuffer(RdIX) >= CInt(ModBusRam.ScdMinMaxVal(RdIX, 0)) And ScdRdBuffer(RdIX) <= CInt(ModBusRam.ScdMinMaxVal(RdIX, 1)) Then
                        OutVar = (ScdRdBuffer(RdIX)) / ModBusRam.DivConstVars(RdIX)
                        CalcShdLbl(RdIX).Text = String.Format(ModBusRam.ScdValCalcFormat(RdIX), OutVar)
                    Else
                        CalcShdLbl(RdIX).Text = ModBusRam.ScdMinMaxVal(RdIX, 2)
                    End If

                    RdIX += 1
                End While

                RdIX = OpndStIX69

                While RdIX <= OpndStIX81
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    ' Same range rule, but 32767 is also treated as out of range here, so it shows
                    ' the column 2 text even when it lies between the limits.
                    If ScdRdBuffer(RdIX) >= CInt(ModBusRam.ScdMinMaxVal(RdIX, 0)) And (ScdRdBuffer(RdIX) <= CInt(ModBusRam.ScdMinMaxVal(RdIX, 1)) And ScdRdBuffer(RdIX) <> 32767) Then
                        OutVar = (ScdRdBuffer(RdIX)) / ModBusRam.DivConstVars(RdIX)
                        CalcShdLbl(RdIX).Text = String.Format(ModBusRam.ScdValCalcFormat(RdIX), OutVar)
                    Else
                        CalcShdLbl(RdIX).Text = ModBusRam.ScdMinMaxVal(RdIX, 2)
                    End If

                    RdIX += 1
                End While

                RdIX = OpndStIX82

                While RdIX <= OpndStIX_End
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    If ScdRdBuffer(RdIX) >= CInt(ModBusRam.ScdMinMaxVal(RdIX, 0)) And ScdRdBuffer(RdIX) <= CInt(ModBusRam.ScdMinMaxVal(RdIX, 1)) Then
                        OutVar = (ScdRdBuffer(RdIX)) / ModBusRam.DivConstVars(RdIX)
                        CalcShdLbl(RdIX).Text = String.Format(ModBusRam.ScdValCalcFormat(RdIX), OutVar)
                    Else
                        CalcShdLbl(RdIX).Text = ModBusRam.ScdMinMaxVal(RdIX, 2)
                    End If

                    RdIX += 1
                End While
                SetCalcAnLbl()
                SetCalcOtherUnit()

                ' The last operand slot carries the device's harmonic channel index. When
                ' HarmChnChck is set and the index differs but lies in 0..HarmChnIxMax, the local
                ' selection and combo box follow the device.
                HarmChnIxOnDev = ScdRdBuffer(OpndStIX_End)
                If HarmChnChck Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If

                ' The range check uses HarmChnIxOnDev, while the caption and chart title are
                ' looked up with the value at OpndStIX114.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = MainControlModule.languageDict.Item("Channel") & " : " & ModBusRam.HarmLableStr(ScdRdBuffer(OpndStIX114))
                    THDChrtTtlStr = ModBusRam.HarmLableStr(ScdRdBuffer(OpndStIX114))
                End If

                'DI/DO Updating here
                For RdIX = 0 To DigINNo - 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    ' Each digital input takes two bits of word 89, giving a state of 0..3. Input
                    ' 2 uses bits 4-5, so a word of 0x0030 gives (0x30 >> 4) And 3 = 3.
                    DigINSts(RdIX) = (ScdRdBuffer(89) >> (RdIX * 2)) And 3
                Next

                SetDigINLbl(1)
                DrwThdChart()
            Else
                Return MBRes
            End If

            ' External input block: two 16-bit words fill DigINSts(8..39) bit by bit, continuing
            ' after the eight inputs decoded above. A failed read leaves those states unchanged
            ' and does not stop the cycle.
            SetMBVars(ModBusRam.RDExternalIO, 0)
            MBRes = Glb_ReadHoldingRegister()

            If MBRes = MBFunctionRes.SuccessOpr Then
                DigIN_ScadaData_Initialized_state = True

                InpWrd = MBRdRegBuf(0)
                InpDwrd = MBRdRegBuf(1)

                InpSts = 1
                InpIX = 0
                DigiIgnIX = 8
                DigiIgnSts = 0

                While DigiIgnSts <= 15

                    ' InpIX is the single-bit mask 1 << bit. DigiIgnIX keeps counting across both
                    ' loops, so bit 0 of the first word lands at index 8, bit 15 at index 23, and
                    ' the second word fills 24..39.
                    InpIX = CType(InpSts << DigiIgnSts, UInt16)

                    If InpWrd And InpIX Then
                        DigINSts(DigiIgnIX) = 1
                    Else
                        DigINSts(DigiIgnIX) = 0
                    End If
                    DigiIgnIX += 1
                    DigiIgnSts += 1
                End While

                DigiIgnSts = 0
                InpIX = 0

                While DigiIgnSts <= 15

                    InpIX = CType(InpSts << DigiIgnSts, UInt16)

                    If InpDwrd And InpIX Then
                        DigINSts(DigiIgnIX) = 1
                    Else
                        DigINSts(DigiIgnIX) = 0
                    End If

                    DigiIgnIX += 1
                    DigiIgnSts += 1
                End While

                SetDigINLbl(1)
            End If

            ' External output block: only the low 8 bits of the first word are used, giving
            ' outputs 0..7. The second word gives 8..23 and the third word gives 24..39.
            SetMBVars(ModBusRam.RDExternalIO, 1)
            MBRes = Glb_ReadHoldingRegister()

            If MBRes = MBFunctionRes.SuccessOpr Then
                DigOut_ScadaData_Initialized_state = True

                InpWrd = MBRdRegBuf(0)
                InpDwrd = MBRdRegBuf(1)
                Dim InpDwrdMid As UInt16 = MBRdRegBuf(2)

                InpSts = 1
                InpIX = 0
                DigiIgnIX = 0
                DigiIgnSts = 0


                While DigiIgnSts <= 7

                    InpIX = CType(InpSts << DigiIgnSts, UInt16)

                    If InpWrd And InpIX Then
                        DigOUTSts(DigiIgnIX) = 1
                    Else
                        DigOUTSts(DigiIgnIX) = 0
                    End If
                    DigiIgnIX += 1
                    DigiIgnSts += 1
                End While


                DigiIgnSts = 0
                While DigiIgnSts <= 15

                    InpIX = CType(InpSts << DigiIgnSts, UInt16)

                    If InpDwrd And InpIX Then
                        DigOUTSts(DigiIgnIX) = 1
                    Else
                        DigOUTSts(DigiIgnIX) = 0
                    End If

                    DigiIgnIX += 1
                    DigiIgnSts += 1
                End While

                InpIX = 0
                DigiIgnSts = 0

                While DigiIgnSts <= 15

                    InpIX = CType(InpSts << DigiIgnSts, UInt16)

                    If InpDwrdMid And InpIX Then
                        DigOUTSts(DigiIgnIX) = 1
                    Else
                        DigOUTSts(DigiIgnIX) = 0
                    End If

                    DigiIgnIX += 1
                    DigiIgnSts += 1

                End While

            End If

            ' Called even when the output read failed, in which case the labels show the states
            ' left from earlier reads.
            SetDigOUTLbl(1)

            ' Alarm block: three groups of 16 words starting at OpndStIX_1_00, _1_16 and _1_32 are
            ' read as shutdown, load-dump and warning flags. Bit b of word w in a group is alarm
            ' number w*16+b.
            SetMBVars(cnst2dArray, 1)
            MBRes = Glb_ReadHoldingRegister()
            If MBRes = MBFunctionRes.SuccessOpr Then

                AlrmSDCnt = 0
                AlrmLDCnt = 0
                AlrmWACnt = 0
                AlrmCnt = 0
                KIX = 0
                RdIX = OpndStIX_1_00

                While RdIX <= OpndStIX_1_95
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    ScdRdBuffer(RdIX) = MBRdRegBuf(KIX)

                    KIX += 1
                    RdIX += 1
                End While
                ' Labels are emptied first so each cycle lists only the alarms currently set.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                AlarmFlgText = ""

                AlrmCnt = 0

                ' Words 0..2 of each group: only alarm numbers below 44 are shown, with text from
                ' FindScadaInputAlarm, and they are not stored in AlarmIxTbl. Word 2 bit 11
                ' (number 43) is shown; word 2 bit 12 (number 44) is skipped.
                While AlrmCnt < 3
                    RdIX = 0

                    While RdIX <= 15
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                            PollingTimer.Enabled = True

                            Return 250
                        End If

                        If (RdIX + (AlrmCnt * 16)) < 44 Then

                            InpSts = ((ScdRdBuffer(OpndStIX_1_00 + AlrmCnt) >> RdIX) And &H1)
                            If InpSts = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm(AlrmCnt * 16 + RdIX) & vbCrLf
                                AlrmSDCnt += 1
                            End If

                            InpSts = ((ScdRdBuffer(OpndStIX_1_16 + AlrmCnt) >> RdIX) And &H1)
                            If InpSts = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm(AlrmCnt * 16 + RdIX) & vbCrLf
                                AlrmLDCnt += 1
                            End If

                            InpSts = ((ScdRdBuffer(OpndStIX_1_32 + AlrmCnt) >> RdIX) And &H1)
                            If InpSts = 1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm(AlrmCnt * 16 + RdIX) & vbCrLf
                                AlrmWACnt += 1
                            End If
                        End If
                        RdIX += 1
                    End While

                    AlrmCnt += 1
                End While

                ' Words 3..15 of each group: the counters carry on from the first pass, so
                ' AlarmIxTbl entries start after the slots used by the low-numbered alarms.
                AlrmCnt = 3

                While AlrmCnt <= 15
                    RdIX = 0

                    While RdIX <= 15
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                            PollingTimer.Enabled = True

                            Return 250
                        End If

                        InpSts = ((ScdRdBuffer(OpndStIX_1_00 + AlrmCnt) >> RdIX) And &H1)
                        If InpSts = 1 Then
                            ' AlarmIxTbl stores a 1-based alarm number and the text index is that
                            ' number minus 1. Word 4 bit 2 stores 4*16+2+1 = 67 and shows
                            ' AlarmDefStr(66).
                            AlarmIxTbl(0, AlrmSDCnt) = (AlrmCnt * 16) + RdIX + 1
                            AlarmFlgText = ModBusRam.AlarmDefStr(AlarmIxTbl(0, AlrmSDCnt) - 1).Trim()

                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & AlarmFlgText & vbCrLf
                            AlrmSDCnt += 1
                        End If

                        InpSts = ((ScdRdBuffer(OpndStIX_1_16 + AlrmCnt) >> RdIX) And &H1)
                        If InpSts = 1 Then
                            AlarmIxTbl(1, AlrmLDCnt) = (AlrmCnt * 16) + RdIX + 1
                            AlarmFlgText = ModBusRam.AlarmDefStr(AlarmIxTbl(1, AlrmLDCnt) - 1).Trim()

                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & AlarmFlgText & vbCrLf
                            AlrmLDCnt += 1
                        End If

                        InpSts = ((ScdRdBuffer(OpndStIX_1_32 + AlrmCnt) >> RdIX) And &H1)
                        If InpSts = 1 Then
                            AlarmIxTbl(2, AlrmWACnt) = (AlrmCnt * 16) + RdIX + 1
                            AlarmFlgText = ModBusRam.AlarmDefStr(AlarmIxTbl(2, AlrmWACnt) - 1).Trim()

                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & AlarmFlgText & vbCrLf
                            AlrmWACnt += 1
                        End If

                        RdIX += 1
                    End While

                    AlrmCnt += 1
                End While
            Else
                Return MBRes
            End If

            ' Entry 3 copies OpndStIX_3_00..08 into ScdRdBuffer. The output states are then taken
            ' one bit each from word 216, overwriting DigOUTSts(0..DigOUTNo-1) set by the external
            ' output read.
            SetMBVars(cnst2dArray, 3)
            MBRes = Glb_ReadHoldingRegister()

            If MBRes = MBFunctionRes.SuccessOpr Then
                KIX = 0
                RdIX = OpndStIX_3_00

                While RdIX <= OpndStIX_3_08
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    ScdRdBuffer(RdIX) = MBRdRegBuf(KIX)

                    KIX += 1
                    RdIX += 1
                End While

                For RdIX = 0 To DigOUTNo - 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    DigOUTSts(RdIX) = (ScdRdBuffer(216) >> RdIX) And &H1
                Next
                SetDigOUTLbl(1)
            Else
                Return MBRes
            End If

            ' Scope samples are read only while ScopeDataEnable is set.
            If ScopeDataEnable Then

                SetMBVars(cnst2dArray, 5)
                MBRes = Glb_ReadHoldingRegister()

                If MBRes = MBFunctionRes.SuccessOpr Then
                    RdIX = 0
                    While RdIX <= 99
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                            PollingTimer.Enabled = True

                            Return 250
                        End If

                        ' The 100 scope words are sign-magnitude, not two's complement: bit 15 is
                        ' the sign and the low 15 bits are the size, so 0x8005 becomes -5.
                        If (MBRdRegBuf(RdIX) And &H8000) Then
                            ScopeData(RdIX) = -1 * (MBRdRegBuf(RdIX) And &H7FFF)
                        Else
                            ScopeData(RdIX) = MBRdRegBuf(RdIX)
                        End If

                        RdIX += 1
                    End While

                    DrwScpChart()

                Else
                    Return MBRes
                End If

            End If

            SetMBVars(cnst2dArray, 6)
            MBRes = Glb_ReadHoldingRegister()

            If MBRes = MBFunctionRes.SuccessOpr Then
                RdIX = 0
                While RdIX <= 14
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
                        PollingTimer.Enabled = True

                        Return 250
                    End If

                    ' Counters 0..14 use two words each, low word first. CLng keeps the 16-bit
                    ' shift from overflowing an Integer, so high word 1 with low word 0 gives
                    ' 65536. Labels that are disabled show "-----" instead of the scaled value.
                    CounterData(RdIX) = ((CLng(MBRdRegBuf(((RdIX * 2) + 1))) << 16) + MBRdRegBuf(RdIX * 2))
                    OutVar = CounterData(RdIX) / ModBusRam.DivConstCntrVars(RdIX)
                    If CounterShdLbl(RdIX).Enabled Then
                        CounterShdLbl(RdIX).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(RdIX), OutVar)
                    Else
                        CounterShdLbl(RdIX).Text = "-----"
                    End If
                    RdIX += 1
                End While
            Else
                Return MBRes
            End If

            ' Counters 15..19 use the same two-word layout from entry 8, at offsets shifted by 15
            ' in CounterData and the divisor and format tables.
            SetMBVars(ModBusRam.RDScdSequnce, 8)
            MBRes = Glb_ReadHoldingRegister()
            If MBRes = MBFunctionRes.SuccessOpr Then
                RdIX = 0
                While RdIX <= (4)
                    CounterData(RdIX + 15) = ((CLng(MBRdRegBuf(((RdIX * 2) + 1))) << 16) + MBRdRegBuf(RdIX * 2))
                    OutVar = CounterData(RdIX + 15) / ModBusRam.DivConstCntrVars(RdIX + 15)
                    If CounterShdLbl(RdIX + 15).Enabled Then
                        CounterShdLbl(RdIX + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(RdIX + 15), OutVar)
                    Else
                        CounterShdLbl(RdIX + 15).Text = "-----"
                    End If

                    RdIX += 1
                End While
            Else
                Return MBRes
            End If

            ' Entry 9 gives the single counter 20, from two words with the low word first.
            SetMBVars(ModBusRam.RDScdSequnce, 9)
            MBRes = Glb_ReadHoldingRegister()
            If MBRes = MBFunctionRes.SuccessOpr Then
                TempLong1 = ((CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0))

                TempSng1 = TempLong1 / ModBusRam.DivConstCntrVars(20)

                If CounterShdLbl(20).Enabled Then
                    CounterShdLbl(20).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), TempSng1)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                Return MBRes
            End If

            ' Entry 10 feeds label 21 but is scaled and formatted with the index-20 divisor and
            ' format entries.
            SetMBVars(ModBusRam.RDScdSequnce, 10)
            MBRes = Glb_ReadHoldingRegister()
            If MBRes = MBFunctionRes.SuccessOpr Then
                TempLong = ((CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0))

                TempSng = TempLong / ModBusRam.DivConstCntrVars(20)

                If CounterShdLbl(21).Enabled Then
                    CounterShdLbl(21).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), TempSng)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                Return MBRes
            End If

            SetUsrPgLbl()

            ' LCD image and LED status use the three-argument SetMBVars form. A failed read here
            ' only skips the drawing or LED update, but it still becomes the return value through
            ' MBRes.
            If LcdRdDataEnb Then

                SetGnrlPgLbl()
                SetMBVars(10648, 64, 8)
                MBRes = Glb_ReadHoldingRegister()
                If MBRes = MBFunctionRes.SuccessOpr Then
                    DrawLcdPic()
                End If

                SetMBVars(11160, 4, 1)
                MBRes = Glb_ReadHoldingRegister()
                If MBRes = MBFunctionRes.SuccessOpr Then
                    RdIX = 0
                    While RdIX <= 3

                        ' Four LED status words are copied to DevLedBytSts before SetLedStatus
                        ' uses them.
                        DevLedBytSts(RdIX) = MBRdRegBuf(RdIX)

                        RdIX += 1
                    End While

                    SetLedStatus()
                End If
            End If

            UserOutputs_ReadFromDevice()

            ' The return value is MBRes from the last read made. That is the LED read when
            ' LcdRdDataEnb is set, otherwise the entry 10 read.
            PollingTimer.Interval = CalcPollTmrInterval(TmeStart)
            PollingTimer.Enabled = True

            ' Get MB Res Val only Here.
            GetScadaData = MBRes
        Catch ex
            ' Any exception gives 0, which callers cannot tell apart from whatever 0 means as a
            ' read result.
            GetScadaData = 0

        End Try
    End Function

    ''' <summary>
    ''' ConTyp 2 returns 1 without any read. Otherwise the configuration must be unlocked first, and
    ''' if the unlock fails its code is returned. Each later read updates its control only on
    ''' success, and the returned code is the last read's result, so a later success hides an
    ''' earlier failure.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte

        Dim MBRes As Byte
        Dim cnst2dArray(,) As Integer

        Try

            If ConTyp = 2 Then
                Return 1
            End If

            MBRes = 0
            cnst2dArray = ModBusRam.RDConfigComm
            MBRes = UnLockDevCnfgRdPassWord()
            If MBRes = MBFunctionRes.SuccessOpr Then
                SetMBVars(cnst2dArray, 0)
                MBRes = Glb_ReadHoldingRegister()
                If MBRes = MBFunctionRes.SuccessOpr Then
                    ' Entry 0 holds the device's Modbus address.
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
                End If

                ' Serial reads entry 1 for the baud selection and bit 7 of entry 3 for RS485
                ' enable. TCP reads entry 2 for the port and bit 8 of the same entry 3 word for
                ' Ethernet enable.
                If ConTyp = ConTypModusSerial Then

                    SetMBVars(cnst2dArray, 1)
                    MBRes = Glb_ReadHoldingRegister()
                    If MBRes = MBFunctionRes.SuccessOpr Then
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBRdRegBuf(0))
                    End If

                    SetMBVars(cnst2dArray, 3)
                    MBRes = Glb_ReadHoldingRegister()
                    If MBRes = MBFunctionRes.SuccessOpr Then
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)
                    End If
                ElseIf ConTyp = ConTypModusTcp Then ' Need to check in case the Eth Enable Button is OFF
                    SetMBVars(cnst2dArray, 2)
                    MBRes = Glb_ReadHoldingRegister()
                    If MBRes = MBFunctionRes.SuccessOpr Then
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))
                    End If

                    SetMBVars(cnst2dArray, 3)
                    MBRes = Glb_ReadHoldingRegister()
                    If MBRes = MBFunctionRes.SuccessOpr Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBRdRegBuf(0), 8)
                    End If

                    ' Need to check in case the Eth Enable Button is OFF (Address 4)

                    SetMBVars(cnst2dArray, 4)
                    MBRes = Glb_ReadHoldingRegister()
                    If MBRes = MBFunctionRes.SuccessOpr Then
                        ' Each register packs two octets with the low byte first: register 0x01C0
                        ' gives octet 1 = 0xC0 = 192 and octet 2 = 0x01 = 1. Words 0-1 hold the IP
                        ' address, 2-3 the gateway and 4-5 the subnet mask.
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, CType(MBRdRegBuf(0) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, CType((MBRdRegBuf(0) >> 8) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, CType(MBRdRegBuf(1) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, CType((MBRdRegBuf(1) >> 8) And &HFF, Byte))

                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, CType(MBRdRegBuf(2) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, CType((MBRdRegBuf(2) >> 8) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, CType(MBRdRegBuf(3) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, CType((MBRdRegBuf(3) >> 8) And &HFF, Byte))

                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, CType(MBRdRegBuf(4) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, CType((MBRdRegBuf(4) >> 8) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, CType(MBRdRegBuf(5) And &HFF, Byte))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, CType((MBRdRegBuf(5) >> 8) And &HFF, Byte))
                    End If

                End If
            End If
            GetDevCommCnfg = MBRes
        Catch ex As Exception
            ' Exceptions give 0, the same fallback used by GetScadaData.
            GetDevCommCnfg = 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the milliseconds left of the MBPollTimeVar period after subtracting the time elapsed
    ''' since tck. The interval never goes below MBPollTimeMin when time is nearly or fully used up.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Int64) As Integer

        Dim TempVar As Integer = MBPollTimeMin
        Dim ElpsCnt As Double
        Dim ex As Exception

        Try
            tck = Now.Ticks - tck
            ' A tick is 100 ns, so dividing by 10000 gives milliseconds.
            ElpsCnt = tck / 10000

            ' With MBPollTimeVar 1000: 350 ms elapsed gives 650; 990 ms elapsed leaves 10, which
            ' is under 20, so MBPollTimeMin is used; 1200 ms elapsed also gives MBPollTimeMin.
            If ElpsCnt > MBPollTimeVar Then
                TempVar = MBPollTimeMin
            ElseIf (MBPollTimeVar - ElpsCnt) < 20 Then
                TempVar = MBPollTimeMin
            Else
                TempVar = CInt(MBPollTimeVar - ElpsCnt)
            End If

            Return TempVar
        Catch ex
            ' On an exception a fixed 1200 ms interval is used.
            Return 1200
        End Try

    End Function

End Class
End Namespace
