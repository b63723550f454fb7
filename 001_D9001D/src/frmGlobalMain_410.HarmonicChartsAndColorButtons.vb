' Reads harmonic waveform and per-order data from a device through Modbus holding-register reads,
' then plots it on two charts of the main form: a spline chart of samples (Chart1) and a column
' chart of per-order values (Chart_THD). Both Init methods must run first. The update methods and
' every color handler look up series by the names V1, V2, V3, U12, U23, U31, I1, I2, I3 and IN,
' which those Init methods create. Each update clears the shared buffer MBRdRegBuf, fills it
' through SetMBVars and Glb_ReadHoldingRegister, and converts words to signed with UShortToShort;
' it replaces a series' points only when the read returns 1. Button handlers step each chart's Y
' range between steps 1 and 7, and recolor a series through one shared color dialog.
Imports System
Imports System.IO.Ports

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32


Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region "Function for modbus Variable"

    ''' <summary>
    ''' Maps channel 0–9 to one Chart1 series, then reads a block starting at the scope-channel
    ''' register and plots it. Afterwards, the channel code the device reported decides which
    ''' harmonics checkbox and color button are switched on. It must be called after
    ''' Init_ScopeChart, because the series are found by name.
    ''' </summary>
    Private Sub Update_HarmonicScopeValues(ByVal channel As Integer)
        '====================================================================
        'Description:   Update scope values
        'Dependencies:  
        'Arguments:     channel is the channel of phase
        'Returns:       none
        '\======================================================================
        Dim ModBusResult As Integer
        Dim i As Integer
        Dim Harmonic_status As Integer
        Dim TmgPointer As MBRegAddr_410
        Dim Valuesbuffer(256) As Integer
        ' TmgPointer is the MBRegAddr_410 entry for the scope-channel register, the start of the
        ' block read below.
        TmgPointer = MBRegAddr_410.ScopeChannel
        Dim serie1 As New DataVisualization.Charting.Series
        ' Channel order 0–9 is V1, V2, V3, U12, U23, U31, I1, I2, I3, IN. Update_HarmonicTHDValues
        ' and the ScopeChannel cases below use the same order.
        Select Case channel
            Case 0
                serie1 = Chart1.Series("V1")
            Case 1
                serie1 = Chart1.Series("V2")
            Case 2
                serie1 = Chart1.Series("V3")
            Case 3
                serie1 = Chart1.Series("U12")
            Case 4
                serie1 = Chart1.Series("U23")
            Case 5
                serie1 = Chart1.Series("U31")
            Case 6
                serie1 = Chart1.Series("I1")
            Case 7
                serie1 = Chart1.Series("I2")
            Case 8
                serie1 = Chart1.Series("I3")
            Case 9
                serie1 = Chart1.Series("IN")
        End Select

        Array.Clear(Valuesbuffer, 0, Valuesbuffer.Length)
        'From address "Scope Channel", read 64 words in byte
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' MBRdRegBuf is shared by both update methods, so it is cleared just before the read and
        ' consumed just after it; another read in between would overwrite its contents.
        SetMBVars(TmgPointer, 64, 2)
        ' A result of 1 is the only value treated as success. Any other result leaves the series
        ' with the points from its last successful update.
        ModBusResult = Glb_ReadHoldingRegister()

        If (ModBusResult = 1) Then
            '*** pack COMM data in Channelbuf to Valuebuf before exit ***
            ScopeChannel = MBRdRegBuf(0)
            With serie1
                ' Clearing first makes each update replace the trace instead of appending to it.
                .Points.Clear()
                ' Words 1 to 101 become 101 points spaced 5 apart on X: word 1 at X=5, word 50 at
                ' X=250 and word 101 at X=505. Each raw word is reinterpreted as signed, so 65535
                ' plots as -1.
                For i = 1 To 101
                    .Points.AddXY(i * 5, UShortToShort(MBRdRegBuf(i)))
                Next
            End With
        End If
        ' This runs even when the read failed; ScopeChannel then keeps the value from the last
        ' successful read. Codes 0–9 check and enable the matching harmonics checkbox, enable its
        ' color button and call the matching RemoveScopeCheckBox routine. Any other code changes
        ' nothing here.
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
    ''' Reads the per-order values of one channel from its block of 50 registers and redraws that
    ''' channel's column series on Chart_THD, dividing each raw word by 10. It requires
    ''' Init_HarmonicChart to have created the series.
    ''' </summary>
    Private Sub Update_HarmonicTHDValues(ByVal channel As Integer)
        '====================================================================
        'Description:   Update THD values
        'Dependencies:  
        'Arguments:     channel is the channel of phase
        'Returns:       none
        '\======================================================================
        Dim ModBusResult As Integer
        Dim i As Integer
        Dim Harmonic_reg As Integer
        Dim Harmonic_status As Integer
        Dim Valuesbuffer(16) As Integer
        ' Each channel owns 50 consecutive registers starting at &H5043. Channel 0 starts at
        ' &H5043, channel 2 at &H5043 + 100 = &H50A7, and channel 9 at &H5043 + 450 = &H5205.
        Harmonic_reg = &H5043 + (50 * channel)
        Dim serie1 As New DataVisualization.Charting.Series
        Select Case channel
            Case 0
                serie1 = Chart_THD.Series("V1")
            Case 1
                serie1 = Chart_THD.Series("V2")
            Case 2
                serie1 = Chart_THD.Series("V3")
            Case 3
                serie1 = Chart_THD.Series("U12")
            Case 4
                serie1 = Chart_THD.Series("U23")
            Case 5
                serie1 = Chart_THD.Series("U31")
            Case 6
                serie1 = Chart_THD.Series("I1")
            Case 7
                serie1 = Chart_THD.Series("I2")
            Case 8
                serie1 = Chart_THD.Series("I3")
            Case 9
                serie1 = Chart_THD.Series("IN")
        End Select

        Array.Clear(Valuesbuffer, 0, Valuesbuffer.Length)
        'From address &H5043, read 50 words in byte
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' &H32 is 50 registers, exactly one channel's block, so the read ends where the next
        ' channel's block begins.
        SetMBVars(Harmonic_reg, &H32, 1)
        ModBusResult = Glb_ReadHoldingRegister()

        ' On any result other than 1, the series keeps its previous bars and labels.
        If (ModBusResult = 1) Then
            '*** pack COMM data in Channelbuf to Valuebuf before exit ***
            With serie1
                .Points.Clear()
                ' The bars stay on the primary X axis, the same axis Init_HarmonicChart assigns.
                .XAxisType = DataVisualization.Charting.AxisType.Primary
                ' 48 placeholder points are created first and then overwritten in place below, so
                ' after each successful read the series holds exactly 48 bars.
                For i = 0 To 47
                    .Points.AddXY(i, 0)
                Next

                ' Word 0 is placed at X=1 and word i at X=i+2, so X=2 has no bar and word 47 lands
                ' at X=49. Words 48 and 49 of the 50 read are not plotted.
                .Points(0).XValue = 1
                ' Dividing with / gives a Double, so a raw word of 125 shows as 12.5, and 65531
                ' (-5 signed) shows as -0.5.
                .Points(0).YValues(0) = UShortToShort(MBRdRegBuf(0)) / 10
                .Points(0).IsValueShownAsLabel = True
                For i = 1 To 47
                    .Points(i).XValue = (i + 2)
                    ' Labels are switched on per point, so every bar prints its scaled value after
                    ' a successful read, although Init_HarmonicChart starts the series with labels
                    ' off.
                    .Points(i).YValues(0) = UShortToShort(MBRdRegBuf(i)) / 10
                    .Points(i).IsValueShownAsLabel = True
                Next
                ' ResetAutoValues makes the chart recompute its automatic values for the points
                ' just written.
                Chart_THD.ResetAutoValues()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Reinterprets a 16-bit register word as two's-complement signed: 0–32767 pass through
    ''' unchanged, 32768 becomes -32768 and 65535 becomes -1. The subtraction is done in Integer
    ''' because 65536 is an Integer literal, so it cannot overflow before CShort narrows the result.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UShort) As Short
        Return If(u > Short.MaxValue, CShort(u - 65536), CShort(u))
    End Function

