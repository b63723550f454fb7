' Reads the controller's stored event log over Modbus into the event grid, and drives the sixteen
' user output buttons and their labels. Event records are 32 registers each and are reached in
' pages: SelectEvntPage writes a page number, then holding registers from &HC00 are read.
' GetAllEvents pulls seven pages and draws 400 rows newest first, while GetLastTenEvent reads only
' the records just before the index held in register 11169. Both leave raw records in the shared
' EvntReadBuf with their count in RdEvntNum, and SetAllEvntDataGrid decodes that buffer into grid
' rows that SetDataGridRow must already have added. Every Modbus step is SetMBVars followed by
' Glb_ReadHoldingRegister or Glb_WriteSingleRegister, and each caller treats a result of 1 as
' success.
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 once all seven pages are read and 400 rows are drawn, the failing Modbus result if
    ''' a read or page select fails, or 0 on an exception. Both event buttons are disabled for the
    ''' run; the read button is turned back on at every exit, but the write button only after full
    ''' success.
    ''' </summary>
    Private Function GetAllEvents() As Byte
        Try
            Dim EvntNum As Integer
            Dim MBFuncResult, CurrPgNum As Byte
            Dim PgEvntNum As Integer
            Dim EvntNumStep As Integer
            Dim i As Integer
            ' The upper bound 14*1024 gives 14337 elements. Seven pages copied at a 2048-word
            ' stride fill slots 0 to 14335, which is 448 records of 32 words; the display loop
            ' uses the first 400.
            Dim EventReadBuffer(14 * 1024) As UInt16

            MBFuncResult = 0
            CurrPgNum = 0
            i = 0
            EvntNum = 0
            EvntNumStep = 0

            Btn_Scd_Evnt_Write.Enabled = False
            Btn_Scd_Evnt_Read.Enabled = False

            ' The value is used as the 1-based position of the newest record. Zero, or anything
            ' above MaxEventNum, starts the walk at 0, so the first row then shows slot 399.
            SetMBVars(11169, 1, 1)
            MBFuncResult = Glb_ReadHoldingRegister()
            If MBFuncResult = 1 Then
                LastEventIx = MBRdRegBuf(0)
                If LastEventIx > 0 And LastEventIx <= MaxEventNum Then
                    EvntNum = LastEventIx
                Else
                    EvntNum = 0
                End If
            Else
                Btn_Scd_Evnt_Read.Enabled = True
                Return MBFuncResult
            End If

            ' The grid must be empty here, because row i is added and then written by index i in
            ' the loop below.
            DtGrdVw_Event.Rows.Clear()

            ' A count of 1 makes SetAllEvntDataGrid decode only the single record copied into
            ' EvntReadBuf(0..31) on each call.
            RdEvntNum = 1

            SetPrgrssBrVal(True, 64, 32, 7, 0)

            TlStrp_ReadState.Text = languageDict("EventReadStarted") '"Event Read Started . . ."

            CurrPgNum = 0
            ' Pages 0 to 6 are read in turn. Each page is selected first, because the window at
            ' &HC00 is read only after the selection is written. Any failed select or read ends
            ' the whole run.
            Do
                MBFuncResult = SelectEvntPage(CurrPgNum)
                Delay100ms(2)
                If MBFuncResult = 1 Then
                    SetMBVars(&HC00, 64, 32)
                    MBFuncResult = Glb_ReadHoldingRegister()
                    If MBFuncResult = 1 Then
                        For i = 0 To MBRdRegBufIx - 1
                            ' Page p starts at slot p*2048, so record numbering runs on across
                            ' pages: page 1 word 0 lands at 2048, which is record 64.
                            EventReadBuffer(CurrPgNum * (1024 * 2) + i) = MBRdRegBuf(i)
                        Next
                    Else
                        Btn_Scd_Evnt_Read.Enabled = True

                        SetPrgrssBrVal(False, 64, 32, 1, 0)

                        TlStrp_ReadState.Text = languageDict("EventReadFail") '"Event Read Fail"
                        Return MBFuncResult
                    End If
                Else
                    Btn_Scd_Evnt_Read.Enabled = True

                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                    TlStrp_ReadState.Text = languageDict("EventReadFail") '"Event Read Fail"
                    Return MBFuncResult
                End If
                CurrPgNum += 1
            Loop While CurrPgNum <= 6

            SetPrgrssBrVal(False, 64, 32, 1, 0)

            TlStrp_ReadState.Text = languageDict("EventReadFinished") '"Event Read Finished ."

            ' The sleep and DoEvents let the finished status text paint before the long
            ' row-filling loop starts.
            Thread.Sleep(20)
            Application.DoEvents()

            ' Records are walked backwards from the newest, with a wrap from 0 to 399. For
            ' example, LastEventIx 3 visits slots 2, 1, 0, 399, 398 and so on. Each record starts
            ' at EvntNum*32.
            For i = 0 To 400 - 1
                EvntNum -= 1
                If EvntNum < 0 Then
                    EvntNum = 400 - 1
                End If
                EvntNumStep = EvntNum * 32

                For PgEvntNum = 0 To 31
                    EvntReadBuf(PgEvntNum) = EventReadBuffer(EvntNumStep + PgEvntNum)
                Next

                ' The row is added before it is decoded, so index i exists when SetAllEvntDataGrid
                ' writes to it. DoEvents keeps the form responsive across the 400 passes.
                SetDataGridRow(1, i)

                SetAllEvntDataGrid(i)

                Application.DoEvents()
            Next

            Btn_Scd_Evnt_Read.Enabled = True
            Btn_Scd_Evnt_Write.Enabled = True

            Return (1)

        Catch ex As Exception
            ' On an exception the write button stays disabled, and 0 is returned whatever step
            ' failed.
            Btn_Scd_Evnt_Read.Enabled = True
            SetPrgrssBrVal(False, 64, 32, 1, 0)

            Return (0)
        End Try
    End Function 'End of GetAllEvents

    ''' <summary>
    ''' Appends RowNum rows and numbers them from RowIx+1 with three digits, so RowIx 0 gives "001".
    ''' Addressing rows at RowIx+i assumes the grid held exactly RowIx rows beforehand. Exceptions
    ''' are swallowed, which skips any remaining rows.
    ''' </summary>
    Public Sub SetDataGridRow(ByVal RowNum As Integer, ByVal RowIx As Integer)
        Try
            Dim i As Integer = 0
            For i = 0 To RowNum - 1
                DtGrdVw_Event.Rows.Add()
                DtGrdVw_Event.Rows.Item(RowIx + i).Cells.Item("DtGrd_Col_EventNo").Value = String.Format("{0:000}", (RowIx + 1 + i))
            Next i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RdEvntNum records from EvntReadBuf into grid row EvntNumOffs+ri; record ri occupies
    ''' words ri*32 to ri*32+31, and the rows must already exist. An exception outside the small
    ''' inner Try blocks ends the loop silently, leaving later records undrawn.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Try
            Dim ModeStr As String = ""
            Dim StrTmp As String
            Dim EvntCodeVal As Integer = 0
            Dim TmpVar As Integer = 0
            Dim TmpInd As Integer = 0
            Dim TmpVal As Integer = 0
            Dim j As Integer = 0
            Dim ShrtTmp As SByte = 0

            For ri As Integer = 0 To RdEvntNum - 1
                TmpVar = ri * 32
                ModeStr = ""

                ' A record counts as empty when either word 0 or word 1 is &HFFFF. Such a row
                ' shows EventRecordEmpty, and every column from index 2 onward gets "....".
                If (EvntReadBuf(TmpVar) <> &HFFFF) And (EvntReadBuf(TmpVar + 1) <> &HFFFF) Then

                    EvntCodeVal = EvntReadBuf(TmpVar)
                    StrTmp = Nothing

                    ' Bit 15 flags extra device text, which is appended on its own line after the
                    ' description. The bit is masked off first, so &H8800 still matches the &H800
                    ' branch.
                    If EvntCodeVal And &H8000 Then
                        StrTmp = EvntGensDevice(1)
                        EvntCodeVal = EvntCodeVal And &H7FFF
                    End If

                    ' Below &H300 the high byte (0 to 2) picks the EvntAlrmCode entry, so &H0205
                    ' uses entry 2. The full code then supplies a second line from
                    ' EventRecordsInputFunctionTest.
                    If EvntCodeVal < &H300 Then
                        ModeStr = EvntAlrmCode(EvntCodeVal \ &H100) & ControlChars.CrLf
                        ModeStr = ModeStr & EventRecordsInputFunctionTest(EvntCodeVal)
                    Else
                        ' Codes from &H300 upward that match no branch leave ModeStr as the "" set
                        ' at the top of the pass, so only the device text, if any, appears.
                        If EvntCodeVal = &H800 Then
                            ModeStr = EvntCode(0)
                        ElseIf EvntCodeVal = &H1000 Then
                            ModeStr = EvntCode(1)
                        ElseIf EvntCodeVal >= &H1001 And EvntCodeVal <= &H1010 Then
                            ' &H1001 to &H1010 map to EvntPGmPswLvlCode entries 0 to 15; for
                            ' example, &H1003 gives entry 2.
                            TmpInd = EvntCodeVal - &H1001
                            If TmpInd < 0 Or TmpInd > &HF Then
                                TmpInd = &HF
                            End If
                            ModeStr = EvntCode(2) & ControlChars.CrLf
                            ModeStr = ModeStr & EvntPGmPswLvlCode(TmpInd)
                        ElseIf EvntCodeVal = &H2000 Then
                            ModeStr = EvntCode(3)
                        ElseIf EvntCodeVal = &H2001 Then
                            ModeStr = EvntCode(4)
                        ElseIf EvntCodeVal = &H2002 Then
                            ModeStr = EvntCode(5)
                        ElseIf EvntCodeVal = &H2003 Then
                            ModeStr = EvntCode(6)
                        ElseIf EvntCodeVal = &H2004 Then
                            ModeStr = EvntCode(7)
                        ElseIf EvntCodeVal = &H2005 Then
                            ModeStr = EvntCode(8)
                        ElseIf EvntCodeVal = &H2006 Then
                            ModeStr = EvntCode(9)
                        ElseIf EvntCodeVal = &H2007 Then
                            ModeStr = EvntCode(10)
                        End If
                    End If

                    If (Not StrTmp Is Nothing) Then
                        ModeStr = ModeStr & ControlChars.CrLf & StrTmp
                    End If

                    Try
                        ' Only the cell assignment is guarded here. A table lookup that fails
                        ' above is caught by the outer handler instead.
                        DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_Event").Value = ModeStr
                    Catch ex As Exception
                        DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try

                    '*************************************************************************************
                    TmpVal = EvntReadBuf(TmpVar + 1)
                    'hour
                    TmpInd = (TmpVal >> 11) And &H1F
                    ' Word 1 packs the hour in bits 15 to 11, the minute in bits 10 to 5, and the
                    ' seconds halved in bits 4 to 0. For example, &H6A4F gives hour 13, minute 18
                    ' and 15*2 = 30 seconds, shown as "13.18.30".
                    ModeStr = String.Format("{0:00}.", TmpInd)
                    'min
                    TmpInd = (TmpVal >> 5) And &H3F
                    ModeStr = ModeStr & String.Format("{0:00}.", TmpInd)
                    'sec
                    TmpInd = (TmpVal And &H1F) << 1
                    ' StrTmp holds the time while ModeStr is reused for the date. The date cell
                    ' shows the date, a line break, then the time.
                    StrTmp = ModeStr & String.Format("{0:00}", TmpInd)
                    TmpVal = EvntReadBuf(TmpVar + 2)
                    'day
                    TmpInd = (TmpVal And &H1F)
                    ' Word 2 packs the day in bits 4 to 0, the month in bits 8 to 5, and a year
                    ' offset in bits 15 to 9. The offset is added to &H7D0 (2000), so the year
                    ' prints four digits despite the "00" format.
                    ModeStr = String.Format("{0:00}.", TmpInd)
                    'month
                    TmpInd = (TmpVal >> 5) And &HF
                    ModeStr = ModeStr & String.Format("{0:00}.", TmpInd)
                    ''Year
                    TmpInd = ((TmpVal >> 9) And &H7F) + &H7D0
                    ModeStr = ModeStr & String.Format("{0:00}", TmpInd)
                    'year : 2000 - 2127
                    ModeStr = ModeStr & ControlChars.CrLf
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_Date").Value = ModeStr & StrTmp

                    ''mode
                    TmpVal = EvntReadBuf(TmpVar + 3)
                    ' The low byte of word 3 is one-hot: 1, 2, 4 and 8 select ModeStringTbl
                    ' entries 0 to 3. Any other value, including a combination of bits, shows
                    ' UnknownMode.
                    TmpInd = TmpVal And &HFF
                    'Mode
                    If TmpInd = 1 Then
                        ModeStr = ModeStringTbl(0)
                    ElseIf TmpInd = 2 Then
                        ModeStr = ModeStringTbl(1)
                    ElseIf TmpInd = 4 Then
                        ModeStr = ModeStringTbl(2)
                    ElseIf TmpInd = 8 Then
                        ModeStr = ModeStringTbl(3)
                    Else
                        ModeStr = languageDict("UnknownMode")
                    End If
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_Mode").Value = ModeStr
                    'State
                    TmpInd = (TmpVal >> 8) And &HFF
                    ' The high byte of word 3 indexes the state table. Indexes past the end are
                    ' clamped to the last entry, so the table must not be empty.
                    If (TmpInd >= EventStatStringTbl.Length) Then
                        TmpInd = EventStatStringTbl.Length - 1
                    End If
                    ModeStr = EventStatStringTbl(TmpInd).Trim()
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_State").Value = ModeStr
                    ''***********************************************************************************
                    ''Gen VL1-L2-L3
                    TmpVal = EvntReadBuf(TmpVar + 4)
                    'L1
                    StrTmp = String.Format("L1 : {0:000} V", TmpVal) & ControlChars.CrLf
                    'L2
                    TmpVal = EvntReadBuf(TmpVar + 5)
                    StrTmp = StrTmp & String.Format("L2 : {0:000} V", TmpVal) & ControlChars.CrLf
                    'L3
                    TmpVal = EvntReadBuf(TmpVar + 6)
                    StrTmp = StrTmp & String.Format("L3 : {0:000} V", TmpVal)

                    ' Words 4 to 6 are shown as whole volts and words 7 to 9 as whole amps,
                    ' zero-padded but not scaled.
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_GVolt").Value = StrTmp
                    ''***********************************************************************************
                    'Gen current
                    'L1
                    TmpVal = EvntReadBuf(TmpVar + 7)
                    StrTmp = String.Format("L1 : {0:0000} A", TmpVal) & ControlChars.CrLf
                    'L2
                    TmpVal = EvntReadBuf(TmpVar + 8)
                    StrTmp = StrTmp & String.Format("L2 : {0:0000} A", TmpVal) & ControlChars.CrLf
                    'L3
                    TmpVal = EvntReadBuf(TmpVar + 9)
                    StrTmp = StrTmp & String.Format("L3 : {0:0000} A", TmpVal)

                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_GCur").Value = StrTmp

                    ''**************************************************************************************
                    ''Gen PF
                    'byte and convert to signed sbyte
                    TmpVal = EvntReadBuf(TmpVar + 10)
                    Try
                        ' Only the low byte of word 10 is the power factor; its high byte feeds
                        ' the frequency below. Bytes of &H80 and up are negative, and anything
                        ' below -100 is clamped to &H9C (156 - 256 = -100). For example, &HCE
                        ' gives -50, shown as "-0.50".
                        Dim TmpByte As Byte = Convert.ToByte(TmpVal Mod &H100)
                        If TmpByte < &H80 Then
                            If TmpByte > MBPollTimeMin Then
                                TmpByte = MBPollTimeMin
                            End If
                            ShrtTmp = TmpByte
                        Else
                            If (TmpByte - &H100) < -100 Then
                                TmpByte = &H9C
                            End If
                            ShrtTmp = TmpByte - &H100
                        End If
                        'resolution 0.01 Lag1-0 Lead
                        StrTmp = String.Format("{0:0.00}", ShrtTmp / 100)
                        DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_GPf").Value = StrTmp
                    Catch ex As Exception
                        DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_GPf").Value = "0.00"
                    End Try
                    ''***********************************************************************************
                    'Gen frequency
                    TmpInd = (TmpVal >> 8) And &HFF
                    ' Frequency is a 16-bit value split across words: its low byte is the high
                    ' byte of word 10, and its high byte is the low byte of word 11.
                    TmpVal = EvntReadBuf(TmpVar + 11)
                    TmpInd = TmpInd + ((TmpVal << 8) And &HFF00)
                    ' Integer division truncates to tenths before the final /10. A raw 5003
                    ' becomes 500, shown as "50.0 Hz".
                    StrTmp = String.Format("{0:00.0} Hz", TmpInd \ 10 / 10)

                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_GFrq").Value = StrTmp
                    ''**********************************************************************************
                    'engine press Barg Psig
                    TmpInd = (TmpVal >> 8) And &HFF
                    ' Oil pressure is the high byte of word 11, and &HFF means no reading. For
                    ' example, 45 shows "04.5 Bar", and 45*14.503795/10 = 65.27 shows "065.3 Psi".
                    If TmpInd = &HFF Then
                        StrTmp = ".... Bar" & ControlChars.CrLf & ".... Psi"
                    Else
                        'resolution 0.1
                        StrTmp = String.Format("{0:00.0} Bar", TmpInd / 10) & ControlChars.CrLf
                        StrTmp = StrTmp & String.Format("{0:000.0} Psi", ((TmpInd * 14.503795) / 10))
                    End If
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_OilPrs").Value = StrTmp
                    ''**********************************************************************************
                    'engine temp
                    TmpVal = EvntReadBuf(TmpVar + 12)
                    'conv shrt number to signed sbyte
                    ShrtTmp = CSByte(((TmpVal And &HFF) Xor &H80) - &H80)
                    'resolution 2
                    If ShrtTmp = &H7F Then
                        StrTmp = ".... °C" & ControlChars.CrLf & ".... °F"
                    Else
                        ' Xor &H80 followed by minus &H80 sign-extends the byte, so &HF6 becomes
                        ' -10, shown as -20 °C. Because 127 is reserved for no reading, the
                        ' highest value shown is 252 °C. Fahrenheit uses integer math: 90 °C gives
                        ' 90*18\10+32 = 194.
                        j = 2 * ShrtTmp
                        StrTmp = String.Format("{0:000} °C", j) & ControlChars.CrLf
                        StrTmp = StrTmp & String.Format("{0:000} °F", (j * 18 \ 10) + 32)
                    End If
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_EngTemp").Value = StrTmp
                    ''************************************************************************************
                    'level
                    TmpInd = (TmpVal >> 8) And &HFF
                    ' Fuel level is the high byte of word 12, in whole percent, with &HFF meaning
                    ' no reading.
                    If TmpInd = &HFF Then
                        StrTmp = ".... %"
                    Else
                        'resolution 1
                        StrTmp = String.Format("{0:00} %", TmpInd)
                    End If
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_FlLvl").Value = StrTmp
                    ''************************************************************************************
                    'Oil Temp
                    TmpVal = EvntReadBuf(TmpVar + 13)
                    'conv shrt number to signed sbyte
                    ShrtTmp = CSByte(((TmpVal And &HFF) Xor &H80) - &H80)
                    'resolution 2
                    If ShrtTmp = &H7F Then
                        StrTmp = ".... °C" & ControlChars.CrLf & ".... °F"
                    Else
                        j = 2 * ShrtTmp
                        StrTmp = String.Format("{0:000} °C", j) & ControlChars.CrLf
                        StrTmp = StrTmp & String.Format("{0:000} °F", (j * 18 \ 10) + 32)
                    End If

                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_OilTemp").Value = StrTmp
                    ''************************************************************************************
                    'RPM
                    TmpInd = (TmpVal >> 8) And &HFF
                    ' RPM takes its low byte from the high byte of word 13 and its high byte from
                    ' the low byte of word 14. For example, 1500 (&H05DC) is stored as &HDC and
                    ' &H05.
                    TmpVal = EvntReadBuf(TmpVar + 14)
                    TmpInd = TmpInd + ((TmpVal << 8) And &HFF00)
                    StrTmp = String.Format("{0:0000} Rpm", TmpInd)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_EngSpd").Value = StrTmp
                    ''************************************************************************************
                    'service batt
                    TmpInd = (TmpVal >> 8) And &HFF
                    TmpVal = EvntReadBuf(TmpVar + 15)
                    TmpInd = TmpInd + ((TmpVal << 8) And &HFF00)
                    ' Battery voltage straddles words 14 and 15 the same way. A raw 1287 becomes
                    ' 128 after integer division, shown as "12.8 Vdc".
                    StrTmp = String.Format("{0:00.0} Vdc", TmpInd \ 10 / 10)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_BatVolt").Value = StrTmp
                    ''************************************************************************************
                    'service charger
                    TmpInd = (TmpVal >> 8) And &HFF
                    ' Charger voltage is the high byte of word 15 in whole volts, so 27 shows
                    ' "27.0 Vdc".
                    StrTmp = String.Format("{0:00.0} Vdc", CDbl(TmpInd))
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_ChrgVlt").Value = StrTmp
                    ''Cabinet Temp
                    TmpVal = EvntReadBuf(TmpVar + 16)
                    ''************************************************************************************
                    ShrtTmp = CSByte(((TmpVal And &HFF) Xor &H80) - &H80)
                    'resolution 2
                    If ShrtTmp = &H7F Then
                        StrTmp = ".... °C" & ControlChars.CrLf & ".... °F"
                    Else
                        j = 2 * ShrtTmp
                        StrTmp = String.Format("{0:000} °C", j) & ControlChars.CrLf
                        StrTmp = StrTmp & String.Format("{0:000} °F", (j * 18 \ 10) + 32)
                    End If
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_CnpyTemp").Value = StrTmp
                    ''************************************************************************************
                    'resolution 2
                    'amb temp
                    ShrtTmp = CSByte((((TmpVal >> 8) And &HFF) Xor &H80) - &H80)
                    ' Ambient temperature is the high byte of word 16. It uses the same signed,
                    ' doubled, &H7F-means-missing encoding as the cabinet temperature in the low
                    ' byte.
                    If ShrtTmp = &H7F Then
                        StrTmp = ".... °C" & ControlChars.CrLf & ".... °F"
                    Else
                        j = 2 * ShrtTmp
                        StrTmp = String.Format("{0:000} °C", j) & ControlChars.CrLf
                        StrTmp = StrTmp & String.Format("{0:000} °F", (j * 18 \ 10) + 32)
                    End If
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_AmbTemp").Value = StrTmp
                    ''************************************************************************************

                    'resolution 1
                    TmpVal = EvntReadBuf(TmpVar + 17)
                    'convert to shortinteger
                    If (TmpVal And &H8000) <> 0 Then
                        ' Word 17 is read as signed 16-bit, so &HFFF6 becomes 65526 - 65536 = -10,
                        ' shown as "-0010 kW".
                        TmpVal = TmpVal - &H10000
                    End If
                    StrTmp = String.Format("{0:0000} kW", TmpVal)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_GWatt").Value = StrTmp

                    ''************************************************************************************
                    'monitor L1
                    TmpVal = EvntReadBuf(TmpVar + 20)
                    ' Words 18 and 19 are not shown. Words 20 to 22 are whole volts, like the
                    ' generator voltages.
                    StrTmp = String.Format("L1 : {0:000} V", TmpVal) & ControlChars.CrLf
                    'monitor L2
                    TmpVal = EvntReadBuf(TmpVar + 21)
                    StrTmp = StrTmp & String.Format("L2 : {0:000} V", TmpVal) & ControlChars.CrLf
                    'monitor L3
                    TmpVal = EvntReadBuf(TmpVar + 22)
                    StrTmp = StrTmp & String.Format("L3 : {0:000} V", TmpVal)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_MVolt").Value = StrTmp
                    ''************************************************************************************
                    'Monitor Hz
                    TmpVal = EvntReadBuf(TmpVar + 23)
                    ' This uses the same truncating scaling as the generator frequency, but from a
                    ' single word.
                    StrTmp = String.Format("{0:00.0} Hz", TmpVal \ 10 / 10)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_MFrq").Value = StrTmp

                    ''************************************************************************************

                    'SPN
                    TmpInd = ((EvntReadBuf(TmpVar + 26) And &HFF) << 8) + ((EvntReadBuf(TmpVar + 25) >> 8) And &HFF)
                    ' SPN takes the low byte of word 26 as its high byte and the high byte of word
                    ' 25 as its low byte. For example, &H02 and &H0A give &H020A = 522.
                    StrTmp = String.Format("{0:00000}", TmpInd)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_SPN").Value = StrTmp

                    'FMI
                    TmpInd = ((EvntReadBuf(TmpVar + 26) >> 8) And &HFF)
                    ' FMI is the high byte of word 26.
                    StrTmp = String.Format("{0:000}", TmpInd)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_FMI").Value = StrTmp
                    ''***********************************************************
                    'AirDifPrs
                    'resolution 0.1 KPa
                    TmpVal = EvntReadBuf(TmpVar + 27)
                    ' The stored unit is 0.1 kPa. A raw 200 gives 20.0 kPa, 0.200 Bar and 2.900
                    ' Psi.
                    Dim temp As Double = TmpVal / 10
                    StrTmp = String.Format("{0:0.000} Bar", temp * 0.01) & ControlChars.CrLf
                    StrTmp = StrTmp & String.Format("{0:0.000} Psi", temp * 0.145) & ControlChars.CrLf
                    StrTmp = StrTmp & String.Format("{0:0.0} kPa", temp)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_AirDifPrs").Value = StrTmp

                    ''************************************************************************************
                    'AmbAirTemp
                    TmpVal = EvntReadBuf(TmpVar + 28)
                    'resolution 1
                    StrTmp = String.Format("{0:000} °C", TmpVal) & ControlChars.CrLf
                    ' Words 28 and 29 are whole °C taken as stored, without the byte sign handling
                    ' used for the other temperatures.
                    StrTmp = StrTmp & String.Format("{0:000} °F", (TmpVal * 18 \ 10) + 32)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_AmbAirTemp").Value = StrTmp
                    ''************************************************************************************
                    'ExGasTemp
                    TmpVal = EvntReadBuf(TmpVar + 29)
                    'resolution 1
                    StrTmp = String.Format("{0:000} °C", TmpVal) & ControlChars.CrLf
                    StrTmp = StrTmp & String.Format("{0:000} °F", (TmpVal * 18 \ 10) + 32)
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_ExGasTemp").Value = StrTmp
                    ''************************************************************************************
                    'EngRunHours
                    Dim LongTmp As Long = 0
                    'resolution .01
                    LongTmp = EvntReadBuf(TmpVar + 31) * &H10000 + EvntReadBuf(TmpVar + 30)
                    ' Run hours are a 32-bit value, with word 31 high and word 30 low, in
                    ' hundredths of an hour. For example, 1 and &H86A0 give 100000, which is
                    ' 1000.00, shown as "01000.0 hr".
                    StrTmp = String.Format("{0:00000.0} hr", Decimal.Divide(LongTmp, 100))
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_EngRunHours").Value = StrTmp
                Else
                    ModeStr = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells.Item("DtGrd_Col_Event").Value = ModeStr
                    For TmpInd = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows.Item(EvntNumOffs + ri).Cells(TmpInd).Value = "...."
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads up to the ten newest records into EvntReadBuf, oldest first, and sets RdEvntNum; it
    ''' does not touch the grid. Returns 1 on success, the failing Modbus result otherwise, or 0 on
    ''' an exception.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Try
            Dim MBFuncResult As Byte
            Dim CurrPgNum As Byte
            Dim CurrEvtNum As Byte
            Dim CurrEvtIx As UInt16
            Dim MBVarAdr As UInt16
            Dim RegCnt As Byte
            Dim PreDefsCnt As Integer
            Dim CurrEvt As UInt16
            Dim CpIx As Integer
            Dim StpCnt As Byte

            MBFuncResult = 0

            SetMBVars(11169, 1, 1)
            MBFuncResult = Glb_ReadHoldingRegister()
            If MBFuncResult = 1 Then
                LastEventIx = MBRdRegBuf(0)
            Else
                Return MBFuncResult
            End If

            If LastEventIx > 0 Then
                PreDefsCnt = 10
                CurrPgNum = 0
                CurrEvtIx = 0
                CurrEvt = 0
                MBVarAdr = 0
                RegCnt = 0
                CurrEvtNum = 0

                ' A page holds 64 records, so LastEventIx 131 gives page 2 and index 2 within that
                ' page.
                CurrPgNum = (LastEventIx - 1) \ 64
                CurrEvtIx = (LastEventIx - 1) Mod 64
                RdEvntNum = 0

                ' StpCnt starts at 0 as a local. Bit 1 marks that an earlier page exists, and bit
                ' 0 marks that the current page alone holds ten records. Cases 1 and 3 therefore
                ' ignore bit 1.
                If CurrPgNum > 0 Then
                    StpCnt = StpCnt Or 2
                Else
                    StpCnt = StpCnt And &HFD
                End If

                If CurrEvtIx + 1 >= PreDefsCnt Then
                    StpCnt = StpCnt Or 1
                Else
                    StpCnt = StpCnt And &HFE
                End If

                Select Case StpCnt
                    Case 0 'CurrEvtIx + 1 < PreDefsCnt  and  CurrPgNum = 0
                        ' This is page 0 with fewer than ten records, so only records 0 to idx
                        ' exist. LastEventIx 4 reads just four records.
                        MBFuncResult = SelectEvntPage(CurrPgNum)
                        If MBFuncResult = 1 Then
                            Delay100ms(2)
                            MBVarAdr = &HC00
                            RegCnt = 32
                            CurrEvtNum = (CurrEvtIx + 1)
                            SetMBVars(MBVarAdr, RegCnt, CurrEvtNum)
                            MBFuncResult = Glb_ReadHoldingRegister()
                            If MBFuncResult = 1 Then
                                For EvntReadBufIx As Integer = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(EvntReadBufIx) = MBRdRegBuf(EvntReadBufIx)
                                Next
                                RdEvntNum = CurrEvtNum
                            Else
                                Return MBFuncResult
                            End If
                        Else
                            Return MBFuncResult
                        End If
                    Case 2 'CurrEvtIx + 1 < PreDefsCnt  and  CurrPgNum > 0
                        'Stp-1
                        MBFuncResult = SelectEvntPage(CurrPgNum - 1)
                        If MBFuncResult = 1 Then
                            Delay100ms(2)
                            CurrEvt = 64 - (PreDefsCnt - (CurrEvtIx + 1))
                            MBVarAdr = &HC00 + &H20 * CurrEvt
                            RegCnt = 32
                            CurrEvtNum = (PreDefsCnt - CurrEvtIx - 1)
                            SetMBVars(MBVarAdr, RegCnt, CurrEvtNum)
                            MBFuncResult = Glb_ReadHoldingRegister()
                            If MBFuncResult = 1 Then
                                For EvntReadBufIx As Integer = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(EvntReadBufIx) = MBRdRegBuf(EvntReadBufIx)
                                Next
                                RdEvntNum = CurrEvtNum
                            Else
                                Return MBFuncResult
                            End If

                            'Stp-2
                            MBFuncResult = SelectEvntPage(CurrPgNum)
                            If MBFuncResult = 1 Then
                                Delay100ms(2)
                                MBVarAdr = &HC00
                                RegCnt = 32
                                CurrEvtNum = (CurrEvtIx + 1)
                                SetMBVars(MBVarAdr, RegCnt, CurrEvtNum)
                                MBFuncResult = Glb_ReadHoldingRegister()
                                If MBFuncResult = 1 Then
                                    ' The offset puts the current page's records after the earlier
                                    ' tail: 7*32 = 224, so records 0 to 2 of page 2 fill slots 7
                                    ' to 9 and RdEvntNum reaches 10.
                                    CpIx = (PreDefsCnt - CurrEvtIx - 1) * &H20
                                    For EvntReadBufIx As Integer = 0 To MBRdRegBufIx - 1
                                        EvntReadBuf(EvntReadBufIx + CpIx) = MBRdRegBuf(EvntReadBufIx)
                                    Next
                                    RdEvntNum = RdEvntNum + CurrEvtNum
                                Else
                                    Return MBFuncResult
                                End If
                            Else
                                Return MBFuncResult
                            End If
                        Else
                            Return MBFuncResult
                        End If
                    Case 1, 3 'CurrEvtIx + 1 >= PreDefsCnt
                        'Stp-1
                        MBFuncResult = SelectEvntPage(CurrPgNum)
                        If MBFuncResult = 1 Then
                            Delay100ms(2)
                            ' Ten records end at idx, so no earlier page is needed. LastEventIx 20
                            ' gives idx 19 and start 10, so the address is &HC00+10*32 = &HD40.
                            CurrEvt = CurrEvtIx - PreDefsCnt + 1
                            MBVarAdr = &HC00 + &H20 * CurrEvt
                            RegCnt = 32
                            CurrEvtNum = PreDefsCnt
                            SetMBVars(MBVarAdr, RegCnt, CurrEvtNum)
                            MBFuncResult = Glb_ReadHoldingRegister()
                            If MBFuncResult = 1 Then
                                For EvntReadBufIx As Integer = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(EvntReadBufIx) = MBRdRegBuf(EvntReadBufIx)
                                Next
                                RdEvntNum = CurrEvtNum
                            Else
                                Return MBFuncResult
                            End If
                        Else
                            Return MBFuncResult
                        End If
                End Select
            Else
                ' A zero index returns the successful read result of 1 without reading, and
                ' RdEvntNum keeps its previous value.
                Return MBFuncResult
            End If
            Return MBFuncResult
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Writes the page number to register 8199 as one register, returning the write result or 0 on
    ''' an exception. Both event readers call Delay100ms(2) after it before reading the window.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim MBFuncResult As Byte = 0

            SetMBVars(8199, 1, 1)
            MBRegisterDataVar = PageNum
            MBFuncResult = Glb_WriteSingleRegister()

            Return (MBFuncResult)
        Catch ex As Exception
            Return (0)
        End Try
    End Function


    ''' <summary>
    ''' All sixteen buttons share this handler, and the sender identifies which one was clicked. On
    ''' an exception, RequestPending and FastRqstRspns are cleared so they are not left set.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click,
        Btn_UserOutputs_4.Click, Btn_UserOutputs_5.Click, Btn_UserOutputs_6.Click, Btn_UserOutputs_7.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_9.Click, Btn_UserOutputs_10.Click,
        Btn_UserOutputs_11.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_14.Click, Btn_UserOutputs_15.Click, Btn_UserOutputs_16.Click

        Try
            btnUserOutputClick(sender)
        Catch ex As Exception
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' The index is 1-based and selects bit index-1 of GlobalUserOutputState. Index 3 with that bit
    ''' set writes &amp;H8003; with the bit clear it writes &amp;H0003. The value goes to register
    ''' 8201, the write result is not used, and exceptions are swallowed.
    ''' </summary>
    Public Sub SetUserOutputs(index As Integer)
        Try
            Dim MBFuncResult As Integer
            Dim WriValue As UInt16

            Dim b_wrValue As Integer
            b_wrValue = (GlobalUserOutputState And (1 << (index - 1)))

            WriValue = Convert.ToUInt16(index)
            If (b_wrValue > 0) Then
                WriValue = WriValue Or &H8000
            Else
                WriValue = WriValue Or 0
            End If

            MBFuncResult = 0

            MBRegisterDataVar = WriValue

            SetMBVars(8201, 1, 1)
            MBFuncResult = Glb_WriteSingleRegister()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking any of the sixteen labels reloads all of their texts from My.Settings, and any
    ''' exception is ignored.
    ''' </summary>
    Public Sub Update_UserOutputsNames(sender As Object, e As EventArgs) Handles lbl_UserOutputs_1.Click,
        lbl_UserOutputs_2.Click,
        lbl_UserOutputs_3.Click,
        lbl_UserOutputs_4.Click,
        lbl_UserOutputs_5.Click,
        lbl_UserOutputs_6.Click,
        lbl_UserOutputs_7.Click,
        lbl_UserOutputs_8.Click,
        lbl_UserOutputs_9.Click,
        lbl_UserOutputs_10.Click,
        lbl_UserOutputs_11.Click,
        lbl_UserOutputs_12.Click,
        lbl_UserOutputs_13.Click,
        lbl_UserOutputs_14.Click,
        lbl_UserOutputs_15.Click,
        lbl_UserOutputs_16.Click
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the saved names UserRelay1 to UserRelay16 onto labels 1 to 16 in order. There is no
    ''' exception handling here, so a failure goes to the caller.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
        lbl_UserOutputs_5.Text = My.Settings.UserRelay5
        lbl_UserOutputs_6.Text = My.Settings.UserRelay6
        lbl_UserOutputs_7.Text = My.Settings.UserRelay7
        lbl_UserOutputs_8.Text = My.Settings.UserRelay8
        lbl_UserOutputs_9.Text = My.Settings.UserRelay9
        lbl_UserOutputs_10.Text = My.Settings.UserRelay10
        lbl_UserOutputs_11.Text = My.Settings.UserRelay11
        lbl_UserOutputs_12.Text = My.Settings.UserRelay12
        lbl_UserOutputs_13.Text = My.Settings.UserRelay13
        lbl_UserOutputs_14.Text = My.Settings.UserRelay14
        lbl_UserOutputs_15.Text = My.Settings.UserRelay15
        lbl_UserOutputs_16.Text = My.Settings.UserRelay16
    End Sub

End Class
End Namespace
