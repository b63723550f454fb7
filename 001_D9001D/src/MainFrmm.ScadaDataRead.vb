' Polls a connected device over Modbus holding-register reads and pushes the decoded values into
' the form's labels, charts and status arrays. GetScadaData runs a fixed sequence of reads. Each
' read is set up by SetMBVars, run by Glb_ReadHoldingRegister, and decoded from the shared
' MBRdRegBuf before the next read reuses that buffer. Decoded values are kept in ScdRdBuffer,
' DigINSts, DigOUTSts, CounterData and ScopeData, and the later label and chart steps read those
' tables at fixed positions. The polling timer is off while the method runs. Whenever
' FastRqstRspns is set, the method schedules the next tick and stops with 250; a failed read
' returns its status, and an exception returns 0.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    'Read Scada System Data Methode
    Public Function GetScadaData() As Byte
        ' This flag is set only once the display work is done. The Finally block checks it, so
        ' every exit after that point turns the polling timer back on, including failed reads and
        ' exceptions.
        Dim TimerReArm As Boolean = False
        Try
            Dim rd_num As Integer(,)

            Dim ReadState As Byte = 0
            ' This is the start time of this poll. Every exit that re-arms the timer hands it to
            ' CalcPollTmrInterval.
            Dim StartTicks As Long = Now.Ticks

            Dim I As Integer
            Dim J As Integer

            Dim RdScdAddTbl As Integer
            Dim RdScdTbl As Integer

            Dim PrgScdValLong As Int64

            Dim SglIntScadaVal As Double
            Dim PrgScdVal1 As Integer

            Dim index As Integer
            Dim RdScdCnt As Integer

            Dim ScdPctFulScVal As Double

            Dim RegScdVal As Integer
            Dim RegScdValInt As Integer

            Dim IsRmsMode As Byte

            Dim GovValInt As Int16
            Dim GovValIntNom As Int16

            Dim VoltValInt As Int16
            Dim VoltValIntNom As Int16

            Dim OutputStates As Byte
            Dim GenRealIx2 As Byte
            Dim LdShShrIx As Byte
            Dim i_alarm As Int32

            ' The timer stays off while the poll runs, so no tick starts another poll over the
            ' same buffers. The 250 exits turn it back on, and after the display update it comes
            ' back on when the poll ends.
            PollingTimer.Enabled = False
            I = 0
            RdScdCnt = 0
            SglIntScadaVal = 0
            RegScdVal = 0

            ' Prepare to read live data
            rd_num = RDScdSequnce

            ' Start reading (see the comment the next line)
            SetMBVars(rd_num, 0)

            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()

            ' A result of 1 means the registers are now in MBRdRegBuf. If this first read fails,
            ' its status is returned with the polling timer still off and no label touched.
            If ReadState = 1 Then
                ' Pick up MB modbus data

                ' Loop over monitored live data values, get register from device and convert
                For RdScdAddTbl = 0 To 114

                    ' This check repeats through the method. When a fast request is pending, the
                    ' timer is rescheduled and the poll stops with 250, so the tables keep
                    ' whatever was decoded up to that point.
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' Code 1 copies one unsigned word as it is. A code other than 1, 129, 2 or 130
                    ' leaves the entry unchanged and uses no word from MBRdRegBuf.
                    If RegWrdSize(RdScdAddTbl) = 1 Then ' 1 word  0 - 65535

                        ScdRdBuffer(RdScdAddTbl) = MBRdRegBuf(RdScdCnt)
                        RdScdCnt += 1

                    ElseIf RegWrdSize(RdScdAddTbl) = 129 Then

                        ' Code 129 reads one word as signed two's complement. For example, &HFFFE
                        ' has bit 15 set, so it becomes 65534 - 65536 = -2.
                        RegScdVal = MBRdRegBuf(RdScdCnt)

                        If (RegScdVal And &H8000) Then
                            RegScdVal -= &H10000
                        End If

                        ScdRdBuffer(RdScdAddTbl) = RegScdVal
                        RdScdCnt += 1
                    ElseIf RegWrdSize(RdScdAddTbl) = 2 Then  ' 2 word  0 - 4294967295
                        ' Code 2 stores the low word first. A low word of &H0001 and a high word
                        ' of &H0002 give (2 << 16) + 1 = 131073.
                        RegScdValInt = MBRdRegBuf((RdScdCnt) + 1)
                        RegScdValInt = (RegScdValInt << 16) + MBRdRegBuf((RdScdCnt))
                        ScdRdBuffer(RdScdAddTbl) = RegScdValInt
                        RdScdCnt += 2
                    ElseIf RegWrdSize(RdScdAddTbl) = 130 Then  ' 2 word signed integer
                        ' Code 130 is built in an Int64 so that the sign test and the subtraction
                        ' cannot overflow. Low &HFFFF and high &HFFFF give 4294967295, and minus
                        ' 4294967296 that is -1.
                        PrgScdValLong = MBRdRegBuf((RdScdCnt) + 1)
                        PrgScdValLong = (PrgScdValLong << 16) + MBRdRegBuf((RdScdCnt))
                        If (PrgScdValLong And &H80000000) Then
                            PrgScdValLong -= 4294967296
                        End If
                        ScdRdBuffer(RdScdAddTbl) = CInt(PrgScdValLong)
                        RdScdCnt += 2
                    End If

                Next


                ' 1 Word
                For RdScdAddTbl = 0 To 68

                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' Column 0 and column 1 of ScdMinMaxVal are the inclusive limits. For example,
                    ' a raw value of 2305 with a divisor of 10 is shown as 230.5 through
                    ' ScdValCalcFormat. Values outside the limits show the column-2 text instead.
                    If ScdRdBuffer(RdScdAddTbl) >= CInt(ScdMinMaxVal(RdScdAddTbl, 0)) And ScdRdBuffer(RdScdAddTbl) <= CInt(ScdMinMaxVal(RdScdAddTbl, 1)) Then

                        SglIntScadaVal = CDbl(ScdRdBuffer(RdScdAddTbl)) / CDbl(DivConstVars(RdScdAddTbl))

                        CalcShdLbl(RdScdAddTbl).Text = String.Format(ScdValCalcFormat(RdScdAddTbl), SglIntScadaVal)

                    Else

                        CalcShdLbl(RdScdAddTbl).Text = ScdMinMaxVal(RdScdAddTbl, 2)

                    End If

                Next

                ' 2 Word Unsigned
                For RdScdAddTbl = 69 To 81

                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' In this range, &H7FFF also counts as out of range and shows the column-2
                    ' text, even when it lies between the limits.
                    If ScdRdBuffer(RdScdAddTbl) >= CInt(ScdMinMaxVal(RdScdAddTbl, 0)) And ScdRdBuffer(RdScdAddTbl) <= CInt(ScdMinMaxVal(RdScdAddTbl, 1)) And ScdRdBuffer(RdScdAddTbl) <> &H7FFF Then

                        SglIntScadaVal = CDbl(ScdRdBuffer(RdScdAddTbl)) / CDbl(DivConstVars(RdScdAddTbl))

                        CalcShdLbl(RdScdAddTbl).Text = String.Format(ScdValCalcFormat(RdScdAddTbl), SglIntScadaVal)

                    Else

                        CalcShdLbl(RdScdAddTbl).Text = ScdMinMaxVal(RdScdAddTbl, 2)

                    End If

                Next


                ' 2 Word Unsigned
                For RdScdAddTbl = 82 To 114

                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If


                    ' These entries include the harmonic channel at 114 and the packed input word
                    ' at 89. Both are also used below as raw values.
                    If ScdRdBuffer(RdScdAddTbl) >= CInt(ScdMinMaxVal(RdScdAddTbl, 0)) And ScdRdBuffer(RdScdAddTbl) <= CInt(ScdMinMaxVal(RdScdAddTbl, 1)) Then

                        SglIntScadaVal = CDbl(ScdRdBuffer(RdScdAddTbl)) / CDbl(DivConstVars(RdScdAddTbl))

                        CalcShdLbl(RdScdAddTbl).Text = String.Format(ScdValCalcFormat(RdScdAddTbl), SglIntScadaVal)

                    Else

                        CalcShdLbl(RdScdAddTbl).Text = ScdMinMaxVal(RdScdAddTbl, 2)

                    End If

                Next


                ' Set UI labels

                SetCalcAnLbl()
                ' SetCalcAnLbl and SetCalcOtherUnit run only after all 115 value labels have been
                ' filled in.
                SetCalcOtherUnit()

                ' Set HarmChnIxChnIx using MB response (on Timer1.tick to avoid conflict when scroll in quick succession)
                HarmChnIxOnDev = ScdRdBuffer(114)

                ' Write HarmChnIx value to CmbBx_HarmChnInd.SelectedIndex only once after form is initialize (first call of timer)
                ' After write to CmbBx_HarmChnInd.SelectedIndex HarmChnIx can be change using arrow buttons
                If HarmChnChck Then
                    ' The device's channel replaces HarmChnIx and the combo box selection only
                    ' while HarmChnChck is set. A value below 0 or above HarmChnIxMax is ignored.
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If

                    End If
                End If

                ' The range check keeps the HarmLableStr lookup inside the table. ScdRdBuffer(114)
                ' holds the same value as HarmChnIxOnDev.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If

                '---------------------------------------------------------------------------
                '1:  Processing received Scd on tbl using 2 bit read for each INput (low then high for each input)
                For I = 0 To DigINNo - 1

                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    DigINSts(I) = (ScdRdBuffer(89) >> I * 2) And &H3
                Next

                ' The labels are refreshed here and again after the external inputs below, each
                ' time from the current DigINSts.
                SetDigINLbl(1)

                ' The harmonic chart is drawn after THDChrtTtlStr has been updated for this poll.
                DrwThdChart()
            Else
                ' A failed first block returns before any of the later reads are tried.
                Return ReadState
            End If

            '---------------------------------------------------------------------------
            ' Start reading (see the comment the next line)
            SetMBVars(RDExternalIO, 0)
            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()


            'Read Digital  Inputs
            If ReadState = 1 Then
                ' This flag is raised only after a successful external-input read, so it stays
                ' False until the first read succeeds.
                DigIN_ScadaData_Initialized_state = True

                ' 2: Processing received Scd on tbl using for each WORD
                Dim RdDigTbl As UInt16
                Dim RdScdValue_low As UInt16
                Dim RdScdValue_high As UInt16
                Dim digTmp0 As UInt16 = 1  '0x1 Mask
                Dim digTmp1 As UInt16

                ' Bit J of the low word goes to DigINSts(12 + J) and bit J of the high word to
                ' DigINSts(28 + J). That fills entries 12 to 43.
                RdScdValue_low = MBRdRegBuf(0)
                RdScdValue_high = MBRdRegBuf(1)

                RdDigTbl = 12
                digTmp1 = 0

                For J = 0 To 15

                    ' Shift binds before And, so this is (1 << J) And &HFFFF: a one-bit mask for
                    ' bit J.
                    digTmp1 = digTmp0 << J And &HFFFF

                    If (RdScdValue_low And digTmp1) > 0 Then
                        DigINSts(RdDigTbl) = 1
                    Else
                        DigINSts(RdDigTbl) = 0
                    End If

                    RdDigTbl += 1

                Next


                digTmp1 = 0

                For J = 0 To 15

                    digTmp1 = digTmp0 << J And &HFFFF

                    If (RdScdValue_high And digTmp1) > 0 Then
                        DigINSts(RdDigTbl) = 1
                    Else
                        DigINSts(RdDigTbl) = 0
                    End If

                    RdDigTbl += 1

                Next

                SetDigINLbl(1)

            End If


            ' Start reading (see the comment the next line)
            SetMBVars(RDExternalIO, 1)
            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()

            '---------------------------------------------------------------------------

            ' Processing received Scd on tbl using for each bit
            ' Setup Digital Outputs
            If ReadState = 1 Then
                ' If the output-word read fails, this block is skipped with no early return, and
                ' SetDigOUTLbl still shows the earlier DigOUTSts.
                DigOut_ScadaData_Initialized_state = True

                ' 2: Processing received Scd on tbl using for each WORD
                Dim RdDigTbl As UInt16
                Dim RdScdValue_0 As UInt16
                Dim RdScdValue_1 As UInt16
                Dim RdScdValue_2 As UInt16
                Dim digTmp0 As UInt16 = 1  '0x1 Mask
                Dim digTmp1 As UInt16

                ' Only bits 0 to 7 of word 0 are used, as DigOUTSts 0 to 7. Word 1 fills 8 to 23
                ' and word 2 fills 24 to 39.
                RdScdValue_0 = MBRdRegBuf(0)
                RdScdValue_1 = MBRdRegBuf(1)
                RdScdValue_2 = MBRdRegBuf(2)
                RdDigTbl = 0
                digTmp1 = 0

                For J = 0 To 7

                    digTmp1 = digTmp0 << J And &HFFFF

                    If (RdScdValue_0 And digTmp1) > 0 Then
                        DigOUTSts(RdDigTbl) = 1
                    Else
                        DigOUTSts(RdDigTbl) = 0
                    End If

                    RdDigTbl += 1

                Next


                For J = 0 To 15

                    digTmp1 = digTmp0 << J And &HFFFF

                    If (RdScdValue_1 And digTmp1) > 0 Then
                        DigOUTSts(RdDigTbl) = 1
                    Else
                        DigOUTSts(RdDigTbl) = 0
                    End If

                    RdDigTbl += 1

                Next
                digTmp1 = 0
                For J = 0 To 15

                    digTmp1 = digTmp0 << J And &HFFFF

                    If (RdScdValue_2 And digTmp1) > 0 Then
                        DigOUTSts(RdDigTbl) = 1
                    Else
                        DigOUTSts(RdDigTbl) = 0
                    End If

                    RdDigTbl += 1

                Next

            End If
            '---------------------------------------------------------------------------
            SetDigOUTLbl(1)

            ' Start reading (see the comment the next line)
            SetMBVars(rd_num, 1)
            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()


            ' Block 1 holds the alarm bit words. If this read fails, the poll ends with its status
            ' and the alarm labels keep the previous poll's text.
            If ReadState = 1 Then

                ' The counters count active alarms per category: shutdown, load dump and warning.
                ' Each count is also the next free slot in AlarmIxTbl.
                OutputStates = 0
                GenRealIx2 = 0
                LdShShrIx = 0
                i_alarm = 0

                ' Processing received Scd on tbl
                RdScdCnt = 0
                ' The 96 words are copied raw. Shutdown words land at 115 to 130, load-dump words
                ' at 131 to 146 and warning words at 147 to 162. This method does not read 163 to
                ' 210.
                For RdScdTbl = 115 To 210
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If
                    ScdRdBuffer(RdScdTbl) = MBRdRegBuf(RdScdCnt)
                    RdScdCnt += 1
                Next


                '---------------------------------------------------------------------------
                Lbl_Alarm_Val_ShtDwn.Text = ""
                ' All three alarm labels start empty, so each poll rebuilds their lists from the
                ' current bits instead of adding to the old text.
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                Dim VrtAlarmTxt As String = ""
                Dim RegOut As UInt16
                Dim J1 As Integer

                ' The first three words of each category hold input alarms numbered J1*16+J, whose
                ' text comes from FindScadaInputAlarm. Only numbers 0 to 43 are used.
                For J1 = 0 To 2
                    For J = 0 To 15
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                            PollingTimer.Enabled = True
                            Return 250
                        End If

                        If J + (J1 * 16) < 44 Then   ' To avoid writing no-exist alarm 

                            ' For example, J1 = 2 and J = 11 test bit 11 of ScdRdBuffer(117),
                            ' which is input alarm 43, the last one accepted.
                            RegOut = (ScdRdBuffer(115 + J1) >> J) And &H1

                            If RegOut = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm(CByte(J1 * 16 + J)) & vbNewLine
                                OutputStates += 1
                            End If

                            RegOut = (ScdRdBuffer(131 + J1) >> J) And &H1

                            If RegOut = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm(CByte(J1 * 16 + J)) & vbNewLine
                                GenRealIx2 += 1
                            End If

                            RegOut = (ScdRdBuffer(147 + J1) >> J) And &H1

                            If RegOut = 1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm(CByte(J1 * 16 + J)) & vbNewLine
                                LdShShrIx += 1
                            End If

                        End If
                    Next
                Next

                ' Words 3 to 15 carry alarm numbers J1*16+J+1, from 49 up to 256. For example, J1
                ' = 3 and J = 2 is alarm 51, whose text is AlarmDefStr(50).
                For J1 = 3 To 15
                    For J = 0 To 15
                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                            PollingTimer.Enabled = True
                            Return 250
                        End If

                        RegOut = (ScdRdBuffer(115 + J1) >> J) And &H1

                        If RegOut = 1 Then
                            ' The slot index continues from the count of input alarms above.
                            ' Positions below that count are not written by this loop.
                            AlarmIxTbl(0, OutputStates) = CUShort(J1 * 16 + J + 1)
                            VrtAlarmTxt = AlarmDefStr(AlarmIxTbl(0, OutputStates) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & VrtAlarmTxt & vbNewLine
                            OutputStates += 1
                        End If

                        RegOut = (ScdRdBuffer(131 + J1) >> J) And &H1

                        If RegOut = 1 Then
                            AlarmIxTbl(1, GenRealIx2) = CUShort(J1 * 16 + J + 1)
                            VrtAlarmTxt = AlarmDefStr(AlarmIxTbl(1, GenRealIx2) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & VrtAlarmTxt & vbNewLine
                            GenRealIx2 += 1
                        End If

                        RegOut = (ScdRdBuffer(147 + J1) >> J) And &H1

                        If RegOut = 1 Then
                            AlarmIxTbl(2, LdShShrIx) = CUShort(J1 * 16 + J + 1)
                            VrtAlarmTxt = AlarmDefStr(AlarmIxTbl(2, LdShShrIx) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & VrtAlarmTxt & vbNewLine
                            LdShShrIx += 1
                        End If

                    Next
                Next


            Else
                ' A failed alarm read ends the poll here with its status.
                Return ReadState
            End If

            ' Start reading (see the comment the next line)
            SetMBVars(rd_num, 3)

            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()


            ' Block 3 fills ScdRdBuffer 212 to 220, nine words in all. Entry 211 is not written by
            ' this method.
            If ReadState = 1 Then

                ' Processing received Scd on tbl
                RdScdCnt = 0
                For RdScdTbl = 212 To 220

                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ScdRdBuffer(RdScdTbl) = MBRdRegBuf(RdScdCnt)
                    RdScdCnt += 1

                Next

                ' Digital Out
                For RdScdTbl = 0 To DigOUTNo - 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If

                    ' Bit n of word 216 becomes DigOUTSts(n). This replaces, for every n below
                    ' DigOUTNo, the value decoded from the external-output words above.
                    DigOUTSts(RdScdTbl) = ((ScdRdBuffer(216) >> RdScdTbl) And &H1)
                Next

                SetDigOUTLbl(1)

            Else
                Return ReadState
            End If


            ' When ScopeDataEnable is False the scope read is skipped entirely, and ScopeData and
            ' its chart stay as they were.
            If ScopeDataEnable = True Then

                ' Start reading (see the comment the next line)
                SetMBVars(rd_num, 5)


                ' Allow code execution in the background
                ReadState = Glb_ReadHoldingRegister()
                If ReadState = 1 Then

                    ' Processing received Scd on tbl
                    For RdScdTbl = 0 To 99

                        If FastRqstRspns Then
                            PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                            PollingTimer.Enabled = True
                            Return 250
                        End If

                        ' Scope samples use sign and magnitude: bit 15 is the sign and the low 15
                        ' bits are the size. For example, &H8064 becomes -100.
                        If (MBRdRegBuf(RdScdTbl) And &H8000) Then
                            ScopeData(RdScdTbl) = -1 * (MBRdRegBuf(RdScdTbl) And &H7FFF)
                        Else
                            ScopeData(RdScdTbl) = MBRdRegBuf(RdScdTbl)
                        End If

                    Next

                    ' The chart is drawn only after all 100 samples are decoded.
                    DrwScpChart()

                Else
                    Return ReadState
                End If

            End If



            ' Start reading (see the comment the next line)
            SetMBVars(rd_num, 6)

            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then

                ' Processing received Scd on tbl
                For RdScdTbl = 0 To 14

                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                        PollingTimer.Enabled = True
                        Return 250
                    End If
                    ' Each counter is two words, low word first. CLng keeps the shift from
                    ' overflowing. For example, low &H86A0 and high &H0001 give 100000, which is
                    ' shown as 1000 with a divisor of 100.
                    CounterData(RdScdTbl) = (CLng(MBRdRegBuf(2 * RdScdTbl + 1)) << 16) + MBRdRegBuf(2 * RdScdTbl)

                    ScdPctFulScVal = CDbl(CounterData(RdScdTbl)) / CDbl(DivConstCntrVars(RdScdTbl))
                    ' A disabled label shows dashes, but CounterData still holds the new value.
                    If CounterShdLbl(RdScdTbl).Enabled = True Then
                        CounterShdLbl(RdScdTbl).Text = String.Format(ScdCntrValCalcFormat(RdScdTbl), ScdPctFulScVal)
                    Else
                        CounterShdLbl(RdScdTbl).Text = "-----"
                    End If

                Next

            Else
                Return ReadState
            End If

            ' Start reading (see the comment the next line)
            SetMBVars(RDScdSequnce, 8)


            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then

                ' Processing received Scd on tbl
                For RdScdTbl = 0 To 4

                    ' Block 8 adds five more counters with the same decoding, stored at positions
                    ' 15 to 19 of the counter tables.
                    CounterData(RdScdTbl + 15) = (CLng(MBRdRegBuf(2 * RdScdTbl + 1)) << 16) + MBRdRegBuf(2 * RdScdTbl)

                    ScdPctFulScVal = CDbl(CounterData(RdScdTbl + 15)) / CDbl(DivConstCntrVars(RdScdTbl + 15))
                    If CounterShdLbl(RdScdTbl + 15).Enabled = True Then
                        CounterShdLbl(RdScdTbl + 15).Text = String.Format(ScdCntrValCalcFormat(RdScdTbl + 15), ScdPctFulScVal)
                    Else
                        CounterShdLbl(RdScdTbl + 15).Text = "-----"
                    End If

                Next

            Else
                Return ReadState
            End If

            ' Start reading (see the comment the next line)

            SetMBVars(RDScdSequnce, 9)


            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then

                ' Here ScdPctFulScVal first holds the raw 32-bit count, built low word first, and
                ' SglIntScadaVal holds the scaled value.
                ScdPctFulScVal = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                SglIntScadaVal = CDbl(ScdPctFulScVal) / CDbl(DivConstCntrVars(20))

                If CounterShdLbl(20).Enabled = True Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), SglIntScadaVal)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If

            Else
                Return ReadState
            End If

            ' Start reading (see the comment the next line)
            SetMBVars(RDScdSequnce, 10)


            ' Allow code execution in the background
            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then

                ' Block 10 is decoded the same way as block 9 and fills counter label 21.
                ScdPctFulScVal = (CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0)
                SglIntScadaVal = CDbl(ScdPctFulScVal) / CDbl(DivConstCntrVars(20))

                If CounterShdLbl(21).Enabled = True Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), SglIntScadaVal)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If

            Else
                Return ReadState
            End If

            ' The user page labels are set after every counter and table update of this poll.
            SetUsrPgLbl()

            '=================================================

            If LcdRdDataEnb = True Then

                ' The screen and LED mirror is read only while LcdRdDataEnb is set. Failed reads
                ' in this part are ignored rather than returned.
                SetGnrlPgLbl()

                '65768 ~ 10648 & 73316 ~ 11160
                SetMBVars(10648, &H40, 8)
                ' This reads 64 registers (&H40) starting at 10648. DrawLcdPic runs only when that
                ' read succeeds.
                ReadState = Glb_ReadHoldingRegister()
                If ReadState = 1 Then
                    DrawLcdPic()
                End If

                SetMBVars(11160, 4, 1)
                ReadState = Glb_ReadHoldingRegister()
                If ReadState = 1 Then
                    ' The four LED status words are copied one to one into DevLedBytSts(0) to
                    ' DevLedBytSts(3) before SetLedStatus draws them.
                    For index = 0 To 3
                        DevLedBytSts(index) = MBRdRegBuf(index)

                    Next
                    SetLedStatus()

                End If
            End If
            '=================================================

            UserOutputs_ReadFromDevice()

            ' The interval is worked out from StartTicks, so time spent on this poll counts toward
            ' it. The timer comes back on only once the reads after this point have finished.
            PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
            ' From here on, every exit, including failed reads and exceptions, re-enables the
            ' timer through Finally.
            TimerReArm = True

            '################################################
            ' synchroscope    <Uint16 value below must be set equal to the value set in slave device>
            '################################################
            If Lbl_Mains_Val_V_L1N.Text = "0.0 V" Or Lbl_Mains_Val_V_L1N.Text = "0,0 V" Then
                ' The synchroscope comparison is skipped when the mains L1-N label shows zero in
                ' either decimal-separator format. The three delta labels then show dashes, and
                ' the check labels keep their earlier text.
                Lbl_SynchroscopeDeltaVValue.Text = "---"
                Lbl_SynchroscopeDeltaFValue.Text = "---"
                Lbl_SynchroscopeDeltaPhaseValue.Text = "---"
            Else

                ' Three limit registers are read from 1445: frequency, voltage and phase angle.
                SetMBVars(1445, 3, 1)
                ReadState = Glb_ReadHoldingRegister()

                If ReadState = 1 Then
                    ' The frequency limit is stored in tenths of a hertz, so a raw 5 allows 0.5
                    ' Hz.
                    MaxFrDiff = MBRdRegBuf(0) / 10.0      ' max allowed difference between gen and main in Hz
                    MaxVltDiff = MBRdRegBuf(1)               ' max allowed difference between gen and main in V
                    MaxAngDiff = MBRdRegBuf(2)                ' max allowed difference between gen and main in degree
                Else
                    Return ReadState
                End If

                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                '---------------------------------------------------------------------------------------
                '---------------------------------------------------------------------------------------


                'Check RmsMode
                IsRmsMode = 0

                SetMBVars(1528, 1, 1)
                ReadState = Glb_ReadHoldingRegister()

                If ReadState = 1 Then
                    ' Bit 8 of register 1528 switches the two voltage reads below to their RMS
                    ' register addresses.
                    IsRmsMode = ((MBRdRegBuf(0) >> 8) And &H1)  '-- RMS if True
                Else
                    Return ReadState
                End If

                If (IsRmsMode = 0) Then
                    SetMBVars(10246, 1, 1) ' Actual Voltage Prim L1-N
                Else
                    SetMBVars(10258, 1, 1) ' Actual Voltage Prim L1-N `  RMS
                End If
                ReadState = Glb_ReadHoldingRegister()

                If ReadState = 1 Then
                    ' Convert.ToUInt16 on a Decimal rounds to the nearest whole number, with ties
                    ' going to the even number. A raw 2304 gives 230, 2305 gives 230 and 2315
                    ' gives 232.
                    GenVoltL1Nval = Convert.ToUInt16(MBRdRegBuf(0) / 10D)
                Else
                    Return ReadState
                End If

                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                    PollingTimer.Enabled = True
                    Return 250
                End If

                If (IsRmsMode = 0) Then
                    SetMBVars(10240, 1, 1) ' Actual Voltage Prim L1-N
                Else
                    SetMBVars(10252, 1, 1) ' Actual Voltage Prim L1-N `  RMS
                End If

                ReadState = Glb_ReadHoldingRegister()

                If ReadState = 1 Then
                    MainVoltL1Nval = Convert.ToUInt16(MBRdRegBuf(0) / 10D)
                Else
                    Return ReadState
                End If

                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                    PollingTimer.Enabled = True
                    Return 250
                End If

                ' The shown delta is signed, generator minus mains, while the check uses its
                ' absolute value. For example, 232 and 228 show "4", which passes when MaxVltDiff
                ' is 4 or more.
                Lbl_SynchroscopeDeltaVValue.Text = (CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)).ToString

                If MaxVltDiff >= Math.Abs(CInt(GenVoltL1Nval) - CInt(MainVoltL1Nval)) Then
                    Lbl_SynchroscopeDeltaVChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaVChck.Text = "---"
                End If

                '----------------------------------------------------------------------------------------------
                '----------------------------------------------------------------------------------------------
                SetMBVars(10339, 1, 1)

                ReadState = Glb_ReadHoldingRegister()

                If ReadState = 1 Then
                    RegScdVal = 0

                    ' Raw values above &H8000 are read as negative; &H8000 itself stays positive.
                    ' A raw 5003 gives 500.3, rounded to 500, then 50.0 Hz. A raw 5005 gives
                    ' 500.5, which rounds to the even 500 and so also shows 50.0.
                    If MBRdRegBuf(0) > &H8000 Then

                        RegScdVal = Convert.ToInt32((MBRdRegBuf(0) - 65536) / 10D)
                        GenFreqval = RegScdVal / 10.0

                    Else
                        PrgScdVal1 = MBRdRegBuf(0)

                        RegScdVal = Convert.ToInt32(PrgScdVal1 / 10D)

                        GenFreqval = RegScdVal / 10.0
                    End If

                Else
                    Return ReadState
                End If
                '----------------------------------------------------------------------------------------------
                '----------------------------------------------------------------------------------------------

                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                    PollingTimer.Enabled = True
                    Return 250
                End If

                SetMBVars(10338, 1, 1)

                ReadState = Glb_ReadHoldingRegister()

                If ReadState = 1 Then
                    RegScdVal = 0

                    If MBRdRegBuf(0) > &H8000 Then

                        RegScdVal = Convert.ToInt32((MBRdRegBuf(0) - 65536) / 10D)
                        MainFreqval = RegScdVal / 10.0

                    Else
                        PrgScdVal1 = MBRdRegBuf(0)
                        RegScdVal = Convert.ToInt32(PrgScdVal1 / 10D)
                        MainFreqval = RegScdVal / 10.0
                    End If

                Else
                    Return ReadState
                End If

                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                    PollingTimer.Enabled = True
                    Return 250
                End If

                ' The frequency label shows the absolute difference, so the sign of the gap is not
                ' displayed.
                Lbl_SynchroscopeDeltaFValue.Text = (Math.Abs(GenFreqval - MainFreqval)).ToString

                If MaxFrDiff >= Math.Abs(GenFreqval - MainFreqval) Then
                    Lbl_SynchroscopeDeltaFChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaFChck.Text = "---"
                End If

                '----------------------------
                ' Read Phase
                '----------------------------
                SetMBVars(10336, 1, 1)
                ReadState = Glb_ReadHoldingRegister()
                If ReadState <> 1 Then Return ReadState
                ' For example, a raw 65526 is above &H8000, so the phase becomes (65536 - 65526) *
                ' -1 = -10.
                If MBRdRegBuf(0) > &H8000 Then
                    MainPhaseval = (&H10000 - MBRdRegBuf(0)) * -1
                Else
                    MainPhaseval = MBRdRegBuf(0)
                End If

                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                    PollingTimer.Enabled = True
                    Return 250
                End If

                '-----------------------------------
                ' Set Phase Aqua meter value
                '-----------------------------------
                AquaGaugeDeltaPhase.Value = CSng(MainPhaseval)
                Lbl_SynchroscopeDeltaPhaseValue.Text = MainPhaseval.ToString

                ' The phase check compares the absolute angle with MaxAngDiff, so -10 and 10 pass
                ' or fail alike.
                If MaxAngDiff >= Math.Abs(MainPhaseval) Then
                    Lbl_SynchroscopeDeltaPhaseChck.Text = "✔"
                Else
                    Lbl_SynchroscopeDeltaPhaseChck.Text = "---"
                End If

            End If

            ' Phase corrections
            GovValIntNom = 50

            ' The governor and voltage correction part runs whether or not the synchroscope part
            ' above ran. A raw 500 here gives a nominal value of 50.
            SetMBVars(1437, 1, 1)

            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then
                GovValIntNom = Convert.ToInt16(MBRdRegBuf(0) / 10D)
            Else
                Return ReadState
            End If

            SetMBVars(11377, 1, 1)

            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then
                GovValInt = 0

                ' The correction is signed and divided by 10, and half of it is added to the
                ' nominal. For example, a raw 65336 gives -200, then -20, so the result is 50 - 10
                ' = 40.
                If MBRdRegBuf(0) > &H8000 Then
                    GovValInt = Convert.ToInt16((MBRdRegBuf(0) - 65536) / 10D)
                    SpeedCorrPercentval = Convert.ToInt16((GovValIntNom + (GovValInt / 2D)))

                Else
                    PrgScdVal1 = MBRdRegBuf(0)
                    GovValInt = Convert.ToInt16(PrgScdVal1 / 10D)
                    SpeedCorrPercentval = Convert.ToInt16((GovValIntNom + (GovValInt / 2D)))
                End If
            Else
                Return ReadState
            End If

            If FastRqstRspns Then
                PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                PollingTimer.Enabled = True
                Return 250
            End If

            ' The bar and the label both show the combined value worked out above.
            prgBrSynchroscopeGov.Value = SpeedCorrPercentval
            Lbl_SynchroscopeGovValue.Text = SpeedCorrPercentval.ToString

            ' Voltage corrections
            VoltValIntNom = 50
            ' The voltage nominal comes from 1441 and is scaled by 10 in the same way as the
            ' governor nominal.
            SetMBVars(1441, 1, 1)
            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then
                VoltValIntNom = Convert.ToInt16(MBRdRegBuf(0) / 10D)
            Else
                Return ReadState
            End If

            SetMBVars(11378, 1, 1)

            ReadState = Glb_ReadHoldingRegister()

            If ReadState = 1 Then
                VoltValInt = 0

                ' Here half of the correction is subtracted, not added. For example, a raw 100
                ' gives 10, so the result is 50 - 5 = 45.
                If MBRdRegBuf(0) > &H8000 Then
                    VoltValInt = Convert.ToInt16((MBRdRegBuf(0) - 65536) / 10D)
                    VoltCorrPercentval = Convert.ToInt16((VoltValIntNom - (VoltValInt / 2D)))
                Else
                    PrgScdVal1 = MBRdRegBuf(0)
                    VoltValInt = Convert.ToInt16(PrgScdVal1 / 10D)
                    VoltCorrPercentval = Convert.ToInt16((VoltValIntNom - (VoltValInt / 2D)))
                End If

            Else
                Return ReadState
            End If

            If FastRqstRspns Then
                PollingTimer.Interval = CalcPollTmrInterval(StartTicks)
                PollingTimer.Enabled = True
                Return 250
            End If

            prgBrSynchroscopeAvr.Value = VoltCorrPercentval
            Lbl_SynchroscopeAvrValue.Text = VoltCorrPercentval.ToString

            ' Every read above has succeeded by this point, so this returns 1.
            Return ReadState
        Catch ex As Exception

            ' An exception makes the method return 0. The timer comes back on only if the
            ' exception happened after TimerReArm was set.
            GetScadaData = 0

        Finally
            ' This runs for every return, so the late failure exits do not have to re-enable the
            ' timer themselves.
            If TimerReArm Then
                PollingTimer.Enabled = True
            End If
        End Try

    End Function

End Class
End Namespace
