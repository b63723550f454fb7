' GetScadaData runs one polling cycle against the device. It stops the polling timer, then makes a
' fixed series of holding-register reads, each set up with SetMBVars and run with
' Glb_ReadHoldingRegister. Each read is decoded from MBRdRegBuf into the shared ScdRdBuffer, the
' status arrays, ScopeData or CounterData, and then into labels and charts. Every decode loop
' first checks FastRqstRspns, and when it is set the cycle re-arms the timer with
' CalcPollTmrInterval and returns 250 early. ScadaStart arms the first cycle with the full poll
' time. GetDevCommCnfg unlocks the device and then fills the communication-settings controls for
' the given connection type.
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

    ''' <summary>
    ''' Returns 250 on a fast-request exit and 0 on an exception. A failed mandatory read returns
    ''' its own code. Otherwise it returns the code of the last read made, which with LcdRdDataEnb
    ''' is the LED read, so an LED read failure shows here even though all earlier data was
    ''' displayed.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Dim ModbusErr As Byte = 0
        Dim RegCntr As Integer
        Dim ReadRegCntr As Integer
        Dim ReadArr(,) As Integer
        Dim RetVal As Byte = 0
        Dim ValTmp As Integer
        Dim Pntr As Integer
        Dim Val32 As Long
        Dim CalcVal As Double
        Dim InpCntr As Integer
        Dim ScopePntr As Integer
        Dim AlarmPntr As UInt16
        Dim BitCntr As UInt16
        Dim TitleTxt As String
        Dim DigNo As UInt16
        Dim ClrCntr As UInt16
        Dim BitNo As Int16
        Dim BitCntr2 As Int16
        Dim LedDevIx As Int16
        ' Start time of the cycle in 100 ns ticks, so CalcPollTmrInterval can subtract the cycle's
        ' own duration from the next interval.
        Dim tck As Long
        Try


            RetVal = 0
            tck = Now.Ticks
            ' The timer stays off for the whole cycle. Normal and fast-request exits set a new
            ' interval and enable it again, but error returns and the exception path leave it
            ' disabled.
            PollingTimer.Enabled = False


            RegCntr = 0
            ReadRegCntr = 0
            Pntr = 0
            CalcVal = 0
            ValTmp = 0


            'Get Config Data From Modbus 
            '***************************
            ReadArr = RDScdSequnce


            ' Row 0 of RDScdSequnce is the main measurement block; the raw registers land in
            ' MBRdRegBuf.
            Call SetMBVars(ReadArr, 0)
            ModbusErr = Glb_ReadHoldingRegister()
            ' Throughout this file a read code of 1 means success; any other code is passed back
            ' to the caller unchanged.
            If ModbusErr = 1 Then
                RegCntr = 0
                ' RegCntr counts logical values 0..114 while ReadRegCntr walks raw registers by 1
                ' or 2 per RegWrdSize. Example: if value 0 is 32-bit and value 1 is 16-bit, value
                ' 0 uses registers 0–1 and value 1 uses register 2. A RegWrdSize other than 1,
                ' 129, 2 or 130 leaves that ScdRdBuffer entry unchanged and consumes no register.
                For Pntr = 0 To 114
                    ' This abandons the cycle part-way, so labels not yet reached keep their
                    ' previous texts.
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If

                    If (RegWrdSize(RegCntr) = 1) Then           ' 16-Bit - Unsigned
                        ScdRdBuffer(RegCntr) = MBRdRegBuf(ReadRegCntr)
                        ReadRegCntr += 1
                    ElseIf (RegWrdSize(RegCntr) = 129) Then     ' 16-Bit - Signed
                        ' Two's-complement sign extension: raw 0xFFF6 (65526) has bit 15 set and
                        ' becomes 65526 − 65536 = −10.
                        ValTmp = MBRdRegBuf(ReadRegCntr)
                        If (ValTmp And &H8000) <> 0 Then
                            ValTmp = ValTmp - &H10000          ' Extend Signed Bit (for Negative Temprature)
                        End If
                        ScdRdBuffer(RegCntr) = ValTmp
                        ReadRegCntr += 1
                    ElseIf (RegWrdSize(RegCntr) = 2) Then       ' 32-Bit - Unsigned
                        ' The low word comes first and the high word second: registers 0x0001 then
                        ' 0x0002 give 0x00020001 = 131073.
                        ValTmp = (CInt(MBRdRegBuf(ReadRegCntr + 1)) << 16) + MBRdRegBuf(ReadRegCntr)
                        ScdRdBuffer(RegCntr) = ValTmp
                        ReadRegCntr += 2
                    ElseIf (RegWrdSize(RegCntr) = 130) Then     ' 32-Bit - Signed
                        ' Built in a Long so bit 31 can be tested. Example: low 0xFFFE and high
                        ' 0xFFFF give 4294967294, minus 2^32 = −2.
                        Val32 = (CLng(MBRdRegBuf(ReadRegCntr + 1)) << 16) + MBRdRegBuf(ReadRegCntr)
                        If (Val32 And &H80000000) <> 0 Then
                            Val32 = Val32 - &H100000000        ' Extend Signed Bit
                        End If
                        ScdRdBuffer(RegCntr) = CInt(Val32)
                        ReadRegCntr += 2
                    End If


                    RegCntr += 1
                Next

                RegCntr = 0
                ' A raw value inside [ScdMinMaxVal(i,0), ScdMinMaxVal(i,1)] is divided by
                ' DivConstVars(i) and formatted with ScdValCalcFormat(i). For example, raw 2305
                ' with divisor 10 and a one-decimal format shows 230.5. Out-of-range values show
                ' the fixed text in column 2 instead.
                For InpCntr = 0 To 68
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    If (ScdRdBuffer(InpCntr) >= CInt(ScdMinMaxVal(InpCntr, 0)) And ScdRdBuffer(InpCntr) <= CInt(ScdMinMaxVal(InpCntr, 1))) Then
                        CalcVal = ScdRdBuffer(InpCntr) / DivConstVars(InpCntr)
                        CalcShdLbl(InpCntr).Text = String.Format(ScdValCalcFormat(InpCntr), CalcVal)
                    Else
                        CalcShdLbl(InpCntr).Text = ScdMinMaxVal(InpCntr, 2)
                    End If

                Next
                ' Same rule as above, but a raw 32767 is also treated as having no value and shows
                ' the column-2 text even when it lies inside the range.
                For InpCntr = 69 To 81
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    If (ScdRdBuffer(InpCntr) >= CInt(ScdMinMaxVal(InpCntr, 0)) And (ScdRdBuffer(InpCntr) <= CInt(ScdMinMaxVal(InpCntr, 1)))) And ScdRdBuffer(InpCntr) <> 32767 Then
                        CalcVal = ScdRdBuffer(InpCntr) / DivConstVars(InpCntr)
                        CalcShdLbl(InpCntr).Text = String.Format(ScdValCalcFormat(InpCntr), CalcVal)
                    Else
                        CalcShdLbl(InpCntr).Text = ScdMinMaxVal(InpCntr, 2)
                    End If
                Next

                ' Entry 89 falls in this range, so the packed digital-input word is also shown as
                ' a value, and entry 114 (the harmonic channel index) is shown here too.
                For InpCntr = 82 To 114                         ' Remained Phase Shift Data
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    If (ScdRdBuffer(InpCntr) >= CInt(ScdMinMaxVal(InpCntr, 0)) And ScdRdBuffer(InpCntr) <= CInt(ScdMinMaxVal(InpCntr, 1))) Then
                        CalcVal = ScdRdBuffer(InpCntr) / DivConstVars(InpCntr)
                        CalcShdLbl(InpCntr).Text = String.Format(ScdValCalcFormat(InpCntr), CalcVal)
                    Else
                        CalcShdLbl(InpCntr).Text = ScdMinMaxVal(InpCntr, 2)
                    End If
                Next



                ' Runs after all 115 labels have their new texts.
                Call SetCalcAnLbl()
                Call SetCalcOtherUnit()


                'HARMONIC Sequence     
                '*****************
                HarmChnIxOnDev = ScdRdBuffer(114)
                ' ScdRdBuffer(114) holds the harmonic channel index reported by the device. With
                ' HarmChnChck on, the combo box follows the device, but only for an index within
                ' 0..HarmChnIxMax.
                If HarmChnChck Then
                    If (HarmChnIxOnDev <> HarmChnIx) Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If

                End If

                ' The channel caption and the THD chart title change only for an in-range index;
                ' otherwise they keep their previous texts.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If
                'Digital Input Status
                '********************
                For DigNo = 0 To DigINNo - 1     'Change in case of number of digital Input
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    DigINSts(DigNo) = (ScdRdBuffer(89) >> DigNo * 2) And &H3

                Next
                Call SetDigINLbl(1)

                DrwThdChart()
            Else
                ' A failed main read stops the whole cycle before any other block is read.
                RetVal = ModbusErr

                Return (RetVal)
            End If

            'External Digital Input Status
            '*****************************
            Call SetMBVars(RDExternalIO, 0)
            ' External inputs are optional: on failure the cycle goes on without touching DigINSts
            ' or the initialized flag.
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then
                DigIN_ScadaData_Initialized_state = True
                Dim inTmp1 As UInt16
                Dim inTmp2 As UInt16
                Dim inMask As UInt16
                Dim inBit As UInt16
                Dim inIx As UInt16
                Dim inBitNo As Int16
                Dim inBitNo2 As Int16

                inTmp1 = MBRdRegBuf(0)
                inTmp2 = MBRdRegBuf(1)

                inBit = 1
                inMask = 0
                ' External inputs fill DigINSts from index 8 on: register 0 bits 0–15 go to 8..23
                ' and register 1 bits 0–15 go to 24..39, one status per bit.
                inIx = 8
                inBitNo = 0

                ' inBit << inBitNo is the single-bit mask, so for bit 3 the mask is 8 and the test
                ' is nonzero exactly when that bit is set.
                For inBitNo = 0 To 15
                    inMask = inBit << inBitNo
                    If ((inTmp1 And inMask) > 0) Then
                        DigINSts(inIx) = 1
                    Else
                        DigINSts(inIx) = 0
                    End If
                    inIx += 1
                Next

                inMask = 0
                inBitNo2 = 0

                For inBitNo2 = 0 To 15
                    inMask = inBit << inBitNo2
                    If ((inTmp2 And inMask) > 0) Then
                        DigINSts(inIx) = 1
                    Else
                        DigINSts(inIx) = 0
                    End If
                    inIx += 1
                Next

                Call SetDigINLbl(1)
            End If

            ' Row 1 of RDExternalIO holds output states in three registers; a failed read skips
            ' only this block.
            Call SetMBVars(RDExternalIO, 1)
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then
                DigOut_ScadaData_Initialized_state = True
                Dim tmp1 As UInt16
                Dim tmp2 As UInt16
                Dim tmp3 As UInt16

                tmp1 = MBRdRegBuf(0)
                tmp2 = MBRdRegBuf(1)
                tmp3 = MBRdRegBuf(2)           ' This Reading is for Internal Pseudo Outputs state (Comm Cntrl)

                Dim uiTmp2 As UInt16
                Dim uiTmp1 As UInt16


                uiTmp1 = 1
                uiTmp2 = 0
                BitCntr = 0
                BitNo = 0

                ' Only the low 8 bits of the first register are used (outputs 0..7). The second
                ' register then gives 8..23 and the third gives 24..39.
                For BitCntr2 = 0 To 7
                    uiTmp2 = uiTmp1 << BitNo        ' 0 ( 2 ^ 0 )
                    If ((tmp1 And uiTmp2) > 0) Then
                        DigOUTSts(BitCntr) = 1
                    Else
                        DigOUTSts(BitCntr) = 0
                    End If
                    BitCntr += 1
                    BitNo += 1
                Next


                ' BitNo restarts at bit 0 for each register while BitCntr keeps counting, so the
                ' output indices run on from one register into the next.
                uiTmp2 = 0
                BitNo = 0

                For BitCntr2 = 0 To 15
                    uiTmp2 = uiTmp1 << BitNo        ' 0 ( 2 ^ 0 )
                    If ((tmp2 And uiTmp2) > 0) Then
                        DigOUTSts(BitCntr) = 1
                    Else
                        DigOUTSts(BitCntr) = 0
                    End If
                    BitCntr += 1
                    BitNo += 1
                Next
                uiTmp2 = 0
                BitNo = 0

                For BitCntr2 = 0 To 15
                    uiTmp2 = uiTmp1 << BitNo        ' 0 ( 2 ^ 0 )
                    If ((tmp3 And uiTmp2) > 0) Then
                        DigOUTSts(BitCntr) = 1
                    Else
                        DigOUTSts(BitCntr) = 0
                    End If
                    BitCntr += 1
                    BitNo += 1
                Next
            End If

            'Digital output Status
            '**********************
            Call SetDigOUTLbl(1)

            'read Alarm Status
            '******************
            Call SetMBVars(ReadArr, 1)
            ' This alarm read is mandatory: on failure the code is returned and the peak, scope
            ' and counter blocks are not read.
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then
                Dim S As Byte
                Dim E As Byte
                Dim W As Byte
                Dim ii As Integer

                S = 0
                E = 0
                W = 0


                RegCntr = 0
                ReadRegCntr = 0

                ' 96 raw registers are copied one to one into ScdRdBuffer 115..210 with no width
                ' or sign conversion. Three groups of 16 words start at 115, 131 and 147 and feed
                ' the shutdown, load-dump and warning labels.
                For RegCntr = 115 To 210
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    ScdRdBuffer(RegCntr) = MBRdRegBuf(ReadRegCntr)
                    ReadRegCntr += 1
                Next

                ' The labels are rebuilt from empty each cycle, so an alarm that has cleared
                ' disappears.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""


                TitleTxt = ""
                ' In the first three words of each group only alarm numbers below 44 are used: all
                ' of words 0 and 1, then bits 0–11 of word 2. For example, word 2 bit 12 gives
                ' 2*16+12 = 44 and is skipped. Their texts come from FindScadaInputAlarm.
                For RegCntr = 0 To 2
                    For AlarmPntr = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(tck)
                            PollingTimer.Enabled = True
                            RetVal = 250
                            Return (RetVal)
                        End If
                        If (AlarmPntr + RegCntr * 16) < 44 Then
                            BitCntr = (ScdRdBuffer(115 + RegCntr) >> AlarmPntr) And &H1

                            If BitCntr = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text &= FindScadaInputAlarm((RegCntr * 16 + AlarmPntr)) & vbNewLine
                                S += 1
                            End If

                            BitCntr = (ScdRdBuffer(131 + RegCntr) >> AlarmPntr) And &H1

                            If BitCntr = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text &= FindScadaInputAlarm((RegCntr * 16 + AlarmPntr)) & vbNewLine
                                E += 1
                            End If

                            BitCntr = (ScdRdBuffer(147 + RegCntr) >> AlarmPntr) And &H1

                            If BitCntr = 1 Then
                                Lbl_Alarm_Val_Wrn.Text &= FindScadaInputAlarm((RegCntr * 16 + AlarmPntr)) & vbNewLine
                                W += 1
                            End If
                        End If
                    Next
                Next


                ' Words 3..15 give alarm numbers RegCntr*16+AlarmPntr. Each is stored 1-based in
                ' row 0, 1 or 2 of AlarmIxTbl at the column given by that group's running count,
                ' and its text is AlarmDefStr(number). Example: word 4 bit 3 is alarm 67, stored
                ' as 68. The counts start after the input alarms found above, so the first stored
                ' column equals that count.
                For RegCntr = 3 To 15
                    For AlarmPntr = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(tck)
                            PollingTimer.Enabled = True
                            RetVal = 250
                            Return (RetVal)
                        End If
                        BitCntr = (ScdRdBuffer(115 + RegCntr) >> AlarmPntr) And &H1

                        If BitCntr = 1 Then
                            AlarmIxTbl(0, S) = (RegCntr * 16 + AlarmPntr) + 1
                            TitleTxt = AlarmDefStr(AlarmIxTbl(0, S) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text &= TitleTxt & vbNewLine
                            S += 1
                        End If

                        BitCntr = (ScdRdBuffer(131 + RegCntr) >> AlarmPntr) And &H1

                        If BitCntr = 1 Then
                            AlarmIxTbl(1, E) = (RegCntr * 16 + AlarmPntr) + 1
                            TitleTxt = AlarmDefStr(AlarmIxTbl(1, E) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text &= TitleTxt & vbNewLine
                            E += 1
                        End If

                        BitCntr = (ScdRdBuffer(147 + RegCntr) >> AlarmPntr) And &H1

                        If BitCntr = 1 Then
                            AlarmIxTbl(2, W) = (RegCntr * 16 + AlarmPntr) + 1
                            TitleTxt = AlarmDefStr(AlarmIxTbl(2, W) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text &= TitleTxt & vbNewLine
                            W += 1
                        End If
                    Next
                Next


            Else
                RetVal = ModbusErr
                Return (RetVal)
            End If


            ' Nine raw registers go into ScdRdBuffer 212..220 without conversion; a failed read
            ' ends the cycle.
            Call SetMBVars(ReadArr, 3)    ' Peak , Resetable Peak
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then

                ReadRegCntr = 0


                For RegCntr = 212 To 220
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    ScdRdBuffer(RegCntr) = MBRdRegBuf(ReadRegCntr)
                    ReadRegCntr += 1
                Next


                ' One bit of ScdRdBuffer(216) per output. This overwrites DigOUTSts 0..DigOUTNo−1,
                ' which were filled by the external-output read above.
                For DigNo = 0 To DigOUTNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    DigOUTSts(DigNo) = (ScdRdBuffer(216) >> DigNo) And &H1
                Next


                Call SetDigOUTLbl(1)

            Else
                RetVal = ModbusErr
                Return (RetVal)
            End If


            ' The scope block is read only when enabled, and only then can its failure end the
            ' cycle.
            If ScopeDataEnable Then

                Call SetMBVars(ReadArr, 5)
                ModbusErr = Glb_ReadHoldingRegister()


                If ModbusErr = 1 Then

                    For ScopePntr = 0 To 99

                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(tck)
                            PollingTimer.Enabled = True
                            RetVal = 250
                            Return (RetVal)
                        End If

                        ' Sign and magnitude, not two's complement: bit 15 is the sign and bits
                        ' 0–14 the size, so 0x8005 becomes −5 and 0x0005 stays 5.
                        If (MBRdRegBuf(ScopePntr) And &H8000) <> 0 Then
                            ScopeData(ScopePntr) = -1 * (MBRdRegBuf(ScopePntr) And &H7FFF)
                        Else
                            ScopeData(ScopePntr) = MBRdRegBuf(ScopePntr)
                        End If
                    Next

                    Call DrwScpChart()

                Else
                    RetVal = ModbusErr
                    Return (RetVal)
                End If
            End If


            Call SetMBVars(ReadArr, 6)
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then

                ' 15 counters of two registers each, low word first. Registers 2n and 2n+1 =
                ' 0x1234 and 0x0001 give 0x11234 = 70196, which is then divided by
                ' DivConstCntrVars(n). CounterData is updated even when the label is disabled and
                ' shows "-----".
                For ClrCntr = 0 To 14
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        RetVal = 250
                        Return (RetVal)
                    End If
                    CounterData(ClrCntr) = (CLng(MBRdRegBuf((ClrCntr * 2) + 1)) << 16) + MBRdRegBuf(ClrCntr * 2)
                    CalcVal = CounterData(ClrCntr) / DivConstCntrVars(ClrCntr)
                    If CounterShdLbl(ClrCntr).Enabled Then
                        CounterShdLbl(ClrCntr).Text = String.Format(ScdCntrValCalcFormat(ClrCntr), CalcVal)
                    Else
                        CounterShdLbl(ClrCntr).Text = "-----"
                    End If
                Next
            Else
                RetVal = ModbusErr

                Return (RetVal)
            End If


            ' Row 8 holds counters 15..19 in the same two-register layout, placed after the 15
            ' counters read above.
            Call SetMBVars(RDScdSequnce, 8)
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then

                For ClrCntr = 0 To 4
                    CounterData(ClrCntr + 15) = (CLng(MBRdRegBuf((ClrCntr * 2) + 1)) << 16) + MBRdRegBuf(ClrCntr * 2)
                    CalcVal = CounterData(ClrCntr + 15) / DivConstCntrVars(ClrCntr + 15)
                    If CounterShdLbl(ClrCntr + 15).Enabled Then
                        CounterShdLbl(ClrCntr + 15).Text = String.Format(ScdCntrValCalcFormat(ClrCntr + 15), CalcVal)
                    Else
                        CounterShdLbl(ClrCntr + 15).Text = "-----"
                    End If
                Next
            Else
                RetVal = ModbusErr

                Return (RetVal)
            End If

            ' A single 32-bit value shown in label 20 with divisor and format 20; it is not stored
            ' in CounterData.
            Call SetMBVars(RDScdSequnce, 9)
            ModbusErr = Glb_ReadHoldingRegister()

            If ModbusErr = 1 Then

                Val32 = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                CalcVal = Val32 / DivConstCntrVars(20)
                If CounterShdLbl(20).Enabled Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), CalcVal)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If

            Else
                RetVal = ModbusErr

                Return (RetVal)
            End If

            ' Fills label 21 from row 10 using the divisor and format at index 20.
            Call SetMBVars(RDScdSequnce, 10)
            ModbusErr = Glb_ReadHoldingRegister()
            If ModbusErr = 1 Then
                Val32 = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                CalcVal = Val32 / DivConstCntrVars(20)
                If CounterShdLbl(21).Enabled Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), CalcVal)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If

            Else
                RetVal = ModbusErr

                Return (RetVal)
            End If

            Call SetUsrPgLbl()


            'Lcd Seting
            '**********

            If LcdRdDataEnb Then
                ' This three-argument SetMBVars overload takes a start register, a count and one
                ' more argument. A failed LCD read only skips drawing the picture.
                Call SetGnrlPgLbl()
                Call SetMBVars(10648, 64, 8)             '  Read LCD
                ModbusErr = Glb_ReadHoldingRegister()

                If ModbusErr = 1 Then
                    Call DrawLcdPic()
                End If


                ' Four registers, one per entry of DevLedBytSts, are read before SetLedStatus; a
                ' failure leaves the previous states.
                Call SetMBVars(11160, 4, 1)

                ModbusErr = Glb_ReadHoldingRegister()
                If ModbusErr = 1 Then

                    For LedDevIx = 0 To 3
                        DevLedBytSts(LedDevIx) = MBRdRegBuf(LedDevIx)
                    Next

                    Call SetLedStatus()

                End If

            End If

            ' Re-arming comes last, so the time spent reading user outputs is also subtracted from
            ' the next interval.
            Call UserOutputs_ReadFromDevice()
            PollingTimer.Interval = CalcPollTmrInterval(tck)
            PollingTimer.Enabled = True


            ' ModbusErr here is the code of the last read made in this cycle.
            RetVal = ModbusErr

        Catch ex As Exception

            ' Exceptions are swallowed: a message appears only when MBVariableDebug is set, and
            ' the timer stays disabled.
            If MBVariableDebug Then Call MsgBox("GetScadaData() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            RetVal = 0
        End Try

        Return (RetVal)

    End Function
    ''' <summary>
    ''' ConTyp 2 returns 1 without any read. After a successful unlock, ConTyp 0 reads the address
    ''' and the RS485 settings, and ConTyp 1 reads the address and the TCP/IP settings. The return
    ''' value is the unlock code if unlocking failed, otherwise the code of the last read. Each
    ''' failed read only leaves its control unchanged.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte


        Dim ReadArr(,) As Integer

        Dim ModbusErr As Byte

        Try

            If ConTyp = 2 Then
                Return (1)
            End If
            'Reading Port1 Info
            '******************
            ModbusErr = 0
            ReadArr = RDConfigComm
            ' Unlocking with the password must succeed before any configuration register is read;
            ' otherwise nothing is read and the unlock code is returned.
            ModbusErr = UnLockDevCnfgRdPassWord()

            If ModbusErr = 1 Then                               ' Pass Word Unlocked
                MBVariable.SetMBVars(ReadArr, 0)
                ModbusErr = MBVariable.Glb_ReadHoldingRegister()
                If (ModbusErr = 1) Then
                    ' Assigned directly rather than through SetNumUpDwnValue. A NumericUpDown
                    ' throws when given a value outside its Minimum..Maximum, and the Catch then
                    ' returns 0.
                    NumUpDwn_Cnfg_ModBusAdr.Value = (MBRdRegBuf(0))                          ' MODBUS Address
                End If

                If ConTyp = 0 Then

                    MBVariable.SetMBVars(ReadArr, 1)
                    ModbusErr = MBVariable.Glb_ReadHoldingRegister()
                    If (ModbusErr = 1) Then
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBRdRegBuf(0))      'RS485 Baud Rate
                    End If

                    ' Row 3 holds enable flags: bit 7 is passed to ChckBitOnValue here for RS485,
                    ' and bit 8 in the TCP branch for Ethernet.
                    MBVariable.SetMBVars(ReadArr, 3)
                    ModbusErr = MBVariable.Glb_ReadHoldingRegister()
                    If (ModbusErr = 1) Then
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)      ' RS485 Enable
                    End If
                ElseIf ConTyp = 1 Then

                    MBVariable.SetMBVars(ReadArr, 2)
                    ModbusErr = MBVariable.Glb_ReadHoldingRegister()
                    If (ModbusErr = 1) Then
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))        ' MODBUS TCP PORT NUMBER
                    End If


                    MBVariable.SetMBVars(ReadArr, 3)
                    ModbusErr = MBVariable.Glb_ReadHoldingRegister()
                    If (ModbusErr = 1) Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBRdRegBuf(0), 8)        ' Ethernet Enable
                    End If


                    ' Each register packs two octets, low byte first. Register 0 = 0xA8C0 gives
                    ' octet 1 = 0xC0 (192) and octet 2 = 0xA8 (168); registers 2–3 hold the
                    ' gateway and 4–5 the subnet mask in the same layout.
                    MBVariable.SetMBVars(ReadArr, 4)
                    ModbusErr = MBVariable.Glb_ReadHoldingRegister()
                    If (ModbusErr = 1) Then
                        ' Ip Address
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, MBRdRegBuf(0) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, (MBRdRegBuf(0) >> 8) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, MBRdRegBuf(1) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, (MBRdRegBuf(1) >> 8) And &HFF)


                        ' Gateway Address
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, MBRdRegBuf(2) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, (MBRdRegBuf(2) >> 8) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, MBRdRegBuf(3) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, (MBRdRegBuf(3) >> 8) And &HFF)
                        ' Subnet Address
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, MBRdRegBuf(4) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, (MBRdRegBuf(4) >> 8) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, MBRdRegBuf(5) And &HFF)
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, (MBRdRegBuf(5) >> 8) And &HFF)
                    End If

                End If
            End If

            Return (ModbusErr)
        Catch ex As Exception

            If MBVariableDebug Then Call MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function
    ''' <summary>
    ''' Returns the next timer interval in ms: the configured poll time MBPollTimeVar minus the time
    ''' already spent since tck, with MBPollTimeMin used as the fallback.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer

        Dim TmrOutVal As Integer
        Dim CalcVal As Double

        TmrOutVal = MBPollTimeMin

        Try

            ' Ticks are 100 ns each, so dividing by 10000 gives milliseconds: 3,500,000 ticks is
            ' 350 ms.
            tck = Now.Ticks - tck
            CalcVal = tck / 10000  ' Divided to get ms value
            ' Example with MBPollTimeVar = 1000: elapsed 350 ms gives 650. Elapsed 990 ms leaves
            ' only 10, which is below 20, so MBPollTimeMin is used, as it is for any elapsed time
            ' over 1000. The Double remainder is rounded when stored in the Integer.
            If CalcVal > MBPollTimeVar Then
                TmrOutVal = MBPollTimeMin
            Else
                If (MBVariable.MBPollTimeVar - CalcVal) < 20 Then
                    TmrOutVal = MBPollTimeMin
                Else
                    TmrOutVal = MBVariable.MBPollTimeVar - CalcVal

                End If
            End If

            Return (TmrOutVal)
        Catch ex As Exception

            If MBVariableDebug Then Call MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Falls back to a fixed 1200 ms if the calculation throws.
            Return (1200)
        End Try

    End Function
    ''' <summary>
    ''' When connected, it locates the device and reads from it only if the saved main tab is 0. It
    ''' returns GetDeviceCnfg's result and arms the first poll with the full MBPollTimeVar, since no
    ''' cycle time has been spent yet. When not connected it shows a status message, clears
    ''' ScanModeActive and returns 0.
    ''' </summary>
    Public Function ScadaStart() As Byte

        Try
            Dim RetVal As Byte = 0
            If MBVariable.ConnectStatus Then
                FindDevice()

                If My.Settings.MainTabPg = 0 Then
                    Call ReadFromDevice()

                End If
                RetVal = GetDeviceCnfg()
                PollingTimer.Interval = MBVariable.MBPollTimeVar
                ' Clearing PollCancel and setting PollStatus before enabling the timer means the
                ' first tick already sees polling as active.
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True
            Else

                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If
            ' Runs whether or not the device is connected, enabling the read buttons once and
            ' clearing FirstTimeDataReady so later calls skip it.
            If (FirstTimeDataReady) Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return (RetVal)

        Catch ex As Exception
            If MBVariableDebug Then Call MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

End Class
End Namespace
