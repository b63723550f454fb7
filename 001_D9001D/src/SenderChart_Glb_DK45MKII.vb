' Edits one sender's 16-point characteristic curve in a dialog. On load, the row of the shared
' sender table picked by the page index is copied into a working table, a grid of numeric inputs
' is built from it, and the chart is drawn. Each edit updates the matching buffer and redraws the
' chart, and the X column is kept strictly increasing. OK writes the inputs back into the shared
' table, while Save As passes copies of the values to a separate curve dialog. The page index and
' sender table must be set before the form loads, because loading reads both.
Imports System.IO

Namespace D9001D
Public Class SenderChart_Glb_DK45MKII
    ''' <summary>
    ''' Running maximum of the Y values seen by DrwChart; it is never reset here, so it only grows
    ''' across redraws.
    ''' </summary>
    Public MaxVal As Double = 0
    Public SndTypIx(7) As Integer
    Public SndOutTyp(7) As Integer
    ''' <summary>
    ''' Working copy of the current page: 16 rows, where column 0 is the raw X value and column 1 is
    ''' the Y value as stored in the sender table.
    ''' </summary>
    Public SndTblVal(15, 1) As Short
    ''' <summary>
    ''' Raw X per row, in the same units as SndTblVal column 0 even when the inputs show the value
    ''' divided by 10.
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
    Private RiseFuncCnt As Integer
    Private FallFuncCnt As Integer
    Private CurveSlope As Integer
    Private NumUpDwnPhyMaxVal As Decimal = 2000
    Private NumUpDwnPhyMinVal As Decimal = -100
    Private CapTblLblStr(,) As String = {{"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"}, _
                                        {"Data No", "X-Values (mA)", "Y-Values (Bar)", "Y-Values (Psi)"}, _
                                        {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"}, _
                                        {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"}, _
                                        {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}
    Private _senderPgNoIdx As Integer
    ''' <summary>
    ''' Must be set before Load, since it selects which page of the sender table is copied in and
    ''' written back.
    ''' </summary>
    Public Property getSenderPgIdx() As Integer
        Get
            Return _senderPgNoIdx
        End Get
        Set(ByVal value As Integer)
            _senderPgNoIdx = value
        End Set
    End Property
    ''' <summary>
    ''' Eight pages of 16 points, each holding (raw X, Y).
    ''' </summary>
    Private _senderTable(7, 15, 1) As Short
    Public Property getSetSenderTable() As Short(,,)
        Get
            Return _senderTable
        End Get
        Set(ByVal value As Short(,,))
            _senderTable = value
        End Set
    End Property
    ''' <summary>
    ''' One-shot suppression: while True, the next X-change event skips its work, and the handler
    ''' then clears the flag.
    ''' </summary>
    Private Is_CapTblCmb_Val_Change As Boolean = False

    Public mA_To_Ohm As New Dictionary(Of Decimal, Decimal)
    Public Vdc_To_Ohm As New Dictionary(Of Decimal, Decimal)

    ''' <summary>
    ''' Reuses the chart's first series and overwrites its first 16 points in place, so that series
    ''' must already hold at least 16 points or the indexing throws. The series is removed and
    ''' re-added so the chart picks up the new values, and ResetAutoValues recomputes the axis
    ''' ranges.
    ''' </summary>
    Public Sub DrwChart()
        Dim SerieExist As New DataVisualization.Charting.Series
        SerieExist = Snd1Chart.Series(0)
        Snd1Chart.Series.Clear()
        For DrwChrtCue As Integer = 0 To 15 Step 1
            If (PhyValPriBuf(DrwChrtCue) > MaxVal) Then
                MaxVal = PhyValPriBuf(DrwChrtCue)
            End If
            SerieExist.Points(DrwChrtCue).YValues(0) = PhyValPriBuf(DrwChrtCue)
            SerieExist.Points(DrwChrtCue).XValue = ResValBuf(DrwChrtCue)
        Next
        Snd1Chart.Series.Add(SerieExist)
        Snd1Chart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from SndTblVal, so the working table must be filled first. Pages 0 and 1
    ''' use whole-number inputs with Ohm/°C captions; other pages use one decimal place and Bar/mA
    ''' captions.
    ''' </summary>
    Public Sub CrtNumUpDwn()
        Try
            Dim CapTblInLen As Integer = 3
            Dim ResValInc As Double = 0
            ' Clearing first lets a repeated call rebuild the grid instead of stacking controls.
            TblLytPnl_SndChrt.Controls.Clear()
            NumUpDwnPhyMaxVal = 2000
            NumUpDwnPhyMinVal = -100

            CapTblLbl(0) = New Label
            CapTblLbl(0).Text = CapTblLblStr(0, 0)
            CapTblLbl(0).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(0).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(0), 0, 0)
            CapTblLbl(1) = New Label
            If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                CapTblLbl(1).Text = CapTblLblStr(0, 1)
            Else
                CapTblLbl(1).Text = CapTblLblStr(1, 1)
            End If

            CapTblLbl(1).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(1).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(1), 1, 0)

            CapTblLbl(2) = New Label
            If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                CapTblLbl(2).Text = CapTblLblStr(0, 2)
            Else
                CapTblLbl(2).Text = CapTblLblStr(1, 2)
            End If
            CapTblLbl(2).TextAlign = ContentAlignment.MiddleCenter
            CapTblLbl(2).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(2), 2, 0)

            For NoPrStdCueCrTbl As Integer = 0 To 15 Step 1
                DataLbl(NoPrStdCueCrTbl) = New Label
                ' Row numbers are shown 1-based and two digits wide, for example "01" to "16".
                DataLbl(NoPrStdCueCrTbl).Text = String.Format("{0:00}", NoPrStdCueCrTbl + 1)
                DataLbl(NoPrStdCueCrTbl).TextAlign = ContentAlignment.MiddleCenter
                DataLbl(NoPrStdCueCrTbl).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(NoPrStdCueCrTbl), 0, NoPrStdCueCrTbl + 1)

                ResValTbl(NoPrStdCueCrTbl) = New NumericUpDown
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                    ResValTbl(NoPrStdCueCrTbl).DecimalPlaces = 0
                    ResValTbl(NoPrStdCueCrTbl).Increment = 1
                Else
                    ResValTbl(NoPrStdCueCrTbl).DecimalPlaces = 1
                    ResValTbl(NoPrStdCueCrTbl).Increment = 0.1
                End If

                ResValTbl(NoPrStdCueCrTbl).Minimum = 0
                ' Each row's ceiling is one higher than the row above, from 65520 for row 0 to
                ' 65535 for row 15, so the increasing-order cascade in ResValTblValChng can still
                ' fit under the ceiling at the bottom rows.
                ResValTbl(NoPrStdCueCrTbl).Maximum = 65520 + NoPrStdCueCrTbl
                ResValBuf(NoPrStdCueCrTbl) = SndTblVal(NoPrStdCueCrTbl, 0)
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                    ' A stored value below 0 or above the ceiling makes this assignment throw,
                    ' which aborts the rest of the grid and shows the message.
                    ResValTbl(NoPrStdCueCrTbl).Value = ResValBuf(NoPrStdCueCrTbl)
                Else
                    ' Pages other than 0 and 1 display the raw value divided by 10, so raw 125
                    ' appears as 12.5.
                    ResValTbl(NoPrStdCueCrTbl).Value = OhmToAmper(ResValBuf(NoPrStdCueCrTbl))
                End If

                ' The handler is attached only after the initial Value is set, so building the
                ' grid does not fire edits, cascades or redraws.
                AddHandler ResValTbl(NoPrStdCueCrTbl).ValueChanged, AddressOf ResValTblValChng
                ' The row index is kept in Name so the shared handlers can recover the row with
                ' Val(Name).
                ResValTbl(NoPrStdCueCrTbl).Name = NoPrStdCueCrTbl.ToString
                ResValTbl(NoPrStdCueCrTbl).Enabled = True
                ResValTbl(NoPrStdCueCrTbl).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(ResValTbl(NoPrStdCueCrTbl), 1, NoPrStdCueCrTbl + 1)

                PhyValPriTbl(NoPrStdCueCrTbl) = New NumericUpDown
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                    PhyValPriTbl(NoPrStdCueCrTbl).DecimalPlaces = 0
                    PhyValPriTbl(NoPrStdCueCrTbl).Increment = 1
                Else
                    PhyValPriTbl(NoPrStdCueCrTbl).DecimalPlaces = 1
                    PhyValPriTbl(NoPrStdCueCrTbl).Increment = 0.1
                End If
                PhyValPriTbl(NoPrStdCueCrTbl).Minimum = -5000
                PhyValPriTbl(NoPrStdCueCrTbl).Maximum = 65535
                PhyValPriBuf(NoPrStdCueCrTbl) = SndTblVal(NoPrStdCueCrTbl, 1)
                PhyValPriTbl(NoPrStdCueCrTbl).Value = PhyValPriBuf(NoPrStdCueCrTbl)
                AddHandler PhyValPriTbl(NoPrStdCueCrTbl).ValueChanged, AddressOf PhyValPriTblValChng
                PhyValPriTbl(NoPrStdCueCrTbl).Name = NoPrStdCueCrTbl.ToString
                PhyValPriTbl(NoPrStdCueCrTbl).Enabled = True
                PhyValPriTbl(NoPrStdCueCrTbl).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(NoPrStdCueCrTbl), 2, NoPrStdCueCrTbl + 1)

                Dim yAxisText As String = ""
                ' SndTypIx only has entries 0 to 2 set in Load, so other pages read the default 0
                ' and take this branch.
                If SndTypIx(_senderPgNoIdx) <> 2 Then
                    PhyValSecLbl(NoPrStdCueCrTbl) = New Label
                    Dim PhyValSecInc As Double = SndTblVal(NoPrStdCueCrTbl, 1)
                    ' Celsius to Fahrenheit: a Y of 100 gives 212.0.
                    PhyValSecInc = PhyValSecInc * 1.8 + 32
                    yAxisText = "Y-Values (°C)"
                    Snd1Chart.ChartAreas(0).AxisY.Title = yAxisText
                    PhyValSecBuf(NoPrStdCueCrTbl) = PhyValSecInc
                    PhyValSecLbl(NoPrStdCueCrTbl).Text = String.Format("{0:0.0}", PhyValSecInc)
                    PhyValSecLbl(NoPrStdCueCrTbl).TextAlign = ContentAlignment.MiddleCenter
                    PhyValSecLbl(NoPrStdCueCrTbl).Dock = DockStyle.Fill
                Else
                    Snd1Chart.ChartAreas(0).AxisY.Title = "Y-Values (%)"
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the edited row's buffer, then walks rows 0 to 14 and lifts any row that is not above
    ''' its predecessor to predecessor plus one step. Each lift fires this handler again for that
    ''' row, so the buffer of every moved row is updated by its own nested call. Example: rows 10,
    ''' 20, 30 with row 0 set to 25 gives row 1 = 26, and row 2 stays 30. A lift past a row's
    ''' ceiling throws, and the message is shown.
    ''' </summary>
    Public Sub ResValTblValChng(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Is_CapTblCmb_Val_Change = False Then
                Dim NumUpDown As NumericUpDown = CType(sender, NumericUpDown)
                Dim NumUpDownIx As Integer = Val(NumUpDown.Name)

                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                    ResValBuf(NumUpDownIx) = ResValTbl(NumUpDownIx).Value
                Else
                    ' The input shows raw/10 on these pages, so multiplying by 10 keeps ResValBuf
                    ' in raw units: 12.5 becomes 125.
                    ResValBuf(NumUpDownIx) = AmperToohm(ResValTbl(NumUpDownIx).Value)
                End If

                For idx As Integer = 0 To 14 Step 1
                    If ResValTbl(idx).Value >= ResValTbl(idx + 1).Value Then
                        If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                            ResValTbl(idx + 1).Value = ResValTbl(idx).Value + 1
                        Else
                            ResValTbl(idx + 1).Value = CType(ResValTbl(idx).Value, Double) + 0.1
                        End If
                    End If
                Next

                DrwChart()
            End If
            ' Cleared even when the event was skipped, so a suppression covers exactly one event.
            Is_CapTblCmb_Val_Change = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the Fahrenheit label for the row, if that label was created, and stores the new
    ''' primary Y before redrawing.
    ''' </summary>
    Public Sub PhyValPriTblValChng(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim NumUpDown As NumericUpDown = CType(sender, NumericUpDown)
            Dim NumUpDownIx As Integer = Val(NumUpDown.Name)

            Dim PhyValSecInc As Double = CType(NumUpDown.Value, Double)
            PhyValSecInc = PhyValSecInc * 1.8 + 32
            If PhyValSecLbl(NumUpDownIx) IsNot Nothing Then PhyValSecLbl(NumUpDownIx).Text = String.Format("{0:0.0}", PhyValSecInc)
            PhyValPriBuf(NumUpDownIx) = PhyValPriTbl(NumUpDownIx).Value
            DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the CurveSlope left by the last GetCurveSlope call, so that call should run first on
    ''' the same source. BufTyp 0 checks the loaded table, 1 checks the edited buffer, and any other
    ''' value returns False. Equal neighbours pass in either direction: 0, 5, 5, 10 is valid when
    ''' rising. A slope of 0 always returns False.
    ''' </summary>
    Public Function DeterCurvValid(ByVal BufTyp As Byte) As Boolean
        Try
            Dim RetrnCnfg As Boolean = False
            If BufTyp = 0 Then
                If CurveSlope = 1 Then  'rising function
                    For IxTstTbl As Integer = 0 To 14 Step 1
                        If SndTblVal(IxTstTbl, 1) <= SndTblVal(IxTstTbl + 1, 1) Then
                            RetrnCnfg = True
                        Else
                            RetrnCnfg = False
                            Return RetrnCnfg
                        End If
                    Next
                ElseIf CurveSlope = -1 Then  'falling function
                    For IxTstTbl As Integer = 0 To 14 Step 1
                        If SndTblVal(IxTstTbl, 1) >= SndTblVal(IxTstTbl + 1, 1) Then
                            RetrnCnfg = True
                        Else
                            RetrnCnfg = False
                            Return RetrnCnfg
                        End If
                    Next
                Else
                    RetrnCnfg = False
                    Return RetrnCnfg
                End If
            ElseIf BufTyp = 1 Then
                If CurveSlope = 1 Then  'rising function
                    For IxTstTbl As Integer = 0 To 14 Step 1
                        If PhyValPriBuf(IxTstTbl) <= PhyValPriBuf(IxTstTbl + 1) Then
                            RetrnCnfg = True
                        Else
                            RetrnCnfg = False
                            Return RetrnCnfg
                        End If
                    Next
                ElseIf CurveSlope = -1 Then  'falling function
                    For IxTstTbl As Integer = 0 To 14 Step 1
                        If PhyValPriBuf(IxTstTbl) >= PhyValPriBuf(IxTstTbl + 1) Then
                            RetrnCnfg = True
                        Else
                            RetrnCnfg = False
                            Return RetrnCnfg
                        End If
                    Next
                Else
                    RetrnCnfg = False
                    Return RetrnCnfg
                End If
            End If
            Return RetrnCnfg
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function 'DeterCurvValid

    ''' <summary>
    ''' Counts rising and falling neighbour pairs over the 15 pairs, ignoring equal pairs, and the
    ''' majority decides: 11 rises and 4 falls give 1. A tie, including an entirely flat curve,
    ''' gives 0.
    ''' </summary>
    Public Sub GetCurveSlope(ByVal BufTyp As Byte)
        Try
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0
            If BufTyp = 0 Then
                For ChkSlop As Integer = 0 To 14 Step 1
                    If SndTblVal(ChkSlop, 1) < SndTblVal(ChkSlop + 1, 1) Then
                        RiseFuncCnt += 1
                    ElseIf SndTblVal(ChkSlop, 1) > SndTblVal(ChkSlop + 1, 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            ElseIf BufTyp = 1 Then
                For ChkSlop As Integer = 0 To 14 Step 1
                    If PhyValPriBuf(ChkSlop) < PhyValPriBuf(ChkSlop + 1) Then
                        RiseFuncCnt += 1
                    ElseIf PhyValPriBuf(ChkSlop) > PhyValPriBuf(ChkSlop + 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            End If
            If RiseFuncCnt > FallFuncCnt Then
                CurveSlope = 1
            ElseIf RiseFuncCnt < FallFuncCnt Then
                CurveSlope = -1
            Else
                CurveSlope = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub 'GetCurveSlope

    ''' <summary>
    ''' Order matters: the working table must be copied before CrtNumUpDwn reads it, and the grid
    ''' fills the buffers that DrwChart plots. Any exception here is swallowed without a message,
    ''' which can leave the form partly built.
    ''' </summary>
    Private Sub SenderChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ChangeComponentLanguage()

            SndTypIx(0) = 0
            SndTypIx(1) = 1
            SndTypIx(2) = 2
            For idxsndlist As Integer = 0 To 15 Step 1
                ' A page index outside 0 to 7 throws here and is silently swallowed.
                SndTblVal(idxsndlist, 0) = _senderTable(_senderPgNoIdx, idxsndlist, 0)
                SndTblVal(idxsndlist, 1) = _senderTable(_senderPgNoIdx, idxsndlist, 1)
            Next

            GetCurveSlope(0)
            ' Only a local copy of the slope; the value is not used afterwards.
            Dim dummy As Integer = CurveSlope
            CrtNumUpDwn()
            DrwChart()
        Catch ex As Exception
            If False Then
                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads Vdc_to_ohm.xml from the executable's folder and adds each row of table "Data" as
    ''' column 0 to column 1. A duplicate key or a repeated call makes Add throw, which stops
    ''' loading at that row and shows an error.
    ''' </summary>
    Private Sub LoadVdcToOhmXmlDict()
        Try
            Dim xmlLstStr As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\Vdc_to_ohm.xml"
            Dim DSMain As New DataSet()
            Dim DTMain As New DataTable()

            DSMain.ReadXml(xmlLstStr)
            DTMain = DSMain.Tables("Data")

            For Each DTRow As DataRow In DTMain.Rows
                Vdc_To_Ohm.Add(DTRow.Item(0), DTRow.Item(1))
            Next
        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadVdcToOhmXmlDict" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading scheme as LoadVdcToOhmXmlDict, but from mA_to_ohm.xml into mA_To_Ohm.
    ''' </summary>
    Private Sub LoadmAToOhmXmlDict()
        Try
            Dim ConfigLstLoc As New ConfigStrctr

            Dim xmlLstStr As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\mA_to_ohm.xml"
            Dim DSMain As New DataSet()
            Dim DTMain As New DataTable()

            DSMain.ReadXml(xmlLstStr)
            DTMain = DSMain.Tables("Data")

            For Each DTRow As DataRow In DTMain.Rows
                mA_To_Ohm.Add(DTRow.Item(0), DTRow.Item(1))
            Next
        Catch ex As Exception
            MessageBox.Show("MainFrmm/LoadmAToOhmXmlDict" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies every row back into the selected page of the shared table, and the form closes only
    ''' if all rows succeed. Values are converted to Short, so an input outside -32768 to 32767
    ''' throws; the message is shown and the form stays open with the earlier rows already written.
    ''' </summary>
    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Try
            GetCurveSlope(1)
            For idx As Integer = 0 To 15 Step 1
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                    _senderTable(_senderPgNoIdx, idx, 0) = ResValTbl(idx).Value
                Else
                    ' Multiplying by 10 reverses the display scaling: 12.5 is stored as 125.
                    _senderTable(_senderPgNoIdx, idx, 0) = ResValTbl(idx).Value * 10 'convert to 16bit resistance value
                End If
                _senderTable(_senderPgNoIdx, idx, 1) = PhyValPriTbl(idx).Value
            Next

            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Builds copies of the curve for the new-curve dialog: X in raw units and Y multiplied by 10,
    ''' so a Y of 12.3 is passed as 123. Errors are swallowed without a message.
    ''' </summary>
    Private Sub Btn_SndChrt_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SndChrt_SaveAs.Click
        Try
            Dim SndTypLoc As Integer = SndTypIx(_senderPgNoIdx)
            Dim OhmArr(15) As Decimal
            Dim PhyValArr(15) As Decimal
            For i As Integer = 0 To 15 Step 1
                If _senderPgNoIdx = 0 Or _senderPgNoIdx = 1 Then
                    OhmArr(i) = ResValTbl(i).Value
                    PhyValArr(i) = PhyValPriTbl(i).Value * 10
                Else
                    OhmArr(i) = AmperToohm(ResValTbl(i).Value)
                    PhyValArr(i) = PhyValPriTbl(i).Value * 10
                End If
            Next
            Dim AddNewCurve As New AddNewCurveFrm(_senderPgNoIdx, SndTypLoc, OhmArr, PhyValArr)
            AddNewCurve.ShowDialog()

        Catch ex As Exception
            If False Then
                MessageBox.Show("SenderChart/Btn_SndChrt_SaveAs_Click()-->" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A failed caption lookup stops the remaining captions and is not reported.
    ''' </summary>
    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = languageDict("SenderChart")
            Btn_Snd1Chrt_OK.Text = languageDict("OK")
            Btn_Snd1Chrt_Cancel.Text = languageDict("Cancel")
            Btn_SndChrt_SaveAs.Text = languageDict("SaveAs")
        Catch ex As Exception
            If False Then
                MessageBox.Show("SenderChart/ChangeComponentLanguage() -->" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Display value to raw: 4.5 becomes 45.
    ''' </summary>
    Private Function AmperToohm(ByVal Amp As Decimal) As Decimal
        Dim OhmRetrn As Decimal
        OhmRetrn = Amp * 10
        Return OhmRetrn
    End Function

    ''' <summary>
    ''' Raw to display value: 45 becomes 4.5, the inverse of AmperToohm.
    ''' </summary>
    Private Function OhmToAmper(ByVal ohm As Decimal) As Decimal
        Dim AmpRetrn As Decimal
        AmpRetrn = ohm / 10
        Return AmpRetrn
    End Function

End Class
End Namespace
