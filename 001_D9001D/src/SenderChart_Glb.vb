' Edits one sender's 16-point curve of resistance (X) against a physical value (Y, stored in
' tenths). On Load the selected page of the shared three-dimensional table is copied into
' SndTblVal, the curve direction is worked out, a grid of NumericUpDown controls and
' secondary-unit labels is built, and the points are plotted. Edits flow from the controls into
' ResValBuf and PhyValPriBuf, which DrwChart plots. The X column can be shown in ohm, mA or Vdc,
' but the buffers stay in ohm. OK checks that the edited curve runs one way and writes ohm and
' tenths back into _senderTable; Save As hands the values to another form.
Imports System.IO
Imports System.Reflection


Namespace D9001D
Public Class SenderChart_Glb
    '********************Wirde bei SDI auch in ConfigStrctr eingetragen****************************
    Private CapTblLblStr(,) As String = {{"Data No", "X-Values (Ohm)", "Y-Values (Bar)", "Y-Values (Psi)"}, {"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"}, {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"}, {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"}, {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}
    ''' <summary>
    ''' Selects both the page of _senderTable and the entry of SndTypIx, so it must be 0..7 before
    ''' Load runs.
    ''' </summary>
    Private _senderPgNoIdx As Integer
    Public Property getSenderPgIdx() As Integer
        Get
            Return _senderPgNoIdx
        End Get
        Set(value As Integer)
            _senderPgNoIdx = value
        End Set
    End Property
    ''' <summary>
    ''' Dimensions are 8 pages by 16 points by 2 values: index 0 is resistance in ohm and index 1 is
    ''' the physical value in tenths. The getter hands out the array itself, so the page written by
    ''' the OK button is visible to whoever holds it.
    ''' </summary>
    Private _senderTable(7, 15, 1) As Int16 'ReservedShort2,8 Senders,8 Optionen, row,col
    Public Property getSetSenderTable() As Int16(,,)
        Get
            Return _senderTable
        End Get
        Set(value As Int16(,,))
            _senderTable = value
        End Set
    End Property
    ''' <summary>
    ''' DrwChart raises this to the largest primary value it plots; nothing in this class lowers it
    ''' again.
    ''' </summary>
    Public MaxVal As Double = 0
    ''' <summary>
    ''' One sensor type per page, used as the row of CapTblLblStr and to pick the secondary-unit
    ''' formula.
    ''' </summary>
    Public SndTypIx(7) As Integer
    Public SndOutTyp(7) As Integer
    ''' <summary>
    ''' Working copy of the selected page, in ohm and tenths. Load fills it, and CrtNumUpDwn and
    ''' GetCurveSlope(0) read it.
    ''' </summary>
    Public SndTblVal(15, 1) As Int16
    ''' <summary>
    ''' Always in ohm, whatever unit the combo shows, so switching units never changes it.
    ''' PhyValPriBuf below holds real units (tenths / 10).
    ''' </summary>
    Private ResValBuf(15) As Decimal
    Private PhyValPriBuf(15) As Double
    Private PhyValSecBuf(15) As Double
    Private ResValTbl(15) As NumericUpDown
    Private PhyValPriTbl(15) As NumericUpDown
    Private PhyValSecLbl(15) As Label
    Private DataLbl(15) As Label
    Private CapTblLbl(2) As Label
    Private CapTblCmb(0) As ComboBox
    ''' <summary>
    ''' While True, ResValTblValChng ignores value changes caused by the unit combo rewriting the X
    ''' controls.
    ''' </summary>
    Private Is_CapTblCmb_Val_Change As Boolean = False

    Private RiseFuncCnt As Integer
    Private FallFuncCnt As Integer
    ''' <summary>
    ''' 1 rising, -1 falling, 0 undecided. GetCurveSlope sets it and DeterCurvValid reads it, so the
    ''' two must run in that order on the same buffer.
    ''' </summary>
    Private CurveSlope As Integer
    Private NumUpDwnPhyMaxVal As Decimal = 2000
    Private NumUpDwnPhyMinVal As Decimal = -100


    ''' <summary>
    ''' Reuses the chart's first series and rewrites its first 16 points in place, so that series
    ''' must already hold at least 16 points. An exception here is not caught locally; every
    ''' caller's Try reports it.
    ''' </summary>
    Public Sub DrwChart()
        Dim unchartseries As New DataVisualization.Charting.Series
        unchartseries = Snd1Chart.Series(0)
        ' Removing and re-adding the same series, followed by ResetAutoValues, makes the axes
        ' recompute their automatic ranges for the new points.
        Snd1Chart.Series.Clear()
        For i = 0 To 15
            If PhyValPriBuf(i) > MaxVal Then
                MaxVal = PhyValPriBuf(i)
            End If
            ' X comes from the ohm buffer, so the chart is always in ohm even while the grid shows
            ' mA or Vdc.
            unchartseries.Points(i).YValues(0) = PhyValPriBuf(i)
            unchartseries.Points(i).XValue = ResValBuf(i)
        Next
        Snd1Chart.Series.Add(unchartseries)
        Snd1Chart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Row 0 holds the headers. Rows 1..16 each hold a point number, the X control, the primary Y
    ''' control and, except for type 2, a secondary-unit label. Clearing the panel first means a
    ''' rebuild creates fresh controls and a new combo reset to ohm.
    ''' </summary>
    Public Sub CrtNumUpDwn()
        Try
            Dim CapTblCol As Integer = 3
            Dim prozi As Double = 0
            Dim SendName As String
            TblLytPnl_SndChrt.Controls.Clear()

            NumUpDwnPhyMaxVal = 2000
            NumUpDwnPhyMinVal = -100

            CapTblLbl(0) = New Label
            CapTblLbl(0).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), 0)
            CapTblLbl(0).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(0).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(0), 0, 0)

            CapTblCmb(0) = New ComboBox
            CapTblCmb(0).Items.Add("ohm")
            CapTblCmb(0).Items.Add("mA")
            CapTblCmb(0).Items.Add("Vdc")
            ' The index is set before the handler is attached, so building the combo fires no unit
            ' conversion.
            CapTblCmb(0).SelectedIndex = 0
            CapTblCmb(0).DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler CapTblCmb(0).SelectedValueChanged, AddressOf CapTblCmb_SelectedValueChanged
            TblLytPnl_SndChrt.Controls.Add(CapTblCmb(0), 1, 0)


            CapTblLbl(1) = New Label
            CapTblLbl(1).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), 2)
            CapTblLbl(1).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(1).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(1), 2, 0)


            ' Percent has the same unit twice, so no secondary header or column is created for
            ' type 2.
            If Not SndTypIx(_senderPgNoIdx) = 2 Then
                CapTblLbl(2) = New Label
                CapTblLbl(2).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), 3)
                CapTblLbl(2).TextAlign = ContentAlignment.MiddleCenter
                CapTblLbl(2).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(CapTblLbl(2), 3, 0)
            End If

            For i = 0 To 15
                DataLbl(i) = New Label
                ' Gives 01 to 16.
                DataLbl(i).Text = String.Format("{0:00}", i + 1)
                DataLbl(i).TextAlign = ContentAlignment.MiddleCenter
                DataLbl(i).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(i), 0, i + 1)

                ResValTbl(i) = New NumericUpDown
                ResValTbl(i).DecimalPlaces = 0
                ResValTbl(i).Increment = 1
                ResValTbl(i).Minimum = 0
                ' Row i allows up to 65520 + i, so row 0 tops out at 65520 and row 15 at 65535.
                ' This keeps the +1 bump in ResValTblValChng inside the next row's Maximum. A
                ' negative stored ohm value is below Minimum and throws, and the Catch then leaves
                ' the remaining rows unbuilt.
                ResValTbl(i).Maximum = 65520 + i
                ResValBuf(i) = SndTblVal(i, 0)
                ' The combo was just set to ohm, so only this first branch runs during a build.
                If CapTblCmb(0).SelectedIndex = 0 Then 'ohm
                    ResValTbl(i).Value = ResValBuf(i)
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then 'mA
                    ResValTbl(i).Value = OhmToAmper(ResValBuf(i))
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then 'Vdc
                    ResValTbl(i).Value = OhmToVolt(ResValBuf(i))
                End If

                ' Handlers are attached only after Value is set, so the initial values trigger no
                ' recalculation or redraw.
                AddHandler ResValTbl(i).ValueChanged, AddressOf ResValTblValChng
                ' The row index travels in Name and is read back with Val in both value handlers.
                ResValTbl(i).Name = i.ToString
                ResValTbl(i).Enabled = True
                ResValTbl(i).TextAlign = HorizontalAlignment.Center

                TblLytPnl_SndChrt.Controls.Add(ResValTbl(i), 1, i + 1)

                PhyValPriTbl(i) = New NumericUpDown

                PhyValPriTbl(i).DecimalPlaces = 1
                PhyValPriTbl(i).Increment = 0.1
                PhyValPriTbl(i).Minimum = NumUpDwnPhyMinVal
                PhyValPriTbl(i).Maximum = NumUpDwnPhyMaxVal

                ' Tenths become units, for example 253 becomes 25.3. A value outside -100..2000
                ' exceeds the control's range and throws.
                PhyValPriBuf(i) = SndTblVal(i, 1) / 10
                PhyValPriTbl(i).Value = PhyValPriBuf(i)
                AddHandler PhyValPriTbl(i).ValueChanged, AddressOf PhyValPriTblValChng
                PhyValPriTbl(i).Name = i.ToString
                PhyValPriTbl(i).Enabled = True
                PhyValPriTbl(i).TextAlign = HorizontalAlignment.Center

                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(i), 2, i + 1)

                SendName = ""
                If Not SndTypIx(_senderPgNoIdx) = 2 Then
                    PhyValSecLbl(i) = New Label
                    prozi = SndTblVal(i, 1) / 10

                    ' The secondary unit depends on SndTypIx. Type 0: 2.0
                    ' bar * 14.503795 = 29.0 psi. Type 1: 25.0 °C * 1.8 + 32 = 77.0 °F. Other
                    ' types repeat the primary value.
                    If SndTypIx(_senderPgNoIdx) = 0 Then 'Druck
                        prozi = prozi * 14.503795
                        SendName = "Y-Values (Bar)"
                    ElseIf SndTypIx(_senderPgNoIdx) = 1 Then
                        prozi = prozi * 1.8 + 32        '--grad celsius in Fahrenheit umrechen
                        SendName = "Y-Values (°C)"
                    End If
                    ' This runs once per row with the same text. For types 3 and 4 SendName stays
                    ' empty, so the axis title becomes blank.
                    Snd1Chart.ChartAreas(0).AxisY.Title = SendName
                    PhyValSecBuf(i) = prozi
                    PhyValSecLbl(i).Text = String.Format("{0:0.0}", prozi)
                    PhyValSecLbl(i).TextAlign = ContentAlignment.MiddleCenter
                    PhyValSecLbl(i).Dock = DockStyle.Fill
                    TblLytPnl_SndChrt.Controls.Add(PhyValSecLbl(i), 3, i + 1)
                Else
                    ' Type 2 rows get no secondary label.
                    Snd1Chart.ChartAreas(0).AxisY.Title = "Y-Values (%)"
                End If
            Next

        Catch ex As Exception
            ' Controls added before the failure stay in the panel.
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites every X control from the ohm buffer in the newly chosen unit. For example, 100 ohm
    ''' gives 10 * 3.3 * 100 / 766 = 4.308 mA, or 1.98 V. Because the buffer itself is not touched,
    ''' switching back to ohm restores the exact values.
    ''' </summary>
    Public Sub CapTblCmb_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            Dim i As Integer
            For i = 0 To 15
                ' Set again for each row because ResValTblValChng clears the flag every time it
                ' runs.
                Is_CapTblCmb_Val_Change = True
                If CapTblCmb(0).SelectedIndex = 0 Then 'ohm
                    ResValTbl(i).Value = ResValBuf(i)
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then 'mA
                    ResValTbl(i).Value = OhmToAmper(ResValBuf(i))
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then 'Vdc
                    ResValTbl(i).Value = OhmToVolt(ResValBuf(i))
                End If
                If CapTblCmb(0).SelectedIndex = 0 Then 'ohm
                    ResValTbl(i).DecimalPlaces = 0
                    ResValTbl(i).Increment = 1
                Else
                    ResValTbl(i).DecimalPlaces = 1
                    ResValTbl(i).Increment = 0.1
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Converts the edited X value back into ohm for its row, then keeps the column strictly
    ''' ascending before redrawing.
    ''' </summary>
    Public Sub ResValTblValChng(sender As Object, e As EventArgs)
        Try
            If Not Is_CapTblCmb_Val_Change Then
                Dim ResValTG As NumericUpDown = sender
                Dim i As Integer = Val(ResValTG.Name)

                ' Only this row's buffer entry is written here. A row that the loop below bumps
                ' gets its own buffer entry written by the nested call its change raises.
                If CapTblCmb(0).SelectedIndex = 0 Then 'ohm
                    ResValBuf(i) = ResValTbl(i).Value
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then 'mA
                    ResValBuf(i) = AmperToohm(ResValTbl(i).Value)
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then 'Vdc
                    ResValBuf(i) = VoltToOhm(ResValTbl(i).Value)
                End If

                ' A row not above its predecessor is set to the predecessor plus 1 (ohm) or plus
                ' 0.1. That assignment re-enters this handler for the bumped row, so the fix
                ' cascades down. For example, rows 100, 150, 200 with row 0 set to 160 become 160,
                ' 161, 200.
                For j = 0 To 14
                    If ResValTbl(j).Value >= ResValTbl(j + 1).Value Then
                        If CapTblCmb(0).SelectedIndex = 0 Then 'ohm
                            ResValTbl(j + 1).Value = ResValTbl(j).Value + 1
                        Else
                            ResValTbl(j + 1).Value = ResValTbl(j).Value + 0.1
                        End If
                    End If
                Next
                DrwChart()
            End If
            ' Cleared on every call, whether or not the change was suppressed.
            Is_CapTblCmb_Val_Change = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the row's secondary label, stores the primary value and redraws. Types 3 and 4
    ''' fall through the Select, so their label repeats the primary value.
    ''' </summary>
    Public Sub PhyValPriTblValChng(sender As Object, e As EventArgs)
        Try
            Dim PhyValPriTG As NumericUpDown = sender
            Dim i As Integer = Val(PhyValPriTG.Name)
            Dim prozi As Double = PhyValPriTG.Value
            Select Case SndTypIx(_senderPgNoIdx)
                Case 0
                    prozi = prozi * 14.503795
                Case 1
                    prozi = prozi * 1.8 + 32
            End Select
            ' Type 2 rows have no secondary label in the panel.
            If Not SndTypIx(_senderPgNoIdx) = 2 Then
                PhyValSecLbl(i).Text = String.Format("{0:0.0}", prozi)
            End If
            PhyValPriBuf(i) = PhyValPriTbl(i).Value
            DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' BufTyp 0 checks the stored tenths and BufTyp 1 checks the edited primary buffer. Equal
    ''' neighbours pass, so 0, 10, 10, 20 counts as rising. A single step against CurveSlope fails
    ''' the curve, as does CurveSlope 0 or any other BufTyp.
    ''' </summary>
    Public Function DeterCurvValid(ByVal BufTyp As Byte) As Boolean
        Try
            Dim i As Integer
            Dim wrk As Boolean = False

            If BufTyp = 0 Then 'ReadWorkingSenderTab
                If CurveSlope = 1 Then 'Steigende Kurve
                    For i = 0 To 14
                        If SndTblVal(i, 1) <= SndTblVal(i + 1, 1) Then
                            wrk = True
                        Else
                            wrk = False
                            Return wrk
                        End If
                    Next
                ElseIf CurveSlope = -1 Then 'Fallende Kurve
                    For i = 0 To 14
                        If SndTblVal(i, 1) >= SndTblVal(i + 1, 1) Then
                            wrk = True
                        Else
                            wrk = False
                            Return wrk
                        End If
                    Next
                Else
                    ' With no dominant direction, the curve is rejected.
                    wrk = False
                    Return wrk
                End If
            ElseIf BufTyp = 1 Then 'PhyValPriBuf
                If CurveSlope = 1 Then 'Steigende Kurve
                    For i = 0 To 14
                        If PhyValPriBuf(i) <= PhyValPriBuf(i + 1) Then
                            wrk = True
                        Else
                            wrk = False
                            Return wrk
                        End If
                    Next
                ElseIf CurveSlope = -1 Then 'Fallende Kurve
                    For i = 0 To 14
                        If PhyValPriBuf(i) >= PhyValPriBuf(i + 1) Then
                            wrk = True
                        Else
                            wrk = False
                            Return wrk
                        End If
                    Next
                Else
                    wrk = False
                    Return wrk
                End If
            End If

            Return wrk
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Assigning to the function name makes it return False once the Catch ends.
            DeterCurvValid = False
        End Try
    End Function
    ''' <summary>
    ''' Counts strict rises and falls over the 15 neighbour pairs, and the majority sets CurveSlope.
    ''' Equal pairs count for neither. For example, 14 rises and 1 fall give 1, and DeterCurvValid
    ''' then rejects the curve because of that one fall. An all-flat curve gives 0 against 0, so
    ''' CurveSlope is 0.
    ''' </summary>
    Public Sub GetCurveSlope(ByVal BufTyp As Byte)
        Try
            Dim i As Integer
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0
            If BufTyp = 0 Then
                For i = 0 To 14
                    If SndTblVal(i, 1) < SndTblVal(i + 1, 1) Then
                        RiseFuncCnt += 1
                    ElseIf SndTblVal(i, 1) > SndTblVal(i + 1, 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            ElseIf BufTyp = 1 Then
                For i = 0 To 14
                    If PhyValPriBuf(i) < PhyValPriBuf(i + 1) Then
                        RiseFuncCnt += 1
                    ElseIf PhyValPriBuf(i) > PhyValPriBuf(i + 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            End If

            If RiseFuncCnt > FallFuncCnt Then
                CurveSlope = 1 'Kurve steigt an
            ElseIf RiseFuncCnt < FallFuncCnt Then
                CurveSlope = -1 'Kurve fällt
            Else
                CurveSlope = 0 'Neutral
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Order matters here: the page is copied into SndTblVal before CrtNumUpDwn reads it, and
    ''' CrtNumUpDwn fills the buffers that DrwChart plots. Because the message is inside If False,
    ''' failures here are swallowed and the form may show partially built.
    ''' </summary>
    Private Sub SenderChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ChangeComponentLanguage()
            Dim ruck As Integer
            For j = 0 To 15
                SndTblVal(j, 0) = _senderTable(_senderPgNoIdx, j, 0)
                SndTblVal(j, 1) = _senderTable(_senderPgNoIdx, j, 1)
            Next
            ' Computes CurveSlope from the stored page before any editing.
            GetCurveSlope(0)
            ruck = CurveSlope
            CrtNumUpDwn()
            DrwChart()
        Catch ex As Exception
            If False Then 'setting true will give you an error msg
                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    '*****************************************************************************
    '******************************Mother****Functions****************************
    '*****************************************************************************

    '-----------------------------------------
    '---------------Mother PRG----------------
    '-----------------------------------------
    Public mA_To_Ohm As New Dictionary(Of Decimal, Decimal)
    ''' <summary>
    ''' Filled by LoadVdcToOhmXmlDict from the first two columns of the XML table "Data": the first
    ''' column is the key and the second the value.
    ''' </summary>
    Public Vdc_To_Ohm As New Dictionary(Of Decimal, Decimal)

    ''' <summary>
    ''' Reads the XML file from the folder of the executing assembly. If the table "Data" is
    ''' missing, OneDatTab is Nothing and the loop throws, which the Catch reports.
    ''' </summary>
    Private Sub LoadVdcToOhmXmlDict()
        Try
            Dim file As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) + "\" + "Vdc_to_ohm.xml"
            Dim OneDat As DataSet = New DataSet()
            Dim OneDatTab As DataTable = New DataTable
            OneDat.ReadXml(file)
            OneDatTab = OneDat.Tables("Data")
            For Each row As DataRow In OneDatTab.Rows
                ' Dictionary.Add throws on a duplicate key, so loading stops at the first repeat
                ' and the rows added before it remain.
                Vdc_To_Ohm.Add(row.Item(0), row.Item(1))
            Next
        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadVdcToOhmXmlDict" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadmAToOhmXmlDict()
        Try
            Dim tmpcnf As New ConfigStrctr
            Dim file As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) + "\" + "mA_to_ohm.xml"
            Dim OneDat As DataSet = New DataSet()
            Dim OneDatTab As DataTable = New DataTable
            OneDat.ReadXml(file)
            OneDatTab = OneDat.Tables("Data")
            For Each row As DataRow In OneDatTab.Rows
                mA_To_Ohm.Add(row.Item(0), row.Item(1))
            Next
        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadmAToOhmXmlDict" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-----------------------------------------------------


    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        ' Closes without touching _senderTable, so every edit is discarded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the edited Y values are checked for direction. The X column is already kept ascending
    ''' by ResValTblValChng.
    ''' </summary>
    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Try
            GetCurveSlope(1)
            If DeterCurvValid(1) Then
                Dim ResOhmTbl(15) As Int16
                For i = 0 To 15
                    ' X values are converted back to ohm and rounded. For example, 4.3 mA gives
                    ' 666 * 4.3 / 28.7 = 99.78, which is stored as 100.
                    Dim ResOhm As Decimal = ResValTbl(i).Value
                    If CapTblCmb(0).SelectedIndex = 1 Then 'mA
                        ResOhm = AmperToohm(ResValTbl(i).Value)
                    ElseIf CapTblCmb(0).SelectedIndex = 2 Then 'Vdc
                        ResOhm = VoltToOhm(ResValTbl(i).Value)
                    End If
                    ' CType rounds a Decimal to the nearest integer, with halves going to even.
                    ' Above 32767 ohm it throws OverflowException. No row is written then, and
                    ' the form stays open.
                    ResOhmTbl(i) = CType(ResOhm, Int16)
                Next
                ' Writing starts only after all 16 conversions succeed, so a failed conversion
                ' leaves the page unchanged.
                For i = 0 To 15
                    _senderTable(_senderPgNoIdx, i, 0) = ResOhmTbl(i)
                    ' Units go back to tenths. For example, 25.3 becomes 253. The control range
                    ' -100..2000 maps to -1000..20000, which fits Int16.
                    _senderTable(_senderPgNoIdx, i, 1) = CType(PhyValPriTbl(i).Value * 10, Int16)
                Next
                Me.Close()
            Else
                ' The warning text comes from the language dictionary, and the form stays open for
                ' correction.
                MessageBox.Show(MainControlModule.languageDict("SenderChartMsg1"), MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Builds ohm and tenths arrays as unrounded Decimals and passes them, with page and type, to a
    ''' modal dialog. Nothing is written back to _senderTable here.
    ''' </summary>
    Private Sub Btn_SndChrt_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SndChrt_SaveAs.Click
        Dim SndTyp As Integer
        Dim ResVal(15) As Decimal
        Dim PhyVal_Prz(15) As Decimal
        Try
            SndTyp = SndTypIx(_senderPgNoIdx)
            For n = 0 To 15
                If CapTblCmb(0).SelectedIndex = 0 Then 'ohm
                    ResVal(n) = ResValTbl(n).Value
                    PhyVal_Prz(n) = PhyValPriTbl(n).Value * 10
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then 'mA
                    ResVal(n) = AmperToohm(ResValTbl(n).Value)
                    PhyVal_Prz(n) = PhyValPriTbl(n).Value * 10
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then 'Vdc
                    ResVal(n) = VoltToOhm(ResValTbl(n).Value)
                    PhyVal_Prz(n) = PhyValPriTbl(n).Value * 10
                End If
            Next
            ' ShowDialog blocks until that form closes.
            Dim AddCurFrm As New AddNewCurveFrm(_senderPgNoIdx, SndTyp, ResVal, PhyVal_Prz)
            AddCurFrm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("SenderChart/Btn_SndChrt_SaveAs_Click()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the form and button texts from the language dictionary. The first failing lookup stops
    ''' the rest, and the error is never shown.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = MainControlModule.languageDict("SenderChart")
            Me.Btn_Snd1Chrt_OK.Text = MainControlModule.languageDict("OK")
            Me.Btn_Snd1Chrt_Cancel.Text = MainControlModule.languageDict("Cancel")
            Me.Btn_SndChrt_SaveAs.Text = MainControlModule.languageDict("SaveAs")
        Catch ex As Exception
            If False Then 'setting true will give you an error msg
                MessageBox.Show("SenderChart/ChangeComponentLanguage() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    '*********************************************************************
    '******************Funktionen zum Berechnen und Konvertieren**********
    '*********************************************************************

    Private Function VoltToOhm(ByVal Vlt As Decimal) As Decimal
        ' This is the exact inverse of OhmToVolt, because 4.6 * 3.3 = 15.18. At 15.18 V the
        ' Decimal division by zero throws, and above it the result is negative.
        VoltToOhm = 666 * Vlt / (15.18 - Vlt)
        Return VoltToOhm
    End Function
    Private Function AmperToohm(ByVal Amp As Decimal) As Decimal
        ' This is the exact inverse of OhmToAmper, because 10 * 3.3 = 33. At 33 mA the division by
        ' zero throws, and above it the result is negative.
        AmperToohm = 666 * Amp / (33 - Amp)
        Return AmperToohm
    End Function
    Private Function OhmToVolt(ByVal Ohm As Decimal) As Decimal
        ' Equals 15.18 * R / (666 + R), which approaches 15.18 V as R grows. For example, 666 ohm
        ' gives 7.59 V.
        OhmToVolt = 4.6 * (3.3 * Ohm / (666 + Ohm))
        Return OhmToVolt
    End Function
    Private Function OhmToAmper(ByVal ohm As Decimal) As Decimal
        ' Equals 33 * R / (666 + R). For example, 666 ohm gives 16.5 mA, and 0 ohm gives 0.
        OhmToAmper = 10 * (3.3 * ohm / (666 + ohm))
        Return OhmToAmper
    End Function
End Class
End Namespace
