' Runs one full Modbus polling cycle for the main form. It stops the polling timer, then issues a
' fixed series of holding-register reads, each set up with SetMBVars and performed by
' Glb_ReadHoldingRegister. After every read it takes the reply out of MBRdRegBuf before the next
' read, decodes it into shared form buffers (ScdRdBuffer, DigINSts, DigOUTSts, CounterData,
' ScopeData) and writes the results to labels, charts, gauges and progress bars. Between steps it
' polls FastRqstRspns so that another request can cut the cycle short. The Byte result is 1 when
' every checked read succeeds, 250 when the cycle is cut short, 0 on an exception, and otherwise
' the status of the read that failed.
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

    ''' <summary>
    ''' Reads run in this order: scada row 0, external inputs, external outputs, scada rows 1 and 3,
    ''' row 5 if enabled, rows 6, 8, 9 and 10, the optional LCD and LED reads, the user outputs,
    ''' then the synchroscope, governor and AVR registers. Every GoTo ExitGetScdData keeps whatever
    ''' GetScadaData was last set to.
    ''' </summary>
    Function GetScadaData() As Byte
        Dim ioCntr As Long
        Dim i As Integer
        ' Status of the most recent read. 1 means success; for most blocks any other value ends
        ' the cycle and becomes the return value.
        Dim Sts As Byte = 0
        Dim DataIX As Integer = 0
        Dim CntrCalcValue As Double
        Dim TempDataValue As Integer
        Dim TempDataLong As Integer
        Dim TempRdDataRegister1 As UShort
        Dim TempRdDataRegister2 As UShort
        Dim TempRdDataRegister3 As UShort
        Dim TempDData1 As Short
        Dim TempDData2 As Short
        Dim TempDData3 As UShort
        Dim TempDData4 As UShort
        Dim TempDData5 As UShort
        Dim TempDData6 As UShort
        Dim TempDData7 As UShort
        Dim TempShDTxt As String
        Dim TempStoreAlarmIx As UShort
        Dim ByteCntr As Integer
        Dim TempCntr1 As Integer
        Dim TempCntr1A As Byte
        Dim TempCntr2A As Byte
        Dim TempCntr2B As Byte
        Dim TempLongCounterValue As Long
        Dim TempLongCounterValue1 As Long
        Dim TempDoubleCounterCalcValue1 As Double
        Dim TempRdDataCntr As Integer
        Dim DetCalcCntr As Byte
        Dim DigINCntr As Integer
        ' Set only once the next timer interval has been computed near the end, so that the
        ' Finally block knows whether to switch polling back on.
        Dim TimerReArm As Boolean = False

        Try


            Sts = 0
            ' Start time of this poll. Each cut-short exit and the normal end pass it to
            ' CalcPollTmrInterval, so the next interval is based on when this cycle began.
            ioCntr = Now.Ticks

            ' Stops further ticks while this long chain of serial reads runs. The timer comes back
            ' on only in the fast-request exits or in Finally.
            PollingTimer.Enabled = False

            'Read Internal Modbus voltage/current values
            DataIX = 0
            ByteCntr = 0
            CntrCalcValue = 0
            TempDataValue = 0
            ' Refers to the same array as ModBusRam.RDScdSequnce. The second argument of each
            ' SetMBVars call selects the row that describes the next read.
            Dim RDScdSequence As Integer(,) = ModBusRam.RDScdSequnce
            'aangepast 3-2-2023
            'Print A Variables
            Call SetMBVars(RDScdSequence, 0)

            ' The reply words are placed in MBRdRegBuf starting at index 0.
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then

                ' Decodes 115 entries using the type codes in RegWrdSize: 1 is UInt16, 129 is
                ' Int16, 2 is UInt32 and 130 is Int32. ByteCntr counts the words consumed. An
                ' entry with any other code keeps its old value and consumes no words, so all
                ' later entries shift.
                For DataIX = 0 To 114
                    ' This check is repeated in every loop. If FastRqstRspns is set, the timer is
                    ' rearmed with a fresh interval and the function returns 250 at once. Labels
                    ' and buffers already written keep their new values.
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    If ModBusRam.RegWrdSize(DataIX) = 1 Then
                        ' Unsigned words are copied unchanged.
                        ScdRdBuffer(DataIX) = MBRdRegBuf(ByteCntr) 'UInt16 regs
                        ByteCntr = ByteCntr + 1
                    ElseIf ModBusRam.RegWrdSize(DataIX) = 129 Then ' Int16 regs
                        TempDataValue = MBRdRegBuf(ByteCntr)
                        ' Two's-complement conversion: for example 65534 (&HFFFE) becomes -2.
                        If ((TempDataValue And &H8000) <> 0) Then
                            TempDataValue = TempDataValue - 65536
                        End If
                        ScdRdBuffer(DataIX) = TempDataValue
                        ByteCntr = ByteCntr + 1

                    ElseIf (ModBusRam.RegWrdSize(DataIX) = 2) Then 'Uint32 Regs

                        ' The low word comes first. With buf(n)=&H0001 and buf(n+1)=&H0002 the
                        ' result is &H00020001, which is 131073.
                        TempDataLong = MBRdRegBuf(ByteCntr + 1)
                        TempDataLong = (TempDataLong << 16) + MBRdRegBuf(ByteCntr)
                        ScdRdBuffer(DataIX) = TempDataLong
                        ByteCntr = ByteCntr + 2

                    ElseIf (ModBusRam.RegWrdSize(DataIX) = 130) Then 'Int32 regs

                        TempLongCounterValue = MBRdRegBuf(ByteCntr + 1)
                        TempLongCounterValue = (TempLongCounterValue << 16) + MBRdRegBuf(ByteCntr)
                        ' If bit 31 is set, 2^32 is subtracted, so &HFFFFFFFF (4294967295) becomes
                        ' -1. The work is done in a Long, so the intermediate value fits.
                        If (TempLongCounterValue And &H80000000) <> 0 Then
                            TempLongCounterValue = TempLongCounterValue - 4294967296
                        End If
                        ScdRdBuffer(DataIX) = TempLongCounterValue
                        ByteCntr = ByteCntr + 2
                    End If

                Next DataIX

                ' Values inside the limits in columns 0 and 1 of ScdMinMaxVal are divided by
                ' DivConstVars and formatted with ScdValCalcFormat. Values outside the limits show
                ' the column 2 text instead. With a divisor of 10, a raw value of 2305 is
                ' formatted as 230.5. If CInt cannot convert a limit, it throws and the cycle ends
                ' in the Catch block.
                For DataIX = 0 To 68

                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    If (ScdRdBuffer(DataIX) >= CInt(ModBusRam.ScdMinMaxVal(DataIX, 0))) And (ScdRdBuffer(DataIX) <= CInt(ModBusRam.ScdMinMaxVal(DataIX, 1))) Then
                        CntrCalcValue = ScdRdBuffer(DataIX) / DivConstVars(DataIX)
                        CalcShdLbl(DataIX).Text = String.Format(ModBusRam.ScdValCalcFormat(DataIX), CntrCalcValue)
                    Else
                        CalcShdLbl(DataIX).Text = ModBusRam.ScdMinMaxVal(DataIX, 2)
                    End If
                Next DataIX

                ' Entries 69 to 81 also treat the raw value 32767 as out of range, so it shows the
                ' column 2 text even when it lies inside the limits.
                For DataIX = 69 To 81
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    If (ScdRdBuffer(DataIX) >= CInt(ModBusRam.ScdMinMaxVal(DataIX, 0))) And ((ScdRdBuffer(DataIX) <= CInt(ModBusRam.ScdMinMaxVal(DataIX, 1))) And Not (ScdRdBuffer(DataIX) = 32767)) Then
                        CntrCalcValue = ScdRdBuffer(DataIX) / DivConstVars(DataIX)
                        CalcShdLbl(DataIX).Text = String.Format(ModBusRam.ScdValCalcFormat(DataIX), CntrCalcValue)
                    Else
                        CalcShdLbl(DataIX).Text = ModBusRam.ScdMinMaxVal(DataIX, 2)
                    End If
                Next DataIX

                For DataIX = 82 To 114
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    If (ScdRdBuffer(DataIX) >= CInt(ModBusRam.ScdMinMaxVal(DataIX, 0))) And (ScdRdBuffer(DataIX) <= CInt(ModBusRam.ScdMinMaxVal(DataIX, 1))) Then
                        CntrCalcValue = ScdRdBuffer(DataIX) / DivConstVars(DataIX)
                        CalcShdLbl(DataIX).Text = String.Format(ModBusRam.ScdValCalcFormat(DataIX), CntrCalcValue)
                    Else
                        CalcShdLbl(DataIX).Text = ModBusRam.ScdMinMaxVal(DataIX, 2)
                    End If
                Next DataIX

                ' Runs only after all 115 scaled labels have been written from ScdRdBuffer.
                Call SetCalcAnLbl()

                Call SetCalcOtherUnit()

                ' Entry 114 holds the harmonic channel index reported by the device.
                HarmChnIxOnDev = ScdRdBuffer(114)
                ' The local index and the combo box follow the device only when checking is on,
                ' the value differs and it lies between 0 and HarmChnIxMax. An out-of-range value
                ' keeps the current selection.
                If HarmChnChck = True Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If

                End If

                ' The caption and chart title use the same range guard, so an invalid index leaves
                ' the previous caption in place.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " + HarmLableStr(ScdRdBuffer(114))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If
                ' Entry 89 packs two bits per digital input: input n takes bits 2n and 2n+1,
                ' giving 0 to 3. For &H0024, input 1 gets (&H24>>2) And 3 = 1 and input 2 gets
                ' (&H24>>4) And 3 = 2.
                For DataIX = 0 To DigINNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    DigINSts(DataIX) = (ScdRdBuffer(89) >> (DataIX * 2)) And 3
                Next DataIX
                Call SetDigINLbl(1)
                ' Drawn after THDChrtTtlStr has been updated for the current channel.
                Call DrwThdChart()
                'aangepast
            Else
                ' A failure here returns before TimerReArm is set, so the timer stays off.
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If
            'aangepast 3-2-2023
            'Print D Variables
            Call SetMBVars(ModBusRam.RDExternalIO, 0)

            ' External inputs. This block has no Else, so a failed read does not end the cycle;
            ' DigINSts keeps its earlier values for these slots.
            Sts = Glb_ReadHoldingRegister()

            If Sts = 1 Then
                ' Set only after the first successful input read.
                DigIN_ScadaData_Initialized_state = True
                TempRdDataRegister1 = MBRdRegBuf(0)
                TempRdDataRegister2 = MBRdRegBuf(1)
                ' TempDData3 is the single-bit seed and TempDData6 the bit number. TempDData5 is
                ' the destination slot, starting at 8. The two registers fill DigINSts(8) through
                ' DigINSts(39). For register1=&H0005, slot 8 is 1, slot 9 is 0 and slot 10 is 1.
                TempDData3 = 1
                TempDData4 = 0
                TempDData5 = 8
                TempDData6 = 0
                For TempDData7 = 0 To 15
                    TempDData4 = TempDData3 << (TempDData6 And 15)
                    If (TempRdDataRegister1 And TempDData4) > 0 Then
                        DigINSts(TempDData5) = 1
                    Else
                        DigINSts(TempDData5) = 0
                    End If
                    TempDData5 = TempDData5 + 1
                    TempDData6 = TempDData6 + 1
                Next TempDData7

                ' TempDData5 is not reset, so the second register continues at slot 24.
                TempDData4 = 0
                TempDData6 = 0
                For TempDData7 = 0 To 15
                    TempDData4 = TempDData3 << (TempDData6 And 15)
                    If (TempRdDataRegister2 And TempDData4) > 0 Then
                        DigINSts(TempDData5) = 1
                    Else
                        DigINSts(TempDData5) = 0
                    End If
                    TempDData5 = TempDData5 + 1
                    TempDData6 = TempDData6 + 1
                Next TempDData7
                Call SetDigINLbl(1)
            End If

            ' External outputs. As with the inputs, a failed read does not stop the cycle.
            Call SetMBVars(ModBusRam.RDExternalIO, 1)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                DigOut_ScadaData_Initialized_state = True
                TempRdDataRegister1 = MBRdRegBuf(0)
                TempRdDataRegister2 = MBRdRegBuf(1)
                TempRdDataRegister3 = MBRdRegBuf(2)
                ' Register 1 contributes only bits 0 to 7, filling DigOUTSts(0..7). Register 2
                ' fills slots 8 to 23 and register 3 fills slots 24 to 39, since TempDData5 keeps
                ' counting across the loops.
                TempDData3 = 1
                TempDData4 = 0
                TempDData5 = 0
                TempDData6 = 0
                For TempDData7 = 0 To 7 '---
                    TempDData4 = TempDData3 << (TempDData6 And 15)
                    If (TempRdDataRegister1 And TempDData4) > 0 Then
                        DigOUTSts(TempDData5) = 1
                    Else
                        DigOUTSts(TempDData5) = 0
                    End If 'Slechts 8
                    TempDData5 = TempDData5 + 1
                    TempDData6 = TempDData6 + 1
                Next TempDData7

                TempDData6 = 0
                For TempDData7 = 0 To 15
                    TempDData4 = TempDData3 << (TempDData6 And 15)
                    If (TempRdDataRegister2 And TempDData4) > 0 Then
                        DigOUTSts(TempDData5) = 1
                    Else
                        DigOUTSts(TempDData5) = 0
                    End If 'Slechts 9 tm 24
                    TempDData5 = TempDData5 + 1
                    TempDData6 = TempDData6 + 1
                Next TempDData7
                TempDData4 = 0
                TempDData7 = 0
                For TempDData7 = 0 To 15
                    ' This loop shifts by the loop variable instead of TempDData6. It is the same
                    ' bit sequence, 0 to 15.
                    TempDData4 = TempDData3 << (TempDData7 And 15)
                    If (TempRdDataRegister3 And TempDData4) > 0 Then
                        DigOUTSts(TempDData5) = 1
                    Else
                        DigOUTSts(TempDData5) = 0
                    End If '25till toAdded Dummy on sb per 16011 25 - 32 (8)
                    TempDData5 = TempDData5 + 1
                Next TempDData7
            End If

            ' Runs whether or not the output read succeeded.
            Call SetDigOUTLbl(1)
            'aangepast
            Call SetMBVars(RDScdSequence, 1)
            ' Row 1 copies 96 words unchanged into ScdRdBuffer(115..210). The alarm bitmaps are 16
            ' words each: shutdown from 115, load dump from 131 and warning from 147.
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempRdDataCntr = 0
                TempCntr1A = 0
                TempCntr2B = 0
                TempCntr2A = 0
                ByteCntr = 0

                For DataIX = 115 To 210
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    ScdRdBuffer(DataIX) = MBRdRegBuf(ByteCntr)
                    ByteCntr = ByteCntr + 1
                Next DataIX
                'Reset Alarm Labels
                Lbl_Alarm_Val_ShtDwn.Text = ""
                ' All three lists are cleared and rebuilt every cycle, so cleared alarms
                ' disappear. An exit partway through leaves partial lists.
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                TempShDTxt = ""

                ' Words 0 to 2 of each bank carry 44 input alarm bits: words 0 and 1 in full and
                ' bits 0 to 11 of word 2. Each set bit's 0-based number goes to
                ' FindScadaInputAlarm. For example, word 2 bit 3 is number 35. These alarms are
                ' counted but not stored in AlarmIxTbl.
                For TempRdDataCntr = 0 To 2 'D24 t/m D96
                    For TempCntr1 = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            GoTo ExitGetScdData
                        End If
                        If (TempCntr1 + (TempRdDataCntr * 16)) < 44 Then
                            TempStoreAlarmIx = (ScdRdBuffer(115 + TempRdDataCntr) >> TempCntr1) And 1
                            If TempStoreAlarmIx = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + FindScadaInputAlarm(TempRdDataCntr * 16 + TempCntr1) + vbNewLine
                                ' TempCntr1A, TempCntr2B and TempCntr2A count shutdown, load-dump
                                ' and warning alarms. They carry over into the next loop, so
                                ' AlarmIxTbl slots there start after these alarms.
                                TempCntr1A = TempCntr1A + 1
                            End If

                            TempStoreAlarmIx = (ScdRdBuffer(131 + TempRdDataCntr) >> TempCntr1) And 1
                            If TempStoreAlarmIx = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + FindScadaInputAlarm(TempRdDataCntr * 16 + TempCntr1) + vbNewLine
                                TempCntr2B = TempCntr2B + 1
                            End If

                            TempStoreAlarmIx = (ScdRdBuffer(147 + TempRdDataCntr) >> TempCntr1) And 1
                            If TempStoreAlarmIx = 1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + FindScadaInputAlarm(TempRdDataCntr * 16 + TempCntr1) + vbNewLine
                                TempCntr2A = TempCntr2A + 1
                            End If
                        End If
                    Next TempCntr1
                Next TempRdDataCntr

                'Find Alarm State
                For TempRdDataCntr = 3 To 15 '<--
                    ' For words 3 to 15 the alarm number is word*16 + bit + 1, counted from 1. Its
                    ' text is AlarmDefStr at number - 1. For example, word 3 bit 5 gives 54 and
                    ' AlarmDefStr(53).
                    For TempCntr1 = 0 To 15
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            GoTo ExitGetScdData
                        End If
                        TempStoreAlarmIx = (ScdRdBuffer(115 + TempRdDataCntr) >> TempCntr1) And 1
                        If TempStoreAlarmIx = 1 Then
                            ' AlarmIxTbl row 0 holds shutdown alarms, row 1 load-dump alarms and
                            ' row 2 warnings, each indexed by its running count. Slots past the
                            ' current count are not cleared here.
                            AlarmIxTbl(0, TempCntr1A) = TempRdDataCntr * 16 + TempCntr1 + 1
                            TempShDTxt = AlarmDefStr(AlarmIxTbl(0, TempCntr1A) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + TempShDTxt + vbNewLine
                            TempCntr1A = TempCntr1A + 1
                        End If

                        TempStoreAlarmIx = (ScdRdBuffer(131 + TempRdDataCntr) >> TempCntr1) And 1
                        If TempStoreAlarmIx = 1 Then
                            AlarmIxTbl(1, TempCntr2B) = TempRdDataCntr * 16 + TempCntr1 + 1 '19-4-23
                            TempShDTxt = AlarmDefStr(AlarmIxTbl(1, TempCntr2B) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + TempShDTxt + vbNewLine
                            TempCntr2B = TempCntr2B + 1
                        End If

                        TempStoreAlarmIx = (ScdRdBuffer(147 + TempRdDataCntr) >> TempCntr1) And 1
                        If TempStoreAlarmIx = 1 Then

                            AlarmIxTbl(2, TempCntr2A) = TempRdDataCntr * 16 + TempCntr1 + 1
                            TempShDTxt = AlarmDefStr(AlarmIxTbl(2, TempCntr2A) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + TempShDTxt + vbNewLine
                            TempCntr2A = TempCntr2A + 1
                        End If

                    Next TempCntr1
                Next TempRdDataCntr

            Else
                ' A failed alarm read ends the cycle with its status.
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'aangepast
            'Digital OUtputs sb & static EXC Limiter only setpoint
            Call SetMBVars(RDScdSequence, 3)
            ' Row 3 copies nine words into ScdRdBuffer(212..220).
            Sts = Glb_ReadHoldingRegister()

            If Sts = 1 Then
                '219, d300, 4B
                ByteCntr = 0
                For DataIX = 212 To 220
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    ScdRdBuffer(DataIX) = MBRdRegBuf(ByteCntr)
                    ByteCntr = ByteCntr + 1
                Next DataIX

                'aangepast 19-4-2023
                For DigINCntr = 0 To DigOUTNo - 1
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    ' Entry 216 holds one bit per output, bit n for output n; &H0006 turns on
                    ' outputs 1 and 2. This overwrites DigOUTSts(0..DigOUTNo-1) from the external
                    ' output read, so these values are the ones shown.
                    DigOUTsts(DigINCntr + 0) = (ScdRdBuffer(216) >> DigINCntr) And 1
                Next DigINCntr

                Call SetDigOutLbl(1)

            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'ReadScope Buffer
            If ScopeDataEnable = True Then
                ' Read only while ScopeDataEnable is set. The reply holds 100 samples.
                Call SetMBVars(RDScdSequence, 5)
                Sts = Glb_ReadHoldingRegister()
                If Sts = 1 Then
                    For DataIX = 0 To 99
                        If FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            GoTo ExitGetScdData
                        End If
                        ' Samples use the top bit as a sign and the low 15 bits as the magnitude:
                        ' &H8005 becomes -5 and &H0005 stays 5. This differs from the Int16
                        ' decoding above.
                        If (MBRdRegBuf(DataIX) And &H8000) <> 0 Then
                            ScopeData(DataIX) = -1 * (MBRdRegBuf(DataIX) And 32767)
                        Else
                            ScopeData(DataIX) = MBRdRegBuf(DataIX)
                        End If
                    Next DataIX
                    ' Drawn once all 100 samples are stored.
                    DrwScpChart()
                Else
                    GetScadaData = Sts
                    GoTo ExitGetScdData
                End If
            End If

            'Read Counter Values
            Call SetMBVars(RDScdSequence, 6)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then

                ' Row 6 holds 15 counters of two words each, low word first. buf(1)=2 and
                ' buf(0)=100 give 2*65536+100 = 131172. CLng makes the shift in 64 bits. A
                ' disabled label shows "-----", but CounterData is still updated.
                For DataIX = 0 To 14
                    If FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        GoTo ExitGetScdData
                    End If
                    CounterData(DataIX) = (CLng(MBRdRegBuf(2 * DataIX + 1)) << 16) + MBRdRegBuf(2 * DataIX)
                    CntrCalcValue = CounterData(DataIX) / DivConstCntrVars(DataIX)
                    If CounterShdLbl(DataIX).Enabled = True Then
                        CounterShdLbl(DataIX).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(DataIX), CntrCalcValue)
                    Else
                        CounterShdLbl(DataIX).Text = "-----"
                    End If
                Next DataIX

            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'read counter values 2
            Call SetMBVars(ModBusRam.RDScdSequnce, 8)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then

                ' Row 8 fills counter slots 15 to 19 with the same layout. This loop has no
                ' fast-request check.
                For i = 0 To 4
                    CounterData(i + 15) = (CLng(MBRdRegBuf(2 * i + 1)) << 16) + MBRdRegBuf(2 * i)
                    CntrCalcValue = CounterData(i + 15) / DivConstCntrVars(i + 15)
                    If CounterShdLbl(i + 15).Enabled = True Then
                        CounterShdLbl(i + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(i + 15), CntrCalcValue)
                    Else
                        CounterShdLbl(i + 15).Text = "-----"
                    End If

                Next i

            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'read counter values 3
            Call SetMBVars(ModBusRam.RDScdSequnce, 9)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                ' Rows 9 and 10 each hold one two-word counter, shown on CounterShdLbl(20) and
                ' CounterShdLbl(21).
                TempLongCounterValue1 = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                TempDoubleCounterCalcValue1 = TempLongCounterValue1 / DivConstCntrVars(20)

                If CounterShdLbl(20).Enabled = True Then
                    CounterShdLbl(20).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), TempDoubleCounterCalcValue1)

                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If
            'read counter values 4
            Call SetMBVars(ModBusRam.RDScdSequnce, 10)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempLongCounterValue1 = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                TempDoubleCounterCalcValue1 = TempLongCounterValue1 / DivConstCntrVars(20)

                If CounterShdLbl(21).Enabled = True Then
                    CounterShdLbl(21).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), TempDoubleCounterCalcValue1)

                Else
                    CounterShdLbl(21).Text = "-----"
                End If

            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            Call SetUsrPgLbl()

            ' In this block a failed LCD or LED read only skips its drawing step; the cycle goes
            ' on.
            If LcdRdDataEnb = True Then
                'read LCd Picture lines
                'stap voor stap
                Call SetGnrlPgLbl() 'Set Frame/Labels Language

                ' Reads 64 registers from address 10648. DrawLcdPic runs only if the read
                ' succeeds.
                Call SetMBVars(10648, 64, 8)
                Sts = Glb_ReadHoldingRegister()
                If Sts = 1 Then DrawLcdPic()

                'Lees DevLedBytSts
                Call SetMBVars(11160, 4, 1)
                ' Four registers from address 11160 go into DevLedBytSts(0..3) before
                ' SetLedStatus.
                Sts = Glb_ReadHoldingRegister()
                If Sts = 1 Then
                    For i = 0 To 3
                        DevLedBytSts(i) = MBRdRegBuf(i)
                    Next i
                    Call SetLedStatus()
                End If

            End If

            'read output status
            Call UserOutputs_ReadFromDevice()

            ' The timer restarts once the sync reads have finished, so a later failure leaves
            ' polling running.
            PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
            TimerReArm = True

            '------ Sync Voltage  ---- W0-----W2
            If Lbl_Mains_Val_V_L1N.Text = "0.0 V" Or Lbl_Mains_Val_V_L1N.Text = "0,0 V" Then
                ' Both "0.0 V" and "0,0 V" are compared, so a zero mains reading is caught with
                ' either decimal separator. The jump skips the voltage, frequency and phase reads
                ' but still reads the governor and AVR values. The three check-mark labels keep
                ' their previous text.
                Lbl_SynchroscopeDeltaVValue.Text = "---"
                Lbl_SynchroscopeDeltaFValue.Text = "---"
                Lbl_SynchroscopeDeltaPhaseValue.Text = "---"
                GoTo LabelDisableAndSyncro
            End If


            'd1445 ssb & static EXC
            Call SetMBVars(1445, 3, 1)
            ' Three consecutive registers from 1445: the first, divided by 10, is the frequency
            ' limit, then the voltage limit and the angle limit. The check marks below compare
            ' against them.
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                MaxFrDiff = MBRdRegBuf(0) / 10
                MaxVltDiff = MBRdRegBuf(1)
                MaxAngDiff = MBRdRegBuf(2)
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            'StatP33
            'D3-D6 checken of spanning is en ofniet.
            ''D2x16011 = D1x528, bit 8
            'bit8 = 1 dan is apparent voltage On
            'bit8 = 0 dan is phase to neutral On
            'Checkbit 8
            DetCalcCntr = 0
            ' Bit 8 of register 1528 picks the voltage registers. A value of 0 selects 10246 and
            ' 10240; a value of 1, as from &H0100, selects 10258 and 10252.
            Call SetMBVars(1528, 1, 1) 'base point 1
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                DetCalcCntr = (MBRdRegBuf(0) >> 8) And &H1
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            If DetCalcCntr = 0 Then
                Call SetMBVars(10246, 1, 1) 'genvoltL1^
            Else
                Call SetMBVars(10258, 1, 1) 'genvoltline-line Nominator
            End If
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                ' Convert.ToUInt16 rounds the Decimal quotient to the nearest whole number, ties
                ' to even: 2304 gives 230, 2306 gives 231 and 2305 gives 230.
                GenVoltL1Nval = Convert.ToUInt16(MBRdRegBuf(0) / 10D)
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            If DetCalcCntr = 0 Then
                Call SetMBVars(10240, 1, 1) 'mainvoltl1^
            Else
                Call SetMBVars(10252, 1, 1) 'mainvoltline-line
            End If
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                MainVoltL1Nval = Convert.ToUInt16(MBRdRegBuf(0) / 10D)
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            ' The shown delta is signed (generator minus mains), but the check uses its absolute
            ' value. With 231 and 228 and a MaxVltDiff of 5, it shows "3" with a check mark; 228
            ' and 231 show "-3" and also pass.
            Lbl_SynchroscopeDeltaVValue.Text = (CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)).ToString
            If MaxVltDiff >= Math.Abs(CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)) Then
                Lbl_SynchroscopeDeltaVChck.Text = "✔"
            Else
                Lbl_SynchroscopeDeltaVChck.Text = "---"
            End If
            '-----------------------------------------

            '------ Synch Frequency ---- W3-----W5 MainFrqvalue, GenFreqVal
            'd10339-steps of 0.001, UInt16, Main Freq
            'd10338-steps of 0.001, UInt16, Gen Freq
            Call SetMBVars(10339, 1, 1) '>place
            ' Raw values above 32768 become negative by subtracting 65536. The result is divided
            ' by 10 and rounded to an integer, then divided by 10 again. Raw 5012 gives 501 before
            ' the last division, and 65036 gives -50.
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempDataValue = 0
                If MBRdRegBuf(0) > 32768 Then

                    TempDataValue = Convert.ToInt32((MBRdRegBuf(0) - 65536) / 10D)
                    GenFreqval = TempDataValue / 10

                Else
                    TempDataValue = Convert.ToInt32(MBRdRegBuf(0) / 10D)
                    GenFreqval = TempDataValue / 10
                End If
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            ' Same decoding as above; this register goes to MainFreqval.
            Call SetMBVars(10338, 1, 1) '>place
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempDataValue = 0
                If MBRdRegBuf(0) > 32768 Then
                    TempDataValue = Convert.ToInt32((MBRdRegBuf(0) - 65536) / 10D)
                    MainFreqval = TempDataValue / 10

                Else
                    TempDataValue = Convert.ToInt32(MBRdRegBuf(0) / 10D)
                    MainFreqval = TempDataValue / 10
                End If
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            ' Unlike the voltage delta, the frequency delta is shown as an absolute value. It is
            ' checked against MaxFrDiff.
            Lbl_SynchroscopeDeltaFValue.Text = Math.Abs(GenFreqval - MainFreqval).ToString
            If MaxFrDiff >= Math.Abs(GenFreqval - MainFreqval) Then
                Lbl_SynchroscopeDeltaFChck.Text = "✔"
            Else
                Lbl_SynchroscopeDeltaFChck.Text = "---"
            End If
            '-----------------------------------------

            '------ Sync Phase ---- W6-----W7
            'Read Phaseangle Main
            Call SetMBVars(10336, 1, 1) '>place
            Sts = Glb_ReadHoldingRegister()
            If Sts <> 1 Then
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If
            ' Raw values above 32768 become raw - 65536, so 65526 gives -10. This one reading is
            ' used directly as the phase delta on the gauge, the label and the check.
            If (MBRdRegBuf(0) > 32768) Then
                MainPhaseval = (65536 - MBRdRegBuf(0)) * -1
            Else
                MainPhaseval = MBRdRegBuf(0)
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            AquaGaugeDeltaPhase.Value = MainPhaseval
            Lbl_SynchroscopeDeltaPhaseValue.Text = MainPhaseval.ToString '>place
            If MaxAngDiff >= Math.Abs(MainPhaseval) Then
                Lbl_SynchroscopeDeltaPhaseChck.Text = "✔"
            Else
                Lbl_SynchroscopeDeltaPhaseChck.Text = "---"
            End If

