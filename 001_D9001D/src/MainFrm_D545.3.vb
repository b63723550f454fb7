' Polls a measurement device over Modbus holding-register reads and pushes the results into the
' main form's labels, charts and status arrays. GetDeviceCnfg is a configuration pass: it unlocks
' the device, reads input, output, sensor and counter-service settings from rows of a request
' table, and hands each block to the label-setup routines. GetScadaData is the periodic pass: it
' stops PollingTimer, reads measurements, external I/O, alarms, output status, optional scope
' samples, counters and optional LCD and LED data, decodes them into ScdRdBuffer and the status
' arrays, then re-arms the timer. Every read uses the shared MBVariable state: SetMBVars selects a
' request, Glb_ReadHoldingRegister performs it and the code treats a return of 1 as success, and
' MBRdRegBuf is consumed right after each read, before the next request is selected. Both methods
' return 0 when an exception escapes.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    Public DigINNoScd As Byte
    ''' <summary>
    ''' Number of digital outputs whose state GetScadaData takes from one bit each of
    ''' ScdRdBuffer(216).
    ''' </summary>
    Public DigOUTNo As Byte
    ''' <summary>
    ''' Number of sensor inputs; GetDeviceCnfg requests configuration rows 1 to SndINNo, which stays
    ''' clear of row 10 (counter service) only while SndINNo is at most 9.
    ''' </summary>
    Public SndINNo As Byte
    ''' <summary>
    ''' Input configuration words 0 to 44 of the first configuration read, so it needs at least 45
    ''' elements.
    ''' </summary>
    Public InCnfgPar() As UInt16
    ''' <summary>
    ''' Entries below 6 hold a 2-bit code unpacked from ScdRdBuffer(89); entries from 6 to 37 hold 0
    ''' or 1 from the two external-input words.
    ''' </summary>
    Public DigINSts() As UInt16
    ''' <summary>
    ''' Filled from buffer entries 44 to 88 of the same read, so buffer entry 44 lands in both
    ''' InCnfgPar(44) and OutCnfgPar(0).
    ''' </summary>
    Public OutCnfgPar() As UInt16
    ''' <summary>
    ''' Entries 0 to 39 come from the three external-output words; the later status read then
    ''' overwrites the first DigOUTNo entries from ScdRdBuffer(216).
    ''' </summary>
    Public DigOUTSts() As UInt16
    ''' <summary>
    ''' One configuration word per sensor input, the first register of that input's own request.
    ''' </summary>
    Public SndCnfgPar() As UInt16
    ''' <summary>
    ''' 100 scope samples, filled only while ScopeDataEnable is True.
    ''' </summary>
    Public ScopeData() As Integer
    ''' <summary>
    ''' When False the scope read is skipped entirely, so a failure of that request cannot end the
    ''' polling pass.
    ''' </summary>
    Public ScopeDataEnable As Boolean
    ''' <summary>
    ''' Counter values 0 to 19; the two counters shown on labels 20 and 21 are decoded but not
    ''' stored here.
    ''' </summary>
    Public CounterData() As Int64
    ''' <summary>
    ''' Three flags, one per engine-service counter, False when that counter's two configuration
    ''' words are both zero.
    ''' </summary>
    Public CntrsEngSrvVisual() As Boolean
    ''' <summary>
    ''' Row 0 holds shutdown, row 1 load-dump and row 2 warning alarm numbers, 1-based, in the order
    ''' their bits were found.
    ''' </summary>
    Public AlarmIxTbl(,) As UShort
    ''' <summary>
    ''' Indexed exactly like ScdRdBuffer entries 0 to 114.
    ''' </summary>
    Public CalcShdLbl() As Label
    ''' <summary>
    ''' 22 labels; a label's Enabled state decides whether it shows the scaled value or "-----".
    ''' </summary>
    Public CounterShdLbl() As Label
    ''' <summary>
    ''' Entries 0 to 114 hold decoded measurements, 115 to 210 raw alarm words, 212 to 220 raw
    ''' output-status words.
    ''' </summary>
    Public ScdRdBuffer() As Integer
    ''' <summary>
    ''' Set to the harmonic channel name whenever the device reports a valid channel.
    ''' </summary>
    Dim THDChrtTtlStr As String
    Public HarmChnIx As Integer
    ''' <summary>
    ''' Channel index last reported by the device in ScdRdBuffer(114), kept even when out of range.
    ''' </summary>
    Public HarmChnIxOnDev As Integer
    ''' <summary>
    ''' When True, a valid channel reported by the device replaces the user's selection in
    ''' CmbBx_HarmChnIx.
    ''' </summary>
    Public HarmChnChck As Boolean
    ''' <summary>
    ''' Gates the LCD image and LED reads at the end of GetScadaData.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean
    ''' <summary>
    ''' Set True after the first successful external-input read and never cleared in this code.
    ''' </summary>
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOut_ScadaData_Initialized_state As Boolean

    ''' <summary>
    ''' GetScadaData disables this at entry and re-enables it on success or on an early 250 return,
    ''' so a tick cannot start a second pass while one is running.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Returns 1 when every read succeeded, the unlock status when unlocking failed, otherwise the
    ''' status of the last read issued.
    ''' </summary>
    Public Function GetDeviceCnfg() As Byte

        Try
            Dim ReadSts As Byte = 0
            Dim CnfgSequnce(,) As Integer = RDCnfgSequnce
            ' Nothing else is read unless the unlock step returns 1.
            ReadSts = UnLockDevCnfgRdPassWord()
            If ReadSts = 1 Then
                MBVariable.SetMBVars(CnfgSequnce, 0)
                ReadSts = MBVariable.Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    ' One read delivers both blocks: InCnfgPar gets words 0 to 44 and OutCnfgPar
                    ' words 44 to 88.
                    For i As Integer = 0 To 44 Step 1
                        InCnfgPar(i) = MBVariable.MBRdRegBuf(i)
                    Next
                    ' The input labels are set up only after InCnfgPar is filled, because
                    ' GetDigINConfigType runs first on the new words.
                    GetDigINConfigType()
                    SetDigINLbl(0)

                    For i As Integer = 0 To 44 Step 1
                        OutCnfgPar(i) = MBVariable.MBRdRegBuf(i + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)
                End If

                ' This loop runs even if the block read above failed; it stops at the first
                ' failing input, leaving later SndCnfgPar entries unchanged. With SndINNo = 0 it
                ' does nothing and ReadSts keeps the previous status.
                For i As Integer = 0 To (SndINNo - 1) Step 1
                    MBVariable.SetMBVars(CnfgSequnce, i + 1)
                    ReadSts = MBVariable.Glb_ReadHoldingRegister()
                    If ReadSts = 1 Then
                        SndCnfgPar(i) = MBVariable.MBRdRegBuf(0)
                    Else
                        Exit For
                    End If
                Next
                ' Sensor labels are set only when every per-input read succeeded.
                If ReadSts = 1 Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If
                ' Runs whether or not the sensor reads succeeded.
                SetEngnSndLblVisible()

                MBVariable.SetMBVars(CnfgSequnce, 10)
                ReadSts = MBVariable.Glb_ReadHoldingRegister()
                If ReadSts = 1 Then
                    ' Each counter uses a group of three words, with the first two checked:
                    ' counter 1 uses words 0 and 1, counter 2 words 3 and 4, counter 3 words 6 and
                    ' 7. A counter counts as configured when either word is non-zero.
                    If MBVariable.MBRdRegBuf(0) = 0 And MBVariable.MBRdRegBuf(1) = 0 Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If
                    If MBVariable.MBRdRegBuf(3) = 0 And MBVariable.MBRdRegBuf(4) = 0 Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If
                    If MBVariable.MBRdRegBuf(6) = 0 And MBVariable.MBRdRegBuf(7) = 0 Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    SetClrCntrsRstBtn(True)
                End If

                ' The data of this read is not used here; only its status becomes the return
                ' value.
                MBVariable.SetMBVars(RDExternalIO, 0)
                ReadSts = MBVariable.Glb_ReadHoldingRegister()

            End If
            Return ReadSts


        Catch ex As Exception
            ' Stays False, so the message box never appears and the error is only reported through
            ' the 0 return.
            Dim ShowDebugMessage As Boolean = False
            If ShowDebugMessage Then MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Return codes: 1 when every request succeeded, 250 when FastRqstRspns interrupts the pass,
    ''' the failing read's status on a read error, 0 on an exception. On read errors and exceptions
    ''' it returns without re-arming PollingTimer.
    ''' </summary>
    Public Function GetScadaData() As Byte

        Dim fncReadSts As Byte
        Dim ScdSequnce(,) As Integer
        Dim BufIx, Lp As Integer
        Dim NowLong As Int64
        Dim TmpInt32 As Integer
        Dim TmpWrd32 As Integer
        Dim TmpInt64 As Int64
        Dim CalcVal As Double
        Dim ScdCntr As Integer
        Dim ScdShtAlarmCntr, Cntr, LgcIndx As Byte

        Dim DigINIx, DigINWrd1, DigINWrd2 As UInt16
        Dim DigOUTIx, DigOUTWrd1, DigOUTWrd2, DigOUTWrd3 As UInt16
        Dim BitValue As UInt16
        Dim TmpStr As String
        Dim TmpUInt16 As UInt16
    Try

        fncReadSts = 0
        ' Start time of the pass, handed to CalcPollTmrInterval so the next interval accounts for
        ' how long this pass took.
        NowLong = Now.Ticks

        '--- Timer polling clear ---
        PollingTimer.Enabled = False

        Lp = 0
        BufIx = 0 : CalcVal = 0.0 : TmpInt32 = 0

        '--- Loading values of active page for Monitor
        ScdSequnce = ModBusRam.RDScdSequnce
        MBVariable.SetMBVars(ScdSequnce, 0)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then

            ' Decodes the 115 measurement entries by their RegWrdSize code, walking BufIx through
            ' the raw words. An entry with any other code keeps its old value and uses no words.
            For Lp = 0 To 114 Step 1
                ' Checked before each entry so a pending fast request can preempt the poll: the
                ' timer is re-armed and 250 returned, leaving the rest of the pass undone.
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If

                If RegWrdSize(Lp) = 1 Then
                    ScdRdBuffer(Lp) = MBVariable.MBRdRegBuf(BufIx)
                    BufIx += 1
                ElseIf RegWrdSize(Lp) = &H81 Then
                    TmpInt32 = MBVariable.MBRdRegBuf(BufIx)
                    ' Sign-extends one word, e.g. 0xFFFE becomes 65534 - 65536 = -2.
                    If (TmpInt32 And &H8000) <> 0 Then TmpInt32 -= &H10000
                    ScdRdBuffer(Lp) = TmpInt32
                    BufIx += 1
                ElseIf RegWrdSize(Lp) = 2 Then
                    ' Two words with the low word first: high 0x0001, low 0x0002 gives 0x00010002
                    ' = 65538.
                    TmpWrd32 = MBVariable.MBRdRegBuf(BufIx + 1)
                    TmpWrd32 = (TmpWrd32 << 16) + MBVariable.MBRdRegBuf(BufIx)
                    ScdRdBuffer(Lp) = TmpWrd32
                    BufIx += 2
                ElseIf RegWrdSize(Lp) = &H82 Then
                    TmpInt64 = MBVariable.MBRdRegBuf(BufIx + 1)
                    TmpInt64 = (TmpInt64 << 16) + MBVariable.MBRdRegBuf(BufIx)
                    ' Signed 32-bit value: a high word of 0xFFFF and a low word of 0xFFFF give
                    ' 4294967295 - 4294967296 = -1.
                    If (TmpInt64 And &H80000000) <> 0 Then TmpInt64 -= &H100000000L
                    ScdRdBuffer(Lp) = TmpInt64
                    BufIx += 2
                End If

            Next

            '********************************************************************
            '*                     3 phs voltage,Current,Power                  *
            '********************************************************************
            For Lp = 0 To 68 Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                ' A value inside the entry's min-max range is divided by its divisor and
                ' formatted, e.g. 2305 with divisor 10 gives 230.5; a value outside the range
                ' shows the entry's third column as text instead.
                If (ScdRdBuffer(Lp) >= CInt(ScdMinMaxVal(Lp, 0))) And (ScdRdBuffer(Lp) <= CInt(ScdMinMaxVal(Lp, 1))) Then
                    CalcVal = CDbl(ScdRdBuffer(Lp)) / CDbl(DivConstVars(Lp))
                    CalcShdLbl(Lp).Text = String.Format(ScdValCalcFormat(Lp), CalcVal)
                Else
                    CalcShdLbl(Lp).Text = CStr(ScdMinMaxVal(Lp, 2))
                End If
            Next

            '********************************************************************
            '*                      Analog Inputs                               *
            '********************************************************************
            For Lp = 69 To 81 Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                ' For analog inputs, 32767 is also treated as out of range even when it lies
                ' inside the limits.
                If (ScdRdBuffer(Lp) >= CInt(ScdMinMaxVal(Lp, 0))) And ((ScdRdBuffer(Lp) <= CInt(ScdMinMaxVal(Lp, 1))) And (ScdRdBuffer(Lp) <> 32767)) Then
                    CalcVal = CDbl(ScdRdBuffer(Lp)) / CDbl(DivConstVars(Lp))
                    CalcShdLbl(Lp).Text = String.Format(ScdValCalcFormat(Lp), CalcVal)
                Else
                    CalcShdLbl(Lp).Text = CStr(ScdMinMaxVal(Lp, 2))
                End If
            Next

            '********************************************************************
            '*                Power ,PF,frequancy ,Other Units                  *
            '********************************************************************
            For Lp = 82 To 114 Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                If (ScdRdBuffer(Lp) >= CInt(ScdMinMaxVal(Lp, 0))) And (ScdRdBuffer(Lp) <= CInt(ScdMinMaxVal(Lp, 1))) Then
                    CalcVal = CDbl(ScdRdBuffer(Lp)) / CDbl(DivConstVars(Lp))
                    CalcShdLbl(Lp).Text = String.Format(ScdValCalcFormat(Lp), CalcVal)
                Else
                    CalcShdLbl(Lp).Text = CStr(ScdMinMaxVal(Lp, 2))
                End If
            Next
            SetCalcAnLbl()
            SetCalcOtherUnit()
            '-------------------------------------------------------------------------
            HarmChnIxOnDev = ScdRdBuffer(114)
            ' Follow the device's channel only when enabled, when it differs from the current one
            ' and when it lies within 0 to HarmChnIxMax, so an invalid report never moves the
            ' combo box.
            If HarmChnChck = True Then
                If (HarmChnIxOnDev <> HarmChnIx) Then
                    If (HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0) Then
                        HarmChnIx = HarmChnIxOnDev
                        CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                    End If
                End If
            End If
            ' An out-of-range channel leaves the caption and chart title as they were.
            If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                Lbl_Harm_Cap_Chn.Text = languageDict.Item("Channel") & " : " & HarmLableStr(ScdRdBuffer(114))
                THDChrtTtlStr = HarmLableStr(ScdRdBuffer(114))
            End If
            '------------------------------------------------------------------
            For Lp = 0 To (DigINNo - 1) Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                DigINSts(Lp) = (ScdRdBuffer(89) >> (Lp * 2)) And 3
            Next
            SetDigINLbl(1)

            DrwThdChart()
        Else
            Return fncReadSts
        End If

        ' External inputs: words 0 and 1, least significant bit first, become DigINSts 6 to 21 and
        ' 22 to 37. A failed read here does not end the pass.
        MBVariable.SetMBVars(RDExternalIO, 0)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then

            DigIN_ScadaData_Initialized_state = True
            DigINWrd1 = MBVariable.MBRdRegBuf(0)
            DigINWrd2 = MBVariable.MBRdRegBuf(1)

            BitValue = 1
            TmpUInt16 = 0
            DigINIx = 6
            For Lp = 0 To 15 Step 1
                TmpUInt16 = CUShort(BitValue << (Lp And 15))
                If (DigINWrd1 And TmpUInt16) > 0 Then
                    DigINSts(DigINIx) = 1
                Else
                    DigINSts(DigINIx) = 0
                End If
                DigINIx += 1
            Next
            TmpUInt16 = 0
            For Lp = 0 To 15 Step 1
                TmpUInt16 = CUShort(BitValue << (Lp And 15))
                If (DigINWrd2 And TmpUInt16) > 0 Then
                    DigINSts(DigINIx) = 1
                Else
                    DigINSts(DigINIx) = 0
                End If
                DigINIx += 1
            Next
            SetDigINLbl(1)
        End If

        ' External outputs: only bits 0 to 7 of word 0 are used, then all 16 bits of words 1 and
        ' 2, giving DigOUTSts 0 to 39.
        MBVariable.SetMBVars(RDExternalIO, 1)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then

            DigOut_ScadaData_Initialized_state = True
            DigOUTWrd1 = MBVariable.MBRdRegBuf(0)
            DigOUTWrd2 = MBVariable.MBRdRegBuf(1)
            DigOUTWrd3 = MBVariable.MBRdRegBuf(2)

            BitValue = 1
            TmpUInt16 = 0
            DigOUTIx = 0
            For Lp = 0 To 7 Step 1
                TmpUInt16 = CUShort(BitValue << (Lp And 15))
                If (DigOUTWrd1 And TmpUInt16) > 0 Then
                    DigOUTSts(DigOUTIx) = 1
                Else
                    DigOUTSts(DigOUTIx) = 0
                End If
                DigOUTIx += 1
            Next
            For Lp = 0 To 15 Step 1
                TmpUInt16 = CUShort(BitValue << (Lp And 15))
                If (DigOUTWrd2 And TmpUInt16) > 0 Then
                    DigOUTSts(DigOUTIx) = 1
                Else
                    DigOUTSts(DigOUTIx) = 0
                End If
                DigOUTIx += 1
            Next
            TmpUInt16 = 0
            For Lp = 0 To 15 Step 1
                TmpUInt16 = CUShort(BitValue << (Lp And 15))
                If (DigOUTWrd3 And TmpUInt16) > 0 Then
                    DigOUTSts(DigOUTIx) = 1
                Else
                    DigOUTSts(DigOUTIx) = 0
                End If
                DigOUTIx += 1
            Next
        End If
        ' Called even when the external-output read failed, so the labels show whatever DigOUTSts
        ' already held.
        SetDigOUTLbl(1)

        '********************************************************************
        '*                          DATA -SCADA                             *
        '********************************************************************
        MBVariable.SetMBVars(ScdSequnce, 1)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then

            ScdShtAlarmCntr = 0 : Cntr = 0 : LgcIndx = 0 : ScdCntr = 0 : BufIx = 0

            ' The 96 alarm words are stored raw: shutdown words at 115 to 130, load-dump at 131 to
            ' 146, warnings at 147 to 162.
            For Lp = 115 To 210 Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                ScdRdBuffer(Lp) = MBVariable.MBRdRegBuf(BufIx)
                BufIx += 1
            Next
            Lbl_Alarm_Val_ShtDwn.Text = ""
            Lbl_Alarm_Val_LdDmp.Text = ""
            Lbl_Alarm_Val_Wrn.Text = ""
            TmpStr = ""

            ' Words 0 to 2 of each category cover bits 0 to 47, but only bits below 44 are shown,
            ' with names from FindScadaInputAlarm. These bits increase the counters but write no
            ' AlarmIxTbl slot, so those slots keep their old contents.
            For ScdCntr = 0 To 2 Step 1
                For Lp = 0 To 15 Step 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                        PollingTimer.Enabled = True
                        Return 250
                    End If
                    If Lp + (ScdCntr * 16) < 44 Then
                        TmpUInt16 = (ScdRdBuffer(115 + ScdCntr) >> Lp) And 1
                        If TmpUInt16 = 1 Then
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm(ScdCntr * 16 + Lp) & vbCrLf
                            ScdShtAlarmCntr += 1
                        End If
                        TmpUInt16 = (ScdRdBuffer(131 + ScdCntr) >> Lp) And 1
                        If TmpUInt16 = 1 Then
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm(ScdCntr * 16 + Lp) & vbCrLf
                            Cntr += 1
                        End If

                        TmpUInt16 = (ScdRdBuffer(147 + ScdCntr) >> Lp) And 1
                        If TmpUInt16 = 1 Then
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm(ScdCntr * 16 + Lp) & vbCrLf
                            LgcIndx += 1
                        End If

                    End If
                Next
            Next
            ' Words 3 to 15 hold the remaining alarms. Each set bit is stored as a 1-based number
            ' and named from AlarmDefStr: bit 5 of word 4 gives 4 * 16 + 5 + 1 = 70 and the text
            ' AlarmDefStr(69).
            For ScdCntr = 3 To 15 Step 1
                For Lp = 0 To 15 Step 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                        PollingTimer.Enabled = True
                        Return 250
                    End If
                    '*************************ShtDwn*******************************************
                    TmpUInt16 = (ScdRdBuffer(115 + ScdCntr) >> Lp) And 1
                    If TmpUInt16 = 1 Then
                        AlarmIxTbl(0, ScdShtAlarmCntr) = ScdCntr * 16 + Lp + 1
                        TmpStr = AlarmDefStr(AlarmIxTbl(0, ScdShtAlarmCntr) - 1).Trim
                        Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & TmpStr & vbCrLf
                        ScdShtAlarmCntr += 1
                    End If
                    '*************************LdDmp********************************************
                    TmpUInt16 = (ScdRdBuffer(131 + ScdCntr) >> Lp) And 1
                    If TmpUInt16 = 1 Then
                        ' Cntr counts load-dump alarms and LgcIndx counts warnings, each being the
                        ' next free slot in its AlarmIxTbl row.
                        AlarmIxTbl(1, Cntr) = ScdCntr * 16 + Lp + 1
                        TmpStr = AlarmDefStr(AlarmIxTbl(1, Cntr) - 1).Trim
                        Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & TmpStr & vbCrLf
                        Cntr += 1
                    End If
                    '*************************Wrn**********************************************
                    TmpUInt16 = (ScdRdBuffer(147 + ScdCntr) >> Lp) And 1
                    If TmpUInt16 = 1 Then
                        AlarmIxTbl(2, LgcIndx) = ScdCntr * 16 + Lp + 1
                        TmpStr = AlarmDefStr(AlarmIxTbl(2, LgcIndx) - 1).Trim
                        Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & TmpStr & vbCrLf
                        LgcIndx += 1
                    End If
                Next
            Next
        Else
            Return fncReadSts
        End If

        '********************************************************************
        '*                         Digital Output Status                    *
        '********************************************************************
        MBVariable.SetMBVars(ScdSequnce, 3)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then

            BufIx = 0
            ' Nine status words go to entries 212 to 220; only entry 216 is decoded here, one bit
            ' per output.
            For Lp = 212 To 220 Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                ScdRdBuffer(Lp) = MBVariable.MBRdRegBuf(BufIx)
                BufIx += 1
            Next
            For Lp = 0 To (DigOUTNo - 1) Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                DigOUTSts(Lp) = (ScdRdBuffer(216) >> Lp) And 1
            Next
            SetDigOUTLbl(1)

        Else
            Return fncReadSts

        End If


        '********************************************************************
        '*                         Scope function                           *
        '********************************************************************
        If ScopeDataEnable = True Then
            ' The scope request is issued only while scope display is enabled.
            MBVariable.SetMBVars(ScdSequnce, 5)
            fncReadSts = MBVariable.Glb_ReadHoldingRegister()
            If fncReadSts = 1 Then
                For Lp = 0 To 99 Step 1
                    If FastRqstRspns Then
                        PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                        PollingTimer.Enabled = True
                        Return 250
                    End If
                    ' Samples are sign-magnitude: bit 15 is the sign and bits 0 to 14 the size, so
                    ' 0x8005 gives -5 and 0xFFFF gives -32767.
                    If (MBVariable.MBRdRegBuf(Lp) And &H8000) <> 0 Then
                        ScopeData(Lp) = -1 * (MBVariable.MBRdRegBuf(Lp) And &H7FFF)
                    Else
                        ScopeData(Lp) = MBVariable.MBRdRegBuf(Lp)
                    End If
                Next
                DrwScpChart()

            Else
                Return fncReadSts
            End If
        End If

        '********************************************************************
        '*                        Counter Value                             *
        '********************************************************************

        MBVariable.SetMBVars(ScdSequnce, 6)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then

            ' 15 counters from two words each, low word at the even index: words 0x1234 and 0x0002
            ' give 0x00021234 = 135732, then divided by the counter's divisor.
            For Lp = 0 To 14 Step 1
                If FastRqstRspns Then
                    PollingTimer.Interval = CalcPollTmrInterval(NowLong)
                    PollingTimer.Enabled = True
                    Return 250
                End If
                CounterData(Lp) = (CLng(MBVariable.MBRdRegBuf(2 * Lp + 1)) << 16) + MBVariable.MBRdRegBuf(2 * Lp)
                CalcVal = CDbl(CounterData(Lp)) / CDbl(DivConstCntrVars(Lp))
                If CounterShdLbl(Lp).Enabled = True Then
                    CounterShdLbl(Lp).Text = String.Format(ScdCntrValCalcFormat(Lp), CalcVal)
                Else
                    CounterShdLbl(Lp).Text = "-----"
                End If
            Next
        Else
            Return fncReadSts
        End If

        ' Counters 15 to 19 come from a separate request in the RDScdSequnce table, decoded the
        ' same way.
        MBVariable.SetMBVars(RDScdSequnce, 8)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then
            For Lp = 0 To 4 Step 1
                CounterData(Lp + 15) = (CLng(MBVariable.MBRdRegBuf(2 * Lp + 1)) << 16) + MBVariable.MBRdRegBuf(2 * Lp)
                CalcVal = CDbl(CounterData(Lp + 15)) / CDbl(DivConstCntrVars(Lp + 15))
                If CounterShdLbl(Lp + 15).Enabled = True Then
                    CounterShdLbl(Lp + 15).Text = String.Format(ScdCntrValCalcFormat(Lp + 15), CalcVal)
                Else
                    CounterShdLbl(Lp + 15).Text = "-----"
                End If
            Next
        Else
            Return fncReadSts
        End If


        ' Rows 9 and 10 each give one 32-bit counter, shown on labels 20 and 21. Both use divisor
        ' and format 20, and neither is stored in CounterData.
        MBVariable.SetMBVars(RDScdSequnce, 9)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then
            TmpInt64 = (CLng(MBVariable.MBRdRegBuf(1)) << 16) + MBVariable.MBRdRegBuf(0)
            CalcVal = CDbl(TmpInt64) / CDbl(DivConstCntrVars(20))
            If CounterShdLbl(20).Enabled = True Then
                CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), CalcVal)
            Else
                CounterShdLbl(20).Text = "-----"
            End If
        Else
            Return fncReadSts
        End If

        MBVariable.SetMBVars(RDScdSequnce, 10)
        fncReadSts = MBVariable.Glb_ReadHoldingRegister()
        If fncReadSts = 1 Then
            TmpInt64 = (CLng(MBVariable.MBRdRegBuf(1)) << 16) + MBVariable.MBRdRegBuf(0)
            CalcVal = CDbl(TmpInt64) / CDbl(DivConstCntrVars(20))
            If CounterShdLbl(21).Enabled = True Then
                CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), CalcVal)
            Else
                CounterShdLbl(21).Text = "-----"
            End If
        Else
            Return fncReadSts
        End If
        SetUsrPgLbl()
        ' The LCD image and LED reads do not end the pass on failure, but the last one issued
        ' decides the return value.
        If LcdRdDataEnb Then
            SetGnrlPgLbl()
            '********************************************************************
            '*                            LCD page                              *
            '********************************************************************


            MBVariable.SetMBVars(10648, 64, 8)
            ' The result is drawn only when this read succeeds; otherwise the previous picture
            ' stays.
            fncReadSts = MBVariable.Glb_ReadHoldingRegister()
            If fncReadSts = 1 Then
                DrawLcdPic()
            End If

            ' Four LED status words go to DevLedBytSts before SetLedStatus updates the display.
            MBVariable.SetMBVars(11160, 4, 1)
            fncReadSts = MBVariable.Glb_ReadHoldingRegister()
            If fncReadSts = 1 Then
                For Lp = 0 To 3 Step 1
                    DevLedBytSts(Lp) = MBVariable.MBRdRegBuf(Lp)
                Next
                SetLedStatus()
            End If

        End If

        UserOutputs_ReadFromDevice()

        ' Normal end of the pass: the timer restarts with an interval based on the elapsed time
        ' since NowLong.
        PollingTimer.Interval = CalcPollTmrInterval(NowLong)
        PollingTimer.Enabled = True
        ' This is the status of the last read issued: the LED read when LcdRdDataEnb is True,
        ' otherwise the row 10 counter read, which is 1 at this point.
        Return fncReadSts

        Catch ex As Exception

            ' Stays False, so no message box appears; the timer stays off and the caller only sees
            ' 0.
            Dim ShowDebugMessage As Boolean = False
            If ShowDebugMessage Then MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0

        End Try

    End Function

End Class
End Namespace
