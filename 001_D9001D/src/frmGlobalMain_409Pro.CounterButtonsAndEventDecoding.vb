' Sets energy counters, resets minimum and maximum values, and reads, decodes and shows the
' device's event log on the main form. Counter writes and resets go ahead only when
' UnLockDevCnfgRdPassWord returns 1. Each device exchange first stages an address and count with
' SetMBVars and then runs one Glb_ read or write call, which counts as success only when it
' returns 1. Reading the event log fills the shared Records list and EventIndexPointer. LoadEvents
' and LoadFlashData then reorder Records into RecordsSorted and turn each record into a row of the
' 15-column table built by Init_EventsTable. Read and write buttons are disabled while the log is
' read and then set back to their saved states.
Imports System.Math
Imports D9001D.Module_GALDEVIO_411
Imports D9001D.Module_GALDEVIO_409Pro
Imports D9001D.Module_GALDEVIO_124
Imports D9001D.Module_Device
Imports D9001D.Module_DeviceFile

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------------------------------'

#Region "Reset Min/Max Counters"
    ''' <summary>
    ''' Asks for a counter value and writes it to the register at tmpAddr after scaling by
    ''' tmpMultiply. With a multiplier of 10, an entry of 123 is sent as 1230. A scaled value that
    ''' does not fit reports a failed update; any other exception ends in the empty Catch, so no
    ''' message is shown in that case.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Int32, ByVal tmpAddr As UInt16)
        Dim dirtystring As String
        Dim tmpUint As UInt32
        Try
            tmpUint = 0
            dirtystring = InputBox("Set Counter Value :", "Rainbow Plus")
            ' Text accepted by IsNumeric must still pass IsUint32 before it is parsed, so numeric
            ' text that IsUint32 rejects gets the decimal message.
            If IsNumeric(dirtystring) Then
                If dirtystring.IsUint32 = True Then
                    ' The TryParse result is not checked; tmpUint was set to 0 just before, so a
                    ' failed parse would leave 0.
                    UInt32.TryParse(dirtystring, tmpUint)
                    ' The product is computed wider than UInt32 and narrowed when passed. For
                    ' example, 500000000 × 10 = 5000000000 exceeds 4294967295, which raises the
                    ' OverflowException caught below.
                    If Write_CounterValueUint32(tmpUint * tmpMultiply, tmpAddr) = True Then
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
        Catch ex As OverflowException
            MsgBox("Counter Value Update Failed")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes CVal as two 16-bit words at 4096 and then writes &amp;HAAAA to Addr. It returns True
    ''' only if the unlock and both writes return 1, and any exception yields False.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        Try
            If UnLockDevCnfgRdPassWord() = 1 Then
                ' The high word goes to index 1 and the low word to index 0. For example, 70000
                ' (&H11170) gives MBWrRegBuf(1) = 1 and MBWrRegBuf(0) = &H1170, while 1230 gives 0
                ' and 1230.
                MBWrRegBuf(1) = CUShort(CVal >> 16 And &HFFFFUL)
                MBWrRegBuf(0) = CUShort(CVal And &HFFFFUL)
                SetMBVars(4096US, 2, 1)
                If Glb_WriteMultiRegister() = 1 Then
                    ' This second write happens only after the two-word write succeeds. If it
                    ' fails, False is returned even though the words at 4096 have already been
                    ' written.
                    MBRegisterDataVar = &HAAAAUI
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
        Catch ex As Exception : Return False
        End Try
    End Function
