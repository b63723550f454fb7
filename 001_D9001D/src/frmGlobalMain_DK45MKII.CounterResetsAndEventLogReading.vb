#Region "Imports"

Imports System.IO
Imports System.IO.Ports 'SerialPort
Imports System.Threading
Imports AquaGauge
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports DK_MultiControls.LampStatusControl

Imports System.Globalization 'For cultureinfo.invariantculture

Imports System.Data.SqlClient 'SQL connection
Imports System.Data 'Dataset and datatable
Imports System.Diagnostics

#End Region

Namespace D9001D

Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

#Region "Event Page Vars"

#End Region
    ''' <summary>
    ''' Tab 0 shows the Scada panel. Job 1 is added only while connected, when DevTypInfo(0) is not
    ''' 56432 and ConnectionDataPack.CancelMonitoring is set. Leaving the tab always removes it. And
    ''' evaluates all three operands.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()
        Tmr_Scada.Enabled = True
        If (Main_TabLeft.SelectedIndex = 0) Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True

            'Add Job If Scada Panel Selected
            If (ConnectStatus And DevTypInfo(0) <> 56432 And ConnectionDataPack.CancelMonitoring) Then
                AddJob(1, 0, True)
            End If
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False

            'Remove Job If Scada is not selected
            RemoveJob(1)
        End If
    End Sub

    ''' <summary>
    ''' Reads the 16 bits as signed: 65535 becomes -1 and 32768 becomes -32768. Values up to 32767
    ''' are unchanged.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UShort) As Short
        If (u > Short.MaxValue) Then
            Return CType(u - 65536, Short)
        End If
        Return CType(u, Short)
    End Function

    ''' <summary>
    ''' tmpMultiply scales the typed value before writing; every caller here passes 10, so typing
    ''' 123 writes 1230. Non-numeric input, or input that fails IsUint32, only shows a message and
    ''' writes nothing. Exceptions end without a message.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UInt16)
        '<NUMERIC_INPUT_BOX_RESTRICTIONS>
        Try
            Dim strInput As String
            Dim tmpVal As UInt32 = 0
            strInput = InputBox("Set Counter Value :", "Rainbow Plus", "")
            If IsNumeric(strInput) Then
                If strInput.IsUint32 Then
                    UInt32.TryParse(strInput, tmpVal)

                    'Write counter Value
                    If (CLng(tmpVal) * tmpMultiply > UInt32.MaxValue) Then
                        MsgBox("Counter Value Out Of Range")
                    ElseIf (Write_CounterValueUint32((tmpVal * tmpMultiply), tmpAddr)) Then
                        MsgBox("Counter Value Succesfully Updated")
                    Else
                        MsgBox("Counter Value Update Failed")
                    End If
                Else
                    MsgBox("Value must be a decimal")
                End If
            Else
                MsgBox("Non Numeric Value Typed")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Two-step write after unlocking: the value goes to the two registers at &amp;H1000 first,
    ''' then &amp;HAAAA is written to Addr. If the first write fails, Addr is not written. The low
    ''' word goes in MBWrRegBuf(0) and the high word in (1), so &amp;H00012345 gives &amp;H2345 and
    ''' &amp;H0001. Any positive result of the single write counts as success.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        Try
            Dim tmpresult As Integer = UnLockDevCnfgRdPassWord()
            If tmpresult = 1 Then
                MBWrRegBuf(1) = CUShort((CVal >> 16) And &HFFFFUI)
                MBWrRegBuf(0) = CUShort(CVal And &HFFFFUI)

                'Write Multiple Register
                SetMBVars(&H1000, 2, 1)
                tmpresult = Glb_WriteMultiRegister()

                If tmpresult = 1 Then
                    'Write Single Register
                    MBRegisterDataVar = (&HAAAA)

                    SetMBVars(Addr, 1, 1)

                    tmpresult = Glb_WriteSingleRegister()
                    If tmpresult > 0 Then
                        Return True
                    Else
                        Return False
                    End If

                Else
                    Return False
                End If

            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub Btn_Counters_kWImp1_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H4008)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H4009)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H400A)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H400B)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H400D)
    End Sub

    Private Sub Btn_Counters_kWExp2_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H400E)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H400F)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(sender As Object, e As EventArgs)
        Write_CounterValue(10, &H4010)
    End Sub

    Private Sub Btn_Reset_MinCounters_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes startIndx, startIndx+1 and so on, cCount values in turn, to the same register Addr;
    ''' for example 92 to 106 for minimums and 107 to 121 for maximums. It stops at the first failed
    ''' write, and writes already done stay applied on the device.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim tmpResult As Integer = UnLockDevCnfgRdPassWord()
        If tmpResult = 1 Then
            For i As Integer = 0 To cCount - 1
                MBRegisterDataVar = (i + startIndx)
                SetMBVars(Addr, 1, 1)
                If Glb_WriteSingleRegister() <> 1 Then
                    Return False
                End If
            Next

            Return True
        Else
            Return False
        End If

    End Function
    Private Sub Btn_Reset_MaxCounters_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    Private Sub Btn_ResetMinMax_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Min , Max  values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(&H4014) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If
    End Sub

    Private Sub Btn_ResetDemands_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset  Demands values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(&H4013) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the fixed value &amp;H2694 to Addr after unlocking. Callers pass &amp;H4014 for
    ''' min/max and &amp;H4013 for demands.
    ''' </summary>
    Private Function ResetMinMaxDemands(ByVal Addr As Integer)
        Dim tmpresult As Integer = UnLockDevCnfgRdPassWord()
        If tmpresult = 1 Then

            MBRegisterDataVar = &H2694

            SetMBVars(Addr, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#Region "Retrieve All Event From Device"

    Private Sub Btn_WriteEventsToFile_Click(sender As Object, e As EventArgs) Handles Btn_WriteEventsToFile.Click
        ' The timer is paused for the duration and then put back to its prior state, so a timer
        ' that was off stays off.
        Dim tmpTmrState As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        Write_EventToFile()

        Tmr_Scada.Enabled = tmpTmrState
    End Sub

    Private Sub Btn_ReadEventLogFromDevice_Click(sender As Object, e As EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        Dim tmpTmrState As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        Read_EventsFromDevice()

        Tmr_Scada.Enabled = tmpTmrState

    End Sub

    Private Sub Read_EventsFromDevice()
        ' Button states are saved here and restored on every exit path, including both read
        ' failures and the Catch.
        Dim Btn_ReadFromFileSts As Boolean = Btn_RdFrmFile.Enabled
        Dim Btn_ReadFromDeviceSts As Boolean = Btn_RdFrmDev.Enabled
        Dim Btn_WriteToDeviceSts As Boolean = Btn_WrToDev.Enabled
        Dim Btn_WriteToFileSts As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False

        Btn_WriteEventsToFile.Enabled = False
        Dim tmpresult As Integer
        Dim ADDR_EVENT_FirstEventIndex_R As UInt16 = &H2898
        Try
            ' Cleared first so values from an earlier read cannot be taken for this reply.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(ADDR_EVENT_FirstEventIndex_R, 1, 1)
            tmpresult = Glb_ReadHoldingRegister()

            SetPrgrssBrVal(True, 768, 250, 1, 0)
            If tmpresult = 1 Then

                ' EventIndexPointer becomes the highest Records index that LoadEvents shows,
                ' counting down to 0. A register value of 0 gives -1 and an empty grid; a value
                ' above 400 makes LoadEvents index past the 400 records read.
                EventIndexPointer = (MBRdRegBuf(0) - 1)
                Dim RecAddr As UInt16 = 0

                ' The grid and Records are cleared before the pages are read. A failure part way
                ' leaves the grid empty, and LoadEvents is not called.
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                Records.Clear()
                ' Reads 25 pages of 16 records, 400 in all. The page number goes to &H2017 before
                ' the page is read from &H800, so the write must stay ahead of the read.
                Do While (RecAddr < 25)
                    MBRegisterDataVar = RecAddr
                    SetMBVars(&H2017, 1, 1)
                    TlStrp_ReadState.Text = "Event Read Started"


                    tmpresult = Glb_WriteSingleRegister()
                    If tmpresult = 1 Then
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(&H800, 32, &H10)
                        tmpresult = Glb_ReadHoldingRegister()

                        If tmpresult = 1 Then
                            ' Sixteen records per page, each 32 registers from the one before.
                            For i As Byte = 0 To (8 * 2) - 1

                                Dim tmpEvnt As New EventLog(1)
                                Resolve_EventLogRawData(tmpEvnt, MBRdRegBuf, i)
                                Records.Add(tmpEvnt)
                            Next

                        Else
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"
                            Btn_RdFrmFile.Enabled = Btn_ReadFromFileSts
                            Btn_RdFrmDev.Enabled = Btn_ReadFromDeviceSts
                            Btn_WrToDev.Enabled = Btn_WriteToDeviceSts
                            Btn_WrToFile.Enabled = Btn_WriteToFileSts
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Exit Sub
                        End If

                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"
                        Btn_RdFrmFile.Enabled = Btn_ReadFromFileSts
                        Btn_RdFrmDev.Enabled = Btn_ReadFromDeviceSts
                        Btn_WrToDev.Enabled = Btn_WriteToDeviceSts
                        Btn_WrToFile.Enabled = Btn_WriteToFileSts
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Exit Sub
                    End If
                    RecAddr += 1
                Loop

                ' Skips the grid update if the form was disposed while the reads ran.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadEvents()

                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True



                    TlStrp_ReadState.Text = "Event Read Finished"
                End If
            Else
                Btn_ReadEventLogFromDevice.Enabled = True
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = "Event Read Fail"
            End If
        Catch ex As Exception
            TlStrp_ReadState.Text = "Event Read Fail"
            MsgBox("Read_EventsFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True

        End Try

        Btn_RdFrmFile.Enabled = Btn_ReadFromFileSts
        Btn_RdFrmDev.Enabled = Btn_ReadFromDeviceSts
        Btn_WrToDev.Enabled = Btn_WriteToDeviceSts
        Btn_WrToFile.Enabled = Btn_WriteToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Each record spans &amp;H20 (32) registers and Indx picks the record within the page, so Indx
    ''' 15 reads up to register 511 and MBRdRegBuf must hold at least 512 entries. Offsets 4 and 30
    ''' of a record are not read.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UShort, ByVal Indx As Byte)

        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0 + (&H20 * (Indx)))
        eventLog.Evnt = (RawData(2 + (&H20 * (Indx))))

        eventLog.InputStates = CType(Convert_MBUshortToUint8(RawData, 3 + (&H20 * (Indx)), 0), Byte) 'low bites

        eventLog.OutStates = CType(Convert_MBUshortToUint8(RawData, 3 + (&H20 * (Indx)), 1), Byte) 'High bites

        eventLog.AlarmBits = (Convert_MBUshortToUint32(RawData, 5 + (&H20 * (Indx))))
        eventLog.WarningBits = (Convert_MBUshortToUint32(RawData, 7 + (&H20 * (Indx))))
        eventLog.DigitalInpAlarmSttBits = (RawData(9 + (&H20 * (Indx))))

        eventLog.R_V1 = RawData(10 + (&H20 * (Indx)))
        eventLog.R_V2 = RawData(11 + (&H20 * (Indx)))
        eventLog.R_V3 = RawData(12 + (&H20 * (Indx)))
        eventLog.R_U12 = RawData(13 + (&H20 * (Indx)))
        eventLog.R_U23 = RawData(14 + (&H20 * (Indx)))
        eventLog.R_U31 = RawData(15 + (&H20 * (Indx)))
        eventLog.R_Freq = RawData(16 + (&H20 * (Indx)))

        eventLog.R_AvgV = RawData(17 + (&H20 * (Indx)))

        eventLog.Sens1_P = RawData(20 + (&H20 * (Indx)))
        eventLog.Sens2_P = RawData(21 + (&H20 * (Indx)))

        eventLog.Sens1_T = UShortToShort(RawData(18 + (&H20 * (Indx))))
        eventLog.Sens2_T = UShortToShort(RawData(19 + (&H20 * (Indx))))


        eventLog.RunHourCnt = (Convert_MBUshortToUint32(RawData, 22 + (&H20 * (Indx))))

        eventLog.LoadRunHourCnt = Convert_MBUshortToUint32(RawData, 24 + (&H20 * (Indx)))
        eventLog.HourPerc = RawData(26 + (&H20 * (Indx)))

        eventLog.MtrStrtCnt = Convert_MBUshortToUint32(RawData, 27 + (&H20 * (Indx)))
        eventLog.Last1HourMtrStrtCnt = RawData(29 + (&H20 * (Indx)))

        eventLog.MtrState = Convert_MBUshortToUint8(RawData, 31 + (&H20 * (Indx)), 0)
    End Sub
    ''' <summary>
    ''' Resolve_EventLogData fills these columns by position, so reordering or inserting a column
    ''' shifts every value.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim LgTbl As New DataTable("Events")

        LgTbl.Columns.Add("Event No", GetType(Integer))
        LgTbl.Columns.Add("Date", GetType(String))
        LgTbl.Columns.Add("Type", GetType(String))
        LgTbl.Columns.Add("Alarms", GetType(String))
        LgTbl.Columns.Add("Phase - N", GetType(String))
        LgTbl.Columns.Add("Phase-Phase", GetType(String))
        LgTbl.Columns.Add("Freq", GetType(String))
        LgTbl.Columns.Add("Avg. Volt", GetType(String))
        LgTbl.Columns.Add("P1 / P2", GetType(String))
        LgTbl.Columns.Add("T1 / T2", GetType(String))
        LgTbl.Columns.Add("Run Hour Cnt.", GetType(String))
        LgTbl.Columns.Add("Loaded Run Hour Cnt.", GetType(String))
        LgTbl.Columns.Add("Hour Percentage", GetType(String))
        LgTbl.Columns.Add("Motor Start Cnt.", GetType(String))
        LgTbl.Columns.Add("Motor State", GetType(String))


        EventsDataSet.Tables.Add(LgTbl)

    End Sub
    Private Sub LoadEvents()
        Dim recordCount As Integer

        Dgv_Events.DataSource = Nothing
        RecordsSorted.Clear()
        EventsDataSet.Tables(0).Clear()

        'Re Sort Array

        For i As Integer = EventIndexPointer To 0 Step -1
            RecordsSorted.Add(Records(i))
        Next

        recordCount = 0

        For Each Evnt In RecordsSorted


            Resolve_EventLogData(EventsDataSet.Tables(0), Evnt, recordCount + 1)
            recordCount += 1
        Next
        Dgv_Events.DataSource = EventsDataSet.Tables(0)
    End Sub

    ''' <summary>
    ''' The column positions used here must match the column order in Init_EventsTable.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)

        Dim tmpDataRow As DataRow = tmpTable.NewRow
        tmpDataRow(0) = indx
        tmpDataRow(1) = Resolve_EventDate(logValues.RecordTime)
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, tmpDataRow)

        tmpDataRow.Item(4) = "V1 :" & Convert_CalcType(logValues.R_V1, EnumCalcType.Voltage) & vbNewLine & "V2 :" & Convert_CalcType(logValues.R_V2, EnumCalcType.Voltage) & vbNewLine & "V3 :" & Convert_CalcType(logValues.R_V3, EnumCalcType.Voltage)
        tmpDataRow.Item(5) = "U12 :" & Convert_CalcType(logValues.R_U12, EnumCalcType.Voltage) & vbNewLine & "U23 :" & Convert_CalcType(logValues.R_U23, EnumCalcType.Voltage) & vbNewLine & "U31 :" & Convert_CalcType(logValues.R_U31, EnumCalcType.Voltage)
        tmpDataRow.Item(6) = Convert_CalcType(logValues.R_Freq, EnumCalcType.Frequency)
        tmpDataRow.Item(7) = Convert_CalcType(logValues.R_AvgV, EnumCalcType.AvgVoltage)
        tmpDataRow.Item(8) = "P1 :" & Convert_CalcType(logValues.Sens1_P, EnumCalcType.Pressure) & vbNewLine & "P2 :" & Convert_CalcType(logValues.Sens2_P, EnumCalcType.Pressure)
        tmpDataRow.Item(9) = "T1 :" & Convert_CalcType(logValues.Sens1_T, EnumCalcType.Temperature) & vbNewLine & "T2 :" & Convert_CalcType(logValues.Sens2_T, EnumCalcType.Temperature)

        ' Counters are stored in tenths: 12345 shows as "1234.5Hour" and an HourPerc of 875 as
        ' "%87.5". The decimal separator follows the current culture.
        tmpDataRow.Item(10) = ((logValues.RunHourCnt / 10) & "Hour")
        tmpDataRow.Item(11) = ((logValues.LoadRunHourCnt / 10) & "Hour")
        tmpDataRow.Item(12) = ("%" & (logValues.HourPerc / 10))
        tmpDataRow.Item(13) = (logValues.MtrStrtCnt)
        ' MtrState is the low byte of record offset 31, so strDK45MKII_MtrStts needs an entry for
        ' every state the device reports.
        tmpDataRow.Item(14) = strDK45MKII_MtrStts(logValues.MtrState)



        tmpTable.Rows.Add(tmpDataRow)
    End Sub

    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim strTmp As String = ""

        ' The time is packed into one 32-bit value as bit fields: seconds/2 in bits 0-4, minutes
        ' in 5-10, hours in 11-15, day in 16-20, month in 21-24 and years since 2000 in 25-31.
        ' Seconds are stored halved, so a field of 10 shows as 20 and odd seconds never appear.
        Dim Seconds As Integer = (Get_MaskedValue(tmpDate, 0, 5) << 1)
        Dim Minutes As Integer = Get_MaskedValue(tmpDate, 5, 6)
        Dim Hours As Integer = Get_MaskedValue(tmpDate, 11, 5)
        Dim Days As Integer = Get_MaskedValue(tmpDate, 16, 5)
        Dim Months As Integer = Get_MaskedValue(tmpDate, 21, 4)
        Dim Years As Integer = (Get_MaskedValue(tmpDate, 25, 7) + 2000)

        ' Fields are not zero padded, so day 1 of month 6 prints as "1.6." and minute 5 as ".5.".
        strTmp = Days.ToString & "." & Months.ToString & "." & Years.ToString & vbNewLine &
                 Hours.ToString & "." & Minutes.ToString & "." & Seconds.ToString

        Return strTmp
    End Function

    ''' <summary>
    ''' Event codes map to categories by range: 0 to &amp;H1E alarm, &amp;H40 to &amp;H48 input
    ''' alarm, &amp;H80 to &amp;H87 input warning, &amp;H88 to &amp;HA2 warning, &amp;H800 periodic,
    ''' &amp;H1001 to &amp;H1010 programming level, &amp;H2006 programming modified, anything else
    ''' &amp;HFF. The category comes back as a decimal string, such as "255", which the caller
    ''' converts back to Byte.
    ''' </summary>
    Private Function Resolve_EventCode(ByVal code As Integer) As String
        Dim tmpResult As Byte = 0

        If (code > -1 And code < &H1F) Then
            tmpResult = &H0   'Alarm 

        ElseIf (code > &H3F And code < &H49) Then
            tmpResult = &H1 ' 'AW Event

        ElseIf (code > &H7F And code < &H88) Then
            tmpResult = &H2 'Warning

        ElseIf (code > &H87 And code < &HA3) Then
            tmpResult = &H3 '"Warning"

        ElseIf (code = &H800) Then
            tmpResult = &H4 '"Periodic"

        ElseIf (code > &H1000 And code < &H1011) Then
            tmpResult = &H5 ' 'PGM Mode Entrance

        ElseIf (code = &H2006) Then
            tmpResult = &H6 '" PGM Modified"

        Else
            tmpResult = &HFF
        End If

        Return CType(tmpResult, String)
    End Function

    ''' <summary>
    ''' Each table is indexed by the code minus the start of its range, so &amp;H85 reads
    ''' str411_InputWarnings(5) and &amp;H1001 reads str411_ProgrammingLevel(0). The tables
    ''' therefore need at least 31, 9, 8, 27 and 16 entries. Periodic and PGM Modified rows leave
    ''' the Alarms column empty.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByRef tmpRow As DataRow)

        Select Case CType(Resolve_EventCode(eventcode), Byte)
            Case &H0   'Alarm 

                tmpRow(2) = "Alarm"
                tmpRow(3) = str411_Alarms(eventcode)

            Case &H1 ' 'AW Event
                tmpRow(2) = "Input Alarm"
                tmpRow(3) = str411_InputAlarmsEvent(eventcode - &H40)
            Case &H2 'Warning
                tmpRow(2) = "Input Warning"
                tmpRow(3) = str411_InputWarnings(eventcode - &H80)

            Case &H3 '"Warning"
                tmpRow(2) = "Warning"
                tmpRow(3) = str411_Warnings(eventcode - &H88)

            Case &H4 '"Periodic"
                tmpRow(2) = "Periodic"

            Case &H5 ' 'PGM Mode Entrance
                tmpRow(2) = "PGM Mode Entrance"
                tmpRow(3) = str411_ProgrammingLevel((eventcode - &H1000) - 1)

            Case &H6 '" PGM Modified"
                tmpRow(2) = "PGM Modified"
            Case &HFF
                tmpRow(2) = ""
                tmpRow(3) = ""

        End Select

    End Sub

    ''' <summary>
    ''' Each index from Convert_BitmapIndexIntArray selects a name in str411_Alarms. Entries of 255
    ''' are skipped, and each name ends with CR LF.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim strtmp As String = ""
        Dim tmpIntArry() As Integer = Convert_BitmapIndexIntArray(AlarmBits)

        For i As Integer = 0 To tmpIntArry.Length - 1
            If (tmpIntArry(i) <> 255) Then
                strtmp &= str411_Alarms(tmpIntArry(i)) & ControlChars.Cr & ControlChars.Lf
            End If
        Next

        Return strtmp
    End Function

    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String
        Dim strtmp As String = ""
        Dim tmpIntArry() As Integer = Convert_BitmapIndexIntArray(WarningBits)

        For i As Integer = 0 To tmpIntArry.Length - 1
            If (tmpIntArry(i) <> 255) Then
                strtmp &= str411_Warnings(tmpIntArry(i)) & ControlChars.Cr & ControlChars.Lf
            End If
        Next

        Return strtmp
    End Function

    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim strtmp As String = ""
        Dim tmpIntArry() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)

        For i As Integer = 0 To tmpIntArry.Length - 1
            If (tmpIntArry(i) <> 255) Then
                strtmp &= str411_InputAlarms(tmpIntArry(i)) & ControlChars.Cr & ControlChars.Lf
            End If
        Next

        Return strtmp
    End Function

