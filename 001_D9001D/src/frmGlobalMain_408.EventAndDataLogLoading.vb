' Turns a ring buffer of 250 device event records into rows of two grids, and exports either grid
' to a semicolon-separated CSV or a text file. LoadEvents and LoadDataLog read the shared Records
' array newest first, starting at EventIndexPointer and wrapping past index 0. They collect the
' records in the shared RecordsSorted list and hand each one to Resolve_EventLogData, which builds
' a display row using Resolve_EventDate and Resolve_EvenAlarmsAndArguments. The two Write_ methods
' set FileSaveTime before calling EventListSaveToCSV, because that method reads the field for its
' header lines. They disable the form's read/write buttons while a save dialog is open and set
' them again afterwards.
Imports System.IO
Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

#Region " Data Log  "

    ''' <summary>
    ''' Walks backward from EventIndexPointer to 0, then from 249 down to EventIndexPointer + 1, so
    ''' every one of the 250 slots is read once, newest first. For example, with EventIndexPointer =
    ''' 3 the order is 3, 2, 1, 0, 249, 248 … 4. Records must therefore hold at least 250 entries.
    ''' </summary>
    Private Sub LoadEvents()
        'EventIndexPointer ile indexi tutulan kayıttan başlayarak önceki kayıtları RecordsSorted isimli liste içerisine ekliyoruz.
        'Ardından kalan kayıtları da yine RecordsSorted listesine ekleyerek 250 adet kaydı okumuş oluyoruz.
        'Listleri oluşturduktan sonra DataGrid ile EventsDataSet isimli DataTable ı ilişkilendiriyoruz.
        'Record listesindeki kayıtları DataTable ın satırları halinde bir For Döngüsü ile EventsDataSet e ekliyoruz.
        'EventsDataSet, DataGridView'ın DataSource ı olduğu için EventLog tablosunda (DataGridView) değerler gözükmüş oluyor.

        Dim tmpEventLogData As EventLog
        Dim i, J As Integer
        Dim tmpEventRow As EventLog

        '****** EventsLog tablosuna kayıtları ekleyeceğimiz için, girdilerin 0 dan başlamasını sağlıyoruz.
        Try
            ' The grid is unbound before the table is cleared and refilled, and is bound again
            ' only once every row is added, so it is not refreshed for each row while the table is
            ' rebuilt.
            Dgv_Events.DataSource = Nothing
            ' RecordsSorted is shared with LoadDataLog, so it is emptied first to hold only this
            ' call's ordering.
            RecordsSorted.Clear()
            EventsDataSet.Tables(0).Clear()
            For i = EventIndexPointer To 0 Step -1
                tmpEventLogData = Records(i)
                RecordsSorted.Add(tmpEventLogData)
            Next
            ' When EventIndexPointer is 249 this wrap-around loop runs zero times, and the first
            ' loop alone covers all slots.
            For i = 249 To EventIndexPointer + 1 Step -1
                tmpEventLogData = Records(i)
                RecordsSorted.Add(tmpEventLogData)

            Next
            ' J becomes column 0 of each row, so the newest record is numbered 0.
            J = 0
            '*********** Kayıtları,EventsLog tablosunun satırları haline getiriyoruz.
            For Each tmpEventRow In RecordsSorted
                Call Resolve_EventLogData(EventsDataSet.Tables(0), tmpEventRow, J)
                J = J + 1
            Next
            '*********** EventsLog tablosunu, EventLog DataGridView'e bağlıyoruz.
            Dgv_Events.DataSource = EventsDataSet.Tables(0)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/LoadEvents() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same newest-first order as LoadEvents, but the wrap-around part stops at
    ''' blockNumber instead of 249. For example, EventIndexPointer = 3 and blockNumber = 9 give 3,
    ''' 2, 1, 0, 9, 8, 7, 6, 5, 4, which is ten rows. If blockNumber is not above EventIndexPointer,
    ''' only indices EventIndexPointer down to 0 are shown.
    ''' </summary>
    Private Sub LoadDataLog(ByVal blockNumber As Integer)
        'EventIndexPointer ile indexi tutulan kayıttan başlayarak önceki kayıtları RecordsSorted isimli liste içerisine ekliyoruz.
        'Ardından blockNumber'a kadar kalan kayıtları da yine RecordsSorted listesine ekliyoruz.
        'Listleri oluşturduktan sonra DataGrid ile dataLogTable isimli DataTable ı ilişkilendiriyoruz.
        'Record listesindeki kayıtları DataTable ın satırları halinde bir For Döngüsü ile dataLogTable e ekliyoruz.
        'dataLogTable, DataGridView'ın DataSource ı olduğu için DataLog tablosunda (DataGridView) değerler gözükmüş oluyor.
        Dim tmpEventLogData As EventLog
        Dim i, J As Integer
        Dim tmpEventRow As EventLog
        '****** EventsLog tablosuna kayıtları ekleyeceğimiz için, girdilerin 0 dan başlamasını sağlıyoruz.
        Try
            Dgv_DataLog.DataSource = Nothing
            RecordsSorted.Clear()
            ' The data log gets its own table of the events table's columns, so the event log
            ' grid, bound to EventsDataSet.Tables(0), keeps its records.
            Dim dataLogTable As DataTable = EventsDataSet.Tables(0).Clone()
            ' Records must reach index blockNumber and index EventIndexPointer for these reads.
            For i = EventIndexPointer To 0 Step -1
                tmpEventLogData = Records(i)
                RecordsSorted.Add(tmpEventLogData)
            Next
            For i = blockNumber To EventIndexPointer + 1 Step -1
                tmpEventLogData = Records(i)
                RecordsSorted.Add(tmpEventLogData)
            Next
            J = 0
            '*********** Kayıtları,EventsLog tablosunun satırları haline getiriyoruz.
            For Each tmpEventRow In RecordsSorted
                Call Resolve_EventLogData(dataLogTable, tmpEventRow, J)
                J = J + 1
            Next
            '*********** EventsLog tablosunu, DataLog DataGridView'e bağlıyoruz.
            Dgv_DataLog.DataSource = dataLogTable
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/LoadDataLog() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills one new row by column position: 0 is the caller's index, 1 the decoded date, 2 and 3
    ''' the event kind and detail, 4 to 6 the phase voltages, line voltages and currents, 7 the
    ''' frequency, 8 to 10 the total powers, 11 cos, and 12 to 14 the THD values. The table
    ''' therefore needs at least 15 columns.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)
        Dim tmpRow As DataRow
        'Event verilerini okumamızı sağlayacak Procedure.
        'bir casting yapacağımız için ByRef (referance by) tercih edildi, parametre olarak 3.sü tarafımızdan verilen index.
        Try
            tmpRow = tmpTable.NewRow
            tmpRow(0) = indx
            tmpRow(1) = Resolve_EventDate(logValues.RecordTime)
            ' Columns 2 and 3 are filled here. Event codes that match no case leave them unset.
            Call Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow)
            ' Each raw voltage is multiplied by VoltTrfRatio before formatting. The three labelled
            ' values are joined with vbCrLf into one multi-line cell, and EventListSaveToCSV later
            ' flattens those line breaks into spaces.
            tmpRow(4) = "V1 :" & Convert_CalcTypeWithType(logValues.R_V1 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbCrLf & _
                        "V2 :" & Convert_CalcTypeWithType(logValues.R_V2 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbCrLf & _
                        "V3 :" & Convert_CalcTypeWithType(logValues.R_V3 * VoltTrfRatio, MB411_CalcTypes.VOLTt)
            tmpRow(5) = "U12 :" & Convert_CalcTypeWithType(logValues.R_U12 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbCrLf & _
                        "U23 :" & Convert_CalcTypeWithType(logValues.R_U23 * VoltTrfRatio, MB411_CalcTypes.VOLTt) & vbCrLf & _
                        "U31 :" & Convert_CalcTypeWithType(logValues.R_U31 * VoltTrfRatio, MB411_CalcTypes.VOLTt)
            ' Currents are scaled by CurrTrfRatio and then divided by 10. For example, a raw value
            ' of 50 with a ratio of 20 gives 50 * 20 / 10 = 100 before formatting.
            tmpRow(6) = "I1 :" & Convert_CalcTypeWithType(logValues.R_I1 * CurrTrfRatio / 10, MB411_CalcTypes.CURRNTt) & vbCrLf & _
                        "I2 :" & Convert_CalcTypeWithType(logValues.R_I2 * CurrTrfRatio / 10, MB411_CalcTypes.CURRNTt) & vbCrLf & _
                        "I3 :" & Convert_CalcTypeWithType(logValues.R_I3 * CurrTrfRatio / 10, MB411_CalcTypes.CURRNTt)
            ' Frequency is formatted from the raw field with no ratio applied.
            tmpRow(7) = Convert_CalcTypeWithType(logValues.R_Freq, MB411_CalcTypes.FREQt)
            ' Power totals go through Convert_Uint16ToInt16 before being scaled by ActRatio,
            ' unlike the voltages and currents above. Cos in column 11 uses the same conversion
            ' but no ratio.
            tmpRow(8) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotP) * ActRatio, MB411_CalcTypes.kWt)
            tmpRow(9) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotQ) * ActRatio, MB411_CalcTypes.kVArt)
            tmpRow(10) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotS) * ActRatio, MB411_CalcTypes.kVAt)
            tmpRow(11) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_Cos), MB411_CalcTypes.COSt)
            'THD
            tmpRow(12) = "THD-V1 :" & Convert_CalcTypeWithType(logValues.R_THD(0), MB411_CalcTypes.RATEt) & vbCrLf & _
                         "THD-V2 :" & Convert_CalcTypeWithType(logValues.R_THD(1), MB411_CalcTypes.RATEt) & vbCrLf & _
                         "THD-V3 :" & Convert_CalcTypeWithType(logValues.R_THD(2), MB411_CalcTypes.RATEt)
            ' R_THD is read at indices 0 through 8 in groups of three (phase voltages, line
            ' voltages, currents), so it must hold at least nine entries.
            tmpRow(13) = "THD-U12 :" & Convert_CalcTypeWithType(logValues.R_THD(3), MB411_CalcTypes.RATEt) & vbCrLf & _
                         "THD-U23 :" & Convert_CalcTypeWithType(logValues.R_THD(4), MB411_CalcTypes.RATEt) & vbCrLf & _
                         "THD-U31 :" & Convert_CalcTypeWithType(logValues.R_THD(5), MB411_CalcTypes.RATEt)
            tmpRow(14) = "THD-I1 :" & Convert_CalcTypeWithType(logValues.R_THD(6), MB411_CalcTypes.RATEt) & vbCrLf & _
                         "THD-I2 :" & Convert_CalcTypeWithType(logValues.R_THD(7), MB411_CalcTypes.RATEt) & vbCrLf & _
                         "THD-I3 :" & Convert_CalcTypeWithType(logValues.R_THD(8), MB411_CalcTypes.RATEt)

            ' The row is added only after every column is set. If any step above throws, this
            ' record gets no row, and the caller still advances J, which leaves a gap in the
            ' numbering.
            tmpTable.Rows.Add(tmpRow)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/Resolve_EventLogData() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        'Tarihe ait üç değişken bir arada 4byte olduğundan ve yeni bir byte array'i geçmek istemediğimizden tarihe ait çözme işlevini bir function yaptık.
    End Sub
    ''' <summary>
    ''' Splits a packed 32-bit timestamp. The offset and width pairs (0,5), (5,6), (11,5), (16,5),
    ''' (21,4), (25,7) cover bits 0 to 31 with no gap. Seconds are stored halved, so the value is
    ''' shifted left once and is always even. The year field is an offset from 2000. For example,
    ''' fields 10, 7, 14, 5, 3, 24 give "5.3.2024" and "14.7.20" on a second line. No zero padding
    ''' is applied.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim ReturnValue As String = ""
        Dim secex As Integer
        Dim minute As Integer
        Dim hour As Integer
        Dim Day As Integer
        Dim month As Integer
        Dim year As Integer

        secex = Get_MaskedValue(tmpDate, 0, 5) << 1
        minute = Get_MaskedValue(tmpDate, 5, 6)
        hour = Get_MaskedValue(tmpDate, 11, 5)
        Day = Get_MaskedValue(tmpDate, 16, 5)
        month = Get_MaskedValue(tmpDate, 21, 4)
        year = Get_MaskedValue(tmpDate, 25, 7) + 2000
        ReturnValue = Day.ToString & "." & month.ToString & "." & year.ToString & vbCrLf & hour.ToString & "." & minute.ToString & "." & secex.ToString
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Codes 1 to 32 take their text from str124_Alarms at the code itself. Code 33 looks up
    ''' str411_ProgrammingLevel by the argument, and codes 34 to 41 set only the kind column. A
    ''' failed lookup is caught here, so column 2 may already be set while column 3 stays empty.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, ByVal Arguments As UInt32, ByRef tmpRow As DataRow)
        Try
            Select Case eventcode
                Case 1 To 32
                    tmpRow(2) = "Alarm"
                    tmpRow(3) = str124_Alarms(eventcode)
                    ' For these four alarm codes the argument is appended to the alarm text,
                    ' separated by a space.
                    If eventcode = 17 Or eventcode = 20 Or eventcode = 21 Or eventcode = 23 Then tmpRow(3) = tmpRow(3) + " " + Arguments.ToString
                Case 33
                    tmpRow(2) = "Enter to PGM"
                    tmpRow(3) = str411_ProgrammingLevel(Arguments)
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
                    ' The warning text comes from str409Pro_Alarms indexed by the event code (42),
                    ' not by the argument.
                    tmpRow(3) = str409Pro_Alarms(eventcode)
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_410/Resolve_EvenAlarmsAndArguments() -->" & vbCrLf & _
                                          "Event Code: " & eventcode & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Convert_BitmapIndexIntArray turns the bit field into an index array, and entries equal to
    ''' 255 are skipped. Each remaining index adds its alarm text plus a trailing vbCrLf, so an
    ''' empty result means no index was used.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim ReturnValue As String = ""
        Dim AlarmIndexArray() As Integer
        Dim i As Integer

        AlarmIndexArray = Convert_BitmapIndexIntArray(AlarmBits)
        For i = 0 To AlarmIndexArray.Length - 1
            If AlarmIndexArray(i) = 255 Then Continue For
            ReturnValue &= str409Pro_Alarms(AlarmIndexArray(i)) & vbCrLf
        Next
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Decodes a warning bit field in the same way as Resolve_EventAlarm, looking the indices up in
    ''' str410_Warnings.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt16) As String
        Dim ReturnValue As String = ""
        Dim WarningIndexArray() As Integer
        Dim i As Integer

        WarningIndexArray = Convert_BitmapIndexIntArray(WarningBits)
        For i = 0 To WarningIndexArray.Length - 1
            If WarningIndexArray(i) = 255 Then Continue For
            ReturnValue &= str410_Warnings(WarningIndexArray(i)) & vbCrLf
        Next
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Decodes an input-alarm bit field in the same way, looking the indices up in
    ''' str411_InputAlarms.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim ReturnValue As String = ""
        Dim InputAlarmIndexArray() As Integer
        Dim i As Integer

        InputAlarmIndexArray = Convert_BitmapIndexIntArray(InputAlarmBits)
        For i = 0 To InputAlarmIndexArray.Length - 1
            If InputAlarmIndexArray(i) = 255 Then Continue For
            ReturnValue &= str411_InputAlarms(InputAlarmIndexArray(i)) & vbCrLf
        Next
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Exports Dgv_Events to the file chosen in a save dialog. Button states are captured and
    ''' disabled for the duration, then set again after the Try block. This means they come back
    ''' even when the dialog or the write throws.
    ''' </summary>
    Private Sub Write_EventToFile()
        'EventLog tablosunu CSV veya TEXT dosyası olarak kaydediyoruz.
        Dim RdFrmFileSts As Boolean
        Dim RdFrmDevSts, WrToDevSts, WrToFileSts, RdDataLogStatus, WrDataLogStatus As Boolean

        RdFrmFileSts = Btn_RdFrmFile.Enabled
        RdFrmDevSts = Btn_RdFrmDev.Enabled
        WrToDevSts = Btn_WrToDev.Enabled
        WrToFileSts = Btn_WrToFile.Enabled

        ' The four states are read before this call, because reading them after it would record
        ' them as disabled.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        RdDataLogStatus = Btn_ReadDataLogFromDevice.Enabled : Btn_ReadDataLogFromDevice.Enabled = False
        WrDataLogStatus = Btn_WriteDataLogToFile.Enabled : Btn_WriteDataLogToFile.Enabled = False
        ' The tool strip item's state is kept in the shared MBVariable.BtMdTlStrpMnItmSts rather
        ' than a local, and is read back from there at the end.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            Dim tmpSaveFileDialog As SaveFileDialog
            tmpSaveFileDialog = New SaveFileDialog()
            With tmpSaveFileDialog
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                ' FileSaveTime is set once here and used for the suggested file name.
                ' EventListSaveToCSV writes the same value into the file header, so the name and
                ' the header show the same moment.
                FileSaveTime = Now
                ' The device type is written as four hex digits (418 becomes 01A2) and the slave
                ' address as three digits (7 becomes 007), followed by the date as ddMMyy and the
                ' time as HHmmss.
                .FileName = "EventRecord_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & _
                    String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = DialogResult.OK Then
                    ' FilterIndex is 1-based, so 1 is the CSV filter and any other value takes the
                    ' text path.
                    If .FilterIndex = 1 Then
                        If EventListSaveToCSV(.FileName, Dgv_Events) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim tmpSaveFilePathInfo As New System.IO.FileInfo(.FileName)
                            ' The folder of a successfully written file becomes the next
                            ' InitialDirectory. A failed write leaves the setting unchanged.
                            My.Settings.CnfgPrmPath = tmpSaveFilePathInfo.DirectoryName
                        End If
                    Else
                        If EventListSaveToText(.FileName, Dgv_Events) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim tmpSaveFilePathInfo As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = tmpSaveFilePathInfo.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
            End With
        Catch ex As Exception
            If False Then MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

        ' These two buttons are always set enabled, not restored from saved states. The others
        ' return to their captured states.
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True
        Btn_RdFrmFile.Enabled = RdFrmFileSts
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts

        Btn_ReadDataLogFromDevice.Enabled = RdDataLogStatus
        Btn_WriteDataLogToFile.Enabled = WrDataLogStatus

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Does the same as Write_EventToFile, but for Dgv_DataLog, with a DataLogRecord_ file name
    ''' prefix and DtLgSvFileTitle as the dialog and message title.
    ''' </summary>
    Private Sub Write_FlashDataLogToFile()
        Dim RdFrmFileSts As Boolean
        Dim RdFrmDevSts As Boolean
        Dim WrToDevSts As Boolean
        Dim WrToFileSts As Boolean
        Dim RdLogStatus As Boolean
        Dim WrLogStatus As Boolean

        RdFrmFileSts = Btn_RdFrmFile.Enabled
        RdFrmDevSts = Btn_RdFrmDev.Enabled
        WrToDevSts = Btn_WrToDev.Enabled
        WrToFileSts = Btn_WrToFile.Enabled
        ' This state is captured before Set_ReadWriteButtons runs. WrLogStatus is captured after
        ' it.
        RdLogStatus = Btn_ReadDataLogFromDevice.Enabled : Btn_ReadDataLogFromDevice.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        WrLogStatus = Btn_WriteDataLogToFile.Enabled : Btn_WriteDataLogToFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled : BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            Dim tmpSaveFileDialog As SaveFileDialog
            tmpSaveFileDialog = New SaveFileDialog()
            With tmpSaveFileDialog
                .Title = DtLgSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                ' Set before the file name and before EventListSaveToCSV, because both read it.
                FileSaveTime = Now
                .FileName = "DataLogRecord_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & _
                    String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog() = DialogResult.OK Then
                    If .FilterIndex = 1 Then
                        ' The same CSV and text writers serve both grids, so column layout follows
                        ' whatever grid is passed.
                        If EventListSaveToCSV(.FileName, Dgv_DataLog) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, DtLgSvFileTitle)
                            Dim tmpSaveFilePathInfo As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = tmpSaveFilePathInfo.DirectoryName
                        End If
                    Else
                        If EventListSaveToText(.FileName, Dgv_DataLog) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, DtLgSvFileTitle)
                            Dim tmpSaveFilePathInfo As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = tmpSaveFilePathInfo.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
            End With
        Catch ex As Exception
            If False Then MsgBox("Write_FlashToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

        ' Runs after the Try block, so the buttons are set again whether or not the save
        ' succeeded.
        Btn_ReadEventLogFromDevice.Enabled = True
        Btn_WriteEventsToFile.Enabled = True
        Btn_RdFrmFile.Enabled = RdFrmFileSts
        Btn_RdFrmDev.Enabled = RdFrmDevSts
        Btn_WrToDev.Enabled = WrToDevSts
        Btn_WrToFile.Enabled = WrToFileSts
        Btn_ReadDataLogFromDevice.Enabled = RdLogStatus
        Btn_WriteDataLogToFile.Enabled = WrLogStatus

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Writes four quoted key/value header lines and a blank line, then the grid's column headers
    ''' and one line per grid row. Every field is wrapped in quotes and followed by a semicolon,
    ''' including the last one. It returns False only when opening or writing the file throws
    ''' outside the per-cell handler.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim CommaChar As String
        Dim IndexCommaLocation As Integer
        Dim FileWriter As StreamWriter = Nothing
        Dim TmpStrgColHdr As String
        Dim TmpStrg As String
        Dim TmpSaveData As String
        Dim CellValue As String
        Dim TmpStrgCellBdy2 As String
        Dim DatRecIndex As Integer
        Dim i, J As Integer

        Try
            TmpSaveData = ""
            CellValue = ""
            TmpStrgColHdr = ""
            TmpStrgCellBdy2 = ""
            TmpStrg = ""
            CommaChar = ";"
            ' The second argument False overwrites, so choosing an existing file replaces its old
            ' content.
            FileWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Device type is written as four hex digits. The date and time on the next lines come
            ' from FileSaveTime, so callers must set that field first.
            TmpSaveData = CChar(ControlChars.Quote) & "Device Type : " & CChar(ControlChars.Quote) & CommaChar & _
                                                CChar(ControlChars.Quote) & MBVariable.DevTypInfo(0).ToString("X4") & CChar(ControlChars.Quote) & CommaChar
            FileWriter.WriteLine(TmpSaveData)
            TmpSaveData = CChar(ControlChars.Quote) & "Device Address : " & CChar(ControlChars.Quote) & CommaChar & _
                                                CChar(ControlChars.Quote) & MBVariable.MBSlvAddrVar.ToString() & CChar(ControlChars.Quote) & CommaChar
            FileWriter.WriteLine(TmpSaveData)
            TmpSaveData = CChar(ControlChars.Quote) & "File Save Date : " & CChar(ControlChars.Quote) & CommaChar & _
                                                CChar(ControlChars.Quote) & String.Format("{0:dd.MM.yy}", FileSaveTime) & CChar(ControlChars.Quote) & CommaChar
            FileWriter.WriteLine(TmpSaveData)
            TmpSaveData = CChar(ControlChars.Quote) & "File Save Time : " & CChar(ControlChars.Quote) & CommaChar & _
                                                CChar(ControlChars.Quote) & String.Format("{0:HH.mm.ss}", FileSaveTime) & CChar(ControlChars.Quote) & CommaChar
            FileWriter.WriteLine(TmpSaveData)
            FileWriter.WriteLine()

            TmpSaveData = ""
            ' The finished header line is kept in TmpStrgColHdr so it can be written again every
            ' 25 rows.
            For i = 0 To Dgv.Columns.Count - 1
                TmpStrgColHdr = TmpStrgColHdr & CChar(ControlChars.Quote) & CType((String.Format("{0}", Dgv.Columns(i).HeaderText)), String) & _
                            CChar(ControlChars.Quote) & CommaChar ' Datagridviewin başlıklarını içerir.
            Next
            FileWriter.WriteLine(TmpStrgColHdr) ' DataGridView'in başlıklarını yazdırıyoruz.

            IndexCommaLocation = 0
            ' The loop stops at RowCount - 2, so the grid's last row is never written.
            For DatRecIndex = 0 To Dgv.RowCount - 2 Step 1 '' Satırlar - her satır bir log kaydını temsil eder.
                TmpStrgCellBdy2 = ""
                For J = 0 To Dgv.Columns.Count - 1 '' Kolonlar - her kolon bir log kaydının kolonudur.
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message box and is left out. The method still returns True.
                        TmpSaveData = Convert.ToString(Dgv.Rows(DatRecIndex).Cells(J).Value)
                        CellValue = TmpSaveData
                        ' Replaces each vbCrLf with a single space. For "A" & vbCrLf & "B", InStr
                        ' gives 2 (1-based), Substring(0, 1) is "A", and Substring(3, 1) is "B",
                        ' so the result is "A B".
                        While CellValue.Contains(vbCrLf)
                            IndexCommaLocation = InStr(CellValue, vbCrLf)
                            CellValue = CellValue.Substring(0, IndexCommaLocation - 1) & " " & CellValue.Substring(IndexCommaLocation + 1, CellValue.Length - IndexCommaLocation - 1)
                        End While
                        TmpStrgCellBdy2 = TmpStrgCellBdy2 & CChar(ControlChars.Quote) & CType((String.Format("{0}", CellValue)), String) & _
                        CChar(ControlChars.Quote) & CommaChar
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                FileWriter.WriteLine(TmpStrgCellBdy2)
                ' After every 25th record (indices 24, 49, 74 …) a blank line and the column
                ' header line are repeated.
                If (DatRecIndex + 1) Mod (25) = 0 Then
                    FileWriter.WriteLine()
                    FileWriter.WriteLine(TmpStrgColHdr)
                End If
            Next
            ' Closing the writer here writes any buffered text to the file on the success path.
            FileWriter.Close()
        Catch ex As Exception
            ' On failure the writer is closed inside its own empty Try block, so an error while
            ' closing does not hide the original message.
            If FileWriter IsNot Nothing Then
                Try
                    FileWriter.Close()
                Catch
                End Try
            End If
            ' The message uses EvntSvFileTitle even when the data log grid is being saved.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True
    End Function
#End Region
End Class
End Namespace
