' A timer tick drives a list of jobs: on each tick every job not flagged for removal runs once, in
' list order, and then the list is counted down and pruned. The SCADA job reads three groups of
' holding registers: measurements, then alarm and warning words, then energy and min/max counters.
' It stores them in the DK411 structures and shows them on labels and counter controls. Every read
' follows the same order: clear the shared MBRdRegBuf, set up the request through SetMBVars, then
' call Glb_ReadHoldingRegister, where a result of 1 means the buffer holds fresh data. The helpers
' at the end turn raw registers, bytes and bit masks into numbers and display text.
Imports System.IO.Directory
Imports System.IO.Path
Imports System.Xml.XPath

Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

#Region "Definitions"

#Region "Variables"

#End Region

#End Region

#Region "Subs"

#Region "TimerTick"

    ''' <summary>
    ''' The timer is switched off while the jobs run so that a slow Modbus pass cannot be re-entered
    ''' by another tick, and timerAccessLock keeps other code that takes the same lock out
    ''' meanwhile. The saved state is put back afterwards, so any change a job makes to
    ''' Tmr_Scada.Enabled during the pass is overwritten.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick
        SyncLock timerAccessLock

            Dim tempEnableState As Boolean = Tmr_Scada.Enabled
            Tmr_Scada.Enabled = False


            ApplicationJobList()

            Tmr_Scada.Enabled = tempEnableState
        End SyncLock
    End Sub

#End Region

#Region "Modbus device functions"
#Region "Read"

    ''' <summary>
    ''' Reads the live measurement block and fills both DK411_Measurments and the mains labels.
    ''' While ParameterRead is False, each call first reads the device configuration and derives the
    ''' transformer ratios from it.
    ''' </summary>
    Private Sub Read_Measurments()

        Dim result As Integer
        If (ParameterRead = False) Then
            'Read device
            ReadFromDevice()
            'Find CT and VT ratio  
            CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(138), DK124_ConfigBuffer(139))
            VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(140), DK124_ConfigBuffer(141))
            ActRatio = (VoltTrfRatio * CurrTrfRatio) / 10
            UpdateIOList()
        End If

        'Read measurments (all types are made from 16bit or 32bit registers
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Holding Registers for measurements
        SetMBVars(20480, 64, 5)
        ' On any result other than 1, neither the structure nor the labels are touched, so they
        ' keep the values from the last good read.
        result = Glb_ReadHoldingRegister()
        If result = 1 Then
            With DK411_Measurments
                ' The values up to offset 44 span two 16-bit registers each, so offsets step by 2.
                ' The second argument to Convert_CalcType runs 0 to 26 in read order, and 9 goes
                ' unused because I_NM_rms at offset 18 gets no label. Offset 20 is not read.
                .V_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(.V_R_rms, 0)
                .V_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(.V_S_rms, 1)
                .V_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(.V_T_rms, 2)
                .V_RS_rms = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                Lbl_Mains_Val_V_U12.Text = Convert_CalcType(.V_RS_rms, 3)
                .V_ST_rms = Convert_MBUshortToUint32(MBRdRegBuf, 8)
                Lbl_Mains_Val_V_U23.Text = Convert_CalcType(.V_ST_rms, 4)
                .V_TR_rms = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                Lbl_Mains_Val_V_U31.Text = Convert_CalcType(.V_TR_rms, 5)
                .I_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                Lbl_Mains_Val_A_I1.Text = Convert_CalcType(.I_R_rms, 6)
                .I_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                Lbl_Mains_Val_A_I2.Text = Convert_CalcType(.I_S_rms, 7)
                .I_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 16)
                Lbl_Mains_Val_A_I3.Text = Convert_CalcType(.I_T_rms, 8)
                .I_NM_rms = Convert_MBUshortToUint32(MBRdRegBuf, 18)
                ' Power values from here on are converted as signed Int32, unlike the unsigned
                ' voltages and currents above, so negative register pairs display as negative
                ' numbers.
                .P_R = Convert_MBUshortToInt32(MBRdRegBuf, 22)
                Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(.P_R, 10)
                .P_S = Convert_MBUshortToInt32(MBRdRegBuf, 24)
                Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(.P_S, 11)
                .P_T = Convert_MBUshortToInt32(MBRdRegBuf, 26)
                Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(.P_T, 12)
                .MainTotalP = Convert_MBUshortToInt32(MBRdRegBuf, 28)
                Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(.MainTotalP, 13)
                .Q_R = Convert_MBUshortToInt32(MBRdRegBuf, 30)
                Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(.Q_R, 14)
                .Q_S = Convert_MBUshortToInt32(MBRdRegBuf, 32)
                Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(.Q_S, 15)
                .Q_T = Convert_MBUshortToInt32(MBRdRegBuf, 34)
                Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(.Q_T, 16)
                .MainTotalQ = Convert_MBUshortToInt32(MBRdRegBuf, 36)
                Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(.MainTotalQ, 17)
                .S_R = Convert_MBUshortToInt32(MBRdRegBuf, 38)
                Lbl_Mains_Val_kVA_V1.Text = Convert_CalcType(.S_R, 18)
                .S_S = Convert_MBUshortToInt32(MBRdRegBuf, 40)
                Lbl_Mains_Val_kVA_V2.Text = Convert_CalcType(.S_S, 19)
                .S_T = Convert_MBUshortToInt32(MBRdRegBuf, 42)
                Lbl_Mains_Val_kVA_V3.Text = Convert_CalcType(.S_T, 20)
                .MainTotalS = Convert_MBUshortToInt32(MBRdRegBuf, 44)
                Lbl_Mains_Val_kVA_Tot.Text = Convert_CalcType(.MainTotalS, 21)

                ' From offset 46 each value is a single 16-bit register, so the offsets step by 1
                ' through to the frequency at 50.
                .CosR = Convert_MBUshortToInt16(MBRdRegBuf, 46)
                Lbl_Mains_Val_Pf_V1.Text = Convert_CalcType(.CosR, 22)
                .CosS = Convert_MBUshortToInt16(MBRdRegBuf, 47)
                Lbl_Mains_Val_Pf_V2.Text = Convert_CalcType(.CosS, 23)
                .CosT = Convert_MBUshortToInt16(MBRdRegBuf, 48)
                Lbl_Mains_Val_Pf_V3.Text = Convert_CalcType(.CosT, 24)
                .MainTotalCos = Convert_MBUshortToInt16(MBRdRegBuf, 49)
                Lbl_Mains_Val_Pf_Tot.Text = Convert_CalcType(.MainTotalCos, 25)
                .MainFreq = Convert_MBUshortToInt16(MBRdRegBuf, 50)
                Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(.MainFreq, 26)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Reads the alarm word and the warning word as two separate requests. Each one updates its
    ''' label only if its own read returns 1, so a failed alarm read does not stop the warning read.
    ''' </summary>
    Private Sub Read_Alarms()

        Dim result As Integer
        Dim Event_Alarm As UInt32
        Dim Event_Warning As UInt16

        'Read event alarm and warning
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Holding Registers for alarm
        SetMBVars(21682, 2, 1)
        result = Glb_ReadHoldingRegister()
        If result = 1 Then
            ' The alarm is 32 bits taken from two registers starting at 21682. The warning at
            ' 21681 is a single register.
            Event_Alarm = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(Event_Alarm)
        End If
        
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Holding Registers for warning
        SetMBVars(21681, 1, 1)
        result = Glb_ReadHoldingRegister()
        If result = 1 Then
            Event_Warning = MBRdRegBuf(0)
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(Event_Warning)
        End If
    
    End Sub

    ''' <summary>
    ''' Reads the energy counters first, then the demand and min/max block. The counter controls are
    ''' refreshed only when the second read succeeds, so new energy values from the first read are
    ''' not shown if the second read fails.
    ''' </summary>
    Private Sub Read_Counters()

        '*** Energy Counters *****************************************
        Dim result As Integer
        Dim StartAddress As Integer = 40

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(12288, 20, 1)
        result = Glb_ReadHoldingRegister()
        If result = 1 Then
            With DK411_Counters
                ' Energy values sit in register pairs at offsets 0–7 and 10–17, and offsets 8–9
                ' are not read.
                .kWh1_Import = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .kWh1_Export = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .kVArh1_Inductive = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .kVArh1_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                .kWh2_Import = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .kWh2_Export = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                .kVArh2_Inductiv = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .kVArh2_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 16)
            End With
        End If

        '*** Max Min Counters *****************************************
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' The min/max block starts StartAddress registers after the energy block, at 12288 + 40 =
        ' 12328.
        SetMBVars(12288 + StartAddress, 64, 2)
        result = Glb_ReadHoldingRegister()
        If result = 1 Then
            With DK411_Counters
                .Demand_I = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .Demand_I2 = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .Demand_I3 = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .Demand_Io = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                .Demand_kW = Convert_MBUshortToUint32(MBRdRegBuf, 8)
                .Demand_kVAr = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .Min_V1 = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                .Min_V2 = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .Min_V3 = Convert_MBUshortToUint32(MBRdRegBuf, 16)
                .Min_U12 = Convert_MBUshortToUint32(MBRdRegBuf, 18)
                .Min_U23 = Convert_MBUshortToUint32(MBRdRegBuf, 20)
                .Min_U32 = Convert_MBUshortToUint32(MBRdRegBuf, 22)
                .Min_I1 = Convert_MBUshortToUint32(MBRdRegBuf, 24)
                .Min_I2 = Convert_MBUshortToUint32(MBRdRegBuf, 26)
                .Min_I3 = Convert_MBUshortToUint32(MBRdRegBuf, 28)
                .Min_Io = Convert_MBUshortToUint32(MBRdRegBuf, 30)
                .Min_Frq = Convert_MBUshortToUint32(MBRdRegBuf, 32)
                .Min_kW_Im = Convert_MBUshortToUint32(MBRdRegBuf, 34)
                .Min_kW_Ex = Convert_MBUshortToUint32(MBRdRegBuf, 36)
                .Min_kVAr_Ind = Convert_MBUshortToUint32(MBRdRegBuf, 38)
                .Min_kVAr_Cap = Convert_MBUshortToUint32(MBRdRegBuf, 40)
                .Max_V1 = Convert_MBUshortToUint32(MBRdRegBuf, 42)
                .Max_V2 = Convert_MBUshortToUint32(MBRdRegBuf, 44)
                .Max_V3 = Convert_MBUshortToUint32(MBRdRegBuf, 46)
                .Max_U12 = Convert_MBUshortToUint32(MBRdRegBuf, 48)
                .Max_U23 = Convert_MBUshortToUint32(MBRdRegBuf, 50)
                .Max_U32 = Convert_MBUshortToUint32(MBRdRegBuf, 52)
                .Max_I1 = Convert_MBUshortToUint32(MBRdRegBuf, 54)
                .Max_I2 = Convert_MBUshortToUint32(MBRdRegBuf, 56)
                .Max_I3 = Convert_MBUshortToUint32(MBRdRegBuf, 58)
                .Max_Io = Convert_MBUshortToUint32(MBRdRegBuf, 60)
                .Max_Frq = Convert_MBUshortToUint32(MBRdRegBuf, 62)
                .Max_kW_Im = Convert_MBUshortToUint32(MBRdRegBuf, 64)
                .Max_kW_Ex = Convert_MBUshortToUint32(MBRdRegBuf, 66)
                .Max_kVAr_Ind = Convert_MBUshortToUint32(MBRdRegBuf, 68)
                .Max_kVAr_Cap = Convert_MBUshortToUint32(MBRdRegBuf, 70)
            End With
            ' Runs only inside this success branch, so the controls show the last values that were
            ' read successfully.
            Update_CounterValues()
        End If
    End Sub
    ''' <summary>
    ''' Copies every DK411_Counters field to its counter control, scaled according to its
    ''' MB411_CalcTypes kind. Any exception is swallowed, which skips all the assignments after the
    ''' failing one and leaves those controls showing their old values.
    ''' </summary>
    Private Sub Update_CounterValues()
        Try
            UsrCnt_kWhImp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Import, MB411_CalcTypes.kWht)
            UsrCnt_kWhExp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Export, MB411_CalcTypes.kWht)
            UsrCnt_kVArhInd_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Inductive, MB411_CalcTypes.kVArht)
            UsrCnt_kVArhCap_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Capacitive, MB411_CalcTypes.kVArht)
            UsrCnt_kWhImp_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh2_Import, MB411_CalcTypes.kWht)
            UsrCnt_kWhExp_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh2_Export, MB411_CalcTypes.kWht)
            UsrCnt_kVArhInd_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh2_Inductiv, MB411_CalcTypes.kVArht)
            UsrCnt_kVArhCap_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh2_Capacitive, MB411_CalcTypes.kVArht)

            Usrcnt_Min_V1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V1, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_V2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V2, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_V3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V3, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_U12.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U12, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_U23.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U23, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_U31.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U32, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_I1, MB411_CalcTypes.CURRNTt)
            Usrcnt_Min_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_I2, MB411_CalcTypes.CURRNTt)
            Usrcnt_Min_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_I3, MB411_CalcTypes.CURRNTt)
            Usrcnt_Min_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_Io, MB411_CalcTypes.CURRNTt)
            Usrcnt_Min_Freq.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_Frq, MB411_CalcTypes.FREQt)
            Usrcnt_Min_kWhImp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kW_Im, MB411_CalcTypes.kWt)
            Usrcnt_Min_kWhExp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kW_Ex, MB411_CalcTypes.kWt)
            Usrcnt_Min_kVArInd.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kVAr_Ind, MB411_CalcTypes.kVArt)
            Usrcnt_Min_kVArCap.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_kVAr_Cap, MB411_CalcTypes.kVArt)

            Usrcnt_Max_V1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_V1, MB411_CalcTypes.VOLTt)
            Usrcnt_Max_V2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_V2, MB411_CalcTypes.VOLTt)
            Usrcnt_Max_V3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_V3, MB411_CalcTypes.VOLTt)
            Usrcnt_Max_U12.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_U12, MB411_CalcTypes.VOLTt)
            Usrcnt_Max_U23.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_U23, MB411_CalcTypes.VOLTt)
            Usrcnt_Max_U31.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_U32, MB411_CalcTypes.VOLTt)
            Usrcnt_Max_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_I1, MB411_CalcTypes.CURRNTt)
            Usrcnt_Max_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_I2, MB411_CalcTypes.CURRNTt)
            Usrcnt_Max_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_I3, MB411_CalcTypes.CURRNTt)
            Usrcnt_Max_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_Io, MB411_CalcTypes.CURRNTt)
            Usrcnt_Max_Freq.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_Frq, MB411_CalcTypes.FREQt)
            Usrcnt_Max_kWhImp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kW_Im, MB411_CalcTypes.kWt)
            Usrcnt_Max_kWhExp.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kW_Ex, MB411_CalcTypes.kWt)
            Usrcnt_Max_kVArInd.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kVAr_Ind, MB411_CalcTypes.kVArt)
            Usrcnt_Max_kVArCap.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Max_kVAr_Cap, MB411_CalcTypes.kVArt)

            UsrCnt_Demand_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I2, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I3, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_Io, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_kW.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_kW, MB411_CalcTypes.kWt)
            UsrCnt_Demand_kVAr.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_kVAr, MB411_CalcTypes.kVArt)

        Catch ex As Exception
        End Try
    End Sub
