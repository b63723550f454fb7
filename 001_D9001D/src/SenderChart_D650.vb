Namespace D9001D
''' <summary>
''' Sender chart form to edit the 16 points of a sender curve (resistance to physical value).
''' </summary>
''' <remarks></remarks>
Public Class SenderChart_D650
    Inherits System.Windows.Forms.Form

    Public MaxVal As Double = 0     ' Hold the max highest point value

    Public SndTypIx(7) As Int32
    Public SndOutTyp(7) As Int32
    ''' <summary>
    ''' Column 0 holds resistance in ohm and column 1 the physical value in tenths, so 125 means
    ''' 12.5.
    ''' </summary>
    Public SndTblVal(15, 1) As Int16
    ''' <summary>
    ''' Always in ohm, whatever unit the combo shows; the mA and Vdc views are derived from it.
    ''' </summary>
    Dim ResValBuf(15) As Decimal
    Dim PhyValPriBuf(15) As Double
    Dim PhyValSecBuf(15) As Double

    Dim ResValTbl(15) As NumericUpDown
    Dim PhyValPriTbl(15) As NumericUpDown
    Dim PhyValSecLbl(15) As Label
    Dim DataLbl(15) As Label
    Dim CapTblLbl(2) As Label

    ' 17.09.2015
    Dim CapTblCmb(0) As ComboBox

    ''' <summary>
    ''' Sender attribute
    ''' </summary>
    ''' <remarks></remarks>
    Dim RiseFuncCnt As Int32
    Dim FallFuncCnt As Int32
    Dim CurveSlope As Int32

    Dim NumUpDwnPhyMaxVal As Decimal = 2000
    Dim NumUpDwnPhyMinVal As Decimal = -100

    ''' <summary>
    ''' Sender control table label header name
    ''' </summary>
    ''' <remarks></remarks>
    Dim CapTblLblStr(,) As String = { _
        {"Data No", "X-Values (Ohm)", "Y-Values (Bar)", "Y-Values (Psi)"}, _
        {"Data No", "X-Values (Ohm)", "Y-Values (°C)", "Y-Values (°F)"}, _
        {"Data No", "X-Values (Ohm)", "Y-Values (%)", "Y-Values (%)"}, _
        {"Data No", "X-Values (Ohm)", "Y-Values (V)", "Y-Values (V)"}, _
        {"Data No", "X-Values (Ohm)", "Y-Values (mA)", "Y-Values (mA)"}}

    ''' <summary>
    ''' Capture sender I/O page index from main form
    ''' </summary>
    ''' <remarks></remarks>
    Private _senderPgNoIdx As Integer

    ''' <summary>
    ''' Incoming three dimension table captured from main form
    ''' </summary>
    ''' <remarks></remarks>
    Private _senderTable(7, 15, 1) As Int16

    ''' <summary>
    ''' Indicate whether value of NumericUpDown is changed cause CapTblCmb value is changed
    ''' </summary>
    Dim Is_CapTblCmb_Val_Change As Boolean = False

    Public mA_To_Ohm As New System.Collections.Generic.Dictionary(Of Decimal, Decimal)
    Public Vdc_To_Ohm As New System.Collections.Generic.Dictionary(Of Decimal, Decimal)

    ''' <summary>
    ''' Put Sender number as a variable is also necessary, when the form serve as an API for Sender chart change.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property getSetSenderTable() As Int16(,,)
        Get
            Return Me._senderTable
        End Get
        Set(ByVal value As Int16(,,))
            ' The caller's array itself is kept, so the writes made on OK show up in it.
            Me._senderTable = value
        End Set
    End Property

    ''' <summary>
    ''' Put Sender number as a variable is also necessary, when the form serve as an API for Sender chart change.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property getSenderPgIdx() As Integer
        Get
            Return Me._senderPgNoIdx
        End Get
        Set(ByVal value As Integer)
            Me._senderPgNoIdx = value
        End Set
    End Property

    Public Sub DrwChart()
        Dim mSer As New DataVisualization.Charting.Series

        ' Create new series to draw on chart
        mSer = Snd1Chart.Series(0)
        Snd1Chart.Series.Clear()

        ' Add Phy Value to existing series, since it has point & X-Value
        For n = 0 To 15
            ' MaxVal is never reset in this form, so it holds the largest primary value seen since
            ' the form was created.
            If PhyValPriBuf(n) > MaxVal Then
                MaxVal = PhyValPriBuf(n)
            End If

            ' Add Phy Value
            mSer.Points(n).YValues(0) = PhyValPriBuf(n)

            ' Add Res Value
            mSer.Points(n).XValue = Convert.ToDouble(ResValBuf(n))
        Next

        ' Add series with point & X-value, Y-Value to chart
        Snd1Chart.Series.Add(mSer)

        ' Reset chart axis automaticly
        Snd1Chart.ResetAutoValues()
    End Sub

    Sub CrtNumUpDwn()
        Try

            ' Sender number adjust table number by scquence of 00-Dxxx
            ' 0=D632002, 1=D650, 2=D632001, 3=D878, 4=D677
            Dim n As Integer
            Dim DivBy2Buf As Double
            Dim strBuf As String

            ' Rows order
            n = 3

            DivBy2Buf = 0

            ' First remove previous object from panel
            ' This is required, cause of CrtNumUpDwn() is inside for loop in OpnSenSetupFrmm Class
            TblLytPnl_SndChrt.Controls.Clear()

            ' New limit
            NumUpDwnPhyMaxVal = 2000
            NumUpDwnPhyMinVal = -100

            'Label Cap table
            ' Tbl row(0) column(0) = Capture
            CapTblLbl(0) = New Label
            ' SndTypIx for this page must be 0 to 4, the rows of CapTblLblStr. Any other value
            ' throws here and leaves the table half built.
            CapTblLbl(0).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), 0)
            CapTblLbl(0).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CapTblLbl(0).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(0), 0, 0)

            CapTblCmb(0) = New ComboBox
            CapTblCmb(0).Items.Add("ohm")
            CapTblCmb(0).Items.Add("mA")
            CapTblCmb(0).Items.Add("Vdc")
            ' The index is set before the handler is attached, so no unit change fires while
            ' building. Hence only the ohm branch below runs here.
            CapTblCmb(0).SelectedIndex() = 0
            CapTblCmb(0).DropDownStyle() = ComboBoxStyle.DropDownList
            AddHandler CapTblCmb(0).SelectedValueChanged, AddressOf CapTblCmb_SelectedValueChanged
            TblLytPnl_SndChrt.Controls.Add(CapTblCmb(0), 1, 0)

            ' Tbl row(2) column(2) = Physical Primary
            CapTblLbl(1) = New Label
            CapTblLbl(1).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), 2)
            CapTblLbl(1).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CapTblLbl(1).Dock = DockStyle.Fill
            TblLytPnl_SndChrt.Controls.Add(CapTblLbl(1), 2, 0)

            ' Tbl row(3) column(3) = Physical Secondar
            If Not SndTypIx(_senderPgNoIdx) = 2 Then
                CapTblLbl(2) = New Label
                CapTblLbl(2).Text = CapTblLblStr(SndTypIx(_senderPgNoIdx), 3)
                CapTblLbl(2).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                CapTblLbl(2).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(CapTblLbl(2), 3, 0)
            End If

            ' Tbl
            For j = 0 To 15
                DataLbl(j) = New Label
                DataLbl(j).Text = String.Format("{0:00}", j + 1)
                DataLbl(j).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                DataLbl(j).Dock = DockStyle.Fill
                TblLytPnl_SndChrt.Controls.Add(DataLbl(j), 0, j + 1)

                ' Resistance value NumericUpDown
                ResValTbl(j) = New NumericUpDown
                ResValTbl(j).DecimalPlaces = 0
                ResValTbl(j).Increment = 1
                ResValTbl(j).Minimum = 0
                ' Each row's maximum is one above the previous row's, so the ordering loop can
                ' always raise row k+1 to row k plus 1 without leaving its range. For example, row
                ' 0 at 32752 lets row 1 reach 32753.
                ResValTbl(j).Maximum = System.Int16.MaxValue - 15 + j
                ResValBuf(j) = SndTblVal(j, 0)

                ' Komma value: default: 0 komma
                If CapTblCmb(0).SelectedIndex() = 0 Then
                    ResValTbl(j).Value = ResValBuf(j)
                ElseIf CapTblCmb(0).SelectedIndex() = 1 Then
                    ResValTbl(j).Value = OhmToAmper(ResValBuf(j))
                ElseIf CapTblCmb(0).SelectedIndex() = 2 Then
                    ResValTbl(j).Value = OhmToVolt(ResValBuf(j))
                End If

                ' The handler is attached after the first Value assignment, so loading does not
                ' run the ordering loop or redraw.
                AddHandler ResValTbl(j).ValueChanged, AddressOf ResValTblValChng
                ' The row index is kept in Name and read back with Val in the handlers.
                ResValTbl(j).Name = j.ToString
                ResValTbl(j).Enabled = True
                ResValTbl(j).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(ResValTbl(j), 1, j + 1)

                ' Physical value Chooser NumericUpdown
                PhyValPriTbl(j) = New NumericUpDown
                PhyValPriTbl(j).DecimalPlaces = 1
                PhyValPriTbl(j).Increment = 0.1
                PhyValPriTbl(j).Minimum = NumUpDwnPhyMinVal
                PhyValPriTbl(j).Maximum = NumUpDwnPhyMaxVal
                ' The / operator gives a Double, so tenths are kept: 125 becomes 12.5, not 12.
                PhyValPriBuf(j) = SndTblVal(j, 1) / 10
                PhyValPriTbl(j).Value = PhyValPriBuf(j)
                ' Attached after the initial value for the same reason, so loading does not redraw
                ' once per row.
                AddHandler PhyValPriTbl(j).ValueChanged, AddressOf PhyValPriTblValChng
                PhyValPriTbl(j).Name = j.ToString
                PhyValPriTbl(j).Enabled = True
                PhyValPriTbl(j).TextAlign = HorizontalAlignment.Center
                TblLytPnl_SndChrt.Controls.Add(PhyValPriTbl(j), 2, j + 1)

                strBuf = ""

                ' Physical Secondary value, only available for D650 (Arrhenius, conversation from °C to °F) and D632.01 (Pressure, conversation from bar to Psi)
                If Not SndTypIx(_senderPgNoIdx) = 2 Then
                    PhyValSecLbl(j) = New Label
                    DivBy2Buf = SndTblVal(j, 1) / 10

                    ' This chooses by sender type. For any type other than 0 or 1 the secondary
                    ' value equals the primary and the axis title is left empty.
                    Select Case SndTypIx(_senderPgNoIdx)
                        Case 0      ' D632.01
                            ' 1 bar = 14.503795 psi, so 2.0 bar shows 29.0.
                            DivBy2Buf = DivBy2Buf * 14.503795
                            strBuf = "Y-Values (Bar)"
                        Case 1      ' D650
                            ' Celsius to Fahrenheit, so 100.0 becomes 212.0.
                            DivBy2Buf = (DivBy2Buf * 1.8) + 32
                            strBuf = "Y-Values (°C)"
                    End Select

                    Me.Snd1Chart.ChartAreas(0).AxisY.Title = strBuf

                    ' Addup current Physical Secondary value
                    PhyValSecBuf(j) = DivBy2Buf

                    ' Secondary value label
                    PhyValSecLbl(j).Text = String.Format("{0:0.0}", DivBy2Buf)
                    PhyValSecLbl(j).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    PhyValSecLbl(j).Dock = DockStyle.Fill
                    TblLytPnl_SndChrt.Controls.Add(PhyValSecLbl(j), 3, j + 1)
                Else
                    Me.Snd1Chart.ChartAreas(0).AxisY.Title = "Y-Values (%)"
                End If

            Next j
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub CapTblCmb_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Sender number adjust table number by scquence of 00-Dxxx
        ' 0=D632002, 1=D650, 2=D632001, 3=D878, 4=D677

        Try
            For j = 0 To 15
                ' The flag is set again for every row because each ValueChanged call clears it at
                ' the end. It keeps these display-only conversions from overwriting the ohm
                ' buffer.
                Is_CapTblCmb_Val_Change = True
                If CapTblCmb(0).SelectedIndex() = 0 Then
                    ' Rows are refilled from the ohm buffer, not from the shown values, so
                    ' switching units back and forth does not pile up rounding.
                    ResValTbl(j).Maximum = System.Int16.MaxValue - 15 + j
                    ResValTbl(j).Value = ResValBuf(j)
                ElseIf CapTblCmb(0).SelectedIndex() = 1 Then
                    ResValTbl(j).Maximum = System.Int16.MaxValue - 15 + j
                    ResValTbl(j).Value = OhmToAmper(ResValBuf(j))
                    ResValTbl(j).Maximum = OhmToAmper(System.Int16.MaxValue - 15 + j)
                ElseIf CapTblCmb(0).SelectedIndex() = 2 Then
                    ResValTbl(j).Maximum = System.Int16.MaxValue - 15 + j
                    ResValTbl(j).Value = OhmToVolt(ResValBuf(j))
                    ResValTbl(j).Maximum = OhmToVolt(System.Int16.MaxValue - 15 + j)
                End If

                If CapTblCmb(0).SelectedIndex() = 0 Then
                    ResValTbl(j).DecimalPlaces = 0
                    ResValTbl(j).Increment = 1
                Else
                    ResValTbl(j).DecimalPlaces = 1
                    ResValTbl(j).Increment = 0.1
                End If
            Next j
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub ResValTblValChng(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Is_CapTblCmb_Val_Change = False Then
                Dim NumUpDwnTbl As NumericUpDown = DirectCast(sender, NumericUpDown)
                Dim PhySelector As Integer = CType(Val(NumUpDwnTbl.Name), Integer)

                If CapTblCmb(0).SelectedIndex() = 0 Then
                    ResValBuf(PhySelector) = ResValTbl(PhySelector).Value
                ElseIf CapTblCmb(0).SelectedIndex() = 1 Then
                    ResValBuf(PhySelector) = AmperToohm(ResValTbl(PhySelector).Value)
                ElseIf CapTblCmb(0).SelectedIndex() = 2 Then
                    ResValBuf(PhySelector) = VoltToOhm(ResValTbl(PhySelector).Value)
                End If

                ' If value of any resistance is equal or higher than the next point, add 0.1 to it 
                ' The resistance numeric control need to have a minimum difference 
                For k = 0 To 14
                    ' Setting a row's Value raises ValueChanged on that row, so this handler runs
                    ' again for it, stores its buffer and redraws before the loop goes on. A raise
                    ' therefore ripples down every later row.
                    If ResValTbl(k).Value >= ResValTbl(k + 1).Value Then
                        If CapTblCmb(0).SelectedIndex() = 0 Then
                            ResValTbl(k + 1).Value = ResValTbl(k).Value + 1
                        Else
                            ' A 0.1 step matches the one decimal place that the unit switch gives
                            ' mA and Vdc rows.
                            ResValTbl(k + 1).Value = ResValTbl(k).Value + 0.1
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
    ''' Physical value represent the Current or Voltage with the unit mA or VDC, that measured at tester input
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Sub PhyValPriTblValChng(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim NumUpDwnTbl As NumericUpDown = CType(sender, NumericUpDown)
            Dim PhySelector As Integer = CType(Val(NumUpDwnTbl.Name), Integer)
            Dim ValBuf As Double

            ValBuf = NumUpDwnTbl.Value()

            ' Parameters for D632.01 (Bar/Psi) and D650 (°C/°F)
            Select Case SndTypIx(_senderPgNoIdx)
                Case 0      ' D632.01
                    ValBuf = ValBuf * 14.503795
                Case 1      ' D650
                    ValBuf = (ValBuf * 1.8) + 32
            End Select

            ' Only need to process if sender is not 'D632.08"
            If Not SndTypIx(_senderPgNoIdx) = 2 Then
                PhyValSecLbl(PhySelector).Text = String.Format("{0:0.0}", ValBuf)
            End If

            ' The buffer is taken from the control in the primary unit, not from the converted
            ' secondary value.
            PhyValPriBuf(PhySelector) = PhyValPriTbl(PhySelector).Value
            DrwChart()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' BufTyp 0 checks the loaded table's physical column and 1 the edited primary buffer; any
    ''' other value returns False. CurveSlope must first be set by GetCurveSlope on the same buffer.
    ''' Equal neighbours pass and a slope of 0 fails. For example, 1,2,2,3 rising passes, while
    ''' 1,3,2 fails at the second pair.
    ''' </summary>
    Function DeterCurvValid(ByVal BufTyp As System.Byte) As Boolean
        Try
            Dim result As Boolean = False

            '*********************1*********************
            ' 0 = ResValBuf
            If BufTyp = 0 Then
                ' Positv curve slope (rise)
                If CurveSlope = 1 Then
                    For x = 0 To 14
                        If SndTblVal(x, 1) <= SndTblVal(x + 1, 1) Then
                            result = True
                        Else
                            result = False
                            Return result
                        End If
                    Next
                    '*********************2*********************
                    ' Negative curve slope (fall)
                ElseIf CurveSlope = -1 Then
                    For x = 0 To 14
                        If SndTblVal(x, 1) >= SndTblVal(x + 1, 1) Then
                            result = True
                        Else
                            result = False
                            Return result
                        End If
                    Next
                    '*********************3*********************
                    ' Otherwise error
                Else
                    result = False
                    Return result
                End If
                ' 1 = PhyValPriBuf
            ElseIf BufTyp = 1 Then
                ' Positv curve slope (rise)
                If CurveSlope = 1 Then
                    For x = 0 To 14
                        If PhyValPriBuf(x) <= PhyValPriBuf(x + 1) Then
                            result = True
                        Else
                            result = False
                            Return result
                        End If
                    Next
                    '*********************2*********************
                    ' Negative curve slope (fall)
                ElseIf CurveSlope = -1 Then
                    For x = 0 To 14
                        If PhyValPriBuf(x) >= PhyValPriBuf(x + 1) Then
                            result = True
                        Else
                            result = False
                            Return result
                        End If
                    Next
                    '*********************3*********************
                    ' Otherwise error
                Else
                    result = False
                    Return result
                End If
            End If

            Return result
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts strict rises and falls over the 15 neighbour pairs. The larger count sets CurveSlope
    ''' to 1 or -1; a tie or a flat curve gives 0. For example, 10 rises and 5 falls gives 1, which
    ''' DeterCurvValid then rejects at the first fall.
    ''' </summary>
    Sub GetCurveSlope(ByVal BufTyp As System.Byte)
        Dim X As Int32

        Try
            RiseFuncCnt = 0
            FallFuncCnt = 0
            CurveSlope = 0

            ' 0 = ResValBuf
            If BufTyp = 0 Then
                '*********************1*********************
                ' Count for rise function and fall function
                For X = 0 To 14
                    If SndTblVal(X, 1) < SndTblVal(X + 1, 1) Then
                        RiseFuncCnt += 1
                    ElseIf SndTblVal(X, 1) > SndTblVal(X + 1, 1) Then
                        FallFuncCnt += 1
                    End If
                Next
                ' 1 = PhyValPriBuf
            ElseIf BufTyp = 1 Then
                '*********************1*********************
                ' Count for rise function and fall function
                For X = 0 To 14
                    If PhyValPriBuf(X) < PhyValPriBuf(X + 1) Then
                        RiseFuncCnt += 1
                    ElseIf PhyValPriBuf(X) > PhyValPriBuf(X + 1) Then
                        FallFuncCnt += 1
                    End If
                Next
            End If


            '*********************2*********************
            ' Determinate curve slope
            ' Positiv curve slope rise
            If RiseFuncCnt > FallFuncCnt Then
                CurveSlope = 1
                ' Negative curve slope fall
            ElseIf RiseFuncCnt < FallFuncCnt Then
                CurveSlope = -1
            Else
                CurveSlope = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SenderChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SCDpTyp As Integer

        Try
            ChangeComponentLanguage()

            For k = 0 To 15
                ' Copies this page's 16 points. This must come before CrtNumUpDwn, which builds
                ' the table from SndTblVal.
                SndTblVal(k, 0) = Me._senderTable(Me._senderPgNoIdx, k, 0)
                SndTblVal(k, 1) = Me._senderTable(Me._senderPgNoIdx, k, 1)
            Next

            GetCurveSlope(0)

            ' Solve the problem with NumericUp NumericDwnDropDown
            SCDpTyp = CurveSlope

            CrtNumUpDwn()

            DrwChart()
        Catch ex As Exception
            If False Then
                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Loads XML contains Voltage DC (Vdc) and resistance data from tester
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadVdcToOhmXmlDict()
        Try
            ' Read data from XML and insert into dictionary
            Dim xmlFile As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\" + "Vdc_to_ohm" + ".xml"
            Dim setData As New DataSet()

            Dim setTable As New DataTable()
            ' load the data from XML in the DataSet object 
            setData.ReadXml(xmlFile)
            setTable = setData.Tables("Data")

            For Each dr As System.Data.DataRow In setTable.Rows
                ' Column 0 is the key and column 1 the value. A repeated key makes Add throw,
                ' which ends the loop with earlier rows kept. A missing "Data" table leaves
                ' setTable Nothing and the loop throws.
                Vdc_To_Ohm.Add(CType(dr.Item(0), Decimal), CType(dr.Item(1), Decimal))
            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("MainFrmm/LoadVdcToOhmXmlDict" + vbNewLine + ex.Message, _
                MBVariable.MsgBxPrgTitleStr, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads XML contains current (mA) and resistance data from tester
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadmAToOhmXmlDict()
        Try
            ' Read data from XML and insert into dictionary
            Dim setUp As New ConfigStrctr
            Dim xmlFile As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\" + "mA_to_ohm" + ".xml"
            Dim setData As New DataSet()

            Dim setTable As New DataTable()
            ' load the data from XML in the DataSet object 
            setData.ReadXml(xmlFile)
            setTable = setData.Tables("Data")

            For Each dr As System.Data.DataRow In setTable.Rows
                ' As for Vdc: a repeated mA key ends the loop at that row, and earlier rows stay
                ' in the dictionary.
                mA_To_Ohm.Add(CType(dr.Item(0), Decimal), CType(dr.Item(1), Decimal))
            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("MainFrmm/LoadmAToOhmXmlDict" + vbNewLine + ex.Message, _
                MBVariable.MsgBxPrgTitleStr, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Btn_Snd1Chrt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' It needs to add measure for exception handler, it causes enter value into NumericDwnUp, exceed allowed range
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Snd1Chrt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Snd1Chrt_OK.Click
        Try
            ' New Slope
            GetCurveSlope(1)

            ' Deter CurvSlop valid, if yes go back and create defined slope
            If DeterCurvValid(1) Then
                ' Need to view the table and write to CapBuf
                For x = 0 To 15
                    _senderTable(Me._senderPgNoIdx, x, 0) = CType(ResValBuf(x), System.Int16)
                    ' Stored back in tenths, so 12.3 becomes 123. The -100 to 2000 range gives
                    ' -1000 to 20000, inside Int16.
                    _senderTable(Me._senderPgNoIdx, x, 1) = CType(PhyValPriTbl(x).Value * 10, System.Int16)

                Next

                ' Finaly close the form
                Me.Close()
            Else
                MessageBox.Show(MainControlModule.languageDict("SenderChartMsg1"), MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Save curve as XML file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_SndChrt_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SndChrt_SaveAs.Click
        Dim OutNeedleIndex As Integer

        Try
            ' Check which pressure type is selected in old window
            OutNeedleIndex = SndTypIx(_senderPgNoIdx)

            ' Value of Potentiometer after conversation (ohm)
            Dim ConvPot(15) As Decimal

            ' Value of Indicating needle after conversation (DC or Ampere or Psi or Bar or °F)
            Dim ConvNeedle(15) As Decimal

            For n = 0 To 15
                ' If volume units ohm is selected
                If CapTblCmb(0).SelectedIndex() = 0 Then
                    ConvPot(n) = ResValTbl(n).Value()
                    ' Physical values go out in tenths and resistances in ohm in every unit mode.
                    ConvNeedle(n) = PhyValPriTbl(n).Value() * 10
                    'If volume units mA is selected
                ElseIf CapTblCmb(0).SelectedIndex() = 1 Then
                    ConvPot(n) = AmperToohm(ResValTbl(n).Value)
                    ConvNeedle(n) = PhyValPriTbl(n).Value() * 10
                    'If volume units volt is selected
                ElseIf CapTblCmb(0).SelectedIndex() = 2 Then
                    ConvPot(n) = VoltToOhm(ResValTbl(n).Value)
                    ConvNeedle(n) = PhyValPriTbl(n).Value() * 10
                End If
            Next

            ' SaveAs Next Window
            Using PopCurveWin As New AddNewCurveFrm(_senderPgNoIdx, OutNeedleIndex, ConvPot, ConvNeedle)
                PopCurveWin.ShowDialog()
            End Using
        Catch ex As Exception
            Dim DeviceSupportErrShow As Boolean = False
            If DeviceSupportErrShow = True Then
                MessageBox.Show("SenderChart/Btn_SndChrt_SaveAs_Click()-->" + Microsoft.VisualBasic.vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = MainControlModule.languageDict("SenderChart")

            Me.Btn_Snd1Chrt_OK.Text = MainControlModule.languageDict("OK")
            Me.Btn_Snd1Chrt_Cancel.Text = MainControlModule.languageDict("Cancel")
            Me.Btn_SndChrt_SaveAs.Text = MainControlModule.languageDict("SaveAs")
        Catch ex As Exception
            If False Then
                System.Windows.Forms.MessageBox.Show("SenderChart/ChangeComponentLanguage() -->" + System.Environment.NewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, _
                                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' This is the inverse of OhmToVolt, since 4.6 × 3.3 = 15.18, so 7.59 V gives 666 ohm. At 15.18
    ''' V the Decimal division by zero throws.
    ''' </summary>
    Private Function VoltToOhm(ByVal Vlt As Decimal) As Decimal
        '    Value of Potentiometer must between 218 to 66363
        VoltToOhm = (666 * Vlt) / (15.18 - Vlt)
    End Function
    ''' <summary>
    ''' This is the inverse of OhmToAmper, since 10 × 3.3 = 33, so 16.5 mA gives 666 ohm. At 33 mA
    ''' the Decimal division by zero throws.
    ''' </summary>
    Private Function AmperToohm(ByVal Amp As Decimal) As Decimal
        ' Ampere 0 = resistance 20
        ' Ampere 16 = resistance 640

        '    Amperemeter calibration:
        '    The informations about the correct meter calibration are in the class file Konvertieren.cls.
        '    There are written and explained all necessary calculations(Rw...).
        '    For reasons of accuracy and intelligibility the calculations are split in several steps(formulas).
        '    When we calibrate with voltage, the results are used instead of it.Therefore this class has
        '    functions, which can return all Return values with the correct Input-Values.

        '    Values:
        '    -Potentiometer: 0..100 or 220..66363
        '    -Instrument Amperemeter: 0..33 ( 0mA / 0..40mA / 0mA / 0..50mA )

        AmperToohm = (666 * Amp) / (33 - Amp)
    End Function
    Private Function OhmToVolt(ByVal Ohm As Decimal) As Decimal
        ' Rises toward 15.18 as resistance grows; 666 ohm gives 7.59 and 0 ohm gives 0.
        OhmToVolt = 4.6 * (3.3 * Ohm / (666 + Ohm))
    End Function
    Private Function OhmToAmper(ByVal ohm As Decimal) As Decimal
        ' Rises toward 33 as resistance grows; 666 ohm gives 16.5 and 0 ohm gives 0.
        OhmToAmper = 10 * (3.3 * ohm / (666 + ohm))
    End Function

End Class
End Namespace
