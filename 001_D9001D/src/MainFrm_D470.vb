' Polls a Modbus device's holding registers through the shared MBVariable helper and turns the
' replies into form state: configuration arrays, digital input and output flags, counters, alarm
' and warning text, scope samples and LCD values. Every exchange follows one pattern: SetMBVars
' selects a register address or a row of a request sequence table, Glb_ReadHoldingRegister or
' Glb_WriteSingleRegister performs it and a result of 1 counts as success, and read data is then
' taken from MBVariable.MBRdRegBuf. Configuration and password reads first call
' UnLockDevCnfgRdPassWord, which copies one register into register 8192 and then waits
' MBPollTimeMin. GetScadaData is the periodic poll: it stops PollingTimer, walks its read sequence
' and restarts the timer with an interval measured from its own start, leaving early with code 250
' whenever MBVariable.FastRqstRspns is raised. Every method catches exceptions and returns 0.
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetScadaData switches this timer off on entry so that no tick starts another poll while one
    ''' is running, and sets its Interval again before switching it back on.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Number of low bits of the input word that GetScadaData copies into DigINSts, so DigINSts
    ''' must have at least this many elements.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' Filled from registers 0 to 44 of the configuration block, so it needs 45 elements.
    ''' </summary>
    Public InCnfgPar() As UInt16
    Public DigINSts() As UInt16
    ''' <summary>
    ''' Element 0 and 1 come from registers 44 and 45, and elements 2 to 44 from registers 52 to 94,
    ''' so it also needs 45 elements.
    ''' </summary>
    Public OutCnfgPar() As UInt16
    ''' <summary>
    ''' GetScadaData fills 26 entries from two output registers, each set to 0 or 1.
    ''' </summary>
    Public DigOUTSts() As UInt16
    ''' <summary>
    ''' ScopeData receives 100 signed samples, and only while ScopeDataEnable is True.
    ''' </summary>
    Public ScopeData() As Integer, ScopeDataEnable As Boolean
    ''' <summary>
    ''' 32-bit counter values held as Int64, so a value with its top bit set stays positive;
    ''' RfrshCountersLbl uses indices 0 to 19.
    ''' </summary>
    Public CounterData() As Int64
    ''' <summary>
    ''' CalcShdLbl is indexed 0 to 62 by the poll; a CounterShdLbl that is not Enabled shows "-----"
    ''' instead of its value.
    ''' </summary>
    Public CalcShdLbl() As Label, CounterShdLbl() As Label
    ''' <summary>
    ''' Scratch buffer used by several stages in turn (54 decoded values, then the input word at
    ''' index 0, then six alarm words, then six LCD values), each stage overwriting what the last
    ''' one left.
    ''' </summary>
    Public ScdRdBuffer() As Integer
    Private THDChrtTtlStr As String
    ''' <summary>
    ''' HarmChnIxOnDev is the channel the device reports; when HarmChnChck is True, a reported
    ''' channel from 0 to 14 that differs from HarmChnIx is adopted and shown in the combo box.
    ''' </summary>
    Public HarmChnIx, HarmChnIxOnDev As Integer, HarmChnChck As Boolean
    ''' <summary>
    ''' Three registers read from address 530 by GetDevicePassWord; element 1 is what
    ''' UnLockDevCnfgWrPassWord writes back.
    ''' </summary>
    Public DevicePswrdBuf() As UInt16

    ''' <summary>
    ''' Pause after each unlocking write, in milliseconds.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100    '  100ms'
    Private LcdRdDataEnb As Boolean
    ''' <summary>
    ''' Set True once the output-status read has succeeded.
    ''' </summary>
    Public DigOut_ScadaData_Initialized_state As Boolean
    ' ------------------------------------------------------------------------------ 
    '  Procedure : UnLockDevCnfgRdPassWord   
    '  DateTime  : 5/17/2010 09:37
    ' -------------------------------------------------------------------------------
    Function UnLockDevCnfgRdPassWord() As Byte
        ' Reads one register at 10615 and, if that works, writes the same value to register 8192,
        ' then pauses; the returned status is the write's, or the read's if the read failed.
        Try
            Dim ReturnVal As Byte
            ReturnVal = 0
            MBVariable.SetMBVars(10615, 1, 1)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                MBVariable.MBRegisterDataVar = MBVariable.MBRdRegBuf(0)
                MBVariable.SetMBVars(8192, 1, 1)
                ReturnVal = MBVariable.Glb_WriteSingleRegister()
                System.Threading.Thread.Sleep(MBPollTimeMin)
            End If
            Return ReturnVal
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Writes DevicePswrdBuf(1) to register 8192, so GetDevicePassWord must have filled the buffer
    ''' first; an empty or short buffer throws and gives 0.
    ''' </summary>
    Function UnLockDevCnfgWrPassWord() As Byte
        Try
            Dim ReturnVal As Byte = 0
            MBVariable.MBRegisterDataVar = DevicePswrdBuf(1)
            MBVariable.SetMBVars(8192, 1, 1)
            ReturnVal = MBVariable.Glb_WriteSingleRegister()
            System.Threading.Thread.Sleep(MBPollTimeMin)
            Return ReturnVal
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Only when the unlock returns 1 are three registers read from 530; otherwise the unlock's
    ''' status is returned and DevicePswrdBuf is left unchanged.
    ''' </summary>
    Function GetDevicePassWord() As Byte
        Try
            Dim ReturnVal As Byte
            ReturnVal = 0
            ReturnVal = UnLockDevCnfgRdPassWord()
            If ReturnVal = 1 Then
                MBVariable.SetMBVars(530, 3, 1)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                    DevicePswrdBuf(0) = MBVariable.MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBVariable.MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBVariable.MBRdRegBuf(2)
                End If
            End If
            Return ReturnVal
        Catch ex As Exception
            Return 0
        End Try
    End Function
    
    ''' <summary>
    ''' Writes the given index to register 8196 and collapses the result to 1 or 0, so any other
    ''' status code from the write is reported as 0.
    ''' </summary>
    Function ResetDevCounters(ByVal CntrsIx As UInt16) As Byte
        Try
            Dim ReturnVal As Byte
            ReturnVal = 0
            MBVariable.MBRegisterDataVar = CntrsIx
            MBVariable.SetMBVars(8196, 1, 1)
            ReturnVal = MBVariable.Glb_WriteSingleRegister()
            If ReturnVal = 1 Then
                Return 1
            End If
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Same as ResetDevCounters but writes to register 8197.
    ''' </summary>
    Function ResetDevCounters1(ByVal CntrsIx As UInt16) As Byte
        Try
            Dim ReturnVal As Byte
            ReturnVal = 0
            MBVariable.MBRegisterDataVar = CntrsIx
            MBVariable.SetMBVars(8197, 1, 1)
            ReturnVal = MBVariable.Glb_WriteSingleRegister()
            If ReturnVal = 1 Then
                Return 1
            End If
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte
        Try
            ' An optional wait before reading, with the length in DlyCnt passed straight to
            ' Delay100ms; zero or negative skips it.
            If DlyCnt > 0 Then
                Delay100ms(DlyCnt)
            End If
            Dim ReturnVal As Byte = 0
            Dim CalVal As Double = 0
            ReturnVal = 0
            CalVal = 0
            ' Row 6 of RDScdSequnce gives 15 counters, each stored as two registers with the low
            ' word first.
            MBVariable.SetMBVars(RDScdSequnce, 6)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                For ScdCntrsIx = 0 To 14 Step 1
                    ' The high word is widened to Int64 before the shift so its bits are kept; for
                    ' example a low word of 2 and a high word of 1 give 65536 + 2 = 65538.
                    CounterData(ScdCntrsIx) = (CType(MBVariable.MBRdRegBuf(2 * ScdCntrsIx + 1), Int64) << 16) + MBVariable.MBRdRegBuf(2 * ScdCntrsIx)
                    CalVal = CType(CounterData(ScdCntrsIx), Double) / CType(DivConstCntrVars(ScdCntrsIx), Double)
                    ' CounterData is updated even for a disabled label, which only changes what
                    ' text is shown.
                    If CounterShdLbl(ScdCntrsIx).Enabled = True Then
                        CounterShdLbl(ScdCntrsIx).Text = String.Format(ScdCntrValCalcFormat(ScdCntrsIx), CalVal)
                    Else
                        CounterShdLbl(ScdCntrsIx).Text = "-----"
                    End If
                Next
            Else
                Return ReturnVal
            End If

            ' Row 8 supplies five more counters into indices 15 to 19; it is read only when row 6
            ' succeeded, and 1 is returned only when both reads succeed.
            MBVariable.SetMBVars(RDScdSequnce, 8)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                For ScdCntrsIx = 0 To 4 Step 1
                    CounterData(ScdCntrsIx + 15) = (CType(MBVariable.MBRdRegBuf(2 * ScdCntrsIx + 1), Int64) << 16) + MBVariable.MBRdRegBuf(2 * ScdCntrsIx)
                    CalVal = CType(CounterData(ScdCntrsIx + 15), Double) / CType(DivConstCntrVars(ScdCntrsIx + 15), Double)
                    If CounterShdLbl(ScdCntrsIx + 15).Enabled = True Then
                        CounterShdLbl(ScdCntrsIx + 15).Text = String.Format(ScdCntrValCalcFormat(ScdCntrsIx + 15), CalVal)
                    Else
                        CounterShdLbl(ScdCntrsIx + 15).Text = "-----"
                    End If
                Next
                Return 1
            Else
                Return ReturnVal
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Function GetDeviceCnfg() As Byte
        Try
            Dim MBSvSequnce(,) As Integer, ReturnVal As Byte
            ReturnVal = 0

            ' The read password unlock has to succeed before the configuration block is read; if
            ' it fails, its status is returned and nothing is copied.
            MBSvSequnce = RDCnfgSequnce
            ReturnVal = UnLockDevCnfgRdPassWord()
            If ReturnVal = 1 Then
                MBVariable.SetMBVars(MBSvSequnce, 0)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                    For Rdlpcnt As Integer = 0 To 44 Step 1
                        InCnfgPar(Rdlpcnt) = MBVariable.MBRdRegBuf(Rdlpcnt)
                    Next
                    ' GetDigINConfigType and SetDigINLbl run after InCnfgPar is filled, so they
                    ' see the new configuration.
                    Call GetDigINConfigType()
                    Call SetDigINLbl(0)

                    ' Register 44 goes into both InCnfgPar(44) and OutCnfgPar(0).
                    For Rdlpcnt As Integer = 0 To 1 Step 1
                        OutCnfgPar(Rdlpcnt) = MBVariable.MBRdRegBuf(Rdlpcnt + 44)
                    Next

                    ' Rdlpcnt + 50 skips registers 46 to 51, so OutCnfgPar(2) comes from register
                    ' 52 and OutCnfgPar(44) from register 94.
                    For Rdlpcnt As Integer = 2 To 44 Step 1
                        OutCnfgPar(Rdlpcnt) = MBVariable.MBRdRegBuf(Rdlpcnt + 6 + 44)
                    Next
                    Call GetOUTConfigType()
                    Call SetDigOUTLbl(0)
                Else
                    Return ReturnVal
                End If
                ' These two reads overwrite ReturnVal one after the other, so the method returns
                ' the status of the RDExternalIO read.
                MBVariable.SetMBVars(MBSvSequnce, 10)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()

                MBVariable.SetMBVars(RDExternalIO, 0)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            End If
            Return ReturnVal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function GetScadaData() As Byte
        Try
            Dim MBSvSequnce(,) As Integer, ReturnVal As Byte
            Dim Rdlpcnt As Integer, ScdBuffPtr As Integer
            Dim Rdint32 As Int32, Rdint64 As Int64, tmptotl As Int32
            Dim ShdCalVal As Double, DrwThdChartBoport As Boolean
            Dim DrawScopeChartBoport As Boolean, AlrmBytes As UInt16
            Dim i As Integer, SctionHdrStr As String
            Dim JmpByyte As Byte
            Dim Start As Long

            ReturnVal = 0

            ' Start time in ticks; CalcPollTmrInterval takes it on every exit that re-arms the
            ' timer.
            Start = Now.Ticks                   ' Record start time 


            PollingTimer.Enabled = False
            ScdBuffPtr = 0
            Rdlpcnt = 0
            Rdint32 = 0

            tmptotl = 0
            ShdCalVal = 0
            ' Rows of RDScdSequenceDKM470 pick each block read during this poll; row 8 of
            ' RDScdSequnce is also used for three counters.
            MBSvSequnce = RDScdSequenceDKM470
            MBVariable.SetMBVars(MBSvSequnce, 0)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                For Rdlpcnt = 0 To 53 Step 1
                    ' This FastRqstRspns check repeats throughout the poll: when the flag is up,
                    ' the timer is re-armed and 250 is returned at once, leaving the labels partly
                    ' updated.
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(Start)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    ' RegWrdSizeDKM470 tells how each of the 54 values is stored, and ScdBuffPtr
                    ' walks MBRdRegBuf at its own pace; a code other than 1, 129, 2 or 130
                    ' consumes no register and leaves the old buffer value in place.
                    If RegWrdSizeDKM470(Rdlpcnt) = 1 Then
                        ScdRdBuffer(Rdlpcnt) = MBVariable.MBRdRegBuf(ScdBuffPtr)
                        ScdBuffPtr += 1
                    ElseIf RegWrdSizeDKM470(Rdlpcnt) = 129 Then
                        ' Code 129 is one signed register: &HFFFE gives 65534 - 65536 = -2.
                        tmptotl = MBVariable.MBRdRegBuf(ScdBuffPtr)
                        If (tmptotl And &H8000) <> 0 Then
                            tmptotl = tmptotl - &H10000
                        End If
                        ScdRdBuffer(Rdlpcnt) = tmptotl
                        ScdBuffPtr += 1
                    ElseIf RegWrdSizeDKM470(Rdlpcnt) = 2 Then
                        ' Code 2 is two registers with the low word first, combined as an unsigned
                        ' pair.
                        Rdint32 = MBVariable.MBRdRegBuf(ScdBuffPtr + 1)
                        Rdint32 = (Rdint32 << 16) + MBVariable.MBRdRegBuf(ScdBuffPtr)
                        ScdRdBuffer(Rdlpcnt) = Rdint32
                        ScdBuffPtr += 2
                    ElseIf RegWrdSizeDKM470(Rdlpcnt) = 130 Then
                        ' Code 130 is a signed 32-bit pair: high &HFFFF and low &HFFFF give
                        ' 4294967295 - 4294967296 = -1.
                        Rdint64 = MBVariable.MBRdRegBuf(ScdBuffPtr + 1)
                        Rdint64 = (Rdint64 << 16) + MBVariable.MBRdRegBuf(ScdBuffPtr)
                        If (Rdint64 And &H80000000) <> 0 Then
                            Rdint64 = Rdint64 - &H100000000&
                        End If
                        ScdRdBuffer(Rdlpcnt) = Rdint64
                        ScdBuffPtr += 2
                    End If
                Next

                For Rdlpcnt = 0 To 53 Step 1
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(Start)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    
                    ' Columns 0 and 1 of ScdMinMaxValDKM470 bound a valid raw value; inside them
                    ' the value is divided and formatted (2305 divided by 10 shows as 230.5),
                    ' outside them the text in column 2 is shown.
                    If ScdRdBuffer(Rdlpcnt) >= CInt(ScdMinMaxValDKM470(Rdlpcnt, 0)) And ScdRdBuffer(Rdlpcnt) <= CInt(ScdMinMaxValDKM470(Rdlpcnt, 1)) Then
                        ShdCalVal = CType(ScdRdBuffer(Rdlpcnt), Double) / CType(DivConstVarsDKM470(Rdlpcnt), Double)
                        CalcShdLbl(Rdlpcnt).Text = String.Format(ScdValCalcFormatDKM470(Rdlpcnt), ShdCalVal)
                    Else
                        CalcShdLbl(Rdlpcnt).Text = ScdMinMaxValDKM470(Rdlpcnt, 2)
                    End If
                Next

                ' Entry 53 of the decoded block is the harmonic channel the device currently uses.
                HarmChnIxOnDev = ScdRdBuffer(53)
                If HarmChnChck = True Then
                    If HarmChnIxOnDev <> HarmChnIx Then
                        If HarmChnIxOnDev <= 14 And HarmChnIxOnDev >= 0 Then
                            HarmChnIx = HarmChnIxOnDev
                            Me.CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
                        End If
                    End If
                End If
            
                Me.Lbl_Harm_Cap_Chn.Text = "Channel : " & HarmLableStrDKM470(ScdRdBuffer(53))
                THDChrtTtlStr = HarmLableStr(ScdRdBuffer(53))
                ' Row 10 returns the digital input word as a signed 32-bit pair; reusing
                ' ScdRdBuffer(0) is possible because the labels have already been drawn from the
                ' first block.
                MBVariable.SetMBVars(MBSvSequnce, 10)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                    Rdint64 = MBVariable.MBRdRegBuf(1)
                    Rdint64 = (Rdint64 << 16) + MBVariable.MBRdRegBuf(0)
                    If (Rdint64 And &H80000000) <> 0 Then
                        Rdint64 = Rdint64 - &H100000000&
                    End If
                    ScdRdBuffer(0) = Rdint64
                    For Rdlpcnt = 0 To (DigINNo - 1) Step 1
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(Start)
                            PollingTimer.Enabled = True

                            Return 250
                        End If
                        ' Bit k of the word becomes DigINSts(k): a word of 5 (binary 101) sets
                        ' inputs 0 and 2.
                        DigINSts(Rdlpcnt) = ((ScdRdBuffer(0) >> Rdlpcnt) And 1)
                    Next
                    Call SetDigINLbl(1)
                End If

                ' Drawn only when the first block read succeeded, even if the input read failed.
                DrwThdChartBoport = Drw_ThdChart()
            Else
                Return ReturnVal
            End If

            MBVariable.SetMBVars(MBSvSequnce, 12)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                ' Row 12 returns two output registers, which give 26 output states.
                DigOut_ScadaData_Initialized_state = True
                Dim LoadDValDirByte0 As UInt16
                Dim LoadDValDirByte1 As UInt16
                Dim rev_bitmask As UInt16
                Dim mask16 As UInt16
                Dim DValind As UInt16
                Dim DvalCnt As Short

                LoadDValDirByte0 = MBVariable.MBRdRegBuf(0)
                LoadDValDirByte1 = MBVariable.MBRdRegBuf(1)
                rev_bitmask = 1
                mask16 = 0
                DValind = 0
                ' DigOUTSts(0) and (1) come from bits 0 and 1 of the first register, and bits 2 to
                ' 7 are skipped.
                For DvalCnt = 0 To 1
                    mask16 = rev_bitmask << (DvalCnt And 15)
                    If ((LoadDValDirByte0 And mask16) > 0) Then
                        DigOUTSts(DValind) = 1
                    Else
                        DigOUTSts(DValind) = 0
                    End If
                    DValind = DValind + 1
                Next
                ' Bits 8 to 15 of the first register fill DigOUTSts(2) to (9).
                For DvalCnt = 8 To 15
                    mask16 = rev_bitmask << (DvalCnt And 15)
                    If ((LoadDValDirByte0 And mask16) > 0) Then
                        DigOUTSts(DValind) = 1
                    Else
                        DigOUTSts(DValind) = 0
                    End If
                    DValind = DValind + 1
                Next
                ' All 16 bits of the second register fill DigOUTSts(10) to (25).
                For DvalCnt = 0 To 15
                    mask16 = rev_bitmask << (DvalCnt And 15)
                    If ((LoadDValDirByte1 And mask16) > 0) Then
                        DigOUTSts(DValind) = 1
                    Else
                        DigOUTSts(DValind) = 0
                    End If
                    DValind = DValind + 1
                Next
            End If
           
            ' Runs even when the output read failed, so the labels then show the states from the
            ' previous poll.
            Call SetDigOUTLbl(1)

            ' ----------------- Alarm variables Poll data  ------------------------------- '  

            MBVariable.SetMBVars(MBSvSequnce, 1)
            ' Row 1 returns six alarm words: words 0 to 3 are shutdown alarms and words 4 and 5
            ' are warnings.
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                JmpByyte = 0
                tmptotl = 0
                ScdBuffPtr = 0

                For Rdlpcnt = 0 To 5 Step 1
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(Start)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    ScdRdBuffer(Rdlpcnt) = MBVariable.MBRdRegBuf(ScdBuffPtr)
                    ScdBuffPtr += 1
                Next
                
                ' Both labels are cleared first so they list only the bits set in this poll.
                Lbl_Alarm_Val_ShtDwn.Text = ""
                Lbl_Alarm_Val_Wrn.Text = ""
                SctionHdrStr = ""
                tmptotl = 0
                For Rdlpcnt = 0 To 3 Step 1
                    For i = 0 To 15 Step 1
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(Start)
                            PollingTimer.Enabled = True

                            Return 250
                        End If
                        AlrmBytes = (ScdRdBuffer(tmptotl) >> i) And 1
                        If AlrmBytes = 1 Then
                            ' Bit i of word r names alarm r * 16 + i; for example word 2 bit 5 is
                            ' entry 37, and bits past the end of the table are ignored.
                            JmpByyte = Rdlpcnt * 16 + i
                            If JmpByyte < AlarmDefStrDKM470.Length Then
                                SctionHdrStr = AlarmDefStrDKM470(JmpByyte).Trim
                                Lbl_Alarm_Val_ShtDwn.Text = Lbl_Alarm_Val_ShtDwn.Text & SctionHdrStr & Chr(13) & Chr(10)
                            End If
                        End If
                    Next
                    tmptotl += 1
                Next

                ' Warning bits are numbered from 0 again, so bit 3 of word 5 is
                ' WarnDefStrDKM470(19).
                tmptotl = 4
                For Rdlpcnt = 0 To 1 Step 1
                    For i = 0 To 15 Step 1
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(Start)
                            PollingTimer.Enabled = True

                            Return 250
                        End If
                        AlrmBytes = (ScdRdBuffer(tmptotl) >> i) And 1
                        If AlrmBytes = 1 Then
                            JmpByyte = Rdlpcnt * 16 + i
                            If JmpByyte < WarnDefStrDKM470.Length Then
                                SctionHdrStr = WarnDefStrDKM470(JmpByyte).Trim
                                Lbl_Alarm_Val_Wrn.Text = Lbl_Alarm_Val_Wrn.Text & SctionHdrStr & Chr(13) & Chr(10)
                            End If
                        End If
                    Next
                    tmptotl += 1
                Next
            Else
                Return ReturnVal
            End If


            ' ---------------------------------------------------------------------'
            If ScopeDataEnable = True Then
                MBVariable.SetMBVars(MBSvSequnce, 5)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                    For Rdlpcnt = 0 To 99 Step 1
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(Start)
                            PollingTimer.Enabled = True

                            Return 250
                        End If
                        ' Scope samples are sign and magnitude, not two's complement: &H8005 gives
                        ' -5, and &H0005 gives 5.
                        If (MBVariable.MBRdRegBuf(Rdlpcnt) And &H8000) <> 0 Then
                            ScopeData(Rdlpcnt) = -1 * (MBVariable.MBRdRegBuf(Rdlpcnt) And &H7FFF)
                        Else
                            ScopeData(Rdlpcnt) = MBVariable.MBRdRegBuf(Rdlpcnt)
                        End If
                    Next
                    DrawScopeChartBoport = Drw_ScpChart()

                Else
                    Return ReturnVal
                End If
            End If
            '----------------- Read General purpose Counters------------------------------------------------
            MBVariable.SetMBVars(MBSvSequnce, 6)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
               
                ' Row 6 gives eight counters, two registers each with the low word first, scaled
                ' and formatted with the DKM470 tables.
                For Rdlpcnt = 0 To 7 Step 1
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(Start)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    CounterData(Rdlpcnt) = (CType(MBVariable.MBRdRegBuf(2 * Rdlpcnt + 1), Int64) << 16) + MBVariable.MBRdRegBuf(2 * Rdlpcnt)
                    ShdCalVal = CType(CounterData(Rdlpcnt), Double) / CType(DivConstCntrVarsDKM470(Rdlpcnt), Double)
                    If CounterShdLbl(Rdlpcnt).Enabled = True Then
                        CounterShdLbl(Rdlpcnt).Text = String.Format(ScdCntrValCalcFormatDKM470(Rdlpcnt), ShdCalVal)
                    Else
                        CounterShdLbl(Rdlpcnt).Text = "-----"
                    End If

                Next
            Else
                Return ReturnVal
            End If
            '----------------- Read General purpose Counters------------------------------------------------
            MBVariable.SetMBVars(RDScdSequnce, 8)
            ReturnVal = MBVariable.Glb_ReadHoldingRegister()
            If ReturnVal = 1 Then
                For Rdlpcnt = 0 To 2 Step 1
                    CounterData(Rdlpcnt + 8) = (CType(MBVariable.MBRdRegBuf(2 * Rdlpcnt + 1), Int64) << 16) + MBVariable.MBRdRegBuf(2 * Rdlpcnt)
                    ShdCalVal = CType(CounterData(Rdlpcnt + 8), Double) / CType(DivConstCntrVars(Rdlpcnt + 8), Double)
                    If CounterShdLbl(Rdlpcnt + 8).Enabled = True Then
                        CounterShdLbl(Rdlpcnt + 8).Text = String.Format(ScdCntrValCalcFormat(Rdlpcnt + 8), ShdCalVal)
                    Else
                        CounterShdLbl(Rdlpcnt + 8).Text = "-----"
                    End If
                Next
            Else
                Return ReturnVal
            End If

            If LcdRdDataEnb = True Then
                
                ' When LcdRdDataEnb is on, rows 13 and 14 and a raw block at 12143 feed the LCD
                ' page; a failed read here does not end the poll.
                MBVariable.SetMBVars(MBSvSequnce, 13)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                    If MBVariable.FastRqstRspns = True Then
                        PollingTimer.Interval = CalcPollTmrInterval(Start)
                        PollingTimer.Enabled = True

                        Return 250
                    End If
                    ' The three registers are shown as whole degrees Celsius without scaling.
                    CalcShdLbl(54).Text = MBVariable.MBRdRegBuf(0).ToString & " " & ChrW(176) & "C"      ' 0xB0 Ascii value for degrees
                    CalcShdLbl(55).Text = MBVariable.MBRdRegBuf(1).ToString & " " & ChrW(176) & "C"      ' 0xB0 Ascii value for degrees
                    CalcShdLbl(56).Text = MBVariable.MBRdRegBuf(2).ToString & " " & ChrW(176) & "C"      ' 0xB0 Ascii value for degrees
                End If

                MBVariable.SetMBVars(MBSvSequnce, 14)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                   
                    ScdBuffPtr = 0
                    For Rdlpcnt = 0 To 5
                        If MBVariable.FastRqstRspns = True Then
                            PollingTimer.Interval = CalcPollTmrInterval(Start)
                            PollingTimer.Enabled = True

                            Return 250
                        End If
                        tmptotl = MBVariable.MBRdRegBuf(ScdBuffPtr + 1)
                        ' Each of the six values is a low-first register pair in Int32; dividing
                        ' by 10 gives a Double that is rounded back to Integer, so 125 shows 12
                        ' and 135 shows 14.
                        tmptotl = (tmptotl << 16) + MBVariable.MBRdRegBuf(ScdBuffPtr)
                        ScdRdBuffer(Rdlpcnt) = tmptotl / 10       ' value has to be divided by 10 for displaying on LCd
                        ScdBuffPtr += 2
                    Next

                    CalcShdLbl(57).Text = ScdRdBuffer(0).ToString & " " & "H"
                    CalcShdLbl(58).Text = ScdRdBuffer(1).ToString & " " & "Min"
                    CalcShdLbl(59).Text = ScdRdBuffer(2).ToString & " " & "Min"
                    CalcShdLbl(60).Text = ScdRdBuffer(3).ToString & " " & "Min"
                    CalcShdLbl(61).Text = ScdRdBuffer(4).ToString & " " & "H"
                    CalcShdLbl(62).Text = ScdRdBuffer(5).ToString & " " & "H"
                End If

                Call SetGnrlPgLbl()

                ' 64 registers from 12143; DrawLcdPic runs only when they arrive.
                MBVariable.SetMBVars(12143, 64, 8)
                ReturnVal = MBVariable.Glb_ReadHoldingRegister()
                If ReturnVal = 1 Then
                    Call DrawLcdPic()
                End If
               
            End If

            UserOutputs_ReadFromDevice() 

            ' Normal exit re-arms the timer and returns the status of the last read performed,
            ' which may be an LCD read rather than the counter read.
            PollingTimer.Interval = CalcPollTmrInterval(Start)
            PollingTimer.Enabled = True

            Return ReturnVal
        Catch ex As Exception
            Return 0
        End Try
    End Function
    
End Class

End Namespace
