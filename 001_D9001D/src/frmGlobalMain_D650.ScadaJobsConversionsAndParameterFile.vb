' Polls a Modbus device on a timer-driven job list, turns raw holding-register words into signed,
' unsigned, bit-field and scaled display values, and saves or loads parameter sets as checksummed
' binary .prm files. Each Tmr_Scada tick calls ApplicationJobList, which runs the pending jobs in
' JobList and then counts them down or drops them. AddJob and RemoveJob only change entries and
' flags, so a removal takes effect at the next tick. Both reads in Read_IOStates clear MBRdRegBuf,
' call SetMBVars, then Glb_ReadHoldingRegister, and use the buffer only on a result of 1. The file
' handlers share DevTypInfo and DK411_ConfigBuffer with the saver and loader.
Imports System.Threading
Imports System.IO


Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form


#Region "***** Form Variable *****"


#End Region

#Region "***** Read/Write Value from/to Modbus Port *****"

    'Read IO status from device when  device connected polling timer is on
    Private Sub Read_IOStates()
        ' Decodes two reads into label text and colour: eight digital inputs packed as 2-bit
        ' states in one register, and twelve outputs taken one bit each from two registers.
        ' DigInStsStrD650 and DigInStsColorD650 are looked up with the decoded input value, so
        ' they must cover every value from 0 to 3.
        Dim rstRead As Byte
        Dim tmpval As UInteger, msk As UInteger
        Dim MBErrorCode As Integer

        ' Zeroing the buffer first means no word left over from an earlier read reaches the
        ' decoding below.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        SetMBVars(10373, 1, 1)
        ' Labels are touched only when the read returns 1; any other code leaves the previous text
        ' and colour on screen.
        MBErrorCode = Glb_ReadHoldingRegister()
        If MBErrorCode = 1 Then
            tmpval = MBRdRegBuf(0)
            msk = 3
            rstRead = 0

            ' Each input occupies two bits, lowest first: input 1 is bits 0–1, input 2 is bits
            ' 2–3, and so on up to input 8 at bits 14–15. Example: a register of 6 (binary 0110)
            ' gives input 1 state 2 and input 2 state 1. The shift by 0 keeps the eight steps
            ' alike; every later step shifts a further 2 before masking with 3.
            tmpval = tmpval >> 0
            rstRead = tmpval And msk
            Lbl_Input_stt_1.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_1.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_2.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_2.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_3.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_3.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_4.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_4.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_5.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_5.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_6.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_6.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_7.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_7.BackColor = DigInStsColorD650(rstRead)

            tmpval = tmpval >> 2
            rstRead = tmpval And msk
            Lbl_Input_stt_8.Text = DigInStsStrD650(rstRead)
            Lbl_Input_stt_8.BackColor = DigInStsColorD650(rstRead)
        End If

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' Same clear-read-check sequence for the output states; the decoding below reads both
        ' MBRdRegBuf(0) and MBRdRegBuf(1), so this read must fill both words.
        SetMBVars(11164, 2, 1)
        MBErrorCode = Glb_ReadHoldingRegister()
        If MBErrorCode = 1 Then

            ' Outputs 1 to 6 come from bits 8 to 13 of the first word.
            Lbl_Output_stt_1.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 8))
            Lbl_Output_stt_1.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 8))

            Lbl_Output_stt_2.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 9))
            Lbl_Output_stt_2.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 9))

            Lbl_Output_stt_3.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 10))
            Lbl_Output_stt_3.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 10))

            Lbl_Output_stt_4.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 11))
            Lbl_Output_stt_4.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 11))

            Lbl_Output_stt_5.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 12))
            Lbl_Output_stt_5.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 12))

            Lbl_Output_stt_6.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 13))
            Lbl_Output_stt_6.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 13))
            ' Outputs 7 to 12 continue in bits 0 to 5 of the second word.
            Lbl_Output_stt_7.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(1), 0))
            Lbl_Output_stt_7.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(1), 0))

            Lbl_Output_stt_8.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(1), 1))
            Lbl_Output_stt_8.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(1), 1))

            Lbl_Output_stt_9.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(1), 2))
            Lbl_Output_stt_9.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(1), 2))

            Lbl_Output_stt_10.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(1), 3))
            Lbl_Output_stt_10.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(1), 3))

            Lbl_Output_stt_11.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(1), 4))
            Lbl_Output_stt_11.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(1), 4))

            Lbl_Output_stt_12.Text = ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(1), 5))
            Lbl_Output_stt_12.BackColor = ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(1), 5))
        End If
    End Sub

