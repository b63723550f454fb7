' Polls a device over Modbus and pushes the decoded values into this form's labels, charts and
' status arrays. GetScadaData runs one poll cycle. It disables PollingTimer and runs a fixed
' sequence of holding-register reads, each set up with MBVariable.SetMBVars and run by
' Glb_ReadHoldingRegister. After each read it decodes MBVariable.MBRdRegBuf from index 0, before
' the next read refills it. Throughout the cycle it checks MBVariable.FastRqstRspns and, when that
' flag is set, re-arms the timer and returns 250 at once. CalcPollTmrInterval shortens the next
' timer interval by the time the cycle took, ScadaStart arms the timer for the first poll, and
' GetDevCommCnfg loads communication settings into the configuration controls after an unlock
' step.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the Result of the last read it ran, where 1 means success, 250 means an early exit
    ''' for a fast request, and 0 means an exception. A failed read in a mandatory block returns
    ''' that block's Result straight away. On that path and on the exception path the timer is not
    ''' re-enabled here. Failures in the external I/O reads and in the LCD/LED reads do not end the
    ''' cycle.
    ''' </summary>
    Public Function GetScadaData() As Byte

        Dim I, DataCnt As Integer
        Dim SdCfg(,) As Integer
        Dim Result As Byte
        Dim RetVlInt As Integer
        Dim tck, RetVlLng As Long
        Dim yy As Double
        Dim tmpInt As Integer
        Try

            Result = 0
            ' The start time in 100 ns ticks is passed to CalcPollTmrInterval, so the next
            ' interval is reduced by however long this cycle took.
            tck = Now.Ticks
            ' The timer stays off while the cycle runs, so it cannot fire again mid-read. It is
            ' turned back on only at the fast-request exits and at the normal end.
            PollingTimer.Enabled = False

            I = 0 : DataCnt = 0 : yy = 0 : RetVlInt = 0

            ' SdCfg and RDScdSequnce are the same array. Later reads use it with block indices 0,
            ' 1, 3, 5, 6 through SdCfg and 8, 9, 10 through RDScdSequnce.
            SdCfg = RDScdSequnce

            Call MBVariable.SetMBVars(SdCfg, 0) ' Config Monitor
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then

                ' ========================Read Defined Mapped Data=========================1
                For I = 0 To 114
                    ' When a fast request is pending, the cycle is abandoned. The timer is
                    ' re-armed with the remaining interval, and the return value 250 is distinct
                    ' from any read status.
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    Select Case RegWrdSize(I)

                        Case 1
                            '      ' ============Unsigned Word---MBWord======
                            ScdRdBuffer(I) = CInt(MBVariable.MBRdRegBuf(DataCnt))
                            DataCnt = DataCnt + 1

                        Case 129
                            '      ' ======Signed Word=======
                            RetVlInt = CInt(MBVariable.MBRdRegBuf(DataCnt))
                            ' Two's-complement sign extension: a register of &HFFFE (65534) has
                            ' bit 15 set and becomes 65534 - 65536 = -2.
                            If (RetVlInt And &H8000) Then RetVlInt = RetVlInt - &H10000
                            ScdRdBuffer(I) = RetVlInt
                            DataCnt = DataCnt + 1

                        Case 2
                            '      ' ===============Unsigned DWord---MBDWord=======

                            tmpInt = CInt(MBVariable.MBRdRegBuf(DataCnt + 1))
                            ' The high word comes from DataCnt+1 and the low word from DataCnt.
                            ' For example, registers [1, 2] give (2 << 16) + 1 = 131073.
                            tmpInt = (tmpInt << 16) + CInt(MBVariable.MBRdRegBuf(DataCnt))
                            ScdRdBuffer(I) = tmpInt
                            DataCnt = DataCnt + 2

                        Case 130
                            '      ' ========================Signed DWord/Long===============
                            RetVlLng = CInt(MBVariable.MBRdRegBuf(DataCnt + 1))
                            RetVlLng = (RetVlLng << 16) + CInt(MBVariable.MBRdRegBuf(DataCnt))
                            ' The value is built in a Long, so bit 31 can be tested. High &HFFFF
                            ' and low &HFFFE give 4294967294, which minus 2^32 is -2.
                            If (RetVlLng And &H80000000) Then RetVlLng = RetVlLng - &H100000000
                            ScdRdBuffer(I) = CInt(RetVlLng)
                            DataCnt = DataCnt + 2

                    End Select

                Next
                ' ========================Test the data=========================1

                For I = 0 To 68

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' A value within ScdMinMaxVal columns 0 and 1 is scaled and formatted. For
                    ' example, a raw 2305 with divisor 10 shows as 230.5 in that entry's format.
                    ' Any other value shows the column 2 text instead.
                    If ((ScdRdBuffer(I) >= CInt(ScdMinMaxVal(I, 0))) And ((ScdRdBuffer(I) <= CInt(ScdMinMaxVal(I, 1))))) Then
                        yy = ScdRdBuffer(I) / DivConstVars(I)
                        CalcShdLbl(I).Text = String.Format(ScdValCalcFormat(I), yy)
                    Else
                        CalcShdLbl(I).Text = ScdMinMaxVal(I, 2)
                    End If

                Next

                ' Entries 69 to 81 also treat 32767 as invalid, even when it lies within their
                ' limits.
                For I = 69 To 81
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ((ScdRdBuffer(I) >= CInt(ScdMinMaxVal(I, 0))) And (((ScdRdBuffer(I) <= CInt(ScdMinMaxVal(I, 1)) And Not ScdRdBuffer(I) = 32767)))) Then
                        yy = ScdRdBuffer(I) / DivConstVars(I)
                        CalcShdLbl(I).Text = String.Format(ScdValCalcFormat(I), yy)
                    Else
                        CalcShdLbl(I).Text = ScdMinMaxVal(I, 2)
                    End If
                Next

                For I = 82 To 114

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ((ScdRdBuffer(I) >= CInt(ScdMinMaxVal(I, 0))) And ((ScdRdBuffer(I) <= CInt(ScdMinMaxVal(I, 1))))) Then
                        yy = ScdRdBuffer(I) / DivConstVars(I)
                        CalcShdLbl(I).Text = String.Format(ScdValCalcFormat(I), yy)
                    Else
                        CalcShdLbl(I).Text = ScdMinMaxVal(I, 2)
                    End If

                Next


                ' These helpers run after all 115 labels are filled, so they see this cycle's
                ' values.
                SetCalcAnLbl()
                SetCalcOtherUnit()


                ' Entry 114 holds the device's harmonic channel index. It drives both the combo
                ' box sync and the chart title below.
                HarmChnIxOnDev = ScdRdBuffer(114)

                ' With HarmChnChck on, the combo box follows the device's channel, but only for an
                ' index from 0 to HarmChnIxMax. Setting SelectedIndex can raise the combo box's
                ' change event.
                If HarmChnChck = True Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If

                ' This range check guards the HarmLableStr lookup. If the index is out of range,
                ' the label and title keep their previous text.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If

                ' get data for 16 digital inputs     9/18/2012
                For I = 0 To DigINNo - 1

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    DigINSts(I) = (ScdRdBuffer(89) >> ((I) * 2)) And 3
                Next

                SetDigINLbl(1)

                DrwThdChart()

            Else
                GetScadaData = Result
                Exit Function
            End If

            ' #### DigIn Status
            ' ============================================================================
            '   call modbus master to start modbus master read function
            ' ============================================================================

            ' Mapped Digital Input & Digital Output Read
            ''''''' ##### Read DigIOSts

            Call MBVariable.SetMBVars(RDExternalIO, 0) ' read input Command  
            ' Failure here is not fatal: the block is skipped and DigINSts keeps its earlier
            ' values.
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then


                ' This flag is set only after a successful external-input read.
                DigIN_ScadaData_Initialized_state = True

                Dim TmpV0, TmpV1, TmpV3 As UInt16
                Dim J As UInt16
                Dim InCnt As UInt16
                TmpV0 = MBVariable.MBRdRegBuf(0)
                TmpV1 = MBVariable.MBRdRegBuf(1)
                J = 1
                TmpV3 = 0
                ' Bit n of register 0 goes to DigINSts(8 + n) and bit n of register 1 to
                ' DigINSts(24 + n). Any values written for those indices from entry 89 above are
                ' overwritten.
                InCnt = 8 ' statring at index 8 : because digital input 0-7 is backup 
                For LpCnt As Int16 = 0 To 15
                    ' Shifting J = 1 by 0 to 15 gives a single-bit mask; for example, LpCnt 3
                    ' gives &H8.
                    TmpV3 = J << (LpCnt And 15)
                    If ((TmpV0 And TmpV3) > 0) Then
                        DigINSts(InCnt) = 1
                    Else
                        DigINSts(InCnt) = 0
                    End If

                    InCnt += 1
                Next

                TmpV3 = 0

                For LpCnt As Int16 = 0 To 15
                    TmpV3 = J << (LpCnt And 15)
                    If ((TmpV1 And TmpV3) > 0) Then
                        DigINSts(InCnt) = 1
                    Else
                        DigINSts(InCnt) = 0
                    End If

                    InCnt += 1

                Next


                SetDigINLbl(1)
            End If


            ' #### DigOut Status

            Call MBVariable.SetMBVars(RDExternalIO, 1) ' read input Command  
            ' Failure here is also not fatal, and execution continues to the alarm block.
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then


                ' This flag is set only after a successful external-output read.
                DigOut_ScadaData_Initialized_state = True

                Dim TmpV0, TmpV1, TmpV2, TmpV3 As UInt16
                Dim J As UInt16
                ''14 relay output and 16 LED and ETH and Serial
                TmpV0 = MBVariable.MBRdRegBuf(0)
                TmpV1 = MBVariable.MBRdRegBuf(1)
                TmpV2 = MBVariable.MBRdRegBuf(2)
                J = 1
                Dim OutCnt As UInt16
                TmpV3 = 0
                ' Register 0 bits 0 to 7 map to outputs 0 to 7, register 1 bits to outputs 8 to
                ' 23, and register 2 bits to outputs 24 to 39.
                OutCnt = 0


                For LpCnt As Int16 = 0 To 7
                    TmpV3 = J << (LpCnt And 15)
                    If ((TmpV0 And TmpV3) > 0) Then
                        DigOUTSts(OutCnt) = 1
                    Else
                        DigOUTSts(OutCnt) = 0
                    End If

                    OutCnt += 1

                Next

                For LpCnt As Int16 = 0 To 15
                    TmpV3 = J << (LpCnt And 15)
                    If ((TmpV1 And TmpV3) > 0) Then
                        DigOUTSts(OutCnt) = 1
                    Else
                        DigOUTSts(OutCnt) = 0
                    End If

                    OutCnt += 1

                Next

                TmpV3 = 0

                For LpCnt As Int16 = 0 To 15
                    TmpV3 = J << (LpCnt And 15)
                    If ((TmpV2 And TmpV3) > 0) Then
                        DigOUTSts(OutCnt) = 1
                    Else
                        DigOUTSts(OutCnt) = 0
                    End If


                    OutCnt += 1
                Next

            End If
            ' The refresh sits outside the If block, so it runs even when the read failed, showing
            ' the previous DigOUTSts values.
            SetDigOUTLbl(1)


            ' ==================================================================================================== 3

            ' #### Alarm states
            ' ===========================================

            Call MBVariable.SetMBVars(SdCfg, 1)
            ' The alarm block's registers are copied raw into entries 115 to 210, with no sign
            ' conversion. Entries 115 to 130 are read as shutdown bitmasks, 131 to 146 as
            ' load-dump bitmasks and 147 to 162 as warning bitmasks, one bit per alarm.
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then

                ' J, M and L count alarms found per category in this cycle: J for shutdown, M for
                ' load dump and L for warning.
                Dim J As Byte = 0
                Dim K As Integer = 0
                Dim M As Byte = 0
                Dim L As Byte = 0
                Dim TmpAlrmStr As String
                Dim TmpUShrt As UInt16

                ' ========================Read Defined Mapped Data=========================2
                DataCnt = 0
                For I = 115 To 210

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(I) = MBVariable.MBRdRegBuf(DataCnt)
                    DataCnt = DataCnt + 1


                Next

                ' The three alarm labels are cleared before being rebuilt, so alarms that are no
                ' longer set disappear. Each active alarm adds one line.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                TmpAlrmStr = ""

                ' The first three words of each category cover alarm numbers 0 to 43. The I + K *
                ' 16 < 44 test skips bits 12 to 15 of the third word, and names come from
                ' FindScadaInputAlarm.
                For K = 0 To 2 ' afte this loop show alarm related to 0-43
                    For I = 0 To 15
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(tck)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        If (I + K * 16 < 44) Then
                            TmpUShrt = CUShort((ScdRdBuffer(115 + K) >> I) And 1)
                            If TmpUShrt = 1 Then
                                Lbl_Alarm_Val_ShtDwn.Text &= FindScadaInputAlarm((K * 16 + I)) & ControlChars.NewLine
                                J = J + 1

                            End If

                            TmpUShrt = CUShort((ScdRdBuffer(131 + K) >> I) And 1)
                            If TmpUShrt = 1 Then
                                Lbl_Alarm_Val_LdDmp.Text &= FindScadaInputAlarm((K * 16 + I)) & ControlChars.NewLine
                                M = M + 1
                            End If

                            TmpUShrt = CUShort((ScdRdBuffer(147 + K) >> I) And 1)
                            If TmpUShrt = 1 Then
                                Lbl_Alarm_Val_Wrn.Text &= FindScadaInputAlarm((K * 16 + I)) & ControlChars.NewLine
                                L = L + 1
                            End If

                        End If
                    Next
                Next

                ' Words 3 to 15 use a 1-based alarm number K*16+I+1 and look up AlarmDefStr at
                ' that number minus one. For example, word 118 (K = 3) bit 2 gives 51 and
                ' AlarmDefStr(50).
                For K = 3 To 15
                    For I = 0 To 15
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(tck)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        TmpUShrt = CUShort((ScdRdBuffer(115 + K) >> I) And 1)
                        If TmpUShrt = 1 Then
                            ' AlarmIxTbl rows 0, 1 and 2 are the shutdown, load-dump and warning
                            ' lists. The column is the running count, which continues from the
                            ' first loop.
                            AlarmIxTbl(0, J) = K * 16 + I + 1
                            TmpAlrmStr = AlarmDefStr(AlarmIxTbl(0, J) - 1).Trim()
                            Lbl_Alarm_Val_ShtDwn.Text &= TmpAlrmStr & ControlChars.NewLine
                            J = J + 1

                        End If

                        TmpUShrt = CUShort((ScdRdBuffer(131 + K) >> I) And 1)
                        If TmpUShrt = 1 Then
                            AlarmIxTbl(1, M) = K * 16 + I + 1
                            TmpAlrmStr = AlarmDefStr(AlarmIxTbl(1, M) - 1).Trim()
                            Lbl_Alarm_Val_LdDmp.Text &= TmpAlrmStr & ControlChars.NewLine
                            M = M + 1
                        End If

                        TmpUShrt = CUShort((ScdRdBuffer(147 + K) >> I) And 1)
                        If TmpUShrt = 1 Then
                            AlarmIxTbl(2, L) = K * 16 + I + 1
                            TmpAlrmStr = AlarmDefStr(AlarmIxTbl(2, L) - 1).Trim()
                            Lbl_Alarm_Val_Wrn.Text &= TmpAlrmStr & ControlChars.NewLine
                            L = L + 1


                        End If

                    Next

                Next

            Else
                GetScadaData = Result
                Exit Function
            End If
            ' ========================================================================================
            ' #### Digoutsts & Alrm

            Call MBVariable.SetMBVars(SdCfg, 3)
            ' Block 3 fills entries 212 to 220. Only entry 216 is decoded here.
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then


                DataCnt = 0
                For I = 212 To 220

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(I) = MBVariable.MBRdRegBuf(DataCnt)
                    DataCnt = DataCnt + 1


                Next


                '        '' ========================Test the data=========================4

                For I = 0 To DigOUTNo - 1

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    DigOUTSts(I) = (ScdRdBuffer(216) >> ((I)) And 1)

                Next

                SetDigOUTLbl(1)


                ' ===============================================================================================   4
            Else
                GetScadaData = Result
                Exit Function
            End If

            ' Scope samples are read only when scope display is enabled. A failure ends the cycle
            ' like the other mandatory reads.
            If ScopeDataEnable = True Then 'configure for scope 4
                Call MBVariable.SetMBVars(SdCfg, 5)
                Result = MBVariable.Glb_ReadHoldingRegister()

                If Result = 1 Then

                    '' ========================Test the data=========================5
                    For I = 0 To 99

                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(tck)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        ' Samples are sign-magnitude, not two's complement: bit 15 is the sign and
                        ' bits 0 to 14 the magnitude, so &H8005 gives -5.
                        If (MBVariable.MBRdRegBuf(I) And &H8000) Then
                            ScopeData(I) = -1 * (MBVariable.MBRdRegBuf(I) And &H7FFF)
                        Else
                            ScopeData(I) = MBVariable.MBRdRegBuf(I)
                        End If

                    Next


                    DrwScpChart()
                Else
                    GetScadaData = Result
                    Exit Function

                End If
            End If
            '=========================================================================================================================

            Call MBVariable.SetMBVars(SdCfg, 6) ' counter 0 to 14 
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then

                For I = 0 To 14

                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(tck)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If

                    ' Each counter uses two registers, low word first. CLng on the high word stops
                    ' the 16-bit shift from overflowing an Integer. For example, high 1 and low
                    ' 500 give 66036 before division.
                    CounterData(I) = (CLng(MBVariable.MBRdRegBuf((2 * I) + 1)) << 16) + CInt(MBVariable.MBRdRegBuf(2 * I))
                    yy = CounterData(I) / DivConstCntrVars(I)
                    ' A disabled counter label shows dashes instead of a value.
                    If CounterShdLbl(I).Enabled = True Then
                        Me.CounterShdLbl(I).Text = String.Format(ScdCntrValCalcFormat(I), yy)
                    Else
                        Me.CounterShdLbl(I).Text = "-----"
                    End If
                Next

            Else
                GetScadaData = Result
                Exit Function
            End If
            '========================================================================================================================

            Call MBVariable.SetMBVars(RDScdSequnce, 8) ' counter 15-19 
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then

                For I = 0 To 4
                    ' Counters 15 to 19 use the same two-register layout, read from block 8
                    ' starting at register 0.
                    CounterData(I + 15) = (CLng(MBVariable.MBRdRegBuf((2 * I) + 1)) << 16) + CInt(MBVariable.MBRdRegBuf(2 * I))
                    yy = CounterData(I + 15) / DivConstCntrVars(I + 15)
                    If CounterShdLbl(I + 15).Enabled = True Then
                        Me.CounterShdLbl(I + 15).Text = String.Format(ScdCntrValCalcFormat(I + 15), yy)
                    Else
                        Me.CounterShdLbl(I + 15).Text = "-----"
                    End If
                Next

            Else
                GetScadaData = Result
                Exit Function
            End If

            ' ========================================================================================================================
            '       ' ============   Counters   1/11/12

            Call MBVariable.SetMBVars(RDScdSequnce, 9) ' Counter 20 :
            Result = MBVariable.Glb_ReadHoldingRegister()


            If Result = 1 Then
                Dim UintData As Long
                Dim UintVal As Double
                ' Counter 20 is a single 32-bit value, low word first. The Long arithmetic keeps
                ' values above &H7FFFFFFF positive.
                UintData = (CLng(MBVariable.MBRdRegBuf(1)) << 16) + CInt(MBVariable.MBRdRegBuf(0))
                UintVal = UintData / DivConstCntrVars(20)
                If CounterShdLbl(20).Enabled = True Then
                    Me.CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), UintVal)
                Else
                    Me.CounterShdLbl(20).Text = "-----"
                End If
            Else
                GetScadaData = Result
                Exit Function
            End If


            '======================================================================================================================

            Call MBVariable.SetMBVars(RDScdSequnce, 10) ' Counter 21 :
            Result = MBVariable.Glb_ReadHoldingRegister()

            If Result = 1 Then
                Dim UintData As Long
                Dim UintVal As Double
                ' Counter 21 uses counter 20's divisor and format string.
                UintData = (CLng(MBVariable.MBRdRegBuf(1)) << 16) + CInt(MBVariable.MBRdRegBuf(0))
                UintVal = UintData / DivConstCntrVars(20)
                If CounterShdLbl(21).Enabled = True Then
                    Me.CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), UintVal)
                Else
                    Me.CounterShdLbl(21).Text = "-----"
                End If
            Else
                GetScadaData = Result
                Exit Function
            End If

            ' ======================================================================================================================

            SetUsrPgLbl() ' 1/17/2012

            ' ======================================================================================================================

            If LcdRdDataEnb = True Then

                ' The LCD and LED reads run only when LcdRdDataEnb is set. Their failures do not
                ' end the cycle, but the LED read's Result becomes the return value.
                SetGnrlPgLbl()
                ' This SetMBVars call takes three numeric arguments instead of a table and block
                ' index.
                Call MBVariable.SetMBVars(10648, 64, 8)
                Result = MBVariable.Glb_ReadHoldingRegister()

                If Result = 1 Then
                    DrawLcdPic()
                End If
                Call MBVariable.SetMBVars(11160, 4, 1) ' read Led Status

                Result = MBVariable.Glb_ReadHoldingRegister()

                If Result = 1 Then
                    For I = 0 To 3
                        ' The four LED registers are copied before SetLedStatus, which reads
                        ' DevLedBytSts.
                        MBVariable.DevLedBytSts(I) = MBVariable.MBRdRegBuf(I)
                    Next

                    SetLedStatus()


                End If

            End If

            UserOutputs_ReadFromDevice()

            ' Normal end: the timer is re-armed with whatever is left of MBPollTimeVar after this
            ' cycle's elapsed time.
            PollingTimer.Interval = CalcPollTmrInterval(tck)
            PollingTimer.Enabled = True

            GetScadaData = Result

        Catch ex As Exception
            ' The message box is never shown. Exceptions are swallowed, 0 is returned, and the
            ' timer stays disabled.
            If False Then MsgBox("GetScadaData() : ---> " & ex.Message, vbInformation + vbOKOnly, MBVariable.MsgBxPrgTitleStr)
            GetScadaData = 0

        End Try

    End Function
    ''' <summary>
    ''' ConTyp 0 reads RS-485 settings, ConTyp 1 reads Ethernet settings, and ConTyp 2 returns 1
    ''' with no reads. The Modbus address is read for types 0 and 1. A failed read leaves its
    ''' control unchanged and later reads still run. The return value is the Result of the last step
    ''' attempted.
    ''' </summary>
    Public Function GetDevCommCnfg(ConTyp As Integer) As Byte
        Dim SdCfg(,) As Integer
        Dim Result As Byte

        Try


            If (ConTyp = 2) Then
                GetDevCommCnfg = 1
                ' The label is inside the Try block, so the jump skips every read and returns the
                ' 1 set above.
                GoTo DevStatus
            End If

            Result = 0

            SdCfg = RDConfigComm

            ' All reads depend on the unlock. If it does not return 1, its Result is returned with
            ' no controls changed.
            Result = UnLockDevCnfgRdPassWord()

            If (Result = 1) Then

                Call MBVariable.SetMBVars(SdCfg, 0)
                Result = MBVariable.Glb_ReadHoldingRegister()

                If Result = 1 Then
                    NumUpDwn_Cnfg_ModBusAdr.Value = CInt(MBVariable.MBRdRegBuf(0)) ' modbus Address

                End If

                If ConTyp = 0 Then 'ModRtu
                    '============================================================================================= 1
                    '   call modbus master to start modbus master read function
                    '=============================================================================================
                    Call MBVariable.SetMBVars(SdCfg, 1)
                    Result = MBVariable.Glb_ReadHoldingRegister()
                    If Result = 1 Then

                        Me.SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBVariable.MBRdRegBuf(0)) 'baud rate

                    End If

                    '=============================================================================================
                    Call MBVariable.SetMBVars(SdCfg, 3)
                    Result = MBVariable.Glb_ReadHoldingRegister()
                    If Result = 1 Then

                        ' Block 3 holds enable flags: bit 7 is used for RS-485 here, and bit 8 for
                        ' Ethernet in the ConTyp 1 branch.
                        Me.ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 7)
                    End If
                    '=============================================================================================


                ElseIf ConTyp = 1 Then
                    '=============================================================================================
                    Call MBVariable.SetMBVars(SdCfg, 2)
                    Result = MBVariable.Glb_ReadHoldingRegister()

                    If Result = 1 Then
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
                    End If

                    '=============================================================================================


                    Call MBVariable.SetMBVars(SdCfg, 3)
                    Result = MBVariable.Glb_ReadHoldingRegister()
                    If Result = 1 Then

                        Me.ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 8)
                    End If

                    '=============================================================================================


                    Call MBVariable.SetMBVars(SdCfg, 4)
                    Result = MBVariable.Glb_ReadHoldingRegister()

                    If Result = 1 Then

                        ' ======================================IP Adress
                        ' ======================================
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, MBVariable.MBRdRegBuf(0) And 255)
                        ' Each register packs two octets, low byte first. A register of &H0AC0
                        ' gives octet 1 = &HC0 = 192 and octet 2 = &H0A = 10.
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, (MBVariable.MBRdRegBuf(0) >> 8) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, MBVariable.MBRdRegBuf(1) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, (MBVariable.MBRdRegBuf(1) >> 8) And 255)

                        ' ============================= Geteway
                        ' ===============================================================
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, MBVariable.MBRdRegBuf(2) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, (MBVariable.MBRdRegBuf(2) >> 8) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, MBVariable.MBRdRegBuf(3) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, (MBVariable.MBRdRegBuf(3) >> 8) And 255)


                        ' =============================================Subnet Masq=================================

                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, MBVariable.MBRdRegBuf(4) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, (MBVariable.MBRdRegBuf(4) >> 8) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, MBVariable.MBRdRegBuf(5) And 255)
                        Me.SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, (MBVariable.MBRdRegBuf(5) >> 8) And 255)

                    End If
                End If

            End If
            GetDevCommCnfg = Result

DevStatus:
        Catch ex As Exception
            If False Then MsgBox("GetDevCommCnfg() : ---> " & ex.Message, vbInformation + vbOKOnly, MBVariable.MsgBxPrgTitleStr)
            GetDevCommCnfg = 0
        End Try

    End Function
    ''' <summary>
    ''' Converts elapsed ticks to milliseconds (10000 ticks per ms) and returns what remains of
    ''' MBPollTimeVar. It falls back to MBPollTimeMin when the cycle overran or less than 20 ms
    ''' would remain. For example, with 1000 ms configured, 350 ms elapsed returns 650, while 990 ms
    ''' elapsed returns MBPollTimeMin. An exception returns 1200.
    ''' </summary>
    Public Function CalcPollTmrInterval(tck As Long) As Integer
        CalcPollTmrInterval = MBPollTimeMin
        Dim x As Double
        Try
            tck = (Now.Ticks - tck)
            x = CDbl(tck / (10000))
            If x > MBVariable.MBPollTimeVar Then
                CalcPollTmrInterval = MBPollTimeMin

            ElseIf (MBVariable.MBPollTimeVar - x) < 20.0 Then

                CalcPollTmrInterval = MBPollTimeMin


            Else

                ' The Double difference is converted to the Integer return type. In VB that
                ' conversion rounds rather than truncates.
                CalcPollTmrInterval = MBVariable.MBPollTimeVar - x
            End If

        Catch ex As Exception
            If False Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, vbInformation + vbOKOnly, MBVariable.MsgBxPrgTitleStr)
            CalcPollTmrInterval = 1200
        End Try

    End Function
    ''' <summary>
    ''' Starts polling only when connected. It finds the device, reads device data if the main tab
    ''' setting is 0, and returns GetDeviceCnfg's Result. It then arms the timer with the full
    ''' MBPollTimeVar for the first poll. When not connected it shows a message and returns 0.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Dim Result As Byte
        Try
            Result = 0

            If (MBVariable.ConnectStatus = True) Then

                Call FindDevice()

                If My.Settings.MainTabPg = 0 Then
                    Call ReadFromDevice()

                End If

                Result = GetDeviceCnfg()

                PollingTimer.Interval = MBVariable.MBPollTimeVar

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

            ' This runs whether or not the connection check passed, so the read buttons are
            ' enabled on the first call either way.
            If (FirstTimeDataReady) Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

            ScadaStart = Result
        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbNewLine & ex.Message, vbInformation + vbOKOnly, MBVariable.MsgBxPrgTitleStr)
            ScadaStart = 0
        End Try

    End Function
    ''' <summary>
    ''' Sets only the cancel and scan-mode flags. PollingTimer itself is not changed here.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

End Class
End Namespace
