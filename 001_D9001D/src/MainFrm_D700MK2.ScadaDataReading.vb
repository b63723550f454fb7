' Polls one device over Modbus holding-register reads and shows the results on the form: analog
' values, digital inputs and outputs, alarm lists, scope samples, counters, an optional LCD image
' and LED states, synchroscope differences, and governor and AVR correction bars. Each block is
' read by SetMBVars followed by Glb_ReadHoldingRegister, and its words are taken from MBRdRegBuf
' before the next read replaces them. The shared ScdRdBuffer is filled by register offset, so
' later blocks and SetUsrPgLbl read values left there by earlier ones. PollingTimer is off for the
' whole pass. FastRqstRspns makes the pass stop early, re-arm the timer and return &HFA.
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits Form


    ''' <summary>
    ''' Returns 1 after a full pass, &amp;HFA when FastRqstRspns stops it early, 0 on an exception,
    ''' or the failing read's status. When a read fails before the timer interval is reset near the
    ''' end, the timer stays disabled.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim RdStatus As Byte
        Dim TimerReArm As Boolean = False
        Try
            Dim VarWordSize As Int32
            Dim Rslt As Int32
            Dim ScdRdValues(,) As Int32
            Dim ReadStsResult As Byte
            Dim RdScdData As Int32
            Dim SignedDualVal As Int64
            Dim VarIX As Int32
            Dim VarCalcVal As Double
            Dim ReadTime As Int64
            Dim AddOfst As Int32
            Dim VarSts As Byte
            Dim AlarmSts As Byte
            Dim SpdCorrMidVal As Int16
            Dim SpdCorrSLDRval As Int16
            Dim VoltCorrMidVal As Int16
            Dim VoltCorrSLDRval As Int16
            Dim RedAlarmTxt As String
            Dim RedSts As UInt16
            Dim AlrmCnt As Byte
            Dim CounterVal As Double
            Dim ThrPhCntrVal As Double
            Dim ThrPhCntr As Long
            Dim ThrPhPosCntr As Long
            Dim ThrPhPosVal As Double

            Dim BrdAddress As UShort
            Dim INBrdAddr As UShort
            Dim INChan56to41, INChan40to25 As UShort
            Dim OUTChan56to49, OUTChan48to33, OUTChan32to25 As UShort
            Dim tmpFreqMains As Integer
            Dim tmpFreqGen As Integer
            Dim VarComma As Byte
            Dim BitDigIX As UShort
            Dim BitValue As UInt16


            ' ReadTime marks the start of the pass, so CalcPollTmrInterval can size the next
            ' interval from how long this pass took.
            ReadStsResult = 0 'reset result flag
            ReadTime = Now.Ticks  'get time in ticks 
            ' The timer is turned off so a tick cannot start a second poll while this one is still
            ' waiting on reads.
            PollingTimer.Enabled = False
            '-----------------------------------------------------------------------
            '-----------Read Scada Data-------------------------------
            VarIX = 0
            Rslt = 0
            VarCalcVal = 0
            VarWordSize = 0
            ' The array assignment copies only the reference, so ScdRdValues and RdScdSequnce name
            ' the same table. The second argument of SetMBVars picks a block from it: 0, 1, 3, 5,
            ' 6, 8, 9 and 10 are used below.
            ScdRdValues = RDScdSequnce

            SetMBVars(ScdRdValues, 0)
            ReadStsResult = Glb_ReadHoldingRegister()

            ' Only status 1 counts as success. Any other value is returned as it is and skips the
            ' rest of the pass.
            If ReadStsResult = 1 Then
                VarIX = 0
                Do While VarIX <= 114
                    ' This same check recurs in each loop and between reads: when a fast request
                    ' is pending, the pass stops, the timer is re-armed with a fresh interval and
                    ' &HFA is returned, leaving the remaining values as they were.
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If
                    ' RegWrdSize sets how many registers each variable uses, and Rslt walks
                    ' MBRdRegBuf to match. A code other than 1, &H81, 2 or &H82 uses no register
                    ' and leaves that ScdRdBuffer slot unchanged.
                    Select Case RegWrdSize(VarIX)
                        Case 1
                            'For single registry varibales
                            ScdRdBuffer(VarIX) = MBRdRegBuf(Rslt)
                            Rslt += 1

                        Case &H81
                            'For Signed single registry varibales
                            VarWordSize = MBRdRegBuf(Rslt)
                            If (VarWordSize And &H8000) <> 0 Then
                                VarWordSize -= &H10000
                            End If
                            ScdRdBuffer(VarIX) = VarWordSize
                            Rslt += 1
                        Case 2
                            'For two registry-varibales
                            RdScdData = MBRdRegBuf(Rslt + 1)
                            RdScdData = (RdScdData << 16) + MBRdRegBuf(Rslt)
                            ScdRdBuffer(VarIX) = RdScdData
                            Rslt += 2
                        Case &H82
                            'For Signed dual registry-varibales
                            SignedDualVal = MBRdRegBuf(Rslt + 1)
                            SignedDualVal = (SignedDualVal << 16) + MBRdRegBuf(Rslt)

                            If (SignedDualVal And &H80000000) <> 0 Then
                                SignedDualVal -= &H100000000
                            End If

                            ScdRdBuffer(VarIX) = SignedDualVal
                            Rslt += 2
                    End Select
                    VarIX += 1
                Loop
                '=================  Analog Values  =========================
                'ScdMinMaxVal define the the Min and Max acceptable value for each SCADA parameter
                VarIX = 0
                Do While VarIX <= 68
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If
                    ' A raw value inside ScdMinMaxVal columns 0 and 1 is scaled by DivConstVars
                    ' and formatted. For example, raw 2305 with divisor 10 shows as 230.5. A value
                    ' outside that range shows the placeholder text in column 2.
                    If ScdRdBuffer(VarIX) >= CInt(ScdMinMaxVal(VarIX, 0)) And ScdRdBuffer(VarIX) <= CInt(ScdMinMaxVal(VarIX, 1)) Then
                        VarCalcVal = CDbl(ScdRdBuffer(VarIX) / DivConstVars(VarIX))
                        CalcShdLbl(VarIX).Text = String.Format(ScdValCalcFormat(VarIX), VarCalcVal)
                    Else
                        CalcShdLbl(VarIX).Text = ScdMinMaxVal(VarIX, 2)
                    End If
                    VarIX += 1
                Loop
                '=================  Signed Analog Values  =========================
                VarIX = 69
                Do While VarIX <= 81
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If
                    ' The signed range also treats &H7FFF (32767) as having no valid reading, so
                    ' it shows the placeholder even when it lies inside the limits.
                    If ScdRdBuffer(VarIX) >= CInt(ScdMinMaxVal(VarIX, 0)) And ScdRdBuffer(VarIX) <= CInt(ScdMinMaxVal(VarIX, 1)) And ScdRdBuffer(VarIX) <> &H7FFF Then
                        VarCalcVal = CDbl(ScdRdBuffer(VarIX) / DivConstVars(VarIX))
                        CalcShdLbl(VarIX).Text = String.Format(ScdValCalcFormat(VarIX), VarCalcVal)
                    Else
                        CalcShdLbl(VarIX).Text = ScdMinMaxVal(VarIX, 2)
                    End If
                    VarIX += 1
                Loop
                '=================  Analog Values  =========================
                VarIX = 82
                Do While VarIX <= 114
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If
                    If ScdRdBuffer(VarIX) >= CInt(ScdMinMaxVal(VarIX, 0)) And ScdRdBuffer(VarIX) <= CInt(ScdMinMaxVal(VarIX, 1)) Then
                        VarCalcVal = CDbl(ScdRdBuffer(VarIX) / DivConstVars(VarIX))
                        CalcShdLbl(VarIX).Text = String.Format(ScdValCalcFormat(VarIX), VarCalcVal)
                    Else
                        CalcShdLbl(VarIX).Text = ScdMinMaxVal(VarIX, 2)
                    End If
                    VarIX += 1
                Loop
                ' These run after all the labels for indexes 0 to 114 are set, because they build
                ' further labels from those results.
                SetCalcAnLbl()
                SetCalcOtherUnit()
                ' Register slot 114 holds the device's harmonic channel index. When HarmChnChck is
                ' set, the combo box follows the device, but only for an index from 0 to
                ' HarmChnIxMax.
                HarmChnIxOnDev = ScdRdBuffer(114)

                If HarmChnChck = True Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If

                ' The same range check protects the HarmLableStr lookup, so an out-of-range index
                ' leaves the caption and the chart title unchanged.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") + " : " + HarmLableStr(ScdRdBuffer(114))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If

                '=================  Decode Digital Input Value  =========================
                ' all input digital signals are sent in one variable,2 bit represents one input
                ' 10 - input low,01 - high ,00/11 -undefined
                For VarIX = 0 To DigINNo - 1 'all inputs

                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If

                    ' Input n sits in bits 2n and 2n+1 of slot 89. With slot 89 = &H90, input 2
                    ' gives (&H90 >> 4) And 3 = 1 (high), and input 3 gives (&H90 >> 6) And 3 = 2
                    ' (low).
                    DigINSts(VarIX) = (ScdRdBuffer(89) >> (VarIX * 2)) And (&H3)

                Next VarIX
                SetDigINLbl(1)
                DrwThdChart()


            Else
                ' A failed main block ends the pass before any other read. TimerReArm is still
                ' False, so the timer stays off.
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If

            'read digital input
            SetMBVars(RDExternalIO, 0)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                DigIN_ScadaData_Initialized_state = True

                INChan56to41 = MBRdRegBuf(0)
                INChan40to25 = MBRdRegBuf(1)
                BitValue = 1
                BitDigIX = 0
                ' The external inputs overwrite DigINSts from index 12 upward with plain 0 or 1.
                ' Bit 0 of the first word goes to index 12, and bit 15 of the second word goes to
                ' index 43.
                INBrdAddr = 12

                For BitIx As Int16 = 0 To 15 'DIN57-41
                    ' Shifting BitValue gives a one-bit mask for each position, from 1 up to
                    ' &H8000.
                    BitDigIX = BitValue << BitIx
                    If (INChan56to41 And BitDigIX) > 0 Then
                        DigINSts(INBrdAddr) = &H1
                    Else
                        DigINSts(INBrdAddr) = &H0
                    End If
                    INBrdAddr += 1
                Next
                BitDigIX = 0
                For BitIx As Int16 = 0 To 15 'DIN40-25
                    BitDigIX = BitValue << BitIx
                    If (INChan40to25 And BitDigIX) > 0 Then
                        DigINSts(INBrdAddr) = &H1
                    Else
                        DigINSts(INBrdAddr) = &H0
                    End If
                    INBrdAddr += 1
                Next

                SetDigINLbl(1)
            End If
            'read digital output
            SetMBVars(RDExternalIO, 1)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                DigOut_ScadaData_Initialized_state = True
                OUTChan56to49 = MBRdRegBuf(0)
                OUTChan48to33 = MBRdRegBuf(1)
                OUTChan32to25 = MBRdRegBuf(2)
                BitValue = 1
                BitDigIX = 0
                ' Output states fill DigOUTSts from index 0. The low 8 bits of the first word give
                ' indexes 0 to 7, the second word gives 8 to 23, and the third word gives 24 to
                ' 39.
                BrdAddress = 0

                For BitIx As Int16 = 0 To 7 'DOUT56-49
                    BitDigIX = BitValue << BitIx
                    If (OUTChan56to49 And BitDigIX) > 0 Then
                        DigOUTSts(BrdAddress) = &H1
                    Else
                        DigOUTSts(BrdAddress) = &H0
                    End If
                    BrdAddress += 1
                Next
                For BitIx As Int16 = 0 To 15 'DOUT48-33
                    BitDigIX = BitValue << BitIx
                    If (OUTChan48to33 And BitDigIX) > 0 Then
                        DigOUTSts(BrdAddress) = &H1
                    Else
                        DigOUTSts(BrdAddress) = &H0
                    End If
                    BrdAddress += 1
                Next
                BitDigIX = 0
                For BitIx As Int16 = 0 To 15 'DOUT32-17
                    BitDigIX = BitValue << BitIx
                    If (OUTChan32to25 And BitDigIX) > 0 Then
                        DigOUTSts(BrdAddress) = &H1
                    Else
                        DigOUTSts(BrdAddress) = &H0
                    End If
                    BrdAddress += 1
                Next
            End If
            ' This runs whether or not the output read succeeded, so on failure the labels show
            ' the previous DigOUTSts values.
            SetDigOUTLbl(1)

            '=================  Digital Alarm List  =========================
            SetMBVars(ScdRdValues, 1)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then

                VarSts = 0
                AlarmSts = 0
                AlrmCnt = 0
                AddOfst = 0

                Rslt = 0
                ' Block 1 holds 96 words, copied into slots 115 to 210. The shutdown words start
                ' at 115, the load-dump words at 131 and the warning words at 147, with 16 words
                ' for each list.
                For VarIX = 115 To 210
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If
                    ScdRdBuffer(VarIX) = MBRdRegBuf(Rslt)
                    Rslt += 1
                Next VarIX

                ' reset display labels: shutdown/Load dump /warning
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""

                RedAlarmTxt = ""
                ' Only the first 44 bit positions (words 0 and 1, plus bits 0 to 11 of word 2)
                ' take their text from FindScadaInputAlarm. Bits 12 to 15 of word 2 are not
                ' listed.
                For AddOfst = 0 To 2
                    For VarIX = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                            PollingTimer.Enabled = True
                            RdStatus = &HFA
                            GoTo EndReadScadaData
                        End If
                        ' The bit number AddOfst * 16 + VarIX is what FindScadaInputAlarm
                        ' receives. For example, word 2 bit 3 passes 35.
                        If (VarIX + AddOfst * 16) < 44 Then
                            RedSts = (ScdRdBuffer(115 + AddOfst) >> VarIX) And (&H1)
                            If RedSts = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm(AddOfst * 16 + VarIX) & vbCr & vbLf
                                ' VarSts, AlarmSts and AlrmCnt count the entries in each list.
                                ' They keep counting into the next loop, where they serve as
                                ' column positions in AlarmIxTbl.
                                VarSts += 1
                            End If
                            RedSts = (ScdRdBuffer(131 + AddOfst) >> VarIX) And (&H1)
                            If RedSts = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm(AddOfst * 16 + VarIX) & vbCr & vbLf
                                AlarmSts += 1
                            End If
                            RedSts = (ScdRdBuffer(147 + AddOfst) >> VarIX) And (&H1)
                            If RedSts = 1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm(AddOfst * 16 + VarIX) & vbCr & vbLf
                                AlrmCnt += 1
                            End If

                        End If
                    Next
                Next
                ' From word 3 upward, the text comes from AlarmDefStr, and a 1-based alarm number
                ' is stored in the AlarmIxTbl row for its list. For example, a shutdown bit 5 in
                ' word 3 (slot 118) stores 3*16+5+1 = 54 and shows AlarmDefStr(53).
                For AddOfst = 3 To 15
                    For VarIX = 0 To 15

                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                            PollingTimer.Enabled = True
                            RdStatus = &HFA
                            GoTo EndReadScadaData
                        End If
                        RedSts = (ScdRdBuffer(115 + AddOfst) >> VarIX) And (&H1)
                        If RedSts = 1 Then
                            AlarmIxTbl(0, VarSts) = AddOfst * 16 + VarIX + 1
                            RedAlarmTxt = AlarmDefStr(AlarmIxTbl(0, VarSts) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & RedAlarmTxt & vbCr & vbLf
                            VarSts += 1

                        End If
                        RedSts = (ScdRdBuffer(131 + AddOfst) >> VarIX) And (&H1)
                        If RedSts = 1 Then
                            AlarmIxTbl(1, AlarmSts) = AddOfst * 16 + VarIX + 1
                            RedAlarmTxt = AlarmDefStr(AlarmIxTbl(1, AlarmSts) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & RedAlarmTxt & vbCr & vbLf
                            AlarmSts += 1

                        End If
                        RedSts = (ScdRdBuffer(147 + AddOfst) >> VarIX) And (&H1)
                        If RedSts = 1 Then
                            AlarmIxTbl(2, AlrmCnt) = AddOfst * 16 + VarIX + 1
                            RedAlarmTxt = AlarmDefStr(AlarmIxTbl(2, AlrmCnt) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & RedAlarmTxt & vbCr & vbLf
                            AlrmCnt += 1

                        End If

                    Next
                Next
            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If

            '=================  Digital Output  =========================
            SetMBVars(ScdRdValues, 3)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then

                Rslt = 0
                ' Block 3 fills slots 212 to 220. Slot 216 carries one bit per digital output.
                For VarIX = 212 To 220
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If
                    ScdRdBuffer(VarIX) = MBRdRegBuf(Rslt)
                    Rslt += 1
                Next

                For VarIX = 0 To DigOUTNo - 1 'all outputs

                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If

                    ' Output n is bit n of slot 216. This overwrites the states taken from the
                    ' external output words above for indexes below DigOUTNo.
                    DigOUTSts(VarIX) = (ScdRdBuffer(216) >> VarIX) And (&H1)

                Next VarIX
                SetDigOUTLbl(1)

            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If

            '=================  Read Scope Data  =========================
            If ScopeDataEnable = True Then
                SetMBVars(ScdRdValues, 5)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    For VarIX = 0 To 99
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                            PollingTimer.Enabled = True
                            RdStatus = &HFA
                            GoTo EndReadScadaData
                        End If
                        ' Scope words use sign and magnitude, not two's complement: bit 15 is the
                        ' sign and the low 15 bits are the size. For example, &H8005 becomes -5
                        ' and &H0005 stays 5.
                        If (MBRdRegBuf(VarIX) And &H8000) <> 0 Then
                            ScopeData(VarIX) = -1 * (MBRdRegBuf(VarIX) And &H7FFF)
                        Else
                            ScopeData(VarIX) = MBRdRegBuf(VarIX)
                        End If
                    Next VarIX
                    DrwScpChart()
                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If
            End If
            '=================  Read Counter Value Data  =========================
            'counters have to be handled separately from other values due to
            'variable length

            SetMBVars(ScdRdValues, 6)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then

                ' Block 6 holds 15 counters of two words each, low word first. CLng stops the
                ' shifted high word from overflowing Int32.
                For VarIX = 0 To 14

                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                        PollingTimer.Enabled = True
                        RdStatus = &HFA
                        GoTo EndReadScadaData
                    End If

                    ' For example, words &H86A0 and &H0001 give 65536 + 34464 = 100000. With a
                    ' divisor of 100, that displays as 1000.0 in the counter's format.
                    CounterData(VarIX) = (CLng(MBRdRegBuf(2 * VarIX + 1)) << 16) + MBRdRegBuf(2 * VarIX)
                    CounterVal = CDbl(CounterData(VarIX) / DivConstCntrVars(VarIX))
                    If CounterShdLbl(VarIX).Enabled = True Then
                        CounterShdLbl(VarIX).Text = String.Format(ScdCntrValCalcFormat(VarIX), CounterVal)
                    Else
                        ' A disabled counter label shows dashes instead of a value, but
                        ' CounterData is still updated.
                        CounterShdLbl(VarIX).Text = "-----"
                    End If
                Next
            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If

            ' Block 8 holds 5 more counters in the same two-word layout, stored at indexes 15 to
            ' 19 of CounterData and the labels.
            SetMBVars(RdScdSequnce, 8)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                For VarIX = 0 To 4
                    CounterData(VarIX + 15) = (CLng(MBRdRegBuf(2 * VarIX + 1)) << 16) + MBRdRegBuf(2 * VarIX)
                    CounterVal = CDbl(CounterData(VarIX + 15) / DivConstCntrVars(VarIX + 15))
                    If CounterShdLbl(VarIX + 15).Enabled = True Then
                        CounterShdLbl(VarIX + 15).Text = String.Format(ScdCntrValCalcFormat(VarIX + 15), CounterVal)
                    Else
                        CounterShdLbl(VarIX + 15).Text = "-----"
                    End If
                Next
            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If
            'three phase counters (3) including one per period variable
            'EnThPhCntr
            SetMBVars(RdScdSequnce, 9)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                ' Block 9 holds one two-word counter, shown in label 20. Unlike the counters
                ' above, it is not kept in CounterData.
                ThrPhCntr = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                ThrPhCntrVal = CDbl(ThrPhCntr / DivConstCntrVars(20))
                If CounterShdLbl(20).Enabled = True Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), ThrPhCntrVal)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If
            SetMBVars(RdScdSequnce, 10)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                'EnThPhPosCntr
                ThrPhPosCntr = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                ThrPhPosVal = CDbl(ThrPhPosCntr / DivConstCntrVars(20))
                If CounterShdLbl(21).Enabled = True Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), ThrPhPosVal)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If

            ' SetUsrPgLbl runs after the earlier blocks have filled ScdRdBuffer and the counters.
            SetUsrPgLbl()
            ' In the LCD section a failed read only skips the drawing or the LED update. The pass
            ' does not end.
            If LcdRdDataEnb = True Then 'readlcdpic
                SetGnrlPgLbl()
                ' Reads 64 registers from 10648, which DrawLcdPic then uses from MBRdRegBuf.
                SetMBVars(10648, &H40, &H8)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    DrawLcdPic()
                End If
                'read LED in
                SetMBVars(11160, &H4, &H1)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    For VarIX = 0 To 3
                        DevLedBytSts(VarIX) = MBRdRegBuf(VarIX)

                    Next
                    SetLedStatus()
                End If
            End If
            UserOutputs_ReadFromDevice()
            'To prevent the buffer empty error during communication when closing the window,
            'change the timer interval only if datareadstate is not error

            PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
            TimerReArm = True


            ' The synchroscope is skipped when the mains L1-N label shows zero volts. The label's
            ' text is compared under both decimal separators, because its format follows the
            ' culture.
            If (Lbl_Mains_Val_V_L1N.Text = "0.0 V" Or Lbl_Mains_Val_V_L1N.Text = "0,0 V") Then
                Lbl_SynchroscopeDeltaVValue.Text = "---"
                Lbl_SynchroscopeDeltaFValue.Text = "---"
                Lbl_SynchroscopeDeltaPhaseValue.Text = "---"
            Else

                ' Reads three limits: the frequency limit in tenths (for example, 5 becomes 0.5),
                ' then the voltage limit and the phase limit as they stand.
                SetMBVars(1445, &H3, &H1)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    MaxFrDiff = (MBRdRegBuf(0) / 10)
                    MaxVltDiff = (MBRdRegBuf(1))
                    MaxAngDiff = (MBRdRegBuf(2))

                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If

                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                    PollingTimer.Enabled = True
                    RdStatus = &HFA
                    GoTo EndReadScadaData
                End If
                VarComma = 0

                'Vars
                SetMBVars(1528, &H1, &H1)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    ' Bit 8 of register 1528 picks which pair of voltage registers to read: 10246
                    ' and 10240 when it is clear, or 10258 and 10252 when it is set.
                    VarComma = (MBRdRegBuf(0) >> 8) And (&H1)

                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If

                If VarComma = 0 Then
                    SetMBVars(10246, &H1, &H1)
                Else
                    SetMBVars(10258, &H1, &H1)
                End If

                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    ' Voltages arrive in tenths. For example, 2314 becomes 231.4.
                    GenVoltL1Nval = (CDec(MBRdRegBuf(0)) / 10)
                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If

                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                    PollingTimer.Enabled = True
                    RdStatus = &HFA
                    GoTo EndReadScadaData
                End If
                If VarComma = 0 Then
                    SetMBVars(10240, &H1, &H1)
                Else
                    SetMBVars(10252, &H1, &H1)
                End If
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    MainVoltL1Nval = (CDec(MBRdRegBuf(0)) / 10)
                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If


                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                    PollingTimer.Enabled = True
                    RdStatus = &HFA
                    GoTo EndReadScadaData
                End If
                ' Both voltages are rounded to whole volts before subtracting. For example, 231.4
                ' and 229.6 round to 231 and 230, giving a difference of 1. The tick appears when
                ' the absolute difference is no more than MaxVltDiff.
                Lbl_SynchroscopeDeltaVValue.Text = (CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)).ToString()
                If (MaxVltDiff >= Abs(CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval))) Then
                    Lbl_SynchroscopeDeltaVChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaVChck.Text = "---"

                End If

                'DF
                SetMBVars(10339, &H1, &H1)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    tmpFreqGen = 0
                    ' A raw value above 32768 is treated as negative by subtracting 65536. Storing
                    ' the result in an Integer rounds the first /10, and the value is then divided
                    ' by 10 again. For example, raw 5003 gives 500.3, which rounds to 500, and
                    ' then 50.
                    If MBRdRegBuf(0) > 32768 Then 'it is two's compliment
                        tmpFreqGen = CDec(MBRdRegBuf(0) - 65536) / 10
                        GenFreqval = (tmpFreqGen / 10)

                    Else
                        tmpFreqGen = CDec(MBRdRegBuf(0)) / 10
                        GenFreqval = (tmpFreqGen / 10)
                    End If
                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If


                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                    PollingTimer.Enabled = True
                    RdStatus = &HFA
                    GoTo EndReadScadaData
                End If

                SetMBVars(10338, &H1, &H1)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult = 1 Then
                    tmpFreqMains = 0
                    If MBRdRegBuf(0) > 32768 Then 'it is two's compliment
                        tmpFreqMains = CDec(MBRdRegBuf(0) - 65536) / 10
                        MainFreqval = (tmpFreqMains / 10)

                    Else
                        tmpFreqMains = CDec(MBRdRegBuf(0)) / 10
                        MainFreqval = (tmpFreqMains / 10)
                    End If
                Else
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If


                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                    PollingTimer.Enabled = True
                    RdStatus = &HFA
                    GoTo EndReadScadaData
                End If
                ' The frequency difference is shown as an absolute value and passes when it is no
                ' more than MaxFrDiff.
                Lbl_SynchroscopeDeltaFValue.Text = Abs(GenFreqval - MainFreqval).ToString()
                If (MaxFrDiff >= Abs(GenFreqval - MainFreqval)) Then
                    Lbl_SynchroscopeDeltaFChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaFChck.Text = "---"

                End If


                SetMBVars(10336, &H1, &H1)
                ReadStsResult = Glb_ReadHoldingRegister()
                If ReadStsResult <> 1 Then
                    RdStatus = ReadStsResult
                    GoTo EndReadScadaData
                End If
                ' A raw value above 32768 is taken as negative. For example, 65526 gives -(65536 -
                ' 65526) = -10 degrees.
                If MBRdRegBuf(0) > 32768 Then
                    MainPhaseval = CShort((65536 - (MBRdRegBuf(0))) * -1)
                Else
                    MainPhaseval = CShort(MBRdRegBuf(0))
                End If


                If FastRqstRspns = True Then
                    PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                    PollingTimer.Enabled = True
                    RdStatus = &HFA
                    GoTo EndReadScadaData
                End If
                ' The phase angle drives the gauge and the label with its sign. The check uses its
                ' absolute value against MaxAngDiff.
                AquaGaugeDeltaPhase.Value = CSng(MainPhaseval)

                Lbl_SynchroscopeDeltaPhaseValue.Text = MainPhaseval.ToString()

                If (MaxAngDiff >= Abs(MainPhaseval)) Then
                    Lbl_SynchroscopeDeltaPhaseChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaPhaseChck.Text = "---"

                End If
            End If

            ' Register 1437 replaces this midpoint with its value / 10 (for example, 500 gives
            ' 50).
            SpdCorrMidVal = 50 'mid_point
            SetMBVars(1437, &H1, &H1)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                SpdCorrMidVal = Convert.ToInt16(CDec(MBRdRegBuf(0)) / 10)

            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData

            End If

            ' The governor slider is signed and in tenths. The bar sits at the midpoint plus half
            ' the slider. For example, raw 65336 is -200, which becomes -20, and 50 + (-10) = 40.
            SetMBVars(11377, &H1, &H1)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then

                SpdCorrSLDRval = 0
                If MBRdRegBuf(0) > 32768 Then 'it is two's compliment
                    SpdCorrSLDRval = Convert.ToInt16(CDec(MBRdRegBuf(0) - 65536) / 10)
                    SpeedCorrPercentval = Convert.ToInt16(CDec(SpdCorrMidVal) + (CDec(SpdCorrSLDRval) / 2))
                Else
                    SpdCorrSLDRval = Convert.ToInt16(CDec(MBRdRegBuf(0)) / 10)
                    SpeedCorrPercentval = Convert.ToInt16(CDec(SpdCorrMidVal) + (CDec(SpdCorrSLDRval) / 2))
                End If

            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If


            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                PollingTimer.Enabled = True
                RdStatus = &HFA
                GoTo EndReadScadaData
            End If

            ' Setting a progress bar's Value outside its Minimum and Maximum raises an exception.
            ' That is caught below and makes the function return 0.
            prgBrSynchroscopeGov.Value = CInt(SpeedCorrPercentval)
            Lbl_SynchroscopeGovValue.Text = SpeedCorrPercentval.ToString()


            VoltCorrMidVal = 50 'mid_point
            SetMBVars(1441, &H1, &H1)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then
                VoltCorrMidVal = Convert.ToInt16(CDec(MBRdRegBuf(0)) / 10)
            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData

            End If

            ' The AVR slider works the other way round: the bar is the midpoint minus half the
            ' slider. For example, raw 100 becomes 10, and 50 - 5 = 45.
            SetMBVars(11378, &H1, &H1)
            ReadStsResult = Glb_ReadHoldingRegister()
            If ReadStsResult = 1 Then

                VoltCorrSLDRval = 0
                If MBRdRegBuf(0) > 32768 Then 'it is two's compliment
                    VoltCorrSLDRval = Convert.ToInt16(CDec(MBRdRegBuf(0) - 65536) / 10)
                    VoltCorrPercentval = Convert.ToInt16(CDec(VoltCorrMidVal) - (CDec(VoltCorrSLDRval) / 2))
                Else
                    VoltCorrSLDRval = Convert.ToInt16(CDec(MBRdRegBuf(0)) / 10)
                    VoltCorrPercentval = Convert.ToInt16(CDec(VoltCorrMidVal) - (CDec(VoltCorrSLDRval) / 2))
                End If

            Else
                RdStatus = ReadStsResult
                GoTo EndReadScadaData
            End If


            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ReadTime)
                PollingTimer.Enabled = True
                RdStatus = &HFA
                GoTo EndReadScadaData
            End If
            prgBrSynchroscopeAvr.Value = CInt(VoltCorrPercentval)
            Lbl_SynchroscopeAvrValue.Text = VoltCorrPercentval.ToString()
            ' Every failing read after the LCD section jumps out, so reaching this line means the
            ' last read succeeded and 1 is returned.
            RdStatus = ReadStsResult
        Catch ex As Exception
            ' On an exception the timer comes back on only if it had been re-armed.
            RdStatus = 0
        Finally
            ' Finally also runs when a GoTo leaves the Try. Fast-response exits have already
            ' enabled the timer, and failures before the interval reset leave it off.
            If TimerReArm Then
                PollingTimer.Enabled = True
            End If
        End Try
' Every early exit jumps here, carrying the status it set.
EndReadScadaData:
        Return RdStatus
    End Function


End Class
End Namespace
