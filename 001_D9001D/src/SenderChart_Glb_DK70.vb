' Edits one 16-point sender calibration curve in a form that shows the points as a grid of spin
' boxes beside a chart. A page index picks the curve from a 9-page X/Y table. On load, the chosen
' page is copied into SndTblVal and the rise/fall direction is counted. CrtNumUpDwn then builds
' the grid and fills the working buffers, and DrwChart plots them. Each spin-box edit updates a
' buffer and redraws, and X edits also push later rows up so X keeps rising. OK writes the grid
' back to the page with per-page scaling, Cancel discards it, and Save As hands the values to
' AddNewCurveFrm.
Imports System.Xml
Imports System.Data
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Public Class SenderChart_Glb_DK70
    ''' <summary>
    ''' Largest stored Y that DrwChart has plotted; it only grows, since nothing here resets it
    ''' between redraws.
    ''' </summary>
    Public MaxVal As Double = 0.0#
    ''' <summary>
    ''' Sender type per page, read with the page index. Load sets entries 0 to 2, and the rest keep
    ''' whatever the caller set, 0 by default. A type of 2 makes CrtNumUpDwn skip the secondary Y
    ''' values and title the Y axis in percent.
    ''' </summary>
    Public SndTypIx(8) As Integer
    Public SndOutTyp(8) As Integer
    ''' <summary>
    ''' Current page as integers: 16 rows, with column 0 holding the stored X and column 1 the
    ''' stored Y, both unscaled.
    ''' </summary>
    Public SndTblVal(15, 1) As Integer
    ''' <summary>
    ''' X of each row in stored units, which is what DrwChart expects; it divides by 10 for pages 4
    ''' to 8.
    ''' </summary>
    Private ResValBuf(15) As Decimal
    ''' <summary>
    ''' Y of each row in stored units; DrwChart divides by 10 for pages 4 to 7 only.
    ''' </summary>
    Private PhyValPriBuf(15) As Double
    ''' <summary>
    ''' Y converted by *1.8+32 for the secondary values.
    ''' </summary>
    Private PhyValSecBuf(15) As Double
    Private ResValTbl(15) As NumericUpDown
    Private PhyValPriTbl(15) As NumericUpDown
    Private PhyValSecLbl(15) As Label
    Private DataLbl(15) As Label
    Private CapTblLbl(2) As Label
    Private CapTblCmb(0) As ComboBox
    Private RiseFuncCnt As Integer
    Private FallFuncCnt As Integer
    Private CurveSlope As Integer
    Private NumUpDwnPhyMaxVal As Decimal = 2000
    Private NumUpDwnPhyMinVal As Decimal = -100

    ''' <summary>
    ''' One caption row per unit set; CrtNumUpDwn uses row 0 for pages 0-3 and 8 and row 1 for pages
    ''' 4-7.
    ''' </summary>
    Private CapTblLblStr(,) As String = {{"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"},
                                         {"Data No", "X-Values (mA)", "Y-Values (Bar)", "Y-Values (Psi)"},
                                         {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"},
                                         {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"},
                                         {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}

    Private _senderPgNoIdx As Integer
    ''' <summary>
    ''' 9 pages by 16 rows by X/Y. Arrays are reference types, so getSetSenderTable hands out and
    ''' takes in the same array, and OK writes straight into it.
    ''' </summary>
    Private _senderTable(8, 15, 1) As Double
    ''' <summary>
    ''' While True, ResValTblValChng ignores the change; the handler sets it back to False after
    ''' every call.
    ''' </summary>
    Private Is_CapTblCmb_Val_Change As Boolean = False

    ''' <summary>
    ''' Filled by LoadmAToOhmXmlDict and LoadVdcToOhmXmlDict, keyed by the first column of each XML
    ''' table.
    ''' </summary>
    Public mA_To_Ohm As New Dictionary(Of Decimal, Decimal)
    Public Vdc_To_Ohm As New Dictionary(Of Decimal, Decimal)


    ''' <summary>
    ''' Page index 0 to 8 into _senderTable. It must be set before the form loads, since Load copies
    ''' that page and every method branches on it.
    ''' </summary>
    Public Property getSenderPgIdx() As Integer
        Get
            Return _senderPgNoIdx
        End Get
        Set(ByVal value As Integer)
            _senderPgNoIdx = value
        End Set
    End Property

    Public Property getSetSenderTable() As Double(,,)
        Get
            Return _senderTable
        End Get
        Set(ByVal value As Double(,,))
            _senderTable = value
        End Set
    End Property

    ''' <summary>
    ''' Reuses the chart's first series instead of creating points: the series is detached, its
    ''' first 16 points get new X/Y, and it is re-added so ResetAutoValues rescales the axes. The
    ''' series must already hold at least 16 points. Example on page 5: stored X 125 and Y 300 plot
    ''' at (12.5, 30).
    ''' </summary>
    Public Sub DrwChart()
        Dim ChartSeries As New Series
        ChartSeries = Snd1Chart.Series(0)
        Snd1Chart.Series.Clear()
        For DataRowNo = 0 To 15
            If PhyValPriBuf(DataRowNo) > MaxVal Then MaxVal = PhyValPriBuf(DataRowNo)
            If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _
            _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                ChartSeries.Points.Item(DataRowNo).YValues(0) = PhyValPriBuf(DataRowNo)
                ChartSeries.Points.Item(DataRowNo).XValue = ResValBuf(DataRowNo)
            ElseIf _senderPgNoIdx = 8 Then
                ChartSeries.Points.Item(DataRowNo).YValues(0) = PhyValPriBuf(DataRowNo)
                ' Page 8 scales only X; Y is plotted as stored.
                ChartSeries.Points.Item(DataRowNo).XValue = ResValBuf(DataRowNo) / 10
            Else
                ChartSeries.Points.Item(DataRowNo).YValues(0) = PhyValPriBuf(DataRowNo) / 10
                ChartSeries.Points.Item(DataRowNo).XValue = ResValBuf(DataRowNo) / 10
            End If
        Next
        Snd1Chart.Series.Add(ChartSeries)
        Snd1Chart.ResetAutoValues()
    End Sub
    ' =====================| G-type Defign |================================================
    Public Sub CrtNumUpDwn()
        ' Row 0 of the grid holds three captions, and rows 1-16 each hold a row number, an X spin
        ' box and a Y spin box. ResValBuf and PhyValPriBuf are filled from SndTblVal, so SndTblVal
        ' must be loaded first and DrwChart called after. Any exception, such as a stored value
        ' outside a spin box's range, stops the build at that row and is shown in a message box.
        Try
            Dim Row As Integer = 3
            Dim YValT As Double = 0.0#
            TblLytPnl_SndChrt.Controls.Clear()
            NumUpDwnPhyMaxVal = 2000
            NumUpDwnPhyMinVal = -100

            CapTblLbl(0) = New Label
            CapTblLbl(0).Text = CapTblLblStr(0, 0)
            CapTblLbl(0).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(0).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(0), 0, 0)
            CapTblLbl(1) = New Label
            ' Pages outside 0 to 8 leave this caption empty.
            If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or
    _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Or _
    _senderPgNoIdx = 8 Then
                CapTblLbl(1).Text = CapTblLblStr(0, 1)
            ElseIf _senderPgNoIdx = 4 Or _
        _senderPgNoIdx = 5 Or _
        _senderPgNoIdx = 6 Or _
        _senderPgNoIdx = 7 Then
                CapTblLbl(1).Text = CapTblLblStr(1, 1)
            End If

            CapTblLbl(1).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(1).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(1), 1, 0)
            CapTblLbl(2) = New Label
            If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or
    _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Or _
    _senderPgNoIdx = 8 Then
                CapTblLbl(2).Text = CapTblLblStr(0, 2)
            ElseIf _senderPgNoIdx = 4 Or _
                _senderPgNoIdx = 5 Or _
                _senderPgNoIdx = 6 Or _
                _senderPgNoIdx = 7 Then
                CapTblLbl(2).Text = CapTblLblStr(1, 2)
            End If

            CapTblLbl(2).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(2).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(2), 2, 0)

            For DataRowNo As Integer = 0 To 15
                DataLbl(DataRowNo) = New Label
                DataLbl(DataRowNo).Text = String.Format("{0:00}", (DataRowNo + 1))
                DataLbl(DataRowNo).TextAlign = ContentAlignment.MiddleCenter
                DataLbl(DataRowNo).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(DataRowNo), 0, DataRowNo + 1)

                ResValTbl(DataRowNo) = New NumericUpDown

                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                    ResValTbl(DataRowNo).DecimalPlaces = 0
                    ResValTbl(DataRowNo).Increment = 1
                    ResValTbl(DataRowNo).Minimum = 0
                    ' Each row's maximum is one above the previous row's, 65520 for row 0 up to
                    ' 65535 for row 15. This leaves room for ResValTblValChng to push every later
                    ' row one step higher while X stays strictly rising.
                    ResValTbl(DataRowNo).Maximum = 65520 + DataRowNo
                Else
                    ResValTbl(DataRowNo).DecimalPlaces = 1
                    ResValTbl(DataRowNo).Increment = 0.1
                    ResValTbl(DataRowNo).Minimum = 0
                    ' Shown in tenths: stored 125 appears as 12.5. The maximum grows by one per
                    ' row for the same reason as on pages 0-3.
                    ResValTbl(DataRowNo).Maximum = 497 + DataRowNo
                End If
                ResValBuf(DataRowNo) = CDec(SndTblVal(DataRowNo, 0))
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                    ResValTbl(DataRowNo).Value = ResValBuf(DataRowNo)
                Else
                    ResValTbl(DataRowNo).Value = OhmToAmper(ResValBuf(DataRowNo))
                End If
                ' The handler is attached only after Value is set, so filling the grid does not
                ' run ResValTblValChng.
                AddHandler ResValTbl(DataRowNo).ValueChanged, AddressOf ResValTblValChng
                ' Name holds the row index; both handlers read it back with Val to know which row
                ' changed.
                ResValTbl(DataRowNo).Name = DataRowNo.ToString
                ResValTbl(DataRowNo).Enabled = True
                ResValTbl(DataRowNo).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(ResValTbl(DataRowNo), 1, DataRowNo + 1)

                PhyValPriTbl(DataRowNo) = New NumericUpDown

                ' Pages 0-3 and 8 take whole numbers within ±32767. Pages 4-7 take tenths from 0
                ' to 3000, so a negative stored Y there raises and stops the build.
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Or _senderPgNoIdx = 8 Then
                    PhyValPriTbl(DataRowNo).DecimalPlaces = 0
                    PhyValPriTbl(DataRowNo).Increment = 1
                    PhyValPriTbl(DataRowNo).Minimum = -32767
                    PhyValPriTbl(DataRowNo).Maximum = 32767
                Else
                    PhyValPriTbl(DataRowNo).DecimalPlaces = 1
                    PhyValPriTbl(DataRowNo).Increment = 0.1
                    PhyValPriTbl(DataRowNo).Minimum = 0
                    PhyValPriTbl(DataRowNo).Maximum = 3000
                End If
                PhyValPriBuf(DataRowNo) = SndTblVal(DataRowNo, 1)
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Or _senderPgNoIdx = 8 Then
                    PhyValPriTbl(DataRowNo).Value = PhyValPriBuf(DataRowNo)
                Else
                    ' On pages 4-7, stored 250 shows as 25.0 while the buffer keeps 250.
                    PhyValPriTbl(DataRowNo).Value = OhmToAmper(PhyValPriBuf(DataRowNo))
                End If
                AddHandler PhyValPriTbl(DataRowNo).ValueChanged, AddressOf PhyValPriTblValChng
                PhyValPriTbl(DataRowNo).Name = DataRowNo.ToString
                PhyValPriTbl(DataRowNo).Enabled = True
                PhyValPriTbl(DataRowNo).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(DataRowNo), 2, DataRowNo + 1)

                Dim YvalText As String = ""
                ' Secondary value is Y (in tenths on pages 4-7) times 1.8 plus 32; stored 250 on
                ' page 5 gives 25.0 and then 77.0. These labels exist only when the type is not 2,
                ' so PhyValPriTblValChng checks them for Nothing.
                If SndTypIx(_senderPgNoIdx) <> 2 Then
                    PhyValSecLbl(DataRowNo) = New Label
                    YValT = SndTblVal(DataRowNo, 1)
                    If _senderPgNoIdx = 4 Or _senderPgNoIdx = 5 Or _senderPgNoIdx = 6 Or _senderPgNoIdx = 7 Then YValT = OhmToAmper(YValT)
                    YValT = YValT * 1.8 + 32
                    YvalText = CapTblLbl(2).Text
                    ' The Y axis takes its title from the column 2 caption.
                    Me.Snd1Chart.ChartAreas(0).AxisY.Title = YvalText
                    PhyValSecBuf(DataRowNo) = YValT
                    PhyValSecLbl(DataRowNo).Text = String.Format("{0:0.0}", YValT)
                    PhyValSecLbl(DataRowNo).TextAlign = ContentAlignment.MiddleCenter
                    PhyValSecLbl(DataRowNo).Dock = DockStyle.Fill
                Else
                    Me.Snd1Chart.ChartAreas(0).AxisY.Title = "Y-Values (%)"
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the edited X back to stored units (x10 except on pages 0-3). It then walks rows 0
    ''' to 14 and raises any row not above its predecessor to the predecessor plus one step. Setting
    ''' Value raises ValueChanged again, so each pushed row runs this handler and updates its own
    ''' buffer. Example: X = 10, 20, 30 with row 0 set to 25 makes row 1 become 26, and row 2 stays
    ''' 30.
    ''' </summary>
    Public Sub ResValTblValChng(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Is_CapTblCmb_Val_Change = False Then
                Dim tmpm As NumericUpDown = CType(sender, NumericUpDown)
                Dim rowNo As Integer = Val(tmpm.Name)
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                    ResValBuf(rowNo) = ResValTbl(rowNo).Value
                Else
                    ResValBuf(rowNo) = AmperToohm(ResValTbl(rowNo).Value)
                End If
                For DataRowsNo = 0 To 14
                    ' A value pushed past a row's Maximum raises an exception, which the Catch
                    ' shows.
                    If ResValTbl(DataRowsNo).Value >= ResValTbl(DataRowsNo + 1).Value Then
                        If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                            ResValTbl(DataRowsNo + 1).Value = ResValTbl(DataRowsNo).Value + 1
                        Else
                            ResValTbl(DataRowsNo + 1).Value = ResValTbl(DataRowsNo).Value + 0.1
                        End If
                    End If
                Next
                DrwChart()
            End If
            Is_CapTblCmb_Val_Change = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Updates the row's secondary label, if it has one, and stores Y in PhyValPriBuf, x10 on pages
    ''' 4-7 so the buffer stays in stored units, then redraws. Example: 100 on page 0 gives 212.0 in
    ''' the secondary label.
    ''' </summary>
    Public Sub PhyValPriTblValChng(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim tmpDbl As Double
            Dim tmpm As NumericUpDown = CType(sender, NumericUpDown)
            Dim RowNo As Integer = Val(tmpm.Name)
            tmpDbl = tmpm.Value
            tmpDbl = tmpDbl * 1.8 + 32
            If PhyValSecLbl(RowNo) IsNot Nothing Then
                PhyValSecLbl(RowNo).Text = String.Format("{0:0.0}", tmpDbl)
            End If
            If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Or _senderPgNoIdx = 8 Then
                PhyValPriBuf(RowNo) = PhyValPriTbl(RowNo).Value
            Else
                PhyValPriBuf(RowNo) = PhyValPriTbl(RowNo).Value * 10
            End If
            DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether the Y column runs in the direction held in CurveSlope; BufTyp 0 checks
    ''' SndTblVal and 1 checks PhyValPriBuf. Equal neighbours pass, and the first pair going the
    ''' wrong way returns False. CurveSlope 0, or a BufTyp other than 0 or 1, returns False, so
    ''' GetCurveSlope should first run on the same buffer.
    ''' </summary>
    Public Function DeterCurvValid(ByVal BufTyp As Byte) As Boolean
        Try
            Dim Return_Value As Boolean = False
            If BufTyp = 0 Then
                If CurveSlope = 1 Then 'Rise Function
                    For DataRowNo = 0 To 14
                        If SndTblVal(DataRowNo, 1) <= SndTblVal(DataRowNo + 1, 1) Then
                            Return_Value = True
                        Else
                            Return_Value = False
                            Return Return_Value
                        End If
                    Next
                ElseIf CurveSlope = -1 Then 'Fall Function
                    For DataRowNo = 0 To 14
                        If SndTblVal(DataRowNo, 1) >= SndTblVal(DataRowNo + 1, 1) Then
                            Return_Value = True
                        Else
                            Return_Value = False
                            Return Return_Value
                        End If
                    Next
                Else
                    Return_Value = False
                    Return Return_Value
                End If
            ElseIf BufTyp = 1 Then
                If CurveSlope = 1 Then 'Rise Function
                    For DataRowNo = 0 To 14
                        If PhyValPriBuf(DataRowNo) <= PhyValPriBuf(DataRowNo + 1) Then
                            Return_Value = True
                        Else
                            Return_Value = False
                            Return Return_Value
                        End If
                    Next
                ElseIf CurveSlope = -1 Then 'Fall Function
                    For DataRowNo = 0 To 14
                        If PhyValPriBuf(DataRowNo) >= PhyValPriBuf(DataRowNo + 1) Then
                            Return_Value = True
                        Else
                            Return_Value = False
                            Return Return_Value
                        End If
                    Next
                Else
                    Return_Value = False
                    Return Return_Value
                End If
            End If
            Return Return_Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Counts strict rises and falls across the 15 neighbouring Y pairs of the chosen buffer, where
    ''' equal pairs count toward neither. CurveSlope becomes 1 or -1 for the majority and 0 on a
    ''' tie; for example, 10 rises, 3 falls and 2 equal pairs give 1. A buffer scaled x10 compares
    ''' the same, since the scale is uniform.
    ''' </summary>
    Public Sub GetCurveSlope(ByVal BufTyp As Byte)
        Try
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0
            If BufTyp = 0 Then
                For DataRowNo = 0 To 14
                    If SndTblVal(DataRowNo, 1) < SndTblVal(DataRowNo + 1, 1) Then
                        RiseFuncCnt = RiseFuncCnt + 1 'Rise Function
                    ElseIf SndTblVal(DataRowNo, 1) > SndTblVal(DataRowNo + 1, 1) Then
                        FallFuncCnt = FallFuncCnt + 1 'Fall Function
                    End If
                Next
            ElseIf BufTyp = 1 Then
                For DataRowNo = 0 To 14
                    If PhyValPriBuf(DataRowNo) < PhyValPriBuf(DataRowNo + 1) Then
                        RiseFuncCnt = RiseFuncCnt + 1 'Rise Function
                    ElseIf PhyValPriBuf(DataRowNo) > PhyValPriBuf(DataRowNo + 1) Then
                        FallFuncCnt = FallFuncCnt + 1 'Fall Function
                    End If
                Next
            End If
            If RiseFuncCnt > FallFuncCnt Then
                CurveSlope = 1 'Rise Function
            ElseIf RiseFuncCnt < FallFuncCnt Then
                CurveSlope = -1 'Fall Function
            Else
                CurveSlope = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: captions, type table, page copy, slope from the stored values, then grid and
    ''' chart.
    ''' </summary>
    Private Sub SenderChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim tmpResTyp As Integer
            Call ChangeComponentLanguage()
            SndTypIx(0) = 0 'Volt
            SndTypIx(1) = 1 'Temp
            SndTypIx(2) = 2 ' Level
            For DataRowNo = 0 To 15
                ' SndTblVal must be filled before GetCurveSlope(0) and CrtNumUpDwn read it.
                ' CrtNumUpDwn then fills the buffers that DrwChart plots. The Double is converted
                ' to Integer here, so an X up to 65535 on pages 0-3 is kept.
                SndTblVal(DataRowNo, 0) = _senderTable(_senderPgNoIdx, DataRowNo, 0)
                SndTblVal(DataRowNo, 1) = _senderTable(_senderPgNoIdx, DataRowNo, 1)
            Next

            GetCurveSlope(0)
            tmpResTyp = CurveSlope

            CrtNumUpDwn()
            DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads Vdc_to_ohm.xml from the assembly's folder into a DataSet and adds each row of table
    ''' "Data" as key column 0 and value column 1. A missing file or table, or a duplicate key,
    ''' raises inside the Try. Rows added before the failure stay in the dictionary, and the error
    ''' is shown.
    ''' </summary>
    Private Sub LoadVdcToOhmXmlDict()
        Try
            Dim XMLFileName As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\Vdc_to_ohm.xml"

            Dim ds As New DataSet()
            Dim dt As New DataTable()
            ' now read the xml into the dataset
            ds.ReadXml(XMLFileName)
            dt = ds.Tables("Data")

            For Each row As DataRow In dt.Rows
                Vdc_To_Ohm.Add(row(0), row(1))
            Next

        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadVdcToOhmXmlDict" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Works like LoadVdcToOhmXmlDict, reading mA_to_ohm.xml into mA_To_Ohm.
    ''' </summary>
    Private Sub LoadmAToOhmXmlDict()
        Try
            Dim conf As New ConfigStrctr
            Dim XMLFileName As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\mA_to_ohm.xml"

            Dim ds As New DataSet()
            Dim dt As New DataTable()
            ' now read the xml into the dataset
            ds.ReadXml(XMLFileName)
            dt = ds.Tables("Data")

            For Each row As DataRow In dt.Rows
                mA_To_Ohm.Add(row(0), row(1))
            Next

        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadmAToOhmXmlDict" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without writing back; edits live only in the buffers and controls, so _senderTable
    ''' keeps the loaded page.
    ''' </summary>
    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes CurveSlope from the edited Y buffer, then writes the grid into the current page,
    ''' undoing the display scaling. Pages 0-3 are written as shown, page 8 writes X*10, and pages
    ''' 4-7 write both values *10, so 12.5 becomes 125. On an exception the form stays open with the
    ''' page partly written.
    ''' </summary>
    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Try
            GetCurveSlope(1)
            For DataRowsNo = 0 To 15
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                    _senderTable(_senderPgNoIdx, DataRowsNo, 0) = ResValTbl(DataRowsNo).Value
                    _senderTable(_senderPgNoIdx, DataRowsNo, 1) = PhyValPriTbl(DataRowsNo).Value
                ElseIf _senderPgNoIdx = 8 Then
                    _senderTable(_senderPgNoIdx, DataRowsNo, 0) = ResValTbl(DataRowsNo).Value * 10
                    _senderTable(_senderPgNoIdx, DataRowsNo, 1) = PhyValPriTbl(DataRowsNo).Value
                Else
                    _senderTable(_senderPgNoIdx, DataRowsNo, 0) = ResValTbl(DataRowsNo).Value * 10
                    _senderTable(_senderPgNoIdx, DataRowsNo, 1) = PhyValPriTbl(DataRowsNo).Value * 10
                End If


            Next
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the grid into two 16-entry arrays and opens AddNewCurveFrm modally with the page,
    ''' its SndTypIx type and those arrays; Using disposes the dialog on return. X is passed in
    ''' stored units (x10 except on pages 0-3), while Y is always x10 of the box value, so a Y of 45
    ''' on page 2 is passed as 450.
    ''' </summary>
    Private Sub Btn_SndChrt_SaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SndChrt_SaveAs.Click
        Dim SndTyp As Integer
        Try
            SndTyp = SndTypIx(_senderPgNoIdx)
            Dim restS(15) As Decimal
            Dim phyS(15) As Decimal
            For DataRowProp = 0 To 15
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Or _senderPgNoIdx = 2 Or _senderPgNoIdx = 3 Then
                    restS(DataRowProp) = ResValTbl(DataRowProp).Value
                    phyS(DataRowProp) = PhyValPriTbl(DataRowProp).Value * 10
                Else
                    restS(DataRowProp) = AmperToohm(ResValTbl(DataRowProp).Value)
                    phyS(DataRowProp) = PhyValPriTbl(DataRowProp).Value * 10
                End If
            Next
            Using AddNewCurveFrm_Instl As New AddNewCurveFrm(_senderPgNoIdx, SndTyp, restS, phyS)
                AddNewCurveFrm_Instl.ShowDialog()
            End Using
        Catch ex As Exception
            Dim prgErroMsg As Boolean = False
            MessageBox.Show("SenderChart/Btn_SndChrt_SaveAs_Click()-->" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form and button texts from languageDict. A missing key ends the method at that line
    ''' with no message, leaving the later texts unchanged.
    ''' </summary>
    Private Sub ChangeComponentLanguage()


        Try
            'Application Name
            Me.Text = languageDict.Item("SenderChart")

            ' Button Text 
            Btn_Snd1Chrt_OK.Text = languageDict.Item("OK")
            Btn_Snd1Chrt_Cancel.Text = languageDict.Item("Cancel")
            Btn_SndChrt_SaveAs.Text = languageDict.Item("SaveAs")
        Catch ex As Exception
            If False Then MessageBox.Show("SenderChart/ChangeComponentLanguage() -->" + vbCrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a box value to stored units: 12.5 becomes 125.
    ''' </summary>
    Private Function AmperToohm(ByVal Amp As Decimal) As Decimal
        Dim tmp As Decimal
        tmp = Amp * 10
        Return tmp
    End Function

    ''' <summary>
    ''' Converts a stored value back to the tenths shown in the boxes: 125 becomes 12.5.
    ''' </summary>
    Private Function OhmToAmper(ByVal ohm As Decimal) As Decimal
        Dim tmp As Decimal
        tmp = ohm / 10
        Return tmp
    End Function


End Class
End Namespace
