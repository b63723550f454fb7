' Polls a metering device from a form timer and shows what it reads. Each tick runs a queue of
' numbered jobs, and job 1 reads the measurement, alarm, warning and counter registers into
' DK411_Measurments, DK411_Counters and the form's labels and counter controls. Every read uses
' the same shared state in the same order: clear MBRdRegBuf, configure the read with SetMBVars,
' call Glb_ReadHoldingRegister, and decode the buffer only when it returns 1. Jobs are added,
' flagged and expired through AddJob, RemoveJob and the bookkeeping at the end of
' ApplicationJobList. Small helpers shorten numbers for display, either by dropping trailing
' characters or by clearing low bits.
Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Drops the last caseValue characters of the number's text and parses what remains, so 12345
    ''' with caseValue 2 gives "123" and returns 123. An empty remainder returns 0. A lone "-"
    ''' returns the input unchanged, so -5 with caseValue 1 stays -5. A caseValue larger than the
    ''' text length makes Substring throw, and nothing here catches it.
    ''' </summary>
    Private Function funcDontWr(tmpValue As Double, caseValue As Integer) As Double
        ' Convert.ToString follows the current culture, so a decimal separator counts as one of
        ' the dropped characters: 12.5 with caseValue 2 leaves "12".
        Dim str As String = Convert.ToString(tmpValue)
        Dim indx As Integer = str.Length
        Dim tmpStrWrite As String
        tmpStrWrite = str.Substring(0, indx - caseValue)
        If tmpStrWrite = "" Then
            Return 0
        ElseIf tmpStrWrite = "-" Then
            Return tmpValue
        Else
            Return Convert.ToDouble(tmpStrWrite)
        End If
    End Function

    ''' <summary>
    ''' Works like funcDontWr but on text. "0" is kept as 0, and a caseValue longer than the text is
    ''' caught and returns 0. "-5" with caseValue 1 leaves "-", which gives 0 as well.
    ''' </summary>
    Private Function funcDontWrite(ByRef tmpValueString As String, caseValue As Integer) As Double
        Dim indx As Integer = tmpValueString.Length
        Dim tmpStrWrite As String
        Try
            If tmpValueString = "0" Then
                tmpStrWrite = "0"
            Else
                tmpStrWrite = tmpValueString.Substring(0, indx - caseValue)
            End If
        Catch ex As Exception
            tmpStrWrite = ""
        End Try

        If tmpStrWrite = "" Then
            Return 0
        ElseIf tmpStrWrite = "-" Then
            Return 0
        Else
            Return Convert.ToDouble(tmpStrWrite)
        End If
    End Function


    ''' <summary>
    ''' Reloads CurrTrfRatio and VoltTrfRatio only while ParameterRead is False, and this method
    ''' never sets that flag. It then reads one measurement block and fills DK411_Measurments and
    ''' the mains labels. The second argument of each Convert_CalcType call runs 0 to 27 in step
    ''' with the labels, so inserting a value means renumbering the calls after it.
    ''' </summary>
    Private Sub Read_Measurments()
        Dim RetVal As Integer
        Dim StartAddr As Integer = 20480

        If ParameterRead = False Then

            ReadFromDevice()

            ' Each ratio is built from a byte pair of DK124_ConfigBuffer, 278-279 and 280-281, and
            ' is read right after ReadFromDevice.
            CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(278), DK124_ConfigBuffer(279))
            VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(280), DK124_ConfigBuffer(281))

            ' The product is divided by 10 and CInt rounds halves to even. VoltTrfRatio 10 and
            ' CurrTrfRatio 45 give 450 / 10 = 45, while 5 and 5 give 2.5, which becomes 2.
            ActRatio = CInt((VoltTrfRatio * CurrTrfRatio) / 10)

            UpdateIOList()
        End If

        ' Clearing first means any words the read does not fill are zero, not left over from the
        ' previous read that used the same buffer.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(20480, 64, 1)
        RetVal = Glb_ReadHoldingRegister()

        ' Any other return value leaves DK411_Measurments and the labels as they were after the
        ' last good read.
        If RetVal = 1 Then
            'Yildiz connection
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)

            DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 2)
            Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, 1)

            DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 4)
            Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, 2)

            DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBRdRegBuf, 6)
            Lbl_Mains_Val_V_U12.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, 3)

            DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBRdRegBuf, 8)
            Lbl_Mains_Val_V_U23.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, 4)

            DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBRdRegBuf, 10)
            Lbl_Mains_Val_V_U31.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, 5)

            DK411_Measurments.I_R_rms = Convert_MBUshortToUint32(MBRdRegBuf, 12)
            Lbl_Mains_Val_A_I1.Text = Convert_CalcType(DK411_Measurments.I_R_rms, 6)

            DK411_Measurments.I_S_rms = Convert_MBUshortToUint32(MBRdRegBuf, 14)
            Lbl_Mains_Val_A_I2.Text = Convert_CalcType(DK411_Measurments.I_S_rms, 7)

            DK411_Measurments.I_T_rms = Convert_MBUshortToUint32(MBRdRegBuf, 16)
            Lbl_Mains_Val_A_I3.Text = Convert_CalcType(DK411_Measurments.I_T_rms, 8)

            DK411_Measurments.I_NM_rms = Convert_MBUshortToUint32(MBRdRegBuf, 18)
            Lbl_Mains_Val_A_NCur.Text = Convert_CalcType(DK411_Measurments.I_NM_rms, 9)

            'P
            DK411_Measurments.P_R = Convert_MBUshortToInt32(MBRdRegBuf, 20)
            Lbl_Mains_Val_kW_V1.Text = Convert_CalcType(DK411_Measurments.P_R, 10)

            DK411_Measurments.P_S = Convert_MBUshortToInt32(MBRdRegBuf, 22)
            Lbl_Mains_Val_kW_V2.Text = Convert_CalcType(DK411_Measurments.P_S, 11)

            DK411_Measurments.P_T = Convert_MBUshortToInt32(MBRdRegBuf, 24)
            Lbl_Mains_Val_kW_V3.Text = Convert_CalcType(DK411_Measurments.P_T, 12)

            DK411_Measurments.MainTotalP = Convert_MBUshortToInt32(MBRdRegBuf, 26)
            Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalP, 13)

            'Q
            DK411_Measurments.Q_R = Convert_MBUshortToInt32(MBRdRegBuf, 28)
            Lbl_Mains_Val_kVAr_V1.Text = Convert_CalcType(DK411_Measurments.Q_R, 14)

            DK411_Measurments.Q_S = Convert_MBUshortToInt32(MBRdRegBuf, 30)
            Lbl_Mains_Val_kVAr_V2.Text = Convert_CalcType(DK411_Measurments.Q_S, 15)

            DK411_Measurments.Q_T = Convert_MBUshortToInt32(MBRdRegBuf, 32)
            Lbl_Mains_Val_kVAr_V3.Text = Convert_CalcType(DK411_Measurments.Q_T, 16)

            DK411_Measurments.MainTotalQ = Convert_MBUshortToInt32(MBRdRegBuf, 34)
            Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalQ, 17)

            'S
            DK411_Measurments.S_R = Convert_MBUshortToInt32(MBRdRegBuf, 36)
            Lbl_Mains_Val_kVA_V1.Text = Convert_CalcType(DK411_Measurments.S_R, 18)

            DK411_Measurments.S_S = Convert_MBUshortToInt32(MBRdRegBuf, 38)
            Lbl_Mains_Val_kVA_V2.Text = Convert_CalcType(DK411_Measurments.S_S, 19)

            DK411_Measurments.S_T = Convert_MBUshortToInt32(MBRdRegBuf, 40)
            Lbl_Mains_Val_kVA_V3.Text = Convert_CalcType(DK411_Measurments.S_T, 20)

            DK411_Measurments.MainTotalS = Convert_MBUshortToInt32(MBRdRegBuf, 42)
            Lbl_Mains_Val_kVA_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalS, 21)

            'Cos
            DK411_Measurments.CosR = Convert_MBUshortToInt16(MBRdRegBuf, 44)
            Lbl_Mains_Val_Pf_V1.Text = Convert_CalcType(DK411_Measurments.CosR, 22)

            DK411_Measurments.CosS = Convert_MBUshortToInt16(MBRdRegBuf, 45)
            Lbl_Mains_Val_Pf_V2.Text = Convert_CalcType(DK411_Measurments.CosS, 23)

            DK411_Measurments.CosT = Convert_MBUshortToInt16(MBRdRegBuf, 46)
            Lbl_Mains_Val_Pf_V3.Text = Convert_CalcType(DK411_Measurments.CosT, 24)

            DK411_Measurments.MainTotalCos = Convert_MBUshortToInt16(MBRdRegBuf, 47)
            Lbl_Mains_Val_Pf_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalCos, 25)

            DK411_Measurments.MainFreq = Convert_MBUshortToInt16(MBRdRegBuf, 48)
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)

            DK411_Measurments.Temp = Convert_MBUshortToInt16(MBRdRegBuf, 49)
            ' Temp alone passes through UShortToShort before formatting; the other single-word
            ' values go straight to Convert_CalcType.
            Lbl_Mains_Val_C_Temp.Text = Convert_CalcType(UShortToShort(DK411_Measurments.Temp), 27)

        End If

    End Sub

    ''' <summary>
    ''' Reads the alarm word pair and the warning word pair from two fixed addresses and turns each
    ''' into label text. The two reads are independent, so a failed alarm read does not stop the
    ''' warning read. A failed read keeps that label's previous text.
    ''' </summary>
    Private Sub Read_Alarms()
        Dim RetVal As Integer
        Dim tempAlrm As UInt32
        Dim tempWrn As UInt32

        '--------------------------------
        'Alarms
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(23324, 2, 1)
        RetVal = Glb_ReadHoldingRegister()

        If RetVal = 1 Then
            ' Words 0 and 1 of MBRdRegBuf are combined into one UInt32 before Resolve_EventAlarm
            ' decodes it; the warning path below does the same.
            tempAlrm = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(tempAlrm)
        End If

        '--------------------------------
        'Warnings
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(23912, 2, 1)
        RetVal = Glb_ReadHoldingRegister()

        If RetVal = 1 Then
            tempWrn = Convert_MBUshortToUint32(MBRdRegBuf, 0)
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(tempWrn)
        End If

    End Sub

    ''' <summary>
    ''' Reads the counters in two blocks. The first is 48 words at 12288, holding energy, daily and
    ''' input counters. The second starts at 12288 + CntLen = 12460 and holds demand, minimum and
    ''' maximum values. Offsets 8-9 and 18-37 of the first block are not decoded.
    ''' </summary>
    Private Sub Read_Counters()
        Dim RetVal As Integer
        Dim CntLen As Integer

        CntLen = 172

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        SetMBVars(12288, 48, 1)
        RetVal = Glb_ReadHoldingRegister()

        If RetVal = 1 Then
            With DK411_Counters
                .kWh1_Import = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                .kWh1_Export = Convert_MBUshortToUint32(MBRdRegBuf, 2)

                .kVArh1_Inductive = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                .kVArh1_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 6)

                .kWh2_Import = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                .kWh2_Export = Convert_MBUshortToUint32(MBRdRegBuf, 12)

                .kVArh2_Inductiv = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                .kVArh2_Capacitive = Convert_MBUshortToUint32(MBRdRegBuf, 16)

                .Daily_kWh = Convert_MBUshortToUint32(MBRdRegBuf, 38)
                .Daily_kVArhI = Convert_MBUshortToUint32(MBRdRegBuf, 40)
                .Daily_kVArhC = Convert_MBUshortToUint32(MBRdRegBuf, 42)

                .InputCounters(0) = Convert_MBUshortToUint32(MBRdRegBuf, 44)
                .InputCounters(1) = Convert_MBUshortToUint32(MBRdRegBuf, 46)
            End With
        End If

        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' This read passes 2 as its last argument, where every other read in this file passes 1.
        SetMBVars(12288 + CntLen, 64, 2)
        RetVal = Glb_ReadHoldingRegister()

        If RetVal = 1 Then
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

            ' The display refreshes only when this second read succeeds. If only the first read
            ' fails, the controls show older energy values next to new demand and extreme values.
            ' If only the second fails, the newly stored energy values stay hidden until a later
            ' pass.
            Update_CounterValues()

        End If

    End Sub
    ''' <summary>
    ''' Copies every stored counter into its control, choosing the display format by quantity
    ''' through Convert_CalcTypeWithType. It reads only DK411_Counters, so it shows whatever the
    ''' last successful reads left there.
    ''' </summary>
    Private Sub Update_CounterValues()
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

        ' Input counters are shown raw: no unit, Dot_Pos 0 and Dont_Wr 0, so no bits are cleared
        ' and no decimal point is placed.
        UsrCnt_InputCounter1.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.InputCounters(0), "", 0, 0)
        UsrCnt_InputCounter2.CounterValue = Convert_CalcTypeWithArgs(DK411_Counters.InputCounters(1), "", 0, 0)

        Usrcnt_Min_V1.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V1, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_V2.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V2, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_V3.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_V3, Module_DKM_411.MB411_CalcTypes.VOLTt)

        Usrcnt_Min_U12.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U12, Module_DKM_411.MB411_CalcTypes.VOLTt)
        Usrcnt_Min_U23.CounterValue = Convert_CalcTypeWithType(DK411_Counters.Min_U23, Module_DKM_411.MB411_CalcTypes.VOLTt)
        ' The field named Min_U32 feeds the U31 control, and Max_U32 pairs with U31 the same way
        ' below.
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
    ''' The timer is disabled while the jobs run, so no further Tick is raised during a long pass.
    ''' Afterwards it returns to the state saved on entry, which also overrides any stop of
    ''' Tmr_Scada made by a job during the pass.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(sender As Object, e As EventArgs) Handles Tmr_Scada.Tick
        Dim tmpTmrEnabled As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        ApplicationJobList()

        Tmr_Scada.Enabled = tmpTmrEnabled
    End Sub

    ''' <summary>
    ''' Runs one pass over the job queue in three steps. First, each job without RemoveFlag is
    ''' executed by ID. Next, each job present when the pass began is expired, dropped if flagged,
    ''' or counted down. Last, the collected entries are removed. ID 5, and IDs with no case,
    ''' execute nothing but still go through the counting.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim RemoveJobList As IList(Of Integer) = New List(Of Integer)
        Dim i As Integer
        ' Case Is > 0 skips the whole pass, bookkeeping included, when the queue is empty.
        Select Case JobList.Count
            Case Is > 0
                ' Ran bounds the bookkeeping loop, so entries appended after the pass began keep
                ' their counts untouched.
                Dim Ran As Integer = JobList.Count
                ' The bound is fixed when the loop starts. A job added during this pass (also by a
                ' click taken while a job waits for the device) does not run now, and the pass below
                ' leaves it for the next tick.
                For i = 0 To JobList.Count - 1
                    If JobList(i).RemoveFlag = False Then
                        Select Case JobList(i).ID
                            Case 2
                                Read_Calculations()

                            Case 1
                                ' Job 1 runs the three reads in this order on each pass, and each
                                ' read reuses MBRdRegBuf after the previous one has decoded it.
                                Read_Measurments()
                                Read_Alarms()
                                Read_Counters()

                            Case 3
                                Read_EventsFromDevice()

                            Case 4
                                UpdateIOList()

                            Case 5
                                'Do nothing

                            Case 6
                                Write_EventToFile()

                        End Select
                    End If
                Next

                For i = 0 To Ran - 1
                    ' A job without RunAlways is removed on the pass where RunCount is 1. With
                    ' RunCount 3 it runs and drops to 2, runs and drops to 1, then runs and is
                    ' removed: three runs in total. A RunCount of 0 or less never matches, so such
                    ' a job keeps running until flagged. RunAlways jobs also count down but are
                    ' never removed by count.
                    If JobList(i).RunAlways = False And JobList(i).RunCount - 1 = 0 Then
                        RemoveJobList.Add(i)
                    Else
                        ' A flagged job was skipped in the run loop above and is dropped here
                        ' without running.
                        If JobList(i).RemoveFlag = True Then
                            RemoveJobList.Add(i)
                        Else
                            JobList(i).RunCount -= 1
                        End If
                    End If
                Next

                ' Indices were collected in ascending order, so removing from the last one
                ' backwards keeps the earlier indices pointing at the right entries.
                For i = RemoveJobList.Count - 1 To 0 Step -1
                    JobList.RemoveAt(RemoveJobList(i))
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Changes only the first matching entry's flag, not the list itself. ApplicationJobList skips
    ''' that entry and drops it during its next pass. An ID that is not queued is ignored.
    ''' </summary>
    Private Sub RemoveJob(Job As Integer)
        For Each lst As JobToDo In JobList
            If lst.ID = Job Then
                lst.RemoveFlag = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Keeps at most one entry per ID. If the ID is already queued, only its RemoveFlag is cleared,
    ''' so a pending removal is cancelled while RunCount and RunAlways stay as they were. AddJob(1,
    ''' 5, False) while job 1 has RunCount 2 leaves it at 2.
    ''' </summary>
    Private Sub AddJob(Job As Integer, runCount As Integer, runAlways As Boolean)
        Dim jTask As JobToDo = Check_IsJobAddedBefore(Job)

        If IsNothing(jTask) Then
            Dim JTsk As JobToDo = New JobToDo
            JTsk.ID = Job
            JTsk.RunCount = runCount
            JTsk.RunAlways = runAlways
            JobList.Add(JTsk)
        Else
            If jTask.RemoveFlag = True Then
                jTask.RemoveFlag = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the first entry with the given ID, or Nothing when none matches or the list is
    ''' empty.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(jobID As Integer) As JobToDo
        If JobList.Count > 0 Then
            For Each lst As JobToDo In JobList
                If lst.ID = jobID Then
                    Return lst
                End If
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Formats a raw integer in two steps. It first clears the lowest Dont_Wr bits, for Dont_Wr 1
    ''' to 4, then divides by 10 to the power Dot_Pos, for 0 to 4, and appends unit.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(Value As Int32, unit As String, Dot_Pos As Integer, Dont_Wr As Integer) As String
        Dim tmpStr As String
        Dim tmp As Double

        Dim tmp_Val As Int32
        Select Case Dont_Wr
            Case 1
                ' The hex masks are Integer literals (-2, -4, -8, -16), so And clears binary bits,
                ' not decimal digits. 13 with Dont_Wr 2 becomes 12, and with Dont_Wr 3 becomes 8.
                ' A negative value moves downward, so -13 with Dont_Wr 2 gives -16.
                tmp_Val = Value And &HFFFFFFFE
            Case 2
                tmp_Val = Value And &HFFFFFFFC
            Case 3
                tmp_Val = Value And &HFFFFFFF8
            Case 4
                tmp_Val = Value And &HFFFFFFF0
            Case Else
                tmp_Val = Value
        End Select

        ' The / operator yields a Double, so 12345 with Dot_Pos 2 gives 123.45. A Dot_Pos outside
        ' 0 to 4 matches no case, tmp stays 0, and the result is "0" plus the unit.
        Select Case Dot_Pos
            Case 0
                tmp = tmp_Val
            Case 1
                tmp = tmp_Val / 10
            Case 2
                tmp = tmp_Val / 100
            Case 3
                tmp = tmp_Val / 1000
            Case 4
                tmp = tmp_Val / 10000
        End Select
        ' Double.ToString uses the current culture, so the decimal separator in the text follows
        ' the machine's settings.
        tmpStr = tmp.ToString + unit
        Return tmpStr
    End Function

End Class
End Namespace
