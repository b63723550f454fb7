' Polls a power-metering device over Modbus, shows its readings on the form, and saves or loads
' its parameter set as a checksummed .prm file. A timer calls ApplicationJobList, which runs
' queued jobs by numeric ID; AddJob and RemoveJob manage that queue. The Read_* methods share the
' request settings and the read buffer in MBVariable, so each one clears the buffer, sets the
' start register and count, and reads it before the next request can reuse it. The Convert_*
' helpers turn raw 16-bit registers into bytes, signed values, bit indexes and scaled display
' strings. The save and load routines use a fixed layout: three device-type words, 4096
' configuration entries and a trailing 32-bit sum.
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Net.Mail

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

#Region "Read Internet Information"
    ''' <summary>
    ''' Reads four holding registers starting at 23502 and, when the result is 1, fills the four
    ''' address boxes from the first two registers. Any other result leaves the boxes unchanged.
    ''' </summary>
    Private Sub Read_NetworkIP()
        Try
            Dim IP(3) As Byte
            Dim Result As Integer
            ' The read buffer is shared by every request, so it is zeroed first; data left from an
            ' earlier request cannot then show up as address bytes.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            'Read Parameters
            MBVariable.SetMBVars(23502, 4, 1)
            Result = MBVariable.Glb_ReadHoldingRegister()
            If (Result = 1) Then
                'Network IP Address
                IP(0) = Convert_MBUshortToUint8(MBVariable.MBRdRegBuf, 1, 1)
                IP(1) = Convert_MBUshortToUint8(MBVariable.MBRdRegBuf, 1, 0)
                IP(2) = Convert_MBUshortToUint8(MBVariable.MBRdRegBuf, 0, 0)
                IP(3) = Convert_MBUshortToUint8(MBVariable.MBRdRegBuf, 0, 1)
                TextBox1.Text = IP(0)
                TextBox2.Text = IP(1)
                TextBox3.Text = IP(2)
                TextBox4.Text = IP(3)
            End If
        Catch ex As Exception
            ' The local flag is False, so the message box is skipped and the exception ends the
            ' method without notice; the boxes keep whatever they showed.
            Dim state As Boolean = False
            If (state = True) Then
                MessageBox.Show(ex.Message & vbNewLine & "frmGlobalMain_411\Read_NetworkIP()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads seven registers starting at &amp;H2000 but shows only words 4, 5 and 6 as hour, minute
    ''' and second. They appear as plain decimals, so 7 shows as "7", not "07".
    ''' </summary>
    Private Sub Read_RTC()
        Try
            Dim DT(6) As UShort
            Dim Result As Integer
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            'Read RTC
            MBVariable.SetMBVars(&H2000, 7, 1)
            Result = MBVariable.Glb_ReadHoldingRegister()
            If (Result = 1) Then
                Lbl_Time_Val_Hour.Text = MBVariable.MBRdRegBuf(4).ToString
                Lbl_Time_Val_Min.Text = MBVariable.MBRdRegBuf(5).ToString
                Lbl_Time_Val_Sec.Text = MBVariable.MBRdRegBuf(6).ToString
            End If
        Catch ex As Exception
            Dim state As Boolean = False
            If (state = True) Then
                MessageBox.Show(ex.Message & vbNewLine & "frmGlobalMain_411\Read_RTC()", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region
    
#Region "Counters"
    ''' <summary>
    ''' Reads nothing from the device and only formats what DK411_Counters already holds. Every call
    ''' passes no unit and no masking, so the displayed value depends only on Dot_Pos and the
    ''' decimals count. For example, a raw 12345 with 1 and 1 becomes "1234.5".
    ''' </summary>
    Private Sub Update_CounterValues()
        UsrCnt_kWhImp_1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kWh1_Import, "", 1, 0, 1)
        UsrCnt_kWhExp_1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kWh1_Export, "", 1, 0, 1)
        UsrCnt_kVArhInd_1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kVArh1_Inductive, "", 1, 0, 1)
        UsrCnt_kVArhCap_1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kVArh1_Capacitive, "", 1, 0, 1)
        UsrCnt_kWhImp_2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kWh2_Import, "", 1, 0, 1)
        UsrCnt_kWhExp_2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kWh2_Export, "", 1, 0, 1)
        UsrCnt_kVArhInd_2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kVArh2_Inductiv, "", 1, 0, 1)
        UsrCnt_kVArhCap_2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.kVArh2_Capacitive, "", 1, 0, 1)
        UsrCnt_Daily_kWh.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Daily_kWh, "", 1, 0, 1)
        UsrCnt_Daily_kVArInd.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Daily_kVArhI, "", 1, 0, 1)
        UsrCnt_Daily_kVArCap.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Daily_kVArhC, "", 1, 0, 1)
        ' Input counters are not divided (Dot_Pos 0) but are still given one decimal, so a raw 7
        ' shows as "7.0".
        UsrCnt_InputCounter1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.InputCounters(0), "", 0, 0, 1)
        UsrCnt_InputCounter2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.InputCounters(1), "", 0, 0, 1)

        '-----------------------------------------------------------------------------------
        Usrcnt_Min_V1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_V1, "", 1, 0, 1)
        Usrcnt_Min_V2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_V2, "", 1, 0, 1)
        Usrcnt_Min_V3.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_V3, "", 1, 0, 1)

        Usrcnt_Min_U12.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_U12, "", 1, 0, 1)
        Usrcnt_Min_U23.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_U23, "", 1, 0, 1)
        Usrcnt_Min_U31.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_U32, "", 1, 0, 1)

        Usrcnt_Min_I1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_I1, "", 1, 0, 1)
        Usrcnt_Min_I2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_I2, "", 1, 0, 1)
        Usrcnt_Min_I3.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_I3, "", 1, 0, 1)
        Usrcnt_Min_IAvg.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_Io, "", 1, 0, 1)

        ' Frequency uses two implied decimals and shows both, so a raw 5001 becomes "50.01".
        Usrcnt_Min_Freq.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_Frq, "", 2, 0, 2)
        Usrcnt_Min_kWhImp.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_kW_Im, "", 1, 0, 1)
        Usrcnt_Min_kWhExp.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_kW_Ex, "", 1, 0, 1)
        Usrcnt_Min_kVArInd.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_kVAr_Ind, "", 1, 0, 1)
        Usrcnt_Min_kVArCap.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Min_kVAr_Cap, "", 2, 0, 1)

        '-----------------------------------------------------------------------------------
        Usrcnt_Max_V1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_V1, "", 1, 0, 1)
        Usrcnt_Max_V2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_V2, "", 1, 0, 1)
        Usrcnt_Max_V3.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_V3, "", 1, 0, 1)

        Usrcnt_Max_U12.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_U12, "", 1, 0, 1)
        Usrcnt_Max_U23.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_U23, "", 1, 0, 1)
        Usrcnt_Max_U31.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_U32, "", 1, 0, 1)

        Usrcnt_Max_I1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_I1, "", 1, 0, 1)
        Usrcnt_Max_I2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_I2, "", 1, 0, 1)
        Usrcnt_Max_I3.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_I3, "", 1, 0, 1)
        Usrcnt_Max_IAvg.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_Io, "", 1, 0, 1)

        Usrcnt_Max_Freq.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_Frq, "", 2, 0, 2)
        Usrcnt_Max_kWhImp.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_kW_Im, "", 1, 0, 1)
        Usrcnt_Max_kWhExp.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_kW_Ex, "", 1, 0, 1)
        Usrcnt_Max_kVArInd.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_kVAr_Ind, "", 1, 0, 1)
        Usrcnt_Max_kVArCap.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Max_kVAr_Cap, "", 2, 0, 1)

        '-----------------------------------------------------------------------------------
        UsrCnt_Demand_I1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Demand_I, "", 1, 0, 1)
        UsrCnt_Demand_I2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Demand_I2, "", 1, 0, 1)
        UsrCnt_Demand_I3.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Demand_I3, "", 1, 0, 1)
        UsrCnt_Demand_IAvg.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Demand_Io, "", 1, 0, 1)
        UsrCnt_Demand_kW.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Demand_kW, "", 1, 0, 1)
        UsrCnt_Demand_kVAr.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.Demand_kVAr, "", 1, 0, 1)


    End Sub
#End Region

#Region "IO States"
    ''' <summary>
    ''' Each input's function code picks the label text. A code from 0 up to (but not including)
    ''' eDK411_FunctionSettings.General shows the user-defined name stored in the configuration
    ''' buffer at the input's name offset. A code from General up to the length of
    ''' str411_InputFunctions shows the fixed function name. Any higher code leaves the label
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateIOList()
        If (DK411_ConfigBuffer(BufferIndex.IN1_Fnc) > -1) And (DK411_ConfigBuffer(BufferIndex.IN1_Fnc) < eDK411_FunctionSettings.General) Then
            Lbl_Input_fnc_1.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, BufferIndex.IN1_UsrNam, ConstBufferLenght.Usr_Nam)
        ElseIf (DK411_ConfigBuffer(BufferIndex.IN1_Fnc) < str411_InputFunctions.Length) Then
            Lbl_Input_fnc_1.Text = str411_InputFunctions(DK411_ConfigBuffer(BufferIndex.IN1_Fnc))
        End If


        If (DK411_ConfigBuffer(BufferIndex.IN2_Fnc) > -1) And (DK411_ConfigBuffer(BufferIndex.IN2_Fnc) < eDK411_FunctionSettings.General) Then
            Lbl_Input_fnc_2.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, BufferIndex.IN2_UsrNam, ConstBufferLenght.Usr_Nam)
        ElseIf (DK411_ConfigBuffer(BufferIndex.IN2_Fnc) < str411_InputFunctions.Length) Then
            Lbl_Input_fnc_2.Text = str411_InputFunctions(DK411_ConfigBuffer(BufferIndex.IN2_Fnc))
        End If

        ' Output labels change only when the code is a valid index into str411_OutputFunctions;
        ' otherwise they keep their previous text.
        If (DK411_ConfigBuffer(BufferIndex.Out1_Fnc) > -1) And (DK411_ConfigBuffer(BufferIndex.Out1_Fnc) < str411_OutputFunctions.Length) Then
            Lbl_Output_fnc_1.Text = str411_OutputFunctions(DK411_ConfigBuffer(BufferIndex.Out1_Fnc))
        End If
        If (DK411_ConfigBuffer(BufferIndex.Out2_Fnc) > -1) And (DK411_ConfigBuffer(BufferIndex.Out2_Fnc) < str411_OutputFunctions.Length) Then
            Lbl_Output_fnc_2.Text = str411_OutputFunctions(DK411_ConfigBuffer(BufferIndex.Out2_Fnc))
        End If
    End Sub
    Private Sub Read_IOStates()
        Dim Result As Integer

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(&H5040, 8, 1)
        'Read Active Inputs and Active Outputs
        Result = MBVariable.Glb_ReadHoldingRegister()

        If (Result = 1) Then

        End If
    End Sub
