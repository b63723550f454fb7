' Reads the device's event log over Modbus, shows it in a grid, and switches password protection
' on or off from the menu. It also reads the active protection parameter group and builds the IEC
' 104 mapping tabs from controls created at run time. Every Modbus exchange follows the same
' pattern: clear the shared MBRdRegBuf, call SetMBVars with register, word count and slave address
' 1, then call Glb_ReadHoldingRegister or Glb_WriteSingleRegister, where a return of 1 means
' success and the result is read from MBRdRegBuf. createIEC104ProtectionControls calls
' ReadInputOutputCount before laying out rows, because its row filter depends on the counts that
' call stores.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Management
Imports System.Diagnostics
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Math

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snapshots the enabled state of every button touched here so it can be restored on each exit
    ''' path. The two in-loop failure branches restore it themselves and return early, while
    ''' success, a failed first read and an exception all reach the restore block at the end.
    ''' </summary>
    Private Sub Read_EventsFromDevice()
        Dim rdSts As Boolean = Btn_RdFrmFile.Enabled
        Dim rwSts As Boolean = Btn_RdFrmDev.Enabled
        Dim wrtdv As Boolean = Btn_WrToDev.Enabled
        Dim wrtfl As Boolean = Btn_WrToFile.Enabled
        Dim ClckEvntLogSts As Boolean = Btn_ReadEventLogFromDevice.Enabled
        Dim WrtEvntLogSts As Boolean = Btn_WriteEventsToFile.Enabled

        ' Unlike the other snapshots, this one goes into a field rather than a local, but it is
        ' restored the same way.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        'Disable buttons
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False
        BtMdTlStrpMnItm.Enabled = False


        'Disable controls
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Dim rtn = 0
        Try
            '================================================================================'
            '1. read events from GTW                                                          '
            '================================================================================'
            ' The buffer can store 1024 events
            maxRecordNum = 1024
            rtn = 0

            ' Reads one word from register &H51A3. On success that word is stored in
            ' EventIndexPointer, which nothing else in this file reads.
            Dim reg As UShort = &H51A3
            Dim wrd_count As Byte = &H1
            Dim slv_adr As Byte = &H1

            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

            Call SetMBVars(reg, wrd_count, slv_adr)
            rtn = Glb_ReadHoldingRegister()

            Call SetPrgrssBrVal(True, 768, 1000, 4, 0)

            ' If this first read fails, nothing else in the Try runs: the grid, Records and the
            ' status text are left as they were, and only the button restore at the end executes.
            If rtn = 1 Then
                EventIndexPointer = MBRdRegBuf(0)
                ' The DataSource is detached before Rows.Clear because WinForms does not allow
                ' clearing the rows of a data-bound grid directly.
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                Records.Clear()

                Dim i As Integer
                ' Each record index goes through two exchanges: the index is written to register
                ' &H4005, then 64 (&H40) words are read from &H1400 and decoded into a new
                ' EventLog. With 1024 indices this makes 2048 exchanges after the initial read.
                For i = 0 To maxRecordNum - 1
                    ' MBRegisterDataVar is set just before the single-register write, so it
                    ' carries the record index that is sent.
                    MBRegisterDataVar = CUShort(i)
                    Call SetMBVars(&H4005US, &H1, slv_adr)
                    TlStrp_ReadState.Text = "Event Read Started"
                    rtn = Glb_WriteSingleRegister()
                    If rtn = 1 Then
                        ' Clearing the buffer means a short read leaves zeros rather than words
                        ' left over from the previous record.
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        Call SetMBVars(&H1400US, &H40, slv_adr)
                        rtn = Glb_ReadHoldingRegister()
                        If rtn = 1 Then
                            Dim eventSt = New EventLog(1)
                            Call Resolve_EventLogRawData(eventSt, MBRdRegBuf)
                            Records.Add(eventSt)
                        Else
                            'Enable Controls
                            Btn_ReadEventLogFromDevice.Enabled = True

                            Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"

                            'Enable buttons
                            Btn_RdFrmFile.Enabled = rdSts
                            Btn_RdFrmDev.Enabled = rwSts
                            Btn_WrToDev.Enabled = wrtdv
                            Btn_WrToFile.Enabled = wrtfl
                            Btn_ReadEventLogFromDevice.Enabled = ClckEvntLogSts
                            Btn_WriteEventsToFile.Enabled = WrtEvntLogSts
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Exit Sub
                        End If
                    Else
                        'Enable Controls
                        Btn_ReadEventLogFromDevice.Enabled = True

                        Call SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"

                        'Enable buttons
                        Btn_RdFrmFile.Enabled = rdSts
                        Btn_RdFrmDev.Enabled = rwSts
                        Btn_WrToDev.Enabled = wrtdv
                        Btn_WrToFile.Enabled = wrtfl
                        Btn_ReadEventLogFromDevice.Enabled = ClckEvntLogSts
                        Btn_WriteEventsToFile.Enabled = WrtEvntLogSts
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Exit Sub
                    End If

                Next i

                ' When the form has been disposed, the grid load and status update are skipped,
                ' but the restore block after the Try still runs.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    'Add items to DGV
                    LoadEvents()

                    'Enable Controls
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True
                    ' Overwriting the snapshot keeps the write-to-file button enabled after the
                    ' final restore, even if it was disabled before the read.
                    WrtEvntLogSts = True

                    TlStrp_ReadState.Text = "Event Read Finished"
                End If
            End If
        Catch ex As Exception
            ' Any exception ends the loop, resets the progress bar and shows the message.
            ' Execution then falls through to the restore block, which puts the read button back
            ' to its saved state.
            Call SetPrgrssBrVal(False, 64, 32, 1, 0)

            'Enable Controls
            Btn_ReadEventLogFromDevice.Enabled = True
            TlStrp_ReadState.Text = "Event Read Fail"
            MessageBox.Show(ex.Message)
        End Try

        'Enable buttons
        Btn_RdFrmFile.Enabled = rdSts
        Btn_RdFrmDev.Enabled = rwSts
        Btn_WrToDev.Enabled = wrtdv
        Btn_WrToFile.Enabled = wrtfl
        Btn_ReadEventLogFromDevice.Enabled = ClckEvntLogSts
        Btn_WriteEventsToFile.Enabled = WrtEvntLogSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Tmr_Scada is stopped for the whole blocking read and afterwards returned to whatever state
    ''' it had before the click.
    ''' </summary>
    Private Sub Btn_ReadEventLogFromDevice_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        Dim tmr_scdForceSt As Boolean = Tmr_Scada.Enabled

        'Force disable
        Tmr_Scada.Enabled = False

        'Disable communication buttons
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Btn_WrToFile.Enabled = False

        Call Read_EventsFromDevice()

        'Force enable if enabled by system
        Tmr_Scada.Enabled = tmr_scdForceSt

        'Enable communication buttons
        Btn_RdFrmDev.Enabled = True
        Btn_WrToDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = True
    End Sub

    Private Sub Btn_WriteEventsToFile_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        'saves event register to a file
        Write_EventToFile()
    End Sub

    ''' <summary>
    ''' Acts only when protection is not already checked. passForm is shown modally, and its
    ''' GetSetPassMatch result decides the outcome. On a match, protection is switched on, config
    ''' mode is turned off, the menu checks are swapped, and the choice is written to
    ''' My.Settings.UsrSt_PassEnb. On a mismatch, PassPrtctEnbl is set False and the check marks
    ''' stay as they are.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        ' Shows a form for giving PW
        ' If given PW matches, than enables PW protection for the program
        If Not EnableTlStrpMnItm.Checked Then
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
    ''' Mirror of the enable handler. On a match, protection and the setting are turned off and
    ''' config mode is turned on. On a mismatch, PassPrtctEnbl is forced True and CnfgModeEnable
    ''' False, whatever their previous values.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        ' Shows a form for giving PW
        ' If given PW matches, than disables PW protection for the program
        If Not DisableTlStrpMnItm.Checked Then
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

    'read selected parameter group from GTW device register '0x004B'
    'update  tab pages
    Private Sub ReadProtectionFunctionParamGroup()

        Try
            ' In offline mode this returns at once, so the following Not check is always True when
            ' reached.
            If workOfflineDKM411 Then Exit Sub
            If Not workOfflineDKM411 Then
                Dim rtn As Integer                          'Store return type
                ' Reads a single word from register &H4B; its raw value becomes
                ' protectionFunctionGroup.
                Dim reg As UShort = CUShort(&H4B)           'Selected parameter group
                Dim wrd_count As Byte = &H1                 'Selected parameter group
                Dim slv_adr As Byte = &H1

                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

                Call SetMBVars(reg, wrd_count, slv_adr)
                ' This flag is only reset here; nothing in this file sets it back to True.
                ReadSequenceSuccesfullyDone = False
                rtn = Glb_ReadHoldingRegister()
                If rtn = 1 Then
                    'Case Read procedure is successfull
                    'Update parameter group
                    'update tab page names
                    protectionFunctionGroup = MBRdRegBuf(0)

                    ' Raw values 0 to 3 map to groups A to D. Any other value still lands in
                    ' protectionFunctionGroup but leaves protectionFunctionParamGroup and the tab
                    ' names unchanged. Exceptions are swallowed by the empty Catch, so a failure
                    ' leaves everything as it was.
                    Select Case protectionFunctionGroup
                        Case 0
                            protectionFunctionParamGroup = ParamGroup.A
                            setProtectFuncTabNames("Group A")
                        Case 1
                            protectionFunctionParamGroup = ParamGroup.B
                            setProtectFuncTabNames("Group B")
                        Case 2
                            protectionFunctionParamGroup = ParamGroup.C
                            setProtectFuncTabNames("Group C")
                        Case 3
                            protectionFunctionParamGroup = ParamGroup.D
                            setProtectFuncTabNames("Group D")
                    End Select

                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    'change Tab Page names of IEC104 Protection Functions
    Private Sub setProtectFuncTabNames(ByVal paramGroup As String)
        'change tab page names
        TabPage11.Text = paramGroup     'undervoltage
        ' All thirteen protection-function tab pages receive the same caption; callers pass one of
        ' "Group A" to "Group D".
        TabPage8.Text = paramGroup      'overvoltage
        TabPage14.Text = paramGroup     'displacementpowerfactor
        TabPage17.Text = paramGroup     'reversepower
        TabPage20.Text = paramGroup     'underfrequency
        TabPage23.Text = paramGroup     'overfrequency
        TabPage26.Text = paramGroup     'zerosequencevoltage
        TabPage30.Text = paramGroup     'negativesequencevoltage
        TabPage34.Text = paramGroup     'negativesequencecurrent
        TabPage38.Text = paramGroup     'energization
        TabPage42.Text = paramGroup     'underestimatevoltage
        TabPage46.Text = paramGroup     'syncronised
        TabPage50.Text = paramGroup     'overestimatevoltage

    End Sub

    'when parameter group selection changed, update parameter group and tagpage names
    Private Sub paramGroupComboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CType throws if sender is not a ComboBox; there is no Catch here.
        Dim comboBox As ComboBox = CType(sender, ComboBox)

        ' Indexes 0 to 3 select groups A to D, mirroring the device read. An index of -1 (no
        ' selection) or anything above 3 changes nothing.
        Select Case comboBox.SelectedIndex
            Case 0
                protectionFunctionParamGroup = ParamGroup.A
                setProtectFuncTabNames("Group A")
            Case 1
                protectionFunctionParamGroup = ParamGroup.B
                setProtectFuncTabNames("Group B")
            Case 2
                protectionFunctionParamGroup = ParamGroup.C
                setProtectFuncTabNames("Group C")
            Case 3
                protectionFunctionParamGroup = ParamGroup.D
                setProtectFuncTabNames("Group D")
        End Select
        ' The protection GUI components are refreshed only once parameters have been read, so
        ' changing the selection before that just renames the tabs.
        If (ParameterRead) Then
            SetProcGUIComp()
        End If
    End Sub

    ''' <summary>
    ''' Builds the four IEC 104 tabs in this order. Each builder has its own empty Catch, so a
    ''' failure in one leaves that tab partly built and still lets the next ones run.
    ''' </summary>
    Private Sub createIEC104Controls()
        createIEC104MeasurementControls()
        createIEC104ExtraControls()
        createIEC104CommandControls()
        createIEC104ProtectionControls()
    End Sub

    ''' <summary>
    ''' Lays out a grid of group boxes: a 600-wide header box at (20,15), then one 40-pixel-high box
    ''' per row. Header labels start at x=80 and step by 61 pixels, a 60-pixel control plus a
    ''' 1-pixel gap. Because Point is a structure, each create call receives a copy of the current
    ''' coordinates, so moving loc later does not move controls already created.
    ''' </summary>
    Private Sub createIEC104MeasurementControls()
        Try
            'Create Groupbox
            Dim groupbox As GroupBox
            'Create Labels
            'location of groupbox
            Dim loc As New Point
            'location of label
            Dim labelLoc As New Point

            labelLoc.X = 20
            labelLoc.Y = 15

            loc.X = 80
            loc.Y = 15

            ' The header box is placed at labelLoc, which the row loop then advances in steps of
            ' 40.
            groupbox = createGroupBox("grpBoxMeasurementHeader", 600, 40, labelLoc)

            TabPg_Measurement.Controls.Add(groupbox)

            Dim i As Integer

            ' Column headers come from arrIEC104MeasurementCols, and the row loop indexes it from
            ' 0 to 7. With fewer than eight entries an IndexOutOfRangeException ends the build
            ' silently, partway through the first row.
            For i = 0 To arrIEC104MeasurementCols.Length - 1
                Dim lbl As Label = createLabel("lblMeasurementHeader" & arrIEC104MeasurementCols(i), arrIEC104MeasurementCols(i), 60, loc)
                groupbox.Controls.Add(lbl)
                loc.X = loc.X + 61
            Next

            For j = 0 To arrIEC104MeasurementRows.Length - 1

                ' The first row box sits at y=55, the next at 95, and so on. Coordinates inside
                ' each row box are relative to that box, so loc is reset for every row.
                labelLoc.Y = labelLoc.Y + 40
                Dim rowGroupBox As GroupBox = createGroupBox("grpBoxMeasurementRow" & j.ToString, 600, 40, labelLoc)
                TabPg_Measurement.Controls.Add(rowGroupBox)

                'create row label for relating with groups. Group with address or group with cmbbx or group with numup/down?
                loc.X = 20
                loc.Y = 15
                ' Inside a row, the label is at x=20 and the eight value controls at 81, 142, 203,
                ' 264, 325, 386, 447 and 508. This lines them up under the header labels, which
                ' start at x=80.
                Dim lbl As Label = createLabel("lblMeasurementRowHeader" & arrIEC104MeasurementRows(j), arrIEC104MeasurementRows(j), 60, loc)
                rowGroupBox.Controls.Add(lbl)
                loc.X = loc.X + 61

                ' Control names combine the column header text with the row index, for example
                ' "numUpDwnMeasurement" & cols(0) & "Row3". Other code can find a control by name
                ' only if it builds the same string.
                rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols(0) & "Row" & j.ToString, 0, 255, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols(1) & "Row" & j.ToString, 0, 255, loc))
                loc.X = loc.X + 61
                ' The third and fourth columns allow 0 to 65535, the full range of one 16-bit
                ' register; the first two are limited to 0 to 255.
                rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols(2) & "Row" & j.ToString, 0, 65535, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnMeasurement" & arrIEC104MeasurementCols(3) & "Row" & j.ToString, 0, 65535, loc))
                loc.X = loc.X + 61
                ' The fifth column offers fixed scale values as text; the last three are
                ' Disable/Enable choices.
                rowGroupBox.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols(4) & "Row" & j.ToString, New List(Of String) From {"1.0", "5.0", "10.0", "100.0", "0.1", "0.01", "0.001"}, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols(5) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols(6) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowComboBox("cmbBxMeasurement" & arrIEC104MeasurementCols(7) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Same grid scheme as the measurement tab, but with 400-wide boxes and a 66-pixel step, so a
    ''' row's label is at x=20 and its four controls at 86, 152, 218 and 284.
    ''' </summary>
    Private Sub createIEC104ProtectionControls()
        Try

            ' Refreshes inputCount and outputCount before the row filter uses them. Offline, or if
            ' the read fails, the previous values are used.
            ReadInputOutputCount()

            'Create Groupbox
            Dim groupbox As GroupBox
            'Create Labels
            'location of groupbox
            Dim loc As New Point
            'location of label
            Dim labelLoc As New Point

            labelLoc.X = 20
            labelLoc.Y = 15

            loc.X = 85
            loc.Y = 15

            groupbox = createGroupBox("grpBoxProtectionHeader", 400, 40, labelLoc)

            TabPg_Protection.Controls.Add(groupbox)

            Dim i As Integer
            For i = 0 To arrIEC104ProtectionCols.Length - 1
                Dim lbl As Label = createLabel("lblProtectionHeader" & arrIEC104ProtectionCols(i), arrIEC104ProtectionCols(i), 65, loc)
                groupbox.Controls.Add(lbl)
                loc.X = loc.X + 66
            Next

            ' Rows 0 to 31 appear only if their index is below inputCount and their character in
            ' IEC104ProtectionRowsEnableDisableTable is "1". Rows 32 to 127 depend only on that
            ' character. Rows above 127 ignore the table and appear when j Mod 127 is at most
            ' outputCount; for example, j=128 gives 1 and j=130 gives 3. A row 0 to 31 at or above
            ' inputCount matches no branch and is skipped.
            For j = 0 To arrIEC104ProtectionRows.Length - 1
                If j <= 31 And j < inputCount Then
                    ' Substring throws if the table string is not longer than j, and the empty
                    ' Catch then stops building the remaining rows.
                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(j, 1) = "1") Then

                        ' labelLoc.Y advances only for rows that are shown, so visible rows stack
                        ' without gaps. Their names keep the original index j, so names such as
                        ' Row0 and Row5 can be adjacent.
                        labelLoc.Y = labelLoc.Y + 40
                        Dim rowGroupBox As GroupBox
                        rowGroupBox = createGroupBox("grpBoxProtectionRow" & j.ToString, 400, 40, labelLoc)
                        TabPg_Protection.Controls.Add(rowGroupBox)

                        'create row label for relating with groups. Group with address or group with cmbbx or group with numup/down?
                        loc.X = 20
                        loc.Y = 15
                        Dim lbl As Label = createLabel("lblProtectionRowHeader" & arrIEC104ProtectionRows(j), arrIEC104ProtectionRows(j), 65, loc)
                        rowGroupBox.Controls.Add(lbl)
                        loc.X = loc.X + 66

                        rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols(0) & "Row" & j.ToString, 0, 255, loc))
                        loc.X = loc.X + 66
                        rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols(1) & "Row" & j.ToString, 0, 255, loc))
                        loc.X = loc.X + 66
                        rowGroupBox.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols(2) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                        loc.X = loc.X + 66
                        rowGroupBox.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols(3) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                    End If
                ElseIf j > 31 And j <= 127 Then
                    If (MBVariable.IEC104ProtectionRowsEnableDisableTable.Substring(j, 1) = "1") Then

                        labelLoc.Y = labelLoc.Y + 40
                        Dim rowGroupBox As GroupBox
                        rowGroupBox = createGroupBox("grpBoxProtectionRow" & j.ToString, 400, 40, labelLoc)
                        TabPg_Protection.Controls.Add(rowGroupBox)

                        'create row label for relating with groups. Group with address or group with cmbbx or group with numup/down?
                        loc.X = 20
                        loc.Y = 15
                        Dim lbl As Label = createLabel("lblProtectionRowHeader" & arrIEC104ProtectionRows(j), arrIEC104ProtectionRows(j), 65, loc)
                        rowGroupBox.Controls.Add(lbl)
                        loc.X = loc.X + 66

                        rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols(0) & "Row" & j.ToString, 0, 255, loc))
                        loc.X = loc.X + 66
                        rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols(1) & "Row" & j.ToString, 0, 255, loc))
                        loc.X = loc.X + 66
                        rowGroupBox.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols(2) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                        loc.X = loc.X + 66
                        rowGroupBox.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols(3) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                    End If
                ElseIf j > 127 And (j Mod 127) <= outputCount Then
                    ' No enable-table check in this branch; visibility depends only on the output
                    ' count test above.
                    labelLoc.Y = labelLoc.Y + 40
                    Dim rowGroupBox As GroupBox
                    rowGroupBox = createGroupBox("grpBoxProtectionRow" & j.ToString, 400, 40, labelLoc)
                    TabPg_Protection.Controls.Add(rowGroupBox)

                    'create row label for relating with groups. Group with address or group with cmbbx or group with numup/down?
                    loc.X = 20
                    loc.Y = 15
                    Dim lbl As Label = createLabel("lblProtectionRowHeader" & arrIEC104ProtectionRows(j), arrIEC104ProtectionRows(j), 65, loc)
                    rowGroupBox.Controls.Add(lbl)
                    loc.X = loc.X + 66

                    rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols(0) & "Row" & j.ToString, 0, 255, loc))
                    loc.X = loc.X + 66
                    rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnProtection" & arrIEC104ProtectionCols(1) & "Row" & j.ToString, 0, 255, loc))
                    loc.X = loc.X + 66
                    rowGroupBox.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols(2) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                    loc.X = loc.X + 66
                    rowGroupBox.Controls.Add(createRowComboBox("cmbBxProtection" & arrIEC104ProtectionCols(3) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                End If

            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads ten words (&amp;HA) from register &amp;H506C and keeps only the first three as
    ''' inputCount, outputCount and ledCount. Offline mode, a failed read or an exception leaves all
    ''' three unchanged.
    ''' </summary>
    Private Sub ReadInputOutputCount()
        Try
            If workOfflineDKM411 Then Exit Sub
            If Not workOfflineDKM411 Then
                Dim rtn As Integer                          'Store return type
                Dim reg As UShort = CUShort(&H506C)         'Selected control state
                Dim wrd_count As Byte = &HA                 'Selected Add IO Count Block

                Dim slv_adr As Byte = &H1

                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

                Call SetMBVars(reg, wrd_count, slv_adr)
                ' Reset the same way as in ReadProtectionFunctionParamGroup; nothing here sets it
                ' back to True.
                ReadSequenceSuccesfullyDone = False
                rtn = Glb_ReadHoldingRegister()
                If rtn = 1 Then
                    inputCount = MBRdRegBuf(0)
                    outputCount = MBRdRegBuf(1)
                    ledCount = MBRdRegBuf(2)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as the measurement tab but with 400-wide boxes and only four value controls per
    ''' row, at x=81, 142, 203 and 264 after the row label at 20.
    ''' </summary>
    Private Sub createIEC104ExtraControls()
        Try
            'Create Groupbox
            Dim groupbox As GroupBox
            'Create Labels
            'location of groupbox
            Dim loc As New Point
            'location of label
            Dim labelLoc As New Point

            labelLoc.X = 20
            labelLoc.Y = 15

            loc.X = 80
            loc.Y = 15

            groupbox = createGroupBox("grpBoxExtraHeader", 400, 40, labelLoc)

            TabPg_Extra.Controls.Add(groupbox)

            Dim i As Integer

            For i = 0 To arrIEC104ExtraCols.Length - 1
                Dim lbl As Label = createLabel("lblExtraHeader" & arrIEC104ExtraCols(i), arrIEC104ExtraCols(i), 60, loc)
                groupbox.Controls.Add(lbl)
                loc.X = loc.X + 61
            Next

            ' Every extra row is created; unlike the protection tab, no count or enable table
            ' filters them.
            For j = 0 To arrIEC104ExtraRows.Length - 1


                labelLoc.Y = labelLoc.Y + 40
                Dim rowGroupBox As GroupBox

                rowGroupBox = createGroupBox("grpBoxExtraRow" & j.ToString, 400, 40, labelLoc)
                TabPg_Extra.Controls.Add(rowGroupBox)

                'create row label for relating with groups. Group with address or group with cmbbx or group with numup/down?
                loc.X = 20
                loc.Y = 15
                Dim lbl As Label = createLabel("lblExtraRowHeader" & arrIEC104ExtraRows(j), arrIEC104ExtraRows(j), 60, loc)
                rowGroupBox.Controls.Add(lbl)
                loc.X = loc.X + 61

                ' The first two columns allow 0 to 255, and the last two are Disable/Enable
                ' choices, named by column header text plus row index.
                rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnExtra" & arrIEC104ExtraCols(0) & "Row" & j.ToString, 0, 255, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowNumericUpDown("numUpDwnExtra" & arrIEC104ExtraCols(1) & "Row" & j.ToString, 0, 255, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowComboBox("cmbBxExtra" & arrIEC104ExtraCols(2) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
                loc.X = loc.X + 61
                rowGroupBox.Controls.Add(createRowComboBox("cmbBxExtra" & arrIEC104ExtraCols(3) & "Row" & j.ToString, New List(Of String) From {"Disable", "Enable"}, loc))
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
'-------------------------------------------------------------------------------
'END OF CODE
