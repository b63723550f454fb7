' Polls a measuring device over Modbus holding registers and shows the decoded values on this
' form, and it also keeps a small job scheduler and some bit and sign conversion helpers. Each
' Tmr_Scada tick runs ApplicationJobList, which calls the read methods for the listed jobs. Each
' read method clears the shared MBRdRegBuf, sets up the request with SetMBVars, calls
' Glb_ReadHoldingRegister, and only on a return of 1 decodes the registers into DK411_Measurments
' or DK411_Counters and then into labels or counter controls. Jobs enter JobList through AddJob,
' are flagged by RemoveJob, and are dropped at the end of a scheduler pass.
Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applikation reads measurement values
    ''' </summary>
    Private Sub Read_Measurments()
        ' Result of Glb_ReadHoldingRegister; only the value 1 leads to decoding, and any other
        ' value leaves the labels showing their previous text.
        Dim ret As Int32

        ' read mains measurement values
        If Not ParameterRead Then
            ' Parameter read from flash
            ReadFromDevice()
            ' Check if basic configuration read
            CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(74), DK124_ConfigBuffer(75))
            VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(76), DK124_ConfigBuffer(77))
            ' The product is formed in Long so that two large ratios cannot overflow Int32 before
            ' the division. For example, VoltTrfRatio 100 and CurrTrfRatio 25 give 2500 / 10 =
            ' 250. CInt then rounds the Double result to the nearest integer, with halves going to
            ' the even value.
            ActRatio = CInt(CLng(VoltTrfRatio) * CurrTrfRatio / 10)
            UpdateIOList()
        End If

        ' Clearing first means that any register this read does not fill shows up as zero rather
        ' than as a value left over from an earlier read of a different block.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(20480, 64, 5)
        ret = Glb_ReadHoldingRegister()
        If ret = 1 Then

            ' Each 32-bit quantity spans two registers, so offsets advance by 2. The second
            ' argument of Convert_CalcType is a running index from 0 to 26 that picks the display
            ' treatment for each value. CInt on the unsigned value throws OverflowException if it
            ' exceeds Int32.MaxValue.
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(CInt(DK411_Measurments.V_R_rms), 0)
            DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 2)
            Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(CInt(DK411_Measurments.V_S_rms), 1)
            DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 4)
            Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(CInt(DK411_Measurments.V_T_rms), 2)
            DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBRdRegBuf, 6)
            Lbl_Mains_Val_V_U12.Text = Convert_CalcType(CInt(DK411_Measurments.V_RS_rms), 3)
            DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBRdRegBuf, 8)
            Lbl_Mains_Val_V_U23.Text = Convert_CalcType(CInt(DK411_Measurments.V_ST_rms), 4)
            DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBRdRegBuf, 10)
            Lbl_Mains_Val_V_U31.Text = Convert_CalcType(CInt(DK411_Measurments.V_TR_rms), 5)
            DK411_Measurments.I_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 12)
            Lbl_Mains_Val_A_I1.Text = Convert_CalcType(CInt(DK411_Measurments.I_R_rms), 6)
            DK411_Measurments.I_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 14)
            Lbl_Mains_Val_A_I2.Text = Convert_CalcType(CInt(DK411_Measurments.I_S_rms), 7)
            DK411_Measurments.I_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 16)
            Lbl_Mains_Val_A_I3.Text = Convert_CalcType(CInt(DK411_Measurments.I_T_rms), 8)
            ' The neutral current is stored but has no label, so display index 9 is not used.
            ' Registers 20 and 21 are skipped before the power values that start at 22.
            DK411_Measurments.I_NM_rms = Convert_MBUshortToUint32(MBRdRegBuf, 18)

            ' Per-phase and total active power and all reactive and apparent values are decoded
            ' signed.
            DK411_Measurments.P_R = Convert_MBUshortToInt32(MBRdRegBuf, 22)
            Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(DK411_Measurments.P_R, 10)
            DK411_Measurments.P_S = Convert_MBUshortToInt32(MBRdRegBuf, 24)
            Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(DK411_Measurments.P_S, 11)
            DK411_Measurments.P_T = Convert_MBUshortToInt32(MBRdRegBuf, 26)
            Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(DK411_Measurments.P_T, 12)
            DK411_Measurments.MainTotalP = Convert_MBUshortToInt32(MBRdRegBuf, 28)
            Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(CInt(DK411_Measurments.MainTotalP), 13)
            DK411_Measurments.Q_R = Convert_MBUshortToInt32(MBRdRegBuf, 30)
            Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(CInt(DK411_Measurments.Q_R), 14)
            DK411_Measurments.Q_S = Convert_MBUshortToInt32(MBRdRegBuf, 32)
            Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(CInt(DK411_Measurments.Q_S), 15)
            DK411_Measurments.Q_T = Convert_MBUshortToInt32(MBRdRegBuf, 34)
            Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(CInt(DK411_Measurments.Q_T), 16)
            DK411_Measurments.MainTotalQ = Convert_MBUshortToInt32(MBRdRegBuf, 36)
            Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(CInt(DK411_Measurments.MainTotalQ), 17)
            DK411_Measurments.S_R = Convert_MBUshortToInt32(MBRdRegBuf, 38)
            Lbl_Mains_Val_kVA_V1.Text = Convert_CalcType(CInt(DK411_Measurments.S_R), 18)
            DK411_Measurments.S_S = Convert_MBUshortToInt32(MBRdRegBuf, 40)
            Lbl_Mains_Val_kVA_V2.Text = Convert_CalcType(CInt(DK411_Measurments.S_S), 19)
            DK411_Measurments.S_T = Convert_MBUshortToInt32(MBRdRegBuf, 42)
            Lbl_Mains_Val_kVA_V3.Text = Convert_CalcType(CInt(DK411_Measurments.S_T), 20)
            DK411_Measurments.MainTotalS = Convert_MBUshortToInt32(MBRdRegBuf, 44)
            Lbl_Mains_Val_kVA_Tot.Text = Convert_CalcType(CInt(DK411_Measurments.MainTotalS), 21)
            ' Power factors and frequency are single 16-bit registers, so from here the offsets
            ' step by 1, from 46 through 50.
            DK411_Measurments.CosR = Convert_MBUshortToInt16(MBRdRegBuf, 46)
            Lbl_Mains_Val_Pf_V1.Text = Convert_CalcType(DK411_Measurments.CosR, 22)
            DK411_Measurments.CosS = Convert_MBUshortToInt16(MBRdRegBuf, 47)
            Lbl_Mains_Val_Pf_V2.Text = Convert_CalcType(DK411_Measurments.CosS, 23)
            DK411_Measurments.CosT = Convert_MBUshortToInt16(MBRdRegBuf, 48)
            Lbl_Mains_Val_Pf_V3.Text = Convert_CalcType(DK411_Measurments.CosT, 24)
            DK411_Measurments.MainTotalCos = Convert_MBUshortToInt16(MBRdRegBuf, 49)
            Lbl_Mains_Val_Pf_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalCos, 25)
            DK411_Measurments.MainFreq = Convert_MBUshortToInt16(MBRdRegBuf, 50)
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)

        End If

    End Sub

    ''' <summary>
    ''' Read the alarms from coomunicaton module
    ''' </summary>
    Private Sub Read_Alarms()
        ' Alarms and warnings are read as two independent requests, so a failure of the first does
        ' not prevent the second from running and updating its label.
        Dim ret As Int32

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(21682, 2, 1)
        ret = Glb_ReadHoldingRegister()
        If ret = 1 Then
            Dim AlarmVal As UInt32

            ' The alarm state is a 32-bit value taken from the two registers starting at 21682,
            ' and Resolve_EventAlarm turns it into the label text.
            AlarmVal = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(AlarmVal)

        End If

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(21681, 1, 1)
        ret = Glb_ReadHoldingRegister()
        If ret = 1 Then
            Dim WarningVal As UInt16

            ' The warning is the single register at 21681, taken raw without any sign or scaling
            ' conversion.
            WarningVal = MBRdRegBuf(0)
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(WarningVal)

        End If

    End Sub

    ''' <summary>
    ''' Applikation reads counter values
    ''' </summary>
    Private Sub Read_Counters()
        Dim ret As Int32

        ' read Energy counter
        Const EnergyCntAddoffset As Int32 = 20480 - 8192
        ' The service block starts 40 above the energy block, at 12288 + 40 = 12328.
        Dim ServiceCntAddoffset As Int32 = 40
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Of the energy block, offsets 0 to 7 and 10 to 17 are decoded, while offsets 8, 9, 18 and
        ' 19 are not used. The first value uses the signed decoder and the others use the unsigned
        ' one.
        SetMBVars(EnergyCntAddoffset, 20, 1)
        ret = Glb_ReadHoldingRegister()
        If ret = 1 Then
            With DK411_Counters
                .kWh1_Import = Convert_MBUshortToInt32(MBRdRegBuf, 0)
                .kWh1_Export = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                .kVArh1_Inductive = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .kVArh1_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                .kWh2_Import = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .kWh2_Export = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                .kVArh2_Inductiv = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .kVArh2_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 16)
            End With
        End If

        ' read Service counter
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' The service block holds demand values at offsets 0 to 10, minimums at 12 to 40, and
        ' maximums at 42 to 70, each two registers wide.
        SetMBVars(EnergyCntAddoffset + ServiceCntAddoffset, 64, 2)
        ret = Glb_ReadHoldingRegister()
        If ret = 1 Then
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
            ' Controls are refreshed only when the service read succeeds, so energy values from a
            ' successful first read stay hidden if this second read fails.
            Update_CounterValues()
        End If

    End Sub

    ''' <summary>
    ''' Update countervalues to UserControls
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Update_CounterValues()
        ' Any exception stops the remaining assignments, so the later controls keep their earlier
        ' values. The handler's message box is behind the constant condition False and is never
        ' shown, so the error passes silently.
        Try
            ' The second argument selects the quantity type that Convert_CalcTypeWithType applies
            ' to the raw counter, such as energy, voltage, current, frequency, power or reactive
            ' power.
            UsrCnt_kWhImp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Import, MB411_CalcTypes.kWht)
            UsrCnt_kWhExp_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh1_Export, MB411_CalcTypes.kWht)
            UsrCnt_kVArhInd_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Inductive, MB411_CalcTypes.kVArht)
            UsrCnt_kVArhCap_1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh1_Capacitive, MB411_CalcTypes.kVArht)
            UsrCnt_kWhImp_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh2_Import, MB411_CalcTypes.kWht)
            UsrCnt_kWhExp_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kWh2_Export, MB411_CalcTypes.kWht)
            UsrCnt_kVArhInd_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh2_Inductiv, MB411_CalcTypes.kVArht)
            UsrCnt_kVArhCap_2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.kVArh2_Capacitive, MB411_CalcTypes.kVArht)
            '
            Usrcnt_Min_V1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V1, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_V2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V2, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_V3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V3, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_U12.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U12, MB411_CalcTypes.VOLTt)
            Usrcnt_Min_U23.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U23, MB411_CalcTypes.VOLTt)
            ' The Min_U32 field feeds the U31 control; the same pairing is used for the maximum
            ' further down.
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
            '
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
            '
            UsrCnt_Demand_I1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_I2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I2, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_I3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_I3, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_IAvg.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_Io, MB411_CalcTypes.CURRNTt)
            UsrCnt_Demand_kW.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_kW, MB411_CalcTypes.kWt)
            UsrCnt_Demand_kVAr.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Demand_kVAr, MB411_CalcTypes.kVArt)

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/Update_CounterValues() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Generate the IOStatusList for display and CANOpen bus
    ''' </summary>
    Private Sub UpdateIOList()

    End Sub

    ''' <summary>
    ''' Read IO digital inputs
    ''' </summary>
    Private Sub Read_IOStates()

    End Sub

    ''' <summary>
    ''' The timer is switched off while the jobs run, so a slow device read cannot let further ticks
    ''' pile up. Afterwards the state saved before the run is restored, which overwrites any change
    ''' that a job made to Tmr_Scada.Enabled. The SyncLock serialises this with other code that
    ''' locks timerAccessLock.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick

        SyncLock timerAccessLock
            Dim _enabled As Boolean
            _enabled = Tmr_Scada.Enabled
            Tmr_Scada.Enabled = False
            ' Application loop for reading from device
            ApplicationJobList()
            Tmr_Scada.Enabled = _enabled
        End SyncLock

    End Sub

    ''' <summary>
    ''' Application to do job list
    ''' </summary>
    Private Sub ApplicationJobList()
        ' Indexes are collected from the highest down, so removing them in that order keeps each
        ' remaining index pointing at the right entry.
        Dim deleteList As IList(Of Integer) = New List(Of Integer)

        ' Application loop for reading from device
        If JobList.Count > 0 Then
            ' First pass: every job without a remove flag runs once, in list order. ID 0 matches
            ' but does nothing.
            For Idx = 0 To JobList.Count - 1
                If JobList(Idx).RemoveFlag = False Then
                    ' Sequence how to process
                    Select Case JobList(Idx).ID
                        Case 0
                        Case Jobs.ReadScadaValues            ' Measurement values
                            Read_Measurments()
                            Read_Alarms()
                            Read_Counters()
                        Case Jobs.ReadScopeAndTHD
                            Read_Calculations()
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

            ' Count down the jobs and collect the finished ones
            For Idx = JobList.Count - 1 To 0 Step -1
                ' Second pass. A job that is not RunAlways and has RunCount 1 is removed after
                ' this run; for example, RunCount 3 runs on three passes, becoming 2, then 1, then
                ' being removed. A non-RunAlways job with RunCount 0 gives -1 here, so it falls to
                ' the decrement, is clamped to 0 and is kept. RunAlways jobs are only removed
                ' through the flag.
                If Not JobList(Idx).RunAlways And JobList(Idx).RunCount - 1 = 0 Then
                    deleteList.Add(Idx)
                ElseIf JobList(Idx).RemoveFlag Then
                    deleteList.Add(Idx)
                Else
                    ' The clamp keeps RunCount from going below zero for RunAlways jobs that run
                    ' forever.
                    JobList(Idx).RunCount = Math.Max(JobList(Idx).RunCount - 1, 0)
                End If
            Next

            For Each delIdx As Integer In deleteList
                JobList.RemoveAt(delIdx)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Remove Job ID only set the remove flag
    ''' </summary>
    ''' <param name="Job"></param>
    Private Sub RemoveJob(ByVal Job As Integer)

        ' Only the first entry with a matching ID is flagged. The job is not removed here; the
        ' next ApplicationJobList pass skips it and then deletes it, so removal is safe even
        ' during a pass.
        For Each job1 As JobToDo In JobList
            If job1.ID = Job Then
                job1.RemoveFlag = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Add a list of JobToDo to ApplicationLoop
    ''' </summary>
    ''' <param name="Job">Job ID</param>
    ''' <param name="runCount">How many time execite job ID</param>
    ''' <param name="runAlways">If True add always to list.. RunCount + 1</param>
    ''' <remarks>First check if job ID is in the list If yes, the update the values</remarks>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        ' When the job is already listed, the runCount and runAlways arguments are ignored, and
        ' the only effect is to cancel a pending removal. Keeping one entry per ID is what allows
        ' RemoveJob to stop at the first match.
        Dim fndJob As JobToDo

        ' First check if job is added for befor
        fndJob = Check_IsJobAddedBefore(Job)
        If IsNothing(fndJob) Then
            Dim job1 As New JobToDo
            job1.ID = Job
            job1.RunCount = runCount
            job1.RunAlways = runAlways
            ' Job is not in list... add them
            JobList.Add(job1)
        Else
            ' Job is alreday in list, does it have a remove flag
            If fndJob.RemoveFlag = True Then
                fndJob.RemoveFlag = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Check if Job is added to ApplicationList
    ''' </summary>
    ''' <param name="jobID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        ' Returns the first listed job with the given ID, or Nothing when the list is empty or has
        ' no such ID.
        Dim foundJob As JobToDo = Nothing

        If JobList.Count > 0 Then
            For Each job1 As JobToDo In JobList
                If job1.ID = jobID Then
                    foundJob = job1
                    Exit For
                End If
            Next
        End If

        Return foundJob

    End Function

    ''' <summary>
    ''' Dont_Wr clears low bits of the raw value before scaling: 1 clears one bit, 2 clears two, 3
    ''' clears three, 4 clears four, and any other value keeps the raw value. Dot_Pos divides by 10
    ''' raised to its value. For example, 1237 with Dont_Wr 2 becomes 1236, and with Dot_Pos 2 that
    ''' gives "12.36" followed by unit.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Int32, ByVal unit As String, ByVal Dot_Pos As Int32, ByVal Dont_Wr As Int32) As String
        Dim DotVal As Double
        Dim retStr As String
        Dim newValue As Int32

        Select Case Dont_Wr
            Case Is = 1
                ' The masks are Integer literals with the high bit set, so they act as negative
                ' values and keep the sign of Value. For example, -3 with mask &HFFFFFFFC gives
                ' -4.
                newValue = Value And &HFFFFFFFE
            Case Is = 2
                newValue = Value And &HFFFFFFFC
            Case Is = 3
                newValue = Value And &HFFFFFFF8
            Case Is = 4
                newValue = Value And &HFFFFFFF0
            Case Else
                newValue = Value
        End Select

        ' A Dot_Pos outside 0 to 4 leaves DotVal at 0, so the result is "0" followed by the unit.
        Select Case Dot_Pos
            Case Is = 0
                DotVal = newValue
            Case Is = 1
                DotVal = newValue / 10
            Case Is = 2
                DotVal = newValue / 100
            Case Is = 3
                DotVal = newValue / 1000
            Case Is = 4
                DotVal = newValue / 10000
        End Select

        ' Double.ToString uses the current culture, so the decimal separator depends on the
        ' machine's regional settings.
        retStr = DotVal.ToString & unit

        Return retStr

    End Function

    ''' <summary>
    ''' Lists the positions of the set bits in ascending order, packed at the start of a 32-slot
    ''' array, with unused slots holding 255. For example, &amp;H12 gives {1, 4, 255, ...}, and 0
    ''' gives all 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        Dim retArray(31) As Integer
        Dim idx As Integer

        For zz As Integer = 0 To 31
            retArray(zz) = 255
        Next

        idx = 0
        Dim encVal As UInt32 = 1
        For Ix As Integer = 0 To 31
            ' 1UI keeps the shift unsigned, so bit 31 is tested without a sign problem.
            encVal = 1UI << Ix
            If (val And encVal) > 0 Then
                retArray(idx) = Ix
                idx += 1
            End If
        Next

        Return retArray
    End Function

    ''' <summary>
    ''' Works the same way as the 32-bit version but with 16 slots; for example, &amp;H8001 gives
    ''' {0, 15, 255, ...}.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim retArray(15) As Integer
        Dim idx As Integer

        For zz As Integer = 0 To 15
            retArray(zz) = 255
        Next

        idx = 0
        Dim encVal As UInt16 = 1
        For Ix As Integer = 0 To 15
            encVal = 1 << Ix
            If (val And encVal) > 0 Then
                retArray(idx) = Ix
                idx += 1
            End If
        Next

        Return retArray
    End Function

    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when val is 0. For example, &amp;H18 gives
    ''' 3.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer
        Dim encVal As UInt32 = 1
        For Ix As Integer = 0 To 31
            encVal = 1UI << Ix
            If (val And encVal) > 0 Then
                Return Ix
            End If

        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reinterprets the 16 bits as a two's-complement value, so 65535 gives -1 and 32768 gives
    ''' -32768, while values up to 32767 stay unchanged.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim newVal As Int32

        If val > 32767 Then
            newVal = CInt(val) - 65536
        Else
            newVal = CInt(val)
        End If

        Return CType(newVal, Int16)
    End Function

    ''' <summary>
    ''' Packs byte pairs into MBWrRegBuf with the even byte as the low half and the odd byte as the
    ''' high half. For example, {&amp;H34, &amp;H12} gives &amp;H1234. An even length fills exactly
    ''' Length / 2 words.
    ''' </summary>
    Private Sub ConvBytesToInt(ByVal refByteArray As Byte())
        Try
            ' The bound is rounded by Convert.ToInt32, with halves going to the even value. With
            ' an odd length, the last byte is either ignored or, when the bound rounds up, the
            ' read past the end throws after the complete pairs have been stored, and the
            ' exception is swallowed.
            For zz As Integer = 0 To Convert.ToInt32(refByteArray.Length / 2D - 1)
                MBWrRegBuf(zz) = (Convert.ToUInt16(Convert.ToUInt16(refByteArray(zz * 2 + 1)) << 8) Or Convert.ToUInt16(refByteArray(zz * 2)))
            Next
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_411/ConvBytesToInt() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reinterprets the 32 bits as a two's-complement value; the subtraction is done in Long so
    ''' that it cannot overflow. For example, 4294967295 gives -1 and 2147483648 gives -2147483648.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim newVal As Int32

        If val > 2147483647 Then
            newVal = CInt(CLng(val) - 4294967296L)
        Else
            newVal = CInt(val)
        End If

        Return newVal
    End Function

End Class
End Namespace