#End Region



#Region "Job List"
    ''' <summary>
    ''' The timer is switched off while the jobs run, so no further Tick is raised while a job
    ''' blocks, for example on a device read or a message box. Afterwards the state captured on
    ''' entry is restored, which overwrites any change a job made to Tmr_Scada.Enabled.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(sender As Object, e As System.EventArgs) Handles Tmr_Scada.Tick
        Dim fstate As Boolean = False

        fstate = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        ApplicationJobList()

        Tmr_Scada.Enabled = fstate
    End Sub
    ''' <summary>
    ''' Runs one pass of the queue in two stages. The first loop executes every job whose RemoveFlag
    ''' is clear, in list order. The second loop then updates the run counts and collects the jobs
    ''' to drop. Jobs flagged by RemoveJob therefore never run again and leave the list at this
    ''' pass.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim RmvJobList As IList(Of Integer) = New List(Of Integer)

        If (JobList.Count > 0) Then

            For Idx As Integer = 0 To JobList.Count - 1 Step 1
                If (JobList.Item(Idx).RemoveFlag = False) Then
                    ' ID 1 polls measurements, alarms, counters, output flags, network address and
                    ' clock; ID 2 reads calculations; ID 3 reads events; ID 4 refreshes the IO
                    ' labels; ID 6 writes events to a file. ID 5 and unknown IDs do nothing, but
                    ' they still count down like any other job.
                    Select Case (JobList.Item(Idx).ID)
                        'Read All Measurements Values, Alarms, Counters, Acitve Inputs and Active Outputs
                        Case 2
                            Read_Calculations()
                        Case 1
                            Read_Measurments()
                            Read_Alarms()
                            Read_Counters()
                            Read_OutputFlags()
                            Read_NetworkIP()
                            Read_RTC()
                        Case 3
                            Read_EventsFromDevice()
                        Case 4
                            UpdateIOList()
                        Case 5

                        Case 6
                            Write_EventToFile()
                    End Select
                End If
            Next Idx

            ' A job that is not RunAlways is dropped on the pass where its RunCount is 1. For
            ' example, RunCount 3 runs on three ticks (3 to 2, 2 to 1, then removed). A count of 0
            ' or less never passes the test and keeps running while it goes more negative.
            ' RunAlways jobs are decremented too but are removed only through RemoveFlag.
            For Idx As Integer = JobList.Count - 1 To 0 Step -1
                If (JobList(Idx).RunAlways = False) And ((JobList(Idx).RunCount - 1) = 0) Then
                    RmvJobList.Add(Idx)
                Else
                    If (JobList(Idx).RemoveFlag = True) Then
                        RmvJobList.Add(Idx)
                    Else
                        JobList(Idx).RunCount -= 1
                    End If
                End If
            Next Idx

            ' Indexes were collected from the end of the list downward, so each RemoveAt takes out
            ' a higher position first and leaves the lower indexes still to be removed valid.
            For Each ItmToRmv In RmvJobList
                JobList.RemoveAt(ItmToRmv)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only marks the first job with this ID; the next ApplicationJobList pass skips it and then
    ''' takes it out. An ID that is not queued is ignored.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        For Each OneJob As JobToDo In JobList
            If (OneJob.ID = Job) Then
                OneJob.RemoveFlag = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Keeps at most one job per ID. Re-adding an ID that is already queued only clears its
    ''' RemoveFlag, which revives a job marked by RemoveJob. The new runCount and runAlways are then
    ''' ignored, and the existing values stay.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim oJob = Check_IsJobAddedBefore(Job)

        If (oJob Is Nothing) Then
            Dim newJob As New JobToDo
            newJob.ID = Job
            newJob.RunCount = runCount
            newJob.RunAlways = runAlways
            JobList.Add(newJob)
        Else
            oJob.RemoveFlag = False
        End If

    End Sub
    ''' <summary>
    ''' Returns the first queued job with this ID, or Nothing when the list is empty or has no
    ''' match.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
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

#Region "Convert Functions"
    'Dot positions of Convert_CalcTypeWithArgs: the power of ten the raw value is divided by
    Private Const NoDots As Integer = 0
    Private Const OneDots As Integer = 1
    Private Const TwoDots As Integer = 2
    Private Const ThreeDots As Integer = 3
    Private Const FourDots As Integer = 4

    ''' <summary>
    ''' Turns a raw device integer into display text in three steps: optional clearing of low bits,
    ''' division by a power of ten, and fixed-decimal formatting with the unit appended. Dot_Pos
    ''' sets the divisor and afterPointNumbers sets how many decimals are printed; the two are
    ''' independent.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Long, ByVal unit As String, ByVal Dot_Pos As Integer, ByVal Dont_Wr As Integer, ByVal afterPointNumbers As Integer) As String


        Dim FPNum As Double
        Dim MskValint As Long
        Dim CnvrtStrng As String = ""
        ' Dont_Wr clears the lowest 1 to 4 bits of the value; any other value keeps it whole. For
        ' example, Dont_Wr 2 turns 1237 into 1236.
        Select Case (Dont_Wr)
            Case 1
                MskValint = Value And &HFFFFFFFE
            Case 2
                MskValint = Value And &HFFFFFFFC
            Case 3
                MskValint = Value And &HFFFFFFF8
            Case 4
                MskValint = Value And &HFFFFFFF0
            Case Else
                MskValint = Value
        End Select

        ' A Dot_Pos outside 0 to 4 leaves FPNum at 0, so the text becomes "0" (or "0.0" and so on)
        ' whatever the input was.
        Select Case (Dot_Pos)
            Case NoDots
                FPNum = MskValint
            Case OneDots
                FPNum = MskValint / 10
            Case TwoDots
                FPNum = MskValint / 100
            Case ThreeDots
                FPNum = MskValint / 1000
            Case FourDots
                FPNum = MskValint / 10000
        End Select
        ' The formats round to the requested decimals and use the current culture's decimal
        ' separator. A decimals count of 0 or above 3 falls back to the default ToString, which
        ' can print more digits.
        Select Case (afterPointNumbers)
            Case NoDots
                CnvrtStrng = FPNum.ToString() & unit
            Case OneDots
                CnvrtStrng = FPNum.ToString("0.0") & unit
            Case TwoDots
                CnvrtStrng = FPNum.ToString("0.00") & unit
            Case ThreeDots
                CnvrtStrng = FPNum.ToString("0.000") & unit
            Case Else
                CnvrtStrng = FPNum.ToString() & unit
        End Select
        Convert_CalcTypeWithArgs = CnvrtStrng
    End Function
    ''' <summary>
    ''' Lists the positions of the set bits, lowest first, in a 32-entry array and fills the unused
    ''' entries with &amp;HFF. For example, 10 (binary 1010) gives 1, 3, then thirty entries of 255;
    ''' 0 gives all 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInteger) As Integer()
        Dim cnt As Integer
        Dim ret(31) As Integer
        Dim Msk As UInteger
        For cnt = 0 To 31
            ret(cnt) = &HFF
        Next
        cnt = 0
        Msk = 1
        For indx = 0 To 31
            Msk = (&H1UI << indx)
            If ((val And Msk) > 0) Then
                ret(cnt) = indx
                cnt += 1
            End If
        Next
        Convert_BitmapIndexIntArray = ret
    End Function
    ''' <summary>
    ''' Works the same way for 16-bit values: set-bit positions lowest first, the rest of the 16
    ''' entries &amp;HFF.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UShort) As Integer()
        Dim cnt As Integer
        Dim ret(15) As Integer
        Dim Msk As UShort
        For cnt = 0 To 15
            ret(cnt) = &HFF
        Next
        cnt = 0
        Msk = 1
        For indx = 0 To 15
            Msk = (&H1 << indx)
            If ((val And Msk) > 0) Then
                ret(cnt) = indx
                cnt += 1
            End If
        Next
        Convert_BitmapIndexIntArray = ret
    End Function
    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when no bit is set. For example, 12
    ''' (binary 1100) gives 2.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInteger) As Integer
        Dim ret As Integer = -1
        Dim Msk As UInteger = 1
        For indx = 0 To 31
            Msk = (&H1UI << indx)
            If ((val And Msk) > 0) Then
                ret = indx
                GoTo xx
            End If
        Next