#End Region
#End Region

#Region "Read or write IO Modules"

#Region "Write"
    Private Sub UpdateIOList()

    End Sub
#End Region
#Region "Read"
    Private Sub Read_IOStates()

    End Sub
#End Region
#End Region

#Region "ApplicationJobList"
    ''' <summary>
    ''' Runs in two passes. The first runs each job whose RemoveFlag is False; an ID that matches no
    ''' Case does nothing but is still counted down. The second walks the list backwards to decide
    ''' which jobs to remove and to decrement the rest. For example, a job added with RunCount 3 and
    ''' RunAlways False runs on three ticks: the count goes 3 → 2 → 1, and the job is removed on the
    ''' third. A RunAlways job is removed only once it is flagged. A job with RunAlways False added
    ''' with RunCount 0 tests -1, never 0, so it stays in the list at 0.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim RemoveList As IList(Of Integer) = New List(Of Integer)

        If JobList.Count > 0 Then
            For n As Integer = 0 To JobList.Count - 1
                If JobList(n).RemoveFlag = False Then
                    Select Case JobList(n).ID
                        Case Jobs.ReadScopeAndTHD
                            Read_Calculations()
                        Case Jobs.ReadScadaValues
                            Read_Measurments()
                            Read_Alarms()
                            Read_Counters()
                        Case Jobs.ReadEvents
                            Read_EventsFromDevice()
                        Case Jobs.ReadIONamesUpdate
                            UpdateIOList()
                        Case Jobs.ReadFlashDataLog
                            Read_FlashDataLogFromDevice()
                        Case Jobs.WriteEvent
                            Write_EventToFile()
                        Case Jobs.WriteFlashDataLog
                            Write_FlashDataLogToFile()
                    End Select
                End If
            Next

            'Opppdatere kjørenummeret og fjerne jobber
            For n As Integer = JobList.Count - 1 To 0 Step -1
                ' The test for a finished count comes before the flag check, so a non-RunAlways
                ' job at RunCount 1 is removed whether or not it is flagged.
                If JobList(n).RunAlways = False And JobList(n).RunCount - 1 = 0 Then
                    RemoveList.Add(n)
                Else
                    If JobList(n).RemoveFlag = True Then
                        RemoveList.Add(n)
                    Else
                        ' Math.Max keeps RunAlways jobs from counting below 0.
                        JobList(n).RunCount = Math.Max(JobList(n).RunCount - 1, 0)
                    End If
                End If
            Next
            'Fjerne alle jobber som kuns skulle være kjøre ett antall ganger.
            For Each JobIndx As Integer In RemoveList
                ' RemoveList was filled from the highest index down, so removing in that order
                ' never shifts an index that is still waiting to be removed.
                JobList.RemoveAt(JobIndx)
            Next
        End If
    End Sub
#Region "JOB"
    ''' <summary>
    ''' Only flags the first job with a matching ID. The job is skipped in the run pass and removed
    ''' in the cleanup pass of the next tick, and an ID that is not in the list is ignored.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        For Each it As JobToDo In JobList
            If it.ID = Job Then
                it.RemoveFlag = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' A new ID is appended with the given count and mode. If the ID is already listed, only its
    ''' RemoveFlag is cleared, which cancels a pending RemoveJob; the existing RunCount and
    ''' RunAlways are kept, and the runCount and runAlways passed in are ignored.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim jobToADd As JobToDo = Check_IsJobAddedBefore(Job)
        If IsNothing(jobToADd) Then
            jobToADd = New JobToDo
            jobToADd.ID = Job
            jobToADd.RunCount = runCount
            jobToADd.RunAlways = runAlways
            JobList.Add(jobToADd)
        Else
            If jobToADd.RemoveFlag = True Then
                jobToADd.RemoveFlag = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' A linear search that returns the first job with the ID, or Nothing if none has it.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        Dim jobToSearch As JobToDo

        If JobList.Count > 0 Then
            For Each jobToSearch In JobList
                If jobToSearch.ID = jobID Then
                    Return jobToSearch
                End If
            Next
        End If
        Return Nothing
    End Function
