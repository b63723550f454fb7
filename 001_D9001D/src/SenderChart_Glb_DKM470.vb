' Lets the user edit one page of a 16-point sender curve in a table of entry boxes beside a chart,
' where X is a resistance stored in tenths of an ohm and Y is a physical value. On load, the
' chosen page of the sender table is copied into SndTblVal. CrtNumUpDwn then builds the grid and
' fills the ohm and Y buffers, and DrwChart plots those buffers, so the page index and table must
' be set through the properties before the form loads. Edits go through the ValueChanged handlers
' into the buffers and redraw the chart, while the unit combo only changes how resistances are
' shown (ohm, mA or Vdc) and the buffers stay in ohm. OK writes the buffers back into the shared
' table array, Save As passes a converted copy to another form, and Cancel drops the edits.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Public Class SenderChart_Glb_DKM470

    ''' <summary>
    ''' Largest Y value seen by DrwChart; it is only ever raised there, so it holds the peak across
    ''' redraws and edits.
    ''' </summary>
    Public MaxVal As Double = 0

    ''' <summary>
    ''' Sender type index per page; the Load handler sets only entries 0 to 2. CrtNumUpDwn uses the
    ''' current page's entry to choose between a °F column and a percent axis.
    ''' </summary>
    Public SndTypIx(7) As Integer
    Public SndOutTyp(7) As Integer
    ''' <summary>
    ''' Working copy of the current page: column 0 is resistance in tenths of an ohm, column 1 the Y
    ''' value; filled on load and read by CrtNumUpDwn and by the curve checks with BufTyp 0.
    ''' </summary>
    Public SndTblVal(15, 1) As Int16

    ''' <summary>
    ''' Resistances in ohm for the 16 rows, kept in ohm whatever unit the combo shows, so DrwChart
    ''' and the OK button never depend on the combo state.
    ''' </summary>
    Private ResValBuf(15) As Decimal
    ''' <summary>
    ''' Y values as plotted and as checked with BufTyp 1; PhyValPriTblValChng keeps them in step
    ''' with the entry boxes.
    ''' </summary>
    Private PhyValPriBuf(15) As Double
    Private PhyValSecBuf(15) As Double

    Private ResValTbl(15) As NumericUpDown
    Private PhyValPriTbl(15) As NumericUpDown
    Private PhyValSecLbl(15) As Label

    Private DataLbl(15) As Label

    Private CapTblLbl(2) As Label
    Private CapTblCmb(0) As ComboBox

    'NumericUpDwn Value CrurveChange variables
    Private RiseFuncCnt As Integer
    Private FallFuncCnt As Integer
    ''' <summary>
    ''' Result of GetCurveSlope: 1 for a mostly rising curve, -1 for mostly falling, 0 for a tie;
    ''' DeterCurvValid reads it, so GetCurveSlope must run first.
    ''' </summary>
    Private CurveSlope As Integer
    Private NumUpDwnPhyMaxVal As Decimal = 2000
    Private NumUpDwnPhyMinVal As Decimal = -100

    ''' <summary>
    ''' Header captions, one row per sender type and one column per grid column; CrtNumUpDwn always
    ''' reads row SndTypIx(1), which is 1 after load, giving the °C and °F captions.
    ''' </summary>
    Private CapTblLblStr(,) As String = {{"Data No", "X-Values (Ohm)", "Y-Values (Bar)", "Y-Values (Psi)"}, _
                                         {"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"}, _
                                         {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"}, _
                                         {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"}, _
                                         {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}

    Private _senderPgNoIdx As Integer
    Public Property getSenderPgIdx() As Integer
        Get
            Return _senderPgNoIdx
        End Get
        Set(value As Integer)
            _senderPgNoIdx = value
        End Set
    End Property

    Private _senderTable(7, 15, 1) As Short
    ''' <summary>
    ''' Returns and stores the array reference itself, so the OK button's writes into _senderTable
    ''' are seen by whoever passed the array in.
    ''' </summary>
    Public Property getSetSenderTable() As Short(,,)
        Get
            Return _senderTable
        End Get
        Set(value As Short(,,))
            _senderTable = value
        End Set
    End Property

    ''' <summary>
    ''' Set while the combo handler rewrites the resistance boxes, so ResValTblValChng ignores those
    ''' changes instead of converting them back into ResValBuf.
    ''' </summary>
    Private Is_CapTblCmb_Val_Change As Boolean = False

    ''' <summary>
    ''' Filled by the XML load routines below; keys come from the first column of each row, values
    ''' from the second.
    ''' </summary>
    Public mA_To_Ohm As New Dictionary(Of Decimal, Decimal)
    Public Vdc_To_Ohm As New Dictionary(Of Decimal, Decimal)

    'Draw the sender curve
    Public Sub DrwChart()

        Dim NewSeries As New Series
        Dim Idx As Integer

        'Take the existing series and clear the chart
        NewSeries = Snd1Chart.Series(0)
        Snd1Chart.Series.Clear()

        For Idx = 0 To 15
            'Set the value of each point
            If PhyValPriBuf(Idx) > MaxVal Then
                MaxVal = PhyValPriBuf(Idx)
            End If
            NewSeries.Points(Idx).YValues(0) = PhyValPriBuf(Idx)
            NewSeries.Points(Idx).XValue = ResValBuf(Idx)
        Next

        'Add the series back to the chart
        Snd1Chart.Series.Add(NewSeries)

        'Refresh graph component
        Snd1Chart.ResetAutoValues()

    End Sub

    'Create the number updown list
    Public Sub CrtNumUpDwn()

        Dim Idx As Integer
        Dim HeaderIdx As Integer
        Dim YAxValSec As Double = 0

        Try
            'Heading index
            HeaderIdx = 3
            'Clear all controls from the table layout panel
            TblLytPnl_SndChrt.Controls.Clear()

            'Change the value of PcVgNumUpDwn
            NumUpDwnPhyMaxVal = 2000
            NumUpDwnPhyMinVal = -100

            'Add captable label, combobox and two label
            'Captable Label
            CapTblLbl(0) = New Label
            CapTblLbl(0).Text = CapTblLblStr(SndTypIx(1), 0)
            CapTblLbl(0).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(0).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(0), 0, 0)

            'Capacity combobox
            CapTblCmb(0) = New ComboBox
            CapTblCmb(0).Items.Add("ohm")
            CapTblCmb(0).Items.Add("mA")
            CapTblCmb(0).Items.Add("Vdc")
            ' The index is set before the handler is attached, so no conversion runs here; the
            ' combo is new, so the loop below always starts the boxes in ohm.
            CapTblCmb(0).SelectedIndex = 0
            CapTblCmb(0).DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler CapTblCmb(0).SelectedValueChanged, AddressOf CapTblCmb_SelectedValueChanged
            TblLytPnl_SndChrt.Controls.Add(CapTblCmb(0), 1, 0)

            'First Label
            CapTblLbl(1) = New Label
            CapTblLbl(1).Text = CapTblLblStr(SndTypIx(1), 2)
            CapTblLbl(1).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(1).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(1), 2, 0)

            'Second label
            CapTblLbl(2) = New Label
            CapTblLbl(2).Text = CapTblLblStr(SndTypIx(1), 3)
            CapTblLbl(2).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(2).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(2), 3, 0)

            'Add DataLabel, ResValTbl, PhyValPriTbl and PhyValSec into the table
            For Idx = 0 To 15
                'DataLabel
                DataLbl(Idx) = New Label
                DataLbl(Idx).Text = Format(Idx + 1, "00")
                DataLbl(Idx).TextAlign = ContentAlignment.MiddleCenter
                DataLbl(Idx).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(Idx), 0, Idx + 1)

                'Resistant value 
                ResValTbl(Idx) = New NumericUpDown
                ResValTbl(Idx).DecimalPlaces = 1
                ResValTbl(Idx).Increment = 0.1
                ResValTbl(Idx).Minimum = 0
                ResValTbl(Idx).Maximum = 65520 + Idx
                ' Stored tenths become ohm, e.g. 1234 becomes 123.4.
                ResValBuf(Idx) = SndTblVal(Idx, 0) / 10

                If CapTblCmb(0).SelectedIndex = 0 Then
                    ResValTbl(Idx).Value = ResValBuf(Idx)
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then
                    ResValTbl(Idx).Value = OhmToAmper(ResValBuf(Idx))
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then
                    ResValTbl(Idx).Value = OhmToVolt(ResValBuf(Idx))
                End If
                ' Handlers are attached only after the initial Value is set, so filling the grid
                ' does not fire the edit handlers or redraw the chart.
                AddHandler ResValTbl(Idx).ValueChanged, AddressOf ResValTblValChng
                ' The row number is stored as the control name; the handlers read it back with Val
                ' to find which row changed.
                ResValTbl(Idx).Name = Idx
                ResValTbl(Idx).Enabled = True
                ResValTbl(Idx).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(ResValTbl(Idx), 1, Idx + 1)

                'Primary physical value
                PhyValPriTbl(Idx) = New NumericUpDown
                PhyValPriTbl(Idx).DecimalPlaces = 0
                PhyValPriTbl(Idx).Increment = 1
                PhyValPriTbl(Idx).Minimum = -5000
                PhyValPriTbl(Idx).Maximum = &HFFFF
                PhyValPriBuf(Idx) = SndTblVal(Idx, 1)
                PhyValPriTbl(Idx).Value = PhyValPriBuf(Idx)
                AddHandler PhyValPriTbl(Idx).ValueChanged, AddressOf PhyValPriTblValChng
                PhyValPriTbl(Idx).Name = Idx
                PhyValPriTbl(Idx).Enabled = True
                PhyValPriTbl(Idx).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(Idx), 2, Idx + 1)

                'Secondary physical value
                Dim UnitStr As String = ""
                ' Pages whose type entry is not 2 get a °F label per row; type 2 gets none,
                ' leaving PhyValSecLbl(Idx) Nothing, which PhyValPriTblValChng checks before
                ' writing.
                If (SndTypIx(_senderPgNoIdx) <> 2) Then
                    PhyValSecLbl(Idx) = New Label

                    ' Celsius to Fahrenheit, e.g. 100 gives 212.0.
                    YAxValSec = CDbl(SndTblVal(Idx, 1)) * 1.8 + 32
                    UnitStr = "Y-Values (°C)"
                    Snd1Chart.ChartAreas(0).AxisY.Title = UnitStr

                    PhyValSecBuf(Idx) = YAxValSec
                    PhyValSecLbl(Idx).Text = String.Format("{0:0.0}", YAxValSec)
                    PhyValSecLbl(Idx).TextAlign = ContentAlignment.MiddleCenter
                    PhyValSecLbl(Idx).Dock = DockStyle.Fill
                    TblLytPnl_SndChrt.Controls.Add(PhyValSecLbl(Idx), 3, Idx + 1)
                Else
                    Snd1Chart.ChartAreas(0).AxisY.Title = "Y-Values (%)"
                End If

            Next

        Catch ex As Exception
            ' A failure stops building at that point, so the grid may be only partly filled; it is
            ' reported only through the message box.
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    'Capacity combo box selection value change
    Public Sub CapTblCmb_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim AA As Integer

        Try
            For AA = 0 To 15

                ' The flag is set inside the loop because each Value change fires
                ' ResValTblValChng, which clears the flag after skipping, so it must be set again
                ' before the next row.
                Is_CapTblCmb_Val_Change = True
                If CapTblCmb(0).SelectedIndex = 0 Then
                    ResValTbl(AA).Value = ResValBuf(AA)
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then
                    ' Example: a buffer of 666 ohm shows as 16.5 mA here, or 7.59 V in the next
                    ' branch.
                    ResValTbl(AA).Value = OhmToAmper(ResValBuf(AA))
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then
                    ResValTbl(AA).Value = OhmToVolt(ResValBuf(AA))
                End If

                ' In ohm mode the boxes step by whole ohms; in mA and Vdc they step by 0.1.
                If CapTblCmb(0).SelectedIndex = 0 Then
                    ResValTbl(AA).DecimalPlaces = 0
                    ResValTbl(AA).Increment = 1
                Else
                    ResValTbl(AA).DecimalPlaces = 1
                    ResValTbl(AA).Increment = 0.1
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'Resistance value changes event
    Public Sub ResValTblValChng(ByVal sender As Object, ByVal e As EventArgs)
        Dim AA As Integer
        Dim BB As Integer

        Dim SrcCtrl As NumericUpDown
        Dim TblNum As Integer

        Try
            If Not Is_CapTblCmb_Val_Change Then
                SrcCtrl = sender
                TblNum = Val(SrcCtrl.Name)
                ' Converts the shown value back to ohm, so ResValBuf stays in ohm in every mode;
                ' 33 mA or 15.18 V and above throw and end in the message box.
                If CapTblCmb(0).SelectedIndex = 0 Then
                    ResValBuf(TblNum) = ResValTbl(TblNum).Value
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then
                    ResValBuf(TblNum) = AmperToohm(ResValTbl(TblNum).Value)
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then
                    ResValBuf(TblNum) = VoltToOhm(ResValTbl(TblNum).Value)
                End If

                ' Keeps resistances strictly increasing: any row not above the row before it is
                ' pushed to that value plus one step. Each push fires this handler again for that
                ' row, which updates its ResValBuf entry and reruns the check, so pushes cascade
                ' downward. Example in ohm mode: rows 10, 20, 30 with row 0 set to 25 move row 1
                ' to 26 and leave row 2 at 30. A push past a box's Maximum throws and is reported.
                For AA = 0 To 14
                    If ResValTbl(AA).Value >= ResValTbl(AA + 1).Value Then
                        If CapTblCmb(0).SelectedIndex = 0 Then
                            ResValTbl(AA + 1).Value = ResValTbl(AA).Value + 1
                        Else
                            ResValTbl(AA + 1).Value = CDbl(ResValTbl(AA).Value) + 0.1
                        End If

                    End If
                Next
                DrwChart()
            End If
            ' Cleared on every call, so each setting of the flag makes only one programmatic
            ' change be ignored.
            Is_CapTblCmb_Val_Change = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub PhyValPriTblValChng(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim SrcCtrl As NumericUpDown
            Dim TblNum As Integer
            Dim SecVal As Double

            SrcCtrl = sender
            TblNum = Val(SrcCtrl.Name)

            SecVal = CDbl(SrcCtrl.Value)
            ' Secondary column is Fahrenheit, e.g. 20 becomes 68.0.
            SecVal = SecVal * 1.8 + 32

            If PhyValSecLbl(TblNum) IsNot Nothing Then
                PhyValSecLbl(TblNum).Text = String.Format("{0:0.0}", SecVal)
            End If

            ' The buffer is updated before the redraw because DrwChart plots the buffer, not the
            ' boxes.
            PhyValPriBuf(TblNum) = CDbl(PhyValPriTbl(TblNum).Value)
            DrwChart()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the Y values against the slope last found by GetCurveSlope: BufTyp 0 reads the loaded
    ''' table, 1 the edited buffer. Slope 1 needs a non-decreasing run and -1 a non-increasing one,
    ''' so equal neighbours pass, e.g. 0, 5, 5, 10 passes for slope 1. Slope 0, or a BufTyp other
    ''' than 0 or 1, gives False.
    ''' </summary>
    Public Function DeterCurvValid(ByVal BufTyp As Byte) As Boolean
        Try
            Dim Idx As Integer
            Dim CurvVldtFlg As Boolean = False

            If BufTyp = 0 Then
                If CurveSlope = 1 Then
                    For Idx = 0 To 14
                        If SndTblVal(Idx, 1) <= SndTblVal(Idx + 1, 1) Then
                            CurvVldtFlg = True
                        Else
                            CurvVldtFlg = False
                            Return CurvVldtFlg
                        End If
                    Next

                ElseIf CurveSlope = -1 Then
                    For Idx = 0 To 14
                        If SndTblVal(Idx, 1) >= SndTblVal(Idx + 1, 1) Then
                            CurvVldtFlg = True
                        Else
                            CurvVldtFlg = False
                            Return CurvVldtFlg
                        End If
                    Next

                Else
                    CurvVldtFlg = False
                    Return CurvVldtFlg
                End If

            ElseIf BufTyp = 1 Then
                If CurveSlope = 1 Then
                    For Idx = 0 To 14
                        If PhyValPriBuf(Idx) <= PhyValPriBuf(Idx + 1) Then
                            CurvVldtFlg = True
                        Else
                            CurvVldtFlg = False
                            Return CurvVldtFlg
                        End If
                    Next
                ElseIf CurveSlope = -1 Then
                    For Idx = 0 To 14
                        If PhyValPriBuf(Idx) >= PhyValPriBuf(Idx + 1) Then
                            CurvVldtFlg = True
                        Else
                            CurvVldtFlg = False
                            Return CurvVldtFlg
                        End If
                    Next
                Else
                    CurvVldtFlg = False
                    Return CurvVldtFlg
                End If
            End If

            Return CurvVldtFlg

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

    End Function

    'Get the sender curve slope
    Public Sub GetCurveSlope(ByVal BufTyp As Byte)
        Dim Idx As Integer

        Try
            ' Counts rises and falls over the 15 neighbouring pairs; equal pairs count toward
            ' neither, and the larger count decides. Example: 9 rises, 4 falls and 2 flat pairs
            ' give 1; 7 rises and 7 falls give 0.
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0

            ' BufTyp 0 reads the loaded table, 1 the edited Y buffer; any other value leaves both
            ' counts at 0 and the slope at 0.
            If BufTyp = 0 Then
                For Idx = 0 To 14
                    If SndTblVal(Idx, 1) < SndTblVal(Idx + 1, 1) Then
                        RiseFuncCnt += 1
                    ElseIf SndTblVal(Idx, 1) > SndTblVal(Idx + 1, 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            ElseIf BufTyp = 1 Then
                For Idx = 0 To 14
                    If PhyValPriBuf(Idx) < PhyValPriBuf(Idx + 1) Then
                        RiseFuncCnt += 1
                    ElseIf PhyValPriBuf(Idx) > PhyValPriBuf(Idx + 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            End If

            If RiseFuncCnt > FallFuncCnt Then
                'Rise function
                CurveSlope = 1
            ElseIf RiseFuncCnt < FallFuncCnt Then
                'Fall function
                CurveSlope = -1
            Else
                CurveSlope = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'Load the chart component
    Private Sub SenderChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AA As Integer
        Dim CrvSlpChk As Integer

        Try
            ChangeComponentLanguage()
            SndTypIx(0) = 0
            SndTypIx(1) = 1
            SndTypIx(2) = 2

            For AA = 0 To 15
                ' Needs the page index and table set through the properties first; a page outside
                ' the table throws, and the empty Catch swallows it, leaving the grid unbuilt.
                SndTblVal(AA, 0) = _senderTable(_senderPgNoIdx, AA, 0)
                SndTblVal(AA, 1) = _senderTable(_senderPgNoIdx, AA, 1)
            Next

            GetCurveSlope(0)
            CrvSlpChk = Me.CurveSlope

            'Create number up down components
            CrtNumUpDwn()
            ' The grid must be built first because it fills the buffers that DrwChart plots.
            DrwChart()

        Catch ex As Exception
        End Try

    End Sub

    'Load Vdc to Ohm value list xml data
    Private Sub LoadVdcToOhmXmlDict()
        Try
            ' The file is read from the folder that holds the running assembly.
            Dim XmlFileName As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) + "\Vdc_to_ohm.xml"
            Dim dataSet As DataSet = New DataSet()
            Dim dataTable As DataTable = New DataTable()
            Call dataSet.ReadXml(XmlFileName)

            ' Expects a table named Data; if it is missing, dataTable is Nothing and the loop
            ' throws into the message box.
            dataTable = dataSet.Tables("Data")

            ' Loop through each row.
            For Each dRow As DataRow In dataTable.Rows

                ' Dictionary.Add throws on a duplicate key, so a repeated first-column value stops
                ' loading, and the rows before it are kept.
                Vdc_To_Ohm.Add(dRow(0), dRow(1))
            Next

        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadVdcToOhmXmlDict" + vbCrLf + ex.Message, _
                       MBVariable.MsgBxPrgTitleStr, _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Error)
        End Try
    End Sub

    'Load mA to Ohm value list xml data
    Private Sub LoadmAToOhmXmlDict()
        Try
            Dim configStr As ConfigStrctr = New ConfigStrctr()
            Dim XmlFileName As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) + "\mA_to_ohm.xml"
            Dim dataSet As DataSet = New DataSet()
            Dim dataTable As DataTable = New DataTable()
            Call dataSet.ReadXml(XmlFileName)

            dataTable = dataSet.Tables("Data")

            ' Loop through each row.
            For Each dRow As DataRow In dataTable.Rows

                mA_To_Ohm.Add(dRow(0), dRow(1))
            Next
        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadmAToOhmXmlDict" + vbCrLf + ex.Message, _
                           MBVariable.MsgBxPrgTitleStr, _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Error)
        End Try
    End Sub

    'Button Event
    'Button1 cancel button
    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        ' Closes without touching _senderTable, dropping all edits.
        Me.Close()
    End Sub

    'Button2 OK button
    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Dim Idx As Integer

        Try
            ' Refreshes CurveSlope from the edited Y values.
            GetCurveSlope(1)

            'Update _senderTable data
            Dim NewTbl(15, 1) As Short
            For Idx = 0 To 15
                ' X is taken from ResValBuf, so it is written in ohm tenths in every display mode.
                ' CShort rounds to the nearest value, with ties going to even. Above 3276.7 ohm it
                ' throws OverflowException before any row is written, and the form stays
                ' open.
                NewTbl(Idx, 0) = CShort(ResValBuf(Idx) * 10)
                ' The Y box allows up to 65535, so values above 32767 also overflow here, before
                ' any row is written.
                NewTbl(Idx, 1) = CShort(PhyValPriTbl(Idx).Value)
            Next
            For Idx = 0 To 15
                ' Writes into the shared array held by the property, so the caller sees the new
                ' page once the form closes.
                _senderTable(_senderPgNoIdx, Idx, 0) = NewTbl(Idx, 0)
                _senderTable(_senderPgNoIdx, Idx, 1) = NewTbl(Idx, 1)
            Next


            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    'Button1-2 Save As button
    Private Sub Btn_SndChrt_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SndChrt_SaveAs.Click
        Try

            Dim SndTypIx As Integer
            Dim ResMed As Decimal() = New Decimal(15) {}
            Dim ResPress As Decimal() = New Decimal(15) {}

            ' The local SndTypIx hides the field, so Me. is needed to read the page's type entry.
            SndTypIx = Me.SndTypIx(_senderPgNoIdx)

            For idx As Integer = 0 To 15
                ' Resistances are converted back to ohm from the shown values, and Y values are
                ' scaled by 10, e.g. 25 becomes 250.
                If CapTblCmb(0).SelectedIndex = 0 Then 'Ohm value
                    ResMed(idx) = ResValTbl(idx).Value
                    ResPress(idx) = PhyValPriTbl(idx).Value * 10
                ElseIf CapTblCmb(0).SelectedIndex = 1 Then 'mA
                    ResMed(idx) = AmperToohm(ResValTbl(idx).Value)
                    ResPress(idx) = PhyValPriTbl(idx).Value * 10
                ElseIf CapTblCmb(0).SelectedIndex = 2 Then 'Vdc
                    ResMed(idx) = VoltToOhm(ResValTbl(idx).Value)
                    ResPress(idx) = PhyValPriTbl(idx).Value * 10
                End If
            Next

            Dim saveAsCurve As New AddNewCurveFrm(_senderPgNoIdx, SndTypIx, ResMed, ResPress)
            ' Shown modally; this form stays open afterwards and Save As leaves its table
            ' unchanged.
            saveAsCurve.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub ChangeComponentLanguage()
        Try
            ' An exception from any lookup skips the remaining captions, which keep their existing
            ' text.
            Text = languageDict("SenderChart")
            Btn_Snd1Chrt_OK.Text = languageDict("OK")
            Btn_Snd1Chrt_Cancel.Text = languageDict("Cancel")
            Btn_SndChrt_SaveAs.Text = languageDict("SaveAs")

        Catch ex As Exception
        End Try
    End Sub

    'Convert Voltage to Ohm value
    Private Function VoltToOhm(ByVal Vlt As Decimal) As Decimal
        Dim Ohm As Decimal

        ' Inverse of OhmToVolt. An input of 15.18 or above throws ArgumentOutOfRangeException.
        ' The Vdc entry box allows such values, so
        ' the exception ends up in the caller's message box.
        If Vlt >= 15.18 Then
            Throw New ArgumentOutOfRangeException("Vlt")
        End If
        ' Example: 7.59 V gives 666 * 7.59 / 7.59 = 666 ohm, matching OhmToVolt.
        Ohm = 666 * Vlt / (15.18 - Vlt)

        Return Ohm
    End Function

    'Convert current to Ohm value
    Private Function AmperToohm(ByVal Amp As Decimal) As Decimal
        Dim Ohm As Decimal

        ' An input of 33 or above throws ArgumentOutOfRangeException.
        If Amp >= 33 Then
            Throw New ArgumentOutOfRangeException("Amp")
        End If
        ' 33 is the 10 * 3.3 ceiling of OhmToAmper; example: 16.5 mA gives 666 * 16.5 / 16.5 = 666
        ' ohm.
        Ohm = (666 * Amp) / (33 - Amp)

        Return Ohm
    End Function

    'Convert Ohm value to Voltage
    Private Function OhmToVolt(ByVal Ohm As Decimal) As Decimal
        Dim Vlt As Decimal

        ' 4.6 * 3.3 = 15.18, the level the output approaches as resistance grows; 0 ohm gives 0 V
        ' and 666 ohm gives 7.59 V.
        Vlt = (4.6) * (3.3 * Ohm / (666 + Ohm))

        Return Vlt
    End Function

    'Convert Ohm value to Amper
    Private Function OhmToAmper(ByVal ohm As Decimal) As Decimal
        Dim Amp As Decimal

        ' Output rises from 0 toward 33 as resistance grows; 666 ohm gives 10 * 3.3 * 0.5 = 16.5.
        Amp = (10) * (3.3 * ohm / (666 + ohm))

        Return Amp
    End Function
End Class
End Namespace