#Region "Write Event To File"
    Private Sub Write_EventToFile()
        Dim Btn_ReadFromFileSts As Boolean = Btn_RdFrmFile.Enabled
        Dim Btn_ReadFromDeviceSts As Boolean = Btn_RdFrmDev.Enabled
        Dim Btn_WriteToDeviceSts As Boolean = Btn_WrToDev.Enabled
        Dim Btn_WriteToFileSts As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False

        Btn_WriteEventsToFile.Enabled = False

        Try
            Dim SaveCsvFile As New SaveFileDialog
            With SaveCsvFile
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath

                FileSaveTime = Now
                ' The name is built from the slave address padded to three digits, then the date
                ' as ddMMyy and the time as HHmmss. Slave address 7 gives
                ' "EventRecord_DK45MKII_ID007_" followed by those two parts.
                .FileName = "EventRecord_DK45MKII_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                Dim DialogResult As DialogResult = .ShowDialog()

                If (DialogResult = Windows.Forms.DialogResult.OK) Then

                    Dim tmpresult As Boolean
                    ' Filter index 1 writes CSV; any other choice writes text.
                    If (.FilterIndex = 1) Then
                        tmpresult = EventListSaveToCSV(.FileName, Dgv_Events)
                        If (tmpresult) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim tmfInfoFl As New FileInfo(.FileName)
                            ' The folder is remembered only after a successful write, so the next
                            ' dialog opens there.
                            My.Settings.CnfgPrmPath = tmfInfoFl.DirectoryName
                        End If
                    Else
                        tmpresult = EventListSaveToText(.FileName, Dgv_Events)
                        If (tmpresult) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim tmfInfoFl As New FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = tmfInfoFl.DirectoryName
                        End If
                    End If

                End If
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

        ' Both event buttons end enabled whatever their earlier state; the other buttons get their
        ' saved states back.
        Btn_ReadEventLogFromDevice.Enabled = True

        Btn_WriteEventsToFile.Enabled = True


        Btn_RdFrmFile.Enabled = Btn_ReadFromFileSts
        Btn_RdFrmDev.Enabled = Btn_ReadFromDeviceSts
        Btn_WrToDev.Enabled = Btn_WriteToDeviceSts
        Btn_WrToFile.Enabled = Btn_WriteToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

#End Region

#End Region
End Class
End Namespace
