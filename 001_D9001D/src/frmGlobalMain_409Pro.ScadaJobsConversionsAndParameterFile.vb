' Shows counter readings on the form, runs a timer-driven queue of device jobs, packs and unpacks
' Modbus register values, and saves and loads parameter files. AddJob and RemoveJob only change
' JobList, and each Tmr_Scada tick then runs the queued jobs by their ID in list order. After
' running, each job's count goes down or the job is dropped. The bit and byte helpers turn raw
' register words into signed, unsigned, masked or bit-index values. Parameter files store the
' words of MBVariable.DevTypInfo, the bytes of DK124_ConfigBuffer and an additive checksum.
' Loading accepts a file only if that checksum matches and the first header word is &HD409.
Option Strict Off
Option Explicit On

Imports System.IO
Imports D9001D.Module_DKM_411
Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each value held in DK411_Counters into its display control, turned into text by
    ''' Convert_CalcTypeWithType with the calc type for that quantity (energy, reactive energy,
    ''' voltage, current, frequency, power). Nothing is read from the device here, so it shows
    ''' whatever the counters held when it is called.
    ''' </summary>
    Private Sub Update_CounterValues()
        'DK411
        UsrCnt_kWhImp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Import, Module_DKM_411.MB411_CalcTypes.kWht)
        UsrCnt_kWhExp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Export, Module_DKM_411.MB411_CalcTypes.kWht)
        UsrCnt_kVArhInd_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Inductive, Module_DKM_411.MB411_CalcTypes.kVArht)
        UsrCnt_kVArhCap_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Capacitive, Module_DKM_411.MB411_CalcTypes.kVArht)

        UsrCnt_kWhImp_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh2_Import, Module_DKM_411.MB411_CalcTypes.kWht)
        UsrCnt_kWhExp_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh2_Export, Module_DKM_411.MB411_CalcTypes.kWht)
        UsrCnt_kVArhInd_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh2_Inductiv, Module_DKM_411.MB411_CalcTypes.kVArht)
        UsrCnt_kVArhCap_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh2_Capacitive, Module_DKM_411.MB411_CalcTypes.kVArht)

        UsrCnt_Daily_kWh.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Daily_kWh, Module_DKM_411.MB411_CalcTypes.kWht)
        UsrCnt_Daily_kVArInd.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Daily_kVArhI, Module_DKM_411.MB411_CalcTypes.kVArht)
        UsrCnt_Daily_kVArCap.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Daily_kVArhC, Module_DKM_411.MB411_CalcTypes.kVArht)

        ' Input counters go through Convert_CalcTypeWithArgs with no unit, no decimal point and no
        ' masking, so they show as the plain integer (for example 1234 gives "1234").
        UsrCnt_InputCounter1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.InputCounters(0), "", 0, 0)
        UsrCnt_InputCounter2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.InputCounters(1), "", 0, 0)

        Usrcnt_Min_V1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V1, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_V2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V2, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_V3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V3, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_U12.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U12, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_U23.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U23, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_U31.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U32, Module_DKM_411.MB411_CalcTypes.VOLTt)

        Usrcnt_Min_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_I1, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        Usrcnt_Min_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_I2, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        Usrcnt_Min_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_I3, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        Usrcnt_Min_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_Io, Module_DKM_411.MB411_CalcTypes.CURRNTt)

        Usrcnt_Min_Freq.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_Frq, Module_DKM_411.MB411_CalcTypes.FREQt)

        Usrcnt_Min_kWhImp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kW_Im, Module_DKM_411.MB411_CalcTypes.kWt)
        Usrcnt_Min_kWhExp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kW_Ex, Module_DKM_411.MB411_CalcTypes.kWt)

        Usrcnt_Min_kVArInd.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kVAr_Ind, Module_DKM_411.MB411_CalcTypes.kVArt)
        Usrcnt_Min_kVArCap.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kVAr_Cap, Module_DKM_411.MB411_CalcTypes.kVArt)


        Usrcnt_Max_V1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_V1, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Max_V2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_V2, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Max_V3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_V3, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Max_U12.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_U12, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Max_U23.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_U23, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Max_U31.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_U32, Module_DKM_411.MB411_CalcTypes.VOLTt)

        Usrcnt_Max_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_I1, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        Usrcnt_Max_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_I2, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        Usrcnt_Max_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_I3, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        Usrcnt_Max_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_Io, Module_DKM_411.MB411_CalcTypes.CURRNTt)

        Usrcnt_Max_Freq.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_Frq, Module_DKM_411.MB411_CalcTypes.FREQt)

        Usrcnt_Max_kWhImp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kW_Im, Module_DKM_411.MB411_CalcTypes.kWt)
        Usrcnt_Max_kWhExp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kW_Ex, Module_DKM_411.MB411_CalcTypes.kWt)

        Usrcnt_Max_kVArInd.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kVAr_Ind, Module_DKM_411.MB411_CalcTypes.kVArt)
        Usrcnt_Max_kVArCap.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kVAr_Cap, Module_DKM_411.MB411_CalcTypes.kVArt)

        UsrCnt_Demand_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        UsrCnt_Demand_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I2, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        UsrCnt_Demand_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I3, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        UsrCnt_Demand_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_Io, Module_DKM_411.MB411_CalcTypes.CURRNTt)
        UsrCnt_Demand_kW.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_kW, Module_DKM_411.MB411_CalcTypes.kWt)
        UsrCnt_Demand_kVAr.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_kVAr, Module_DKM_411.MB411_CalcTypes.kVArt)
    End Sub


    Private Sub UpdateIOList()


    End Sub
    Private Sub Read_IOStates()

    End Sub

    ''' <summary>
    ''' Stops Tmr_Scada for as long as the job list takes, so no further Tick is raised while device
    ''' reads or file writes are still running.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick
        Dim tmrEnable As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        ApplicationJobList()
        ' Puts back the Enabled state captured on entry rather than forcing True, so a timer that
        ' was on before the tick is switched on again.
        Tmr_Scada.Enabled = tmrEnable
    End Sub

    ''' <summary>
    ''' Runs one pass of the job queue: every job not flagged for removal runs by its ID, then each
    ''' job's run count is updated and finished or flagged jobs are taken out. JobToDo is a
    ''' reference type, since its fields are changed in place through JobList.Item.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim rem_List As IList(Of Integer) = New List(Of Integer)
        Dim i, j As Integer
        If (JobList.Count > 0) Then ' reads only they have been added (stored in the Joblist)
            ' A job added during this pass (a click taken while a job waits for the device) is left
            ' for the next tick, as frmGlobalMain_124 does.
            Dim Ran As Integer = JobList.Count
            ' The For bound is evaluated once on entry, so only the jobs present at the start of
            ' the pass run in it.
            For i = 0 To JobList.Count - 1
                If Not JobList.Item(i).RemoveFlag Then
                    ' ID 1 reads measurements, alarms and counters together. IDs 2 to 7 each call
                    ' one read or write routine, and an unknown ID is kept but does nothing.
                    Select Case JobList.Item(i).ID
                        Case 1
                            Read_Measurments()
                            Read_Alarms()
                            Read_Counters()
                        Case 2
                            Read_Calculations()
                        Case 3
                            Read_EventsFromDevice()
                        Case 4
                            UpdateIOList()
                        Case 5
                            Read_FlashDataLogFromDevice()
                        Case 6
                            Write_EventToFile()
                        Case 7
                            Write_FlashDataLogToFile()
                        Case Else
                    End Select
                End If
            Next
            ' The bookkeeping covers only the Ran jobs that existed at the start of the pass, so a
            ' job appended meanwhile keeps its full RunCount for the next tick.
            For j = 0 To Ran - 1
                ' A one-shot job is dropped on the pass where RunCount reaches 1. For example,
                ' RunCount 3 runs on three ticks (3 becomes 2, 2 becomes 1, then removal). A count
                ' of 0 or less never meets this test and is only decremented further.
                If (Not JobList.Item(j).RunAlways) And ((JobList.Item(j).RunCount - 1) = 0) Then
                    rem_List.Add(j)
                Else
                    ' A flagged job was skipped in the loop above and is dropped here. A RunAlways
                    ' job leaves only this way.
                    If (JobList.Item(j).RemoveFlag) Then
                        rem_List.Add(j)
                    Else
                        ' RunAlways jobs also count down here, but they never reach the removal
                        ' test above because of the RunAlways check.
                        JobList.Item(j).RunCount -= 1
                    End If
                End If
            Next
            ' Indexes were collected in ascending order and are removed from last to first, so
            ' each removal leaves the lower indexes still in the list valid. For example, {1, 3}
            ' removes 3 and then 1.
            For k As Integer = rem_List.Count - 1 To 0 Step -1
                JobList.RemoveAt(rem_List(k))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks the first job with this ID instead of removing it, so JobList keeps its indexes until
    ''' the next ApplicationJobList pass skips and drops the job. An ID that is not queued is
    ''' ignored.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        Dim JobToDo As JobToDo
        For Each JobToDo In JobList
            If (JobToDo.ID = Job) Then
                JobToDo.RemoveFlag = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Queues a new job with its run count and RunAlways setting. If the ID is already queued, no
    ''' duplicate is added.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim jobValue As JobToDo
        jobValue = Check_IsJobAddedBefore(Job)
        If (IsNothing(jobValue)) Then
            Dim markJob As New JobToDo
            markJob.ID = Job
            markJob.RunCount = runCount
            markJob.RunAlways = runAlways
            JobList.Add(markJob)
        Else
            ' For a job already queued, a pending removal is only cancelled. Its existing RunCount
            ' and RunAlways stay as they were, and the new arguments are ignored.
            If (jobValue.RemoveFlag) Then
                jobValue.RemoveFlag = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the first queued job with this ID, or Nothing when the list is empty or holds no
    ''' such ID.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        If (JobList.Count > 0) Then
            For Each Job As JobToDo In JobList
                If (Job.ID = jobID) Then
                    Return Job
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Formats a raw register value as text: it first clears low bits according to Dont_Wr, then
    ''' divides by a power of ten according to Dot_Pos, then appends the unit.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Integer, ByVal unit As String, ByVal Dot_Pos As Integer, ByVal Dont_Wr As Integer) As String

        Dim dbVal As Double
        Dim ret_val As String
        Dim intValue As Integer

        ' Dont_Wr 1 to 4 clears the lowest 1 to 4 bits, and any other value leaves Value
        ' unchanged. For example, 1237 with Dont_Wr 2 becomes 1236.
        Select Case Dont_Wr
            Case 1
                intValue = Value And &HFFFFFFFE
            Case 2
                intValue = Value And &HFFFFFFFC
            Case 3
                intValue = Value And &HFFFFFFF8
            Case 4
                intValue = Value And &HFFFFFFF0
            Case Else
                intValue = Value
        End Select

        ' Dot_Pos gives the number of decimals: 1236 with Dot_Pos 2 becomes 12.36. A Dot_Pos
        ' outside 0 to 4 leaves dbVal at 0, so the result is "0" plus the unit.
        Select Case Dot_Pos
            Case 0
                dbVal = intValue
            Case 1
                dbVal = intValue / 10
            Case 2
                dbVal = intValue / 100
            Case 3
                dbVal = intValue / 1000
            Case 4
                dbVal = intValue / 10000
            Case Else
        End Select

        ' Double.ToString follows the current culture, so the decimal separator depends on the
        ' machine's regional settings.
        ret_val = dbVal.ToString + unit
        Convert_CalcTypeWithArgs = ret_val

    End Function
