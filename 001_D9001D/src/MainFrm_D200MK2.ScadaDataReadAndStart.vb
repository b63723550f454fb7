' Polls a device over Modbus holding-register reads and pushes the decoded values into the form's
' labels, status arrays and charts, and also reads the device's communication settings. ScadaStart
' arms PollingTimer. GetScadaData disables that timer on entry, runs a fixed sequence of reads,
' each prepared by SetMBVars and performed by Glb_ReadHoldingRegister, and then rearms the timer
' with the interval CalcPollTmrInterval computes from the time already spent. Each block decodes
' MBRdRegBuf right after its own read into ScdRdBuffer, DigINSts, DigOUTSts, ScopeData or
' CounterData, because the next read's data is taken from the same buffer. Whenever FastRqstRspns
' is set, the poll stops mid-sequence, rearms the timer and returns 250. GetDevCommCnfg unlocks
' configuration reads and fills the communication settings controls.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "----- Function -----"


    ''' <summary>
    ''' Returns 250 when FastRqstRspns cuts the cycle short and 0 on an exception. When one of the
    ''' scada, alarm, output, scope or counter reads fails, it returns that read's non-1 result.
    ''' Otherwise it returns the result of its last read. Decoding relies on the per-slot tables
    ''' RegWrdSize, ScdMinMaxVal, DivConstVars and ScdValCalcFormat, which are indexed 0 to 114.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Try

            Dim GblRtnVal As Byte
            Dim ScdRdBufIx, MBRdBufIx As Integer
            Dim Tmp2ReadIx As Integer
            Dim ScdDataReqTbl(,) As Integer
            Dim DispVal As Double
            Dim TmpInt32 As Integer

            Dim Tmp16, Reg1, Reg2, Reg3 As UInt16
            Dim BitMaskInt16 As UInt16
            Dim j, j2, BitMaskX As Int16
            Dim AlarmStrLine As String

            Dim SRelayDouble, LdRelayDouble, WrnRelayDouble As UInt16
            Dim AlarmSrlArrIx As Integer
            Dim SRalarmrow As Byte

            Dim RTicksX As Long = 0
            Dim ScdDataCnt As Integer = 0

            Dim TmpInt32_1 As Integer
            Dim ScdDataConvrtVal As Integer

            Dim PerVal As Double
            Dim CounterValue5 As Int64
            Dim PerVal5 As Double

            GblRtnVal = 0                           ' 0 = Fail, 1=Success. ErrorCode
            ' Start time of this cycle. CalcPollTmrInterval subtracts it, so the next poll is
            ' scheduled from when this one began rather than from when it ended.
            RTicksX = Now.Ticks

            ' The timer stays off while the cycle runs so a tick cannot start an overlapping poll.
            ' It is turned back on only at the 250 exits and at the normal end, so the early
            ' failure exits and exceptions leave polling stopped.
            PollingTimer.Enabled = False

            MBRdBufIx = 0
            ScdRdBufIx = 0
            DispVal = 0 '(0)

            ScdDataConvrtVal = 0

            ScdDataReqTbl = RDScdSequnce                         ' #define RDScd      0  /*READ Scada data*/
            ' Request 0 of the scada sequence table. Its registers are decoded below into
            ' ScdRdBuffer slots 0 to 114.
            Call SetMBVars(ScdDataReqTbl, 0)
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then

                ScdDataCnt = 0

                ' for scado data from 0 to 114
                For Tmp2ReadIx = ScdDataCnt To 114
                    ' Every loop in this method checks FastRqstRspns first. When it is set, the
                    ' remaining work is dropped, the timer is rearmed with what is left of the
                    ' poll period, and 250 tells the caller the cycle was cut short.
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    ' RegWrdSize gives each slot's encoding. Codes 1 and 129 take one register
                    ' (129 sign-extended), and 2 and 130 take two, low word first (130
                    ' sign-corrected). Any other code leaves the slot unchanged and consumes no
                    ' register, so the table must match the device layout or every later slot
                    ' reads the wrong words.
                    If (RegWrdSize(ScdDataCnt) = 1) Then    ' Digital Status Only 1 Bit
                        ScdRdBuffer(ScdDataCnt) = MBRdRegBuf(MBRdBufIx)
                        MBRdBufIx = MBRdBufIx + 1
                    ElseIf (RegWrdSize(ScdDataCnt) = 129) Then  ' Short Int 16 Bit
                        TmpInt32 = MBRdRegBuf(MBRdBufIx)
                        ' Sign-extends the 16-bit word. &HFFFE has bit 15 set, so 65534 - 65536
                        ' gives -2.
                        If (TmpInt32 And &H8000) Then
                            TmpInt32 = TmpInt32 - &H10000
                        End If
                        ScdRdBuffer(ScdDataCnt) = TmpInt32
                        MBRdBufIx = MBRdBufIx + 1
                    ElseIf (RegWrdSize(ScdDataCnt) = 2) Then
                        ' The second register is the high half. Low &H0001 and high &H0002 combine
                        ' to &H20001, which is 131073.
                        TmpInt32_1 = MBRdRegBuf(MBRdBufIx + 1)
                        TmpInt32_1 = ((TmpInt32_1 << 16) + MBRdRegBuf(MBRdBufIx))
                        ScdRdBuffer(ScdDataCnt) = TmpInt32_1
                        MBRdBufIx = MBRdBufIx + 2
                    ElseIf (RegWrdSize(ScdDataCnt) = 130) Then
                        ' Built in Int64 so the full 32-bit value fits before sign correction.
                        ' High and low both &HFFFF give &HFFFFFFFF, and subtracting &H100000000
                        ' gives -1.
                        Dim TmpInt64 As Int64 = MBRdRegBuf(MBRdBufIx + 1)
                        TmpInt64 = ((TmpInt64 << 16) + MBRdRegBuf(MBRdBufIx))
                        If (TmpInt64 And &H80000000) Then
                            TmpInt64 = TmpInt64 - &H100000000
                        End If
                        ScdRdBuffer(ScdDataCnt) = CType(TmpInt64, Integer)
                        MBRdBufIx = MBRdBufIx + 2
                    End If
                    ScdDataCnt = ScdDataCnt + 1
                Next

                ScdDataCnt = 0
                ' Display pass for slots 0 to 68. An in-range raw value is divided by its divisor
                ' and formatted, so raw 2305 with divisor 10 becomes 230.5 in that slot's format.
                ' An out-of-range value shows the slot's fallback text from column 2 of
                ' ScdMinMaxVal.
                For Tmp2ReadIx = ScdDataCnt To 68   ' 0..68
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    If ((ScdRdBuffer(ScdDataCnt) >= CInt(ScdMinMaxVal(ScdDataCnt, 0))) And (ScdRdBuffer(ScdDataCnt) <= CInt(ScdMinMaxVal(ScdDataCnt, 1)))) Then
                        DispVal = (CDbl(ScdRdBuffer(ScdDataCnt)) / CDbl(DivConstVars(ScdDataCnt)))
                        CalcShdLbl(ScdDataCnt).Text = String.Format(ScdValCalcFormat(ScdDataCnt), DispVal)
                    Else
                        ' Invalid Data, data not proper, data not in range.
                        CalcShdLbl(ScdDataCnt).Text = CStr(ScdMinMaxVal(ScdDataCnt, 2))    ' 012...,0x7FFF, 0x8000
                    End If
                    ScdDataCnt = ScdDataCnt + 1
                Next

                ScdDataCnt = 69
                ' Slots 69 to 81 use the same rule but also treat &H7FFF as invalid, even when the
                ' min/max range would admit it.
                For Tmp2ReadIx = ScdDataCnt To 81   ' 69..81
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    If ((ScdRdBuffer(ScdDataCnt) >= CInt(ScdMinMaxVal(ScdDataCnt, 0))) And ((ScdRdBuffer(ScdDataCnt) <= CInt(ScdMinMaxVal(ScdDataCnt, 1))) And ScdRdBuffer(ScdDataCnt) <> &H7FFF)) Then
                        DispVal = (CDbl(ScdRdBuffer(ScdDataCnt)) / CDbl(DivConstVars(ScdDataCnt)))
                        CalcShdLbl(ScdDataCnt).Text = String.Format(ScdValCalcFormat(ScdDataCnt), DispVal)
                    Else
                        ' Invalid Data, data not proper, data not in range.
                        CalcShdLbl(ScdDataCnt).Text = CStr(ScdMinMaxVal(ScdDataCnt, 2))    ' 012...,0x7FFF, 0x8000
                    End If
                    ScdDataCnt = ScdDataCnt + 1
                Next

                ScdDataCnt = 82
                ' Slots 82 to 114 return to the plain min/max check without the &H7FFF exclusion.
                For Tmp2ReadIx = ScdDataCnt To 114   ' 82...114
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    If ((ScdRdBuffer(ScdDataCnt) >= CInt(ScdMinMaxVal(ScdDataCnt, 0))) And (ScdRdBuffer(ScdDataCnt) <= CInt(ScdMinMaxVal(ScdDataCnt, 1)))) Then
                        DispVal = (CDbl(ScdRdBuffer(ScdDataCnt)) / CDbl(DivConstVars(ScdDataCnt)))
                        CalcShdLbl(ScdDataCnt).Text = String.Format(ScdValCalcFormat(ScdDataCnt), DispVal)
                    Else
                        ' Invalid Data, data not proper, data not in range.
                        CalcShdLbl(ScdDataCnt).Text = CStr(ScdMinMaxVal(ScdDataCnt, 2))    ' 012...,0x7FFF, 0x8000
                    End If
                    ScdDataCnt = ScdDataCnt + 1
                Next

                ' Called only after all 115 display labels for this cycle have been written.
                SetCalcAnLbl()
                SetCalcOtherUnit()

                'THD - Harmonic Chn index updtae from Device
                HarmChnIxOnDev = CInt(ScdRdBuffer(114))       'ScadaData(114) for getting current Harmonic Chn Index on device
                ' With HarmChnChck set, a different index within 0 to HarmChnIxMax replaces
                ' HarmChnIx and moves the combo box to it. An out-of-range index changes nothing.
                If HarmChnChck = True Then
                    If (HarmChnIxOnDev <> HarmChnIx) Then
                        If (HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0) Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If
                ' The channel caption and chart title follow the device's index whenever it is in
                ' range, even when HarmChnChck is off.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict("Channel") + " : " + HarmLableStr(ScdRdBuffer(114))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
                End If

                '''' For Digital Input 1 Byte Only
                ScdDataCnt = 0
                ' Slot 89 packs two bits per digital input: input n reads bits 2n and 2n+1. For
                ' example, input 2 takes bits 4 and 5 and gets a value from 0 to 3.
                For Tmp2ReadIx = ScdDataCnt To DigINNo - 1
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    DigINSts(ScdDataCnt) = (((ScdRdBuffer(89)) >> (ScdDataCnt * 2)) And &H3)
                    ScdDataCnt = ScdDataCnt + 1
                Next
                Call SetDigINLbl(1)
                DrwThdChart()   'THD - Drawing Harmonic chart according to Retrived data
            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If

            ' Read I/O PIN Direction.
            Call SetMBVars(RDExternalIO, 0)
            ' External I/O read, variant 0. Unlike the scada reads, a failure here only skips the
            ' update and the cycle continues.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                ' Set only once this read succeeds.
                DigIN_ScadaData_Initialized_state = True
                Reg1 = MBRdRegBuf(0)
                Reg2 = MBRdRegBuf(1)
                BitMaskInt16 = 1
                Tmp16 = 0
                ' Inputs 0 to 7 come from the packed slot 89 above, so the one-bit states start at
                ' index 8. Reg1 bits 0 to 15 fill indices 8 to 23, and Reg2 fills 24 to 39.
                j2 = 8
                For j = 0 To 15
                    ' Masking j with &HF keeps the shift within 0 to 15, so Tmp16 is the single
                    ' bit 1 << j.
                    Tmp16 = BitMaskInt16 << (j And &HF)
                    If (Reg1 And Tmp16) > 0 Then
                        DigINSts(j2) = 1
                    Else
                        DigINSts(j2) = 0
                    End If
                    j2 += CUShort(1)
                Next
                Tmp16 = 0
                For j = 0 To 15
                    Tmp16 = BitMaskInt16 << (j And &HF)
                    If (Reg2 And Tmp16) > 0 Then
                        DigINSts(j2) = 1
                    Else
                        DigINSts(j2) = 0
                    End If
                    j2 += CUShort(1)
                Next
                Call SetDigINLbl(1)
            End If

            ' Read I/O PINs In/Out Direction
            Call SetMBVars(RDExternalIO, 1)
            ' External I/O read, variant 1, filling DigOUTSts(0) to DigOUTSts(39) from three
            ' registers. A failure skips the update without ending the cycle, and SetDigOUTLbl
            ' still runs afterwards.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                DigOut_ScadaData_Initialized_state = True
                Reg1 = MBRdRegBuf(0)
                Reg2 = MBRdRegBuf(1)
                Reg3 = MBRdRegBuf(2)
                BitMaskInt16 = 1
                Tmp16 = 0
                j2 = 0
                ' Only the low 8 bits of Reg1 are used, for outputs 0 to 7. Reg2 then fills 8 to
                ' 23 and Reg3 fills 24 to 39.
                For j = 0 To 7                           ' 1st Byte
                    Tmp16 = BitMaskInt16 << (j And &HF)
                    If (Reg1 And Tmp16) > 0 Then
                        DigOUTSts(j2) = 1
                    Else
                        DigOUTSts(j2) = 0
                    End If
                    j2 += CUShort(1)
                Next
                For j = 0 To 15
                    Tmp16 = BitMaskInt16 << (j And &HF)
                    If (Reg2 And Tmp16) > 0 Then
                        DigOUTSts(j2) = 1
                    Else
                        DigOUTSts(j2) = 0
                    End If
                    j2 += CUShort(1)
                Next
                Tmp16 = 0
                For j = 0 To 15
                    Tmp16 = BitMaskInt16 << (j And &HF)
                    If (Reg3 And Tmp16) > 0 Then
                        DigOUTSts(j2) = 1
                    Else
                        DigOUTSts(j2) = 0
                    End If
                    j2 += CUShort(1)
                Next
            End If
            Call SetDigOUTLbl(1)

            Call SetMBVars(ScdDataReqTbl, 1)            ' #define RDMonAlm           1   /*READ Monitoring Alarms*/
            ' Monitoring alarm read. The 96 registers are copied unchanged into ScdRdBuffer(115)
            ' to ScdRdBuffer(210), forming three 16-word groups with one bit per alarm: shutdown
            ' at 115, load dump at 131 and warning at 147.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                SRelayDouble = 0
                LdRelayDouble = 0
                WrnRelayDouble = 0
                ' AlarmSrlArrIx, LdRelayDouble and WrnRelayDouble count active shutdown, load-dump
                ' and warning alarms. They also serve as the next free column in rows 0, 1 and 2
                ' of AlarmIxTbl. Alarms from the first block are counted but not recorded, so the
                ' second block's entries start after that many columns.
                AlarmSrlArrIx = 0
                MBRdBufIx = 0
                ScdDataCnt = 115
                For Tmp2ReadIx = ScdDataCnt To 210              ' 2nd Table total communication Read data data index
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    ScdRdBuffer(ScdDataCnt) = MBRdRegBuf(MBRdBufIx)
                    MBRdBufIx = MBRdBufIx + 1
                    ScdDataCnt = ScdDataCnt + 1
                Next

                ' The three alarm labels are rebuilt from empty each cycle, with one alarm name
                ' per line.
                Lbl_Alarm_Val_ShtDwn.Text = ""       '186
                Lbl_Alarm_Val_LdDmp.Text = ""        '195
                Lbl_Alarm_Val_Wrn.Text = ""          '193

                AlarmStrLine = ""

                ' Words 0 to 2 of each group name alarms through FindScadaInputAlarm, using the
                ' alarm number word * 16 + bit. Only numbers below 44 are taken, so word 2
                ' contributes bits 0 to 11 only.
                For SRalarmrow = 0 To 2                ' 1st data loop
                    ScdDataCnt = 0
                    For BitMaskX = 0 To 15                          ' 16 values bits
                        If FastRqstRspns = True Then
                            Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                            Me.PollingTimer.Enabled = True
                            Return 250
                        End If
                        If ((ScdDataCnt + (SRalarmrow * 16)) < 44) Then
                            Tmp16 = (ScdRdBuffer(115 + SRalarmrow) >> ScdDataCnt) And &H1
                            If Tmp16 = 1 Then  ' &H8000 = 2 byte
                                ' To check in 3rd table(1st Data) total Alarms how many are ON or OFF.
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + FindScadaInputAlarm(CByte((SRalarmrow * 16) + ScdDataCnt)) + vbNewLine
                                AlarmSrlArrIx = AlarmSrlArrIx + 1
                            End If

                            Tmp16 = (ScdRdBuffer(131 + SRalarmrow) >> ScdDataCnt) And &H1
                            If Tmp16 = 1 Then  ' &H8000 = 2 byte
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + FindScadaInputAlarm(CByte((SRalarmrow * 16) + ScdDataCnt)) + vbNewLine
                                LdRelayDouble = LdRelayDouble + 1
                            End If

                            Tmp16 = (ScdRdBuffer(147 + SRalarmrow) >> ScdDataCnt) And &H1
                            If Tmp16 = 1 Then  ' &H8000 = 2 byte
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + FindScadaInputAlarm(CByte((SRalarmrow * 16) + ScdDataCnt)) + vbNewLine
                                WrnRelayDouble = WrnRelayDouble + 1
                            End If
                        End If
                        ScdDataCnt = ScdDataCnt + 1
                    Next
                Next

                ' Words 3 to 15 name alarms from AlarmDefStr using the 1-based number word * 16 +
                ' bit + 1, which is recorded in AlarmIxTbl. For example, word 3 bit 5 is recorded
                ' as 54 and shown as AlarmDefStr(53).
                For SRalarmrow = 3 To 15               ' 2nd data loop
                    ScdDataCnt = 0
                    For BitMaskX = 0 To 15                          ' 16 values bits
                        If FastRqstRspns = True Then
                            Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                            Me.PollingTimer.Enabled = True
                            Return 250
                        End If
                        Tmp16 = (ScdRdBuffer(115 + SRalarmrow) >> ScdDataCnt) And &H1
                        If Tmp16 = 1 Then  ' &H8000 = 2 byte
                            AlarmIxTbl(0, AlarmSrlArrIx) = CInt((SRalarmrow * 16) + ScdDataCnt + 1)
                            AlarmStrLine = AlarmDefStr(AlarmIxTbl(0, AlarmSrlArrIx) - 1).Trim()
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text + AlarmStrLine + vbNewLine
                            AlarmSrlArrIx = AlarmSrlArrIx + 1
                        End If

                        Tmp16 = (ScdRdBuffer(131 + SRalarmrow) >> ScdDataCnt) And &H1
                        If Tmp16 = 1 Then  ' &H8000 = 2byte
                            AlarmIxTbl(1, LdRelayDouble) = CInt((SRalarmrow * 16) + ScdDataCnt + 1)
                            AlarmStrLine = AlarmDefStr(AlarmIxTbl(1, LdRelayDouble) - 1).Trim()
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text + AlarmStrLine + vbNewLine
                            LdRelayDouble = LdRelayDouble + 1
                        End If

                        Tmp16 = (ScdRdBuffer(147 + SRalarmrow) >> ScdDataCnt) And &H1
                        If Tmp16 = 1 Then  ' &H8000 = 2 byte
                            AlarmIxTbl(2, WrnRelayDouble) = CInt((SRalarmrow * 16) + ScdDataCnt + 1)
                            AlarmStrLine = AlarmDefStr(AlarmIxTbl(2, WrnRelayDouble) - 1).Trim()
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text + AlarmStrLine + vbNewLine
                            WrnRelayDouble = WrnRelayDouble + 1
                        End If
                        ScdDataCnt = ScdDataCnt + 1
                    Next
                Next

            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If

            'RD Scada Digital Output 1 Byte Only
            Call SetMBVars(ScdDataReqTbl, 3)                ' #define RDScdOPensts       3 /*READ Scada Digital Output stauts */
            ' Digital output status read. Nine registers go to ScdRdBuffer(212) to
            ' ScdRdBuffer(220), and the fifth, slot 216, holds one bit per output.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                MBRdBufIx = 0
                ScdDataCnt = 212                     ' 212 ... 220
                For Tmp2ReadIx = ScdDataCnt To 220
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    ScdRdBuffer(ScdDataCnt) = MBRdRegBuf(MBRdBufIx)
                    MBRdBufIx = MBRdBufIx + 1
                    ScdDataCnt = ScdDataCnt + 1
                Next

                ScdDataCnt = 0
                ' This overwrites DigOUTSts(0) to DigOUTSts(DigOUTNo - 1), which the external I/O
                ' read set earlier. For those outputs, the labels show the bit from slot 216.
                For Tmp2ReadIx = ScdDataCnt To DigOUTNo - 1
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    DigOUTSts(ScdDataCnt) = (ScdRdBuffer(216) >> ScdDataCnt) And &H1
                    ScdDataCnt = ScdDataCnt + 1
                Next
                Call SetDigOUTLbl(1)
            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If

            ' check idx no.
            If (ScopeDataEnable = True) Then
                Call SetMBVars(ScdDataReqTbl, 5)                  ' #define RDPlotSlv          5  /* READ REAL time plotting Values*/
                ' Scope samples are read only while ScopeDataEnable is set. When that read is
                ' attempted and fails, it ends the cycle like the other mandatory reads.
                GblRtnVal = Glb_ReadHoldingRegister()
                If GblRtnVal = 1 Then
                    ScdDataCnt = 0
                    For Tmp2ReadIx = ScdDataCnt To 99              ' 100 READ Data from MODBUS Modbus
                        If FastRqstRspns = True Then
                            Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                            Me.PollingTimer.Enabled = True
                            Return 250
                        End If
                        ' Each sample is sign and magnitude rather than two's complement: &H8005
                        ' becomes -5, and &H0005 stays 5.
                        If (MBRdRegBuf(ScdDataCnt) And &H8000) Then
                            ScopeData(ScdDataCnt) = (-1 * (MBRdRegBuf(ScdDataCnt) And &H7FFF))
                        Else
                            ScopeData(ScdDataCnt) = MBRdRegBuf(ScdDataCnt)
                        End If
                        ScdDataCnt = ScdDataCnt + 1
                    Next
                    Call DrwScpChart()
                Else
                    GetScadaData = GblRtnVal
                    Exit Function
                End If
            End If

            Call SetMBVars(ScdDataReqTbl, 6)                  ' #define RD_COUNTRS_1         6  /* READ COUNTERS ( 1 - 15 ) */
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                ' Counters 0 to 14 are 32-bit values of two registers each, low word first, so
                ' counter i uses words 2i and 2i+1. For example, words 5000 and 0 with a divisor
                ' of 1000 give 5 in that counter's format.
                For Tmp2ReadIx = 0 To 14
                    If FastRqstRspns = True Then
                        Me.PollingTimer.Interval = Me.CalcPollTmrInterval(RTicksX)
                        Me.PollingTimer.Enabled = True
                        Return 250
                    End If
                    CounterData(Tmp2ReadIx) = (CLng(MBRdRegBuf(2 * Tmp2ReadIx + 1)) << 16) + MBRdRegBuf(2 * Tmp2ReadIx)

                    PerVal = (CDbl(CounterData(Tmp2ReadIx)) / CDbl(ModBusRam.DivConstCntrVars(Tmp2ReadIx)))

                    ' A disabled counter label shows dashes instead of a value, although
                    ' CounterData is still updated.
                    If (CounterShdLbl(Tmp2ReadIx).Enabled = True) Then
                        CounterShdLbl(Tmp2ReadIx).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(Tmp2ReadIx), PerVal)
                    Else
                        CounterShdLbl(Tmp2ReadIx).Text = ("-----")
                    End If
                Next
            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If

            Call SetMBVars(RDScdSequnce, 8)
            ' Request 8 adds five more counters with the same layout, stored as CounterData(15) to
            ' CounterData(19) and shown in labels 15 to 19.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                For Tmp2ReadIx = 0 To 4
                    CounterData(Tmp2ReadIx + 15) = (CLng(MBRdRegBuf(2 * Tmp2ReadIx + 1)) << 16) + MBRdRegBuf(2 * Tmp2ReadIx)

                    PerVal = (CDbl(CounterData(Tmp2ReadIx + 15)) / CDbl(ModBusRam.DivConstCntrVars(Tmp2ReadIx + 15)))

                    If (CounterShdLbl(Tmp2ReadIx + 15).Enabled = True) Then
                        CounterShdLbl(Tmp2ReadIx + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(Tmp2ReadIx + 15), PerVal)
                    Else
                        CounterShdLbl(Tmp2ReadIx + 15).Text = ("-----")
                    End If
                Next
            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If

            Call SetMBVars(RDScdSequnce, 9)
            ' Request 9 holds one 32-bit counter shown in label 20. It is not kept in CounterData.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                CounterValue5 = ((CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0))
                PerVal5 = (CDbl(CounterValue5) / CDbl(ModBusRam.DivConstCntrVars(20)))

                If (CounterShdLbl(20).Enabled = True) Then
                    CounterShdLbl(20).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), PerVal5)
                Else
                    CounterShdLbl(20).Text = ("-----")
                End If
            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If

            Call SetMBVars(RDScdSequnce, 10)
            ' Request 10 holds one 32-bit counter shown in label 21, using the divisor and format
            ' at index 20.
            GblRtnVal = Glb_ReadHoldingRegister()
            If GblRtnVal = 1 Then
                Dim LossEnergyCounter As Int64
                Dim LossEnergyPerVal As Double
                LossEnergyCounter = ((CLng(MBRdRegBuf(1)) << 16) + MBRdRegBuf(0))
                LossEnergyPerVal = (CDbl(LossEnergyCounter) / CDbl(ModBusRam.DivConstCntrVars(20)))

                If (CounterShdLbl(21).Enabled = True) Then
                    CounterShdLbl(21).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(20), LossEnergyPerVal)
                Else
                    CounterShdLbl(21).Text = ("-----")
                End If
            Else
                GetScadaData = GblRtnVal
                Exit Function
            End If


            Call SetUsrPgLbl()                              ' 300 users labeling..

            If LcdRdDataEnb = True Then                     ' IF tab index is 0 Then LCD is diaplay in Main Page.

                Call SetGnrlPgLbl()

                ' The LCD image and LED status reads run only when LcdRdDataEnb is set. A failure
                ' skips drawing or LED update but does not end the cycle.
                Call SetMBVars(&H2998, &H40, &H8)
                GblRtnVal = Glb_ReadHoldingRegister()
                If (GblRtnVal = 1) Then
                    Call DrawLcdPic()
                End If

                ' The four LED status registers are copied into DevLedBytSts(0) to DevLedBytSts(3)
                ' before SetLedStatus runs.
                Call SetMBVars(&H2B98, &H4, &H1)
                GblRtnVal = Glb_ReadHoldingRegister()
                If (GblRtnVal = 1) Then
                    For j2 = 0 To 3
                        DevLedBytSts(j2) = MBRdRegBuf(j2)
                    Next
                    Call SetLedStatus()
                End If
            End If


            '[ User Output Load ]
            Call UserOutputs_ReadFromDevice()

            ' GblRtnVal now holds the last read's result: the LED read when the LCD branch ran,
            ' otherwise request 10. A failed LED read therefore makes an otherwise completed cycle
            ' return 0.
            PollingTimer.Interval = CalcPollTmrInterval(RTicksX)
            PollingTimer.Enabled = True
            Return GblRtnVal
        Catch ex As Exception
            ' Any exception returns 0. Because the timer was disabled on entry, polling stays
            ' stopped.
            If ShowException Then
                MsgBox("GetScadaData() : ---> " + ex.Message(), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Returns 1 at once for ConTyp 2, with no device access. Otherwise it returns the unlock
    ''' result if unlocking fails, else the result of the last read attempted. Each failed read only
    ''' leaves its controls unchanged, and the remaining reads still run.
    ''' </summary>
    Public Function GetDevCommCnfg(ConTyp As Integer) As Byte
        Try

            Dim GblRtnCode As Byte
            Dim CmmCnfgArray(,) As Integer

            If (ConTyp = 2) Then
                GetDevCommCnfg = 1
                Exit Function
            End If

            GblRtnCode = 0           ' 0 = Fail, 1=Success. ErrorCode

            CmmCnfgArray = RDConfigComm   ' #define RDConfigComm     4

            ' Configuration registers are read only after UnLockDevCnfgRdPassWord returns 1.
            GblRtnCode = UnLockDevCnfgRdPassWord()
            If (GblRtnCode = 1) Then

                Call SetMBVars(CmmCnfgArray, 0)
                GblRtnCode = Glb_ReadHoldingRegister()
                If (GblRtnCode = 1) Then
                    ' Register 0 of request 0 sets the Modbus address box for both connection
                    ' types.
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
                End If

                If (ConTyp = 0) Then        ' 0 = COM port, 1= ETHERNET
                    Call SetMBVars(CmmCnfgArray, 1)                          ' #define SerialCom     1
                    GblRtnCode = Glb_ReadHoldingRegister()
                    If (GblRtnCode = 1) Then
                        Call SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, (MBRdRegBuf(0)))
                    End If

                    Call SetMBVars(CmmCnfgArray, 3)                          ' #define CmnBtn     3
                    GblRtnCode = Glb_ReadHoldingRegister()
                    If (GblRtnCode = 1) Then
                        ' Bit 7 of the request 3 register drives the RS-485 enable box. The
                        ' Ethernet branch reads bit 8 of the same request instead.
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)
                    End If
                ElseIf (ConTyp = 1) Then

                    Call SetMBVars(CmmCnfgArray, 2)                          ' #define    TCPCom     2
                    GblRtnCode = Glb_ReadHoldingRegister()
                    If (GblRtnCode = 1) Then
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))
                    End If

                    Call SetMBVars(CmmCnfgArray, 3)                          ' #define    CmnBtn            3
                    GblRtnCode = Glb_ReadHoldingRegister()
                    If (GblRtnCode = 1) Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBRdRegBuf(0), 8)
                    End If

                    Call SetMBVars(CmmCnfgArray, 4)
                    GblRtnCode = Glb_ReadHoldingRegister()
                    If (GblRtnCode = 1) Then
                        ' Each register packs two octets, low byte first: a register of &H01C0
                        ' gives octet 1 = 192 and octet 2 = 1. Registers 0 and 1 feed the NtwIp
                        ' boxes, 2 and 3 the GwyIp boxes, and 4 and 5 the SubMsk boxes.
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, (MBRdRegBuf(0) And &HFF))
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, (MBRdRegBuf(0) >> 8) And &HFF)
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, (MBRdRegBuf(1) And &HFF))
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, (MBRdRegBuf(1) >> 8) And &HFF)

                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, (MBRdRegBuf(2) And &HFF))
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, (MBRdRegBuf(2) >> 8) And &HFF)
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, (MBRdRegBuf(3) And &HFF))
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, (MBRdRegBuf(3) >> 8) And &HFF)

                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, (MBRdRegBuf(4) And &HFF))
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, (MBRdRegBuf(4) >> 8) And &HFF)
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, (MBRdRegBuf(5) And &HFF))
                        Call SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, (MBRdRegBuf(5) >> 8) And &HFF)
                    End If
                End If
            End If

            Return GblRtnCode       ' 0 = Fail, 1=Success. ErrorCode
        Catch ex As Exception
            If ShowException Then
                MsgBox("GetDevCommCnfg() : ---> " + ex.Message(), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Returns the milliseconds left in the poll period MBPollTimeVar after the time spent since
    ''' tck. It falls back to MBPollTimeMin when the period is used up or fewer than 20 ms remain.
    ''' </summary>
    Public Function CalcPollTmrInterval(tck As Long) As Integer
        Dim RtnCode As Integer = MBPollTimeMin
        Try
            tck = Now.Ticks - tck
            ' A tick is 100 ns, so 10,000 ticks make one millisecond.
            Dim Dly1 As Double = tck / 10000.0        ' Cvt number of ticks readings to msec.

            If (Dly1 > MBPollTimeVar) Then
                RtnCode = MBPollTimeMin
            Else
                ' With MBPollTimeVar at 500, 120 ms elapsed gives 380. With 490 ms elapsed, only
                ' 10 remain, which is under 20, so MBPollTimeMin is used.
                If ((MBPollTimeVar - Dly1) < 20) Then
                    RtnCode = MBPollTimeMin
                Else
                    RtnCode = CInt(MBPollTimeVar - Dly1)
                End If
            End If

            Return RtnCode
        Catch ex As Exception
            If ShowException Then
                MsgBox("CalcPollTmrInterval() : ---> " + ex.Message(), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On an exception, a fixed 1200 ms interval is returned.
            Return 1200
        End Try
    End Function       ' Returns in Msec

    ''' <summary>        Begin scanning and polling the Device for data
    ''' </summary>
    ''' <remarks>Must be called after the device is connected
    ''' Begin polling the keypad etc
    ''' Causes PollingTimer to Expire and call ScadaData routine
    ''' </remarks>
    Public Function ScadaStart() As Byte
        ' Returns GetDeviceCnfg's result when connected, and 0 otherwise. When connected, it calls
        ' FindDevice and reads device data only when the saved main tab setting is 0. It then
        ' starts the timer with the full MBPollTimeVar period, since no time has yet been spent
        ' polling.
        Try
            Dim RtnCode As Byte = 0

            If (MBVariable.ConnectStatus) Then        ' 1 = Connected
                FindDevice()

                If (My.Settings.MainTabPg = 0) Then     ' 0 = LCD + Scada, 1 = Scada Only
                    ReadFromDevice()
                End If

                RtnCode = GetDeviceCnfg()
                PollingTimer.Interval = MBVariable.MBPollTimeVar      ' Start the polling timer
                Me.PollCancel = False
                Me.PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                Me.GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True                         ' Enable the Buttons to send commands
            Else
                ' Without a connection, only the status text and ScanModeActive change, and the
                ' timer is not started.
                Me.TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' The read buttons are enabled once, on the first call while FirstTimeDataReady is
            ' set, whether or not the device is connected.
            If (FirstTimeDataReady = True) Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return RtnCode
        Catch ex As Exception
            If ShowException Then
                MsgBox("MainFrm_D500/ScadaStart() : ---> " + vbNewLine + ex.Message(), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

#End Region


End Class
End Namespace
