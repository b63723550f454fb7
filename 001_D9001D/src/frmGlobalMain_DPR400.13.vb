' Polls a device over Modbus holding-register reads, shows the results on the form, and saves or
' loads parameter files. A timer tick pauses itself and walks a shared job list: job 1 reads
' measurements, alarms and counters, job 3 reads events and job 6 writes events to a file. Jobs
' leave the list when their run count is used up or when they are flagged for removal. Each read
' clears the shared MBRdRegBuf, sets the start address with SetMBVars and calls
' Glb_ReadHoldingRegister. Only when that returns 1 are pairs of 16-bit words, low word first,
' combined into 32-bit values that are stored in DK411_Measurments or DK411_Counters and formatted
' for the labels and counter controls. Parameter files are written from MBWrRegBuf as a header,
' data words and a trailing sum, and are read back into MBRdRegBuf before the GUI is refreshed.
Imports DK_MultiControls
Imports D9001D
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its Tick event drives all periodic device access through ApplicationJobList.
    ''' </summary>
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    ''' <summary>
    ''' These labels show per-phase and total active power, phase-to-neutral voltage and per-phase
    ''' and total reactive power. Read_Measurments refills them on each successful poll.
    ''' </summary>
    Friend WithEvents Lbl_Mains_Val_kW_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Reads one block of measurement registers and fans it out. Each value is decoded from its
    ''' word pair in MBRdRegBuf, stored in DK411_Measurments, and turned into label text by
    ''' Convert_CalcType using a row of the calc table.
    ''' </summary>
    Private Sub Read_Measurments()
        Dim tmpReadResult As Integer
        Dim RegisterOffset As Integer
        Try
            RegisterOffset = 20480
            getTrfRatio()
            ' The buffer is zeroed first, so any words this read does not fill show as zero
            ' instead of values left over from the previous read.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            ' The start address is 20480. The two byte arguments 24 and 4 are passed to SetMBVars
            ' exactly as written here.
            Call SetMBVars(CType(20480, UInt16), CType(0 + 1 * 24, Byte), CType(1 * 4, Byte))
            tmpReadResult = Glb_ReadHoldingRegister()
            ' When the read fails, no field or label is touched, so the screen keeps the values
            ' from the last good poll.
            If tmpReadResult = 1 Then '1 = Modbus Operation OK
                'Voltage Calculations
                DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                ' Each quantity takes two words. Buffer index n is the low word and n+1 is the
                ' high word, so index 0 covers words 0 and 1.
                Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms _
                                                      , Row_ModBusCalcTblIndex.V_R_Rms _
                                                       )

                DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms _
                                                       , Row_ModBusCalcTblIndex.V_S_Rms _
                                                       )

                DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms _
                                                       , Row_ModBusCalcTblIndex.V_T_Rms _
                                                       )

                ' Line-to-line voltages sit at indices 36 to 40 in the block. The phase currents
                ' at 6 to 12 and the second current set at 14 to 20 come between them.
                DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBRdRegBuf, 36)
                Lbl_Mains_Val_V_U12.Text = Convert_CalcType(DK411_Measurments.V_RS_rms _
                                                       , Row_ModBusCalcTblIndex.V_RS_Rms _
                                                       )

                DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBRdRegBuf, 38)
                Lbl_Mains_Val_V_U23.Text = Convert_CalcType(DK411_Measurments.V_ST_rms _
                                                       , Row_ModBusCalcTblIndex.V_ST_Rms _
                                                       )

                DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBRdRegBuf, 40)
                Lbl_Mains_Val_V_U31.Text = Convert_CalcType(DK411_Measurments.V_TR_rms _
                                                       , Row_ModBusCalcTblIndex.V_TR_Rms _
                                                       )
                'Current Calculations


                DK411_Measurments.I_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                Lbl_Mains_Val_A_I1.Text = Convert_CalcType(DK411_Measurments.I_R_rms _
                                                       , Row_ModBusCalcTblIndex.I_R_Rms _
                                                       )

                DK411_Measurments.I_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 8)
                Lbl_Mains_Val_A_I2.Text = Convert_CalcType(DK411_Measurments.I_S_rms _
                                                       , Row_ModBusCalcTblIndex.I_S_Rms _
                                                       )

                DK411_Measurments.I_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                Lbl_Mains_Val_A_I3.Text = Convert_CalcType(DK411_Measurments.I_T_rms _
                                                       , Row_ModBusCalcTblIndex.I_T_Rms _
                                                       )

                DK411_Measurments.I_NM_rms = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                Lbl_Mains_Val_A_NCur.Text = Convert_CalcType(DK411_Measurments.I_NM_rms _
                                                       , Row_ModBusCalcTblIndex.I_NM_Rms _
                                                       )

                DK411_Measurments.Is_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 16)
                ' The second current set reuses the calc-table rows of the first set (I_R_Rms,
                ' I_S_Rms, I_T_Rms, I_NM_Rms), so both sets are scaled and formatted the same way.
                Lbl_Mains_Val_A2_I1.Text = Convert_CalcType(DK411_Measurments.Is_R_rms _
                                                       , Row_ModBusCalcTblIndex.I_R_Rms _
                                                       )

                DK411_Measurments.Is_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 18)
                Lbl_Mains_Val_A2_I2.Text = Convert_CalcType(DK411_Measurments.Is_S_rms _
                                                       , Row_ModBusCalcTblIndex.I_S_Rms _
                                                       )

                DK411_Measurments.Is_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 20)
                Lbl_Mains_Val_A2_I3.Text = Convert_CalcType(DK411_Measurments.Is_T_rms _
                                                       , Row_ModBusCalcTblIndex.I_T_Rms _
                                                       )
                'Special Current Calculations
                DK411_Measurments.Is_NM_rms = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                Lbl_Mains_Val_A2_IN.Text = Convert_CalcType(DK411_Measurments.Is_NM_rms _
                                                       , Row_ModBusCalcTblIndex.I_NM_Rms _
                                                       )

                Dim unit As String
                unit = ""
                'Power Calculation
                DK411_Measurments.P_R = Convert_MBUshortToInt32(MBRdRegBuf, 42)
                ' Power, reactive power and the values below are decoded as signed 32-bit, so a
                ' negative reading such as exported power keeps its sign. Voltages and currents
                ' above are decoded as unsigned.
                Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(DK411_Measurments.P_R _
                                                       , Row_ModBusCalcTblIndex.P_R _
                                                       )
                DK411_Measurments.P_S = Convert_MBUshortToInt32(MBRdRegBuf, 44)
                Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(DK411_Measurments.P_S _
                                                       , Row_ModBusCalcTblIndex.P_S _
                                                       )
                DK411_Measurments.P_T = Convert_MBUshortToInt32(MBRdRegBuf, 46)
                Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(DK411_Measurments.P_T _
                                                       , Row_ModBusCalcTblIndex.P_T _
                                                       )
                DK411_Measurments.MainTotalP = Convert_MBUshortToInt32(MBRdRegBuf, 48)
                Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalP _
                                                       , Row_ModBusCalcTblIndex.MainTotalP _
                                                       )
                'Reactive Power Calculation
                DK411_Measurments.Q_R = Convert_MBUshortToInt32(MBRdRegBuf, 50)
                Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(DK411_Measurments.Q_R _
                                                       , Row_ModBusCalcTblIndex.Q_R _
                                                       )
                DK411_Measurments.Q_S = Convert_MBUshortToInt32(MBRdRegBuf, 52)
                Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(DK411_Measurments.Q_S _
                                                       , Row_ModBusCalcTblIndex.Q_S _
                                                       )
                DK411_Measurments.Q_T = Convert_MBUshortToInt32(MBRdRegBuf, 54)
                Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(DK411_Measurments.Q_T _
                                                       , Row_ModBusCalcTblIndex.Q_T _
                                                       )
                DK411_Measurments.MainTotalQ = Convert_MBUshortToInt32(MBRdRegBuf, 56)
                Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalQ _
                                                       , Row_ModBusCalcTblIndex.MainTotalQ _
                                                       )
                'Frequency Calculation
                DK411_Measurments.MainFreq = Convert_MBUshortToInt32(MBRdRegBuf, 70)
                ' The frequency is at index 70, which is the highest word pair this method reads.
                Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq _
                                                       , Row_ModBusCalcTblIndex.FreqA _
                                                       )

                ' T_32 has no calc-table row of its own and is formatted with the Q_R row.
                DK411_Measurments.T_32 = Convert_MBUshortToInt32(MBRdRegBuf, 26)
                Lbl_Mains_Val_QT32.Text = Convert_CalcType(DK411_Measurments.T_32 _
                                                       , Row_ModBusCalcTblIndex.Q_R _
                                                       )

                ' The sequence-component values at indices 22 to 34 are formatted with the I_R_Rms
                ' row for currents and the V_R_Rms row for voltages.
                DK411_Measurments.ZSQ_I = Convert_MBUshortToInt32(MBRdRegBuf, 30)
                Lbl_Mains_Val_ZSQ_IZ.Text = Convert_CalcType(DK411_Measurments.ZSQ_I _
                                                       , Row_ModBusCalcTblIndex.I_R_Rms _
                                                       )
                DK411_Measurments.ZSQ_V = Convert_MBUshortToInt32(MBRdRegBuf, 28)
                Lbl_Mains_Val_ZSQ_VZ.Text = Convert_CalcType(DK411_Measurments.ZSQ_V _
                                                       , Row_ModBusCalcTblIndex.V_R_Rms _
                                                       )
                DK411_Measurments.PSQ_I = Convert_MBUshortToInt32(MBRdRegBuf, 34)
                Lbl_Mains_Val_PSQ_IP.Text = Convert_CalcType(DK411_Measurments.PSQ_I _
                                                       , Row_ModBusCalcTblIndex.I_R_Rms _
                                                       )
                DK411_Measurments.PSQ_V = Convert_MBUshortToInt32(MBRdRegBuf, 32)
                Lbl_Mains_Val_PSQ_VP.Text = Convert_CalcType(DK411_Measurments.PSQ_V _
                                                       , Row_ModBusCalcTblIndex.V_R_Rms _
                                                       )
                DK411_Measurments.NSQ_I = Convert_MBUshortToInt32(MBRdRegBuf, 24)
                Lbl_Mains_Val_NSQ_IN.Text = Convert_CalcType(DK411_Measurments.NSQ_I _
                                                       , Row_ModBusCalcTblIndex.I_R_Rms _
                                                       )
                DK411_Measurments.NSQ_V = Convert_MBUshortToInt32(MBRdRegBuf, 22)
                Lbl_Mains_Val_NSQ_VN.Text = Convert_CalcType(DK411_Measurments.NSQ_V _
                                                       , Row_ModBusCalcTblIndex.V_R_Rms _
                                                       )

            End If
        Catch ex As Exception
            ' Result is set to False just before the test, so the message box branch does not run.
            Dim Result As Boolean = False
            If Result = True Then
                MessageBox.Show("frmGlobalMain_OG0201/Read_Measurments()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Drops the last two characters of str and parses the rest as a Double. At 1000 or more it
    ''' divides by 1000 and appends a fixed two-letter suffix; for example, "2500kW" becomes
    ''' "2.5mW". Below 1000 the input string is returned unchanged. Text shorter than two
    ''' characters, or text that does not parse, throws.
    ''' </summary>
    Private Function mega(ByVal str As String) As String
        Dim tmp_str1 As String = ""
        Dim value As Double = 0
        Dim ret_val As String = str
        tmp_str1 = str.Substring(0, str.Length - 2)
        value = CDbl(tmp_str1)
        If value >= 1000.0 Then
            value = value / 1000.0
            tmp_str1 = value & "mW"
            Return tmp_str1
        End If

        Return ret_val
    End Function

    ''' <summary>
    ''' Reads the alarm and warning bitmaps starting at register 20576 and turns each bitmap into
    ''' label text.
    ''' </summary>
    Private Sub Read_Alarms()
        Dim tmpReadResult As Integer
        Dim tmpRd_EventWarn As UInt32
        Dim tmpRd_EventAlarm As UInt32
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' SetMBVars gets start address 20576 and the byte arguments 8 and 1.
        Call SetMBVars(CType(20576, UInt16), CType(1 * 8, Byte), CType(1 * 1, Byte))
        tmpReadResult = Glb_ReadHoldingRegister()
        If tmpReadResult = 1 Then '1 = Modbus Operation OK
            ' The alarm bitmap is words 0 and 1 and the warning bitmap is words 4 and 5. Words 2
            ' and 3 are not used here.
            tmpRd_EventAlarm = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            tmpRd_EventWarn = Convert_MBUshortToUint32(MBRdRegBuf, 4)

            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(tmpRd_EventAlarm)
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(tmpRd_EventWarn)
        End If


    End Sub

    ''' <summary>
    ''' Reads the energy counters and the CB counter starting at register 12288 into DK411_Counters,
    ''' then refreshes the counter controls.
    ''' </summary>
    Private Sub Read_Counters()
        Dim tmpReadResult As Integer = 0

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        Call SetMBVars(CType(12288, UInt16), CType(1 * 20, Byte), CType(1 * 1, Byte))
        tmpReadResult = Glb_ReadHoldingRegister()
        If tmpReadResult = 1 Then '1 = Modbus Operation OK
            With DK411_Counters

                ' The five counters are consecutive unsigned 32-bit pairs at indices 0, 2, 4, 6
                ' and 8, which is ten words in all.
                .kWh1_Import = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .kWh1_Export = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .kVArh1_Inductive = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .kVArh1_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                .CB_Counter = Convert_MBUshortToUint32(MBRdRegBuf, 8)

            End With
        End If

        ' This runs even when the read failed, so the controls then show whatever DK411_Counters
        ' already held.
        Update_CounterValues()

    End Sub

    Private Sub Read_IOStates()
        Dim tmpReadResult As Integer = 0

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        Call SetMBVars(CType(20544, UInt16), CType(1 * 8, Byte), CType(1 * 1, Byte))
        tmpReadResult = Glb_ReadHoldingRegister()
        If tmpReadResult = 1 Then '1 = Modbus Operation OK

        End If

    End Sub

    ''' <summary>
    ''' The four energy counters are scaled through Convert_CalcTypeWithType with the kWht or kVArht
    ''' type. The CB counter is shown as its plain decimal integer.
    ''' </summary>
    Private Sub Update_CounterValues()
        UsrCnt_kWhImp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Import, MB411_CalcTypes.kWht)
        UsrCnt_kWhExp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Export, MB411_CalcTypes.kWht)

        UsrCnt_kVArhInd_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Inductive, MB411_CalcTypes.kVArht)
        UsrCnt_kVArhCap_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Capacitive, MB411_CalcTypes.kVArht)

        ' CB_Counter gets no unit scaling because it is a count and not an energy value.
        UsrCnt_InputCounter2.CounterValue = DK411_Counters.CB_Counter.ToString

    End Sub

    ''' <summary>
    ''' The four Set handlers all pass 10 as the first argument and a consecutive second value,
    ''' 16392 to 16395, one for each counter (import kWh, export kWh, inductive kVArh, capacitive
    ''' kVArh).
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, 16392)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, 16393)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, 16394)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, 16395)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The timer is switched off while the jobs run, so a slow Modbus exchange cannot lead to
    ''' another Tick starting the job list again mid-run. Afterwards it is set back to the state it
    ''' had on entry, so a timer that was already stopped stays stopped.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick
        Dim state As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        ApplicationJobList()
        Tmr_Scada.Enabled = state
    End Sub

