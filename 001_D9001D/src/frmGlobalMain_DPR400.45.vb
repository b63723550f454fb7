' Handles marking of cells in the DataGrid_Matix grid. Reads up to 32 event records from a device
' over Modbus into Records, switches password protection from two menu items, and builds IEC 104
' parameter rows on tab pages at run time. The event read and the protection-row build share the
' form's buffer MBRdRegBuf. Each transaction is set up with SetMBVars, then run with
' Glb_ReadHoldingRegister or Glb_WriteSingleRegister, and the code reads the buffer only when that
' call returns 1. Button enabled states are saved before a device read and restored on every exit
' path of Read_EventsFromDevice.
Imports System
Imports System.Timers
Imports System.Collections
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The click handlers in Level Setting keep this item and DisableTlStrpMnItm mutually
    ''' exclusive: a successful password check ticks one and clears the other.
    ''' </summary>
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem

#Region "Matix_LED"
    ''' <summary>
    ''' Empties the double-clicked cell whatever symbol it held, which undoes a mark set by the
    ''' click handler.
    ''' </summary>
    Private Sub DataGrid_Matix_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Matix.CellDoubleClick
        ' A click on a header row or column reports an index of -1, which would make the Rows or
        ' Cells lookup throw.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Exit Sub
        End If
        DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
    End Sub

    ''' <summary>
    ''' Marks an empty matrix cell: a left click writes a small square in Verdana 16 and a right
    ''' click writes a boxed square in Verdana 12. A cell that already holds a symbol is left
    ''' unchanged, so switching symbols needs a double-click to clear the cell first.
    ''' </summary>
    Private Sub DataGrid_Matix_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGrid_Matix.CellMouseClick
        ' There is no index guard here, so a header click with index -1 throws on the Rows lookup
        ' and the Catch ends the handler. Only x_mousedown and y_mousedown have been updated by
        ' then.
        Try
            Dim Result As Integer = Nothing
            If e.Button = MouseButtons.Left Then
                ' The row index goes into x_mousedown and the column index into y_mousedown, in
                ' that order, for either button.
                x_mousedown = e.RowIndex
                y_mousedown = e.ColumnIndex

                ' Value is an Object, so this is a late-bound string comparison in which a cell
                ' never assigned (Nothing) also counts as equal to the empty string and gets
                ' marked.
                If DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "" Then
                    DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                    DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font("Verdana", 16, FontStyle.Regular)
                    DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "▪"
                End If
            ElseIf e.Button = MouseButtons.Right Then
                x_mousedown = e.RowIndex
                y_mousedown = e.ColumnIndex
                If DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "" Then
                    DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                    DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font("Verdana", 12, FontStyle.Regular)
                    DataGrid_Matix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "▣"
                End If
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/DataGrid_Matix_CellMouseDown()-->")
            End If
        End Try
    End Sub
#End Region

#Region "Event_Log"
    ''' <summary>
    ''' Reads the device's event log synchronously. One register read fetches EventIndexPointer.
    ''' Then, for each of maxRecordNum (32) records, the record index is written as a single
    ''' register and a 64-register block is read, which Resolve_EventLogRawData turns into an
    ''' EventLog. A full run is 1 + 32 × 2 = 65 Modbus transactions. On success the grid is refilled
    ''' through LoadEvents; after a failed transaction the grid stays empty and Records keeps only
    ''' the records read so far.
    ''' </summary>
    Private Sub Read_EventsFromDevice()

        ' Enabled states are captured before anything is disabled, so every exit path below can
        ' put the buttons back as the caller left them.
        Dim Btn_RdFrmFileState As Boolean = Btn_RdFrmFile.Enabled
        Dim Btn_RdFrmDevState As Boolean = Btn_RdFrmDev.Enabled
        Dim Btn_WrToDevState As Boolean = Btn_WrToDev.Enabled
        Dim Btn_WrToFileState As Boolean = Btn_WrToFile.Enabled
        Dim Btn_ReadEventLogFromDeviceSts As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Dim Btn_WriteEventsToFileSts As Boolean = Btn_WriteEventsToFile.Enabled
        Dim readFailed As Boolean = False

        ' The menu item's saved state goes into the form field BtMdTlStrpMnItmSts, not into a
        ' local like the button states.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False
        BtMdTlStrpMnItm.Enabled = False


        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            maxRecordNum = 32
            Dim ReadState As Integer = 0
            Dim RegisterAddress As UShort = 20899   'registerAdr
            ' The shared buffer is zeroed before each read, so values left from an earlier request
            ' are gone before this one starts.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(RegisterAddress, 1, 1)  'set Modbus tcp/ip variables
            ReadState = Glb_ReadHoldingRegister()
            SetPrgrssBrVal(True, 768, 250, 1, 0)

            ' If this first read does not return 1, the loop is skipped and the grid and Records
            ' keep their old contents. The restore block at the end then runs with readFailed
            ' still False, which leaves the write button enabled.
            If (ReadState = 1) Then
                EventIndexPointer = MBRdRegBuf(0)
                ' Stays True through the loop and is cleared only after all 32 records are read,
                ' so an early Exit Sub or an exception leaves it True.
                EndedWithException = True

                ' The grid is unbound and emptied before the loop, so a partial read shows no rows
                ' rather than stale ones.
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                Records.Clear()

                ' Each pass is a write-then-read pair: index i is written first, and the
                ' 64-register block is read only if that write returned 1.
                For i As Integer = 0 To (maxRecordNum - 1) 'gewenst nummer = maxRecordNum - 1

                    ' MBRegisterDataVar holds the record index at the moment of the
                    ' single-register write. It is also the value the error message reports as
                    ' "Register" if an exception occurs.
                    MBRegisterDataVar = i
                    SetMBVars(16389, 1, 1)
                    TlStrp_ReadState.Text = ("Event Read Started")
                    ReadState = Glb_WriteSingleRegister()

                    If (ReadState = 1) Then
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(5120, 64, 1)  'set Modbus tcp/ip variables

                        ReadState = Glb_ReadHoldingRegister()

                        If (ReadState = 1) Then

                            ' A new EventLog is created for each record, and
                            ' Resolve_EventLogRawData fills it from the 64 registers just read
                            ' into MBRdRegBuf.
                            Dim eventRecord As New EventLog(1)

                            Resolve_EventLogRawData(eventRecord, MBRdRegBuf)

                            Records.Add(eventRecord)

                        Else
                            ' Failure path for the block read: the read button is forced on, then
                            ' the saved states restore every button, so the read button ends at
                            ' its saved value. Exit Sub skips both LoadEvents and the restore
                            ' block at the end, and EndedWithException stays True.
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = ("Event Read Fail")

                            Btn_RdFrmFile.Enabled = Btn_RdFrmFileState
                            Btn_RdFrmDev.Enabled = Btn_RdFrmDevState
                            Btn_WrToDev.Enabled = Btn_WrToDevState
                            Btn_WrToFile.Enabled = Btn_WrToFileState
                            Btn_ReadEventLogFromDevice.Enabled = Btn_ReadEventLogFromDeviceSts
                            Btn_WriteEventsToFile.Enabled = Btn_WriteEventsToFileSts
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Exit Sub
                        End If
                    Else
                        ' Same restore as the block-read failure, taken when the index write does
                        ' not return 1.
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = ("Event Read Fail")

                        Btn_RdFrmFile.Enabled = Btn_RdFrmFileState
                        Btn_RdFrmDev.Enabled = Btn_RdFrmDevState
                        Btn_WrToDev.Enabled = Btn_WrToDevState
                        Btn_WrToFile.Enabled = Btn_WrToFileState
                        Btn_ReadEventLogFromDevice.Enabled = Btn_ReadEventLogFromDeviceSts
                        Btn_WriteEventsToFile.Enabled = Btn_WriteEventsToFileSts
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Exit Sub
                    End If
                Next
                EndedWithException = False

                ' The progress bar, grid and buttons are updated only while the form has not been
                ' disposed.
                If (Not Me.IsDisposed) Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadEvents()
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True
                    TlStrp_ReadState.Text = ("Event Read Finished")
                End If
            End If

        Catch ex As Exception
            ' Any exception ends up here, and readFailed makes the restore block disable the write
            ' button. The two loop failure branches above behave differently: they restore the
            ' button's saved state instead.
            EndedWithException = True
            readFailed = True
            If EndedWithException Then
                MsgBox("frmGlobalMain_410/Read_EventsFromDevice() : ---> " + vbNewLine + "Register: " + MBRegisterDataVar.ToString + vbNewLine + ex.Message, MsgBoxStyle.Critical, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True
        End Try

        ' Reached after a successful read, after a failed first read and after an exception; the
        ' two loop failure branches exit before this point.
        Btn_RdFrmFile.Enabled = Btn_RdFrmFileState
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevState
        Btn_WrToDev.Enabled = Btn_WrToDevState
        Btn_WrToFile.Enabled = Btn_WrToFileState
        Btn_ReadEventLogFromDevice.Enabled = Btn_ReadEventLogFromDeviceSts
        ' The write button ends enabled unless the read ended in an exception.
        Btn_WriteEventsToFile.Enabled = Not readFailed
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Stops Tmr_Scada and disables the four read/write buttons during the synchronous read, then
    ''' restores the timer's previous Enabled value. Afterwards the four buttons are set True
    ''' whatever their state before the click, which overrides the states Read_EventsFromDevice
    ''' restored.
    ''' </summary>
    Private Sub Btn_ReadEventLogFromDevice_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        Dim TmrScada As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Btn_WrToFile.Enabled = False

        Read_EventsFromDevice()

        Tmr_Scada.Enabled = TmrScada
        Btn_RdFrmDev.Enabled = True
        Btn_WrToDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = True
    End Sub

    ''' <summary>
    ''' Saving the events is left entirely to Write_EventToFile.
    ''' </summary>
    Private Sub Btn_WriteEventsToFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        Write_EventToFile()
    End Sub

