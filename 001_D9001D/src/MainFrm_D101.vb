' Polls a device over Modbus holding-register reads and turns the returned words into scaled
' labels, digital input and output states, alarm lists, scope samples and counters on the form.
' GetScadaData is the polling pass: it switches PollingTimer off, runs a fixed series of SetMBVars
' / Glb_ReadHoldingRegister blocks, decodes MBVariable.MBRdRegBuf into ScdRdBuffer and the status
' arrays, then re-arms the timer through CalcPollTmrInterval, measured from the pass's start tick.
' Most loops check MBVariable.FastRqstRspns and, when it is set, re-arm the timer and return 250
' before the pass ends. ScadaStart, ScadaStop and SetStopParam set the shared flags PollCancel,
' PollStatus and ScanModeActive. GetDevCommCnfg fills the communication settings controls.
' Delay100ms waits by pumping messages while DelayTimer_Tick counts DelayCount down.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    '=================================================================================================================
    Function GetScadaData() As Byte
        ' Any exception makes the function return 0. PollingTimer is switched off near the start,
        ' and only a completed pass or a FastRqstRspns exit turns it back on. An exception, or a
        ' failed required block, therefore returns with the timer still off.
        Try

            Dim ModBusResp, WCount, m As Integer
            Dim ModBusTmpVar(,) As Integer
            Dim RetVar As Byte
            Dim dvalue As Double
            Dim ValInt As Integer

            Dim SimReg1, SimReg2 As UInt16

            Dim DigINReg3, DigINReg4, DigINReg5 As UInt16
            Dim DigOUTReg1, DigOUTReg2, DigOUTReg3 As UInt16

            Dim tmrTik1 As Long
            Dim tmrTik2, tmrTik4 As Double

            Dim ThInt32, TestBit As Integer
            Dim ThInt64 As Long
            Dim ThUint8, ThUint81, ThUint82, ThUint32, ThUint322 As Byte
            Dim ThSingle As Double
            Dim ShiftAmnt As Int16
            Dim AlmBit, AlmFlg As Boolean

            Dim AlQty, LdDmpQty, WrnQty As Byte
            Dim Alarmtxt As String
            Dim TestUInt16, AlarmNo1 As UInt16
            Dim AlPage As Integer

            Dim alarmcn1, alarmcn2, alarmcn3 As Integer
            Dim Alarmtime As DateTime


            Dim CounterValue As Int64
            Dim CounterValueS As Int64
            Dim dvalueS As Double

            Dim BackColorBit As Boolean
            Dim BackColorByte As Boolean

            Dim IdxtrendTime As Integer

            Dim iCntNum As Integer

            Dim tmrTik3 As Long
            Dim DeltaTime As Integer
            Dim tmpval As Integer

            RetVar = 0

            ' The start tick is taken before any read, so CalcPollTmrInterval can subtract the
            ' whole pass time from the polling period. Disabling the timer stops it from ticking
            ' again while this pass is still running.
            tmrTik1 = Now.Ticks
            PollingTimer.Enabled = False

            m = 0
            WCount = 0
            dvalue = 0
            ValInt = 0

            ' The sequence table kept in ModBusTmpVar is passed to SetMBVars with an index: 0
            ' here, and 1, 3, 5 and 6 in later blocks. A Glb_ReadHoldingRegister return of 1 is
            ' treated as success throughout.
            ModBusTmpVar = ModBusRam.RDScdSequnce_D100
            MBVariable.SetMBVars(ModBusTmpVar, 0)
            RetVar = MBVariable.Glb_ReadHoldingRegister()


            If (RetVar = 1) Then

                m = 0
                Do
                    ' FastRqstRspns can cut the pass short. The timer is re-armed from the
                    ' original start tick and 250 is returned, so labels not yet reached keep
                    ' their previous text.
                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If


                    ' RegWrdSize(m) sets how entry m is decoded and how many words it uses: 1 is
                    ' one unsigned word, 129 one signed word, 2 two words with the low word first,
                    ' and 130 two signed words. Any other code leaves ScdRdBuffer(m) untouched and
                    ' does not advance WCount, so the next entry reads the same word.
                    If (ModBusRam.RegWrdSize(m) = 1) Then
                        ScdRdBuffer(m) = MBVariable.MBRdRegBuf(WCount)
                        WCount = WCount + 1
                    ElseIf (ModBusRam.RegWrdSize(m) = 129) Then
                        ValInt = MBVariable.MBRdRegBuf(WCount)
                        ' This is sign extension from 16 bits. A raw word of &HFFFE (65534) has
                        ' bit 15 set and becomes 65534 - 65536 = -2.
                        If (ValInt And &H8000) Then
                            ValInt = ValInt - &H10000
                        End If
                        ScdRdBuffer(m) = ValInt
                        WCount = WCount + 1
                    ElseIf (ModBusRam.RegWrdSize(m) = 2) Then
                        ' The word at WCount + 1 is the high half. With &H5678 at WCount and
                        ' &H1234 at WCount + 1, the result is &H12345678.
                        ThInt32 = MBVariable.MBRdRegBuf(WCount + 1)
                        ThInt32 = ThInt32 << 16
                        ThInt32 = ThInt32 + MBVariable.MBRdRegBuf(WCount)
                        ScdRdBuffer(m) = ThInt32
                        WCount = WCount + 2
                    ElseIf (ModBusRam.RegWrdSize(m) = 130) Then
                        ' The value is built in a Long so the unsigned 32-bit value fits before
                        ' the sign test. If bit 31 is set, 2^32 is subtracted, so words &HFFFF,
                        ' &HFFFF give 4294967295 - 4294967296 = -1.
                        ThInt64 = MBVariable.MBRdRegBuf(WCount + 1)
                        ThInt64 = ThInt64 << 16
                        ThInt64 = ThInt64 + MBVariable.MBRdRegBuf(WCount)
                        If (ThInt64 And &H80000000) Then
                            ThInt64 = ThInt64 - &H100000000
                        End If
                        ScdRdBuffer(m) = CInt(ThInt64)
                        WCount = WCount + 2
                    End If
                    ' Decoding covers entries 0 to 114, which are the same entries the three
                    ' display loops below cover between them.
                    m = m + 1

                Loop While m <= 114

                m = 0
                Do

                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Entries 0 to 68 are shown only when the raw value lies between
                    ' ScdMinMaxVal(m, 0) and ScdMinMaxVal(m, 1). The value is divided by
                    ' DivConstVars(m) and formatted, so with a divisor of 10 a raw 2305 becomes
                    ' 230.5 before formatting. An out-of-range value shows the text held in column
                    ' 2 instead.
                    If (ScdRdBuffer(m) >= CInt(ModBusRam.ScdMinMaxVal(m, 0)) And ScdRdBuffer(m) <= CInt(ModBusRam.ScdMinMaxVal(m, 1))) Then
                        dvalue = ScdRdBuffer(m) / ModBusRam.DivConstVars(m)
                        CalcShdLbl(m).Text = String.Format(ModBusRam.ScdValCalcFormat(m), dvalue)
                    Else
                        CalcShdLbl(m).Text = ModBusRam.ScdMinMaxVal(m, 2)
                    End If

                    m = m + 1
                Loop While m <= 68

                m = 69
                Do

                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Entries 69 to 81 use the same range test but also reject the raw value
                    ' 32767. That value shows the column 2 text even when it lies inside the
                    ' min/max range.
                    If (ScdRdBuffer(m) >= CInt(ModBusRam.ScdMinMaxVal(m, 0)) And (ScdRdBuffer(m) <= CInt(ModBusRam.ScdMinMaxVal(m, 1)) And ScdRdBuffer(m) <> 32767)) Then
                        dvalue = ScdRdBuffer(m) / ModBusRam.DivConstVars(m)
                        CalcShdLbl(m).Text = String.Format(ModBusRam.ScdValCalcFormat(m), dvalue)
                    Else
                        CalcShdLbl(m).Text = ModBusRam.ScdMinMaxVal(m, 2)
                    End If

                    m = m + 1
                Loop While m <= 81

                m = 82
                Do

                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Entries 82 to 114 go back to the plain range test.
                    If (ScdRdBuffer(m) >= CInt(ModBusRam.ScdMinMaxVal(m, 0)) And ScdRdBuffer(m) <= CInt(ModBusRam.ScdMinMaxVal(m, 1))) Then
                        dvalue = ScdRdBuffer(m) / ModBusRam.DivConstVars(m)
                        CalcShdLbl(m).Text = String.Format(ModBusRam.ScdValCalcFormat(m), dvalue)
                    Else
                        CalcShdLbl(m).Text = ModBusRam.ScdMinMaxVal(m, 2)
                    End If

                    m = m + 1
                Loop While m <= 114

                ' These two calls run only after all 115 labels have been refreshed in this pass.
                Call Me.SetCalcAnLbl()

                Call Me.SetCalcOtherUnit()

                ' Word 114 is the device's harmonic channel index. HarmChnIx follows it only when
                ' HarmChnChck is set, the value differs, and it lies between 0 and HarmChnIxMax.
                HarmChnIxOnDev = ScdRdBuffer(114)
                If HarmChnChck Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                        End If
                    End If
                End If
                ' The same bounds check guards the HarmLableStr lookup, so an index from the
                ' device outside 0 to HarmChnIxMax leaves THDChrtTtlStr unchanged.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    THDChrtTtlStr = ModBusRam.HarmLableStr(ScdRdBuffer(114))
                End If

                For m = 0 To (DigINNo - 1)

                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Word 89 packs two status bits per input, with input m taking bits 2m and
                    ' 2m+1. With word 89 = 36 (binary 100100), input 1 gets (36 >> 2) And 3 = 1
                    ' and input 2 gets (36 >> 4) And 3 = 2.
                    DigINSts(m) = ScdRdBuffer(89) >> (m * 2) And 3
                Next m
                SetDigINLbl(1)
                DrwThdChart()

            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' A failed external I/O read does not end the pass. The block is skipped and the
            ' inputs keep their previous states.
            MBVariable.SetMBVars(ModBusRam.RDExternalIO, 0)
            RetVar = MBVariable.Glb_ReadHoldingRegister()

            If (RetVar = 1) Then
                DigIN_ScadaData_Initialized_state = True

                DigINReg3 = MBVariable.MBRdRegBuf(0)
                DigINReg4 = MBVariable.MBRdRegBuf(1)

                'Digital inputs
                SimReg1 = 1
                SimReg2 = 0

                ' External input bits are stored one per entry, starting at DigINSts(8). DigINReg3
                ' bits 0 to 15 fill entries 8 to 23 and DigINReg4 bits 0 to 15 fill entries 24 to
                ' 39, overwriting whatever the two-bit decode of word 89 wrote at those indexes.
                WCount = 8
                For n As Int16 = 0 To 15
                    Dim ShftAmnt As Int16
                    ShftAmnt = n And &HF
                    ' The mask has only bit n set, so the test is true exactly when that input bit
                    ' is 1; for n = 5 the mask is 32.
                    SimReg2 = SimReg1 << ShftAmnt
                    If (DigINReg3 And SimReg2) > 0 Then
                        DigINSts(WCount) = 1
                    Else
                        DigINSts(WCount) = 0
                    End If
                    WCount = WCount + 1
                Next n

                SimReg2 = 0
                For n As Int16 = 0 To 15
                Dim ShftAmnt As Int16
                    ShftAmnt = n And &HF
                    SimReg2 = SimReg1 << ShftAmnt
                    If (DigINReg4 And SimReg2) > 0 Then
                        DigINSts(WCount) = 1
                    Else
                        DigINSts(WCount) = 0
                    End If
                    WCount = WCount + 1
                Next n

                SetDigINLbl(1)

            End If

            ' Output bits are unpacked the same way. Bits 0 to 7 of the first word fill DigOUTSts
            ' 0 to 7, the second word fills 8 to 23 and the third fills 24 to 39. A failed read
            ' only skips this step.
            MBVariable.SetMBVars(ModBusRam.RDExternalIO, 1)
            RetVar = MBVariable.Glb_ReadHoldingRegister()
            If (RetVar = 1) Then
                DigOut_ScadaData_Initialized_state = True

                DigOUTReg1 = MBVariable.MBRdRegBuf(0)
                DigOUTReg2 = MBVariable.MBRdRegBuf(1)
                DigOUTReg3 = MBVariable.MBRdRegBuf(2)

                'Digital / Relay outputs' selection values
                SimReg1 = 1
                SimReg2 = 0
                WCount = 0

                For n As Int16 = 0 To 7
                    Dim ShftAmnt As Int16
                    ShftAmnt = (n And &HF)
                    SimReg2 = SimReg1 << ShftAmnt
                    If (DigOUTReg1 And SimReg2) > 0 Then
                        DigOUTSts(WCount) = 1
                    Else
                        DigOUTSts(WCount) = 0
                    End If
                    WCount = WCount + 1
                Next n

                For n As Int16 = 0 To 15
                    Dim ShftAmnt As Int16
                    ShftAmnt = (n And &HF)
                    SimReg2 = SimReg1 << ShftAmnt
                    If (DigOUTReg2 And SimReg2) > 0 Then
                        DigOUTSts(WCount) = 1
                    Else
                        DigOUTSts(WCount) = 0
                    End If
                    WCount = WCount + 1
                Next n

                SimReg2 = 0
                For n As Int16 = 0 To 15
                    Dim ShftAmnt As Int16
                    ShftAmnt = (n And &HF)
                    SimReg2 = SimReg1 << ShftAmnt
                    If (DigOUTReg3 And SimReg2) > 0 Then
                        DigOUTSts(WCount) = 1
                    Else
                        DigOUTSts(WCount) = 0
                    End If
                    WCount = WCount + 1
                Next n

            End If

            ' This is called whether or not the output read succeeded, so the labels show the last
            ' states held in DigOUTSts.
            SetDigOUTLbl(1)

            MBVariable.SetMBVars(ModBusTmpVar, 1)
            RetVar = MBVariable.Glb_ReadHoldingRegister()
            If (RetVar = 1) Then

                ' Counts and label texts are reset every pass, so the three alarm lists are
                ' rebuilt from scratch. A fast-request exit partway through leaves them partly
                ' rebuilt.
                AlQty = 0
                LdDmpQty = 0
                WrnQty = 0
                AlPage = 0
                WCount = 0

                'Alarms to be read from 115 to 210 - "ModBusGnrlVar.ModBusRam.ALRMScdSequnce_D100"
                For m = 115 To 210
                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' Block 1 returns 96 words, stored at ScdRdBuffer 115 to 210. Words 115, 131
                    ' and 147 start the shutdown, load-dump and warning groups, and AlPage selects
                    ' the word within each group.
                    ScdRdBuffer(m) = MBVariable.MBRdRegBuf(WCount)
                    WCount = WCount + 1
                Next m

                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                Alarmtxt = ""
                ' Pages 0 to 2 give 48 bit positions per group, but only the first 44 (m + AlPage
                ' * 16 below 44) are checked. Their names come from FindScadaInputAlarm rather
                ' than the alarm text table.
                For AlPage = 0 To 2

                    For m = 0 To 15

                        If MBVariable.FastRqstRspns Then
                            PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        If m + (AlPage * 16) < 44 Then

                            ' This tests bit m of the page word, since >> binds tighter than And.
                            ' The same bit number is tested in all three groups, so one alarm can
                            ' appear in more than one list.
                            TestUInt16 = ScdRdBuffer(115 + AlPage) >> m And 1
                            If TestUInt16 = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + Me.FindScadaInputAlarm(AlPage * 16 + m) + vbCr + vbLf
                                AlQty = AlQty + 1
                            End If

                            TestUInt16 = ScdRdBuffer(131 + AlPage) >> m And 1
                            If TestUInt16 = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + Me.FindScadaInputAlarm(AlPage * 16 + m) + vbCr + vbLf
                                LdDmpQty = LdDmpQty + 1
                            End If

                            TestUInt16 = ScdRdBuffer(147 + AlPage) >> m And 1
                            If TestUInt16 = 1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + Me.FindScadaInputAlarm(AlPage * 16 + m) + vbCr + vbLf
                                WrnQty = WrnQty + 1
                            End If

                        End If

                    Next m

                Next AlPage

                '-----------------------------------------------------------

                For AlPage = 3 To 15

                    ' From page 3 on, each set bit is recorded in AlarmIxTbl as a 1-based alarm
                    ' number and named from AlarmDefStr_D100 at that number minus one. For
                    ' example, page 4 bit 2 gives 4 * 16 + 2 + 1 = 67 and text entry 66. The table
                    ' column is the running count, which already includes alarms from pages 0 to
                    ' 2. At most 44 + 13 * 16 = 252 alarms per group fit in each Byte count.
                    For m = 0 To 15

                        If MBVariable.FastRqstRspns Then
                            PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        TestUInt16 = ScdRdBuffer(115 + AlPage) >> m And 1
                        If TestUInt16 = 1 Then
                            AlarmIxTbl(0, AlQty) = AlPage * 16 + m + 1
                            Alarmtxt = ModBusRam.AlarmDefStr_D100((AlarmIxTbl(0, AlQty) - 1)).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + Alarmtxt + vbCr + vbLf
                            AlQty = AlQty + 1
                        End If

                        TestUInt16 = ScdRdBuffer(131 + AlPage) >> m And 1
                        If TestUInt16 = 1 Then
                            AlarmIxTbl(1, LdDmpQty) = AlPage * 16 + m + 1
                            Alarmtxt = ModBusRam.AlarmDefStr_D100((AlarmIxTbl(1, LdDmpQty) - 1)).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + Alarmtxt + vbCr + vbLf
                            LdDmpQty = LdDmpQty + 1
                        End If

                        TestUInt16 = ScdRdBuffer(147 + AlPage) >> m And 1
                        If TestUInt16 = 1 Then
                            AlarmIxTbl(2, WrnQty) = AlPage * 16 + m + 1
                            Alarmtxt = ModBusRam.AlarmDefStr_D100((AlarmIxTbl(2, WrnQty) - 1)).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + Alarmtxt + vbCr + vbLf
                            WrnQty = WrnQty + 1
                        End If

                    Next m

                Next AlPage

            Else
                GetScadaData = RetVar
                Exit Function
            End If

            MBVariable.SetMBVars(ModBusTmpVar, 3)
            RetVar = MBVariable.Glb_ReadHoldingRegister()
            If (RetVar = 1) Then

                'Relay outputs' selection values

                WCount = 0
                ' Block 3 fills ScdRdBuffer 212 to 220 with nine words; only word 216 is used
                ' below.
                For m = 212 To 220
                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ScdRdBuffer(m) = MBVariable.MBRdRegBuf(WCount)
                    WCount = WCount + 1
                Next m

                ' Bit m of word 216 gives output m. These states overwrite the first DigOUTNo
                ' entries set by the external output read above, and the labels are refreshed
                ' again.
                For m = 0 To (DigOUTNo - 1)

                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    DigOUTSts(m) = ScdRdBuffer(216) >> m And 1
                Next m

                SetDigOUTLbl(1)
            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' Scope samples are read only while ScopeDataEnable is set, and a failed scope read
            ' ends the pass.
            If ScopeDataEnable Then
                MBVariable.SetMBVars(ModBusTmpVar, 5)
                RetVar = MBVariable.Glb_ReadHoldingRegister()
                If (RetVar = 1) Then
                    For m = 0 To 99
                        If MBVariable.FastRqstRspns Then
                            PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        ' Samples are sign-and-magnitude rather than two's complement. Bit 15 is
                        ' the sign and the low 15 bits are the size, so &H8005 becomes -5.
                        If (MBVariable.MBRdRegBuf(m) And &H8000) Then
                            ScopeData(m) = -1 * (MBVariable.MBRdRegBuf(m) And &H7FFF)
                        Else
                            ScopeData(m) = MBVariable.MBRdRegBuf(m)
                        End If
                    Next m
                    DrwScpChart()
                Else
                    GetScadaData = RetVar
                    Exit Function
                End If
            End If

            MBVariable.SetMBVars(ModBusTmpVar, 6)
            RetVar = MBVariable.Glb_ReadHoldingRegister()
            If (RetVar = 1) Then
                For m = 0 To 14
                    If MBVariable.FastRqstRspns Then
                        PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' Counter m uses words 2m (low) and 2m+1 (high), combined in a Long so the
                    ' value stays unsigned. A high word of 1 and a low word of &H86A0 give 65536 +
                    ' 34464 = 100000, which a divisor of 1000 turns into 100 before formatting.
                    CounterData(m) = (CLng(MBVariable.MBRdRegBuf(2 * m + 1)) << 16) + MBVariable.MBRdRegBuf(2 * m)
                    dvalue = CounterData(m) / ModBusRam.DivConstCntrVars(m)

                    ' A disabled counter label shows dashes, though CounterData still holds the
                    ' decoded count.
                    If CounterShdLbl(m).Enabled Then
                        CounterShdLbl(m).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(m), dvalue)
                    Else
                        CounterShdLbl(m).Text = "-----"
                    End If

                Next m
            Else
                GetScadaData = RetVar
                Exit Function
            End If

            ' Block 8 holds counters 15 to 19 in ten words with the same word order. This loop
            ' does not check FastRqstRspns.
            MBVariable.SetMBVars(ModBusRam.RDScdSequnce_D100, 8)
            RetVar = MBVariable.Glb_ReadHoldingRegister()
            If RetVar = 1 Then

                For m = 0 To 4
                    CounterData(m + 15) = (CLng(MBVariable.MBRdRegBuf(2 * m + 1)) << 16) + MBVariable.MBRdRegBuf(2 * m)
                    dvalue = CounterData(m + 15) / ModBusRam.DivConstCntrVars(m + 15)

                    If CounterShdLbl(m + 15).Enabled Then
                        CounterShdLbl(m + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(m + 15), dvalue)
                    Else
                        CounterShdLbl(m + 15).Text = "-----"
                    End If

                Next m
            Else
                GetScadaData = RetVar
                Exit Function
            End If


            MBVariable.SetMBVars(ModBusRam.RDScdSequnce_D100, 9)
            RetVar = MBVariable.Glb_ReadHoldingRegister()
            If RetVar = 1 Then
                ' Block 9 holds counter 20 alone, and its value goes to CounterValue rather than
                ' CounterData.
                CounterValue = (CLng(MBVariable.MBRdRegBuf(1)) << 16) + MBVariable.MBRdRegBuf(0)
                dvalueS = CounterValue / ModBusRam.DivConstCntrVars(20)

                If CounterShdLbl(20).Enabled Then
                    CounterShdLbl(20).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), dvalueS)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                GetScadaData = RetVar
                Exit Function
            End If

            SetUsrPgLbl()

            ' The display picture and LED reads use three-argument SetMBVars calls instead of the
            ' sequence table. A failure here only skips the drawing or the LED update and does not
            ' end the pass.
            If LcdRdDataEnb Then
                SetGnrlPgLbl()
                MBVariable.SetMBVars(10648, 64, 8)
                RetVar = MBVariable.Glb_ReadHoldingRegister()
                If RetVar = 1 Then
                    DrawLcdPic()
                End If


                MBVariable.SetMBVars(11160, 4, 1)
                RetVar = MBVariable.Glb_ReadHoldingRegister()
                If RetVar = 1 Then
                    For m = 0 To 3
                        ' The four LED status words are copied into MBVariable.DevLedBytSts before
                        ' SetLedStatus is called.
                        MBVariable.DevLedBytSts(m) = MBVariable.MBRdRegBuf(m)
                    Next m
                    SetLedStatus()
                End If
            End If

            '--------------------------------------------------
            ' New method to implement User Configurable outputs.
            Call UserOutputs_ReadFromDevice()

            ' Reaching this point means every required block succeeded, so the timer is re-armed
            ' for what remains of the polling period.
            PollingTimer.Interval = Me.CalcPollTmrInterval(tmrTik1)
            PollingTimer.Enabled = True

            ' RetVar holds the last read attempted. That is the LED read when LcdRdDataEnb is set;
            ' otherwise it is block 9, which is 1 here.
            GetScadaData = RetVar
            Exit Function

        Catch ex As Exception
            If False Then MsgBox("GetScadaData() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            GetScadaData = 0
        End Try
    End Function

    '=================================================================================================================

    Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        Try

            Dim SysCnfgRdVar(,) As Integer
            Dim RetVar As Byte

            ' Connection type 2 reads nothing from the device and reports success at once.
            If ConTyp = 2 Then GetDevCommCnfg = 1 : Exit Function

            RetVar = 0
            SysCnfgRdVar = ModBusRam.RDConfigComm101

            'UnLock Configuration Write
            RetVar = UnLockDevCnfgRdPassWord()
            ' The configuration reads run only after the unlock call returns 1. Otherwise its
            ' status is returned and no control is changed.
            If (RetVar = 1) Then

                MBVariable.SetMBVars(SysCnfgRdVar, 0)
                RetVar = MBVariable.Glb_ReadHoldingRegister()
                If (RetVar = 1) Then
                    Me.NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.MBRdRegBuf(0)
                End If

                ' ConTyp 0 reads the serial settings and ConTyp 1 the network settings. Each
                ' control is set only when its own read returns 1, and the function returns the
                ' status of the last read attempted.
                If (ConTyp = 0) Then
                    MBVariable.SetMBVars(SysCnfgRdVar, 1)
                    RetVar = MBVariable.Glb_ReadHoldingRegister()
                    If (RetVar = 1) Then
                        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Rs485_Baud, MBVariable.MBRdRegBuf(0))
                    End If

                    MBVariable.SetMBVars(SysCnfgRdVar, 3)
                    RetVar = MBVariable.Glb_ReadHoldingRegister()
                    If (RetVar = 1) Then
                        ' The block 3 word carries enable flags: bit 7 is used here for RS485, and
                        ' bit 8 for Ethernet below.
                        Me.ChckBx_Cnfg_Rs485Enb.Checked = Me.ChckBitOnValue(MBVariable.MBRdRegBuf(0), 7) 'ChckBx_Cnfg_Rs485Enb
                    End If
                ElseIf (ConTyp = 1) Then
                    MBVariable.SetMBVars(SysCnfgRdVar, 2)
                    RetVar = MBVariable.Glb_ReadHoldingRegister()
                    If (RetVar = 1) Then
                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
                    End If

                    MBVariable.SetMBVars(SysCnfgRdVar, 3)
                    RetVar = MBVariable.Glb_ReadHoldingRegister()
                    If (RetVar = 1) Then
                        Me.ChckBx_Cnfg_EthrntEnb.Checked = Me.ChckBitOnValue(MBVariable.MBRdRegBuf(0), 8)
                    End If

                    MBVariable.SetMBVars(SysCnfgRdVar, 4)
                    RetVar = MBVariable.Glb_ReadHoldingRegister()
                    If (RetVar = 1) Then
                        ' Each of the six words holds two octets, low byte first, so a word of
                        ' &H0AC0 gives 192 for the first octet and 10 for the second. Words 0 and
                        ' 1 fill the address, 2 and 3 the gateway, and 4 and 5 the subnet mask.
                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct1, MBVariable.MBRdRegBuf(0) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct2, (MBVariable.MBRdRegBuf(0) >> 8) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct3, MBVariable.MBRdRegBuf(1) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct4, (MBVariable.MBRdRegBuf(1) >> 8) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct1, MBVariable.MBRdRegBuf(2) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct2, (MBVariable.MBRdRegBuf(2) >> 8) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct3, MBVariable.MBRdRegBuf(3) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct4, (MBVariable.MBRdRegBuf(3) >> 8) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct1, MBVariable.MBRdRegBuf(4) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct2, (MBVariable.MBRdRegBuf(4) >> 8) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct3, MBVariable.MBRdRegBuf(5) And &HFF)

                        Me.SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct4, (MBVariable.MBRdRegBuf(5) >> 8) And &HFF)

                    End If
                End If
            End If

            GetDevCommCnfg = RetVar
            Exit Function

        Catch ex As Exception
            If False Then MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            GetDevCommCnfg = 0
        End Try
    End Function

    '=================================================================================================================

    Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Try
            'From Reading start time to next reading start time.
            Dim ThInt32 As Integer = MBPollTimeMin
            Dim dres As Double
            ' DateTime ticks are 100 ns, so dividing the elapsed ticks by 10000 gives
            ' milliseconds.
            tck = (Now.Ticks - tck)
            dres = tck / 10000

            ' The next tick is set for what remains of MBPollTimeVar: with a 1000 ms period and
            ' 350 ms elapsed, the interval is 650. If the pass overran the period, or less than 20
            ' ms would remain (for example 990 ms elapsed), MBPollTimeMin is used instead.
            If dres > MBVariable.MBPollTimeVar Then
                ThInt32 = MBPollTimeMin
            ElseIf MBVariable.MBPollTimeVar - dres < 20 Then
                ThInt32 = MBPollTimeMin
            Else
                ' Under Option Strict Off, the Double remainder is converted to Integer by
                ' rounding.
                ThInt32 = MBVariable.MBPollTimeVar - dres
            End If
            CalcPollTmrInterval = ThInt32
        Catch ex As Exception
            If False Then MsgBox("CalcPollTmrInterval() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Any exception falls back to a fixed 1200 ms interval.
            CalcPollTmrInterval = 1200
        End Try
    End Function

    '=================================================================================================================

    Function ScadaStart() As Byte
        Dim RetVar As Byte
        Try
            RetVar = 0

            ' Nothing starts unless the connection is up. When it is, the device is located, data
            ' is read only when the saved main tab setting is 0, and the configuration read result
            ' becomes the return value.
            If MBVariable.ConnectStatus Then

                Me.FindDevice()

                If (My.Settings.MainTabPg = 0) Then
                    Call Me.ReadFromDevice()
                End If

                RetVar = Me.GetDeviceCnfg()

                ' The first tick waits a full polling period; later intervals are set by
                ' CalcPollTmrInterval at the end of each pass.
                PollingTimer.Interval = MBVariable.MBPollTimeVar

                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' The read buttons are enabled once, on the first call that sees FirstTimeDataReady,
            ' whether or not the connection was up.
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

            ScadaStart = (RetVar)

        Catch ex As Exception

            If False Then MsgBox("MainFrm_D500/ScadaStart() : ---> " + vbCrLf + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            ScadaStart = 0

        End Try

    End Function

    '=================================================================================================================

    Sub ScadaStop()
        ' This only sets flags and leaves PollingTimer running, whereas SetStopParam also disables
        ' the timer.
        PollCancel = True
        ScanModeActive = False
    End Sub

    '=================================================================================================================

    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    '=================================================================================================================

    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        ' The wait counts DelayTimer ticks of MBPollTimeMin each, so ms100cnt = 3 with a 100 ms
        ' minimum waits about 300 ms. A count of zero or less returns at once.
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        Do While (DelayCount > 0)
            ' DoEvents keeps the form responsive and lets DelayTimer_Tick lower DelayCount. Other
            ' queued events, including PollingTimer ticks, can also run during the wait.
            Application.DoEvents()
        Loop
        DelayTimer.Enabled = False
    End Sub

    '=================================================================================================================

    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        ' Reaching zero ends the wait loop, and the handler stops the timer itself once the count
        ' goes below zero.
        DelayCount = DelayCount - 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub


    '=================================================================================================================


End Class
End Namespace