#End Region

    
#Region "***** Job Handy Code *****"

    ''' <summary>
    ''' The timer is off while the job list runs and is set back to its earlier Enabled value
    ''' afterwards, so the next tick is counted from the end of the jobs rather than from the
    ''' previous tick.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(sender As Object, e As EventArgs) Handles Tmr_Scada.Tick
        Dim CurrentTmrState As Boolean
        ' Save timer state and disable timer
        CurrentTmrState = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        'Application Job List
        ApplicationJobList()
        Tmr_Scada.Enabled = CurrentTmrState
    End Sub

    ''' <summary>
    ''' Makes two passes over JobList per call: the first runs every job whose RemoveFlag is clear,
    ''' and the second decides which entries to drop and counts the rest down. Only job ID 1 does
    ''' work here (measurements, IO states, alarms, clock and rectifier values). IDs 2, 3 and 6 are
    ''' matched but run nothing, and other IDs fall through the Select. An empty list does nothing.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim i As Integer
        Dim delListIndxID As New List(Of Integer)

        If JobList.Count > 0 Then

            ' After adding expected jobs to list  we begin to chek item item. If run count bigger than 0  we call
            ' relevant read, write or alarm function about item id and decrease run count value by one, delete item
            'if run count value equal 0 in the end jobs loop
            For i = 0 To JobList.Count - 1
                ' A job flagged by RemoveJob is skipped here and then dropped in the second pass
                ' of the same call.
                If Not JobList(i).RemoveFlag Then
                    Select Case JobList(i).ID
                        Case 2
                        Case 1
                            'Read Measurments And Counters
                            Read_MeasurmentsAndCounters()

                            'Read Defined DigitalInputStaus
                            Read_IOStates()

                            'Read Alarm
                            Read_Alarms()

                            'Read RTC Value
                            Read_RTC()

                            Read_MeasurmentAndCounterFromRectifiers()
                        Case 3
                        Case 6
                    End Select
                End If
            Next

            ' Walks backwards so the collected indexes are in descending order. This lets RemoveAt
            ' below delete the highest positions first without shifting the positions still
            ' waiting to be removed.
            For i = JobList.Count - 1 To 0 Step -1
                'If Job run always is false and RunCount equal 0
                If Not JobList(i).RunAlways And JobList(i).RunCount - 1 = 0 Then
                    delListIndxID.Add(i)
                ElseIf JobList(i).RemoveFlag Then
                    delListIndxID.Add(i)
                Else
                    ' RunAlways jobs also reach this branch, so their RunCount keeps decreasing
                    ' although it never removes them.
                    JobList(i).RunCount -= 1
                End If
            Next

            'If there is any item which is "remove flag" value equal True then  delete item from list
            For Each del As Integer In delListIndxID
                JobList.RemoveAt(del)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks only the first job with the given ID; the entry stays in JobList until the next
    ''' ApplicationJobList pass removes it, and an unknown ID changes nothing. Setting the flag on
    ''' the loop variable reaches the list entry because JobToDo is a reference type, as its
    ''' comparison with Is Nothing shows.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        Dim Jobtoremove As JobToDo
        For Each Jobtoremove In JobList
            If Jobtoremove.ID = Job Then
                Jobtoremove.RemoveFlag = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps IDs unique: a new JobToDo is appended only when no entry with this ID exists.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim jbToCheck As JobToDo
        jbToCheck = Check_IsJobAddedBefore(Job)
        If jbToCheck Is Nothing Then
            Dim newJob As New JobToDo
            newJob.ID = Job
            newJob.RunCount = runCount
            newJob.RunAlways = runAlways
            JobList.Add(newJob)
        Else
            ' For an existing ID only RemoveFlag is cleared, cancelling a pending RemoveJob; the
            ' given runCount and runAlways are not applied to it, so the old counter carries on.
            jbToCheck.RemoveFlag = False
        End If
    End Sub

    ''' <summary>
    ''' Linear search returning the first JobToDo with this ID, or Nothing when none matches or the
    ''' list is empty; AddJob relies on the Nothing result to decide whether to create a job.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        Dim jb As JobToDo
        If JobList.Count > 0 Then
            For Each jb In JobList
                If jb.ID = jobID Then
                    Return jb
                End If
            Next
        End If
        Return Nothing
    End Function

#End Region

#Region "***** Value Converting Function *****"


    ''' <summary>
    ''' Turns a raw integer into display text: Dont_Wr clears low bits, Dot_Pos divides by a power
    ''' of ten, and the number is written with the current culture's ToString with the unit
    ''' appended. Example: Value 1237, Dont_Wr 2, Dot_Pos 2 and unit V give 1237 And &amp;HFFFFFFFC
    ''' = 1236, then 1236 / 100 = 12.36, then 12.36V (with a comma instead of the point under a
    ''' culture that uses one).
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(Value As Integer, ByVal unit As String, _
                                                      ByVal Dot_Pos As Integer, _
                                                      ByVal Dont_Wr As Integer, _
                                                      ByVal afterPointNumbers As Integer) As String
        Dim ConvertedVal As Double
        Dim tmp As Integer
        ' Dont_Wr 1 to 4 clears the lowest 1 to 4 bits of Value (masks ending in E, C, 8, 0); any
        ' other Dont_Wr, including 0, keeps Value unchanged.
        Select Case Dont_Wr - 1
            Case 0
                tmp = Value And &HFFFFFFFE
            Case 1
                tmp = Value And &HFFFFFFFC
            Case 2
                tmp = Value And &HFFFFFFF8
            Case 3
                tmp = Value And &HFFFFFFF0
            Case Else
                tmp = Value
        End Select

        ' Dot_Pos 0 to 4 places the decimal point that many digits from the right; a Dot_Pos
        ' outside that range leaves ConvertedVal at 0.
        Select Case Dot_Pos
            Case 0
                ConvertedVal = tmp
            Case 1
                ConvertedVal = tmp / 10
            Case 2
                ConvertedVal = tmp / 100
            Case 3
                ConvertedVal = tmp / 1000
            Case 4
                ConvertedVal = tmp / 10000
        End Select
        Dim ConvertedValStr As String = ""

        Select Case 0

            Case 0
                'Value / Dot
                ConvertedValStr = ConvertedVal.ToString & unit

            Case 1
                'Value / Dot
                ConvertedValStr = (String.Format("{0:C1}", ConvertedVal)) & unit
            Case 2
                'Value / Dot
                ConvertedValStr = (String.Format("{0:C2}", ConvertedVal)) & unit

            Case 3
                'Value / Dot
                ConvertedValStr = (String.Format("{0:C3}", ConvertedVal)) & unit

            Case Else
                'Value / Dot
                ConvertedValStr = ConvertedVal.ToString & unit
        End Select
        Return ConvertedValStr.Replace("₺", "")
    End Function


    'Bitmap verilen değerin hangi biti aktif ise bu indexi bir diziye doldurur int 32 bit için
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInteger) As Integer()
        ' Lists the positions of the set bits of a 32-bit value in ascending order, packed from
        ' index 0, with unused slots holding 255. Example: val &H12 (bits 1 and 4) gives {1, 4,
        ' 255, 255, ...}; val 0 gives 32 entries of 255.
        Dim indx As Integer
        Dim retval(31) As Integer
        Dim FilterIn As UInteger
        For indx = 0 To 31
            retval(indx) = 255
        Next

        ' indx now counts the set bits found so far, so each hit lands in the next free slot.
        indx = 0
        FilterIn = 1
        For i As Integer = 0 To 31
            FilterIn = 1UI << i
            If (val And FilterIn) > 0 Then
                retval(indx) = i
                indx += 1
            End If
        Next
        Return retval
    End Function

    'Bitmap verilen değerin hangi biti aktif ise bu indexi bir diziye doldurur int 16 bit için
    Private Function Convert_BitmapIndexIntArray(ByVal val As UShort) As Integer()
        ' Same packing as the 32-bit overload, but only bits 0 to 3 are examined and the result
        ' has four slots, so higher bits of val are ignored. Example: val 10 (binary 1010) gives
        ' {1, 3, 255, 255}.
        Dim indx As Integer
        Dim retval(3) As Integer
        Dim FilterIn As UShort
        For indx = 0 To 3
            retval(indx) = 255
        Next

        indx = 0
        FilterIn = 1
        For i As Integer = 0 To 3
            FilterIn = CType(1 << i, UShort)
            If (val And FilterIn) > 0 Then
                retval(indx) = i
                indx += 1
            End If
        Next
        Return retval
    End Function

    'Bitmap verilen değerin hangi biti aktif ise bu indexi verir
    Private Function Convert_BitmapIndex(ByVal val As UInteger) As Integer
        ' Returns the position of the lowest set bit, or -1 when val is 0. Example: val &H18 (bits
        ' 3 and 4) returns 3.
        Dim FilterIn As UInteger = 1
        For i As Integer = 0 To 31
            FilterIn = 1UI << i
            If (val And FilterIn) > 0 Then
                Return i
            End If
        Next
        Return -1
    End Function


    'Convert Unsigned Int16(Uint16) to sigend In16
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        ' Reinterprets the 16-bit pattern as two's complement: values above 32767 have 65536
        ' subtracted, so 65535 becomes -1 and 32768 becomes -32768. The work is done in Integer,
        ' so the subtraction cannot overflow.
        Dim dvdr As Integer
        If val > 32767 Then
            dvdr = val - 65536
        Else
            dvdr = val
        End If
        Return dvdr
    End Function

    'Convert Unsigned Int32 to sigend In32
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        ' Same reinterpretation for 32 bits, done in Long arithmetic through the 4294967296L
        ' literal: 4294967295 becomes -1 and 2147483648 becomes -2147483648.
        Dim dvdr As Integer
        If val > 2147483647 Then
            dvdr = val - 4294967296L
        Else
            dvdr = val
        End If
        Return dvdr
    End Function

    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim tempByte As UInt16
        ' val1 is the low byte and val2 the high byte, so (&H34, &H12) gives &H1234.
        tempByte = CUShort(val2) << 8 Or val1
        Return tempByte
    End Function

    Private Function BytesToShort(ByVal val1 As Byte, ByVal val2 As Byte) As Int16
        Dim tempByte As Int16
        ' Same byte order as BytesToUshort but as Short; a high byte of &H80 or more yields a
        ' negative result, e.g. (&H00, &HFF) gives -256.
        tempByte = CShort(val2) << 8 Or val1
        Return tempByte
    End Function

    Private Function UshortToInt32(ByVal val1 As UInt16, ByVal val2 As UInt16) As Int32
        Dim tempWord As Int32
        ' val1 is the low word and val2 the high word, so (&H5678, &H1234) gives &H12345678; a
        ' high word of &H8000 or more gives a negative Int32.
        tempWord = CInt(val2) << 16 Or val1
        Return tempWord
    End Function

    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim tempWord As Int32
        ' Like BytesToUshort but returned as Int32, so the result is always between 0 and 65535.
        tempWord = CInt(val2) << 8 Or val1
        Return tempWord
    End Function

    'If you not used write function mark first line and unmark second
    Private Function IntToByte(ByVal val As Int32) As Byte()
        'For USHORT Storagge
        Dim abByte(1) As Byte '2 uint8
        ' Little-endian split into two bytes that keeps only the low 16 bits of val, e.g. 300
        ' (&H12C) gives {&H2C, &H01}. Masking before Convert.ToByte keeps each value within 0–255,
        ' so negative input does not throw.
        abByte(0) = Convert.ToByte(val And &HFF)
        abByte(1) = Convert.ToByte((val >> 8) And &HFF)
        Return abByte
    End Function

    'If you not used write function mark first line and unmark second 
    Private Function IntToByte1(ByVal val As Int32) As Byte()
        'For Integer Storagge
        Dim abByte(3) As Byte
        ' Four-byte little-endian form of val, lowest byte first; the arithmetic shift of a
        ' negative val does no harm because each byte is masked to 0–255, so -1 gives {255, 255,
        ' 255, 255}.
        abByte(0) = Convert.ToByte(val And &HFF)
        abByte(1) = Convert.ToByte((val >> 8) And &HFF)
        abByte(2) = Convert.ToByte((val >> 16) And &HFF)
        abByte(3) = Convert.ToByte((val >> 24) And &HFF)
        Return abByte
    End Function

    ''' <summary>
    ''' HL above 0 selects the high byte of register indx, and 0 or less selects the low byte; a
    ''' register of &amp;HABCD gives &amp;HAB or &amp;HCD.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        'Read Ushort and Convert to Byte
        If HL > 0 Then
            Return CByte((rdReg(indx) >> 8) And &HFF)
        Else
            Return CByte(rdReg(indx) And &HFF)
        End If
    End Function

    ''' <summary>
    ''' Register indx is the low word and indx + 1 the high word, so the array must reach indx + 1;
    ''' &amp;H5678 at indx and &amp;H1234 at indx + 1 give &amp;H12345678.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        'Read Uint32
        Dim tmpUint32 As UInt32
        Dim tmpUint32L As UInt32
        tmpUint32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmpUint32L = Convert.ToUInt32(rdReg(indx))
        Return Convert.ToUInt32(tmpUint32 Or tmpUint32L)
    End Function

    ''' <summary>
    ''' Same word order with the words passed directly: val0 is the low word and val1 the high word.
    ''' </summary>
    Private Function Convert_UshortToUint32(ByVal val0 As UInt16, ByVal val1 As UInt16) As UInt32
        'Read Uint32
        Dim tmpUint32 As UInt32
        Dim tmpUint32L As UInt32
        tmpUint32 = Convert.ToUInt32(val1) << 16
        tmpUint32L = Convert.ToUInt32(val0)
        Return Convert.ToUInt32(tmpUint32 Or tmpUint32L)
    End Function

    'Read Int32 and Convert
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        'Read Uint32
        Dim tmpUint32 As UInt32
        ' Builds the unsigned value with the same word order as Convert_MBUshortToUint32, then
        ' reinterprets it as signed.
        Dim tmpUint32L As UInt32
        tmpUint32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmpUint32L = Convert.ToUInt32(rdReg(indx))
        tmpUint32 = tmpUint32 Or tmpUint32L

        ' Patterns above 2147483647 are negative in two's complement, so 4294967296 is subtracted
        ' in Long arithmetic; registers &HFFFF and &HFFFF give -1.
        If tmpUint32 > 2147483647 Then
            Return tmpUint32 - 4294967296L
        Else
            Return tmpUint32
        End If
    End Function

    'Read Int32 and Convert
    Private Function Convert_UshortToInt32(ByVal val0 As UInt16, ByVal val1 As UInt16) As Int32
        'Read Uint32
        Dim tmpUint32 As UInt32
        ' Value-argument form of Convert_MBUshortToInt32: val0 is the low word and val1 the high
        ' word.
        Dim tmpUint32L As UInt32
        tmpUint32 = Convert.ToUInt32(val1) << 16
        tmpUint32L = Convert.ToUInt32(val0)
        tmpUint32 = tmpUint32 Or tmpUint32L

        If tmpUint32 > 2147483647 Then
            Return tmpUint32 - 4294967296L
        Else
            Return tmpUint32
        End If
    End Function

    'Read Int16 and Convert
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        ' Signed reading of one register with a special case: 32767 is returned as 0, other values
        ' above 32767 become negative (65535 gives -1), and the rest are returned as they are.
        Dim tmp As UInt16
        tmp = rdReg(indx)
        If tmp > 32767 Then
            Return tmp - 65536
        ElseIf tmp = 32767 Then
            Return 0
        Else
            Return tmp
        End If
    End Function

    'Read Int16 and Convert
    Private Function Convert_UshortToInt16(ByVal val As UInt16) As Int32
        ' Same mapping as Convert_MBUshortToInt16, including 32767 returning 0, for a value
        ' already taken from the buffer.
        If val > 32767 Then
            Return val - 65536
        ElseIf val = 32767 Then
            Return 0
        Else
            Return val
        End If
    End Function

    'Read Int16 and Convert
    Private Function Convert_MBUShortShort(ByRef rdReg() As UInt16, ByVal indx As Integer) As Short
        ' Two's-complement reading without the 32767 special case; the subtraction is done in
        ' Integer and always fits Short, e.g. 40000 gives -25536.
        Dim tmp As UInt16
        tmp = rdReg(indx)
        If tmp > 32767 Then
            Return tmp - 65536
        End If
        Return tmp
    End Function

    'Convert Masked Value
    Private Function Get_MaskedValue(ByVal Val As UInteger, ByVal start As Integer, ByVal lenght As Integer)
        ' Extracts lenght bits starting at bit start and shifts them down to bit 0. Example: Val
        ' 180 (binary 10110100), start 2 and lenght 3 give mask &H1C, then 180 And &H1C = 20, then
        ' 20 >> 2 = 5. A lenght of 0 or less builds no mask and returns 0.
        Dim mask As UInteger = &H0
        Dim FilterIn As UInteger = 1
        Dim i As Integer
        For i = start To (start + lenght - 1)
            mask = mask Or FilterIn << i
        Next
        Return (Val And mask) >> start
    End Function

    Private Function ConvertUshortArrToByteArr(ByVal arr() As UInt16, ByVal ln As Integer) As Byte()
        ' Splits ln registers into 2 × ln bytes, low byte of each word first, which is the order
        ' ConvBytesToInt reads back. Only the first ln entries of arr are used, so ln must not
        ' exceed its length; ln 0 gives an empty array.
        Dim retArr(ln * 2 - 1) As Byte
        Dim i As Integer
        For i = 0 To ln - 1
            retArr(i * 2 + 1) = CByte((arr(i) >> 8) And 255)
            retArr(i * 2) = CByte(arr(i) And 255)
        Next
        Return retArr
    End Function

#End Region

#Region "***** Save and Load Data Functions *****"

    ''' <summary>
    ''' Takes the form values and converts them before asking for a file name, then writes through
    ''' PrmtrsSaveToPrm.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click
        Dim minDate As DateTime
        Dim file As System.IO.FileInfo
        'Take Parameters From Form
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)

        'Convert parameters from string to Int
        ConvertParametersToInt()

        Dim ExpFileDialog As New SaveFileDialog
        With (ExpFileDialog)
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            minDate = Now()
            ' The suggested name holds the slave address padded to three digits and the current
            ' date and time; address 5 gives Parameters_D650_ID005_ followed by ddMMyy_HHmmss.
            .FileName = "Parameters_D650_ID" & String.Format("{0:000}_{1:ddMMyy}_{2:HHmmss}", MBSlvAddrVar, minDate, minDate)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Call Export Function
                If PrmtrsSaveToPrm(.FileName, MBWrRegBuf) Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If
                ' The chosen folder is remembered in CnfgPrmPath whether or not the write
                ' succeeded, and it becomes the starting folder of both file dialogs.
                file = New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = file.DirectoryName
            End If
        End With
    End Sub

    'Byte dizisi olarak yüklenen ayar değerlerini dosya olarak kaydet
    Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' File layout: three DevTypInfo entries, then bytes 0 to 4354 of DK411_ConfigBuffer, then
        ' a UInt32 sum of all those values. PrmtrsLoadToPrm reads this back and recomputes the
        ' sum. Any exception closes the stream, shows its message and returns False.
        Dim fileStrHandle As System.IO.FileStream = Nothing
        Try
            'save the stream to a filestream
            fileStrHandle = New System.IO.FileStream(filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)

            'create a BinaryWriter for writing to the file
            Dim binwriter As System.IO.BinaryWriter = New System.IO.BinaryWriter(fileStrHandle)
            Dim i, j As Integer

            Dim checkSum As UInt32
            Dim check As Integer = 0

            'İlk üç bid2 yüklenen modelin daha daha sonrarından oluşur bu yüzden ilk başta onları yazalım
            For i = 0 To 2
                check += DevTypInfo(i)
                binwriter.Write(DevTypInfo(i))
            Next

            'Read From Modbus RamReg and Write Ram File
            For j = 0 To 4354
                check += DK411_ConfigBuffer(j)
                binwriter.Write(DK411_ConfigBuffer(j))
            Next
            ' PrmtrsLoadToPrm recomputes this sum over the three header words and every data byte,
            ' so both sides must add the same items in the same way.
            checkSum = Convert.ToUInt32(check And &HFFFFFFFF)
            binwriter.Write(checkSum)

            'Close The Files
            binwriter.Close()
            fileStrHandle.Close()

        Catch ex As Exception
            If fileStrHandle IsNot Nothing Then
                Try
                    fileStrHandle.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmFile.Click

        ' Saves the enabled state of each button it disables, so the same states can be restored
        ' after the dialog whatever its outcome.
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim commandRR As Boolean = Btn_RdFrmDev.Enabled
        Dim commandWD As Boolean = Btn_WrToDev.Enabled
        Dim commandWF As Boolean = Btn_WrToFile.Enabled
        Dim commandRE As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Btn_ReadEventLogFromDevice.Enabled = False
        Dim commandWE As Boolean = Btn_WriteEventsToFile.Enabled
        Btn_WriteEventsToFile.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim file As System.IO.FileInfo

        Dim ImpFileDialog As New OpenFileDialog
        With (ImpFileDialog)
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim minDate As DateTime = Now()
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim tmpRes As Boolean
                ' The file is loaded straight into DK411_ConfigBuffer; the buffers and form are
                ' refreshed from it only when the header and checksum were accepted.
                tmpRes = PrmtrsLoadToPrm(.FileName, DK411_ConfigBuffer)
                If tmpRes Then
                    'Convert String Parameters to Int Parameters
                    ConvertParametersToIntMBRdRegBuf() 'Refresh Raw Data Written Registers
                    'Refresh Form Objects which store parameters because converting proccess called some times
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    ' After a good load the file-save button is always enabled; the device read
                    ' and write buttons are enabled only when working online and are turned off
                    ' when workOfflineDKM411 is set.
                    If workOfflineDKM411 Then
                        commandRR = False
                        commandWD = False
                        commandWF = True
                    Else
                        commandWF = True
                        commandRR = True
                        commandWD = True
                        commandWF = True 'WriteFileButtonSts
                    End If
                End If
                file = New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = file.DirectoryName
            End If
        End With

        Btn_RdFrmFile.Enabled = True


        ' Restores the states saved before the dialog, replaced by the ones chosen above after a
        ' successful load; Btn_RdFrmFile itself is always re-enabled just before.
        Btn_RdFrmDev.Enabled = commandRR
        Btn_WrToDev.Enabled = commandWD 'WriteBufferButtonSts
        Btn_WrToFile.Enabled = commandWF 'WriteFileButtonSts
        Btn_ReadEventLogFromDevice.Enabled = commandRE
        Btn_WriteEventsToFile.Enabled = commandWE
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    'Kaydedilen ayar dosyasını diziye atmak için kullanır
    Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean

        ' Loads a file written by PrmtrsSaveToPrm and accepts it only when the stored checksum
        ' matches and the first header word is 54864. On rejection or any exception, DevTypInfo is
        ' cleared and a message is shown. The data bytes are copied into DataBuf while reading,
        ' before the checks, so a rejected file still leaves its bytes there.
        Dim retVal As Boolean = False
        Dim fileStrHandle As System.IO.FileStream = Nothing
        Try
            fileStrHandle = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            'create a BinaryReader for reading the file
            Dim binreader As System.IO.BinaryReader = New System.IO.BinaryReader(fileStrHandle)
            Dim i As Integer
            Dim check As Integer = 0
            Dim word As UInt16 = 0
            Dim StreamIndx As Integer = 0
            Dim calcCheckSum, loadedCheckSum As UInt32

            ' Files shorter than 4100 bytes are refused before anything is read.
            If fileStrHandle.Length >= 4100 Then
                'Read Dk Data
                For i = 0 To 2
                    word = binreader.ReadUInt16()
                    check += word
                    DevTypInfo(i) = word
                Next

                ' The data length is taken from the file: its total length minus 6 header bytes
                ' and 4 checksum bytes. Example: a 4365-byte file gives indexes 0 to 4354, i.e.
                ' 4355 bytes, matching what PrmtrsSaveToPrm writes. DataBuf must be at least that
                ' long, or the resulting exception is reported and False returned.
                For StreamIndx = 0 To fileStrHandle.Length - 1 - 6 - 4
                    word = binreader.ReadByte()
                    check += word
                    DataBuf(StreamIndx) = word
                Next

                loadedCheckSum = binreader.ReadUInt32()
                calcCheckSum = Convert.ToUInt32(check And &HFFFFFFFF)
                If (loadedCheckSum = calcCheckSum) And (DevTypInfo(0) = 54864) Then
                    retVal = True
                Else
                    retVal = False
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                retVal = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            binreader.Close()
            fileStrHandle.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            If fileStrHandle IsNot Nothing Then fileStrHandle.Close()
            Return False
        End Try
        Return retVal
    End Function

#End Region

    Private Sub Btn_ResetDemanValues_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Demand values, Are you sure?", "Rainbow Plus",
                MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' A True result from ResetCounters shows the success message and anything else shows
            ' the failure one; nothing is sent unless the user answers Yes.
            If ResetCounters(16387, 15, &H56) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Clears MBVariable.AllLoopEnable before disposing the form, so the flag is already False
        ' by the time Application.Exit runs.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Function SetRTCtoDevice() As Byte()
        ' Packs the current local time into 14 bytes, two little-endian bytes per field, in the
        ' order year, month, day, day of week, hour, minute, second. Day of week uses .NET
        ' numbering, Sunday 0 to Saturday 6. Example: hour 13 gives bytes 13 and 0 at positions 8
        ' and 9.
        Dim retArr(13) As Byte
        Dim tmpTime(6) As Int32
        Try

            Dim TmNow As DateTime = Now
            tmpTime(0) = TmNow.Year
            tmpTime(1) = TmNow.Month
            tmpTime(2) = TmNow.Day
            tmpTime(3) = CType(TmNow.DayOfWeek, Int32)
            tmpTime(4) = TmNow.Hour
            tmpTime(5) = TmNow.Minute
            tmpTime(6) = TmNow.Second

            Dim i As Integer
            Dim tmpByte() As Byte
            For i = 0 To tmpTime.Length - 1
                tmpByte = IntToByte(tmpTime(i))
                retArr(i * 2) = tmpByte(0)
                retArr(i * 2 + 1) = tmpByte(1)
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_411/SetRTCtoDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return retArr
    End Function

    Private Sub ConvBytesToInt(ByVal refByteArray() As Byte)
        Try
            ' Joins each byte pair into one word of MBWrRegBuf, starting at index 0, with byte 2i
            ' as low and 2i + 1 as high, so {&H34, &H12} becomes &H1234. An even-length array is
            ' expected, and MBWrRegBuf must hold half its length.
            For i As Integer = 0 To ((refByteArray.Length / 2) - 1)
                MBWrRegBuf(i) = CType(CUInt(CUShort(Convert.ToUInt16(refByteArray(i * 2 + 1)) << 8)) Or CUInt(Convert.ToUInt16(refByteArray(i * 2))), UInt16)
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_411/ConvBytesToInt() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