#End Region
#Region "Sub for init chart"
    ''' <summary>
    ''' Creates the ten scope series on Chart1 in channel order, each with a fixed default color,
    ''' and sets the initial Y range. It must run once before any scope update or scope color
    ''' button. Adding a name that already exists in a chart's series collection throws, so a second
    ''' call fails at V1.
    ''' </summary>
    Private Sub Init_ScopeChart()

        ' Add 10 setRange for Y axis
        Chart1.Series.Add("V1")
        ' ±4096 equals the range the scale buttons give at step 4 (4 × 1024).
        Chart1.ChartAreas(0).AxisY.Maximum = 4096
        Chart1.ChartAreas(0).AxisY.Minimum = -4096

        With Chart1.Series("V1")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Spline draws a smoothed curve through the 101 samples of each update. Every series
            ' uses the primary axes, ChartArea1 and Legend1, so all traces overlay on one set of
            ' axes; the chart must contain an area and a legend with those names.
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '-----------
        Chart1.Series.Add("V2")
        With Chart1.Series("V2")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' 
        Chart1.Series.Add("V3")
        With Chart1.Series("V3")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '

        Chart1.Series.Add("U12")
        With Chart1.Series("U12")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '--------
        Chart1.Series.Add("U23")
        With Chart1.Series("U23")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Bisque
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '--

        Chart1.Series.Add("U31")
        With Chart1.Series("U31")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.HotPink
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        'add Serie
        Chart1.Series.Add("I1")
        With Chart1.Series("I1")
            'initialise Serie

            .IsVisibleInLegend = False
            .Color = Color.DarkRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '-----------
        Chart1.Series.Add("I2")
        With Chart1.Series("I2")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.DarkGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' 
        Chart1.Series.Add("I3")
        With Chart1.Series("I3")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.DarkBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '

        Chart1.Series.Add("IN")
        With Chart1.Series("IN")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Yellow
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
    End Sub
    ''' <summary>
    ''' Creates the same ten series names on Chart_THD as column series, with the same default
    ''' colors as the scope traces. This method sets no Y range; the THD scale buttons are what set
    ''' one.
    ''' </summary>
    Private Sub Init_HarmonicChart()

        'add Serie

        Chart_THD.Series.Add("V1")
        With Chart_THD.Series("V1")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Column draws one bar per point, so the 48 points written by Update_HarmonicTHDValues
            ' give 48 bars per channel.
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"

        End With
        '-----------
        Chart_THD.Series.Add("V2")
        With Chart_THD.Series("V2")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' 
        Chart_THD.Series.Add("V3")
        With Chart_THD.Series("V3")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '

        Chart_THD.Series.Add("U12")
        With Chart_THD.Series("U12")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '--------
        Chart_THD.Series.Add("U23")
        With Chart_THD.Series("U23")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Bisque
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '--

        Chart_THD.Series.Add("U31")
        With Chart_THD.Series("U31")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.HotPink
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        'add Serie
        Chart_THD.Series.Add("I1")
        With Chart_THD.Series("I1")
            'initialise Serie

            .IsVisibleInLegend = False
            .Color = Color.DarkRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '-----------
        Chart_THD.Series.Add("I2")
        With Chart_THD.Series("I2")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.DarkGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' 
        Chart_THD.Series.Add("I3")
        With Chart_THD.Series("I3")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.DarkBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '

        Chart_THD.Series.Add("IN")
        ' Series names here must match the strings used in Update_HarmonicTHDValues and the THD
        ' color handlers exactly; looking up a name that was never added throws.
        With Chart_THD.Series("IN")
            'initialise Serie
            .IsVisibleInLegend = False
            .Color = Color.Yellow
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
    End Sub
#End Region
#Region "Button Click Event"

    ''' <summary>
    ''' Widens the scope Y range by one step of 1024, up to step 7 (±7168). The check only blocks
    ''' further increments, so ScopeScaleValue stays within 1–7 as long as it starts there. The axis
    ''' is reassigned even when the step did not change.
    ''' </summary>
    Private Sub Btn_Scope_Scl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Up.Click
        'Change range of chart
        If (ScopeScaleValue < 7) Then ScopeScaleValue = ScopeScaleValue + 1
        'change range
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024
    End Sub
    ''' <summary>
    ''' Narrows the range by one step, down to step 1; for example, going from step 3 to step 2
    ''' changes ±3072 to ±2048.
    ''' </summary>
    Private Sub Btn_Scope_Scl_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Down.Click
        'Change range of chart
        If (ScopeScaleValue > 1) Then ScopeScaleValue = ScopeScaleValue - 1
        'change range
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024
    End Sub
    ''' <summary>
    ''' Every color handler opens the same Color_Dialog, which starts from the color last chosen in
    ''' any handler; Cancel leaves everything unchanged. On OK the color goes to the Chart1 series
    ''' and is echoed as the button's back color, so the button shows the series' current color.
    ''' </summary>
    Private Sub Btn_SelectColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V1").Color = Color_Dialog.Color
            Btn_SelectColor.BackColor = Color_Dialog.Color
        End If
    End Sub


    ''' <summary>
    ''' The button suffix N maps to channel N: Btn_SelectColor1 recolors V2 (channel 1), up to
    ''' Btn_SelectColor9 for IN (channel 9). These are the buttons Update_HarmonicScopeValues
    ''' enables.
    ''' </summary>
    Private Sub Btn_SelectColor1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor1.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V2").Color = Color_Dialog.Color
            Btn_SelectColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor2.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V3").Color = Color_Dialog.Color
            Btn_SelectColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor3.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U12").Color = Color_Dialog.Color
            Btn_SelectColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor4.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U23").Color = Color_Dialog.Color
            Btn_SelectColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor5.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U31").Color = Color_Dialog.Color
            Btn_SelectColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor6.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("I1").Color = Color_Dialog.Color
            Btn_SelectColor6.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_SelectColor7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor7.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("I2").Color = Color_Dialog.Color
            Btn_SelectColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor8.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("I3").Color = Color_Dialog.Color
            Btn_SelectColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectColor9 is enabled by Update_HarmonicScopeValues when the device reports channel
    ''' code 9.
    ''' </summary>
    Private Sub Btn_SelectColor9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectColor9.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("IN").Color = Color_Dialog.Color
            Btn_SelectColor9.BackColor = Color_Dialog.Color
        End If
    End Sub



    '--------------

    Private Sub Btn_THD_Scl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_THD_Scl_Up.Click
        'Change range of chart
        If (THDScaleValue < 7) Then THDScaleValue = THDScaleValue + 1
        'change range
        Chart_THD.ChartAreas(0).AxisY.Maximum = THDScaleValue * 100
        ' The minimum is THDScaleValue × 0, so the axis always starts at 0. The maximum runs from
        ' 100 at step 1 to 700 at step 7.
        Chart_THD.ChartAreas(0).AxisY.Minimum = THDScaleValue * 0
    End Sub
    ''' <summary>
    ''' Lowers the THD maximum by 100 per press, down to 100 at step 1; for example, step 3 to step
    ''' 2 changes 300 to 200. The same 1–7 limits as the scope buttons apply.
    ''' </summary>
    Private Sub Btn_THD_Scl_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_THD_Scl_Down.Click
        'Change range of chart
        If (THDScaleValue > 1) Then THDScaleValue = THDScaleValue - 1
        'change range
        Chart_THD.ChartAreas(0).AxisY.Maximum = THDScaleValue * 100
        Chart_THD.ChartAreas(0).AxisY.Minimum = THDScaleValue * 0
    End Sub
    ''' <summary>
    ''' Recolors bars in Chart_THD only. The scope trace of the same channel keeps its own color,
    ''' since each chart owns a separate series with that name.
    ''' </summary>
    Private Sub Btn_SelectTHDColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("V1").Color = Color_Dialog.Color
            Btn_SelectTHDColor.BackColor = Color_Dialog.Color
        End If
    End Sub


    ''' <summary>
    ''' THD color buttons follow the same suffix-to-channel mapping as the scope buttons:
    ''' Btn_SelectTHDColor1 is V2, up to Btn_SelectTHDColor8 for I3.
    ''' </summary>
    Private Sub Btn_SelectTHDColor1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor1.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("V2").Color = Color_Dialog.Color
            Btn_SelectTHDColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor2.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("V3").Color = Color_Dialog.Color
            Btn_SelectTHDColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor3.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("U12").Color = Color_Dialog.Color
            Btn_SelectTHDColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor4.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("U23").Color = Color_Dialog.Color
            Btn_SelectTHDColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor5.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("U31").Color = Color_Dialog.Color
            Btn_SelectTHDColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor6.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("I1").Color = Color_Dialog.Color
            Btn_SelectTHDColor6.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_SelectTHDColor7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor7.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("I2").Color = Color_Dialog.Color
            Btn_SelectTHDColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectTHDColor8 recolors I3, channel 8. The dialog result is checked, so a cancelled
    ''' pick leaves both the bars and the button color as they were.
    ''' </summary>
    Private Sub Btn_SelectTHDColor8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor8.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("I3").Color = Color_Dialog.Color
            Btn_SelectTHDColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

#End Region
End Class
End Namespace