#Region "Write Current"
    ''' <summary>
    ''' Each Set button passes multiplier 10 and its own register. The first group uses 16392–16395
    ''' and the second 16397–16400, and 16396 is not used by any button here.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWImp1_Set.Click
        Write_CounterValue(10, 16392)
    End Sub
    Private Sub Btn_Counters_kWExp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWExp1_Set.Click
        Write_CounterValue(10, 16393)
    End Sub
    Private Sub Btn_Counters_kVArInd1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArInd1_Set.Click
        Write_CounterValue(10, 16394)
    End Sub
    Private Sub Btn_Counters_kVArCap1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArCap1_Set.Click
        Write_CounterValue(10, 16395)
    End Sub
    Private Sub Btn_Counters_kWImp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWImp2_Set.Click
        Write_CounterValue(10, 16397)
    End Sub
    Private Sub Btn_Counters_kWExp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWExp2_Set.Click
        Write_CounterValue(10, 16398)
    End Sub
    Private Sub Btn_Counters_kVArInd2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArInd2_Set.Click
        Write_CounterValue(10, 16399)
    End Sub
    Private Sub Btn_Counters_kVArCap2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArCap2_Set.Click
        Write_CounterValue(10, 16400)
    End Sub
#End Region
    Private Sub Btn_Reset_MinCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Reset_MinCounters.Click
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' With 15 writes starting at 92, the values 92 to 106 are written in turn to register
            ' 16387.
            If ResetCounters(16387, 15, 92) = True Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlocks once, then writes startIndx, startIndx+1, … startIndx+cCount-1 one at a time to the
    ''' same register Addr. With cCount 0 the loop does nothing and True is returned after a
    ''' successful unlock.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Int32, ByVal cCount As Int32, ByVal startIndx As Integer) As Boolean
        Dim i As Integer
        Dim tmpResult As Int32

        tmpResult = UnLockDevCnfgRdPassWord()
        If tmpResult = 1 Then
            For i = 0 To cCount - 1
                MBRegisterDataVar = i + startIndx
                SetMBVars(Addr, 1, 1)
                ' The first failed write stops the loop at once, and writes already done are not
                ' undone, so a False result can mean a partial reset.
                If Glb_WriteSingleRegister() <> 1 Then
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Btn_Reset_MaxCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Reset_MaxCounters.Click
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Values 107 to 121 are written here, continuing directly after the 92–106 range used
            ' for minimum values.
            If ResetCounters(16387, 15, 107) = True Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
#End Region
#Region "Data Log"

    Private Sub Btn_WriteEventsToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        ' Queues a job with AddJob instead of writing on the click itself.
        AddJob(Jobs.WriteEvent, 1, False)
    End Sub

    Private Sub Btn_ReadEventLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        ' Queues a job with AddJob instead of reading on the click itself.
        AddJob(Jobs.ReadEvents, 1, False)
    End Sub


    ''' <summary>
    ''' Reads the slot pointer, then selects and reads each of 250 event slots in order, decoding
    ''' each into an EventLog appended to Records. LoadEvents runs only after all 250 slots have
    ''' been read.
    ''' </summary>
    Private Sub Read_EventsFromDevice()
        Dim tmp_Btn_RdFrmFile_Enabled_Status As Boolean = Btn_RdFrmFile.Enabled
        Dim tmp_Btn_RdFrmDev_Enabled_Status As Boolean = Btn_RdFrmDev.Enabled
        Dim tmp_Btn_WrToDev_Enabled_Status As Boolean = Btn_WrToDev.Enabled
        Dim tmp_Btn_WrToFile_Enabled_Status As Boolean = Btn_WrToFile.Enabled

        ' The states are captured before Set_ReadWriteButtons disables them, so the restore puts
        ' back what the user had rather than the disabled state.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim tmp_Btn_ReadDataLogFromDevice_Enabled_Status As Boolean = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False
        Dim tmp_Btn_WriteDataLogToFile_Enabled_Status As Boolean = Btn_WriteDataLogToFile.Enabled
        Btn_WriteDataLogToFile.Enabled = False
        ' BtMdTlStrpMnItmSts is a form field rather than a local, so the saved menu state is
        ' shared with any other code that uses that field.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        '-----------------------------------------------------------------'
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False
        Dim ResultStatus As Integer = 0
        Dim Indx As Integer
        Dim StartAddr As UInt16
        StartAddr = &H5167S 'Baslangic Adresi
        Try
            ' Clearing first means a failed or short read cannot leave an older value in
            ' MBRdRegBuf(0) that would be taken as the pointer.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(StartAddr, 1, 1)
            ResultStatus = Glb_ReadHoldingRegister()
            SetPrgrssBrVal(True, 768, 250, 1, 0)
            If ResultStatus = 1 Then
                ' EventIndexPointer is later used by LoadEvents as the starting slot of the
                ' display order, so it must lie between 0 and 249.
                EventIndexPointer = MBRdRegBuf(0)
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                ' Records is emptied so that after the loop, list index n holds slot n, which
                ' LoadEvents relies on.
                Records.Clear()
                For Indx = 0 To 249
                    ' Each slot is selected by writing its number to &H4005, then its 32 registers
                    ' are read from &H1000. That matches the 32 registers Resolve_EventLogRawData
                    ' expects.
                    MBRegisterDataVar = Indx
                    SetMBVars(&H4005S, 1, 1)
                    TlStrp_ReadState.Text = "Event Read Started"
                    ResultStatus = Glb_WriteSingleRegister()
                    If ResultStatus = 1 Then
                        ' Zeroing the buffer keeps data from the previous slot out of this slot's
                        ' decoding.
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(&H1000S, 32, 1)
                        ResultStatus = Glb_ReadHoldingRegister()
                        If ResultStatus = 1 Then
                            Dim NewRecord As EventLog
                            NewRecord = New EventLog(1)
                            Resolve_EventLogRawData(NewRecord, MBRdRegBuf)
                            Records.Add(NewRecord)
                        Else
                            ' Exit Sub skips the restore at the end, so the restore is repeated
                            ' here. Records is left partly filled and the grid stays empty, and
                            ' Btn_WriteEventsToFile stays disabled.
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"
                            Btn_RdFrmFile.Enabled = tmp_Btn_RdFrmFile_Enabled_Status
                            Btn_RdFrmDev.Enabled = tmp_Btn_RdFrmDev_Enabled_Status
                            Btn_WrToDev.Enabled = tmp_Btn_WrToDev_Enabled_Status
                            Btn_WrToFile.Enabled = tmp_Btn_WrToFile_Enabled_Status
                            Btn_ReadDataLogFromDevice.Enabled = tmp_Btn_ReadDataLogFromDevice_Enabled_Status
                            Btn_WriteDataLogToFile.Enabled = tmp_Btn_WriteDataLogToFile_Enabled_Status
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Exit Sub
                        End If
                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"
                        Btn_RdFrmFile.Enabled = tmp_Btn_RdFrmFile_Enabled_Status
                        Btn_RdFrmDev.Enabled = tmp_Btn_RdFrmDev_Enabled_Status
                        Btn_WrToDev.Enabled = tmp_Btn_WrToDev_Enabled_Status
                        Btn_WrToFile.Enabled = tmp_Btn_WrToFile_Enabled_Status
                        Btn_ReadDataLogFromDevice.Enabled = tmp_Btn_ReadDataLogFromDevice_Enabled_Status
                        Btn_WriteDataLogToFile.Enabled = tmp_Btn_WriteDataLogToFile_Enabled_Status
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Exit Sub
                    End If
                Next Indx
                ' The 250 round trips can outlast the form, so the grid and buttons are touched
                ' only if the form still exists.
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadEvents()
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True
                    TlStrp_ReadState.Text = "Event Read Finished"
                End If
            Else
                ' On a failed pointer read, Records and the grid are left as they were before the
                ' call.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Btn_ReadEventLogFromDevice.Enabled = True
                TlStrp_ReadState.Text = "Event Read Fail"
            End If
        Catch ex As Exception
            If False Then MsgBox("Read_EventsFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' After an exception, execution falls through to the restore below, so the saved
            ' button states still come back.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True
        End Try
        Btn_RdFrmFile.Enabled = tmp_Btn_RdFrmFile_Enabled_Status
        Btn_RdFrmDev.Enabled = tmp_Btn_RdFrmDev_Enabled_Status
        Btn_WrToDev.Enabled = tmp_Btn_WrToDev_Enabled_Status
        Btn_WrToFile.Enabled = tmp_Btn_WrToFile_Enabled_Status
        Btn_ReadDataLogFromDevice.Enabled = tmp_Btn_ReadDataLogFromDevice_Enabled_Status
        Btn_WriteDataLogToFile.Enabled = tmp_Btn_WriteDataLogToFile_Enabled_Status
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub


    ''' <summary>
    ''' RawData must hold at least 32 registers. Registers 20–24 are not decoded.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16)
        ' RecordTime takes registers 0 and 1, since the next field starts at register 2. AlarmBits
        ' likewise takes registers 25 and 26.
        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0) ''Total = 4 Byte
        eventLog.Evnt = Convert_MBUshortToUint8(RawData, 2, 0) ''Total = 1 Byte
        eventLog.Arg = Convert_MBUshortToUint8(RawData, 2, 1) ''Total = 1 Byte
        eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 3, 0) '''Total = 1 Byte
        eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 4, 0) '''Total = 3 Byte
        eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
        eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)
        eventLog.R_V1 = RawData(6) ''Total = 3 Byte
        eventLog.R_V2 = RawData(7)
        eventLog.R_V3 = RawData(8)
        eventLog.R_U12 = RawData(9) ''Total = 3 Byte
        eventLog.R_U23 = RawData(10)
        eventLog.R_U31 = RawData(11)
        eventLog.R_I1 = RawData(12) ''Total = 3 Byte
        eventLog.R_I2 = RawData(13)
        eventLog.R_I3 = RawData(14)
        eventLog.R_Freq = RawData(15) ''Total = 1 Byte
        eventLog.R_TotP = RawData(16) ''Total = 3 Byte
        eventLog.R_TotQ = RawData(17)
        eventLog.R_TotS = RawData(18)
        eventLog.R_Cos = RawData(19) ''Total = 1 Byte
        eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 25) ''Total = 4 Byte
        eventLog.R_THD(0) = Convert_MBUshortToUint8(RawData, 27, 0) ''Total = 9 Byte
        eventLog.R_THD(1) = Convert_MBUshortToUint8(RawData, 27, 1)
        eventLog.R_THD(2) = Convert_MBUshortToUint8(RawData, 28, 0)
        eventLog.R_THD(3) = Convert_MBUshortToUint8(RawData, 28, 1)
        eventLog.R_THD(4) = Convert_MBUshortToUint8(RawData, 29, 0)
        eventLog.R_THD(5) = Convert_MBUshortToUint8(RawData, 29, 1)
        eventLog.R_THD(6) = Convert_MBUshortToUint8(RawData, 30, 0)
        eventLog.R_THD(7) = Convert_MBUshortToUint8(RawData, 30, 1)
        eventLog.R_THD(8) = Convert_MBUshortToUint8(RawData, 31, 0)
        ' The sum covers both byte positions of all 32 registers, including the ones not decoded
        ' into fields, giving 64 values.
        Dim Sum_Str_Checksum As Integer = 0
        Dim Index As Integer
        Dim byteIndex As Integer = 0
        For Index = 0 To 31
            For byteIndex = 0 To 1
                Sum_Str_Checksum += Convert_MBUshortToUint8(RawData, Index, byteIndex)
            Next byteIndex
        Next Index
        ' A zero sum stores &H76. Otherwise only the low 8 bits are kept; for example, a sum of
        ' 300 gives 300 And 255 = 44.
        If Sum_Str_Checksum = 0 Then
            eventLog.R_CRC = &H76S
        Else
            eventLog.R_CRC = Sum_Str_Checksum And &HFFS
        End If
    End Sub
    ''' <summary>
    ''' Column order matters: Resolve_EventLogData fills rows by position 0 to 14, and LoadFlashData
    ''' clones this table. Both therefore need this method to have run first.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim tmpTable As DataTable = New DataTable("Events")
        tmpTable.Columns.Add("Event No", GetType(Int32))
        tmpTable.Columns.Add("Date", GetType(String))
        tmpTable.Columns.Add("Type", GetType(String))
        tmpTable.Columns.Add("Alarms", GetType(String))
        tmpTable.Columns.Add("Phase - N", GetType(String))
        tmpTable.Columns.Add("Phase-Phase", GetType(String))
        tmpTable.Columns.Add("Currents", GetType(String))
        tmpTable.Columns.Add("Freq", GetType(String))
        tmpTable.Columns.Add("Total P", GetType(String))
        tmpTable.Columns.Add("Total Q", GetType(String))
        tmpTable.Columns.Add("Total S", GetType(String))
        tmpTable.Columns.Add("Cos", GetType(String))
        tmpTable.Columns.Add("THD-V", GetType(String))
        tmpTable.Columns.Add("THD-U", GetType(String))
        tmpTable.Columns.Add("THD-I", GetType(String))
        EventsDataSet.Tables.Add(tmpTable)
    End Sub

    ''' <summary>
    ''' Rebuilds the events grid from Records. It needs all 250 slots present in Records and
    ''' EventIndexPointer between 0 and 249, or Records.Item throws.
    ''' </summary>
    Private Sub LoadEvents()
        Dim Indx As Integer
        Dim Subindx As Integer
        Dim tmpRecord As EventLog
        Dgv_Events.DataSource = Nothing
        RecordsSorted.Clear()
        EventsDataSet.Tables(0).Clear()
        ' Order starts at the pointer slot and walks backwards, wrapping from 0 to 249. For
        ' example, pointer 5 gives 5, 4, 3, 2, 1, 0, 249, 248 … 6. Pointer 249 makes the second
        ' loop empty.
        For Indx = EventIndexPointer To 0 Step -1
            tmpRecord = CType(Records.Item(Indx), EventLog)
            RecordsSorted.Add(tmpRecord)
        Next Indx
        For Subindx = 249 To EventIndexPointer + 1 Step -1
            tmpRecord = CType(Records.Item(Subindx), EventLog)
            RecordsSorted.Add(tmpRecord)
        Next Subindx
        ' "Event No" is the position in this order, not the slot number, so row 0 is always the
        ' pointer slot.
        Indx = 0
        For Each Item As EventLog In RecordsSorted
            Resolve_EventLogData(EventsDataSet.Tables(0), Item, Indx)
            Indx += 1
        Next
        Dgv_Events.DataSource = EventsDataSet.Tables(0)
    End Sub


    ''' <summary>
    ''' This uses the same ordering as LoadEvents, and it shares RecordsSorted with it. The data log
    ''' fills a table of its own of the events table's columns, so Dgv_Events, bound to
    ''' EventsDataSet.Tables(0), keeps its records.
    ''' </summary>
    Private Sub LoadFlashData()
        Try
            Dim Indx As Integer
            Dim Subindx As Integer
            Dim tmpRecord As EventLog
            Dgv_DataLog.DataSource = Nothing
            RecordsSorted.Clear()
            ' Clone copies only the columns, not the rows. Any exception below is swallowed and
            ' leaves Dgv_DataLog unbound.
            Dim dataLogTable As DataTable = EventsDataSet.Tables(0).Clone()
            For Indx = EventIndexPointer To 0 Step -1
                tmpRecord = CType(Records.Item(Indx), EventLog)
                RecordsSorted.Add(tmpRecord)
            Next Indx
            For Subindx = 249 To EventIndexPointer + 1 Step -1
                tmpRecord = CType(Records.Item(Subindx), EventLog)
                RecordsSorted.Add(tmpRecord)
            Next Subindx
            Indx = 0
            For Each Item As EventLog In RecordsSorted
                Resolve_EventLogData(dataLogTable, Item, Indx)
                Indx += 1
            Next
            Dgv_DataLog.DataSource = dataLogTable
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_409Pro/LoadFlashData()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one row from a decoded record. Voltages are scaled by VoltTrfRatio, currents by
    ''' CurrTrfRatio/10, and powers by ActRatio; frequency, cos and THD are not scaled. AlarmBits,
    ''' InputStates, OutStates and R_CRC are not written to the row.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)
        Dim Newevent As DataRow = tmpTable.NewRow
        Newevent(0) = indx
        Newevent(1) = Resolve_EventDate(logValues.RecordTime)
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, Newevent)
        Newevent(4) = "V1 :" & Convert_CalcTypeWithType(CInt(logValues.R_V1 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
             "V2 :" & Convert_CalcTypeWithType(CInt(logValues.R_V2 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
             "V3 :" & Convert_CalcTypeWithType(CInt(logValues.R_V3 * VoltTrfRatio), MB411_CalcTypes.VOLTt)
        Newevent(5) = "U12 :" & Convert_CalcTypeWithType(CInt(logValues.R_U12 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
             "U23 :" & Convert_CalcTypeWithType(CInt(logValues.R_U23 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbCrLf & _
             "U31 :" & Convert_CalcTypeWithType(CInt(logValues.R_U31 * VoltTrfRatio), MB411_CalcTypes.VOLTt)
        ' For example, R_I1 = 500 with CurrTrfRatio 20 gives 500 × 20 / 10 = 1000 before
        ' formatting. CInt rounds any fraction to the nearest integer, with halves going to the
        ' even value.
        Newevent(6) = "I1 :" & Convert_CalcTypeWithType(CInt(logValues.R_I1 * CurrTrfRatio / 10), MB411_CalcTypes.CURRNTt) & vbCrLf & _
             "I2 :" & Convert_CalcTypeWithType(CInt(logValues.R_I2 * CurrTrfRatio / 10), MB411_CalcTypes.CURRNTt) & vbCrLf & _
             "I3 :" & Convert_CalcTypeWithType(CInt(logValues.R_I3 * CurrTrfRatio / 10), MB411_CalcTypes.CURRNTt)
        Newevent(7) = Convert_CalcTypeWithType(CInt(logValues.R_Freq), MB411_CalcTypes.FREQt)
        ' Power and cos registers pass through Convert_Uint16ToInt16 before any scaling, while
        ' voltages and currents are used as unsigned values.
        Newevent(8) = Convert_CalcTypeWithType(CInt(Convert_Uint16ToInt16(logValues.R_TotP) * ActRatio), MB411_CalcTypes.kWt)
        Newevent(9) = Convert_CalcTypeWithType(CInt(Convert_Uint16ToInt16(logValues.R_TotQ) * ActRatio), MB411_CalcTypes.kVArt)
        Newevent(10) = Convert_CalcTypeWithType(CInt(Convert_Uint16ToInt16(logValues.R_TotS) * ActRatio), MB411_CalcTypes.kVAt)
        Newevent(11) = Convert_CalcTypeWithType(CInt(Convert_Uint16ToInt16(logValues.R_Cos)), MB411_CalcTypes.COSt)
        Newevent(12) = "THD-V1 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(0)), MB411_CalcTypes.RATEt) & vbCrLf & _
            "THD-V2 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(1)), MB411_CalcTypes.RATEt) & vbCrLf & _
            "THD-V3 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(2)), MB411_CalcTypes.RATEt)
        Newevent(13) = "THD-U12 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(3)), MB411_CalcTypes.RATEt) & vbCrLf & _
            "THD-U23 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(4)), MB411_CalcTypes.RATEt) & vbCrLf & _
            "THD-U31 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(5)), MB411_CalcTypes.RATEt)
        Newevent(14) = "THD-I1 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(6)), MB411_CalcTypes.RATEt) & vbCrLf & _
            "THD-I2 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(7)), MB411_CalcTypes.RATEt) & vbCrLf & _
            "THD-I3 :" & Convert_CalcTypeWithType(CInt(logValues.R_THD(8)), MB411_CalcTypes.RATEt)
        tmpTable.Rows.Add(Newevent)
    End Sub

    ''' <summary>
    ''' Unpacks the packed 32-bit time into fields by bit position: seconds/2 in bits 0–4, minutes
    ''' 5–10, hours 11–15, day 16–20, month 21–24 and years after 2000 in bits 25–31.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim tmpResult As String = ""
        Dim Sec, MI, HR, DY, MO, YR As Integer
        ' The 5-bit field counts two-second steps, so seconds come out even, from 0 to 62.
        Sec = Get_MaskedValue(tmpDate, 0, 5) << 1
        MI = Get_MaskedValue(tmpDate, 5, 6)
        HR = Get_MaskedValue(tmpDate, 11, 5)
        DY = Get_MaskedValue(tmpDate, 16, 5)
        MO = Get_MaskedValue(tmpDate, 21, 4)
        ' Seven bits give an offset of 0 to 127, so years from 2000 to 2127.
        YR = Get_MaskedValue(tmpDate, 25, 7) + 2000

        ' Fields have no zero padding, and the time uses dots as well. For example, &H210005 gives
        ' "1.1.2000", a line break, then "0.0.10".
        tmpResult = DY.ToString & _
            "." & MO.ToString & _
            "." & YR.ToString & vbCrLf & _
            HR.ToString & _
            "." & MI.ToString & _
            "." & Sec.ToString()
        Return tmpResult
    End Function
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByVal Arguments As UInt32, ByRef tmpRow As DataRow)
        ' Codes outside 1–42, including 0, match no case and leave the Type and Alarms cells
        ' DBNull.
        Select Case eventcode
            Case 1 To 32
                tmpRow(2) = "Alarm"
                ' The alarm text is indexed by the event code itself.
                tmpRow(3) = str124_Alarms(eventcode)
                ' Only codes 17, 20, 21 and 23 get the argument appended; for example, argument 3
                ' gives the alarm text followed by " 3".
                If eventcode = 17 Or eventcode = 20 Or eventcode = 21 Or eventcode = 23 Then tmpRow(3) = tmpRow(3) & " " & Arguments
            Case 33
                tmpRow(2) = "Enter to PGM"
                ' For this event the argument, not the event code, selects the programming-level
                ' text.
                tmpRow(3) = str411_ProgrammingLevel(CInt(Arguments))
            Case 34
                tmpRow(2) = "Reset"
            Case 35
                tmpRow(2) = "Output Change"
                tmpRow(3) = "Output No: " & Arguments.ToString
            Case 36
                tmpRow(2) = "Periodic"
            Case 37
                tmpRow(2) = "Input1 Change"
            Case 38
                tmpRow(2) = "Input2 Change"
            Case 39
                tmpRow(2) = "Input3 Change"
            Case 40
                tmpRow(2) = "Input4 Change"
            Case 41
                tmpRow(2) = "Input5 Change"
            Case 42
                tmpRow(2) = "Warning"
                ' The warning text is looked up with index 42, the event code, not with the
                ' argument.
                tmpRow(3) = str409Pro_Alarms(eventcode)
        End Select
    End Sub

    ''' <summary>
    ''' Turns an alarm bitmap into text, one str409Pro_Alarms entry per index returned by
    ''' Convert_BitmapIndexIntArray. Entries equal to &amp;HFF are skipped. Each line ends with
    ''' vbCrLf, and the result is an empty string if every entry is &amp;HFF.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim TmpStringRes As String = ""
        Dim BitIndx() As Int32 = Convert_BitmapIndexIntArray(AlarmBits)
        Dim arrayIndx As Integer
        For arrayIndx = 0 To BitIndx.Length - 1
            If BitIndx(arrayIndx) <> &HFFS Then
                TmpStringRes &= str409Pro_Alarms(BitIndx(arrayIndx)) & vbCrLf
            End If
        Next arrayIndx
        Return TmpStringRes
    End Function


    ''' <summary>
    ''' Same steps and the same str409Pro_Alarms table as Resolve_EventAlarm, so the same bitmap
    ''' gives identical text from both.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String
        Dim TmpStringRes As String = ""
        Dim BitIndx() As Int32 = Convert_BitmapIndexIntArray(WarningBits)
        Dim arrayIndx As Integer
        For arrayIndx = 0 To BitIndx.Length - 1
            If BitIndx(arrayIndx) <> &HFFS Then
                TmpStringRes &= str409Pro_Alarms(BitIndx(arrayIndx)) & vbCrLf
            End If
        Next arrayIndx
        Return TmpStringRes
    End Function

    ''' <summary>
    ''' Same steps for a 16-bit input bitmap, but looks entries up in str411_InputAlarms instead.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim TmpStringRes As String = ""
        Dim BitIndx() As Int32 = Convert_BitmapIndexIntArray(InputAlarmBits)
        Dim arrayIndx As Integer
        For arrayIndx = 0 To BitIndx.Length - 1
            If BitIndx(arrayIndx) <> &HFFS Then
                TmpStringRes &= str411_InputAlarms(BitIndx(arrayIndx)) & vbCrLf
            End If
        Next arrayIndx
        Return TmpStringRes
    End Function


#End Region
End Class
End Namespace
