' Sets device counters, resets min/max and demand values, and reads, tabulates and saves the
' device event log from a form, all through the shared Modbus helpers. The counter and reset
' writes first call UnLockDevCnfgRdPassWord and go on only when it returns 1. Each request is
' staged with SetMBVars and the shared MBWrRegBuf, MBRegisterDataVar or MBRdRegBuf before a Glb_
' call sends it, so every step overwrites those buffers. Event records pass from
' Read_EventsFromDevice through Resolve_EventLogRawData into Records; LoadEvents then reverses
' them into RecordsSorted and turns each into a row of the table that Init_EventsTable builds.
' Write_EventToFile saves that table from the grid.
Imports System.Math
Imports DK_MultiControls.MBVariable
Imports DK_MultiControls.CnfCnvrsn
Imports DK_MultiControls.Global_Subs
Imports System.IO.Ports
Imports System.Threading

Imports System.Security

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form


#Region "Counters"

    ''' <summary>
    ''' Prompts for a value, scales it by tmpMultiply and writes it to the counter at tmpAddr. Every
    ''' caller uses 10, so typing 12345 sends 123450. A scaled value that does not fit in UInt32
    ''' is refused with a message; any other exception ends in the Catch with no message shown.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UInt16)
        Try
            Dim tmpStr As String, tmpValue As UInt32 = 0
            tmpStr = InputBox("Set Counter Value :", "Rainbow Plus")
            If IsNumeric(tmpStr) = True Then
                If (tmpStr.IsUint32 = True) Then
                    UInt32.TryParse(tmpStr, tmpValue)
                    ' CLng makes the multiplication run in Long, so a value that is too big is
                    ' caught here instead of raising an overflow. For example, 500000000 × 10 =
                    ' 5000000000 is above UInt32.MaxValue (4294967295), so it is refused.
                    If (CLng(tmpValue) * tmpMultiply > UInt32.MaxValue) Then
                        MsgBox("Counter Value Out Of Range")
                    ElseIf (Write_CounterValueUint32(tmpValue * tmpMultiply, tmpAddr) = True) Then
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
    ''' Returns True only when the unlock, the two-register value write and the single-register
    ''' write to Addr all acknowledge with 1. Any other acknowledgement, or any exception, gives
    ''' False. A failure at the last step leaves the value registers at 4096 already written.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        Dim RetAckVar As Integer
        Try
            RetAckVar = UnLockDevCnfgRdPassWord()
            If RetAckVar = 1 Then

                ' The value is split into 16-bit words, with the high word in slot 1 and the low
                ' word in slot 0. For example, 123450 = 1 × 65536 + 57914, so slot 1 holds 1 and
                ' slot 0 holds 57914.
                MBWrRegBuf(1) = CVal >> 16
                MBWrRegBuf(0) = CVal And &HFFFF
                SetMBVars(4096, 2, 1)
                RetAckVar = Glb_WriteMultiRegister()
                If RetAckVar = 1 Then
                    ' The counter address itself receives this fixed constant, not the value. The
                    ' value goes to the registers at 4096 in the step before.
                    MBRegisterDataVar = 43690
                    SetMBVars(Addr, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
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
#Region "Counters Set Values"

    ''' <summary>
    ''' Each Set handler differs only in its target address. The addresses run &amp;H4008 to
    ''' &amp;H400B and then &amp;H400D to &amp;H4010, so &amp;H400C is not used by any of them.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4008)
    End Sub
    Private Sub Btn_Counters_kWExp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4009)
    End Sub
    Private Sub Btn_Counters_kVArInd1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400A)
    End Sub
    Private Sub Btn_Counters_kVArCap1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400B)
    End Sub
    Private Sub Btn_Counters_kWImp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400D)
    End Sub
    Private Sub Btn_Counters_kWExp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400E)
    End Sub
    Private Sub Btn_Counters_kVArInd2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400F)
    End Sub
    Private Sub Btn_Counters_kVArCap2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4010)
    End Sub

#End Region