' Reached both after a full synchroscope update and from the zero-mains jump.
LabelDisableAndSyncro:
            '-----------------------------------------

            'Lees D1437
            TempDData1 = 50
            ' Register 1437, divided by 10 and rounded, is the governor base value. Register 11377
            ' is decoded as signed and divided by 10, and half of it is added. Raw values 500 and
            ' 200 give 50 + 20/2 = 60.
            Call SetMBVars(1437, 1, 1)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempDData1 = Convert.ToInt16(MBRdRegBuf(0) / 10D)
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'Lees D11377
            Call SetMBVars(11377, 1, 1) '>place
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempDData2 = 0
                If MBRdRegBuf(0) > 32768 Then
                    TempDData2 = Convert.ToInt16((MBRdRegBuf(0) - 65536) / 10D)
                    SpeedCorrPercentval = Convert.ToInt16(TempDData1 + TempDData2 / 2D)

                Else
                    TempDData2 = Convert.ToInt16(MBRdRegBuf(0) / 10D)
                    SpeedCorrPercentval = Convert.ToInt16(TempDData1 + TempDData2 / 2D)
                End If
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            prgBrSynchroscopeGov.Value = SpeedCorrPercentval
            Lbl_SynchroscopeGovValue.Text = SpeedCorrPercentval.ToString

            'Lees D1441
            TempDData1 = 50
            ' The AVR value is built the same way from registers 1441 and 11378, but the half
            ' correction is subtracted: 500 and 200 give 50 - 10 = 40.
            Call SetMBVars(1441, 1, 1)
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempDData1 = Convert.ToInt16(MBRdRegBuf(0) / 10D)
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'Lees D11378
            Call SetMBVars(11378, 1, 1) '>place
            Sts = Glb_ReadHoldingRegister()
            If Sts = 1 Then
                TempDData2 = 0
                If MBRdRegBuf(0) > 32768 Then
                    TempDData2 = Convert.ToInt16((MBRdRegBuf(0) - 65536) / 10D)
                    VoltCorrPercentval = Convert.ToInt16(TempDData1 - TempDData2 / 2D)

                Else
                    TempDData2 = Convert.ToInt16(MBRdRegBuf(0) / 10D)
                    VoltCorrPercentval = Convert.ToInt16(TempDData1 - TempDData2 / 2D)
                End If
            Else
                GetScadaData = Sts
                GoTo ExitGetScdData
            End If

            'CHeck VEsting
            If FastRqstRspns = True Then
                PollingTimer.Interval = CalcPollTmrInterval(ioCntr)
                PollingTimer.Enabled = True
                GetScadaData = 250
                GoTo ExitGetScdData
            End If

            prgBrSynchroscopeAvr.Value = VoltCorrPercentval
            Lbl_SynchroscopeAvrValue.Text = VoltCorrPercentval.ToString
            ' Sts is 1 here, since every checked read that failed has already jumped out.
            GetScadaData = Sts

' All early exits meet here with GetScadaData already set.
ExitGetScdData:

        Catch ex As Exception
            ' Any exception, including an out-of-range UI value, ends the poll with 0. The timer
            ' comes back on only if the exception came after the restart above.
            GetScadaData = 0
        Finally
            ' The fast-request exits have already enabled the timer themselves. This covers the
            ' normal end and any failure that happens after the interval was recomputed.
            If TimerReArm Then
                PollingTimer.Enabled = True
            End If
        End Try
    End Function                                                  'Pas 6
    'END Measurements, GetScadaData.vb
    '-----------------------------------------------------------------------------
End Class
End Namespace
