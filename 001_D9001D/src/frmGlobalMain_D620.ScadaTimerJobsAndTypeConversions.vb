' Polls a device over Modbus from a UI timer and shows RPM, digital input states and digital
' output states on form labels. It also keeps a job queue that the timer drains each tick,
' provides bit, byte and word conversion helpers, saves and loads parameter files with a checksum,
' and handles several menu and button actions. Each register read clears MBRdRegBuf, sets the
' address through SetMBVars, calls Glb_ReadHoldingRegister, and treats a return of 1 as success
' before reading MBRdRegBuf. JobList is shared by AddJob, RemoveJob and ApplicationJobList.
' DevTypInfo and DK411_ConfigBuffer are the data that the file save and load routines write and
' fill.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles
Imports System.Threading
Imports System.Management
Imports DKSCADA
Imports D9001D.MainControlModule
Imports D9001D.Module_DKM_411
Imports D9001D.LanguageModule


Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

#Region "Class Defines"

    'queue for multirunning jobs on scada timer tick

#End Region

#Region "Scada Main Page Variables"
    ''' <summary>
    ''' Reads one register at address 10927 and shows its raw value on the RPM label. If the read
    ''' fails or throws, the label keeps its previous text and no error is shown.
    ''' </summary>
    Private Sub Read_RPM()
        Dim ReadResult As Integer
        Dim ex As Exception
        Dim comret As Boolean

        Try

            ' The buffer is cleared first so that a short read can't leave an earlier reply's
            ' value in slot 0.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(10927, 1, 1)

            ReadResult = Glb_ReadHoldingRegister()


            comret = (ReadResult = 1)

            If (comret = True) Then

                Lbl_Gnrl_Rpm_Val.Text = MBRdRegBuf(0).ToString

            End If

        Catch ex
            comret = False
            If comret = True Then MessageBox.Show(ex.Message & Chr(13) & Chr(10) & "frmGlobalMain_411\Read_RPM()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Reads one packed register for the digital inputs and one read for the outputs, then maps the
    ''' fields to label text and colour through the ModBusRam lookup tables. The two reads are
    ''' independent, so a failed input read doesn't prevent the output read.
    ''' </summary>
    Private Sub Read_IOStates()
        Dim ReadResult As Integer
        Dim dicIndx As Byte
        Dim bitMsk As UInt32
        Dim bitShftVal As UInt32

        '-----------------------------------------------------------------------
        'Digital Input States Read 
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' The input register packs one 2-bit state per input. Each value from 0 to 3 indexes
        ' DigInStsStrD650 and DigInStsColorD650.
        SetMBVars(10373, 1, 1)

        ReadResult = Glb_ReadHoldingRegister()

        Dim comret As Boolean = ReadResult = 1

        If (comret = True) Then
            bitShftVal = MBRdRegBuf(0)

            bitMsk = 3
            dicIndx = 0

            ' The shifts add up: after these three shifts the labels read bits 0-1, 2-3 and 4-5 of
            ' the register. For example, 198 gives indexes 2, 1 and 0.
            bitShftVal = bitShftVal >> 0
            dicIndx = bitShftVal And bitMsk
            Lbl_Input_stt_1.Text = D9001D.ModBusRam.DigInStsStrD650(dicIndx)
            Lbl_Input_stt_1.BackColor = D9001D.ModBusRam.DigInStsColorD650(dicIndx)
            bitShftVal = bitShftVal >> 2
            dicIndx = bitShftVal And bitMsk
            Lbl_Input_stt_2.Text = D9001D.ModBusRam.DigInStsStrD650(dicIndx)
            Lbl_Input_stt_2.BackColor = D9001D.ModBusRam.DigInStsColorD650(dicIndx)
            bitShftVal = bitShftVal >> 2
            dicIndx = bitShftVal And bitMsk
            Lbl_Input_stt_3.Text = D9001D.ModBusRam.DigInStsStrD650(dicIndx)
            Lbl_Input_stt_3.BackColor = D9001D.ModBusRam.DigInStsColorD650(dicIndx)
        End If


        '-----------------------------------------------------------------------
        'Digital Output States Read
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Only the first word of the output reply, MBRdRegBuf(0), is used below.
        SetMBVars(11164, 2, 1)

        ReadResult = Glb_ReadHoldingRegister()

        comret = (ReadResult = 1)

        ' The three outputs call GetBitParameterValue with 8, 9 and 10 as the second argument, so
        ' only the upper byte of word 0 feeds these labels.
        If (comret = True) Then
            Lbl_Output_stt_1.Text = D9001D.ModBusRam.ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 0 + 8))
            Lbl_Output_stt_1.BackColor = D9001D.ModBusRam.ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 0 + 8))
            '
            Lbl_Output_stt_2.Text = D9001D.ModBusRam.ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 1 + 8))
            Lbl_Output_stt_2.BackColor = D9001D.ModBusRam.ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 1 + 8))
            '
            Lbl_Output_stt_3.Text = D9001D.ModBusRam.ExtDigOut_State_String(GetBitParameterValue(MBRdRegBuf(0), 2 + 8))
            Lbl_Output_stt_3.BackColor = D9001D.ModBusRam.ExtDigOut_State_Color(GetBitParameterValue(MBRdRegBuf(0), 2 + 8))
        End If

    End Sub

#End Region

#Region "Scada Timer"
    ''' <summary>
    ''' Runs the job queue on each timer tick. The timer is stopped while the jobs run so that a
    ''' long Modbus exchange can't stack up further ticks.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(sender As Object, e As EventArgs) Handles Tmr_Scada.Tick
        Dim TmpTimerEnabletate As Boolean

        TmpTimerEnabletate = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False


        ApplicationJobList()

        ' The timer is restored to the state saved at entry, so a change to Tmr_Scada.Enabled made
        ' inside the jobs is overwritten here.
        Tmr_Scada.Enabled = TmpTimerEnabletate

    End Sub

    ''' <summary>
    ''' Runs every job that isn't flagged for removal, then updates counts and drops finished jobs.
    ''' For example, a job added with runCount 3 and runAlways False runs on three ticks. Its count
    ''' goes 3 to 2, then 2 to 1, and on the third tick RunCount - 1 = 0, so it is removed. A job
    ''' with runCount 0 and runAlways False never meets that test, so it stays until it is flagged.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim tmpRmvIndxList As IList(Of Integer)

        tmpRmvIndxList = New List(Of Integer)

        'do at least 1 time list
        If JobList.Count > 0 Then

            'run now or later list execution
            For i As Integer = 0 To JobList.Count - 1
                ' Flagged jobs are skipped here and removed by the loop below on the same tick.
                If JobList(i).RemoveFlag = False Then
                    ' Only ReadScadaValues does any work in this method; the other three job IDs
                    ' leave the Select without doing anything.
                    Select Case JobList(i).ID
                        Case Jobs.ReadScadaValues
                            Read_MeasurmentsAndCounters()
                            Read_IOStates()
                            Read_Alarms()
                            Read_RTC()
                            Read_MeasurmentAndCounterFromRectifiers()

                        Case Jobs.ReadScopeAndTHD
                            Exit Select

                        Case Jobs.ReadEvents
                            Exit Select

                        Case Jobs.WriteEvent
                            Exit Select


                    End Select
                End If
            Next

            'remove run once or time out list jobs
            For i As Integer = JobList.Count - 1 To 0 Step -1

                ' A run-once job is removed on the tick where its count reaches 1. RunAlways jobs
                ' fall through and keep being decremented, and they leave the list only through
                ' RemoveFlag.
                If (JobList(i).RunAlways = False) And (JobList(i).RunCount - 1 = 0) Then
                    tmpRmvIndxList.Add(i)
                Else
                    If JobList(i).RemoveFlag = True Then
                        tmpRmvIndxList.Add(i)
                    Else
                        ' JobToDo is compared with Nothing elsewhere, so it is a reference type,
                        ' and decrementing StTmp.RunCount changes the object held in JobList.
                        Dim StTmp As JobToDo
                        StTmp = JobList(i)
                        StTmp.RunCount -= 1
                    End If
                End If
            Next

            ' The indexes were gathered from the end of the list backwards, so they are in
            ' descending order. Removing them in that order keeps each index still waiting to be
            ' removed valid.
            For Each index As Integer In tmpRmvIndxList
                JobList.RemoveAt(index)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Flags only the first job with a matching ID. The job stays in the list until the next
    ''' ApplicationJobList pass, and an unknown ID is ignored.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        For Each item As JobToDo In JobList
            If item.ID = Job Then
                item.RemoveFlag = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' A job ID appears at most once in the queue. Adding an existing ID only clears its removal
    ''' flag, and its RunCount and RunAlways keep their old values.
    ''' </summary>
    Private Sub AddJob(Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim tmpJob As JobToDo
        tmpJob = Check_IsJobAddedBefore(Job)

        If tmpJob Is Nothing Then
            Dim NewJob As JobToDo
            NewJob = New JobToDo
            NewJob.ID = Job
            NewJob.RunCount = runCount
            NewJob.RunAlways = runAlways
            JobList.Add(NewJob)
        Else
            tmpJob.RemoveFlag = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the first job with the given ID, or Nothing when there is none, which includes the
    ''' empty list.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        If JobList.Count > 0 Then
            For Each job As JobToDo In JobList
                If job.ID = jobID Then
                    Return job
                End If
            Next
        End If

        Return Nothing
    End Function

#End Region

#Region "Type Conversion Functions"
    ''' <summary>
    ''' Formats a raw register value as text. It clears the low 1 to 4 bits, places the decimal
    ''' point, rounds to the requested digits and appends the unit. For example, Value 1237 with
    ''' Dont_Wr 2 gives 1236; with Dot_Pos 2 that is 12.36, and afterPointNumbers 1 formats it as
    ''' 12.4 followed by the unit.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Integer, unit As String, Dot_Pos As Integer, Dont_Wr As Integer, ByVal afterPointNumbers As Integer) As String
        Dim tmpDouble As Double
        Dim MskInt As Integer
        Dim tmpInt As Integer
        Dim Val As Integer

        Val = Value

        ' The masks &H1, &H3, &H7 and &HF clear the lowest 1, 2, 3 or 4 bits. Any other Dont_Wr
        ' leaves the value unchanged.
        If Dont_Wr = 1 Then Val = Val And Not &H1
        If Dont_Wr = 2 Then Val = Val And Not &H3
        If Dont_Wr = 3 Then Val = Val And Not &H7
        If Dont_Wr = 4 Then Val = Val And Not &HF

        ' The "/" operator divides as Double in VB. A Dot_Pos outside 0 to 4 leaves tmpDouble at
        ' 0.
        Select Case Dot_Pos
            Case 0
                tmpDouble = CDbl(Val)

            Case 1
                tmpDouble = CDbl(Val / 10)
            Case 2
                tmpDouble = CDbl(Val / 100)
            Case 3
                tmpDouble = CDbl(Val / 1000)
            Case 4
                tmpDouble = CDbl(Val / 10000)
        End Select
        Dim calTyp1 As String = ""
        ' The "C" format is a currency format for the current culture, so the output can also
        ' contain group separators and a currency sign.
        Select Case afterPointNumbers
            Case 0
                calTyp1 = tmpDouble.ToString & unit
            Case 1
                calTyp1 = String.Format("{0:C1}", tmpDouble) & unit
            Case 2
                calTyp1 = String.Format("{0:C2}", tmpDouble) & unit
            Case 3
                calTyp1 = String.Format("{0:C3}", tmpDouble) & unit
            Case Else
                calTyp1 = tmpDouble.ToString & unit

        End Select

        ' Only the "₺" sign is stripped, so a culture that uses another currency symbol keeps that
        ' symbol in the result.
        Convert_CalcTypeWithArgs = calTyp1.Replace("₺", "")

    End Function

    ''' <summary>
    ''' Lists the positions of the set bits in ascending order, packed at the front of a 32-entry
    ''' array, with &amp;HFF (255) in every unused slot. For example, 18 (bits 1 and 4) gives {1, 4,
    ''' 255, 255, ...}.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        Dim retVal(0 To 31) As Integer
        Dim tmpUint As UInt32
        Dim j As Integer

        For i = 0 To 31
            retVal(i) = &HFF
        Next

        j = 0
        tmpUint = 1
        For i = 0 To 31
            tmpUint = 1UI << i
            If (val And tmpUint) > 0 Then
                retVal(j) = i
                j += 1
            End If
        Next

        Return retVal
    End Function

    ''' <summary>
    ''' Works like the 32-bit overload but examines only bits 0 to 3 and returns 4 entries. For
    ''' example, 5 gives {0, 2, 255, 255}.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim retVal(0 To 3) As Integer
        Dim tmpUint As UInt16
        Dim j As Integer

        For i = 0 To 3
            retVal(i) = &HFF
        Next

        j = 0
        tmpUint = 1
        For i = 0 To 3
            tmpUint = 1 << i
            If (val And tmpUint) > 0 Then
                retVal(j) = i
                j += 1
            End If
        Next

        Return retVal
    End Function

    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when no bit is set. For example, 12 gives
    ''' 2.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer
        Dim tmpUint As UInt32

        tmpUint = 1
        For i = 0 To 31
            tmpUint = 1UI << i
            If (val And tmpUint) > 0 Then
                Return i
            End If
        Next
        Return -1
    End Function


    ''' <summary>
    ''' Reinterprets the 16 bits as two's complement. For example, 65535 gives -1 and 32768 gives
    ''' -32768.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim tmp As Integer
        If val > 32767 Then
            tmp = val - 65536
        Else
            tmp = val
        End If
        Return CShort(tmp)
    End Function

    ''' <summary>
    ''' Subtracts 2^32 as a Long for values above Int32.MaxValue, so 4294967295 gives -1.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim tmp As Int32
        If val > 2147483647 Then
            tmp = CInt(val - &H100000000L)
        Else
            tmp = val
        End If
        Return tmp
    End Function


    ''' <summary>
    ''' Little-endian: val1 is the low byte and val2 the high byte, so (&amp;H34, &amp;H12) gives
    ''' &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim ret As UInt16

        ret = CUShort(val2) << 8
        ret = ret Or val1

        Return ret
    End Function

    ''' <summary>
    ''' The shift on a Short drops overflowing bits rather than raising an error. A high byte of 128
    ''' or more therefore gives a negative result; for example, (0, 255) gives -256.
    ''' </summary>
    Private Function BytesToShort(ByVal val1 As Byte, ByVal val2 As Byte) As Int16
        Dim ret As Int16

        ret = CShort(val2) << 8
        ret = ret Or val1

        Return ret
    End Function

    ''' <summary>
    ''' val1 is the low word and val2 the high word. A high word of &amp;H8000 or more sets the sign
    ''' bit, so (1, &amp;HFFFF) gives -65535.
    ''' </summary>
    Private Function UshortToInt32(ByVal val1 As UInt16, ByVal val2 As UInt16) As Int32
        Dim retUsh As Int32

        retUsh = val2
        retUsh = retUsh << 16
        retUsh = retUsh Or val1

        Return retUsh
    End Function
    ''' <summary>
    ''' Same byte order as BytesToUshort, but the result is an Integer from 0 to 65535.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Integer
        Dim retUsh As Integer

        retUsh = val2
        retUsh = retUsh << 8
        retUsh = retUsh Or val1

        Return retUsh
    End Function
    ''' <summary>
    ''' Returns the low two bytes of val in little-endian order. Any higher bits are dropped.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim retByte(1) As Byte
        retByte(0) = Convert.ToByte(val And &HFF)
        ' Shift binds tighter than And in VB, so this is (val >> 8) And &HFF.
        retByte(1) = Convert.ToByte(val >> 8 And &HFF)
        Return retByte
    End Function
    ''' <summary>
    ''' Returns all four bytes of val with the lowest first. The masking keeps each byte within 0 to
    ''' 255 even for negative input.
    ''' </summary>
    Private Function IntToByte1(ByVal val As Integer) As Byte()
        Dim retByte(3) As Byte
        retByte(0) = Convert.ToByte(val And &HFF)
        retByte(1) = Convert.ToByte(val >> 8 And &HFF)
        retByte(2) = Convert.ToByte(val >> 16 And &HFF)
        retByte(3) = Convert.ToByte(val >> 24 And &HFF)
        Return retByte
    End Function
    ''' <summary>
    ''' Returns the high byte of register indx when HL is positive, otherwise the low byte.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        Dim reslt As Byte

        If HL > 0 Then
            reslt = rdReg(indx) >> 8 And &HFF
        Else
            reslt = rdReg(indx) And &HFF
        End If

        Return reslt
    End Function

    ''' <summary>
    ''' Register indx holds the low word and indx + 1 the high word, so {&amp;H5678, &amp;H1234}
    ''' gives &amp;H12345678. indx + 1 must be inside the array.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32

        Dim retValH, retValL As UInt32
        Dim ret As UInt32

        retValH = Convert.ToUInt32(rdReg(indx + 1)) << 16
        retValL = Convert.ToUInt32(rdReg(indx))

        ret = retValH Or retValL

        Return ret
    End Function

    Private Function Convert_UshortToUint32(ByVal val0 As UInt16, ByVal val1 As UInt16) As UInt32

        Dim retValH, retValL As UInt32
        Dim ret As UInt32

        retValH = Convert.ToUInt32(val1) << 16
        retValL = Convert.ToUInt32(val0)

        ret = retValH Or retValL

        Return ret
    End Function

    ''' <summary>
    ''' Same word order as Convert_MBUshortToUint32, then reinterprets the result as signed, so
    ''' {&amp;HFFFF, &amp;HFFFF} gives -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32

        Dim retValH, retValL As UInt32
        Dim retUInt As UInt32
        Dim ret As Int32

        retValH = Convert.ToUInt32(rdReg(indx + 1)) << 16
        retValL = Convert.ToUInt32(rdReg(indx))

        retUInt = retValH Or retValL

        If retUInt > 2147483647 Then
            ret = CInt(retUInt - &H100000000L)
        Else
            ret = retUInt
        End If

        Return ret
    End Function


    Private Function Convert_UshortToInt32(ByVal val0 As UInt16, ByVal val1 As UInt16) As Int32

        Dim retValH, retValL As UInt32
        Dim retUInt As UInt32
        Dim ret As Int32

        retValH = Convert.ToUInt32(val1) << 16
        retValL = Convert.ToUInt32(val0)

        retUInt = retValH Or retValL

        If retUInt > 2147483647 Then
            ret = CInt(retUInt - &H100000000L)
        Else
            ret = retUInt
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Signed 16-bit read that returns an Int32. Raw 32767 is returned as 0, not 32767, while 32768
    ''' to 65535 map to -32768 to -1. Convert_UshortToInt16 applies the same rule to a single value.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim retUint16 As UInt16
        Dim rtrnVal As Int32

        retUint16 = rdReg(indx)

        If (retUint16 > 32767) Then
            rtrnVal = retUint16 - 65536
        ElseIf retUint16 = 32767 Then
            rtrnVal = 0
        Else
            rtrnVal = retUint16
        End If

        Return rtrnVal
    End Function

    Private Function Convert_UshortToInt16(ByVal val As UInt16) As Int32
        Dim rtrnVal As Int32

        If (val > 32767) Then
            rtrnVal = val - 65536
        ElseIf val = 32767 Then
            rtrnVal = 0
        Else
            rtrnVal = val
        End If

        Return rtrnVal
    End Function

    ''' <summary>
    ''' Plain two's complement read of one register, with no special case for 32767.
    ''' </summary>
    Private Function Convert_MBUShortShort(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int16
        Dim retUint16 As UInt16
        Dim rtrnVal As Int16

        retUint16 = rdReg(indx)

        If (retUint16 > 32767) Then
            rtrnVal = retUint16 - 65536
        Else
            rtrnVal = retUint16
        End If

        Return rtrnVal

    End Function

    ''' <summary>
    ''' Builds a mask of lenght bits starting at bit start and returns those bits shifted down to
    ''' bit 0, boxed as an Object. For example, &amp;HABCD with start 4 and lenght 8 gives &amp;HBC.
    ''' A lenght of 0 gives 0.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer) As Object
        Dim tmp1, tmp2 As UInt32
        tmp1 = 0
        tmp2 = 1
        ' Shift counts on UInt32 are taken modulo 32, so bits past 31 wrap around to the low end.
        For i = start To start + lenght - 1
            tmp1 = tmp1 Or (tmp2 << i)
        Next

        Return (Val And tmp1) >> start
    End Function

    ''' <summary>
    ''' Expands the first ln words into 2 × ln bytes with the low byte first. An ln of 0 gives an
    ''' empty array, and ln must not exceed the length of arr.
    ''' </summary>
    Private Function ConvertUshortArrToByteArr(ByVal arr() As UInt16, ByVal ln As Integer) As Byte()
        Dim ret(((ln * 2) - 1)) As Byte

        For i As Integer = 0 To ln - 1

            ret(i * 2 + 1) = arr(i) >> 8
            ret(i * 2) = arr(i) And &HFF

        Next

        Return ret
    End Function

