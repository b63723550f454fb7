Namespace D9001D
Public Class SenderChart_Glb_D700

    Public MaxVal As Double = 0                                 'maximum value of array for comparing & drawing of chart
    Public SndTypIx(7) As Integer                           'index information taken from selection of sender combobox at main form
    Public SndOutTyp(7) As Integer                              'see SndOutTyp of main form
    ''' <summary>
    ''' Index (row, 0) is the X value and (row, 1) is Y in tenths.
    ''' </summary>
    Public SndTblVal(15, 1) As Short                            'array to receive sender curve table

    Dim ResValBuf(15) As UInt16                             'array as buffer to be sent to unit for value without fraction.
    Dim PhyValPriBuf(15) As Double                          'This is the primary unit (according to local language) and with fraction.
    Dim PhyValSecBuf(15) As Double                          'Conditional. e.g. English language and sender with Pressure(Bar)
    'If this sender curve is set then secondary unit would be added
    ' in the same loop execution.

    Dim ResValTbl(15) As NumericUpDown                      'Numeric up down for storage of values to be sent to unit
    Dim PhyValPriTbl(15) As NumericUpDown                   'Numeric up down for storage of values according to unit selection
    Dim PhyValSecLbl(15) As Label                           'Display a secondary unit without affecting the sending values (ResVlTbl())
    Dim DataLbl(15) As Label                                'Information of which number of points of data
    Dim CapTblLbl(3) As Label                               'Caption for Table
    Dim RiseFuncCnt As Integer
    Dim FallFuncCnt As Integer
    Dim CurveSlope As Integer
    Dim NumUpDwnPhyMaxVal As Decimal = 2000                 'Maximum for Physical value
    Dim NumUpDwnPhyMinVal As Decimal = -100                 'Minimum for Physical value
    ''' <summary>
    ''' Rows are selected by SndTypIx and columns match the table columns.
    ''' </summary>
    Dim CapTblLblStr(,) As String = {{"Data No", "X-Values (Ohm)", "Y-Values (Bar)", "Y-Values (Psi)"},
                                     {"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"},
                                     {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"},
                                     {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"},
                                     {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}     'Table caption store temp.
    Dim CapTblLblStr_mA(,) As String = {{"Data No", "X-Values (mA)", "Y-Values (Bar)", "Y-Values (Psi)"},
                                        {"Data No", "X-Values (mA)", "Y-Values (°C)", "Y-Values (°F)"},
                                        {"Data No", "X-Values (mA)", "Y-Values (%)", "Y-Values (Psi)"}}    'Table caption for mA sensor store temp.
    Dim CapTblLblStr_V(,) As String = {{"Data No", "X-Values (V)", "Y-Values (Bar)", "Y-Values (Psi)"},
                                       {"Data No", "X-Values (V)", "Y-Values (°C)", "Y-Values (°F)"},
                                       {"Data No", "X-Values (V)", "Y-Values (%)", "Y-Values (Psi)"}}      'Table caption for Voltage sensor store temp.

    '-----------------------------------------------------------------------------
    ' property holds the data
    '-----------------------------------------------------------------------------
    Dim _senderPgNoIdx As Integer
    ''' <summary>
    ''' Indexed as (page 0 to 7, row 0 to 15, column 0 = X, 1 = Y in tenths).
    ''' </summary>
    Dim _senderTable(7, 15, 1) As Short
    Dim _sndTypeIdx As Integer = 0


    ''' <summary>
    ''' Selects the page edited in _senderTable and SndTypIx; it must be set before the form loads.
    ''' </summary>
    Public Property getSenderPgIdx() As Integer
        Get
            Return _senderPgNoIdx
        End Get
        Set(ByVal value As Integer)
            _senderPgNoIdx = value
        End Set
    End Property
    Public Property getSetSenderTable() As Short(,,)
        Get
            Return _senderTable
        End Get
        Set(ByVal value As Short(,,))
            _senderTable = value
        End Set
    End Property
    Public Property getSenderTypeIdx() As Integer
        Get
            Return _sndTypeIdx
        End Get
        Set(ByVal value As Integer)
            _sndTypeIdx = value
        End Set
    End Property


    Public Sub DrwChart()
        Dim Idx As Integer
        Dim Sr1 As New DataVisualization.Charting.Series
        ' The designer series already holds exactly 16 points. They are updated in place, so
        ' Points(Idx) depends on that count.
        Sr1 = Snd1Chart.Series.Item(0)
        Snd1Chart.Series.Clear()
        For Idx = 0 To 15
            ' MaxVal only grows; it keeps the highest primary value seen since the form was
            ' created and stays 0 for all-negative curves.
            If PhyValPriBuf(Idx) > MaxVal Then MaxVal = PhyValPriBuf(Idx)
            Sr1.Points(Idx).YValues(0) = PhyValPriBuf(Idx)
            Sr1.Points(Idx).XValue = CType(ResValBuf(Idx), Double)
        Next
        Snd1Chart.Series.Add(Sr1)
        ' The series is removed and re-added, then auto values are reset, so the axes rescale to
        ' the new points.
        Snd1Chart.ResetAutoValues()
    End Sub
    '-----------------------------------------------------------------------------
    ' This subroutine creates controls(labels and numeric updown).
    ' All the values are initialized and will be changed in respective 
    ' subroutine.
    ' As a default, ChartType is set to line chart
    ' At different chart type, the choice of primary unit is different,
    ' e.g. for reference chart only English(Degree Fahrenheit) is chosen.
    '-----------------------------------------------------------------------------
    Public Sub CrtNumUpDwn()
        Dim Idx As Integer
        Dim CapTblY2Idx As Integer
        Dim PhyValCal As Double
        Dim StrSrcY2Axis As String

        Try
            CapTblY2Idx = 3
            PhyValCal = 0
            ' Clearing first keeps repeated calls from stacking a second set of controls.
            TblLytPnl_SndChrt.Controls.Clear()
            ' Bounds are reset on each call, before any control takes them.
            NumUpDwnPhyMaxVal = 2000                             'Maximum for Physical value
            NumUpDwnPhyMinVal = -100                               'Minimum for Physical value
            '-----------------------------------------------------------------------------
            ' Create the caption
            '-----------------------------------------------------------------------------
            For Idx = 0 To CapTblY2Idx
                CapTblLbl(Idx) = New Label
                If _sndTypeIdx = 0 Then
                    ' _sndTypeIdx picks the caption table and SndTypIx of the page picks its row.
                    ' The ohm table has rows 0 to 4, and the mA and V tables only rows 0 to 2. For
                    ' any other _sndTypeIdx the caption stays empty.
                    CapTblLbl(Idx).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), Idx)
                ElseIf _sndTypeIdx = 1 Then
                    CapTblLbl(Idx).Text = CapTblLblStr_mA(SndTypIx(_senderPgNoIdx), Idx)
                ElseIf _sndTypeIdx = 2 Then
                    CapTblLbl(Idx).Text = CapTblLblStr_V(SndTypIx(_senderPgNoIdx), Idx)
                End If
                CapTblLbl(Idx).TextAlign = ContentAlignment.MiddleCenter '4
                CapTblLbl(Idx).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(CapTblLbl(Idx), Idx, 0)
            Next
            '-----------------------------------------------------------------------------
            ' Create the numerous updown and label according to selected language
            '-----------------------------------------------------------------------------
            For Idx = 0 To 15
                ' Number of elements
                DataLbl(Idx) = New Label
                DataLbl(Idx).Text = String.Format("{0:00}", Idx + 1)
                DataLbl(Idx).TextAlign = ContentAlignment.MiddleCenter '4
                DataLbl(Idx).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(Idx), 0, (Idx + 1))
                'end number of elemenet
                ' Resistance value in Ohm
                ResValTbl(Idx) = New NumericUpDown
                ResValTbl(Idx).DecimalPlaces = 0
                ResValTbl(Idx).Increment = CDec(1)
                ResValTbl(Idx).Minimum = CDec(0)
                ' Each row's ceiling is one above the previous row's, so pushing row i+1 to row i
                ' + 1 never exceeds its Maximum. Row 0 tops out at 32752 and row 15 at 32767, the
                ' Short limit of the table that OK writes back.
                ResValTbl(Idx).Maximum = CDec(System.Int16.MaxValue - 15 + Idx)
                ResValBuf(Idx) = CType(SndTblVal(Idx, 0), UInt16)
                ' Value is set before AddHandler so that filling the table does not fire
                ' ResValTblValChng.
                ResValTbl(Idx).Value = CType(ResValBuf(Idx), Integer)
                AddHandler ResValTbl(Idx).ValueChanged, AddressOf Me.ResValTblValChng
                ResValTbl(Idx).Name = Idx.ToString
                ResValTbl(Idx).Enabled = True
                ResValTbl(Idx).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(ResValTbl(Idx), 1, (Idx + 1))
                'end resistance value

                ' Create 1st unit
                PhyValPriTbl(Idx) = New NumericUpDown
                PhyValPriTbl(Idx).DecimalPlaces = 1
                PhyValPriTbl(Idx).Increment = CDec(0.1)
                PhyValPriTbl(Idx).Minimum = NumUpDwnPhyMinVal
                PhyValPriTbl(Idx).Maximum = NumUpDwnPhyMaxVal
                ' The table stores Y in tenths. Example: 1234 is shown as 123.4.
                PhyValPriBuf(Idx) = SndTblVal(Idx, 1) / 10
                ' Minimum and Maximum must be set before Value. A stored value outside -100 to
                ' 2000 raises an exception, caught below, and the rows after it are not created.
                PhyValPriTbl(Idx).Value = CDec(PhyValPriBuf(Idx))
                AddHandler PhyValPriTbl(Idx).ValueChanged, AddressOf Me.PhyValPriTblValChng
                PhyValPriTbl(Idx).Name = Idx.ToString
                PhyValPriTbl(Idx).Enabled = True
                PhyValPriTbl(Idx).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(Idx), 2, (Idx + 1))
                'end 1st unit

                ' Create 2nd unit
                StrSrcY2Axis = ""
                ' The percent curve gets no second-unit label, so PhyValSecLbl stays Nothing for
                ' it, which the check in PhyValPriTblValChng relies on.
                If Not SndTypIx(_senderPgNoIdx) = 2 Then    ' three percent curve has only one unit
                    PhyValSecLbl(Idx) = New Label
                    PhyValCal = SndTblVal(Idx, 1) / 10
                    ' The conversion is chosen by the page's sender type, as the captions are. Type 0
                    ' converts bar to psi (2.0 becomes 29.0), type 1 converts °C to °F (100.0 becomes
                    ' 212.0), and other types show the value unchanged with an empty axis title.
                    If SndTypIx(_senderPgNoIdx) = 0 Then
                        PhyValCal = PhyValCal * 14.503795
                        StrSrcY2Axis = "Y-Values (Bar)"
                    ElseIf SndTypIx(_senderPgNoIdx) = 1 Then
                        PhyValCal = (PhyValCal * 1.8) + 32
                        StrSrcY2Axis = "Y-Values (°C)"
                    End If
                    Me.Snd1Chart.ChartAreas.Item(0).AxisY.Title = StrSrcY2Axis

                    PhyValSecBuf(Idx) = PhyValCal
                    PhyValSecLbl(Idx).Text = String.Format("{0:0.0}", PhyValCal)
                    PhyValSecLbl(Idx).TextAlign = ContentAlignment.MiddleCenter '4
                    PhyValSecLbl(Idx).Dock = DockStyle.Fill
                    TblLytPnl_SndChrt.Controls.Add(PhyValSecLbl(Idx), 3, (Idx + 1))
                Else        ' three percent curve has only one unit
                    Me.Snd1Chart.ChartAreas.Item(0).AxisY.Title = "Y-Values (%)"
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    '-----------------------------------------------------------------------------
    ' This subroutine is linked to the numeric updown of the Resistance columns.
    ' Execute based on Valuechanged, subscribed in CrtNumUpDwn
    ' (AddHandler ResValTbl(Idx).ValueChanged, AddressOf Me.ResValTblValChng)
    ' The index of the control is assigned when the control is created.
    ' Host changes can only increase. The next subsequent changes cannot be
    ' smaller than the host number
    '-----------------------------------------------------------------------------
    Public Sub ResValTblValChng(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TblIdx As Integer
        Dim ValIdx As Integer
        Dim Sender_NumUpDown As NumericUpDown

        Try
            Sender_NumUpDown = CType(sender, NumericUpDown)
            ' Name holds the row index given at creation.
            ValIdx = CInt(Val(Sender_NumUpDown.Name))
            ResValBuf(ValIdx) = Convert.ToUInt16(ResValTbl(ValIdx).Value)

            For TblIdx = 0 To 14
                If ResValTbl(TblIdx).Value >= ResValTbl(TblIdx + 1).Value Then
                    ' Setting the next row's Value raises its ValueChanged, which re-enters this
                    ' handler, so the push cascades down the table. Each nested call updates
                    ' ResValBuf for its own row. Example: rows 10, 20, 30 with row 0 set to 25
                    ' gives 25, 26, 30.
                    ResValTbl(TblIdx + 1).Value = ResValTbl(TblIdx).Value + 1
                End If
            Next

            Call DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    '-----------------------------------------------------------------------------
    ' This subroutine is linked to the numeric updown of the 1st unit column.
    ' Execute based on Valuechanged, subscribed in CrtNumUpDwn
    ' (AddHandler PhyValPriTbl(Idx).ValueChanged, AddressOf Me.PhyValPriTblValChng)
    ' The index of the control is assigned when the control is created.
    ' One digit after the decimal is possible.
    ' Minimum and maximum value only selectable during creation. They could not
    ' be changed after creation.
    '-----------------------------------------------------------------------------
    Public Sub PhyValPriTblValChng(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ValIdx As Integer
        Dim PhyValSecCal As Double
        Dim Sender_NumUpDown As NumericUpDown

        Try
            Sender_NumUpDown = CType(sender, NumericUpDown)
            ValIdx = CInt(Val(Sender_NumUpDown.Name))
            PhyValSecCal = CType(Sender_NumUpDown.Value, Double)
            Select Case SndTypIx(_senderPgNoIdx)
                Case Is = 0
                    ' Uses the same factors as CrtNumUpDwn; both places must change together.
                    PhyValSecCal = PhyValSecCal * 14.503795
                Case Is = 1
                    PhyValSecCal = (PhyValSecCal * 1.8) + 32
            End Select
            ' Nothing for the percent curve, which has no second column.
            If PhyValSecLbl(ValIdx) IsNot Nothing Then
                PhyValSecLbl(ValIdx).Text = String.Format("{0:0.0}", PhyValSecCal)
            End If
            ' Keeps PhyValPriBuf in step with the control, since DrwChart and the OK check read
            ' the buffer.
            PhyValPriBuf(ValIdx) = CType(PhyValPriTbl(ValIdx).Value, Double)
            Call DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    '-----------------------------------------------------------------------------
    ' This subroutine is to check whether the curve selected has the intended 
    ' increasing or decreasing characteristic.
    ' The "BufTyp" is to tell which buffer is being checked either SndTblVal 
    ' or PhyValPriBuf
    '-----------------------------------------------------------------------------
    Function DeterCurvValid(ByVal BufTyp As Byte) As Boolean
        Dim Idx As Integer
        Dim blValid As Boolean

        Try
            blValid = False
            ' Requires GetCurveSlope to have run first with the same BufTyp. Any other BufTyp
            ' returns False.
            If BufTyp = 0 Then          'SndTblVal
                If CurveSlope = 1 Then
                    For Idx = 0 To 14
                        ' Equal neighbours pass, so flat stretches are allowed inside a rising
                        ' curve. Example: 0, 1, 1, 2 is valid.
                        If SndTblVal(Idx, 1) <= SndTblVal(Idx + 1, 1) Then
                            blValid = True
                        Else
                            blValid = False
                            Return blValid
                        End If
                    Next
                ElseIf CurveSlope = -1 Then
                    For Idx = 0 To 14
                        If SndTblVal(Idx, 1) >= SndTblVal(Idx + 1, 1) Then
                            blValid = True
                        Else
                            blValid = False
                            Return blValid
                        End If
                    Next
                Else
                    ' A slope of 0, such as an all-flat curve or a tie, is never valid.
                    blValid = False
                    Return blValid
                End If
            ElseIf BufTyp = 1 Then      'PhyValPriBuf
                If CurveSlope = 1 Then
                    For Idx = 0 To 14
                        If PhyValPriBuf(Idx) <= PhyValPriBuf(Idx + 1) Then
                            blValid = True
                        Else
                            blValid = False
                            Return blValid
                        End If
                    Next
                ElseIf CurveSlope = -1 Then
                    For Idx = 0 To 14
                        If PhyValPriBuf(Idx) >= PhyValPriBuf(Idx + 1) Then
                            blValid = True
                        Else
                            blValid = False
                            Return blValid
                        End If
                    Next
                Else
                    blValid = False
                    Return blValid
                End If
            End If
            Return blValid
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function
    '-----------------------------------------------------------------------------
    ' This subroutine is to obtain which buffer of the these two buffers based
    ' on BufTyp is the winner(either constantly decreasing or increasing).
    ' It is to assume that the user wants to use as a constantly decreasing or 
    ' increasing curve. The actual slope of the curve is not considered.
    '-----------------------------------------------------------------------------
    Public Sub GetCurveSlope(ByVal BufTyp As Byte)
        Dim Idx As Integer

        Try
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0
            If BufTyp = 0 Then
                'SndTblVal
                For Idx = 0 To 14
                    ' Equal neighbours count as neither rising nor falling.
                    If SndTblVal(Idx, 1) < SndTblVal(Idx + 1, 1) Then
                        RiseFuncCnt = RiseFuncCnt + 1
                    ElseIf SndTblVal(Idx, 1) > SndTblVal(Idx + 1, 1) Then
                        FallFuncCnt = FallFuncCnt + 1
                    End If
                Next
            ElseIf BufTyp = 1 Then
                'PhyValPriBuf
                For Idx = 0 To 14
                    If PhyValPriBuf(Idx) < PhyValPriBuf(Idx + 1) Then
                        RiseFuncCnt = RiseFuncCnt + 1
                    ElseIf PhyValPriBuf(Idx) > PhyValPriBuf(Idx + 1) Then
                        FallFuncCnt = FallFuncCnt + 1
                    End If
                Next
            End If
            ' Majority vote: the direction with more steps wins, and a tie gives 0. Example: 9
            ' rising and 6 falling steps gives 1, which DeterCurvValid then rejects.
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
    End Sub

    '-----------------------------------------------------------------------------
    ' This subroutine is initialize when the form is being loaded.
    ' At this subroutine all other subroutines will be called.
    '-----------------------------------------------------------------------------
    Private Sub SenderChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Idx As Integer
        Dim i As Integer
        Try
            Call ChangeComponentLanguage()


            For Idx = 0 To 15
                ' Copies this page's slice of the three-dimensional table into the working table.
                SndTblVal(Idx, 0) = CType(_senderTable(_senderPgNoIdx, Idx, 0), Short)
                SndTblVal(Idx, 1) = CType(_senderTable(_senderPgNoIdx, Idx, 1), Short)
            Next

            Call GetCurveSlope(0)
            i = CurveSlope
            ' CrtNumUpDwn fills ResValBuf and PhyValPriBuf, so it must run before DrwChart.
            Call CrtNumUpDwn()
            Call DrwChart()

            ' Runs after CrtNumUpDwn so the X title is final. Type 0 keeps the designer's Ohm
            ' title.
            If _sndTypeIdx = 1 Then
                Me.Snd1Chart.ChartAreas.Item(0).AxisX.Title = "X-Values (mA)"
            ElseIf _sndTypeIdx = 2 Then
                Me.Snd1Chart.ChartAreas.Item(0).AxisX.Title = "X-Values (V)"
            End If
        Catch ex As Exception
            If False Then
                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Dim Idx As Integer

        Try
            ' CurveSlope must come from the same buffer that DeterCurvValid checks next.
            Call GetCurveSlope(1)
            ' Only Y is checked for a single direction here; X is already kept strictly rising by
            ' ResValTblValChng.
            If DeterCurvValid(1) = True Then
                For Idx = 0 To 15
                    ' _senderTable is the array reference handed in through getSetSenderTable, so
                    ' these writes reach the caller's array. Cancel leaves it untouched.
                    _senderTable(_senderPgNoIdx, Idx, 0) = Convert.ToInt16(ResValTbl(Idx).Value)
                    ' The value is written back in tenths. Example: 123.4 is stored as 1234, and
                    ' the 2000 ceiling gives 20000, within Short range.
                    _senderTable(_senderPgNoIdx, Idx, 1) = Convert.ToInt16(PhyValPriTbl(Idx).Value * 10)
                Next
                Me.Close()
            Else
                MessageBox.Show(languageDict("SenderChartMsg1"), MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub Btn_SndChrt_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SndChrt_SaveAs.Click
        Dim SndTypIdx As Integer
        Dim NumUpDnArg2(15) As Decimal
        Dim NumUpDnArg3(15) As Decimal
        Dim Idx As Integer
        Dim AddNewCurveFrmObj As AddNewCurveFrm

        Try
            SndTypIdx = SndTypIx(_senderPgNoIdx)
            For Idx = 0 To 15
                NumUpDnArg2(Idx) = ResValTbl(Idx).Value       'Push ohm value
                ' Passed in tenths, the same scale used in the stored table.
                NumUpDnArg3(Idx) = PhyValPriTbl(Idx).Value * 10
            Next
            AddNewCurveFrmObj = New AddNewCurveFrm(_senderPgNoIdx, SndTypIdx, NumUpDnArg2, NumUpDnArg3)
            AddNewCurveFrmObj.ShowDialog()
        Catch ex As Exception
            If False Then
                MessageBox.Show("SenderChart/Btn_SndChrt_SaveAs_Click()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = languageDict("SenderChart")
            Me.Btn_Snd1Chrt_OK.Text = languageDict("OK")
            Me.Btn_Snd1Chrt_Cancel.Text = languageDict("Cancel")
            Me.Btn_SndChrt_SaveAs.Text = languageDict("SaveAs")

        Catch ex As Exception
            If False Then
                MessageBox.Show("SenderChart/ChangeComponentLanguage() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Type 0 gives whole steps from 0. Other types give 0.1 steps, with a minimum of 4 for type 1
    ''' and 0 otherwise. Maximum is left at the control's default.
    ''' </summary>
    Private Function CreateNumUpDwn(ByVal arg1_SndType As Integer) As Object
        Dim NumUpDwn As New NumericUpDown
        Try
            If arg1_SndType = 0 Then
                NumUpDwn.DecimalPlaces = 0
                NumUpDwn.Increment = CDec(1)
                NumUpDwn.Minimum = CDec(0)
            Else
                NumUpDwn.DecimalPlaces = 1
                NumUpDwn.Increment = CDec(0.1)
                If arg1_SndType = 1 Then
                    NumUpDwn.Minimum = CDec(4)
                ElseIf arg1_SndType = 2 Then
                    NumUpDwn.Minimum = CDec(0)
                End If
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("SenderChart_Glb_D700/CreateNumUpDwn()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        End Try
        Return NumUpDwn
    End Function
End Class
End Namespace
