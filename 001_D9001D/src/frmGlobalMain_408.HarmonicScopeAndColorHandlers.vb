' Drives a harmonic view made of two charts that share the channel names V1, V2, V3, U12, U23,
' U31, I1, I2, I3 and IN: a spline waveform chart (Chart1) and a column chart of per-order values
' (Chart_THD). Both init routines must have added those ten named series before any update or
' clear looks them up by name. Read_Calculations walks the ten channel flags, clears the series of
' unselected channels and refills selected ones from register reads. Every read follows the same
' order: zero the shared MBVariable.MBRdRegBuf, call SetMBVars, call Glb_ReadHoldingRegister, and
' plot only when it returns 1. Tab, scale and colour handlers switch panels and jobs, rescale the
' waveform axis and recolour series.
Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scans the ParameterCollection table row by row, comparing column 1 with Str. The first match
    ''' returns column 2 converted to Integer, so with duplicate names the earliest row wins. No
    ''' match, including an empty table, returns -1, which callers must treat as "not found" rather
    ''' than as an address.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim ReturnValue As Integer = (-1)
        For Each row As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If row(1) = Str Then
                ReturnValue = CType(row(2), Integer)
                Return ReturnValue
            End If
        Next
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Every tab change is routed through CheckIfScadaPanelSelected, so panel visibility, the timer
    ''' and job 1 always follow the selected tab index.
    ''' </summary>
    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' Tab index 0 shows Pnl_Scada and starts Tmr_Scada. Any other index shows Pnl_Main, stops the
    ''' timer and removes job 1, so job 1 can only stay queued while tab 0 is selected.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()

        If Main_TabLeft.SelectedIndex = 0 Then

            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True
            ' The bitwise And tests whether the CancelMonitoring bit is set in ConnectStatus. Any
            ' nonzero result converts to True, so job 1 is queued only when that bit is present.
            If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
                AddJob(1, 0, True)
            End If
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False
            RemoveJob(1)
        End If

    End Sub

    Private Sub Btn_ReadHarmonics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadHarmonics.Click, Btn_ReadHarmonics2.Click
    End Sub
    ''' <summary>
    ''' Refreshes both charts from the ten flags in HarmonicScopeChannles and HarmonicTHDChannels.
    ''' The scope chart shows one channel at a time, but every selected THD channel gets its own
    ''' read, so the THD loop can issue up to ten reads per call.
    ''' </summary>
    Private Sub Read_Calculations()
        Dim avlbl As Boolean = False
        Dim first_channel As Integer = (-1)
        ' first_channel is overwritten on every selected index, so it ends as the highest one.
        ' With channels 2 and 6 selected it becomes 6, and only channel 6 is read. Channel 2 is
        ' neither cleared nor refreshed and keeps whatever points it already had.
        For i As Integer = 0 To 9
            If HarmonicScopeChannles(i) = True Then
                avlbl = True
                first_channel = i
            Else
                Clear_HarmonicScopeValues(i)
            End If
        Next
        ' If no scope flag is set, no scope read happens. AllScopeCheckBox_ColorButtonEnable runs
        ' instead, after all ten scope series have been cleared above.
        If avlbl Then
            Update_HarmonicScopeValues(first_channel)
        Else
            AllScopeCheckBox_ColorButtonEnable()
        End If

        ' Each THD channel is handled on its own. A selected channel triggers a register read and
        ' replot, and an unselected one has its column series emptied.
        For i As Integer = 0 To 9
            If HarmonicTHDChannels(i) = True Then
                Update_HarmonicTHDValues(i)
            Else
                Clear_HarmonicTHDValues(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps channel 0..9 to the matching Chart1 series and empties its points. An index outside
    ''' 0..9 leaves ser as the fresh Series created above, which belongs to no chart, so nothing
    ''' visible changes. Any exception in the lookup or the clear is swallowed with no message.
    ''' </summary>
    Private Sub Clear_HarmonicScopeValues(ByVal channel As Integer)
        Dim ser As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Try
            Select Case channel
                Case 0
                    ser = Chart1.Series("V1")
                Case 1
                    ser = Chart1.Series("V2")
                Case 2
                    ser = Chart1.Series("V3")
                Case 3
                    ser = Chart1.Series("U12")
                Case 4
                    ser = Chart1.Series("U23")
                Case 5
                    ser = Chart1.Series("U31")
                Case 6
                    ser = Chart1.Series("I1")
                Case 7
                    ser = Chart1.Series("I2")
                Case 8
                    ser = Chart1.Series("I3")
                Case 9
                    ser = Chart1.Series("IN")
            End Select
            ser.Points.Clear()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Works like the scope version, but errors are shown in a message box when EXCEPTION_MSG_PERMISSION is on.
    ''' </summary>
    Private Sub Clear_HarmonicTHDValues(ByVal channel As Integer)
        Dim ser As System.Windows.Forms.DataVisualization.Charting.Series

        Try
            ser = New System.Windows.Forms.DataVisualization.Charting.Series

            ' The index-to-name mapping is the same one used for Chart1. It must stay in step with
            ' the names added in Init_HarmonicChart, or the lookup fails and goes to the Catch
            ' below.
            Select Case channel
                Case 0
                    ser = Chart_THD.Series("V1")
                Case 1
                    ser = Chart_THD.Series("V2")
                Case 2
                    ser = Chart_THD.Series("V3")
                Case 3
                    ser = Chart_THD.Series("U12")
                Case 4
                    ser = Chart_THD.Series("U23")
                Case 5
                    ser = Chart_THD.Series("U31")
                Case 6
                    ser = Chart_THD.Series("I1")
                Case 7
                    ser = Chart_THD.Series("I2")
                Case 8
                    ser = Chart_THD.Series("I3")
                Case 9
                    ser = Chart_THD.Series("IN")
            End Select
            ser.Points.Clear()

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410/Clear_HarmonicTHDValues() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' The channel argument picks which Chart1 series receives the samples. The checkbox and
    ''' colour-button step at the end is driven by ScopeChannel, which is taken from the device
    ''' reply and not from the argument. If the read fails, ScopeChannel keeps its previous value,
    ''' and that step still runs for it.
    ''' </summary>
    Private Sub Update_HarmonicScopeValues(ByVal channel As Integer)
        Dim Res As Integer
        Dim scope_regs As Integer() = New Integer(256) {}
        Dim reg_addr As MBRegAddr_410 = MBRegAddr_410.ScopeChannel
        Dim ser As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series

        Select Case channel
            Case 0
                ser = Chart1.Series("V1")
            Case 1
                ser = Chart1.Series("V2")
            Case 2
                ser = Chart1.Series("V3")
            Case 3
                ser = Chart1.Series("U12")
            Case 4
                ser = Chart1.Series("U23")
            Case 5
                ser = Chart1.Series("U31")
            Case 6
                ser = Chart1.Series("I1")
            Case 7
                ser = Chart1.Series("I2")
            Case 8
                ser = Chart1.Series("I3")
            Case 9
                ser = Chart1.Series("IN")
        End Select
        Array.Clear(scope_regs, 0, scope_regs.Length)
        ' The shared read buffer is zeroed first. Any word this read does not fill then reads as
        ' zero instead of a leftover from an earlier read of another block.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' Requests the block at MBRegAddr_410.ScopeChannel. The code below reads buffer words 0
        ' through 101, so MBRdRegBuf must be at least 102 entries long.
        SetMBVars(CUShort(reg_addr), 64, 2)
        Res = Glb_ReadHoldingRegister()
        If Res = 1 Then
            ' Word 0 of the reply is kept as the channel index reported back, and words 1 to 101
            ' are the waveform samples.
            ScopeChannel = MBVariable.MBRdRegBuf(0)
            With ser

                .Points.Clear()

                ' X runs in steps of 5, from 5 at j = 1 to 505 at j = 101, giving 101 points. Each
                ' raw word is read as signed, so 65535 plots as -1. The result falls on the ±4096
                ' default axis unless the scale buttons change it.
                For j As Integer = 1 To 101
                    .Points.AddXY(j * 5, UShortToShort(MBVariable.MBRdRegBuf(j)))
                Next
            End With
        End If


        ' ScopeChannel values 0..9 tick and enable the matching checkbox, enable its colour
        ' button, then call the matching RemoveScopeCheckBox routine. Any other value changes
        ' nothing.
        Select Case ScopeChannel

            Case 0
                Chk_Harmonics_L1.Checked = True
                Chk_Harmonics_L1.Enabled = True
                Btn_SelectColor.Enabled = True
                RemoveScopeCheckBox1()
            Case 1
                Chk_Harmonics_L2.Checked = True
                Chk_Harmonics_L2.Enabled = True
                Btn_SelectColor1.Enabled = True
                RemoveScopeCheckBox2()
            Case 2
                Chk_Harmonics_L3.Checked = True
                Chk_Harmonics_L3.Enabled = True
                Btn_SelectColor2.Enabled = True
                RemoveScopeCheckBox3()
            Case 3
                Chk_Harmonics_U12.Checked = True
                Chk_Harmonics_U12.Enabled = True
                Btn_SelectColor3.Enabled = True
                RemoveScopeCheckBox4()
            Case 4
                Chk_Harmonics_U23.Checked = True
                Chk_Harmonics_U23.Enabled = True
                Btn_SelectColor4.Enabled = True
                RemoveScopeCheckBox5()
            Case 5
                Chk_Harmonics_U31.Checked = True
                Chk_Harmonics_U31.Enabled = True
                Btn_SelectColor5.Enabled = True
                RemoveScopeCheckBox6()
            Case 6
                Chk_Harmonics_I1.Checked = True
                Chk_Harmonics_I1.Enabled = True
                Btn_SelectColor6.Enabled = True
                RemoveScopeCheckBox7()
            Case 7
                Chk_Harmonics_I2.Checked = True
                Chk_Harmonics_I2.Enabled = True
                Btn_SelectColor7.Enabled = True
                RemoveScopeCheckBox8()
            Case 8
                Chk_Harmonics_I3.Checked = True
                Chk_Harmonics_I3.Enabled = True
                Btn_SelectColor8.Enabled = True
                RemoveScopeCheckBox9()
            Case 9
                Chk_Harmonics_IN.Checked = True
                Chk_Harmonics_IN.Enabled = True
                Btn_SelectColor9.Enabled = True
                RemoveScopeCheckBox10()
        End Select


    End Sub
    ''' <summary>
    ''' Each channel owns a 50-word block. Channel 0 starts at 20547 and channel 9 at 20547 + 450 =
    ''' 20997. The block is requested with count 50, and buffer words 0 through 47 are plotted.
    ''' </summary>
    Private Sub Update_HarmonicTHDValues(ByVal channel As Integer)
        Dim Res As Integer
        Dim i As Integer
        Dim thd_regs As Integer() = New Integer(16) {}
        Dim thd_addr As Integer
        Dim ser As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series

        thd_addr = 20547 + 50 * channel ' THD Base Addr

        Select Case channel
            Case 0
                ser = Chart_THD.Series("V1")
            Case 1
                ser = Chart_THD.Series("V2")
            Case 2
                ser = Chart_THD.Series("V3")
            Case 3
                ser = Chart_THD.Series("U12")
            Case 4
                ser = Chart_THD.Series("U23")
            Case 5
                ser = Chart_THD.Series("U31")
            Case 6
                ser = Chart_THD.Series("I1")
            Case 7
                ser = Chart_THD.Series("I2")
            Case 8
                ser = Chart_THD.Series("I3")
            Case 9
                ser = Chart_THD.Series("IN")
        End Select

        Array.Clear(thd_regs, 0, thd_regs.Length)

        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' As in the scope read, the buffer is cleared before SetMBVars and the read, so unfilled
        ' words plot as 0.
        SetMBVars(CUShort(thd_addr), 50, 1)

        Res = Glb_ReadHoldingRegister()

        ' A failed read leaves the series untouched, so the columns from the last good read stay
        ' on screen.
        If Res = 1 Then
            With ser
                .Points.Clear()
                .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
                ' All 48 points are created first with placeholder values so they can be addressed
                ' by index. They are then overwritten in place, which keeps the point count at 48
                ' on every refresh.
                For j As Integer = 0 To 47
                    .Points.AddXY(j, 0)
                Next
                ' Word 0 is placed at X = 1, and words 1..47 at X = 3..49 (i + 2), so X = 2 never
                ' gets a column. Values are scaled by one tenth: raw 123 shows as 12.3, and raw
                ' 65526 (signed -10) shows as -1.0. Every point shows its value as a label.
                .Points(0).XValue = 1
                .Points(0).YValues(0) = UShortToShort(MBVariable.MBRdRegBuf(0)) / 10
                .Points(0).IsValueShownAsLabel = True
                For i = 1 To 47
                    .Points(i).XValue = i + 2
                    .Points(i).YValues(0) = UShortToShort(MBVariable.MBRdRegBuf(i)) / 10
                    .Points(i).IsValueShownAsLabel = True

                Next
                ' Makes the chart recompute its automatic axis ranges, so the Y axis fits the new
                ' column heights instead of the previous read.
                Chart_THD.ResetAutoValues()
            End With
        End If


    End Sub

    ''' <summary>
    ''' Reinterprets a 16-bit register word as two's-complement. Values above 32767 have 65536
    ''' subtracted, so 65535 becomes -1 and 32768 becomes -32768, while 0..32767 pass through
    ''' unchanged. The subtraction happens in Integer and always lands within Short range before
    ''' assignment. The method is Shared and needs no form instance.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UInt16) As Short
        Dim ret As Short
        If u > 32767 Then
            ret = u - 65536
        Else
            ret = CType(u, Short)
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Adds the ten spline series to Chart1 under the names every channel Select Case looks up. A
    ''' name changed here must be changed in those mappings too. Each series gets a default colour
    ''' that the colour buttons may later replace, and each is hidden from the legend.
    ''' </summary>
    Private Sub Init_ScopeChart()
        Chart1.Series.Add("V1")
        ' The starting range of ±4096 equals scale level 4 of the 1024-per-step scheme the scale
        ' buttons use (4 × 1024).
        Chart1.ChartAreas(0).AxisY.Maximum = 4096
        Chart1.ChartAreas(0).AxisY.Minimum = -4096
        Dim Ser As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("V1")
        With Ser
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Red
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("V2")
        Dim Ser1 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("V2")
        With Ser1
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Green
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("V3")
        Dim Ser2 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("V3")
        With Ser2
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Blue
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("U12")
        Dim Ser3 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("U12")
        With Ser3
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Aqua
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("U23")
        Dim Ser4 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("U23")
        With Ser4
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Bisque
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("U31")
        Dim Ser5 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("U31")
        With Ser5
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.HotPink
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("I1")
        Dim Ser6 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("I1")
        With Ser6
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.DarkRed
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("I2")
        Dim Ser7 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("I2")
        With Ser7
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.DarkGreen
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("I3")
        Dim Ser8 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("I3")
        With Ser8
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.DarkBlue
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart1.Series.Add("IN")
        Dim Ser9 As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series("IN")
        With Ser9
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Yellow
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

    End Sub
    ''' <summary>
    ''' Adds the same ten names, in the same order and with the same default colours as the scope
    ''' chart, but as column series on Chart_THD. Labels start off here, and
    ''' Update_HarmonicTHDValues switches them on per point when it fills a series.
    ''' </summary>
    Private Sub Init_HarmonicChart()
        Chart_THD.Series.Add("V1")
        Dim Ser As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("V1")
        With Ser
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Red
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("V2")
        Dim Ser1 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("V2")
        With Ser1
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Green
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("V3")
        Dim Ser2 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("V3")
        With Ser2
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Blue
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("U12")
        Dim Ser3 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("U12")
        With Ser3
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Aqua
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("U23")
        Dim Ser4 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("U23")
        With Ser4
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Bisque
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("U31")
        Dim Ser5 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("U31")
        With Ser5
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.HotPink
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("I1")
        Dim Ser6 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("I1")
        With Ser6
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.DarkRed
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("I2")
        Dim Ser7 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("I2")
        With Ser7
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.DarkGreen
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("I3")
        Dim Ser8 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("I3")
        With Ser8
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.DarkBlue
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("IN")
        Dim Ser9 As System.Windows.Forms.DataVisualization.Charting.Series = Chart_THD.Series("IN")
        With Ser9
            .IsVisibleInLegend = False
            .Color = System.Drawing.Color.Yellow
            .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

    End Sub

    ''' <summary>
    ''' ScopeScaleValue is capped at 7, giving at most ±7168. For example, level 3 becomes 4 and the
    ''' axis becomes ±4096. The axis is rewritten even when the cap blocks the increment.
    ''' </summary>
    Private Sub Btn_Scope_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Up.Click

        If ScopeScaleValue < 7 Then ScopeScaleValue = ScopeScaleValue + 1

        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * (-1024)

    End Sub

    ''' <summary>
    ''' ScopeScaleValue stops at 1, so the narrowest range is ±1024. For example, level 4 becomes 3
    ''' and gives ±3072.
    ''' </summary>
    Private Sub Btn_Scope_Scl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Down.Click

        If ScopeScaleValue > 1 Then ScopeScaleValue = ScopeScaleValue - 1

        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * (-1024)
    End Sub

    ''' <summary>
    ''' The colour handlers share the single Color_Dialog. On OK the chosen colour goes to the
    ''' Chart1 series only, so the Chart_THD column with the same name keeps its original colour.
    ''' The button background is painted to match, and Cancel leaves both unchanged.
    ''' </summary>
    Private Sub Btn_SelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V1").Color = Color_Dialog.Color
            Btn_SelectColor.BackColor = Color_Dialog.Color

        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the V1 button, applied to the V2 series.
    ''' </summary>
    Private Sub Btn_SelectColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor1.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V2").Color = Color_Dialog.Color
            Btn_SelectColor1.BackColor = Color_Dialog.Color

        End If
    End Sub
    Private Sub Btn_SelectColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor2.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V3").Color = Color_Dialog.Color
            Btn_SelectColor2.BackColor = Color_Dialog.Color

        End If
    End Sub
    ''' <summary>
    ''' Same pattern, applied to U12. The button number is one less than the order of the series
    ''' added in Init_ScopeChart.
    ''' </summary>
    Private Sub Btn_SelectColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor3.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U12").Color = Color_Dialog.Color
            Btn_SelectColor3.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectColor4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor4.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U23").Color = Color_Dialog.Color
            Btn_SelectColor4.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectColor5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor5.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U31").Color = Color_Dialog.Color
            Btn_SelectColor5.BackColor = Color_Dialog.Color
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, applied to the I1 series.
    ''' </summary>
    Private Sub Btn_SelectColor6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor6.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("I1").Color = Color_Dialog.Color
            Btn_SelectColor6.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectColor7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor7.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("I2").Color = Color_Dialog.Color
            Btn_SelectColor7.BackColor = Color_Dialog.Color
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, applied to the I3 series.
    ''' </summary>
    Private Sub Btn_SelectColor8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor8.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("I3").Color = Color_Dialog.Color
            Btn_SelectColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

End Class
End Namespace