#End Region

#Region "Level Setting"

    ''' <summary>
    ''' Acts only when Enable is not already checked. A matching password in the modal passForm
    ''' turns protection on, swaps the check marks, clears CnfgModeEnable and stores True in the
    ''' UsrSt_PassEnb user setting. A mismatch only sets PassPrtctEnbl False and leaves the check
    ''' marks as they were.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        If Not (EnableTlStrpMnItm.Checked) Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True
            Else
                PassPrtctEnbl = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the Enable handler: a match turns protection off, enables config mode and stores
    ''' False in UsrSt_PassEnb. A mismatch keeps PassPrtctEnbl True and CnfgModeEnable False, so a
    ''' failed attempt here never unlocks configuration.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        If Not (DisableTlStrpMnItm.Checked) Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False
            Else
                PassPrtctEnbl = True
                CnfgModeEnable = False
            End If
        End If
    End Sub

#Region "Create Controls"

    ''' <summary>
    ''' Builds the tab contents in a fixed order. The protection tab comes last and reads its input
    ''' and output counts from the device itself before laying out its rows.
    ''' </summary>
    Private Sub createIEC104Controls()
        createIEC104MeasurementControls()
        createIEC104ExtraControls()
        createIEC104CommandControls()
        createIEC104ProtectionControls()
    End Sub

    ''' <summary>
    ''' Lays out a 600-wide header box of column labels at (20, 15), then one 40-high box per row
    ''' name stacked below it. Row i therefore sits at Y = 15 + 40 × (i + 1), so row 0 is at 55 and
    ''' row 2 at 135. Inside each row box the row label sits at X 20 and eight controls follow at
    ''' 61-pixel steps: 81, 142, 203, 264, 325, 386, 447 and 508.
    ''' </summary>
    Private Sub createIEC104MeasurementControls()
        Try

            Dim locationVar As Point = New Point
            Dim locationVarHeaderCols As Point = New Point
            Dim grpBox As GroupBox
            Dim lbl As Label
            Dim grpBoxRow As GroupBox
            locationVarHeaderCols.X = 20
            locationVarHeaderCols.Y = 15
            locationVar.X = 80
            locationVar.Y = 15
            grpBox = createGroupBox("grpBoxMeasurementHeader", 600, 40, locationVarHeaderCols)
            TabPg_Measurement.Controls.Add(grpBox)

            For i As Integer = 0 To arrIEC104MeasurementCols.Length - 1
                ' Header labels start at X 80 and step by 61, one pixel left of the row controls,
                ' so each title sits above its column.
                lbl = createLabel("lblMeasurementHeader" & arrIEC104MeasurementCols.GetValue(i), arrIEC104MeasurementCols.GetValue(i), 60, locationVar)
                grpBox.Controls.Add(lbl)
                locationVar.X += 61
            Next

            For i As Integer = 0 To arrIEC104MeasurementRows.Length - 1

                locationVarHeaderCols.Y += 40
                grpBoxRow = createGroupBox("grpBoxMeasurementRow" & i.ToString(), 600, 40, locationVarHeaderCols)

                TabPg_Measurement.Controls.Add(grpBoxRow)


                locationVar.X = 20
                locationVar.Y = 15

                grpBoxRow.Controls.Add(createLabel("lblMeasurementRowHeader" & arrIEC104MeasurementRows.GetValue(i), arrIEC104MeasurementRows.GetValue(i), 60, locationVar))
                locationVar.X += 61
                ' Control names join a type prefix, the column title and the row index, so a
                ' column titled "A" in row 3 gives "numUpDwnMeasurementARow3". Columns 0 to 7 are
                ' read by fixed index, so arrIEC104MeasurementCols needs at least eight entries;
                ' otherwise GetValue throws and the Catch leaves the tab half built.
                grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols.GetValue(0) & "Row" & i.ToString(), 0, 255, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols.GetValue(1) & "Row" & i.ToString(), 0, 255, locationVar))
                locationVar.X += 61
                ' The first two numeric columns accept 0 to 255 and the next two accept 0 to
                ' 65535.
                grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols.GetValue(2) & "Row" & i.ToString(), 0, 65535, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols.GetValue(3) & "Row" & i.ToString(), 0, 65535, locationVar))
                locationVar.X += 61
                ' The fifth column picks a scale factor from fixed text values; the last three
                ' columns are Disable/Enable choices.
                grpBoxRow.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols.GetValue(4) & "Row" & i.ToString(), New List(Of String) From {"1.0", "5.0", "10.0", "100.0", "0.1", "0.01", "0.001"}, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols.GetValue(5) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols.GetValue(6) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols.GetValue(7) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
            Next i

        Catch ex As Exception
            If False Then
                MsgBox("frmGlobalMain_OG0201/createIEC104MeasurementControls() : ---> " + vbNewLine + "Register: " + MBRegisterDataVar.ToString + vbNewLine + ex.Message, MsgBoxStyle.Critical, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the input and output counts first, then adds rows in three index bands. Rows 0 to 31
    ''' appear only if their index is below inputCount and their character in
    ''' IEC104ProtectionRowsEnableDisableTable is "1". Rows 32 to 127 need only that "1". Rows above
    ''' 127 ignore the table and appear when i Mod 127 is at most outputCount. Skipped rows don't
    ''' advance Y, so the visible rows stack without gaps.
    ''' </summary>
    Private Sub createIEC104ProtectionControls()
        Try
            ReadInputOutputCount()
            Dim locationVar As Point = New Point
            Dim locationVarHeaderCols As Point = New Point
            Dim grpBox As GroupBox
            Dim lbl As Label
            Dim grpBoxRow As GroupBox
            locationVarHeaderCols.X = 20
            locationVarHeaderCols.Y = 15
            ' Protection uses 65-wide labels at 66-pixel steps in a 400-wide box. In each row the
            ' label sits at X 20 and the controls at 86, 152, 218 and 284.
            locationVar.X = 85
            locationVar.Y = 15
            grpBox = createGroupBox("grpBoxProtectionHeader", 400, 40, locationVarHeaderCols)
            TabPg_Protection.Controls.Add(grpBox)

            For i As Integer = 0 To arrIEC104ProtectionCols.Length - 1
                lbl = createLabel("lblProtectionHeader" & arrIEC104ProtectionCols.GetValue(i), arrIEC104ProtectionCols.GetValue(i), 65, locationVar)
                grpBox.Controls.Add(lbl)
                locationVar.X += 66
            Next

            For i As Integer = 0 To arrIEC104ProtectionRows.Length - 1
                ' `And` evaluates both sides here. A row under 32 that fails the inputCount test
                ' matches neither ElseIf, so it is skipped.
                If (i <= 31) And (i < inputCount) Then
                    ' Substring(i, 1) needs the table to hold more than i characters; a shorter
                    ' table throws, and the Catch stops building at that row.
                    If Not (IEC104ProtectionRowsEnableDisableTable.Substring(i, 1) = "1") Then
                        ' Do nothing If not 1 in enable_Disable_Table
                    Else
                        locationVarHeaderCols.Y += 40
                        grpBoxRow = createGroupBox("grpBoxProtectionRow" & i.ToString(), 400, 40, locationVarHeaderCols)

                        TabPg_Protection.Controls.Add(grpBoxRow)
                        locationVar.X = 20
                        locationVar.Y = 15

                        grpBoxRow.Controls.Add(createLabel("lblProtectionRowHeader" & arrIEC104ProtectionRows.GetValue(i), arrIEC104ProtectionRows.GetValue(i), 65, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols.GetValue(0) & "Row" & i.ToString(), 0, 255, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols.GetValue(1) & "Row" & i.ToString(), 0, 255, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols.GetValue(2) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols.GetValue(3) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))

                    End If
                ElseIf (i > 31) And (i <= 127) Then
                    If Not (IEC104ProtectionRowsEnableDisableTable.Substring(i, 1) = "1") Then
                        ' Do nothing If not 1 in enable_Disable_Table
                    Else
                        locationVarHeaderCols.Y += 40
                        grpBoxRow = createGroupBox("grpBoxProtectionRow" & i.ToString(), 400, 40, locationVarHeaderCols)

                        TabPg_Protection.Controls.Add(grpBoxRow)
                        locationVar.X = 20
                        locationVar.Y = 15

                        grpBoxRow.Controls.Add(createLabel("lblProtectionRowHeader" & arrIEC104ProtectionRows.GetValue(i), arrIEC104ProtectionRows.GetValue(i), 65, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols.GetValue(0) & "Row" & i.ToString(), 0, 255, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols.GetValue(1) & "Row" & i.ToString(), 0, 255, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols.GetValue(2) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                        locationVar.X += 66
                        grpBoxRow.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols.GetValue(3) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))

                    End If
                ElseIf (i > 127) And ((i Mod 127) <= outputCount) Then
                    ' Example: i = 130 gives 130 Mod 127 = 3, so that row is shown when
                    ' outputCount is 3 or more; i = 254 gives 0, so it is shown whenever
                    ' outputCount is not negative.
                    locationVarHeaderCols.Y += 40
                    grpBoxRow = createGroupBox("grpBoxProtectionRow" & i.ToString(), 400, 40, locationVarHeaderCols)

                    TabPg_Protection.Controls.Add(grpBoxRow)
                    locationVar.X = 20
                    locationVar.Y = 15

                    grpBoxRow.Controls.Add(createLabel("lblProtectionRowHeader" & arrIEC104ProtectionRows.GetValue(i), arrIEC104ProtectionRows.GetValue(i), 65, locationVar))
                    locationVar.X += 66
                    grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols.GetValue(0) & "Row" & i.ToString(), 0, 255, locationVar))
                    locationVar.X += 66
                    grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols.GetValue(1) & "Row" & i.ToString(), 0, 255, locationVar))
                    locationVar.X += 66
                    grpBoxRow.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols.GetValue(2) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                    locationVar.X += 66
                    grpBoxRow.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols.GetValue(3) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                End If
            Next i

        Catch ex As Exception
            If False Then
                MsgBox("frmGlobalMain_OG0201/createIEC104ProtectionControls() : ---> " + vbNewLine + "Register: " + MBRegisterDataVar.ToString + vbNewLine + ex.Message, MsgBoxStyle.Critical, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when workOfflineDKM411 is False. It requests 10 holding registers, and on a result
    ''' of 1 stores the first three as inputCount, outputCount and ledCount and sets ParameterRead.
    ''' When offline, or after a failed read, the counts keep the values they held before.
    ''' </summary>
    Private Sub ReadInputOutputCount()
        Try
            If Not (workOfflineDKM411) Then
                If Not (workOfflineDKM411) Then
                    Dim readState As Integer
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(20588, 10, 1)  'set Modbus tcp/ip variables

                    ' ReadSequenceSuccesfullyDone is cleared before the read, whatever the read's
                    ' outcome.
                    ReadSequenceSuccesfullyDone = False ' initialiser on False
                    readState = Glb_ReadHoldingRegister()
                    If (readState = 1) Then
                        inputCount = MBRdRegBuf(0)
                        outputCount = MBRdRegBuf(1)
                        ledCount = MBRdRegBuf(2)
                        ParameterRead = True

                    End If
                End If
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ReadInputOutputCount() -->" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same layout as the measurement tab, but in 400-wide boxes with four controls per
    ''' row. Two 0-to-255 numeric fields sit at X 81 and 142, then two Disable/Enable lists at 203
    ''' and 264. Columns 0 to 3 of arrIEC104ExtraCols are read by index.
    ''' </summary>
    Private Sub createIEC104ExtraControls()
        Try

            Dim locationVar As Point = New Point
            Dim locationVarHeaderCols As Point = New Point
            Dim grpBox As GroupBox
            Dim lbl As Label
            Dim grpBoxRow As GroupBox
            locationVarHeaderCols.X = 20
            locationVarHeaderCols.Y = 15
            locationVar.X = 80
            locationVar.Y = 15
            grpBox = createGroupBox("grpBoxExtraHeader", 400, 40, locationVarHeaderCols)
            TabPg_Extra.Controls.Add(grpBox)

            For i As Integer = 0 To arrIEC104ExtraCols.Length - 1
                lbl = createLabel("lblExtraHeader" & arrIEC104ExtraCols.GetValue(i), arrIEC104ExtraCols.GetValue(i), 60, locationVar)
                grpBox.Controls.Add(lbl)
                locationVar.X += 61
            Next

            For i As Integer = 0 To arrIEC104ExtraRows.Length - 1

                locationVarHeaderCols.Y += 40
                grpBoxRow = createGroupBox("grpBoxExtraRow" & i.ToString(), 400, 40, locationVarHeaderCols)

                TabPg_Extra.Controls.Add(grpBoxRow)


                locationVar.X = 20
                locationVar.Y = 15

                grpBoxRow.Controls.Add(createLabel("lblExtraRowHeader" & arrIEC104ExtraRows.GetValue(i), arrIEC104ExtraRows.GetValue(i), 60, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnExtra" & arrIEC104ExtraCols.GetValue(0) & "Row" & i.ToString(), 0, 255, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowNumericUpDown("numUpDwnExtra" & arrIEC104ExtraCols.GetValue(1) & "Row" & i.ToString(), 0, 255, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowComboBox("cmbBxExtra" & arrIEC104ExtraCols.GetValue(2) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
                locationVar.X += 61
                grpBoxRow.Controls.Add(createRowComboBox("cmbBxExtra" & arrIEC104ExtraCols.GetValue(3) & "Row" & i.ToString(), New List(Of String) From {"Disable", "Enable"}, locationVar))
            Next i

        Catch ex As Exception
            If False Then
                MsgBox("frmGlobalMain_OG0201/createIEC104ExtraControls() : ---> " + vbNewLine + "Register: " + MBRegisterDataVar.ToString + vbNewLine + ex.Message, MsgBoxStyle.Critical, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


#End Region

#End Region

End Class
End Namespace