#Region "Counters Reset"
    Private Sub Btn_Reset_MinCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            If ResetCounters(&H4003, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Writes the numbers startIndx through startIndx + cCount − 1 one at a time to the same
    ''' register Addr. With 15 and 92 it sends 92..106; with 15 and 107 it sends 107..121. The loop
    ''' stops at the first write not acknowledged with 1, so writes already sent stay applied while
    ''' the caller is told the reset failed.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Int32, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        'MinCounters
        Dim ReadActAckVar As Integer = UnLockDevCnfgRdPassWord()
        If ReadActAckVar = 1 Then
            For KuntVar As Integer = 0 To cCount - 1
                MBRegisterDataVar = KuntVar + startIndx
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
    Private Sub Btn_Reset_MaxCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            If ResetCounters(&H4003, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If


        End If
    End Sub
#End Region

    Private Sub Btn_ResetMinMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Min , Max  values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            If ResetMinMaxDemands(&H4014) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If

        End If
    End Sub

    Private Sub Btn_ResetDemands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset  Demands values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            If ResetMinMaxDemands(&H4013) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sends the single constant 9876 to Addr after unlocking. Both the min/max and the demands
    ''' buttons use it; only the address differs. There is no Try here, so an exception from these
    ''' calls reaches the click handler.
    ''' </summary>
    Private Function ResetMinMaxDemands(ByVal Addr As Integer)
        Dim ReadActAckVar As Integer = UnLockDevCnfgRdPassWord()
        If ReadActAckVar = 1 Then
            MBRegisterDataVar = 9876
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

#End Region

#Region "Events"

    ''' <summary>
    ''' Tmr_Scada is stopped during the save and then set back to its earlier state, not forced on,
    ''' so a timer that was already off stays off.
    ''' </summary>
    Private Sub Btn_WriteEventsToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        Dim IsScdTmrEnbld As Boolean
        IsScdTmrEnbld = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Write_EventToFile()
        Tmr_Scada.Enabled = IsScdTmrEnbld
    End Sub

    Private Sub Btn_ReadEventLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        Dim IsScdTmrEnbld As Boolean
        IsScdTmrEnbld = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Read_EventsFromDevice()
        Tmr_Scada.Enabled = IsScdTmrEnbld
    End Sub

    ''' <summary>
    ''' Reads the record count first, then seven pages. For each page it writes the page number 0..6
    ''' to &amp;H2026 and reads one block at &amp;HC00, which holds 64 records, so up to 448 records
    ''' are collected. On every exit path the four read/write buttons and the menu item go back to
    ''' their captured states. The two event-log buttons are re-enabled on every exit path as well,
    ''' except when the form is already disposed at the end.
    ''' </summary>
    Private Sub Read_EventsFromDevice()

        Dim ReadAckVar As Integer
        Dim StrtAddrVar As UInt16

        ' These states are captured before Set_ReadWriteButtons runs so that they can be put back
        ' afterwards. The menu item's state goes into the shared field BtMdTlStrpMnItmSts, which
        ' Write_EventToFile also uses.
        Dim IsRdFrmFileBtnEnDsStat As Boolean = Btn_RdFrmFile.Enabled, IsRdFrmDevBtnEnDsStat As Boolean = Btn_RdFrmDev.Enabled, IsWrFromDevBtnEnDsStat As Boolean = Btn_WrToDev.Enabled, IsWrToFileBtnEnDsStat As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Dim tmpEventLogInst As EventLog

        Try
            StrtAddrVar = &H2942
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(StrtAddrVar, 1, 1)
            ReadAckVar = Glb_ReadHoldingRegister()

            SetPrgrssBrVal(True, 768, 250, 1, 0)

            If ReadAckVar = 1 Then
                'value is one means eventlog memory not empty
                EventIndexPointer = MBRdRegBuf(0) - 1
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                ' The old records are cleared before any page is read, so a read that fails
                ' partway leaves only the pages that succeeded in Records.
                Records.Clear()
                For fIndx As Integer = 0 To 6

                    MBRegisterDataVar = fIndx
                    SetMBVars(&H2026, 1, 1)
                    TlStrp_ReadState.Text = "Event Read Started"
                    ReadAckVar = Glb_WriteSingleRegister()

                    If ReadAckVar = 1 Then
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(&HC00, 64, 32)
                        ReadAckVar = Glb_ReadHoldingRegister()
                        If ReadAckVar = 1 Then
                            ' Each block is decoded as 64 records of 32 registers each, at offsets
                            ' 0, 32, ..., 2016. MBRdRegBuf must therefore hold at least 2048
                            ' entries.
                            For aaaa As Byte = 0 To 63
                                tmpEventLogInst = New EventLog(1)
                                Resolve_EventLogRawData(tmpEventLogInst, MBRdRegBuf, aaaa)
                                Records.Add(tmpEventLogInst)
                            Next
                        Else
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"

                            Btn_RdFrmFile.Enabled = IsRdFrmFileBtnEnDsStat
                            Btn_RdFrmDev.Enabled = IsRdFrmDevBtnEnDsStat
                            Btn_WrToDev.Enabled = IsWrFromDevBtnEnDsStat
                            Btn_WrToFile.Enabled = IsWrToFileBtnEnDsStat
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Return
                        End If
                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"

                        Btn_RdFrmFile.Enabled = IsRdFrmFileBtnEnDsStat
                        Btn_RdFrmDev.Enabled = IsRdFrmDevBtnEnDsStat
                        Btn_WrToDev.Enabled = IsWrFromDevBtnEnDsStat
                        Btn_WrToFile.Enabled = IsWrToFileBtnEnDsStat
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Return
                    End If

                Next
                ' This check skips updating the grid and the buttons if the form was closed while
                ' the pages were being read.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadEvents()
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True
                    TlStrp_ReadState.Text = "Event Read Finished"
                End If

            Else
                'value is zero means eventlog is empty
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Btn_ReadEventLogFromDevice.Enabled = True
            End If

        Catch ex As Exception
            TlStrp_ReadState.Text = "Event Read Fail"
            MsgBox("Read_EventsFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True
        End Try

        Btn_RdFrmFile.Enabled = IsRdFrmFileBtnEnDsStat
        Btn_RdFrmDev.Enabled = IsRdFrmDevBtnEnDsStat
        Btn_WrToDev.Enabled = IsWrFromDevBtnEnDsStat
        Btn_WrToFile.Enabled = IsWrToFileBtnEnDsStat
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Decodes record Indx from the register block, with every field offset counted from 32 × Indx.
    ''' The 32-bit fields sit two registers apart, at offsets 0, 6, 13, 15, 26 and 28. Pairs of
    ''' 8-bit fields share one register, read once with selector 0 and once with 1. Offsets 5, 12
    ''' and 31 are never read.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16, ByVal Indx As Byte)

        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0 + 32 * Indx)

        eventLog.Evnt = RawData(2 + 32 * Indx)

        eventLog.InputStates = Convert_MBUshortToUint8(RawData, 3 + 32 * Indx, 0)
        eventLog.OutStates = Convert_MBUshortToUint8(RawData, 4 + 32 * Indx, 1)
        eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 6 + 32 * Indx)

        eventLog.PressSensor1 = Convert_MBUshortToUint8(RawData, 8 + 32 * Indx, 0)
        eventLog.PressSensor2 = Convert_MBUshortToUint8(RawData, 8 + 32 * Indx, 1)

        eventLog.PressSensor3 = Convert_MBUshortToUint8(RawData, 9 + 32 * Indx, 0)
        eventLog.AnalogSensor1Temp = Convert_MBUshortToUint8(RawData, 9 + 32 * Indx, 1)
        eventLog.AnalogSensor2Temp = Convert_MBUshortToUint8(RawData, 10 + 32 * Indx, 0)
        eventLog.AnalogSensor3Temp = Convert_MBUshortToUint8(RawData, 10 + 32 * Indx, 1)
        eventLog.PT100Temp = Convert_MBUshortToUint8(RawData, 11 + 32 * Indx, 0)

        eventLog.RunHourCnt = Convert_MBUshortToUint32(RawData, 13 + 32 * Indx)
        eventLog.LoadRunHourCnt = Convert_MBUshortToUint32(RawData, 15 + 32 * Indx)

        eventLog.R_V1 = RawData(17 + 32 * Indx)
        eventLog.R_V2 = RawData(18 + 32 * Indx)
        eventLog.R_V3 = RawData(19 + 32 * Indx)

        eventLog.R_I1 = RawData(20 + 32 * Indx)
        eventLog.R_I2 = RawData(21 + 32 * Indx)
        eventLog.R_I3 = RawData(22 + 32 * Indx)

        eventLog.R_Freq = RawData(23 + 32 * Indx)

        eventLog.TotalActivePower = RawData(24 + 32 * Indx)
        eventLog.TotalPowerFactor = Convert_MBUshortToUint8(RawData, 25 + 32 * Indx, 0)

        eventLog.MtrStrtCnt = Convert_MBUshortToUint32(RawData, 26 + 32 * Indx)
        eventLog.FanStrtCnt = Convert_MBUshortToUint32(RawData, 28 + 32 * Indx)
        ' Only selector 1 of register 30 is read for the motor state; selector 0 of that register
        ' is not used.
        eventLog.MtrState = Convert_MBUshortToUint8(RawData, 30 + 32 * Indx, 1)

    End Sub

    ''' <summary>
    ''' Builds 16 columns whose positions 0..15 are the indexes that Resolve_EventLogData fills, so
    ''' the two lists must stay in the same order. This must run before LoadEvents, which uses
    ''' Tables(0).
    ''' </summary>
    Private Sub Init_EventsTable()

        Dim eventTable As New DataTable("Events")

        eventTable.Columns.Add("Event No", GetType(Integer))
        eventTable.Columns.Add("Date", GetType(String))
        eventTable.Columns.Add("Type", GetType(String))
        eventTable.Columns.Add("Digital Input States", GetType(String))
        eventTable.Columns.Add("Digital Output States", GetType(String))
        eventTable.Columns.Add("Alarms", GetType(String))
        eventTable.Columns.Add("Pressure", GetType(String))
        eventTable.Columns.Add("Temp", GetType(String))
        eventTable.Columns.Add("Run Hour", GetType(String))
        eventTable.Columns.Add("Loaded Run Hour", GetType(String))
        eventTable.Columns.Add("Phase", GetType(String))
        eventTable.Columns.Add("Current", GetType(String))
        eventTable.Columns.Add("Freq", GetType(String))
        eventTable.Columns.Add("Power", GetType(String))
        eventTable.Columns.Add("Eng-Fan Start Cnt.", GetType(String))
        eventTable.Columns.Add("Eng. State", GetType(String))

        EventsDataSet.Tables.Add(eventTable)

    End Sub

    Private Sub LoadEvents()

        Dim eventIndx As Integer

        Dim eventLogInst As EventLog

        Dgv_Events.DataSource = Nothing
        RecordsSorted.Clear()
        EventsDataSet.Tables(0).Clear()

        ' Walks backward from EventIndexPointer, so RecordsSorted holds the records in reverse of
        ' device order, and the last record read becomes Event No 1.
        For eventIndex As Integer = EventIndexPointer To 0 Step -1
            eventLogInst = Records.Item(eventIndex)
            RecordsSorted.Add(eventLogInst)
        Next

        eventIndx = 0
        For Each tmpRecord As EventLog In RecordsSorted
            Resolve_EventLogData(EventsDataSet.Tables(0), tmpRecord, eventIndx + 1)

            eventIndx += 1
        Next tmpRecord

        Dgv_Events.DataSource = EventsDataSet.Tables(0)

    End Sub

    ''' <summary>
    ''' Column 2 always gets the same fixed text here. Resolve_EvenAlarmsAndArguments, which would
    ''' fill columns 2 and 3 from an event code, is not called.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)
        Dim newRow As DataRow
        newRow = tmpTable.NewRow()
        newRow(0) = indx
        newRow(1) = Resolve_EventDate(logValues.RecordTime)

        newRow(2) = "kayıt tipi"

        ' Base-2 text has no leading zeros, so input states of 5 show as "101" and 0 shows as "0".
        newRow(3) = Convert.ToString(logValues.InputStates, 2)
        newRow(4) = Convert.ToString(logValues.OutStates, 2)

        ' Resolve_EventAlarm already ends each name with a newline, so this adds one more blank
        ' line at the end.
        newRow(5) = Resolve_EventAlarm(logValues.AlarmBits) + vbNewLine

        newRow(6) = "P1: " + Convert_CalcType(logValues.PressSensor1, 96) + vbNewLine + _
        "P2: " + Convert_CalcType(logValues.PressSensor2, 96) + vbNewLine + _
        "P3: " + Convert_CalcType(logValues.PressSensor3, 96) + vbNewLine
        newRow(7) = "T1: " + Convert_CalcType(logValues.AnalogSensor1Temp, 27) + vbNewLine + _
        "T2: " + Convert_CalcType(logValues.AnalogSensor2Temp, 27) + vbNewLine + _
         "T3: " + Convert_CalcType(logValues.AnalogSensor3Temp, 27) + vbNewLine + _
        "PT100: " + Convert_CalcType(logValues.PT100Temp, 27) + vbNewLine

        ' The counter is stored in tenths of an hour. For example, 12345 becomes "1234.5Hour",
        ' with no space before the unit.
        newRow(8) = Decimal.Divide(logValues.RunHourCnt, 10) & "Hour"
        newRow(9) = Decimal.Divide(logValues.LoadRunHourCnt, 10) & "Hour"

        newRow(10) = "V1 :" + Convert_CalcType(logValues.R_V1, 97) + vbNewLine + _
        "V2 :" + Convert_CalcType(logValues.R_V2, 97) + vbNewLine + _
         "V3 :" + Convert_CalcType(logValues.R_V3, 97)

        newRow(11) = "I1 :" + Convert_CalcType(logValues.R_I1, 6) + vbNewLine + _
        "I2 :" + Convert_CalcType(logValues.R_I2, 6) + vbNewLine + _
         "I3 :" + Convert_CalcType(logValues.R_I3, 6)

        newRow(12) = Convert_CalcType(logValues.R_Freq, 26)

        newRow(13) = "Active Power :" + Convert_CalcType(logValues.TotalActivePower, 13) + vbNewLine + _
        "Power Factor :" + Convert_CalcType(logValues.TotalPowerFactor, 25)

        newRow(14) = "Eng. Strt: " & logValues.MtrStrtCnt & vbNewLine & _
        "Fan Strt: " & logValues.FanStrtCnt

        newRow(15) = strDK70_MtrStts(logValues.MtrState)

        tmpTable.Rows.Add(newRow)

    End Sub

    ''' <summary>
    ''' The six (start, width) pairs 0/5, 5/6, 11/5, 16/5, 21/4 and 25/7 cover all 32 bits without
    ''' overlap. The seconds field is shifted left once, so it is doubled and only even seconds
    ''' appear; a field of 15 shows as 30. The year field is added to 2000. No value is zero-padded,
    ''' so 7 minutes prints as "7".
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim tmpStr As String = "", tmpSec As Integer, tmpMin As Integer, tmpHour As Integer
        Dim tmpDay As Integer, tmpMonth As Integer, tmpYear As Integer
        tmpSec = Get_MaskedValue(tmpDate, 0, 5) << 1
        tmpMin = Get_MaskedValue(tmpDate, 5, 6)
        tmpHour = Get_MaskedValue(tmpDate, 11, 5)
        tmpDay = Get_MaskedValue(tmpDate, 16, 5)
        tmpMonth = Get_MaskedValue(tmpDate, 21, 4)
        tmpYear = Get_MaskedValue(tmpDate, 25, 7) + 2000

        tmpStr = tmpDay.ToString() & "." & tmpMonth.ToString() & "." & tmpYear.ToString() & vbNewLine & _
        tmpHour.ToString() & "." & tmpMin.ToString() & "." & tmpSec.ToString()

        Return tmpStr

    End Function

    ''' <summary>
    ''' Maps a raw code to a category from 0 to 6 by range, and returns 255 for anything else. For
    ''' example, 70 gives 1, 2048 gives 4, 4100 gives 5 and 4096 gives 255. The Byte is widened to
    ''' the String return type.
    ''' </summary>
    Private Function Resolve_EventCode(ByVal code As Integer) As String

        Dim byteCodes As Byte = 0

        If code > -1 And code < 31 Then '0-30
            byteCodes = 0
        ElseIf code > 63 And code < 73 Then   '64-72
            byteCodes = 1
        ElseIf code > 127 And code < 136 Then '128-135
            byteCodes = 2
        ElseIf code > 135 And code < 163 Then '136-162
            byteCodes = 3
        ElseIf code = 2048 Then
            byteCodes = 4
        ElseIf code > 4096 And code < 4113 Then '4097-4112
            byteCodes = 5
        ElseIf code = 8198 Then
            byteCodes = 6
        Else
            byteCodes = 255
        End If

        Return byteCodes

    End Function

    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByRef tmpRow As DataRow)

        Dim res As Byte
        res = Resolve_EventCode(eventcode)

        ' Each case subtracts the start of its range to index its name table. Code 70 reads entry
        ' 6 of the input alarm names, and code 4097 reads entry 0 of the programming level names.
        ' Cases 4 and 6 leave column 3 as it was.
        Select Case res
            Case 0
                tmpRow(2) = "Alarm"
                tmpRow(3) = strDK70_Alarms(eventcode)
            Case 1
                tmpRow(2) = "Input Alarm"
                tmpRow(3) = str411_InputAlarmsEvent(eventcode - 64)
            Case 2
                tmpRow(2) = "Input Warning"
                tmpRow(3) = str411_InputWarnings(eventcode - 128)
            Case 3
                tmpRow(2) = "Warning"
                tmpRow(3) = strDK70_Warnings(eventcode - 136)
            Case 4
                tmpRow(2) = "Periodic"
            Case 5
                tmpRow(2) = "PGM Mode Entrance"
                tmpRow(3) = str411_ProgrammingLevel(eventcode - 4096 - 1)
            Case 6
                tmpRow(2) = "PGM Modified"
            Case 255
                tmpRow(2) = ""
                tmpRow(3) = ""
        End Select

    End Sub

    ''' <summary>
    ''' Entries equal to 255 in the index array from Convert_BitmapIndexIntArray are skipped. Each
    ''' other entry adds one alarm name on its own line, so the result is empty when no index is
    ''' kept.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt64) As String
        Dim tmpStrBtmp As String = ""
        Dim tmpBtMpArr() As Integer = Convert_BitmapIndexIntArray(AlarmBits)
        For uuu As Integer = 0 To tmpBtMpArr.Length - 1
            If tmpBtMpArr(uuu) <> 255 Then
                tmpStrBtmp += strDK70_Alarms(tmpBtMpArr(uuu)) & vbNewLine
            End If
        Next
        Return tmpStrBtmp
    End Function

    ''' <summary>
    ''' This works the same way as Resolve_EventAlarm but looks up warning names.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt64) As String
        Dim tmpStrBtmp As String = ""
        Dim tmpBtMpArr() As Integer = Convert_BitmapIndexIntArray(WarningBits)
        For uuu As Integer = 0 To tmpBtMpArr.Length - 1
            If tmpBtMpArr(uuu) <> 255 Then
                tmpStrBtmp += strDK70_Warnings(tmpBtMpArr(uuu)) & vbNewLine
            End If
        Next
        Return tmpStrBtmp
    End Function

    ''' <summary>
    ''' This works the same way as Resolve_EventAlarm but takes a 16-bit input and looks up input
    ''' alarm names.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim tmpStrBtmp As String = ""
        Dim tmpBtMpArr() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)
        For uuu As Integer = 0 To tmpBtMpArr.Length - 1
            If tmpBtMpArr(uuu) <> 255 Then
                tmpStrBtmp += strDK70_InputAlarms(tmpBtMpArr(uuu)) & vbNewLine
            End If
        Next
        Return tmpStrBtmp
    End Function

    Private Sub Write_EventToFile()

        Dim IsRdFrmFileBtnEnDsStat As Boolean = Btn_RdFrmFile.Enabled, IsRdFrmDevBtnEnDsStat As Boolean = Btn_RdFrmDev.Enabled, IsWrFromDevBtnEnDsStat As Boolean = Btn_WrToDev.Enabled, IsWrToFileBtnEnDsStat As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try

            Dim saveFileDialog1 As New SaveFileDialog()

            With saveFileDialog1
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                FileSaveTime = Now
                ' The default name pads the slave address to three digits and stamps it with
                ' FileSaveTime. Slave address 7 gives "ID007", followed by "_ddMMyy_HHmmss".
                .FileName = "EventRecord_DK45MKII_ID" & _
                String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    ' Filter 1 saves as CSV and any other filter saves as text. In both cases the
                    ' saved folder is stored in CnfgPrmPath so that the next dialog opens there.
                    ' If the save function returns False, no message is shown.
                    If .FilterIndex = 1 Then

                        If EventListSaveToCSV(.FileName, Dgv_Events) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim tInf As New IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = tInf.DirectoryName
                        End If
                    Else

                        If EventListSaveToText(.FileName, Dgv_Events) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim tInf As New IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = tInf.DirectoryName
                        End If
                    End If

                End If

                .Dispose()
            End With

        Catch ex As Exception
            MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

        ' These two buttons are always re-enabled here, unlike the others, which go back to the
        ' states captured at entry.
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True

        Btn_RdFrmFile.Enabled = IsRdFrmFileBtnEnDsStat
        Btn_RdFrmDev.Enabled = IsRdFrmDevBtnEnDsStat
        Btn_WrToDev.Enabled = IsWrFromDevBtnEnDsStat
        Btn_WrToFile.Enabled = IsWrToFileBtnEnDsStat
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

#End Region

End Class

End Namespace