xx:
        Convert_BitmapIndex = ret
    End Function
    ''' <summary>
    ''' Reads the 16 bits as two's complement: values above 32767 wrap to negatives, so 65535 gives
    ''' -1 and 40000 gives -25536.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim retInt As Integer
        If (val > 32767) Then
            retInt = (val - CInt(65536))
        Else
            retInt = val
        End If
        Convert_Uint16ToInt16 = retInt
    End Function
    ''' <summary>
    ''' The 32-bit version of the same conversion: 4294967295 gives -1, and values up to 2147483647
    ''' pass through unchanged.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim retInt As Integer
        If (val > 2147483647) Then
            retInt = (val - CLng(4294967296))
        Else
            retInt = val
        End If
        Convert_Uint32ToInt32 = retInt
    End Function
    ''' <summary>
    ''' Little-endian join with val1 as the low byte: (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim ret As UInt16 = (CUShort(val2) << 8) Or (val1)
        BytesToUshort = ret

    End Function
    ''' <summary>
    ''' Same join as BytesToUshort, returned as a non-negative Integer from 0 to 65535.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Integer
        Dim ret As Integer = (CInt(val2) << 8) Or (val1)
        bytesToInt = ret
    End Function
    ''' <summary>
    ''' Splits the low 16 bits into low byte then high byte, so &amp;H1234 gives {&amp;H34,
    ''' &amp;H12}; higher bits are dropped.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim ret(1) As Byte
        ret(0) = Convert.ToByte((val) And &HFF)
        ret(1) = Convert.ToByte((val >> 8) And &HFF)
        IntToByte = ret
    End Function
    ''' <summary>
    ''' Returns the high byte of the register when HL is above 0 and the low byte otherwise. For
    ''' example, &amp;HABCD gives &amp;HAB or &amp;HCD.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        If HL > 0 Then
            Convert_MBUshortToUint8 = (rdReg(indx) >> 8) And &HFF
        Else
            Convert_MBUshortToUint8 = (rdReg(indx) And &HFF)
        End If

    End Function
    ''' <summary>
    ''' Registers hold the low word first: rdReg(indx) = 1 and rdReg(indx + 1) = 2 give
    ''' &amp;H00020001 = 131073. The array must have an element at indx + 1.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim HiU32 As UInt32
        Dim LoU32 As UInt32
        Dim UI32 As UInt32

        HiU32 = (Convert.ToUInt32(rdReg(indx + 1)) << 16)
        LoU32 = Convert.ToUInt32(rdReg(indx))
        UI32 = HiU32 Or LoU32
        Convert_MBUshortToUint32 = UI32
    End Function
    ''' <summary>
    ''' Builds the value in the same low-word-first order, then reads it as two's complement, so
    ''' words &amp;HFFFF and &amp;HFFFF give -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim HiU32 As UInt32
        Dim LoU32 As UInt32
        Dim UI32 As UInt32
        Dim Int32 As Int32

        HiU32 = (Convert.ToUInt32(rdReg(indx + 1)) << 16)
        LoU32 = Convert.ToUInt32(rdReg(indx))
        UI32 = HiU32 Or LoU32
        If (UI32 > 2147483647) Then
            Int32 = (UI32 - CLng(4294967296))
        Else
            Int32 = UI32
        End If
        Convert_MBUshortToInt32 = Int32
    End Function
    ''' <summary>
    ''' Converts one register to a signed 16-bit value but returns it as Integer; &amp;H8000 gives
    ''' -32768.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Integer
        Dim UI16 As UInt16
        Dim Int16 As Integer
        UI16 = rdReg(indx)
        If (UI16 > 32767) Then
            Int16 = (UI16 - CInt(65536))
        Else
            Int16 = UI16
        End If
        Convert_MBUshortToInt16 = Int16
    End Function
    ''' <summary>
    ''' Extracts a bit field of the given length starting at bit start. For example, Val = &amp;HF0,
    ''' start 4 and length 4 give 15; a length of 0 gives 0.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInteger, ByVal start As Integer, ByVal lenght As Integer)
        Dim mask As UInteger = 0
        Dim bit As UInteger = 1

        For cnt = start To start + lenght - 1
            mask = mask Or (bit << cnt)
        Next


        Get_MaskedValue = (Val And mask) >> start

    End Function


#End Region

#Region "Parameters File"
    ''' <summary>
    ''' Copies the values on the form into the configuration data before saving. The suggested file
    ''' name combines the device type in four hex digits, the slave address in three digits, and the
    ''' current date and time. For example, type &amp;HD411 and address 5 give
    ''' "Parameters_D411_ID005_" followed by the date and time.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(sender As Object, e As System.EventArgs) Handles Btn_WrToFile.Click
        UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        Dim DtNow As DateTime
        Dim SaveFileDlg As New SaveFileDialog
        Dim FlInf As FileInfo
        With SaveFileDlg
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            DtNow = Now
            .FileName = "Parameters_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", DtNow, DtNow)
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf) Then MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                FlInf = New FileInfo(.FileName)
                ' The chosen folder is remembered whenever the dialog returns OK, even if writing
                ' the file failed.
                My.Settings.CnfgPrmPath = FlInf.DirectoryName
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the three DevTypInfo words, all 4096 DK411_ConfigBuffer entries and a UInt32 sum of
    ''' everything written. The loader reads back three UInt16 words, 4096 single bytes and a
    ''' UInt32, so the element types written here decide whether the file loads. It returns True
    ''' only when nothing threw.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim BinWr As BinaryWriter
        Dim ChkSum As Integer
        Dim FlStrm As FileStream = Nothing
        Dim ChkSumU32 As UInteger
        Try
            FlStrm = New FileStream(filename, FileMode.Create, FileAccess.Write)
            BinWr = New BinaryWriter(FlStrm)
            ChkSum = 0
            For Idx As Integer = 0 To 2
                ChkSum += MBVariable.DevTypInfo(Idx)
                BinWr.Write(MBVariable.DevTypInfo(Idx))
            Next
            For Idx As Integer = 0 To 4095
                ChkSum += DK411_ConfigBuffer(Idx)
                BinWr.Write(DK411_ConfigBuffer(Idx))
            Next
            ' The running sum is kept as a 32-bit pattern, the same value the loader compares
            ' against.
            ChkSumU32 = Convert.ToUInt32(ChkSum And &HFFFFFFFF)
            BinWr.Write(ChkSumU32)
            BinWr.Close()
            FlStrm.Close()
        Catch ex As Exception
            ' Closing the stream releases the file. A file already created by FileMode.Create
            ' stays on disk, partly written.
            If FlStrm IsNot Nothing Then
                Try
                    FlStrm.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Disables the load button, the toolstrip item, the event-export button and the read/write
    ''' buttons while the dialog and the load run, then restores the states saved on entry. A
    ''' successful load also forces the write-to-file button on, since there is now data to save.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Dim WrEvntsSts As Boolean
        Dim WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Dim WrToFileSts As Boolean = Btn_WrToFile.Enabled
        WrEvntsSts = Btn_WriteEventsToFile.Enabled
        Btn_WriteEventsToFile.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim DtNow As DateTime
        Dim OpenFileDlg As New OpenFileDialog
        Dim FlInf As FileInfo
        With OpenFileDlg
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            DtNow = Now
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If PrmtrsLoadToPrm(.FileName, DK411_ConfigBuffer) Then
                    UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    ' These run only after the checksum and device type were accepted and the
                    ' buffer was filled, so the form never shows half-loaded data.
                    DeviceIsWriteable = True
                    WrToFileSts = True
                End If
                FlInf = New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = FlInf.DirectoryName
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_WriteEventsToFile.Enabled = WrEvntsSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Fills DataBuf from a .prm file and returns True only when the sum and device type match. On
    ''' a match, DevTypInfo is replaced and DataBuf entries 128 to 4095 are overwritten; entries 0
    ''' to 127 are summed but keep their current values.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim LoadOK As Boolean = False
        Dim BinRd As BinaryReader
        Dim ChkSum As Integer
        Dim RdCnt As Integer
        Dim RdVal As UShort
        Dim FlStrm As FileStream
        Dim FileChkSum As UInteger
        Dim CalcChkSum As UInteger
        Dim NewDevTyp(2) As UShort
        Dim NewBuf(4095) As Byte
        Try
            FlStrm = New FileStream(filename, FileMode.Open, FileAccess.Read)
            BinRd = New BinaryReader(FlStrm)
            ChkSum = 0
            RdVal = 0
            RdCnt = 0
            ' A complete file is 6 + 4096 + 4 = 4106 bytes. Files of 4100 to 4105 bytes pass this
            ' test and then hit the end of the stream, which ends up in the Catch and returns
            ' False.
            If FlStrm.Length >= 4100 Then
                For Idx As Integer = 0 To 2
                    RdVal = BinRd.ReadUInt16()
                    ChkSum += RdVal
                    NewDevTyp(Idx) = RdVal
                Next
                For Idx As Integer = 0 To 4095
                    ' Bytes 0 to 127 only feed the checksum; they are read so that the following
                    ' bytes line up with their indexes.
                    If Idx < 128 Then
                        RdVal = BinRd.ReadByte()
                        ChkSum += RdVal
                    Else
                        RdVal = BinRd.ReadByte()
                        ChkSum += RdVal
                        ' The bytes are held aside and copied into DataBuf only after the
                        ' checksum and device type are accepted.
                        NewBuf(Idx) = CByte(RdVal)
                    End If
                Next
                FileChkSum = BinRd.ReadUInt32()
                CalcChkSum = Convert.ToUInt32(ChkSum And &HFFFFFFFF)
                ' The file is accepted only if the sums match and the first device-type word is
                ' &HD411. On this failure the values read are discarded, and DevTypInfo and
                ' DataBuf keep their current values.
                If (FileChkSum = CalcChkSum) And (NewDevTyp(0) = &HD411) Then
                    LoadOK = True
                    For Idx As Integer = 0 To 2
                        MBVariable.DevTypInfo(Idx) = NewDevTyp(Idx)
                    Next
                    For Idx As Integer = 128 To 4095
                        DataBuf(Idx) = NewBuf(Idx)
                    Next
                Else
                    LoadOK = False
                    Array.Clear(NewDevTyp, 0, NewDevTyp.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                ' A file that is too short also clears the current DevTypInfo. This differs from
                ' the checksum failure above, which leaves it intact.
                LoadOK = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            BinRd.Close()
            FlStrm.Close()
        Catch ex As Exception
            ' Any read or open error is reported, clears DevTypInfo and returns False. DataBuf
            ' stays untouched because copying happens only after the checks.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            If FlStrm IsNot Nothing Then FlStrm.Close()
            Return False
        End Try
        Return LoadOK
    End Function
#End Region

    ''' <summary>
    ''' Asks for confirmation and shows success or failure according to the Boolean from
    ''' ResetCounters.
    ''' </summary>
    Private Sub Btn_ResetDemanValues_Click(sender As Object, e As System.EventArgs) Handles Btn_ResetDemanValues.Click
        If MessageBox.Show("This Action will reset Demand values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 86) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        My.Forms.AboutFrm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Clears the shared AllLoopEnable flag before disposing the form and ending the application.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

End Class
End Namespace
