' Handles the counter and event-log controls of the form. Counter buttons either pass a register
' address to Write_CounterValue or, after a confirmation dialog, call ResetCounters, which unlocks
' the device and then writes a run of consecutive values to one register. Reading the event log
' walks a 250-slot device buffer one record at a time and decodes each 32-word reply into an
' EventLog in Records. LoadEvents then reorders those records from newest to oldest and turns each
' into a row of the first table in EventsDataSet, which is shown in Dgv_Events and can be saved as
' CSV or text. Both long operations disable the read/write buttons while they run and restore the
' states they saved beforehand.
Imports System.IO
Imports System.IO.Ports

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb

Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

    '#Region "Form Variables"

    Private Sub Btn_Counters_kWExp2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kWExp2_Set.Click
        ' The three Set buttons differ only in the address passed. The first argument is 10 for
        ' each of them.
        Write_CounterValue(10, 16398)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kVArInd2_Set.Click
        Write_CounterValue(10, 16399)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kVArCap2_Set.Click
        Write_CounterValue(10, 16400)
    End Sub

    ''' <summary>
    ''' The minimum and maximum reset buttons share ResetCounters and the register address. Only the
    ''' start value differs: 92 writes values 92..106 and 107 writes values 107..121.
    ''' </summary>
    Private Sub Btn_Reset_MinCounters_Click(sender As Object, e As EventArgs) Handles Btn_Reset_MinCounters.Click
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If (ResetCounters(16387, 15, 92)) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if the unlock succeeds and all cCount writes succeed. Each pass writes the
    ''' value startIndx + IndxCntr to the same register Addr. With cCount 15 and startIndx 92, it
    ''' writes 92, 93, … 106. Writing stops at the first failed write and returns False, and any
    ''' writes already made stay on the device. If cCount is 0 or less, the loop does not run and
    ''' the result is True once the unlock succeeds.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Int32, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim temp As Integer
        Dim RetVal As Boolean
        Dim NumerOfRegisters As Integer
        Dim IndxCntr As Integer

        ' The unlock must come first. If it does not return 1, nothing is written and the function
        ' returns False.
        temp = UnLockDevCnfgRdPassWord()
        RetVal = (temp = 1)
        If RetVal Then

            NumerOfRegisters = cCount - 1
            For IndxCntr = 0 To NumerOfRegisters
                ' The value to write is passed through the shared MBRegisterDataVar field, not as
                ' an argument, so it must be set before SetMBVars and the write call.
                MBRegisterDataVar = IndxCntr + startIndx
                SetMBVars(Addr, 1, 1)
                RetVal = (Glb_WriteSingleRegister() = 1)
                If Not RetVal Then Return False
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Btn_Reset_MaxCounters_Click(sender As Object, e As EventArgs) Handles Btn_Reset_MaxCounters.Click
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If (ResetCounters(16387, 15, 107)) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Neither button reads or writes directly. Each queues a job through AddJob, with code 3 for
    ''' the device read and 6 for the file save.
    ''' </summary>
    Private Sub Btn_ReadEventLogFromDevice_Click(sender As Object, e As EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        AddJob(3, 1, False)
    End Sub

    Private Sub Btn_WriteEventsToFile_Click(sender As Object, e As EventArgs) Handles Btn_WriteEventsToFile.Click
        AddJob(6, 1, False)
    End Sub

    ''' <summary>
    ''' The device keeps 250 event slots. First one holding register at 23327 is read to get the
    ''' slot index stored in EventIndexPointer. Then, for each slot 0..249, the slot number is
    ''' written to register 16389 and 32 registers are read from 4096 and decoded. Records ends up
    ''' holding exactly 250 entries in slot order only when every step succeeds, and LoadEvents
    ''' relies on that.
    ''' </summary>
    Private Sub Read_EventsFromDevice()
        Dim ReadAt411Sts, ReadAt411FrmFileSts, WriteAt411ToFileSts, WriteAt411ToDevSts As Boolean

        Dim RetVal As Integer
        Dim temp1 As UInt16
        Dim IndxCntr As Integer
        Dim tmpEventElement As EventLog

        ' The enabled states of the four read/write buttons are saved in locals, but the menu
        ' item's state goes into the field BtMdTlStrpMnItmSts. Write_EventToFile also uses that
        ' field, so both routines share it.
        ReadAt411FrmFileSts = Btn_RdFrmFile.Enabled
        ReadAt411Sts = Btn_RdFrmDev.Enabled
        WriteAt411ToDevSts = Btn_WrToDev.Enabled
        WriteAt411ToFileSts = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(readWriteButtonsState.AllDisable)

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            temp1 = 23327
            ' The buffer is cleared before each read, so a failed or short read cannot leave an
            ' earlier reply's words in place.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(temp1, 1, 1)
            RetVal = Glb_ReadHoldingRegister()
            SetPrgrssBrVal(True, 768, 250, 1, 0)
            If (RetVal = 1) Then

                ' The index read here decides where LoadEvents splits the ring of records. The
                ' clear that follows drops any earlier download before the new slots are added.
                EventIndexPointer = MBRdRegBuf(0)
                Records.Clear()

                For IndxCntr = 0 To 249
                    ' The slot number goes through MBRegisterDataVar. The following write selects
                    ' that slot before its 32 words are read from 4096.
                    MBRegisterDataVar = IndxCntr
                    SetMBVars(16389, 1, 1)
                    TlStrp_ReadState.Text = "Event Read Started"
                    RetVal = Glb_WriteSingleRegister()
                    If (RetVal = 1) Then

                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(4096, 32, 1)
                        RetVal = Glb_ReadHoldingRegister()
                        If (RetVal = 1) Then

                            ' A new EventLog is created for each slot, so each entry in Records is
                            ' a separate object that the next decode does not overwrite.
                            tmpEventElement = New EventLog(1)
                            Resolve_EventLogRawData(tmpEventElement, MBRdRegBuf)
                            Records.Add(tmpEventElement)

                        Else
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"
                            Btn_RdFrmFile.Enabled = ReadAt411FrmFileSts
                            Btn_RdFrmDev.Enabled = ReadAt411Sts
                            Btn_WrToDev.Enabled = WriteAt411ToDevSts
                            Btn_WrToFile.Enabled = WriteAt411ToFileSts
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Return
                        End If

                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"
                        Btn_RdFrmFile.Enabled = ReadAt411FrmFileSts
                        Btn_RdFrmDev.Enabled = ReadAt411Sts
                        Btn_WrToDev.Enabled = WriteAt411ToDevSts
                        Btn_WrToFile.Enabled = WriteAt411ToFileSts
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Return
                    End If

                Next

                ' If the form was disposed during the loop, the grid is not filled and the buttons
                ' are not re-enabled.
                If Not IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    Btn_ReadEventLogFromDevice.Enabled = True
                    ' LoadEvents runs only after all 250 slots have been read, which its fixed
                    ' 0..249 indexing requires.
                    LoadEvents()
                    Btn_WriteEventsToFile.Enabled = True
                    TlStrp_ReadState.Text = "Event Read Finished"
                End If

            Else
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Btn_ReadEventLogFromDevice.Enabled = True
                TlStrp_ReadState.Text = "Event Read Fail"
            End If
        Catch ex As Exception
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True
            TlStrp_ReadState.Text = "Event Read Fail"
            MessageBox.Show("Event Read Fail" & vbNewLine & ex.Message)
        End Try

        ' This restore runs after success, after a failed index read and after an exception. Only
        ' the inner record-read failures return before it.
        Btn_RdFrmFile.Enabled = ReadAt411FrmFileSts
        Btn_RdFrmDev.Enabled = ReadAt411Sts
        Btn_WrToDev.Enabled = WriteAt411ToDevSts
        Btn_WrToFile.Enabled = WriteAt411ToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Decodes one 32-word reply. Two-byte fields take one word each. Convert_MBUshortToUint32
    ''' combines a word with the word that follows it, and Convert_MBUshortToUint8 takes byte 0 or 1
    ''' of a word. For example, Evnt and Arg are the two bytes of word 2. The offsets must match the
    ''' device record layout exactly, because a shift of one moves every later field.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16)
        Dim indx1, indx2, cntr As Integer


        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)
        eventLog.Evnt = Convert_MBUshortToUint8(RawData, 2, 0)
        eventLog.Arg = Convert_MBUshortToUint8(RawData, 2, 1)

        eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 3, 0)
        eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 4, 0)
        eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
        eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)

        ' The voltage, current, frequency and power fields are stored raw. Resolve_EventLogData
        ' applies the transformer and activity ratios when the row is built.
        eventLog.R_V1 = RawData(6)
        eventLog.R_V2 = RawData(7)
        eventLog.R_V3 = RawData(8)

        eventLog.R_U12 = RawData(9)
        eventLog.R_U23 = RawData(10)
        eventLog.R_U31 = RawData(11)

        eventLog.R_I1 = RawData(12)
        eventLog.R_I2 = RawData(13)
        eventLog.R_I3 = RawData(14)

        eventLog.R_Freq = RawData(15)

        eventLog.R_TotP = RawData(16)
        eventLog.R_TotQ = RawData(17)
        eventLog.R_TotS = RawData(18)
        eventLog.R_Cos = RawData(19)

        ' Words 20 and 21 form AlarmBits. Words 22 and 23 are not read into any field.
        eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 20)

        ' The nine THD bytes are ordered V1..V3, then U12..U31, then I1..I3. Resolve_EventLogData
        ' places them in columns 12, 13 and 14 by this order.
        eventLog.R_THD(0) = Convert_MBUshortToUint8(RawData, 24, 0)
        eventLog.R_THD(1) = Convert_MBUshortToUint8(RawData, 24, 1)
        eventLog.R_THD(2) = Convert_MBUshortToUint8(RawData, 25, 0)
        eventLog.R_THD(3) = Convert_MBUshortToUint8(RawData, 25, 1)

        eventLog.R_THD(4) = Convert_MBUshortToUint8(RawData, 26, 0)
        eventLog.R_THD(5) = Convert_MBUshortToUint8(RawData, 26, 1)
        eventLog.R_THD(6) = Convert_MBUshortToUint8(RawData, 27, 0)

        eventLog.R_THD(7) = Convert_MBUshortToUint8(RawData, 27, 1)
        eventLog.R_THD(8) = Convert_MBUshortToUint8(RawData, 28, 0)

        eventLog.R_State = Convert_MBUshortToUint8(RawData, 28, 1)
        eventLog.R_Status = Convert_MBUshortToUint8(RawData, 29, 0)
        eventLog.R_Reserved(0) = Convert_MBUshortToUint8(RawData, 29, 1)
        eventLog.R_Reserved(1) = Convert_MBUshortToUint8(RawData, 30, 0)
        eventLog.R_Reserved(2) = Convert_MBUshortToUint8(RawData, 30, 1)
        eventLog.R_Reserved(3) = Convert_MBUshortToUint8(RawData, 31, 0)

        ' Adds up all 64 bytes of the reply, including the reserved bytes. With three data bytes
        ' of 10, 20 and 250, the sum is 280, and 280 And &HFF gives 24.
        cntr = 0
        For indx1 = 0 To 31
            For indx2 = 0 To 1
                cntr += Convert_MBUshortToUint8(RawData, indx1, indx2)
            Next
        Next
        ' A sum of exactly 0 stores the fixed value &H76 instead of 0.
        If cntr = 0 Then eventLog.R_CRC = &H76 Else eventLog.R_CRC = cntr And &HFF

    End Sub

    ''' <summary>
    ''' Creates the 15 columns. LoadEvents uses Tables(0), so this table must be the first one added
    ''' to EventsDataSet and must exist before LoadEvents runs. Resolve_EventLogData fills the
    ''' columns by position 0..14, so their order here must match.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim dt As New DataTable("Events")

        dt.Columns.Add("Event No", GetType(Integer))
        dt.Columns.Add("Date", GetType(String))
        dt.Columns.Add("Type", GetType(String))
        dt.Columns.Add("Alarms", GetType(String))
        dt.Columns.Add("Phase - N", GetType(String))
        dt.Columns.Add("Phase-Phase", GetType(String))
        dt.Columns.Add("Currents", GetType(String))
        dt.Columns.Add("Freq", GetType(String))
        dt.Columns.Add("Total P", GetType(String))
        dt.Columns.Add("Total Q", GetType(String))
        dt.Columns.Add("Total S", GetType(String))
        dt.Columns.Add("Cos", GetType(String))
        dt.Columns.Add("THD-V", GetType(String))
        dt.Columns.Add("THD-U", GetType(String))
        dt.Columns.Add("THD-I", GetType(String))
        EventsDataSet.Tables.Add(dt)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from Records, newest first. The pass starts at EventIndexPointer and goes
    ''' down to 0, then wraps from 249 down to EventIndexPointer + 1. With a pointer of 5, the order
    ''' is 5, 4, 3, 2, 1, 0, 249, 248, … 6. A pointer outside 0..249, or fewer than 250 records,
    ''' would make Records(indx) throw.
    ''' </summary>
    Private Sub LoadEvents()
        Dim indx As Integer
        Dim tmpEvntIndx As Integer
        Dim dt As DataTable
        Dim tmpdr As DataRow
        Dim tmpEvnt As EventLog

        ' The grid is detached before the table is cleared and refilled, and only reattached once
        ' every row is added.
        Dgv_Events.DataSource = Nothing
        RecordsSorted.Clear()
        EventsDataSet.Tables(0).Clear()

        For indx = EventIndexPointer To 0 Step -1
            tmpEvnt = Records(indx)
            RecordsSorted.Add(tmpEvnt)
        Next
        For indx = 249 To EventIndexPointer + 1 Step -1
            tmpEvnt = Records(indx)
            RecordsSorted.Add(tmpEvnt)
        Next

        ' The Event No column is the position in the sorted list, starting at 0 for the newest
        ' record. It is not the device slot number.
        tmpEvntIndx = 0
        For Each tmpEvnt In RecordsSorted
            Resolve_EventLogData(EventsDataSet.Tables(0), tmpEvnt, tmpEvntIndx)
            tmpEvntIndx += 1
        Next

        Dgv_Events.DataSource = EventsDataSet.Tables(0)

    End Sub

    ''' <summary>
    ''' Builds one grid row. Columns 2 and 3 are filled by Resolve_EvenAlarmsAndArguments from the
    ''' event code and its argument. The measured values are scaled here: voltages by VoltTrfRatio,
    ''' currents by CurrTrfRatio, and power by ActRatio.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, indx As Integer)
        Dim newrow As DataRow
        Dim LineStr As String

        newrow = tmpTable.NewRow()
        newrow.Item(0) = indx
        newrow.Item(1) = Resolve_EventDate(logValues.RecordTime)
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, newrow)

        newrow.Item(4) = "V1 :" & Convert_CalcTypeWithType((logValues.R_V1 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbNewLine & _
                                  "V2 :" & Convert_CalcTypeWithType((logValues.R_V2 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbNewLine & _
                                  "V3 :" & Convert_CalcTypeWithType((logValues.R_V3 * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        newrow.Item(5) = "U12 :" & Convert_CalcTypeWithType((logValues.R_U12 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbNewLine & _
                        "U23 :" & Convert_CalcTypeWithType((logValues.R_U23 * VoltTrfRatio), MB411_CalcTypes.VOLTt) & vbNewLine & _
                        "U31 :" & Convert_CalcTypeWithType((logValues.R_U31 * VoltTrfRatio), MB411_CalcTypes.VOLTt)

        ' Currents are divided by 10 after scaling, and CInt rounds to the nearest integer with
        ' halves going to the even value. For example, R_I1 123 with a ratio of 20 gives 123 * 20
        ' / 10 = 246.
        newrow.Item(6) = "I1 :" & Convert_CalcTypeWithType(CInt(logValues.R_I1 * CurrTrfRatio / 10.0), MB411_CalcTypes.CURRNTt) & vbNewLine & _
                         "I2 :" & Convert_CalcTypeWithType(CInt(logValues.R_I2 * CurrTrfRatio / 10.0), MB411_CalcTypes.CURRNTt) & vbNewLine & _
                         "I3 :" & Convert_CalcTypeWithType(CInt(logValues.R_I3 * CurrTrfRatio / 10.0), MB411_CalcTypes.CURRNTt)

        newrow.Item(7) = Convert_CalcTypeWithType(logValues.R_Freq, MB411_CalcTypes.FREQt)
        ' The P, Q, S and Cos words go through Convert_Uint16ToInt16 before scaling, unlike the
        ' voltage and current words.
        newrow.Item(8) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotP) * ActRatio, MB411_CalcTypes.kWt)
        newrow.Item(9) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotQ) * ActRatio, MB411_CalcTypes.kVArt)
        newrow.Item(10) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotS) * ActRatio, MB411_CalcTypes.kVAt)
        newrow.Item(11) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_Cos), MB411_CalcTypes.COSt)

        newrow.Item(12) = "THD-V1 :" & Convert_CalcTypeWithType(logValues.R_THD(0), MB411_CalcTypes.RATEt) & vbNewLine & _
                        "THD-V2 :" & Convert_CalcTypeWithType(logValues.R_THD(1), MB411_CalcTypes.RATEt) & vbNewLine & _
                        "THD-V3 :" & Convert_CalcTypeWithType(logValues.R_THD(2), MB411_CalcTypes.RATEt)

        newrow.Item(13) = "THD-U12 :" & Convert_CalcTypeWithType(logValues.R_THD(3), MB411_CalcTypes.RATEt) & vbNewLine & _
                 "THD-U23 :" & Convert_CalcTypeWithType(logValues.R_THD(4), MB411_CalcTypes.RATEt) & vbNewLine & _
                 "THD-U31 :" & Convert_CalcTypeWithType(logValues.R_THD(5), MB411_CalcTypes.RATEt)

        newrow.Item(14) = "THD-I1 :" & Convert_CalcTypeWithType(logValues.R_THD(6), MB411_CalcTypes.RATEt) & vbNewLine & _
                "THD-I2 :" & Convert_CalcTypeWithType(logValues.R_THD(7), MB411_CalcTypes.RATEt) & vbNewLine & _
                "THD-I3 :" & Convert_CalcTypeWithType(logValues.R_THD(8), MB411_CalcTypes.RATEt)

        tmpTable.Rows.Add(newrow)

    End Sub

    ''' <summary>
    ''' Unpacks a bit-packed timestamp. The fields are seconds in bits 0-4, minute in 5-10, hour in
    ''' 11-15, day in 16-20, month in 21-24 and year in 25-31, with the year counted from 2000.
    ''' Seconds are stored in 2-second steps, so a field value of 7 is shown as 14. Values are not
    ''' zero-padded, so minute 5 appears as "5". The date and time are separated by a line break.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim tmpDay, tmpMonth, tmpYear, tmpHour, tmpMinute, tmpSecond As Integer

        tmpSecond = Get_MaskedValue(tmpDate, 0, 5) << 1
        tmpMinute = Get_MaskedValue(tmpDate, 5, 6)
        tmpHour = Get_MaskedValue(tmpDate, 11, 5)
        tmpDay = Get_MaskedValue(tmpDate, 16, 5)
        tmpMonth = Get_MaskedValue(tmpDate, 21, 4)
        tmpYear = Get_MaskedValue(tmpDate, 25, 7) + 2000


        Dim tmpStr As String = ""
        tmpStr &= tmpDay.ToString & "." & tmpMonth.ToString & "." & tmpYear.ToString & vbNewLine
        tmpStr &= tmpHour.ToString & "." & tmpMinute.ToString & "." & tmpSecond.ToString

        Return tmpStr

    End Function

    ''' <summary>
    ''' Fills the Type and Alarms columns. Codes 1..32 and 43 take their text from str124_Alarms
    ''' indexed by the code itself. For codes 17, 20, 21 and 23, the raw argument number is
    ''' appended, so code 20 with argument 3 becomes the alarm text plus " 3". Some codes set only
    ''' the Type column. Codes outside 1..44 leave both columns unset.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByVal Arguments As UInt32, ByRef tmpRow As DataRow)


        Select Case eventcode

            Case 1 To 32
                tmpRow.Item(2) = "Alarm"
                tmpRow.Item(3) = str124_Alarms(eventcode)

                If eventcode = 17 Or eventcode = 20 Or eventcode = 21 Or eventcode = 23 Then

                    tmpRow.Item(3) &= " " & Arguments
                End If


            Case 33
                tmpRow.Item(2) = "Genset Input"
                ' Codes 33 and 36 use the same argument lookup table.
                tmpRow.Item(3) = str124_GensetInput_FanStatusChange(Arguments)

            Case 34
                tmpRow.Item(2) = "Over Compansation"

            Case 35
                tmpRow.Item(2) = "Insufficient Compansation"

            Case 36
                tmpRow.Item(2) = "Fan Status Change"
                tmpRow.Item(3) = str124_GensetInput_FanStatusChange(Arguments)

            Case 37
                tmpRow.Item(2) = "Enter to PGM"
                tmpRow.Item(3) = str411_ProgrammingLevel(Arguments)

            Case 38
                tmpRow.Item(2) = "Reset"

            Case 39
                tmpRow.Item(2) = "Output Change"

            Case 40
                tmpRow.Item(2) = "Program Change"

            Case 41
                tmpRow.Item(2) = "Manuel/Auto Change"
                tmpRow.Item(3) = str124_ModeChange(Arguments)

            Case 42
                tmpRow.Item(2) = "Learn Performed"

            Case 43
                tmpRow.Item(2) = "Warning"
                tmpRow.Item(3) = str124_Alarms(eventcode)

            Case 44
                tmpRow.Item(2) = "Periodic"

        End Select

    End Sub

    ''' <summary>
    ''' Turns a bitmap into text, one name per line, each followed by a line break. Entries equal to
    ''' 255 from Convert_BitmapIndexIntArray are skipped. An empty bitmap gives an empty string.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim tmpStr As String = ""
        Dim tmpAlarmSequence() As Integer
        Dim indx As Integer

        tmpAlarmSequence = Convert_BitmapIndexIntArray(AlarmBits)
        For indx = 0 To tmpAlarmSequence.Length - 1
            If tmpAlarmSequence(indx) <> 255 Then tmpStr &= str124_Alarms_Screen(tmpAlarmSequence(indx)) & vbNewLine
        Next

        Return tmpStr
    End Function

    ''' <summary>
    ''' Same method as Resolve_EventAlarm, using the same str124_Alarms_Screen text table.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt32) As String
        Dim tmpStr As String = ""
        Dim tmpAlarmSequence() As Integer
        Dim indx As Integer

        tmpAlarmSequence = Convert_BitmapIndexIntArray(WarningBits)
        For indx = 0 To tmpAlarmSequence.Length - 1
            If tmpAlarmSequence(indx) <> 255 Then tmpStr &= str124_Alarms_Screen(tmpAlarmSequence(indx)) & vbNewLine
        Next

        Return tmpStr
    End Function

    ''' <summary>
    ''' Same method, but the names come from str411_InputAlarms.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim tmpStr As String = ""
        Dim tmpAlarmSequence() As Integer
        Dim indx As Integer

        tmpAlarmSequence = Convert_BitmapIndexIntArray(InputAlarmBits)
        For indx = 0 To tmpAlarmSequence.Length - 1
            If tmpAlarmSequence(indx) <> 255 Then tmpStr &= str411_InputAlarms(tmpAlarmSequence(indx)) & vbNewLine
        Next

        Return tmpStr
    End Function


    ''' <summary>
    ''' Saves the rows currently in Dgv_Events, not Records. It uses the same save, disable and
    ''' restore steps as Read_EventsFromDevice, including the shared BtMdTlStrpMnItmSts field.
    ''' </summary>
    Private Sub Write_EventToFile()
        Dim ReadAt411Sts, ReadAt411FrmFileSts, WriteAt411ToFileSts, WriteAt411ToDevSts As Boolean
        Dim OpenfileDialog1 As SaveFileDialog
        Dim tmpFileInfo As IO.FileInfo
        Dim FileInfoVar As System.IO.FileInfo
        Dim Wrresult As Boolean

        ReadAt411FrmFileSts = Btn_RdFrmFile.Enabled
        ReadAt411Sts = Btn_RdFrmDev.Enabled
        WriteAt411ToDevSts = Btn_WrToDev.Enabled
        WriteAt411ToFileSts = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(readWriteButtonsState.AllDisable)

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try

            OpenfileDialog1 = New SaveFileDialog()
            With OpenfileDialog1
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                ' FileSaveTime is a field, so the timestamp in the suggested name stays available
                ' after this method returns.
                FileSaveTime = Now
                ' The default name combines DevTypInfo(0) as four hex digits, the slave address as
                ' three digits, and the save time. A type of &H1A2 with slave address 7 gives
                ' "EventRecord_01A2_ID007_" followed by the date and time.
                .FileName = "EventRecord_" & DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If (.ShowDialog() = DialogResult.OK) Then
                    ' Filter index 1 is the CSV entry. Any other selection saves as text.
                    If .FilterIndex = 1 Then
                        Wrresult = EventListSaveToCSV(.FileName, Dgv_Events)
                        If Wrresult Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            FileInfoVar = New IO.FileInfo(.FileName)
                            ' On a successful save, the folder is stored in CnfgPrmPath, so the
                            ' next dialog opens there through InitialDirectory.
                            My.Settings.CnfgPrmPath = FileInfoVar.DirectoryName
                        End If
                    Else
                        Wrresult = EventListSaveToText(.FileName, Dgv_Events)
                        If Wrresult Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            FileInfoVar = New IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = FileInfoVar.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
            End With
            OpenfileDialog1 = Nothing

        Catch ex As Exception
        End Try

        ' Unlike the read path, both event buttons are enabled here whether or not the save
        ' succeeded.
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True

        Btn_RdFrmFile.Enabled = ReadAt411FrmFileSts
        Btn_RdFrmDev.Enabled = ReadAt411Sts
        Btn_WrToDev.Enabled = WriteAt411ToDevSts
        Btn_WrToFile.Enabled = WriteAt411ToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

End Class
End Namespace