#End Region

#Region "File Operations comments"
    ''' <summary>
    ''' Copies the GUI values into the parameter buffers before asking for a file name, so this
    ''' happens even if the dialog is cancelled.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click


        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()

        Dim SaveFileDialog1 = New SaveFileDialog()
        With SaveFileDialog1
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim tmpDate As DateTime = Now()
            ' The default name holds the slave address padded to three digits and the current date
            ' and time as ddMMyy_HHmmss.
            .FileName = "Parameters_D620_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", tmpDate, tmpDate)

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Me.PrmtrsSaveToPrm(.FileName, MBWrRegBuf) Then MsgBox("Write OK!", vbInformation, "Parameters Save To File")

                'save last accesed path
                Dim tmpInf As New IO.FileInfo(.FileName)
                ' The folder is remembered whenever the dialog was confirmed, whether or not the
                ' write succeeded.
                My.Settings.CnfgPrmPath = tmpInf.DirectoryName

            End If
        End With

    End Sub

    ''' <summary>
    ''' Writes the three DevTypInfo values, then 4096 entries of DK411_ConfigBuffer, then a UInt32
    ''' sum of everything written. The loader reads the same layout back as three UInt16, 4096 bytes
    ''' and a UInt32. On any exception it closes the stream, shows the message and returns False.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim frs As System.IO.FileStream = Nothing
        Dim bws As BinaryWriter
        Dim retChksm As UInt32
        Dim tmpChksm As Integer
        Dim i As Integer

        Dim reslt As Boolean
        Try
            frs = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            bws = New BinaryWriter(frs)
            tmpChksm = 0
            For i = 0 To 2
                tmpChksm = tmpChksm + DevTypInfo(i)
                bws.Write(DevTypInfo(i))
            Next

            For i = 0 To 4095
                tmpChksm = tmpChksm + DK411_ConfigBuffer(i)
                bws.Write(DK411_ConfigBuffer(i))
            Next
            ' &HFFFFFFFF is the Integer -1 in VB, so the mask keeps every bit of the sum.
            retChksm = Convert.ToUInt32(tmpChksm And &HFFFFFFFF)

            bws.Write(retChksm)
            bws.Close()
            frs.Close()
        Catch EX As Exception
            If frs IsNot Nothing Then
                Try
                    frs.Close()
                Catch
                End Try
            End If
            MsgBox(EX.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            PrmtrsSaveToPrm = False
            Exit Function
        End Try

        reslt = True

        PrmtrsSaveToPrm = reslt
    End Function

    ''' <summary>
    ''' Disables the buttons and records their states, loads a parameter file into
    ''' DK411_ConfigBuffer, and then restores the buttons. After a successful load, writing to file
    ''' is enabled, and the device read and write buttons are enabled only when not working offline.
    ''' After a cancel or a failure, every button returns to its earlier state.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Dim btDevRdSts, btDevWrSts, btFileWrSts, btRdEvLgFrmDevSts, btWrtEvntLgFlSts As Boolean

        Btn_RdFrmFile.Enabled = False

        ' BtMdTlStrpMnItmSts is a field, not a local, so the saved menu state is shared with other
        ' code in the class.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        btDevRdSts = Btn_RdFrmDev.Enabled
        btDevWrSts = Btn_WrToDev.Enabled
        btFileWrSts = Btn_WrToFile.Enabled
        btRdEvLgFrmDevSts = Btn_ReadEventLogFromDevice.Enabled
        Btn_ReadEventLogFromDevice.Enabled = False
        btWrtEvntLgFlSts = Btn_WriteEventsToFile.Enabled
        Btn_WriteEventsToFile.Enabled = False

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim ReadResult As Boolean
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        With OpenFileDialog1

            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim tmpDate As DateTime = Now()
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ReadResult = PrmtrsLoadToPrm(.FileName, DK411_ConfigBuffer)

                If ReadResult Then
                    ConvertParametersToIntMBRdRegBuf()
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", vbInformation, "Parameter Load File")

                    ' Both branches enable file writing. The offline flag decides only whether the
                    ' device read and write buttons come back on.
                    DeviceIsWriteable = True
                    If MBVariable.workOfflineDKM411 = True Then
                        btDevRdSts = False
                        btDevWrSts = False
                        btFileWrSts = True
                    Else
                        btFileWrSts = True
                        btDevRdSts = True
                        btDevWrSts = True
                        btFileWrSts = True
                    End If
                End If

                'save last accesed path
                Dim tmpInf As New IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = tmpInf.DirectoryName


            End If
        End With

        Btn_RdFrmFile.Enabled = True

        ' The event-log buttons are disabled only while the dialog is open and are restored to
        ' their states from before the click.
        Btn_RdFrmDev.Enabled = btDevRdSts
        Btn_WrToDev.Enabled = btDevWrSts
        Btn_WrToFile.Enabled = btFileWrSts
        Btn_ReadEventLogFromDevice.Enabled = btRdEvLgFrmDevSts
        Btn_WriteEventsToFile.Enabled = btWrtEvntLgFlSts

        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub


    ''' <summary>
    ''' Reads three UInt16 into DevTypInfo and 4096 bytes into DataBuf, then checks a trailing
    ''' UInt32 checksum and that the first device word is &amp;HD620. It returns True only when both
    ''' checks pass. Any exception is shown in a message, clears DevTypInfo and returns False.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim frs As System.IO.FileStream
        Dim brs As BinaryReader
        Dim u16 As UInt16
        Dim tmpChksm As Integer
        Dim rdChksm As UInt32
        Dim retChksm As UInt32
        Dim i As Integer
        Dim sucsess As Boolean = False

        Try
            frs = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            brs = New BinaryReader(frs)

            tmpChksm = 0
            u16 = 0
            i = 0


            ' A file of 4100 to 4105 bytes passes this check, but the final ReadUInt32 then runs
            ' past the end and throws, which ends in the Catch.
            If (frs.Length >= 4100) Then

                For i = 0 To 2
                    u16 = brs.ReadUInt16
                    tmpChksm = tmpChksm + u16
                    DevTypInfo(i) = u16
                Next
                ' Each byte is accumulated through a UInt16. The largest possible sum is 3 × 65535
                ' + 4096 × 255 = 1,240,125, which fits an Integer and converts to UInt32 without
                ' overflow.
                For i = 0 To 4095
                    u16 = brs.ReadByte
                    tmpChksm = tmpChksm + u16
                    DataBuf(i) = u16
                Next

                rdChksm = brs.ReadUInt32

                retChksm = Convert.ToUInt32(tmpChksm And &HFFFFFFFF)

                ' Comparisons bind tighter than And, so this is (checksum matches) And (device
                ' type is &HD620).
                If (rdChksm = retChksm And DevTypInfo(0) = &HD620) Then
                    sucsess = True
                Else
                    sucsess = False
                    ' DataBuf has already been overwritten at this point. Only DevTypInfo is
                    ' cleared on rejection.
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", vbExclamation, MsgBxPrgTitleStr)
                End If
            Else
                sucsess = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", vbExclamation, MsgBxPrgTitleStr)
            End If

            brs.Close()
            frs.Close()
        Catch EX As Exception
            MsgBox(EX.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            If frs IsNot Nothing Then frs.Close()
            PrmtrsLoadToPrm = False
            Exit Function
        End Try

        PrmtrsLoadToPrm = sucsess
    End Function

#End Region

    ''' <summary>
    ''' Asks for confirmation, then reports success or failure according to the Boolean returned by
    ''' ResetCounters.
    ''' </summary>
    Private Sub Btn_ResetDemanValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Demand values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            'Reset selected registers
            If ResetCounters(&H4003, 15, 86) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The loop flag is cleared before the form is disposed.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Packs the current local time into 14 bytes as seven little-endian 16-bit values in this
    ''' order: year, month, day, day of week, hour, minute and second. For example, hour 13 becomes
    ''' the bytes 13 and 0. If an exception occurs, the array is returned as filled so far, with
    ''' zeros after that point.
    ''' </summary>
    Private Function SetRTCtoDevice() As Byte()
        Dim rtrnVal() As Byte = New Byte(13) {}
        Dim tmpInt() As Integer
        Dim tmpByte() As Byte

        Try
            tmpInt = New Integer(6) {}

            Dim TmNow As DateTime = Now
            tmpInt(0) = TmNow.Year
            tmpInt(1) = TmNow.Month
            tmpInt(2) = TmNow.Day
            ' DayOfWeek converts to 0 for Sunday through 6 for Saturday.
            tmpInt(3) = TmNow.DayOfWeek
            tmpInt(4) = TmNow.Hour
            tmpInt(5) = TmNow.Minute
            tmpInt(6) = TmNow.Second

            For i As Integer = 0 To tmpInt.Length - 1

                tmpByte = IntToByte(tmpInt(i))

                rtrnVal(i * 2) = tmpByte(0)
                rtrnVal(i * 2 + 1) = tmpByte(1)

            Next
        Catch ex As Exception
            If 0 Then MessageBox.Show("frmGlobalMain_411/SetRTCtoDevice() -->" & Chr(13) & Chr(10) & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return rtrnVal
    End Function

    ''' <summary>
    ''' Combines each byte pair, low byte first, into MBWrRegBuf starting at index 0. For example, a
    ''' 14-byte array fills MBWrRegBuf(0) through MBWrRegBuf(6). Exceptions are caught and nothing
    ''' is reported.
    ''' </summary>
    Private Sub ConvBytesToInt(ByVal refByteArray() As Byte)
        Dim ValCount As Integer
        Dim u16 As UInt16
        Dim u16Tmp As UInt16

        Try
            ValCount = (refByteArray.Length / 2) - 1
            For i As Integer = 0 To ValCount
                u16Tmp = refByteArray(i * 2 + 1)
                u16Tmp = u16Tmp << 8
                u16 = u16Tmp Or refByteArray(i * 2)
                MBWrRegBuf(i) = u16
            Next
        Catch ex As Exception
            If 0 Then MessageBox.Show("frmGlobalMain_411/ConvBytesToInt() -->" & Chr(13) & Chr(10) & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Walks four levels of direct children: a TabControl in Pnl_Main matched by name, then a
    ''' TabPage matched by its TabIndex property (tab order, not its position in TabPages), then a
    ''' GroupBox matched by name, then a Button matched by name. Every button that matches gets the
    ''' requested Enabled state. When nothing matches, nothing changes.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)

        Try
            For Each tabCon As Control In Pnl_Main.Controls
                If TypeOf (tabCon) Is TabControl And tabCon.Name = strTabCntrlName Then
                    For Each tabPagetmp As Control In tabCon.Controls
                        If TypeOf (tabPagetmp) Is TabPage And tabPagetmp.TabIndex = strTabPageIndex Then
                            For Each grpBx As Control In tabPagetmp.Controls
                                If TypeOf (grpBx) Is GroupBox And grpBx.Name = strGrpBxName Then
                                    For Each btn As Control In grpBx.Controls
                                        If TypeOf (btn) Is Button And btn.Name = strComponentName Then
                                            btn.Enabled = boolComponentEnable
                                        End If

                                    Next
                                End If

                            Next
                        End If

                    Next
                End If

            Next
        Catch ex As Exception
            If 0 Then MessageBox.Show("frmGlobalMain_411/FindCompSetEnable() -->" & Chr(13) & Chr(10) & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, writes the value 4 to register 8196. Success is silent, while a non-1
    ''' result or an exception shows "Counter Reset Failed".
    ''' </summary>
    Private Sub Btn_Counters_ServA_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sResult As String = "AHload Counter Reset"
        Dim ReadResult As Byte

        If (MsgBox(sResult, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, languageDict("CounterReset") & "!") = MsgBoxResult.Ok) Then

            Try
                ReadResult = 0
                ' MBRegisterDataVar is set before SetMBVars and Glb_WriteSingleRegister, which
                ' take the value to write from it.
                MBRegisterDataVar = 4
                SetMBVars(8196, 1, 1)
                ReadResult = Glb_WriteSingleRegister()

                If ReadResult = 1 Then

                Else
                    MessageBox.Show("Counter Reset Failed")
                End If

            Catch ex As Exception
                MessageBox.Show("Counter Reset Failed")
                If 0 Then MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try

        End If
    End Sub
End Class
End Namespace