#Region "<Bit and Bytes Operations>"
    ''' <summary>
    ''' Lists the positions of the set bits of a 32-bit value in ascending order at the front of a
    ''' 32-entry array, with 255 filling the unused slots. For example, &amp;H14 gives {2, 4, 255,
    ''' ...}, and 0 gives all 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        Dim i As Integer
        Dim nFound As Integer
        Dim bitVal As Integer
        Dim BnrVal As New UInteger
        Dim Bitmap(31) As Integer
        For i = 0 To 31
            ' 255 can never be a real bit position, so callers can stop at the first 255.
            Bitmap(i) = 255
        Next
        nFound = 0
        BnrVal = 1
        For bitVal = 0 To 31
            BnrVal = 1UI << bitVal
            If (val And BnrVal) > 0 Then
                Bitmap(nFound) = bitVal
                nFound += 1
            End If
        Next
        Return Bitmap
    End Function
    ''' <summary>
    ''' The same as the 32-bit overload for a 16-bit value, returning 16 entries with 255 as the
    ''' filler.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim i As Integer
        Dim nFound As Integer
        Dim bitVal As Integer
        Dim BnrVal As New UInteger
        Dim Bitmap(15) As Integer
        For i = 0 To 15
            Bitmap(i) = 255
        Next
        nFound = 0
        BnrVal = 1
        For bitVal = 0 To 15
            BnrVal = 1 << bitVal
            If (val And BnrVal) > 0 Then
                Bitmap(nFound) = bitVal
                nFound += 1
            End If
        Next
        Return Bitmap
    End Function

    ''' <summary>
    ''' Returns the position of the lowest set bit, for example 3 for &amp;H18, or -1 when no bit is
    ''' set.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer
        Dim bitPlace As New UInteger
        bitPlace = 1
        For j As Integer = 0 To 31
            bitPlace = 1UI << j
            If (val And bitPlace) > 0 Then
                Return j
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reads a 16-bit word as two's complement: 65535 gives -1 and 32768 gives -32768. The work is
    ''' done in Int32 and narrowed on return, which Option Strict Off allows.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim retVal As Int32
        If (val > 32767) Then
            retVal = (val - 65536)
        Else
            retVal = val
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Reads a 32-bit value as two's complement by subtracting 2^32 above Int32.MaxValue. For
    ''' example, 4294967295 gives -1.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim retVal As Int32
        If (val > 2147483647) Then
            retVal = (val - 4294967296)
        Else
            retVal = val
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Puts val1 in the low byte and val2 in the high byte, so (&amp;H34, &amp;H12) gives
    ''' &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim dtVal As UInt16
        dtVal = ((CUShort(val2) << 8) Or val1)
        Return dtVal
    End Function
    ''' <summary>
    ''' Same byte order as BytesToUshort, but returned as Int32, so the result is always between 0
    ''' and 65535.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim dtVal As Int32
        dtVal = ((CInt(val2) << 8) Or val1)
        Return dtVal
    End Function
    ''' <summary>
    ''' Splits the low 16 bits of val into {low byte, high byte}, the reverse of BytesToUshort.
    ''' Higher bits are dropped, so &amp;H12345 gives {&amp;H45, &amp;H23}.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim arr() As Byte = New Byte(1) {}
        arr(0) = Convert.ToByte(val And &HFF)
        arr(1) = Convert.ToByte((val >> &H8) And &HFF)
        Return arr
    End Function
    ''' <summary>
    ''' Picks one byte of register rdReg(indx): any HL above 0 selects the high byte, and 0 or a
    ''' negative value selects the low byte.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        Dim retVal As Byte
        If (HL > 0) Then ' High Byte
            retVal = (rdReg(indx) >> 8) And &HFF
        Else
            retVal = rdReg(indx) And &HFF
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Joins two registers with the lower index as the low word. For example, rdReg(indx) =
    ''' &amp;H5678 and rdReg(indx + 1) = &amp;H1234 give &amp;H12345678. indx + 1 must lie inside
    ''' rdReg.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim retval As UInt32
        Dim LowByte As UInt32
        Dim HighByte As UInt32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        LowByte = Convert.ToUInt32(rdReg(indx))
        retval = HighByte Or LowByte
        Return retval
    End Function
    ''' <summary>
    ''' Same word order as Convert_MBUshortToUint32, then read as a signed value.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim ret_Val As Int32

        Dim LowByte As UInt32
        Dim HighByte As UInt32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        LowByte = Convert.ToUInt32(rdReg(indx))
        Dim retval As UInt32 = HighByte Or LowByte

        ' Values above Int32.MaxValue wrap to negative, so registers &HFFFF, &HFFFF give -1.
        If (retval > 2147483647) Then
            ret_Val = (retval - 4294967296)
        Else
            ret_Val = retval
        End If
        Return ret_Val
    End Function

    ''' <summary>
    ''' Reads one register as a signed 16-bit value and widens it to Int32, giving a range of -32768
    ''' to 32767.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim retVal As Int32
        Dim dtVal As UInt16

        dtVal = rdReg(indx)
        If (dtVal > 32767) Then
            retVal = (dtVal - 65536)
        Else
            retVal = dtVal
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Pulls out a field of lenght bits that starts at bit start and shifts it down to bit 0. For
    ''' example, Val &amp;HB4 with start 2 and lenght 3 builds the mask &amp;H1C and returns 5. A
    ''' lenght of 0 or less gives a zero mask and returns 0.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer)
        Dim bit_mask As New UInteger
        Dim bitval As UInt32
        bit_mask = 0
        bitval = 1
        ' Builds the mask one bit at a time from start up to start + lenght - 1.
        For i As Integer = start To start + lenght - 1
            bit_mask = bit_mask Or (bitval << i)
        Next
        Return (Val And bit_mask) >> start
    End Function

#End Region

    ''' <summary>
    ''' Asks for a target .prm file and saves the parameters to it, opening in the last folder used
    ''' and remembering the chosen folder.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        Dim dlg As New SaveFileDialog
        With dlg
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath

            Dim current As Date = Now
            ' The default name holds the device type word as four hex digits, the slave address
            ' padded to three digits and the current date and time. For example, type &HD409 and
            ' address 7 give "Parameters_D409_ID007_" followed by ddMMyy_HHmmss.
            .FileName = "Parameters_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", current, current)

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If (PrmtrsSaveToPrm(dlg.FileName, MBVariable.MBWrRegBuf)) Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If
                ' The folder is stored whenever the dialog returns OK, even if the save failed.
                Dim fInfo As New FileInfo(dlg.FileName)
                My.Settings.CnfgPrmPath = fInfo.DirectoryName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the three header words, then 4096 configuration bytes, then a UInt32 checksum that is
    ''' the plain sum of all of them. Returns False after showing the error if the file cannot be
    ''' created or written.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim i, j, sum As Integer
        Dim Checksum As UInt32
        Dim fs As System.IO.FileStream = Nothing

        Try

            fs = New System.IO.FileStream(filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim binWriter As New System.IO.BinaryWriter(fs)

            sum = 0
            ' DevTypInfo entries go first, so PrmtrsLoadToPrm can read them back as UInt16 words
            ' in the same order.
            For i = 0 To 2
                sum += MBVariable.DevTypInfo(i)
                binWriter.Write(MBVariable.DevTypInfo(i))
            Next

            ' Each entry is added to sum and written in turn, so the checksum covers exactly what
            ' is in the file.
            For j = 0 To 4095
                sum += DK124_ConfigBuffer(j)
                binWriter.Write(DK124_ConfigBuffer(j))
            Next
            ' The largest possible sum (3 × 65535 + 4096 × 255) fits easily in Integer, and the
            ' mask leaves the value unchanged.
            Checksum = Convert.ToUInt32(sum And &HFFFFFFFF)
            binWriter.Write(Checksum)
            binWriter.Close()
            fs.Close()

        Catch ex As Exception
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads a .prm file into DK124_ConfigBuffer and refreshes the parameter controls. While the
    ''' dialog is open, the device, event and data-log buttons and the menu item are disabled, and
    ''' their previous states are restored afterwards.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        ' The Enabled states are captured before Set_ReadWriteButtons changes them, so they can be
        ' put back once the dialog closes.
        Dim rdFromButt As Boolean = Btn_RdFrmDev.Enabled
        Dim wrButton As Boolean = Btn_WrToDev.Enabled
        Dim wrToButt As Boolean = Btn_WrToFile.Enabled
        Dim evntReadBtn As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Dim evntWrBtn As Boolean = Btn_WriteEventsToFile.Enabled
        Dim dataLogRdBtn As Boolean = Btn_ReadDataLogFromDevice.Enabled
        Dim dataLogWrBtn As Boolean = Btn_WriteDataLogToFile.Enabled

        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False
        Btn_ReadDataLogFromDevice.Enabled = False
        Btn_WriteDataLogToFile.Enabled = False
        Set_ReadWriteButtons(frmGlobalMain_409Pro.ReadWriteButtonsState.AllDisable)

        Dim dlg As New OpenFileDialog
        With dlg
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim current As Date = Now

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only a file accepted by PrmtrsLoadToPrm updates the controls, marks the device
                ' as writeable and turns on saving to a file.
                If (PrmtrsLoadToPrm(dlg.FileName, DK124_ConfigBuffer)) Then
                    UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    wrToButt = True
                End If
                Dim fInfo As New FileInfo(dlg.FileName)
                My.Settings.CnfgPrmPath = fInfo.DirectoryName
            End If
        End With
        ' The load button is always re-enabled. The write-to-file button becomes enabled after a
        ' good load, and every other control gets back its earlier state.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = rdFromButt
        Btn_WrToDev.Enabled = wrButton
        Btn_WrToFile.Enabled = wrToButt
        Btn_ReadEventLogFromDevice.Enabled = evntReadBtn
        Btn_WriteEventsToFile.Enabled = evntWrBtn
        Btn_ReadDataLogFromDevice.Enabled = dataLogRdBtn
        Btn_WriteDataLogToFile.Enabled = dataLogWrBtn
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Reads a parameter file written by PrmtrsSaveToPrm and returns True only if the file is long
    ''' enough, its checksum matches and its first header word is &amp;HD409. On any failure it
    ''' shows a message, clears MBVariable.DevTypInfo and returns False.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim returnval As Boolean = False
        Dim i, j, Checksum, sum As Integer
        Dim UintReadVal As UInt16

        Dim fs As System.IO.FileStream = Nothing
        Try
            fs = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim binReader As New System.IO.BinaryReader(fs)
            sum = 0
            UintReadVal = 0
            Checksum = 0
            ' Files shorter than 4100 bytes are rejected before anything is read.
            If (fs.Length >= 4100) Then
                ' The header words go straight into MBVariable.DevTypInfo before validation, which
                ' is why every failure path clears that array again.
                For i = 0 To 2
                    UintReadVal = binReader.ReadUInt16
                    sum += UintReadVal
                    MBVariable.DevTypInfo(i) = UintReadVal
                Next

                ' DataBuf is filled before the checksum test, so after a rejected file it holds
                ' the file's bytes.
                For j = 0 To 4095
                    UintReadVal = binReader.ReadByte
                    sum += UintReadVal
                    DataBuf(j) = UintReadVal
                Next
                Dim fileChksum As UInt32
                Dim calcChkSum As UInt32
                fileChksum = binReader.ReadUInt32
                calcChkSum = Convert.ToUInt32(sum And &HFFFFFFFF)
                ' The checksum is recomputed from exactly the words and bytes just read, using the
                ' same sum as PrmtrsSaveToPrm.
                If (fileChksum = calcChkSum) And (MBVariable.DevTypInfo(0) = &HD409) Then
                    returnval = True
                Else
                    returnval = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                returnval = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            binReader.Close()
            fs.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
        Return returnval
    End Function

    ''' <summary>
    ''' Unchecks and disables every harmonics check box and its colour button except L1 and
    ''' Btn_SelectColor, which are left as they are.
    ''' </summary>
    Private Sub RemoveScopeCheckBox1()
        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False

        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False

        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False

        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False

    End Sub

    ''' <summary>
    ''' Like RemoveScopeCheckBox1, but L2 and Btn_SelectColor1 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox2()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L3.Checked = False
        Chk_Harmonics_L3.Enabled = False
        Btn_SelectColor2.Enabled = False

        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False

        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False

        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False

        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False

    End Sub
    ''' <summary>
    ''' Like RemoveScopeCheckBox1, but L3 and Btn_SelectColor2 are the pair left untouched.
    ''' </summary>
    Private Sub RemoveScopeCheckBox3()
        Chk_Harmonics_L1.Checked = False
        Chk_Harmonics_L1.Enabled = False
        Btn_SelectColor.Enabled = False

        Chk_Harmonics_L2.Checked = False
        Chk_Harmonics_L2.Enabled = False
        Btn_SelectColor1.Enabled = False

        Chk_Harmonics_U12.Checked = False
        Chk_Harmonics_U12.Enabled = False
        Btn_SelectColor3.Enabled = False

        Chk_Harmonics_U23.Checked = False
        Chk_Harmonics_U23.Enabled = False
        Btn_SelectColor4.Enabled = False

        Chk_Harmonics_U31.Checked = False
        Chk_Harmonics_U31.Enabled = False
        Btn_SelectColor5.Enabled = False

        Chk_Harmonics_I1.Checked = False
        Chk_Harmonics_I1.Enabled = False
        Btn_SelectColor6.Enabled = False

        Chk_Harmonics_I2.Checked = False
        Chk_Harmonics_I2.Enabled = False
        Btn_SelectColor7.Enabled = False

        Chk_Harmonics_I3.Checked = False
        Chk_Harmonics_I3.Enabled = False
        Btn_SelectColor8.Enabled = False

    End Sub

End Class
End Namespace
