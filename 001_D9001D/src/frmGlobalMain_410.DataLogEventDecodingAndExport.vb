' Reads the device's data log over Modbus into a grid, turns each record's packed fields into
' display text, and saves the event or data-log grid as CSV or text. LoadDataLog reads the highest
' record index from the device. It then selects each record by writing its index to a register,
' reads a 32-register block into MBRdRegBuf, parses it into Records, reorders the records into
' RecordsSorted, and passes each one to Resolve_EventLogData to build a table row. Every Modbus
' transfer first sets its address and size through SetMBVars and shares MBRdRegBuf, so the calls
' must run one after another. The two export methods disable the form's buttons, take a file name
' from a save dialog, and call EventListSaveToCSV or EventListSaveToText. The shared FileSaveTime
' is set before the save, so the file name and the CSV header carry the same time.
Imports System.IO
Imports System.Text
Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region "Module Veraible Definitions"
    'Results of Glb_ReadHoldingRegister / Glb_WriteSingleRegister: none yet, and done
    Private Const Glb_ReturnNULL_Const As Byte = 0
    Private Const Read_Completed As Byte = 1

#End Region

    ''' <summary>
    ''' Loads the records and lists them in a fixed order: from the device's highest index down to
    ''' 0, then from blockNumber down to one above that index. With a highest index of 5 and
    ''' blockNumber 9, the order is 5,4,3,2,1,0,9,8,7,6. Any exception stops the whole load and
    ''' leaves the grid unbound.
    ''' </summary>
    Private Sub LoadDataLog(ByVal blockNumber As Integer)
        Try
            Dim ReadResult As Byte = Glb_ReturnNULL_Const
            ' Register that holds the highest record index. Only its first word is read.
            Dim MaxEvntPointAddress As UShort = &H52A6

            Dim tmpReadedMaxEvntPointAddress As Integer = 0
            Dim ReadEventAdr As Integer

            Dim ReadedMaxAddrDef As Integer

            Dim DstEventRcrdRead As EventLog

            Dim Indx As Integer

            Dim Dst As EventLog

            Dim dataLogTable As DataTable

            ' The grid is unbound while its new table is filled, and bound to it once all rows
            ' are added. The data log gets its own table of the events table's columns, so the
            ' event log grid, bound to EventsDataSet.Tables(0), keeps its records.
            Dgv_DataLog.DataSource = Nothing
            SyncLock RecordsSorted
                ' Cleared so a new load does not append to the list from the previous one.
                RecordsSorted.Clear()
            End SyncLock
            SyncLock EventsDataSet
                ' Clone copies only the column layout, so the new table starts with no rows.
                dataLogTable = EventsDataSet.Tables(0).Clone()
            End SyncLock

            ' Cleared before the read so no words from an earlier transfer are left in the buffer.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            Call SetMBVars(MaxEvntPointAddress, 1, 1)
            ReadResult = Glb_ReadHoldingRegister()
            ' If this read fails, the highest index stays 0. The loops below then still run
            ' against index 0 and the blockNumber range.
            If Read_Completed = ReadResult Then
                tmpReadedMaxEvntPointAddress = MBRdRegBuf(0)
            End If

            ' Each record is fetched in two steps: its index is written to register &H402A, then
            ' 32 registers are read from &H1000. If EventIndexPointer is above the highest index,
            ' nothing is fetched. A failed write or read leaves that Records entry as it was.
            For ReadEventAdr = EventIndexPointer To tmpReadedMaxEvntPointAddress
                MBRegisterDataVar = ReadEventAdr
                SetMBVars(&H402A, 1, 1)
                ReadResult = Glb_WriteSingleRegister()
                If Read_Completed = ReadResult Then
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    Call SetMBVars(&H1000, 32, 1)
                    ReadResult = Glb_ReadHoldingRegister()
                    If Read_Completed = ReadResult Then
                        DstEventRcrdRead = New EventLog
                        Call Resolve_EventLogRawData(DstEventRcrdRead, MBRdRegBuf)
                        ' ReadEventAdr must lie within the bounds of Records. Otherwise the
                        ' exception ends the load through the outer Catch.
                        Records(ReadEventAdr) = DstEventRcrdRead
                    End If
                End If
            Next


            ' The first part of the order: the highest index down to 0, taken from Records whether
            ' or not that entry was refreshed above.
            For ReadedMaxAddrDef = tmpReadedMaxEvntPointAddress To 0 Step -1
                DstEventRcrdRead = Records(ReadedMaxAddrDef)
                SyncLock RecordsSorted
                    RecordsSorted.Add(DstEventRcrdRead)
                End SyncLock
            Next

            ' The second part of the order. It is empty when blockNumber is not above the highest
            ' index.
            For Indx = blockNumber To (tmpReadedMaxEvntPointAddress + 1) Step -1
                DstEventRcrdRead = Records(Indx)
                SyncLock RecordsSorted
                    RecordsSorted.Add(DstEventRcrdRead)
                End SyncLock
            Next

            ' Indx numbers the rows from 0 in list order and goes into column 0 of each row.
            Indx = 0
            For Each Dst In RecordsSorted
                SyncLock EventsDataSet
                    ' Rows go into the cloned dataLogTable, not into EventsDataSet itself.
                    Call Resolve_EventLogData(dataLogTable, Dst, Indx, LogType.DataLog)
                    Indx = Indx + 1
                End SyncLock
            Next

            ' Binds the grid only once every row is in the table.
            Dgv_DataLog.DataSource = dataLogTable

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/LoadDataLog() -->" & vbNewLine & ex.Message, _
                            MsgBxPrgTitleStr, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            End If
        Finally
            ' Runs after both a finished load and a failed one.
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one grid row from a parsed record. Column 0 is the list index, 1 the date, 2 and 3
    ''' the event text, and 4 to 14 the formatted measurements. If any step throws, the message is
    ''' shown and the row is never added to tmpTable.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, _
                                     ByRef logValues As EventLog, _
                                     ByVal indx As Integer, _
                                     ByVal logtype As LogType)
        Dim tmpRow As DataRow
        Try

            tmpRow = tmpTable.NewRow

            tmpRow(0) = indx

            'DATE ANF TIME CONVERSIONS
            tmpRow(1) = Resolve_EventDate(logValues.RecordTime)

            ' Exceptions raised here are caught inside that method, so the row is still completed
            ' and added.
            Call Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow, logtype)

            ' Voltages are multiplied by 10 before formatting. The three values are joined with
            ' line breaks, which the CSV export later turns into spaces.
            tmpRow(4) = ("V1 :") & _
                        Convert_CalcTypeWithType(logValues.R_V1 * 10, Module_DKM_411.MB411_CalcTypes.VOLTt) & vbNewLine & _
                        ("V2 :") & _
                        Convert_CalcTypeWithType(logValues.R_V2 * 10, Module_DKM_411.MB411_CalcTypes.VOLTt) & vbNewLine & _
                        ("V3 :") & _
                        Convert_CalcTypeWithType(logValues.R_V3 * 10, Module_DKM_411.MB411_CalcTypes.VOLTt)

            tmpRow(5) = ("U12 :") & _
                        Convert_CalcTypeWithType(logValues.R_U12 * 10, Module_DKM_411.MB411_CalcTypes.VOLTt) & vbNewLine & _
                        ("U23 :") & _
                        Convert_CalcTypeWithType(logValues.R_U23 * 10, Module_DKM_411.MB411_CalcTypes.VOLTt) & vbNewLine & _
                        ("U31 :") & _
                        Convert_CalcTypeWithType(logValues.R_U31 * 10, Module_DKM_411.MB411_CalcTypes.VOLTt)

            ' Currents are divided by 10 and rounded by CInt, which rounds halves to even. A raw
            ' 1235 gives 123.5, which becomes 124; a raw 1225 gives 122.5, which becomes 122.
            tmpRow(6) = ("I1 :") & _
                        Convert_CalcTypeWithType(CInt(logValues.R_I1 / 10), Module_DKM_411.MB411_CalcTypes.CURRNTt) & vbNewLine & _
                        ("I2 :") & _
                        Convert_CalcTypeWithType(CInt(logValues.R_I2 / 10), Module_DKM_411.MB411_CalcTypes.CURRNTt) & vbNewLine & _
                        ("I3 :") & _
                        Convert_CalcTypeWithType(CInt(logValues.R_I3 / 10), Module_DKM_411.MB411_CalcTypes.CURRNTt)

            tmpRow(7) = Convert_CalcTypeWithType(logValues.R_Freq, Module_DKM_411.MB411_CalcTypes.FREQt)

            ' Divides by 1000 and keeps three decimals, so 12345 becomes "12.345". The decimal
            ' separator follows the current culture.
            tmpRow(8) = (logValues.R_TotP / 1000).ToString("0.000")

            tmpRow(9) = (logValues.R_TotQ / 1000).ToString("0.000")

            tmpRow(10) = (logValues.R_TotS / 1000).ToString("0.000")

            ' CUShort throws an OverflowException for values outside 0 to 65535, and then the row
            ' is skipped.
            tmpRow(11) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(CUShort(logValues.R_Cos)), Module_DKM_411.MB411_CalcTypes.COSt)

            ' The R_THD array holds nine values: phase voltages in 0 to 2, line voltages in 3 to 5
            ' and currents in 6 to 8.
            tmpRow(12) = ("THD-V1 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(0), Module_DKM_411.MB411_CalcTypes.RATEt) & vbNewLine & _
                         ("THD-V2 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(1), Module_DKM_411.MB411_CalcTypes.RATEt) & vbNewLine & _
                         ("THD-V3 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(2), Module_DKM_411.MB411_CalcTypes.RATEt)

            tmpRow(13) = ("THD-U12 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(3), Module_DKM_411.MB411_CalcTypes.RATEt) & vbNewLine & _
                         ("THD-U23 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(4), Module_DKM_411.MB411_CalcTypes.RATEt) & vbNewLine & _
                         ("THD-U31 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(5), Module_DKM_411.MB411_CalcTypes.RATEt)

            tmpRow(14) = ("THD-I1 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(6), Module_DKM_411.MB411_CalcTypes.RATEt) & vbNewLine & _
                         ("THD-I2 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(7), Module_DKM_411.MB411_CalcTypes.RATEt) & vbNewLine & _
                         ("THD-I3 :") & _
                         Convert_CalcTypeWithType(logValues.R_THD(8), Module_DKM_411.MB411_CalcTypes.RATEt)

            tmpTable.Rows.Add(tmpRow)

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/Resolve_EventLogData() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks a 32-bit time stamp into text. The fields are taken by start bit and width: seconds
    ''' in bits 0 to 4 (stored halved), minutes 5 to 10, hours 11 to 15, day 16 to 20, month 21 to
    ''' 24, and years since 2000 in 25 to 31.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim ReturnStr As String = ""
        Dim Dst_Day As Integer
        Dim Dst_Month As Integer
        Dim Dst_Year As Integer
        Dim Dst_Minutes As Integer
        Dim Dst_Hours As Integer
        Dim Dst_Second As Integer

        ' Shifting left by one doubles the stored count, so a field of 7 gives 14 seconds.
        Dst_Second = Get_MaskedValue(tmpDate, 0, 5) << 1
        Dst_Minutes = Get_MaskedValue(tmpDate, 5, 6)
        Dst_Hours = Get_MaskedValue(tmpDate, 11, 5)
        Dst_Day = Get_MaskedValue(tmpDate, 16, 5)
        Dst_Month = Get_MaskedValue(tmpDate, 21, 4)
        Dst_Year = Get_MaskedValue(tmpDate, 25, 7) + 2000
        ' Fields are not zero-padded, so 9:05:14 shows as "9.5.14", and the time goes on its own
        ' line.
        ReturnStr = Dst_Day.ToString & _
                    "." & _
                    Dst_Month.ToString & _
                    "." & _
                    Dst_Year.ToString & _
                    vbNewLine & _
                    Dst_Hours.ToString & _
                    "." & _
                    Dst_Minutes.ToString & _
                    "." & _
                    Dst_Second.ToString
        Return ReturnStr
    End Function

    ''' <summary>
    ''' Fills columns 2 and 3 from the event code, but only for LogType.EventLog. Any other log type
    ''' gets "Periodic" and leaves column 3 as it is. Codes outside 1 to 44 leave both columns
    ''' unset. An index that falls outside a text table is caught here, and the message box shows
    ''' the event code.
    ''' </summary>
    Private Sub Resolve_EvenAlarmsAndArguments(ByVal eventcode As Integer, _
                                               ByVal Arguments As UInt32, _
                                               ByRef tmpRow As DataRow, _
                                               ByVal lgtype As LogType)
        Try
            If lgtype = LogType.EventLog Then
                Select Case eventcode
                    Case 1 To 32
                        tmpRow(2) = "Alarm"
                        ' Codes start at 1, so code 1 reads element 0 of the alarm texts.
                        tmpRow(3) = str409Pro_Alarms(eventcode - 1)

                    Case 33
                        tmpRow(2) = "Enter to PGM"
                        ' Arguments is used directly as the index. CInt overflows for values above
                        ' Int32.MaxValue.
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
                        tmpRow(2) = "Input6 Change"

                    Case 43
                        tmpRow(2) = "Input7 Change"

                    Case 44
                        tmpRow(2) = "Input8 Change"

                End Select
            Else
                tmpRow(2) = "Periodic"
            End If

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/Resolve_EvenAlarmsAndArguments() -->" & vbNewLine & _
                                "Event Code: " & CStr(eventcode) & vbNewLine & _
                                ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each entry of the array returned by Convert_BitmapIndexIntArray indexes the alarm texts,
    ''' except &amp;HFF, which is skipped. Each text is followed by a line break, so any non-empty
    ''' result ends with one.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim returnStr As String = ""
        Dim Indx As Integer
        Dim DgtIndxArray() As Integer = Convert_BitmapIndexIntArray(AlarmBits)
        For Indx = 0 To DgtIndxArray.Length - 1
            If DgtIndxArray(Indx) <> &HFF Then
                returnStr = returnStr & _
                            str409Pro_Alarms(DgtIndxArray(Indx)) & _
                            vbNewLine
            End If
        Next
        Return returnStr
    End Function

    ''' <summary>
    ''' Works the same way as Resolve_EventAlarm, but uses the 16-bit warning bits and the warning
    ''' texts.
    ''' </summary>
    Private Function Resolve_EventWarning(ByVal WarningBits As UInt16) As String
        Dim returnStr As String = ""
        Dim Indx As Integer
        Dim DgtIndxArray() As Integer = Convert_BitmapIndexIntArray(WarningBits)
        For Indx = 0 To DgtIndxArray.Length - 1
            If DgtIndxArray(Indx) <> &HFF Then
                returnStr = returnStr & _
                            str410_Warnings(DgtIndxArray(Indx)) & _
                            vbNewLine
            End If
        Next
        Return returnStr
    End Function

    ''' <summary>
    ''' Works the same way as Resolve_EventAlarm, but uses the 16-bit input-alarm bits and the
    ''' input-alarm texts.
    ''' </summary>
    Private Function Resolve_EventInputAlarm(ByVal InputAlarmBits As UInt16) As String
        Dim returnStr As String = ""
        Dim Indx As Integer
        Dim DgtIndxArray() As Integer = Convert_BitmapIndexIntArray(InputAlarmBits)
        For Indx = 0 To DgtIndxArray.Length - 1
            If DgtIndxArray(Indx) <> &HFF Then
                returnStr = returnStr & _
                            str411_InputAlarms(DgtIndxArray(Indx)) & _
                            vbNewLine
            End If
        Next
        Return returnStr
    End Function

    ''' <summary>
    ''' Saves the event grid while the form's buttons are disabled. The read/write buttons' states
    ''' are captured before Set_ReadWriteButtons disables them, so they can be put back afterwards.
    ''' </summary>
    Private Sub Write_EventToFile()
        Dim preserv_RdBtn_RdFrmFileEnibled As Boolean = Btn_RdFrmFile.Enabled
        Dim preserv_RdBtn_RdFrmDeviceEnibled As Boolean = Btn_RdFrmDev.Enabled
        Dim preserv_BtnWrToDevEnibled As Boolean = Btn_WrToDev.Enabled
        Dim preserv_BtnWrToFileEnibled As Boolean = Btn_WrToFile.Enabled
        Dim preserv_BtnReadFlashLogEnibled As Boolean

        Call Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        preserv_BtnReadFlashLogEnibled = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False
        Dim preserv_BtnWrFlashToFileEnibled As Boolean = Btn_WriteDataLogToFile.Enabled
        Btn_WriteDataLogToFile.Enabled = False

        ' BtMdTlStrpMnItmSts is a class field rather than a local, so its saved state is shared
        ' with Write_FlashDataLogToFile.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False


        Btn_ReadEventLogFromDevice.Enabled = False

        Btn_WriteEventsToFile.Enabled = False

        Try

            Dim saveFileDialog1 As New SaveFileDialog
            With saveFileDialog1
                .Title = EvntSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                ' FileSaveTime is set before the name is built, and EventListSaveToCSV writes the
                ' same value into its header. For example, with device type &H19B and slave 7, the
                ' name starts "EventRecord_019B_ID007_", followed by ddMMyy_HHmmss.
                FileSaveTime = Now
                .FileName = "EventRecord_" & _
                            DevTypInfo(0).ToString("X4") & _
                            "_ID" & _
                            String.Format("{0:000}", MBSlvAddrVar) & _
                            "_" & _
                            String.Format("{0:ddMMyy}_{1:HHmmss}", _
                                          FileSaveTime, _
                                          FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    ' Filter index 1 means CSV; any other choice writes text. The start folder is
                    ' updated only after a save reports success.
                    If .FilterIndex = 1 Then
                        If EventListSaveToCSV(.FileName, Dgv_Events) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim ONefi1 As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = ONefi1.DirectoryName
                        End If
                    Else
                        If EventListSaveToText(.FileName, Dgv_Events) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, EvntSvFileTitle)
                            Dim ONefi1 As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = ONefi1.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("Write_EventToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

        ' Both event-log buttons are switched on whatever their state was before. The remaining
        ' buttons get their captured states back.
        Btn_ReadEventLogFromDevice.Enabled = True

        Btn_WriteEventsToFile.Enabled = True

        Btn_RdFrmFile.Enabled = preserv_RdBtn_RdFrmFileEnibled
        Btn_RdFrmDev.Enabled = preserv_RdBtn_RdFrmDeviceEnibled
        Btn_WrToDev.Enabled = preserv_BtnWrToDevEnibled
        Btn_WrToFile.Enabled = preserv_BtnWrToFileEnibled
        Btn_ReadDataLogFromDevice.Enabled = preserv_BtnReadFlashLogEnibled
        Btn_WriteDataLogToFile.Enabled = preserv_BtnWrFlashToFileEnibled
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Works like Write_EventToFile, but saves Dgv_DataLog under the DtLgSvFileTitle caption and
    ''' uses the "DataLogRecord_" name prefix.
    ''' </summary>
    Private Sub Write_FlashDataLogToFile()
        Dim preserverd_Btn_RdFrmFileEnb As Boolean = Btn_RdFrmFile.Enabled
        Dim preserverd_Btn_RdFrmDevEnb As Boolean = Btn_RdFrmDev.Enabled
        Dim preserverd_Btn_WrToDevEnb As Boolean = Btn_WrToDev.Enabled
        Dim preserverd_Btn_WrToFileEnb As Boolean = Btn_WrToFile.Enabled
        Dim preserv_BtnReadFlashLogEnibled As Boolean = Btn_ReadDataLogFromDevice.Enabled
        Btn_ReadDataLogFromDevice.Enabled = False

        Call Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim preserv_BtnWrFlashToFileEnibled As Boolean = Btn_WriteDataLogToFile.Enabled
        Btn_WriteDataLogToFile.Enabled = False

        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Btn_ReadEventLogFromDevice.Enabled = False

        Btn_WriteEventsToFile.Enabled = False

        Try

            Dim saveFileDialog1 As New SaveFileDialog
            With saveFileDialog1
                .Title = DtLgSvFileTitle
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = My.Settings.CnfgPrmPath
                FileSaveTime = Now
                .FileName = "DataLogRecord_" & _
                            DevTypInfo(0).ToString("X4") & _
                            "_ID" & _
                            String.Format("{0:000}", MBSlvAddrVar) & _
                             "_" & _
                             String.Format("{0:ddMMyy}_{1:HHmmss}", _
                                           FileSaveTime, _
                                           FileSaveTime)
                If .ShowDialog() = DialogResult.OK Then
                    If .FilterIndex = 1 Then
                        If EventListSaveToCSV(.FileName, Dgv_DataLog) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, DtLgSvFileTitle)
                            Dim Onefi As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = Onefi.DirectoryName
                        End If
                    Else
                        If EventListSaveToText(.FileName, Dgv_DataLog) Then
                            MsgBox("Write OK!", MsgBoxStyle.Information, DtLgSvFileTitle)
                            Dim Onefi As New System.IO.FileInfo(.FileName)
                            My.Settings.CnfgPrmPath = Onefi.DirectoryName
                        End If
                    End If
                End If
                .Dispose()
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("Write_FlashToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

        ' Both event-log buttons are switched on here as well, whatever their earlier state.
        Btn_ReadEventLogFromDevice.Enabled = True

        Btn_WriteEventsToFile.Enabled = True

        Btn_RdFrmFile.Enabled = preserverd_Btn_RdFrmFileEnb
        Btn_RdFrmDev.Enabled = preserverd_Btn_RdFrmDevEnb
        Btn_WrToDev.Enabled = preserverd_Btn_WrToDevEnb
        Btn_WrToFile.Enabled = preserverd_Btn_WrToFileEnb
        Btn_ReadDataLogFromDevice.Enabled = preserv_BtnReadFlashLogEnibled
        Btn_WriteDataLogToFile.Enabled = preserv_BtnWrFlashToFileEnibled
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Writes a grid as semicolon-separated text. Every field is wrapped in double quotes and
    ''' followed by ";", so each line ends with a separator. It returns True when the file is closed
    ''' normally. On any outer failure it disposes the writer, shows the message and returns False.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, _
                                       ByVal Dgv As DataGridView) As Boolean

        Dim SpltChr As String
        Dim Indx3 As Integer
        Dim outFile As StreamWriter = Nothing

        Try
            Dim Str3 As String = ""
            Dim newRowStr As String = ""
            Dim tmpSelect As String = ""
            Dim tmpStr As String = ""

            SpltChr = ";"

            ' Overwrite mode: saving to an existing file replaces its current contents.
            outFile = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' The four header lines each hold a quoted label and a quoted value: device type,
            ' slave address, and FileSaveTime's date and time.
            Str3 = _
            """Device Type : """ & _
            SpltChr & _
            """" & DevTypInfo(0).ToString("X4") & """" & _
            SpltChr

            outFile.WriteLine(Str3)

            Str3 = _
            """Device Address : """ & _
            SpltChr & _
            """" & MBSlvAddrVar.ToString & """" & _
            SpltChr

            outFile.WriteLine(Str3)

            Str3 = _
            """File Save Date : """ & _
            SpltChr & _
            """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & _
            SpltChr

            outFile.WriteLine(Str3)

            Str3 = _
            """File Save Time : """ & _
            SpltChr & _
            """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & _
            SpltChr

            outFile.WriteLine(Str3)
            ' A blank line separates the header block from the column titles.
            outFile.WriteLine()

            Str3 = ""
            ' The title line is built once in tmpStr and written again after every 25 rows.
            For Indx3 = 0 To Dgv.Columns.Count - 1
                tmpStr = _
                            tmpStr & _
                            """" & _
                            String.Format("{0}", Dgv.Columns(Indx3).HeaderText) & _
                            """" & _
                            SpltChr
            Next
            outFile.WriteLine(tmpStr)
            Dim strlen As Integer

            strlen = 0

            ' The last grid row is never written. With a RowCount of 0 or 1, only the header and
            ' titles are written.
            For Indx1 = 0 To Dgv.RowCount - 2
                newRowStr = ""
                For Indx2 = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows the message box and is left out of that line.
                        Str3 = Convert.ToString(Dgv.Rows(Indx1).Cells(Indx2).Value)
                        tmpSelect = Str3

                        ' Replaces each CR-LF pair with one space. For "ab" & vbNewLine & "cd",
                        ' InStr returns 3; Substring(0, 2) keeps "ab" and Substring(4, 2) keeps
                        ' "cd", giving "ab cd".
                        Do While tmpSelect.Contains(vbNewLine)
                            strlen = InStr(tmpSelect, vbNewLine)
                            tmpSelect = tmpSelect.Substring(0, strlen - 1) & " " & tmpSelect.Substring(strlen + 1, tmpSelect.Length - strlen - 1)
                        Loop

                        newRowStr = _
                            newRowStr & _
                            """" & _
                            String.Format("{0}", tmpSelect) & _
                            """" & _
                            SpltChr
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next

                outFile.WriteLine(newRowStr)

                ' After data rows 25, 50 and so on, a blank line and the column titles are
                ' repeated.
                If (((Indx1 + 1) Mod 25) = 0) = True Then
                    outFile.WriteLine()
                    outFile.WriteLine(tmpStr)
                End If

            Next

            ' Close is reached only when every line was written. The Catch below disposes the
            ' writer instead.
            outFile.Close()
        Catch ex As Exception
            If outFile IsNot Nothing Then
                Try
                    outFile.Dispose()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, EvntSvFileTitle)
            Return False
        End Try

        Return True

    End Function

End Class
End Namespace
