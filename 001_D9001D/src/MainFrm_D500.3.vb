' Reads configuration and live measurements from a device and shows them on this form, using
' Modbus-style holding-register reads through MBVariable. SetMBVars picks a block, either by a
' sequence table plus a block index or by fixed arguments. Glb_ReadHoldingRegister then reads that
' block, and status 1 counts as success. The words land in MBRdRegBuf, which each step consumes
' before the next read overwrites it. GetDeviceCnfg runs a one-time, password-gated configuration
' read. GetScadaData is the repeated poll: it stops PollingTimer, reads blocks in a fixed order
' into the shared arrays and labels, then re-arms the timer. The public arrays are declared
' without a size, so they must be allocated before either function runs; otherwise the exception
' handler turns the call into a status of 0.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region " Variable declaration "
    ''' <summary>
    ''' Upper bound for the inputs GetScadaData decodes from the 2-bit fields of ScdRdBuffer(89).
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' Upper bound for the outputs GetScadaData takes from the bits of ScdRdBuffer(&amp;HD8).
    ''' </summary>
    Public DigOUTNo As Byte
    ''' <summary>
    ''' Number of per-input configuration reads in GetDeviceCnfg, one block (index i + 1) per input.
    ''' </summary>
    Public SndINNo As Byte

    ''' <summary>
    ''' Filled from MBRdRegBuf(0..44), so it needs at least 45 entries.
    ''' </summary>
    Public InCnfgPar() As UInt16
    ''' <summary>
    ''' Entries 0..DigINNo-1 hold 2-bit values 0–3 from the main block. Entries 8–39 hold 0 or 1
    ''' from the external IO block, so the array needs at least 40 entries.
    ''' </summary>
    Public DigINSts() As UInt16

    ''' <summary>
    ''' Filled from MBRdRegBuf(44..88) of the same configuration block.
    ''' </summary>
    Public OutCnfgPar() As UInt16
    ''' <summary>
    ''' Entries 0–39 come from the three external IO words. Entries 0..DigOUTNo-1 are then
    ''' overwritten from ScdRdBuffer(&amp;HD8) later in the same poll.
    ''' </summary>
    Public DigOUTSts() As UInt16

    ''' <summary>
    ''' One word per input, taken from word 0 of that input's configuration block.
    ''' </summary>
    Public SndCnfgPar() As UInt16
    ''' <summary>
    ''' Holds 100 decoded samples, written only when ScopeDataEnable is True.
    ''' </summary>
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean

    ''' <summary>
    ''' Gates the LCD image and LED reads at the end of GetScadaData.
    ''' </summary>
    Private LcdRdDataEnb As Boolean
    ''' <summary>
    ''' Entries 0–14 come from block 6 and entries 15–19 from block 8, each built from two 16-bit
    ''' words.
    ''' </summary>
    Public CounterData() As Int64
    ''' <summary>
    ''' Three flags, one per word pair 0/1, 3/4 and 6/7 of configuration block &amp;HA. A flag is
    ''' False when both words of its pair are zero.
    ''' </summary>
    Public CntrsEngSrvVisual() As Boolean

    ''' <summary>
    ''' Row 0 belongs to the ShtDwn list, row 1 to LdDmp and row 2 to Wrn. Columns hold 1-based
    ''' alarm numbers, written only for the bits of words 3–15.
    ''' </summary>
    Public AlarmIxTbl(,) As Integer

    ''' <summary>
    ''' Indexed 0–114, one label per decoded value in ScdRdBuffer(0..&amp;H72).
    ''' </summary>
    Public CalcShdLbl() As Label
    ''' <summary>
    ''' Indexed 0–21: labels 0–19 show CounterData, and labels 20 and 21 show the single values from
    ''' blocks 9 and &amp;HA.
    ''' </summary>
    Public CounterShdLbl() As Label
    ''' <summary>
    ''' Uses index ranges 0–114 (main block), &amp;H73–&amp;HD2 (alarm block) and &amp;HD4–&amp;HDC
    ''' (block 3), so it needs at least &amp;HDD entries.
    ''' </summary>
    Public ScdRdBuffer() As Int32

    Private THDChrtTtlStr As String

    ''' <summary>
    ''' HarmChnIx is the combo-box selection. HarmChnIxOnDev is the raw value of
    ''' ScdRdBuffer(&amp;H72), which is adopted only when it lies in 0..HarmChnIxMax.
    ''' </summary>
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' When True, each poll moves the combo box to the channel index the device reports.
    ''' </summary>
    Public HarmChnChck As Boolean
#End Region

    ''' <summary>
    ''' Set after the first successful external IO block 0 read; nothing here sets it back to False.
    ''' </summary>
    Public DigIN_ScadaData_Initialized_state As Boolean


    ''' <summary>
    ''' Set after the first successful external IO block 1 read; nothing here sets it back to False.
    ''' </summary>
    Public DigOut_ScadaData_Initialized_state As Boolean

    ''' <summary>
    ''' GetScadaData disables the timer at entry. It re-enables it, with an interval from
    ''' CalcPollTmrInterval, on normal completion and on each early 250 exit.
    ''' </summary>
    Public WithEvents PollingTimer As New System.Windows.Forms.Timer


#Region " GetDeviceCnfg "
    '**************************************************************************************************************
    '   GetDeviceCnfg()
    '**************************************************************************************************************
    Public Function GetDeviceCnfg() As Byte
        ' RcvStatus becomes the return value. The caller therefore gets the unlock status when
        ' unlocking fails, otherwise the status of the last read, the external IO read at the end.
        ' Earlier failures do not show in the result, and an exception returns 0.
        Dim RcvStatus As Byte
        Dim RegAdd(,) As Integer
        Dim i As Integer

        Try
            RcvStatus = &H0
            ' The configuration sequence table: block 0 holds input/output parameters, blocks
            ' 1..SndINNo the per-input words, and block &HA the counter service settings.
            RegAdd = RDCnfgSequnce
            ' Every read depends on the unlock returning 1; for any other status the body is
            ' skipped.
            RcvStatus = UnLockDevCnfgRdPassWord()
            If RcvStatus = &H1 Then
                Call MBVariable.SetMBVars(RegAdd, &H0)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()

                If RcvStatus = &H1 Then
                    ' Input Configuration
                    For i = 0 To 44
                        InCnfgPar(i) = MBVariable.MBRdRegBuf(i)
                    Next
                    GetDigINConfigType()
                    SetDigINLbl(0)

                    For i = 0 To 44
                        OutCnfgPar(i) = MBVariable.MBRdRegBuf(i + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)
                End If

                ' Stops at the first failed read, leaving later SndCnfgPar entries as they were.
                ' RcvStatus stays non-1 in that case, so the type and label step below is skipped.
                For i = 0 To SndINNo - 1
                    Call MBVariable.SetMBVars(RegAdd, i + 1)
                    RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                    If RcvStatus = &H1 Then
                        SndCnfgPar(i) = MBVariable.MBRdRegBuf(&H0)
                    Else
                        Exit For
                    End If
                Next
                ' When SndINNo is 0 the loop does not run, so this check tests the status of block
                ' 0 instead.
                If RcvStatus = &H1 Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If

                ' Runs whatever the outcome of the reads above.
                SetEngnSndLblVisible()
                '-----------------------------------------------------------------------------
                'si time
                Call MBVariable.SetMBVars(RegAdd, &HA)
                ' Only words 0/1, 3/4 and 6/7 are tested; words 2 and 5 are not examined. For
                ' example, words 0 = 0 and 1 = 0 disable the first pair of service labels and
                ' clear CntrsEngSrvVisual(0).
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then

                    ' And is evaluated on both comparisons here, so both words are always
                    ' compared; the labels are enabled unless both are zero.
                    If MBVariable.MBRdRegBuf(&H0) = 0 And MBVariable.MBRdRegBuf(&H1) = 0 Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If

                    If MBVariable.MBRdRegBuf(&H3) = 0 And MBVariable.MBRdRegBuf(&H4) = 0 Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If

                    If MBVariable.MBRdRegBuf(&H6) = 0 And MBVariable.MBRdRegBuf(&H7) = 0 Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    ' Reached only when block &HA was read successfully.
                    SetClrCntrsRstBtn(True)
                End If

                ' Nothing here uses the returned words, but this status becomes the function's
                ' result.
                Call MBVariable.SetMBVars(RDExternalIO, &H0)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            End If

            GetDeviceCnfg = RcvStatus
        Catch ex As Exception
            If (False) Then
                MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetDeviceCnfg = &H0
        End Try
    End Function
#End Region

#Region " GetScadaData "
    '**************************************************************************************************************
    '   GetScadaData()
    '**************************************************************************************************************
    Public Function GetScadaData() As Byte
        ' Returns 250 when it stops early because FastRqstRspns is set, and the failing status
        ' when a required block read fails. An exception returns 0. Otherwise it returns the
        ' status of the last read made: the LED read when LcdRdDataEnb is True, or block &HA when
        ' it is not.
        Dim RcvStatus As Byte
        Dim j, i As Integer
        Dim RegAdd(,) As Integer

        Dim CalcData As Double
        Dim tempS32 As Int32

        Dim tempU16_1 As UInt16
        Dim tempU16_2 As UInt16
        Dim tempU16_3 As UInt16
        Dim tempStrA As String
        Dim tempUInt16 As UInt16
        Dim tempUInt8 As Integer
        Dim ShtDwnAlrmCntr As Byte
        Dim LdDmpAlrmCntr As Byte
        Dim WrnAlrmCntr As Byte
        Dim Time_srt As Int64
        Dim DataIsNotValid As Boolean

        Try
            RcvStatus = &H0
            ' The start time is passed to CalcPollTmrInterval at every point where the timer is
            ' re-armed.
            Time_srt = Now.Ticks
            PollingTimer.Enabled = False

            j = 0
            i = 0
            CalcData = 0.0
            tempS32 = 0
            RegAdd = RDScdSequnce
            Call MBVariable.SetMBVars(RegAdd, &H0)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                For j = 0 To 114
                    ' This check is repeated in every long loop. When FastRqstRspns becomes True
                    ' the poll stops at once, re-arms the timer and returns 250, and the buffers
                    ' and labels keep whatever was updated up to that point.
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' RegWrdSize(j) sets the decoding: 1 is unsigned 16-bit, &H81 signed 16-bit, 2
                    ' a 32-bit value and &H82 a signed 32-bit value, the two-word forms low word
                    ' first. i counts the words consumed, so i and j drift apart after the first
                    ' two-word item. Any other code leaves ScdRdBuffer(j) unchanged and does not
                    ' advance i.
                    If RegWrdSize(j) = 1 Then
                        ScdRdBuffer(j) = MBVariable.MBRdRegBuf(i)
                        i = i + 1

                    ElseIf RegWrdSize(j) = &H81 Then

                        tempS32 = MBVariable.MBRdRegBuf(i)
                        ' Two's-complement sign extension: for example 0xFFFE (65534) becomes
                        ' 65534 - 65536 = -2.
                        If (tempS32 And &H8000) Then
                            tempS32 = tempS32 - &H10000
                        End If
                        ScdRdBuffer(j) = tempS32
                        i = i + 1

                    ElseIf RegWrdSize(j) = 2 Then

                        ' The word at i is the low half. For example, words 0x0001 at i and 0x0002
                        ' at i+1 give (2 << 16) + 1 = 131073.
                        tempS32 = MBVariable.MBRdRegBuf(i + 1)
                        tempS32 = (tempS32 << &H10) + MBVariable.MBRdRegBuf(i)
                        ScdRdBuffer(j) = tempS32
                        i = i + 2

                    ElseIf RegWrdSize(j) = &H82 Then
                        Dim tempS16B As Int64
                        ' Int64 holds the full unsigned 32-bit combination before the sign step.
                        ' For example, 0xFFFFFFFF is greater than 2147483647 and becomes -1.
                        tempS16B = MBVariable.MBRdRegBuf(i + 1)
                        tempS16B = (tempS16B << &H10) + MBVariable.MBRdRegBuf(i)
                        If (tempS16B > 2147483647) Then
                            tempS16B = tempS16B - &H100000000
                        End If
                        ScdRdBuffer(j) = tempS16B
                        i = i + 2
                    End If
                Next

                ' Items 0–68 are shown scaled only inside the range in ScdMinMaxVal columns 0 and
                ' 1; outside it the column-2 text is shown. For example, raw 2305 with divisor 10
                ' gives 230.5, formatted by ScdValCalcFormat(j).
                For j = 0 To 68
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ScdRdBuffer(j) >= CType(ScdMinMaxVal(j, &H0), Integer) And ScdRdBuffer(j) <= CType(ScdMinMaxVal(j, &H1), Integer) Then
                        CalcData = CType(ScdRdBuffer(j), Double) / CType(DivConstVars(j), Double)
                        CalcShdLbl(j).Text = String.Format(ScdValCalcFormat(j), CalcData)
                    Else
                        CalcShdLbl(j).Text = ScdMinMaxVal(j, &H2)
                    End If
                Next

                ' Items &H45–&H51 (69–81) also show the column-2 text for a raw value of &H7FFF,
                ' even when it lies within the range.
                For j = &H45 To &H51
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ScdRdBuffer(j) >= CType(ScdMinMaxVal(j, &H0), Integer) And ScdRdBuffer(j) <= CType(ScdMinMaxVal(j, &H1), Integer) And ScdRdBuffer(j) <> &H7FFF Then
                        CalcData = CType(ScdRdBuffer(j), Double) / CType(DivConstVars(j), Double)
                        CalcShdLbl(j).Text = String.Format(ScdValCalcFormat(j), CalcData)
                    Else
                        CalcShdLbl(j).Text = ScdMinMaxVal(j, &H2)
                    End If
                Next


                ' Items &H52–&H72 (82–114) use the same range test as the first group.
                For j = &H52 To &H72
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    If ScdRdBuffer(j) >= CType(ScdMinMaxVal(j, &H0), Integer) And ScdRdBuffer(j) <= CType(ScdMinMaxVal(j, &H1), Integer) Then
                        CalcData = CType(ScdRdBuffer(j), Double) / CType(DivConstVars(j), Double)
                        CalcShdLbl(j).Text = String.Format(ScdValCalcFormat(j), CalcData)
                    Else
                        CalcShdLbl(j).Text = ScdMinMaxVal(j, &H2)
                    End If
                Next

                Call SetCalcAnLbl()
                Call SetCalcOtherUnit()

                ' Item &H72 is both displayed above and used as the device's channel index.
                HarmChnIxOnDev = ScdRdBuffer(&H72)
                If (HarmChnChck) Then
                    If (HarmChnIxOnDev <> HarmChnIx) Then
                        ' Out-of-range indices are ignored, so SelectedIndex is only ever set to
                        ' 0–19.
                        If (HarmChnIxOnDev <= HarmChnIxMax) And (HarmChnIxOnDev >= 0) Then
                            HarmChnIx = HarmChnIxOnDev
                            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If

                ' HarmLableStr is indexed by the raw value, so the caption and chart title change
                ' only when the index is valid.
                If HarmChnIxOnDev <= HarmChnIxMax And HarmChnIxOnDev >= 0 Then
                    Lbl_Harm_Cap_Chn.Text = languageDict.Item("Channel") & " : " & HarmLableStr(ScdRdBuffer(&H72))
                    THDChrtTtlStr = HarmLableStr(ScdRdBuffer(&H72))
                End If

                For j = 0 To DigINNo - 1
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' Two bits per input: input j reads bits 2j and 2j+1. For example, a word of
                    ' 0b1001 gives input 0 = 1 and input 1 = 2.
                    DigINSts(j) = (ScdRdBuffer(89) >> (j * 2)) And &H3
                Next
                SetDigINLbl(1)
                DataIsNotValid = Drw_ThdChart()

            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            ' Failures of either external IO read do not stop the poll; the flags and states are
            ' simply left as they were.
            Call MBVariable.SetMBVars(RDExternalIO, &H0)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                DigIN_ScadaData_Initialized_state = True


                Dim tempU16_DINst1 As UInt16
                Dim tempU16_DINst2 As UInt16
                Dim tempU8_ARINst1 As UInt16 = 1
                Dim tempU16_MASK As UInt16 = 0
                Dim tempCounter As UInt16 = 8
                Dim i1 As Int16

                ' Bit k of word 0 becomes DigINSts(8 + k) and bit k of word 1 becomes DigINSts(24
                ' + k).
                tempU16_DINst1 = MBVariable.MBRdRegBuf(&H0)
                tempU16_DINst2 = MBVariable.MBRdRegBuf(&H1)

                For i1 = 0 To 15
                    ' Shifting 1 by i1 gives a one-bit mask, so each state is 1 when that bit is
                    ' set and 0 when it is clear.
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_DINst1 And tempU16_MASK) > 0) Then
                        DigINSts(tempCounter) = 1
                    Else
                        DigINSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                tempU16_MASK = 0
                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_DINst2 And tempU16_MASK) > 0) Then
                        DigINSts(tempCounter) = 1
                    Else
                        DigINSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                Call SetDigINLbl(1)

            End If


            '-------------------------------------------------
            Call MBVariable.SetMBVars(RDExternalIO, &H1)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                DigOut_ScadaData_Initialized_state = True

                ' Bits 0–7 of word 0 map to DigOUTSts(0..7), word 1 to 8–23 and word 2 to 24–39.
                tempU16_1 = MBVariable.MBRdRegBuf(&H0)
                tempU16_2 = MBVariable.MBRdRegBuf(&H1)
                tempU16_3 = MBVariable.MBRdRegBuf(&H2)
                Dim tempU8_ARINst1 As UInt16 = 1
                Dim tempU16_MASK As UInt16 = 0
                Dim tempCounter As UInt16 = 0
                Dim i1 As Int16
                For i1 = 0 To 7
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_1 And tempU16_MASK) > 0) Then
                        DigOUTSts(tempCounter) = 1
                    Else
                        DigOUTSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_2 And tempU16_MASK) > 0) Then
                        DigOUTSts(tempCounter) = 1
                    Else
                        DigOUTSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next

                tempU16_MASK = 0
                For i1 = 0 To 15
                    tempU16_MASK = CType(tempU8_ARINst1 << i1, UInt16)
                    If ((tempU16_3 And tempU16_MASK) > 0) Then
                        DigOUTSts(tempCounter) = 1
                    Else
                        DigOUTSts(tempCounter) = 0
                    End If
                    tempCounter += 1
                Next
            End If

            ' Called even when the read failed, so the labels then show the previous states.
            Call SetDigOUTLbl(1)

            '-----------------------------------------------------------
            Call MBVariable.SetMBVars(RegAdd, &H1)
            ' Alarm block: 96 words go to ScdRdBuffer(&H73..&HD2) as three 16-word bitmaps
            ' starting at &H73 (ShtDwn), &H83 (LdDmp) and &H93 (Wrn).
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                ShtDwnAlrmCntr = &H0
                LdDmpAlrmCntr = &H0
                WrnAlrmCntr = &H0
                tempUInt8 = 0
                i = 0
                For j = &H73 To &HD2
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(j) = MBVariable.MBRdRegBuf(i)
                    i = i + 1
                Next

                ' The lists and counters restart on every poll, so only the alarms currently set
                ' are shown.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_LdDmp.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                tempStrA = ""
                tempUInt8 = 0

                For tempUInt8 = 0 To 2
                    For j = 0 To 15
                        If (FastRqstRspns = True) Then
                            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If

                        ' For words 0–2 the alarm number is j + 16 × word, and only numbers below
                        ' 44 are used, so word 2 stops after bit 11. For example, bit 3 of word 1
                        ' gives 19. These bits are named by FindScadaInputAlarm and still increase
                        ' the counters.
                        If (j + (tempUInt8) * 16) < 44 Then
                            tempUInt16 = CType((ScdRdBuffer(&H73 + tempUInt8) >> j) And &H1, UInt16)
                            If tempUInt16 = &H1 Then
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & FindScadaInputAlarm((j + (tempUInt8) * 16)) & vbCrLf
                                ShtDwnAlrmCntr = ShtDwnAlrmCntr + 1
                            End If
                            tempUInt16 = CType((ScdRdBuffer(&H83 + tempUInt8) >> j) And &H1, UInt16)
                            If tempUInt16 = &H1 Then
                                Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & FindScadaInputAlarm((j + (tempUInt8) * 16)) & vbCrLf
                                LdDmpAlrmCntr = LdDmpAlrmCntr + 1
                            End If
                            tempUInt16 = CType((ScdRdBuffer(&H93 + tempUInt8) >> j) And &H1, UInt16)
                            If tempUInt16 = &H1 Then
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & FindScadaInputAlarm((j + (tempUInt8) * 16)) & vbCrLf
                                WrnAlrmCntr = WrnAlrmCntr + 1
                            End If
                        End If
                    Next
                Next

                For tempUInt8 = 3 To 15
                    For j = 0 To 15
                        If (FastRqstRspns = True) Then
                            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        tempUInt16 = CType((ScdRdBuffer(&H73 + tempUInt8) >> j) And &H1, UInt16)
                        If tempUInt16 = &H1 Then
                            ' Stores a 1-based number, word × 16 + j + 1: for example, word 3 bit
                            ' 0 gives 49 and the text AlarmDefStr(48). The column is the running
                            ' count, which already includes alarms from words 0–2, so those
                            ' leading columns are not written here. At most 44 + 13 × 16 = 252
                            ' alarms per list, which fits in a Byte.
                            AlarmIxTbl(0, ShtDwnAlrmCntr) = CInt(((tempUInt8) * 16) + j + 1)
                            tempStrA = AlarmDefStr(AlarmIxTbl(0, ShtDwnAlrmCntr) - 1).Trim
                            Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & tempStrA & vbCrLf
                            ShtDwnAlrmCntr = ShtDwnAlrmCntr + 1
                        End If

                        tempUInt16 = CType((ScdRdBuffer(&H83 + tempUInt8) >> j) And &H1, UInt16)
                        If tempUInt16 = &H1 Then
                            AlarmIxTbl(1, LdDmpAlrmCntr) = CInt(((tempUInt8) * 16) + j + 1)
                            tempStrA = AlarmDefStr(AlarmIxTbl(1, LdDmpAlrmCntr) - 1).Trim
                            Lbl_Alarm_Val_LdDmp.Text = Lbl_Alarm_Val_LdDmp.Text & tempStrA & vbCrLf
                            LdDmpAlrmCntr = LdDmpAlrmCntr + 1
                        End If

                        tempUInt16 = CType((ScdRdBuffer(&H93 + tempUInt8) >> j) And &H1, UInt16)
                        If tempUInt16 = &H1 Then
                            AlarmIxTbl(2, WrnAlrmCntr) = CInt(((tempUInt8) * 16) + j + 1)
                            tempStrA = AlarmDefStr(AlarmIxTbl(2, WrnAlrmCntr) - 1).Trim
                            Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & tempStrA & vbCrLf
                            WrnAlrmCntr = WrnAlrmCntr + 1
                        End If
                    Next
                Next
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            '-----------------------------------------------------------
            ' read and Convert DigOut states 
            '-----------------------------------------------------------
            ' Digital output sataus 
            Call MBVariable.SetMBVars(RegAdd, &H3)
            ' Block 3: 9 words go to ScdRdBuffer(&HD4..&HDC). Bit i of the fifth word, &HD8, then
            ' overwrites DigOUTSts(i) for each configured output.
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                i = 0
                For j = &HD4 To &HDC
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ScdRdBuffer(j) = MBVariable.MBRdRegBuf(i)
                    i = i + 1
                Next
                For i = 0 To DigOUTNo - 1
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    DigOUTSts(i) = (ScdRdBuffer(&HD8) >> i) And &H1
                Next
                Call SetDigOUTLbl(1)
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            ' Scope data
            If ScopeDataEnable = True Then
                ' Sign-magnitude samples: bit 15 is the sign and bits 0–14 the size. For example,
                ' 0x8005 gives -5 and 0x0005 gives 5.
                Call MBVariable.SetMBVars(RegAdd, &H5)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then
                    For i = 0 To 99
                        If (FastRqstRspns = True) Then
                            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                            PollingTimer.Enabled = True
                            GetScadaData = 250
                            Exit Function
                        End If
                        If ((MBVariable.MBRdRegBuf(i)) And &H8000) Then
                            ScopeData(i) = -1 * ((MBVariable.MBRdRegBuf(i)) And &H7FFF)
                        Else
                            ScopeData(i) = MBVariable.MBRdRegBuf(i)
                        End If

                    Next
                    DataIsNotValid = Drw_ScpChart()
                Else
                    GetScadaData = RcvStatus
                    Exit Function
                End If
            End If

            Call MBVariable.SetMBVars(RegAdd, &H6)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                For i = 0 To 14
                    If (FastRqstRspns = True) Then
                        PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
                        PollingTimer.Enabled = True
                        GetScadaData = 250
                        Exit Function
                    End If
                    ' Low word first: words 0x0010 and 0x0001 give (1 << 16) + 16 = 65552.
                    ' CounterData is updated even when the label is disabled and shows "-----".
                    CounterData(i) = (CLng(MBVariable.MBRdRegBuf(2 * i + &H1)) << &H10) + MBVariable.MBRdRegBuf(2 * i)
                    CalcData = CType(CounterData(i), Double) / CType(DivConstCntrVars(i), Double)
                    If CType(CounterShdLbl(i).Enabled, Boolean) Then
                        CounterShdLbl(i).Text = String.Format(ScdCntrValCalcFormat(i), CalcData)
                    Else
                        CounterShdLbl(i).Text = "-----"
                    End If

                Next
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            ' The main sequence table is used again here; RegAdd refers to that same table in this
            ' function.
            Call MBVariable.SetMBVars(RDScdSequnce, &H8)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                For i = 0 To 4
                    CounterData(i + 15) = (CLng(MBVariable.MBRdRegBuf(2 * i + &H1)) << &H10) + MBVariable.MBRdRegBuf(2 * i)
                    CalcData = CType(CounterData(i + 15), Double) / CType(DivConstCntrVars(i + 15), Double)
                    If CType(CounterShdLbl(i + 15).Enabled, Boolean) Then
                        CounterShdLbl(i + 15).Text = String.Format(ScdCntrValCalcFormat(i + 15), CalcData)
                    Else
                        CounterShdLbl(i + 15).Text = "-----"
                    End If
                Next
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            Call MBVariable.SetMBVars(RDScdSequnce, &H9)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                Dim tmpVar As Int64
                Dim NewValue As Double
                ' Block 9 gives a single 32-bit value that is shown in label 20 but not stored in
                ' CounterData.
                tmpVar = (CLng(MBVariable.MBRdRegBuf(&H1)) << &H10) + MBVariable.MBRdRegBuf(&H0)
                NewValue = CType(tmpVar, Double) / CType(DivConstCntrVars(20), Double)
                If CType(CounterShdLbl(20).Enabled, Boolean) Then
                    CounterShdLbl(20).Text = String.Format(ScdCntrValCalcFormat(20), NewValue)
                Else
                    CounterShdLbl(20).Text = "-----"
                End If
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If


            Call MBVariable.SetMBVars(RDScdSequnce, &HA)
            RcvStatus = MBVariable.Glb_ReadHoldingRegister()
            If RcvStatus = &H1 Then
                Dim tmpVar As Int64
                Dim NewValue As Double
                ' Label 21 is scaled and formatted with the index-20 settings.
                tmpVar = (CLng(MBVariable.MBRdRegBuf(&H1)) << &H10) + MBVariable.MBRdRegBuf(&H0)
                NewValue = CType(tmpVar, Double) / CType(DivConstCntrVars(20), Double)
                If CType(CounterShdLbl(21).Enabled, Boolean) Then
                    CounterShdLbl(21).Text = String.Format(ScdCntrValCalcFormat(20), NewValue)
                Else
                    CounterShdLbl(21).Text = "-----"
                End If
            Else
                GetScadaData = RcvStatus
                Exit Function
            End If

            Call SetUsrPgLbl()

            ' A failure in the LCD or LED reads does not stop the poll, but the LED read's status
            ' becomes the return value.
            If LcdRdDataEnb = True Then
                Call SetGnrlPgLbl()
                'start read Lcd image
                Call MBVariable.SetMBVars(10648, 64, 8)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then
                    Call DrawLcdPic()
                End If

                ' Read the device LEDs status from the device 
                Call MBVariable.SetMBVars(11160, 4, 1)
                RcvStatus = MBVariable.Glb_ReadHoldingRegister()
                If RcvStatus = &H1 Then
                    For i = 0 To 3
                        ' The four LED words are stored before SetLedStatus reads them.
                        DevLedBytSts(i) = MBVariable.MBRdRegBuf(i)
                    Next
                    Call SetLedStatus()
                End If
            End If

            ' Runs on every completed poll; its outcome does not change RcvStatus.
            Call UserOutputs_ReadFromDevice()

            ' Normal completion re-arms the timer with the interval computed from the time this
            ' poll started.
            PollingTimer.Interval = CalcPollTmrInterval(Time_srt)
            PollingTimer.Enabled = True
            GetScadaData = RcvStatus
        Catch ex As Exception
            ' The message box never runs, so an exception only produces a return value of 0.
            If (False) Then
                MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetScadaData = &H0
        End Try
    End Function
#End Region

End Class
End Namespace