#Region "Job Process SubSection"

    ''' <summary>
    ''' Works in two passes over JobList: first it runs every job that is not flagged, then it
    ''' updates run counts and collects the jobs to drop. IDs 1, 3 and 6 do work. IDs 2, 4 and any
    ''' other ID run nothing but are still counted down.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim RemoveList As IList(Of Integer) = New List(Of Integer)
        If JobList.Count > 0 Then
            ' A job flagged by RemoveJob is skipped here even though it is still in the list. It
            ' is removed in the second pass.
            For i = 0 To JobList.Count - 1
                If JobList(i).RemoveFlag = False Then
                    Select Case JobList(i).ID
                        Case 1 'Read_Measurments
                            Read_Measurments()
                            Read_Alarms()
                            Read_Counters()
                        Case 2
                        Case 3
                            Read_EventsFromDevice()
                        Case 4
                        Case 6
                            Write_EventToFile()
                        Case Else

                    End Select
                End If
            Next

            ' Example: AddJob(3, 2, False). On the first tick the job runs, 2-1 is not 0, so
            ' RunCount drops to 1. On the second tick it runs, 1-1 is 0, and it is removed, so it
            ' runs twice in total.
            For i = 0 To JobList.Count - 1
                ' RunAlways jobs also have RunCount decremented every tick, but they leave only
                ' when flagged. A non-always job added with a count of zero or less never reaches
                ' 1, so only RemoveJob ends it.
                If JobList(i).RunAlways = False And JobList(i).RunCount - 1 = 0 Then
                    RemoveList.Add(i)
                ElseIf JobList(i).RemoveFlag = True Then
                    RemoveList.Add(i)
                Else : JobList(i).RunCount -= 1
                End If
            Next
            ' Indices are removed from highest to lowest, so each RemoveAt leaves the lower
            ' indices still to be removed in place.
            For k = RemoveList.Count - 1 To 0 Step -1
                JobList.RemoveAt(RemoveList(k))

            Next


        End If
    End Sub

    ''' <summary>
    ''' Only flags the first job with this ID. The job keeps its slot until the next
    ''' ApplicationJobList pass removes it, and a missing ID is silently ignored.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        For Each TmpJob As JobToDo In JobList
            If TmpJob.ID = Job Then TmpJob.RemoveFlag = True : Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' There is at most one entry per ID. If the ID is already listed, only its remove flag is
    ''' cleared, and the given runCount and runAlways are ignored in favour of the existing values.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim tmpJob As JobToDo
        tmpJob = Check_IsJobAddedBefore(Job)
        If IsNothing(tmpJob) = True Then
            tmpJob = New JobToDo
            tmpJob.ID = Job
            tmpJob.RunCount = runCount
            tmpJob.RunAlways = runAlways
            JobList.Add(tmpJob)
        Else
            ' Clearing the flag brings back a job that was flagged but not yet swept, so RemoveJob
            ' followed by AddJob before the next tick cancels the removal.
            tmpJob.RemoveFlag = False
        End If

    End Sub

    ''' <summary>
    ''' Linear search that returns the first JobToDo with a matching ID, or Nothing when the list is
    ''' empty or has no match.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        Dim ret_val As JobToDo
        If JobList.Count > 0 Then
            For Each ret_val In JobList
                If ret_val.ID = jobID Then
                    Return ret_val
                End If
            Next
        End If
        Return Nothing
    End Function
#End Region

#Region "Converting SubSection"
    ''' <summary>
    ''' Masks the low bits of a raw register value, scales it by a decimal point position and
    ''' formats it with the unit.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Int32, _
                                                     ByVal unit As String, _
                                                     ByVal Dot_Pos As Integer, _
                                                     ByVal Dont_Wr As Integer, _
                                                     ByVal afterPointNumbers As Integer) As String
        Dim ret_val As String
        Dim Calc_Val As Double
        Dim masked_value As Integer
        ' Dont_Wr clears the lowest 1 to 4 bits of the value. For example, Value 1237 with Dont_Wr
        ' 2 gives 1237 And Not 3, which is 1236. Any other Dont_Wr keeps the value as it is.
        Select Case Dont_Wr
            Case 1 'Wr_Dont_Wr_1
                masked_value = Value And Not &H1
            Case 2 ' Wr_Dont_Wr_2
                masked_value = Value And Not &H3
            Case 3 'Wr_Dont_Wr_3
                masked_value = Value And Not &H7
            Case 4 'Wr_Dont_Wr_4
                masked_value = Value And Not &HF
            Case Else 'Wr_Dont_Write
                masked_value = Value
        End Select

        ' Dot_Pos divides by a power of ten; for example, 1236 with Dot_Pos 2 gives 12.36. A
        ' Dot_Pos outside 0 to 4 leaves Calc_Val at its default of zero.
        Select Case Dot_Pos
            Case 0 'Wrt_Dot_0
                Calc_Val = masked_value
            Case 1 'Wr_Dot_1
                Calc_Val = masked_value / 10
            Case 2 'Wr_Dot_2
                Calc_Val = masked_value / 100
            Case 3 'Wr_Dot_3
                Calc_Val = masked_value / 1000
            Case 4 'Wr_Dot_4
                Calc_Val = masked_value / 10000
        End Select

        'local changing for 4. Charater Display
        Dim str As String = ""
        Select Case afterPointNumbers
            Case 0
                str = Calc_Val.ToString & unit
            Case 1
                str = String.Format("{0:C1}", Calc_Val) & unit
            Case 2
                str = String.Format("{0:C2}", Calc_Val) & unit
            Case 3
                str = String.Format("{0:C3}", Calc_Val) & unit
            Case Else
                str = Calc_Val.ToString & unit
        End Select

        ret_val = str.Substring(0, str.Length - 1)

        Return ret_val
    End Function

    ''' <summary>
    ''' Returns 32 slots that start as 255, used as an "unused" marker. The positions of set bits
    ''' are packed from slot 0 in ascending order. Example: val 5 (bits 0 and 2) gives 0, 2, then
    ''' 255 in every remaining slot.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()

        Dim ret_val As Integer()
        ReDim ret_val(31)
        Dim tmpVal As UInt32
        Dim indx As Integer = 0
        For i = 0 To 31
            ret_val(indx) = 255
            indx += 1
        Next


        ' A zero bitmap returns all 255 without scanning the bits.
        If val = 0 Then
            Return ret_val
        End If
        indx = 0
        tmpVal = 1
        ' The scan covers bit positions 0 to 30.
        For i = 0 To 30
            tmpVal = 1UI << i
            If (val And tmpVal) > 0 Then
                ret_val(indx) = i
                indx += 1
            End If
        Next
        Return ret_val
    End Function

    ''' <summary>
    ''' This is the 16-bit form of the function above. It fills 16 slots with 255 and packs the
    ''' positions of bits 0 to 15 in ascending order; val 0 returns all 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()

        Dim ret_val As Integer()
        ReDim ret_val(15)
        Dim tmpVal As UInt16
        Dim indx As Integer = 0
        For i = 0 To 15
            ret_val(indx) = 255
            indx += 1
        Next


        indx = 0
        tmpVal = 1
        For i = 0 To 15
            tmpVal = 1 << i
            If CType(val And tmpVal, UInt16) > 0 Then
                ret_val(indx) = i
                indx += 1
            End If
        Next
        Return ret_val
    End Function

    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when no bit is set. Example: 12 (binary
    ''' 1100) gives 2.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer

        Dim tmpVal As UInt32
        tmpVal = 1
        For i = 0 To 31
            tmpVal = 1UI << i
            If (val And tmpVal) > 0 Then
                Return i
            End If
        Next
        Return -1
    End Function

    'UInt16 to Int16 (no bit value changing)
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim SVal As Integer
        ' Values above 32767 wrap into the negative range: 65535 gives -1 and 32768 gives -32768.
        If val > 32767 Then
            SVal = CInt(val) - 65536
            Return CType(SVal, Int16)
        Else
            Return CType(val, Int16)
        End If
    End Function

    'UInt32 to Int32 (no bit value changing)
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim SVal As Int32
        ' Values above 2147483647 are shifted down by 2^32, so 4294967295 gives -1.
        If val > 2147483647 Then
            SVal = val - 4294967296
            Return CType(SVal, Int32)
        Else
            Return CType(val, Int32)
        End If
    End Function

    'UInt16 from two UInt8 values
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim nVal As UInt16
        ' val2 is the high byte and val1 is the low byte. Example: val1 &H34 with val2 &H12 gives
        ' &H1234, which is 4660.
        nVal = (CType(val2, UInt16) << 8) Or val1
        Return nVal
    End Function

    ''' <summary>
    ''' Same byte order as BytesToUshort, but the result is Int32, so it always lies between 0 and
    ''' 65535.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim nVal As Int32
        nVal = (CInt(val2) << 8) Or CInt(val1)
        Return nVal
    End Function

    ''' <summary>
    ''' With "low", shifting the byte left 6 and then right 6 keeps only bits 0 and 1; for example,
    ''' &amp;B10110111 gives 3. With "high" the byte is shifted right by 2. Any other string returns
    ''' val unchanged.
    ''' </summary>
    Private Function get2BitFromByte(ByVal str As String, ByVal val As Byte) As Byte
        If str = "low" Then
            val = CType((CType(val, Byte) << 6), Byte) >> 6
        Else
            If str = "high" Then
                val = val >> 2
            End If
        End If
        Return val

    End Function

    ''' <summary>
    ''' Splits the low 16 bits into two bytes, low byte first. Example: 4660 (&amp;H1234) gives
    ''' &amp;H34, &amp;H12. Higher bits are dropped.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim byteArr(1) As Byte
        byteArr(0) = Convert.ToByte(val And &HFF)
        byteArr(1) = Convert.ToByte((val >> 8) And &HFF)
        Return byteArr
    End Function

    ''' <summary>
    ''' Returns the high byte of register indx when HL is positive, and the low byte otherwise.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        If HL > 0 Then
            Return ((CType(rdReg(indx), UInt16) >> 8) And &HFFUS)
        Else
            Return CType(rdReg(indx) And &HFFUS, Byte)

        End If
    End Function

    ''' <summary>
    ''' Register indx is the low word and indx+1 is the high word. Example: words &amp;H0001 and
    ''' &amp;H0002 give &amp;H00020001, which is 131073. indx+1 must be inside the array.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim tmpVal As UInt32
        Dim tmpVal1 As UInt32
        tmpVal = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmpVal1 = Convert.ToUInt32(rdReg(indx))
        Return tmpVal Or tmpVal1
    End Function

    ''' <summary>
    ''' Uses the same word order as Convert_MBUshortToUint32, then reads the result as two's
    ''' complement.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim tmpVal As UInt32
        Dim tmpVal1 As UInt32
        Dim tmp As UInt32
        tmpVal = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmpVal1 = Convert.ToUInt32(rdReg(indx))
        tmp = tmpVal Or tmpVal1
        ' The value is widened to Int64 before 2^32 is subtracted, so the step cannot overflow.
        ' Words &HFFFF and &HFFFF give -1.
        If tmp > 2147483647 Then

            Return CType(CType(tmp, Int64) - 4294967296, Int32)
        Else
            Return CType(tmp, Int32)
        End If

    End Function

    ''' <summary>
    ''' Reads a single register as signed 16-bit in an Integer. &amp;HFFFE gives -2.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Integer
        Dim tmpVal As UInt16
        tmpVal = rdReg(indx)
        If tmpVal > 32767 Then
            Return CInt(tmpVal) - 65536
        Else
            Return tmpVal
        End If

    End Function

    ''' <summary>
    ''' Builds a mask of lenght ones starting at bit start, then shifts the field down to bit 0.
    ''' Example: Val &amp;H6C, start 2, lenght 3 uses mask &amp;H1C, and the field is &amp;H0C
    ''' shifted right by 2, which is 3.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer)
        Dim mask As UInt32 = &H0UI
        Dim Set1 As UInt32 = &H1UI
        For i As Integer = start To (start + lenght) - 1
            mask = mask Or (Set1 << i)
        Next
        Return (Val And mask) >> start
    End Function

#End Region
    ''' <summary>
    ''' Before saving, the parameters are gathered from the GUI and converted to integers in this
    ''' order, so the file holds what the screen currently shows.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click

        ' The matrix conversion runs last, after the general parameter conversion.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        GetProcGUIComp()
        GetIEC104Comp()
        Call ConvertParametersToInt()
        Call ConvertMatrixParametersToInt16ForFile() 'Matrix 1,2 4 Word Array Convertion

        Dim q As DateTime
        Dim openPrmFDummy As New SaveFileDialog

        With openPrmFDummy
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            q = Now
            ' The default name joins the first device type word as four hex digits, the slave
            ' address as three digits, and the date and time as ddMMyy_HHmmss.
            .FileName = "Parameters_" & _
                         DevTypInfo(0).ToString("X4") & _
            "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & _
            String.Format("{0:ddMMyy}_{1:HHmmss}", q, q)
            If .ShowDialog = DialogResult.OK Then

                ' MBWrRegBuf is the buffer that gets written. A failed save has already shown its
                ' own message inside PrmtrsSaveToPrm.
                If PrmtrsSaveToPrm(.FileName, MBWrRegBuf) = True Then

                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If
                ' The folder is stored in settings whether or not the save succeeded, and the file
                ' dialog for loading then opens there.
                Dim path As New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = path.DirectoryName
            End If

        End With
    End Sub

    ''' <summary>
    ''' Saves DK601 parameters to PRM file
    ''' </summary>
    ''' <param name="filename">Name of PRM file.</param>
    ''' <returns>Returns True in case of OK | False if any Error. </returns>
    ''' <remarks>Saved file's format is DK411 format. So it is written as sequential. 
    ''' Has to be compitable to file write of Engineering Program.</remarks>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' The file layout is three DevTypInfo entries, then inputCount, outputCount and ledCount,
        ' four matrix enable table entries, every DataBuf word, and finally a UInt32 sum.
        ' BinaryWriter writes each value with the width of its declared type.
        Dim fstr As System.IO.FileStream = Nothing
        Try
            fstr = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            Dim bwrite As New System.IO.BinaryWriter(fstr)

            Dim variousData As Int32
            variousData = 0

            ' The sum includes the three device type entries, the three counts and every data
            ' word.
            For index = 0 To 2
                variousData += CInt(DevTypInfo(index))
                bwrite.Write(DevTypInfo(index))
            Next

            variousData += inputCount
            bwrite.Write(inputCount)

            variousData += outputCount
            bwrite.Write(outputCount)

            variousData += ledCount
            bwrite.Write(ledCount)

            ' The four matrix enable table entries are written but are not added to the sum.
            For index2 As Byte = 0 To 3
                bwrite.Write(Uint32ArrMatrixEnableDisableTable(index2))
            Next

            ' Data words are written in buffer order, so DataBuf's length decides how long the
            ' file is.
            For index = 0 To DataBuf.Length - 1
                variousData += DataBuf(index)
                bwrite.Write(DataBuf(index))
            Next

            ' The trailing sum is written last, after every value it covers.
            bwrite.Write(Convert.ToUInt32(variousData And &HFFFFFFFF))
            bwrite.Close()
            fstr.Close()

        Catch ex As Exception
            ' On any exception the stream is closed, and the error is shown and returned as False.
            ' The inner Try keeps an error during Close from hiding the original one.
            If fstr IsNot Nothing Then
                Try
                    fstr.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' All read and write buttons and the menu item are locked while the dialog and the load run.
    ''' Their previous states are saved first and restored at the end.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        ' The states are captured before Set_ReadWriteButtons disables everything, so a cancelled
        ' dialog puts the buttons back exactly as they were.
        Dim btnRdDevSts As Boolean = Btn_RdFrmDev.Enabled
        Dim btnWrDevSts As Boolean = Btn_WrToDev.Enabled
        Dim btnWrFileSts As Boolean = Btn_WrToFile.Enabled
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim qReadW As DateTime

        Dim openPrmFDummy As New OpenFileDialog

        With openPrmFDummy
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            qReadW = Now

            If .ShowDialog = DialogResult.OK Then
                ' The file is loaded into MBRdRegBuf and then spread out in the reverse order of
                ' saving: it is converted to bytes, pushed to the GUI, then the process settings
                ' and IEC104 settings are applied and the matrix is converted.
                If PrmtrsLoadToPrm(.FileName, MBRdRegBuf) = True Then
                    Call ConvertParametersToByte()
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    SetProcGUIComp()
                    SetIEC104()
                    ConvertMatrixParametersToIntForFile()
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    ' After a good load, writing to the device and to a file is allowed even if
                    ' those buttons were disabled before, because the restore below uses the
                    ' updated flags.
                    DeviceIsWriteable = True
                    btnWrDevSts = True
                    btnWrFileSts = True
                    BtnWriteMatrix.Enabled = True
                End If
                Dim path As New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = path.DirectoryName
            End If
        End With
        ' This restore runs on every path through the handler, including a cancelled dialog or a
        ' failed load.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = btnRdDevSts
        Btn_WrToDev.Enabled = btnWrDevSts
        Btn_WrToFile.Enabled = btnWrFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub


End Class
End Namespace
