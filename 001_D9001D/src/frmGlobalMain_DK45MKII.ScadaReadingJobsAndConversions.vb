' Polls a controller over Modbus on a timer and turns the raw 16-bit holding registers into screen
' content: an LCD image, measurements, counters, alarms, clock, RPM and input/output function
' names. Each Read_ method clears the shared MBVariable.MBRdRegBuf, sets start address and count
' with SetMBVars, calls Glb_ReadHoldingRegister and parses only when it returns 1, so reads must
' run one after another and each parse must finish before the next read starts. AddJob and
' RemoveJob queue and flag JobToDo entries, and Tmr_Scada_Tick runs them through
' ApplicationJobList. The conversion helpers combine registers into wider or signed values, and
' the parameter set can be saved to a .prm file with a trailing checksum.
Imports System.IO

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region "FormFunctions"




    ''' <summary>
    ''' Builds a 128x64 picture from the first 512 registers of MBRdRegBuf, so a read of at least
    ''' that many registers must already be in the buffer. Each register covers two adjacent
    ''' columns: its low byte becomes column 2*slctbyte and its high byte the next column. ByteInx
    ''' picks a band of 8 rows, and each bit in the byte picks one row within that band. For
    ''' example, register 70 is band 1, pair 6: it sets columns 12 and 13 in rows 55 down to 48.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim ByteInx As Integer
        Dim slctbyte As Integer
        Dim LcdByte1 As Byte
        Dim LcdByte2 As Byte
        Dim mask As Integer
        Dim pixX As Integer
        Dim pixY As Integer

        ' Releases the bitmap from the previous call before a new one replaces it.
        If MyLcdBitmap IsNot Nothing Then
            MyLcdBitmap.Dispose()
        End If
        MyLcdBitmap = New Bitmap(128, 64)
        For ByteInx = 0 To 7
            For slctbyte = 0 To 63
                ' Register index is band*64 + column pair, so the 64 registers of band 0 come
                ' first.
                LcdByte1 = MBVariable.MBRdRegBuf(ByteInx * 64 + slctbyte) And &HFF
                LcdByte2 = (MBVariable.MBRdRegBuf(ByteInx * 64 + slctbyte) >> 8) And &HFF

                For mask = 0 To 7
                    ' Rows run bottom-up. ByteInx 0 with mask 0 gives y=63, the bottom row, and
                    ' ByteInx 7 with mask 7 gives y=0.
                    pixY = 63 - ByteInx * 8 - mask
                    pixX = 2 * slctbyte

                    ' CByte(2 ^ mask) is 1, 2, 4 … 128. A nonzero And result counts as True, so
                    ' only set bits are painted and clear bits keep the new bitmap's initial
                    ' transparent pixels.
                    If (LcdByte1 And CByte(2 ^ mask)) Then
                        MyLcdBitmap.SetPixel(pixX, pixY, Color.Navy)
                    End If
                    If (LcdByte2 And CByte(2 ^ mask)) Then
                        MyLcdBitmap.SetPixel(pixX + 1, pixY, Color.Navy)
                    End If
                Next
            Next
        Next

        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub

    ''' <summary>
    ''' Reads the 64-register measurement block at 0x2800. Buffer offsets below are register
    ''' positions from that address. A two-register value takes its low word from the given index
    ''' and its high word from the next one. Each decoded value goes to both a mains-page label and
    ''' a general-page label.
    ''' </summary>
    Private Sub Read_MeasurmentsAndCounters()
        Dim MBReadRet As Integer
        Dim tempCnt As Counters
        ' Until the configuration has been read, it is fetched first and the I/O names are
        ' refreshed, before this method clears the buffer for its own read.
        If Not ParameterRead Then
            ReadFromDevice()
            UpdateIOList()
        End If
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(&H2800, 64, 1)
        MBReadRet = MBVariable.Glb_ReadHoldingRegister

        If MBReadRet = 1 Then
            'V1N
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0)
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)
            Lbl_GnrlInp_Val_V_L1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)
            'V2N
            DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2)
            Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, 1)
            Lbl_GnrlInp_Val_V_L2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, 1)
            'V3N
            DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4)
            Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, 2)
            Lbl_GnrlInp_Val_V_L3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, 2)
            'V12
            DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6)
            Lbl_Mains_Val_V_U12.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, 3)
            Lbl_GnrlInp_Val_V_L1L2.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, 3)
            'V23
            DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8)
            Lbl_Mains_Val_V_U23.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, 4)
            Lbl_GnrlInp_Val_V_L2L3.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, 4)
            'V31
            DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 10)
            Lbl_Mains_Val_V_U31.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, 5)
            Lbl_GnrlInp_Val_V_L3L1.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, 5)
            'Freq
            DK411_Measurments.MainFreq = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 12)
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)
            Lbl_GnrlInp_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)

            'Average Voltage
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 15)
            Lbl_Mains_Val_V_AvVolt.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)

            'voltage imb
            DK411_Measurments.VoltImb = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 14)
            Lbl_Mains_Val_VoltImb.Text = Convert_CalcType(DK411_Measurments.VoltImb, 90)
            'Transfer Switch Trip TH Perc
            DK411_Measurments.AnOutTripPerc = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 20)
            Lbl_Mains_Val_TripPerc.Text = Convert_CalcType(DK411_Measurments.AnOutTripPerc, 90)

            'Temp1
            DK411_Measurments.SensT = Convert_MBUShortShort(MBVariable.MBRdRegBuf, 40)
            Lbl_Mains_Val_C_T1.Text = Convert_CalcType(DK411_Measurments.SensT, 27)
            Lbl_Gnrl_Sens1Temp_Val.Text = Convert_CalcType(DK411_Measurments.SensT, 27)
            'Temp2
            DK411_Measurments.SensT = Convert_MBUShortShort(MBVariable.MBRdRegBuf, 41)
            Lbl_Mains_Val_C_T2.Text = Convert_CalcType(DK411_Measurments.SensT, 27)
            Lbl_Gnrl_Sens2Temp_Val.Text = Convert_CalcType(DK411_Measurments.SensT, 27)
            'Pressure1
            DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 42)
            Lbl_Mains_Val_B_P1.Text = Convert_CalcType(DK411_Measurments.SensP, 96)
            Lbl_Gnrl_Sens1Press_Val.Text = Convert_CalcType(DK411_Measurments.SensP, 96)
            'Pressure2
            DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 43)
            Lbl_Mains_Val_B_P2.Text = Convert_CalcType(DK411_Measurments.SensP, 96)
            Lbl_Gnrl_Sens2Press_Val.Text = Convert_CalcType(DK411_Measurments.SensP, 96)
            'Temp1-Temp2
            DK411_Measurments.SensT = Convert_MBUShortShort(MBVariable.MBRdRegBuf, 44)
            Lbl_Mains_Val_C_T1_T2.Text = Convert_CalcType(DK411_Measurments.SensT, 27)
            Lbl_Gnrl_T1_T2_Val.Text = Convert_CalcType(DK411_Measurments.SensT, 27)
            'Pressure1-Pressure2
            DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 45)
            Lbl_Mains_Val_B_P1_P2.Text = Convert_CalcType(DK411_Measurments.SensP, 96)
            Lbl_Gnrl_P1_P2_Val.Text = Convert_CalcType(DK411_Measurments.SensP, 96)

            ' Counters occupy register pairs: run hours 49-50, load hours 51-52, services A-E
            ' 53-62 and motor start 63-64. ServiceA is decoded as signed and the others as
            ' unsigned. Update_CounterValues then formats from DK45MKII_Counters.
            tempCnt = DK45MKII_Counters
            tempCnt.ServiceA = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 53)
            tempCnt.ServiceB = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 55)
            tempCnt.ServiceC = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 57)
            tempCnt.ServiceD = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 59)
            tempCnt.ServiceE = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 61)

            tempCnt.RunHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 49)
            tempCnt.LoadHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 51)
            tempCnt.MotorStrtHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 63)

            tempCnt = Nothing
            Update_CounterValues()
        End If

    End Sub

    Private Sub Update_CounterValues()
        ' Dot_Pos 1 divides each counter by ten, so a raw 12345 displays as "1234.5". Motor start
        ' uses Dot_Pos 0 and displays the raw count.
        UsrCnt_ServiceA.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.ServiceA, "", 1, 0, 1)
        UsrCnt_ServiceB.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.ServiceB, "", 1, 0, 1)
        UsrCnt_ServiceC.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.ServiceC, "", 1, 0, 1)
        UsrCnt_ServiceD.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.ServiceD, "", 1, 0, 1)
        UsrCnt_ServiceE.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.ServiceE, "", 1, 0, 1)

        UsrCnt_RunHour.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.RunHour, "", 1, 0, 1)
        UsrCnt_LoadHour.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.LoadHour, "", 1, 0, 1)
        UsrCnt_MotorStrHour.CounterValue = Convert_CalcTypeWithArgs(DK45MKII_Counters.MotorStrtHour, "", 0, 0, 1)
    End Sub

    ''' <summary>
    ''' Reads 17 registers from 0x2815. Alarm bits come from registers 0-1, the input alarm word
    ''' from register 4 and warning bits from registers 5-6. The method then builds the summary text
    ''' and the alarm icon.
    ''' </summary>
    Private Sub Read_Alarms()
        Dim MBReadRet As Integer
        Dim AlarmEventValue As UInt32
        Dim WarningEventValue As UInt32
        Dim InputAlarmEventValue As UInt16
        Dim tempStr As String

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(&H2815, 17, 1)
        MBReadRet = MBVariable.Glb_ReadHoldingRegister

        If MBReadRet = 1 Then
            'Mains Voltage Imbalance
            AlarmEventValue = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0) 'low values
            WarningEventValue = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0 + 5) ' high values
            InputAlarmEventValue = MBVariable.MBRdRegBuf(4)
            ' The alarm label always joins two resolved texts with vbCrLf, so when both are empty
            ' it holds exactly vbCrLf. That is why the checks below test for vbCrLf as well as for
            ' an empty label.
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(AlarmEventValue) & vbCrLf + Resolve_EventInputAlarm(InputAlarmEventValue)
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(WarningEventValue)
        End If

        ' The summary is rebuilt even when the read failed. In that case it uses the label texts
        ' from the last successful read.
        tempStr = ""
        If (Lbl_Alarm_Val_Alarm.Text.Length <> 0) And (Lbl_Alarm_Val_Alarm.Text <> vbCrLf) Then
            tempStr = "ShutDown:" + vbCrLf
            tempStr = tempStr + Lbl_Alarm_Val_Alarm.Text + vbCrLf
            tempStr = tempStr + vbCrLf
        End If
        If (Lbl_Alarm_Val_Wrn.Text.Length <> 0) And (Lbl_Alarm_Val_Wrn.Text <> vbCrLf) Then
            tempStr = tempStr + "Warning:" + vbCrLf
            tempStr = tempStr + Lbl_Alarm_Val_Wrn.Text + vbCrLf
        End If

        ' Neither section added means no alarm: icon image 0 and black text. Otherwise icon image
        ' 1 and red text.
        If tempStr.Length = 0 Then
            tempStr = tempStr + "NoAlarm"
            PctrBx_AlrmIcn.BackgroundImage = MBVariable.AlrmImg(0)
            Lbl_Gnrl_Alrms.ForeColor = Color.Black
        Else
            PctrBx_AlrmIcn.BackgroundImage = MBVariable.AlrmImg(1)
            Lbl_Gnrl_Alrms.ForeColor = Color.Red
        End If
        Lbl_Gnrl_Alarm_Val.Text = tempStr

    End Sub

    ''' <summary>
    ''' Reads 7 clock registers from 0x1400 and shows registers 4, 5 and 6 as hour, minute and
    ''' second. Any exception is caught and not shown, so a failed poll leaves the labels unchanged
    ''' and the timer pass goes on.
    ''' </summary>
    Private Sub Read_RTC()
        Dim MBReadRet As Integer
        Try
            Dim RTCVars(6) As UInt16
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            MBVariable.SetMBVars(&H1400, 7, 1)
            MBReadRet = MBVariable.Glb_ReadHoldingRegister

            If MBReadRet = 1 Then
                Lbl_Time_Val_Hour.Text = MBVariable.MBRdRegBuf(4).ToString
                Lbl_Time_Val_Min.Text = MBVariable.MBRdRegBuf(5).ToString
                Lbl_Time_Val_Sec.Text = MBVariable.MBRdRegBuf(6).ToString
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message & vbCrLf + "frmGlobalMain_411\Read_RTC()",
                                MBVariable.MsgBxPrgTitleStr,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads the single register at 0x2AAF and shows it as an unsigned integer with no scaling.
    ''' Exceptions are swallowed the same way as in Read_RTC.
    ''' </summary>
    Private Sub Read_RPM()
        Dim MBReadRet As Integer
        Try
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            MBVariable.SetMBVars(&H2AAF, 1, 1)
            MBReadRet = MBVariable.Glb_ReadHoldingRegister

            If MBReadRet = 1 Then
                Lbl_Gnrl_Rpm_Val.Text = MBVariable.MBRdRegBuf(0).ToString
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show(ex.Message & vbCrLf + "frmGlobalMain_411\Read_RPM()",
                                MBVariable.MsgBxPrgTitleStr,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets the names of the four input labels and five output labels from function codes in
    ''' DK411_ConfigBuffer at even offsets 1284-1290 and 1372-1380. A code outside the accepted
    ''' range leaves its label as it was.
    ''' </summary>
    Private Sub UpdateIOList()
        ' Codes 0-7 mean a user-named input: the name is the 19-character text stored in the
        ' config buffer. Codes from 8 up to the table length take their names from
        ' strDK45MKII_InputFunctions.
        If (DK411_ConfigBuffer(1284) > -1) And (DK411_ConfigBuffer(1284) < 8) Then
            Lbl_Input_fnc_1.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 1630, 19)
        ElseIf (DK411_ConfigBuffer(1284) < strDK45MKII_InputFunctions.Length) Then
            Lbl_Input_fnc_1.Text = strDK45MKII_InputFunctions(DK411_ConfigBuffer(1284))
        End If
        If (DK411_ConfigBuffer(1286) > -1) And (DK411_ConfigBuffer(1286) < 8) Then
            Lbl_Input_fnc_2.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 1756, 19)
        ElseIf (DK411_ConfigBuffer(1286) < strDK45MKII_InputFunctions.Length) Then
            Lbl_Input_fnc_2.Text = strDK45MKII_InputFunctions(DK411_ConfigBuffer(1286))
        End If
        If (DK411_ConfigBuffer(1288) > -1) And (DK411_ConfigBuffer(1288) < 8) Then
            Lbl_Input_fnc_3.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 1886, 19)
        ElseIf (DK411_ConfigBuffer(1288) < strDK45MKII_InputFunctions.Length) Then
            Lbl_Input_fnc_3.Text = strDK45MKII_InputFunctions(DK411_ConfigBuffer(1288))
        End If
        If (DK411_ConfigBuffer(1290) > -1) And (DK411_ConfigBuffer(1290) < 8) Then
            Lbl_Input_fnc_4.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 2012, 19)
        ElseIf (DK411_ConfigBuffer(1290) < strDK45MKII_InputFunctions.Length) Then
            Lbl_Input_fnc_4.Text = strDK45MKII_InputFunctions(DK411_ConfigBuffer(1290))
        End If

        ' Output codes only index the output name table, and both bounds are checked.
        If (DK411_ConfigBuffer(1372) > -1) And (DK411_ConfigBuffer(1372) < strDK45MKII_OutputFunctions.Length) Then
            Lbl_Output_fnc_1.Text = strDK45MKII_OutputFunctions(DK411_ConfigBuffer(1372))
        End If
        If (DK411_ConfigBuffer(1374) > -1) And (DK411_ConfigBuffer(1374) < strDK45MKII_OutputFunctions.Length) Then
            Lbl_Output_fnc_2.Text = strDK45MKII_OutputFunctions(DK411_ConfigBuffer(1374))
        End If
        If (DK411_ConfigBuffer(1376) > -1) And (DK411_ConfigBuffer(1376) < strDK45MKII_OutputFunctions.Length) Then
            Lbl_Output_fnc_3.Text = strDK45MKII_OutputFunctions(DK411_ConfigBuffer(1376))
        End If
        If (DK411_ConfigBuffer(1378) > -1) And (DK411_ConfigBuffer(1378) < strDK45MKII_OutputFunctions.Length) Then
            Lbl_Output_fnc_4.Text = strDK45MKII_OutputFunctions(DK411_ConfigBuffer(1378))
        End If
        If (DK411_ConfigBuffer(1380) > -1) And (DK411_ConfigBuffer(1380) < strDK45MKII_OutputFunctions.Length) Then
            Lbl_Output_fnc_5.Text = strDK45MKII_OutputFunctions(DK411_ConfigBuffer(1380))
        End If

    End Sub

    ''' <summary>
    ''' Clears MBRdRegBuf and reads two registers from 0x2811, replacing what the previous read left
    ''' in the shared buffer.
    ''' </summary>
    Private Sub Read_IOStates()

        Dim MBReadRet As Integer

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(&H2811, 2, 1)
        MBReadRet = MBVariable.Glb_ReadHoldingRegister

        If MBReadRet = 1 Then

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Stops the timer while the jobs run, so a pass that pumps messages (for example through a
    ''' message box) cannot start a second, overlapping pass. The timer then returns to the state it
    ''' had when the tick arrived.
    ''' </summary>
    Private Sub Tmr_Scada_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick
        Dim tmrEnabled As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        ApplicationJobList()
        Tmr_Scada.Enabled = tmrEnabled
    End Sub

    ''' <summary>
    ''' Runs each queued job once, then updates the queue. ID 1 is the full poll (LCD, measurements,
    ''' I/O, alarms, clock, RPM), 3 reads events, 4 refreshes I/O names and 6 writes events to file.
    ''' ID 2 and unknown IDs do nothing. Flagged jobs are skipped.
    ''' </summary>
    Private Sub ApplicationJobList()
        Dim tmpIntCol As IList(Of Integer)
        Dim tmpCnt As Integer
        Dim JobInx As Integer
        Dim JobListIndex As Integer

        tmpIntCol = New List(Of Integer)

        If JobList.Count > 0 Then

            For JobInx = 0 To JobList.Count - 1
                If (JobList(JobInx).RemoveFlag = False) Then
                    Select Case JobList(JobInx).ID
                        Case 2

                        Case 1
                            Read_LcdPic()
                            Read_MeasurmentsAndCounters()
                            Read_IOStates()
                            Read_Alarms()
                            Read_RTC()
                            Read_RPM()
                        Case 3
                            Read_EventsFromDevice()
                        Case 4
                            UpdateIOList()
                        Case 6
                            Write_EventToFile()
                    End Select
                End If
            Next


            ' Walks the list backwards, so the collected indices are in descending order and each
            ' RemoveAt leaves the indices still pending unchanged. Example: AddJob(4, 2, False)
            ' runs, its count drops 2→1, and on the next pass it runs again and is removed. A
            ' one-shot job added with a count of 0 or less never meets the test and keeps running
            ' until flagged.
            For tmpCnt = JobList.Count - 1 To 0 Step -1
                If (((JobList(tmpCnt).RunAlways = False) And (JobList(tmpCnt).RunCount - 1 = 0))) Then
                    tmpIntCol.Add(tmpCnt)
                Else
                    If JobList(tmpCnt).RemoveFlag Then
                        tmpIntCol.Add(tmpCnt)
                    Else
                        ' RunAlways jobs are decremented too, but their count is never used to
                        ' remove them.
                        JobList(tmpCnt).RunCount -= 1
                    End If
                End If
            Next

            For Each JobListIndex In tmpIntCol
                JobList.RemoveAt(JobListIndex)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only flags the first job with this ID, so the list is not changed during the For Each. The
    ''' entry is removed at the end of the next ApplicationJobList pass. Because JobToDo is a
    ''' reference type, setting the flag changes the queued entry itself.
    ''' </summary>
    Private Sub RemoveJob(ByVal Job As Integer)
        Dim JobInx As JobToDo

        For Each JobInx In JobList
            If JobInx.ID = Job Then
                JobInx.RemoveFlag = True
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keeps at most one job per ID. Adding an ID that is already queued only clears its removal
    ''' flag, and the existing RunCount and RunAlways stay as they are.
    ''' </summary>
    Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
        Dim tmpJob As JobToDo

        tmpJob = Check_IsJobAddedBefore(Job)

        If tmpJob Is Nothing Then
            tmpJob = New JobToDo
            tmpJob.ID = Job
            tmpJob.RunCount = runCount
            tmpJob.RunAlways = runAlways
            JobList.Add(tmpJob)
        Else
            tmpJob.RemoveFlag = False
        End If

    End Sub
    ''' <summary>
    ''' Linear search that returns the first job with a matching ID, or Nothing when none matches.
    ''' </summary>
    Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As JobToDo
        Dim JobInx As JobToDo

        If JobList.Count > 0 Then
            For Each JobInx In JobList
                If JobInx.ID = jobID Then
                    Return JobInx
                End If
            Next
        End If

        Return Nothing

    End Function


    ''' <summary>
    ''' Turns a raw integer into display text. Dont_Wr clears the lowest 1-4 bits, and Dot_Pos
    ''' divides by 10^Dot_Pos. Example: Value 1235 with Dont_Wr 1 becomes 1234, then Dot_Pos 2 makes
    ''' it 12.34, giving "12.34" plus unit. A Dot_Pos outside 0-4 leaves the result at 0.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Integer, ByVal unit As String, ByVal Dot_Pos As Integer, ByVal Dont_Wr As Integer, ByVal afterPointNumbers As Integer) As String
        Dim resultValue As Double
        Dim tempValue As Integer

        Select Case (Dont_Wr)
            Case 1
                ' And -2, -4, -8 and -16 are masks whose lowest 1, 2, 3 or 4 bits are zero.
                tempValue = Value And -2
            Case 2
                tempValue = Value And -4
            Case 3
                tempValue = Value And -8
            Case 4
                tempValue = Value And -16
            Case Else
                tempValue = Value
        End Select

        Select Case (Dot_Pos)
            Case 0
                resultValue = tempValue     'Value/1
            Case 1
                resultValue = tempValue / 10.0     'Value/10.0
            Case 2
                resultValue = tempValue / 100.0     'Value/100.0
            Case 3
                resultValue = tempValue / 1000.0     'Value/1000.0
            Case 4
                resultValue = tempValue / 10000.0     'Value/10000.0
        End Select

        Dim outString As String = ""
        ' The selector is the constant 0, so the text is always resultValue.ToString in the
        ' current culture followed by unit.
        Select Case (0)
            Case 0
                outString = resultValue.ToString & unit
            Case 1
                outString = String.Format("{0:C1}", resultValue) & unit
            Case 2
                outString = String.Format("{0:C2}", resultValue) & unit
            Case 3
                outString = String.Format("{0:C3}", resultValue) & unit
            Case Else
                outString = resultValue.ToString & unit
        End Select

        Convert_CalcTypeWithArgs = outString.Replace("₺", "")

    End Function

    ''' <summary>
    ''' Lists the positions of the set bits in ascending order and fills the unused slots with 255.
    ''' Example: &amp;H12 gives {1, 4, 255, …} across 32 slots.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        Dim outarr(31) As Integer
        Dim indx As Integer
        Dim ArrCnt As Integer
        Dim bitmsk As UInt32

        ArrCnt = 0
        For indx = 0 To 31
            outarr(indx) = 255
        Next

        bitmsk = 1
        For indx = 0 To 31
            bitmsk = (1UI << indx)
            If (val And (bitmsk)) > 0 Then
                outarr(ArrCnt) = indx
                ArrCnt += 1
            End If
        Next

        Return outarr
    End Function

    ''' <summary>
    ''' Examines only bits 0-3 and returns four slots. Example: &amp;HA gives {1, 3, 255, 255}.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()
        Dim outarr(3) As Integer
        Dim indx As Integer
        Dim ArrCnt As Integer
        Dim bitmsk As UInt16

        ArrCnt = 0
        For indx = 0 To 3
            outarr(indx) = 255
        Next

        bitmsk = 1
        For indx = 0 To 3
            bitmsk = (1 << indx)
            If (val And (bitmsk)) > 0 Then
                outarr(ArrCnt) = indx
                ArrCnt += 1
            End If
        Next

        Return outarr
    End Function


    ''' <summary>
    ''' Returns the position of the lowest set bit, or -1 when val is zero. Example: &amp;H28 gives
    ''' 3.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer
        Dim indx As Integer
        Dim bitmsk As UInt32

        bitmsk = 1
        For indx = 0 To 31
            bitmsk = (1UI << indx)
            If (val And (bitmsk)) > 0 Then
                Return indx
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Reads the value as two's complement: values above 32767 have 65536 subtracted, so 65535
    ''' becomes -1.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(ByVal val As UInt16) As Int16
        Dim tempSample As Int32

        If val > Short.MaxValue Then
            tempSample = val - 65536
        Else
            tempSample = val
        End If

        Convert_Uint16ToInt16 = CInt(tempSample)
    End Function
    ''' <summary>
    ''' Same reading for 32 bits. The constant 4294967296 is a Long, so the subtraction is done in
    ''' Long before narrowing; &amp;HFFFFFFFE gives -2.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32
        Dim tempSample As Int32

        If val > Int32.MaxValue Then
            tempSample = val - 4294967296
        Else
            tempSample = val
        End If
        Convert_Uint32ToInt32 = tempSample
    End Function

    ''' <summary>
    ''' val1 is the low byte and val2 the high byte: (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UInt16
        Dim tempSample As UInt16

        tempSample = (CUShort(val2) << 8) Or (CUShort(val1))
        BytesToUshort = tempSample
    End Function
    Private Function BytesToShort(ByVal val1 As Byte, ByVal val2 As Byte) As Int16
        Dim tempSample As Int16

        ' Shifting a Short drops the bits that move out, so a high byte of &HFF yields &HFF00,
        ' which is -256.
        tempSample = (CShort(val2) << 8) Or (val1)
        BytesToShort = tempSample
    End Function

    Private Function UshortToInt32(ByVal val1 As UInt16, ByVal val2 As UInt16) As Int32
        Dim tempSample As Int32

        ' val2 is the high word. A high word of &H8000 or above gives a negative result, for
        ' example (0, &H8000) gives Int32.MinValue.
        tempSample = (CInt(val2) << 16) Or (CInt(val1))
        UshortToInt32 = tempSample
    End Function

    ''' <summary>
    ''' Same byte order as BytesToUshort, with the result widened to Int32, so it always lies in
    ''' 0-65535.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Int32
        Dim tempSample As Int32

        tempSample = CInt(val2) << 8 Or CInt(val1)
        bytesToInt = tempSample
    End Function

    ''' <summary>
    ''' Little-endian low two bytes; bits above 16 are dropped.
    ''' </summary>
    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim outArray(1) As Byte
        outArray(0) = Convert.ToByte(val And &HFF)
        outArray(1) = Convert.ToByte((val >> 8) And &HFF)
        Return outArray
    End Function
    ''' <summary>
    ''' Little-endian four bytes. The And &amp;HFF after each arithmetic shift keeps every byte in
    ''' 0-255, so -1 gives {255, 255, 255, 255}.
    ''' </summary>
    Private Function IntToByte1(ByVal val As Integer) As Byte()
        Dim outArray(3) As Byte
        outArray(0) = Convert.ToByte(val And &HFF)
        outArray(1) = Convert.ToByte((val >> 8) And &HFF)
        outArray(2) = Convert.ToByte((val >> 16) And &HFF)
        outArray(3) = Convert.ToByte((val >> 24) And &HFF)
        Return outArray
    End Function

    ''' <summary>
    ''' HL above zero selects the register's high byte; zero or less selects the low byte.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte
        If HL > 0 Then
            Return (CUShort(rdReg(indx)) >> 8) And &HFF
        Else
            Return rdReg(indx) And &HFF
        End If
    End Function

    ''' <summary>
    ''' Low word at indx, high word at indx+1, so both positions must exist in rdReg.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim Pti1 As UInt32
        Dim Pti2 As UInt32
        Pti1 = (Convert.ToUInt32(rdReg(indx + 1))) << 16
        Pti2 = Convert.ToUInt32(rdReg(indx))
        Convert_MBUshortToUint32 = Pti1 Or Pti2
    End Function

    ''' <summary>
    ''' Same word order, then two's complement: registers {&amp;HFFFF, &amp;HFFFF} give -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim Pti1 As UInt32
        Dim Pti2 As UInt32
        Dim tempSample As UInt32

        Pti1 = (Convert.ToUInt32(rdReg(indx + 1))) << 16
        Pti2 = Convert.ToUInt32(rdReg(indx))
        tempSample = Pti1 Or Pti2

        If tempSample > Int32.MaxValue Then
            Return tempSample - 4294967296
        Else
            Return tempSample
        End If
    End Function

    ''' <summary>
    ''' val1 supplies the high word and val0 the low word.
    ''' </summary>
    Private Function Convert_UshortToInt32(ByRef val0 As UInt16, ByVal val1 As UInt16) As Int32
        Dim Pti1 As UInt32
        Dim Pti2 As UInt32
        Dim tempSample As UInt32

        Pti1 = (Convert.ToUInt32(val1)) << 16
        Pti2 = Convert.ToUInt32(val0)
        tempSample = Pti1 Or Pti2

        Return CInt(tempSample)
    End Function

    ''' <summary>
    ''' Sign-extends one register but returns Int32: &amp;H8000 gives -32768.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim tempSample As UInt16

        tempSample = rdReg(indx)

        If (tempSample) > Short.MaxValue Then
            Return tempSample - 65536
        Else
            Return CInt(tempSample)
        End If
    End Function
    ''' <summary>
    ''' Same sign handling as Convert_MBUshortToInt16, with an Int16 result.
    ''' </summary>
    Private Function Convert_MBUShortShort(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int16
        Dim tempSample As UInt16

        tempSample = rdReg(indx)

        If (tempSample) > Short.MaxValue Then
            Return tempSample - 65536
        Else
            Return CShort(tempSample)
        End If
    End Function

    ''' <summary>
    ''' Extracts a bit field of lenght bits starting at bit start. Example: Val &amp;HB4 with start
    ''' 2 and lenght 3 builds mask &amp;H1C; &amp;HB4 And &amp;H1C is &amp;H14, shifted right by 2
    ''' gives 5. A lenght of 0 gives 0. The return type is not declared, so the result comes back as
    ''' Object.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer)
        Dim tmpmask As UInt32 = 0
        Dim tmpmask2 As UInt32 = 1
        Dim tmpCntr As Integer

        For tmpCntr = start To start + lenght - 1
            tmpmask = tmpmask Or (tmpmask2 << (tmpCntr))
        Next

        Return (Val And tmpmask) >> start
    End Function
    ''' <summary>
    ''' Updates the parameter values from the controls before the dialog opens. The suggested file
    ''' name adds the slave address as three digits and the current time, e.g.
    ''' Parameters_DK45MKII_ID007_ followed by ddMMyy_HHmmss.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        Dim saveFileDialog1 As SaveFileDialog
        Dim ModlTime As DateTime
        Dim finfo As IO.FileInfo

        saveFileDialog1 = New SaveFileDialog
        With saveFileDialog1

            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            ModlTime = Now
            .FileName = "Parameters_DK45MKII" & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", ModlTime, ModlTime)

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf) Then
                    MsgBox("Write OK!", vbInformation, "Parameters Save To File")
                End If
                ' The chosen folder is stored for next time even when the save reported failure.
                finfo = New System.IO.FileInfo(.FileName)
                My.Settings.CnfgPrmPath = finfo.DirectoryName
            End If

        End With
    End Sub


    ''' <summary>
    ''' File layout: the three DevTypInfo values, then the 4096 DK411_ConfigBuffer values, then a
    ''' UInt32 checksum equal to the sum of all values written. Any exception closes the stream,
    ''' shows the message and returns False.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim bwriter As BinaryWriter
        Dim fstream As FileStream = Nothing
        Dim cnt As Integer
        Dim check As UInt32
        Dim itemp As Integer
        Try
            ' Create truncates, so an existing longer file keeps no bytes past those written here.
            fstream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            bwriter = New BinaryWriter(fstream)
            cnt = 0
            For itemp = 0 To 2
                cnt += MBVariable.DevTypInfo(itemp)
                bwriter.Write(MBVariable.DevTypInfo(itemp))
            Next
            For itemp = 0 To 4095
                cnt += DK411_ConfigBuffer(itemp)
                bwriter.Write(DK411_ConfigBuffer(itemp))
            Next

            check = Convert.ToUInt32(cnt And &HFFFFFFFF)

            bwriter.Write(check)
            ' Closing the writer flushes its buffered bytes to the file before the stream is
            ' closed.
            bwriter.Close()
            fstream.Close()

        Catch ex As Exception
            If fstream IsNot Nothing Then
                Try
                    fstream.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

        Return True
    End Function

End Class
End Namespace