#End Region
#End Region

#Region "Sub functions"
#Region "CalcFunctions"

    ''' <summary>
    ''' Dont_Wr 1–4 clears the lowest 1–4 bits of the raw value, and Dot_Pos 0–4 divides by 10 to
    ''' that power. For example, Value 12347 with Dont_Wr 2 becomes 12344, and Dot_Pos 2 gives
    ''' 123.44, which is returned with the unit appended. A Dot_Pos outside 0–4 leaves tempValue at
    ''' 0. ToString uses the current culture, so the decimal separator follows the system settings.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Integer, ByVal unit As String, ByVal Dot_Pos As Integer, ByVal Dont_Wr As Integer) As String
        Dim retval As String
        Dim tempValue As Double
        Dim tempInteger As Integer
        Select Case Dont_Wr
            Case 1
                tempInteger = Value And &HFFFFFFFE
            Case 2
                tempInteger = Value And &HFFFFFFFC
            Case 3
                tempInteger = Value And &HFFFFFFF8
            Case 4
                tempInteger = Value And &HFFFFFFF0
            Case Else
                tempInteger = Value
        End Select
        Select Case Dot_Pos
            Case 0
                tempValue = tempInteger
            Case 1
                tempValue = tempInteger / 10
            Case 2
                tempValue = tempInteger / 100
            Case 3
                tempValue = tempInteger / 1000
            Case 4
                tempValue = tempInteger / 10000
        End Select
        retval = tempValue.ToString + unit
        Return retval
    End Function

    ''' <summary>
    ''' Lists the positions of the set bits in ascending order, packed at the front of a 32-entry
    ''' array, and fills the unused slots with &amp;HFF. For example, &amp;H12 gives {1, 4, 255, …},
    ''' and 0 gives all 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInteger) As Integer()
        Dim AlarmIndexNr(31) As Integer
        Dim Testbit As UInteger
        Dim BitmapIndex As Integer
        For n As Integer = 0 To 31
            AlarmIndexNr(n) = &HFF
        Next
        BitmapIndex = 0
        Testbit = 1
        For n As Integer = 0 To 31
            Testbit = 1UI << n
            If (val And Testbit) > 0 Then
                AlarmIndexNr(BitmapIndex) = n
                BitmapIndex = BitmapIndex + 1
            End If
        Next

        Return AlarmIndexNr
    End Function
    ''' <summary>
    ''' The 16-bit form works the same way with 16 slots. Each 1 &lt;&lt; n is an Integer that fits
    ''' UInt16 for n up to 15.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim AlarmIndexNr(15) As Integer
        Dim Testbit As UInt16
        Dim BitmapIndex As Integer

        For n As Integer = 0 To 15
            AlarmIndexNr(n) = &HFF
        Next
        BitmapIndex = 0
        Testbit = 1
        For n As Integer = 0 To 15
            Testbit = 1 << n
            If (val And Testbit) > 0 Then
                AlarmIndexNr(BitmapIndex) = n
                BitmapIndex = BitmapIndex + 1
            End If
        Next

        Return AlarmIndexNr
    End Function
    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when no bit is set. For example, 8 gives 3
    ''' and 12 also gives 2.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInteger) As Integer
        Dim bitpos As UInteger = 1
        For n As Integer = 0 To 31
            bitpos = 1UI << n
            If (val And bitpos) > 0 Then
                Return n
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reads the 16 bits as two's complement: 65535 becomes -1, 32768 becomes -32768, and values up
    ''' to 32767 pass through unchanged.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim retval As Integer
        If (val > 32767) Then
            retval = (val - 65536)
        Else
            retval = val
        End If
        Return CType(retval, Int16)
    End Function

    ''' <summary>
    ''' Reads the 32 bits as two's complement. The subtraction is done in Long, so 4294967295
    ''' becomes -1 without overflowing.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInteger) As Int32
        Dim retval As Integer
        If (val > 2147483647) Then
            retval = CInt(val - 4294967296L)
        Else
            retval = val
        End If
        Return CType(retval, Int32)
    End Function

    ''' <summary>
    ''' val1 is the low byte and val2 the high byte, so (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Return CType((CUShort(val2) << 8) Or val1, UInt16)
    End Function
    ''' <summary>
    ''' Combines two bytes in the same low-then-high order, as an Integer. This is the order used
    ''' for the configuration ratios.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Integer
        Return (CInt(val2) << 8) Or val1
    End Function

    ''' <summary>
    ''' Keeps only the lower 16 bits, low byte first, and higher bits are dropped. For example,
    ''' &amp;H1234 gives {&amp;H34, &amp;H12}, and &amp;H12345 gives the same pair as &amp;H2345.
    ''' </summary>
    Private Function IntToByte(ByVal val As Int32) As Byte()
        Dim retval(1) As Byte
        retval(0) = Convert.ToByte(val And &HFF)
        retval(1) = Convert.ToByte((val >> 8) And &HFF)
        Return retval
    End Function

    ''' <summary>
    ''' Splits a 16-bit value into two bytes, low byte first, matching what BytesToUshort expects
    ''' when it puts them back together.
    ''' </summary>
    Private Function UShortToByte(ByVal val As UInt16) As Byte()
        Dim retVal(1) As Byte

        Try
            retVal(0) = Convert.ToByte(val And &HFF)
            retVal(1) = Convert.ToByte((val >> 8) And &HFF)
        Catch ex As Exception
        End Try
        Return retVal
    End Function
#End Region
#End Region

#End Region

#Region "Functions"


#End Region

End Class
End Namespace
