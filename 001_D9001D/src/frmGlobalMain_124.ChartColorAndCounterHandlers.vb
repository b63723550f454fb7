' Sets up two charts with nine series each, named V1, V2, V3, U12, U23, U31, I1, I2 and I3, and
' wires the form's buttons and check boxes to them. One chart draws the series as splines for the
' signal scope and the other as columns for harmonics. Scale buttons step a shared factor between
' 1 and 7 and rebuild the Y axis from it, colour buttons recolour one series through a shared
' ColorDialog, and check boxes set a flag in one of two nine-slot arrays and toggle that series'
' legend entry. Handlers always find series by name, so the names added in the two Init methods
' must match every handler. The counter handlers prompt for a value, scale it, call the unlock
' routine, stage the value in two registers at 0x1000 and then write &HAAAA to the counter's own
' register, reporting the result in a message box.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Logging
Imports System.Resources

Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

#Region "Scope & Harmonics"

    ''' <summary>
    ''' Conifures the Signal Scope Chart
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Init_ScopeChart()
        ' -- Clear/Setup Signal Analysis Chart
        ' Initialize Series of the Chart
        Chart1.Series.Add("V1")
        ' Configure Axis
        Chart1.ChartAreas(0).AxisY.Maximum = 4096
        ' The range ±4096 equals 4 × 1024, the same range the scope scale buttons produce at a
        ' scale of 4. The first click on either button replaces it.
        Chart1.ChartAreas(0).AxisY.Minimum = -4096
        ' Configure Series
        With Chart1.Series("V1")
            ' Every series starts hidden from the legend. The matching Chk_Harmonics_* check box
            ' later turns its legend entry on or off, so the legend lists only the ticked
            ' channels.
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Spline draws the points as a smoothed curve. This method only creates empty series
            ' and adds no points.
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            ' "ChartArea1" and "Legend1" must match the names of the chart area and legend defined
            ' on Chart1. The scale handlers reach the same area by index 0 instead, so both routes
            ' must point at one area.
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("V2")
        ' Configure Series
        With Chart1.Series("V2")
            ' The remaining eight blocks repeat the V1 settings and differ only in name and
            ' colour. A new channel needs a block here, one in Init_HarmonicChart, a colour button
            ' for each chart, a check box for each chart and a new index past 8 in both flag
            ' arrays.
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("V3")
        ' Configure Series
        With Chart1.Series("V3")
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("U12")
        ' Configure Series
        With Chart1.Series("U12")
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("U23")
        ' Configure Series
        With Chart1.Series("U23")
            .IsVisibleInLegend = False
            .Color = Color.Bisque
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("U31")
        ' Configure Series
        With Chart1.Series("U31")
            .IsVisibleInLegend = False
            .Color = Color.HotPink
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("I1")
        ' Configure Series
        With Chart1.Series("I1")
            .IsVisibleInLegend = False
            .Color = Color.DarkRed
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("I2")
        ' Configure Series
        With Chart1.Series("I2")
            .IsVisibleInLegend = False
            .Color = Color.DarkGreen
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart1.Series.Add("I3")
        ' Configure Series
        With Chart1.Series("I3")
            .IsVisibleInLegend = False
            .Color = Color.DarkBlue
            .ChartType = SeriesChartType.Spline
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
    End Sub
    '
    ''' <summary>
    ''' Conifures the HARMONICs Chart
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Init_HarmonicChart()
        '
        ' -- Clear/Setup Harmonics Chart
        Chart_THD.Series.Add("V1")
        ' Configure Series
        With Chart_THD.Series("V1")
            ' As in the scope chart, each series starts out of the legend until its Chk_THD_* box
            ' is ticked.
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Column draws each value as a bar. This method sets no Y-axis range, so Chart_THD
            ' keeps its designer range until a THD scale button is clicked; after that the range
            ' is 0 to THDScaleValue × 100.
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("V2")
        ' Configure Series
        With Chart_THD.Series("V2")
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("V3")
        ' Configure Series
        With Chart_THD.Series("V3")
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("U12")
        ' Configure Series
        With Chart_THD.Series("U12")
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("U23")
        ' Configure Series
        With Chart_THD.Series("U23")
            .IsVisibleInLegend = False
            .Color = Color.Bisque
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("U31")
        ' Configure Series
        With Chart_THD.Series("U31")
            .IsVisibleInLegend = False
            .Color = Color.HotPink
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("I1")
        ' Configure Series
        With Chart_THD.Series("I1")
            .IsVisibleInLegend = False
            .Color = Color.DarkRed
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("I2")
        ' Configure Series
        With Chart_THD.Series("I2")
            .IsVisibleInLegend = False
            .Color = Color.DarkGreen
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
        ' Initialize Series of the Chart
        Chart_THD.Series.Add("I3")
        ' Configure Series
        With Chart_THD.Series("I3")
            .IsVisibleInLegend = False
            .Color = Color.DarkBlue
            .ChartType = SeriesChartType.Column
            .XValueType = ChartValueType.Int32
            .XAxisType = AxisType.Primary
            .YAxisType = AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        '
    End Sub
    '
    Private Sub Btn_Scope_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scope_Scl_Up.Click

        ' ScopeScaleValue is clamped to 1 through 7. At 7 the click leaves the value unchanged,
        ' but the axis range below is still reapplied.
        If ScopeScaleValue < 7 Then
            ScopeScaleValue = ScopeScaleValue + 1
        End If
        ' The range is symmetric about zero: a scale of 7 gives −7168 to 7168, and a scale of 1
        ' gives −1024 to 1024.
        Chart1.ChartAreas(0).AxisY.Maximum = (ScopeScaleValue * 1024)
        Chart1.ChartAreas(0).AxisY.Minimum = (ScopeScaleValue * (-1024))

    End Sub

    Private Sub Btn_Scope_Scl_Down_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scope_Scl_Down.Click

        ' The lower bound of 1 keeps the axis from collapsing to 0 to 0, which a scale of 0 would
        ' produce.
        If ScopeScaleValue > 1 Then
            ScopeScaleValue = ScopeScaleValue - 1
        End If
        ' Stepping down from 4 to 3, for example, changes the axis from ±4096 to ±3072.
        Chart1.ChartAreas(0).AxisY.Maximum = (ScopeScaleValue * 1024)
        Chart1.ChartAreas(0).AxisY.Minimum = (ScopeScaleValue * (-1024))

    End Sub

    Private Sub Btn_SelectColor_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor.Click
        ' Color_Dialog is shared by every picker on both charts, so it opens on the colour last
        ' chosen anywhere, not on this series' current colour. Cancel leaves both the series and
        ' the button unchanged.
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("V1").Color = Color_Dialog.Color
            ' The button's background is set to the new series colour, so the button also serves
            ' as a colour key for that series.
            Btn_SelectColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Btn_SelectColor1 to Btn_SelectColor8 map in order to V2, V3, U12, U23, U31, I1, I2 and I3,
    ''' the same order in which Init_ScopeChart adds the series.
    ''' </summary>
    Private Sub Btn_SelectColor1_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor1.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("V2").Color = Color_Dialog.Color
            Btn_SelectColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor2_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor2.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("V3").Color = Color_Dialog.Color
            Btn_SelectColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor3_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor3.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("U12").Color = Color_Dialog.Color
            Btn_SelectColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor4_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor4.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("U23").Color = Color_Dialog.Color
            Btn_SelectColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor5_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor5.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("U31").Color = Color_Dialog.Color
            Btn_SelectColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor6_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor6.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("I1").Color = Color_Dialog.Color
            Btn_SelectColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor7_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor7.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("I2").Color = Color_Dialog.Color
            Btn_SelectColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor8.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart1.Series("I3").Color = Color_Dialog.Color
            Btn_SelectColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' THDScaleValue uses the same 1 to 7 clamp as the scope scale.
    ''' </summary>
    Private Sub Btn_THD_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Scl_Up.Click
        If THDScaleValue < 7 Then
            THDScaleValue += 1
        End If
        ' The top of the THD axis grows by 100 per step, so scales 1 to 7 give ceilings of 100 to
        ' 700.
        Chart_THD.ChartAreas(0).AxisY.Maximum = (THDScaleValue * 100)
        ' Multiplying by 0 always yields 0, so the minimum stays at 0 whatever the scale.
        Chart_THD.ChartAreas(0).AxisY.Minimum = (THDScaleValue * 0)
    End Sub

    Private Sub Btn_THD_Scl_Down_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Scl_Down.Click
        If THDScaleValue > 1 Then
            THDScaleValue -= 1
        End If
        ' Stepping down from 3 to 2, for example, lowers the ceiling from 300 to 200.
        Chart_THD.ChartAreas(0).AxisY.Maximum = (THDScaleValue * 100)
        Chart_THD.ChartAreas(0).AxisY.Minimum = (THDScaleValue * 0)
    End Sub

    ''' <summary>
    ''' Btn_SelectTHDColor and Btn_SelectTHDColor1 to 8 recolour Chart_THD's V1 to I3 in series
    ''' order. They never touch Chart1, so the two charts can show a channel in different colours.
    ''' </summary>
    Private Sub Btn_SelectTHDColor_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor.Click
        If (Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Chart_THD.Series("V1").Color = Color_Dialog.Color
            Btn_SelectTHDColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor1_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor1.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("V2").Color = Color_Dialog.Color
            Btn_SelectTHDColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor2_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor2.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("V3").Color = Color_Dialog.Color
            Btn_SelectTHDColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor3_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor3.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("U12").Color = Color_Dialog.Color
            Btn_SelectTHDColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor4_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor4.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("U23").Color = Color_Dialog.Color
            Btn_SelectTHDColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor5_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor5.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("U31").Color = Color_Dialog.Color
            Btn_SelectTHDColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor6_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor6.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("I1").Color = Color_Dialog.Color
            Btn_SelectTHDColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor7_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor7.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("I2").Color = Color_Dialog.Color
            Btn_SelectTHDColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor8.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("I3").Color = Color_Dialog.Color
            Btn_SelectTHDColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The Chk_Harmonics_* boxes act on Chart1, the scope chart, and fill HarmonicScopeChannles in
    ''' series order, from L1 at index 0 to I3 at index 8. Each handler sets the flag and the legend
    ''' entry but does not show or hide the plotted series itself.
    ''' </summary>
    Private Sub Chk_Harmonics_L1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L1.CheckedChanged
        HarmonicScopeChannles(0) = CBool(Chk_Harmonics_L1.Checked)
        Chart1.Series("V1").IsVisibleInLegend = Chk_Harmonics_L1.Checked
    End Sub

    Private Sub Chk_Harmonics_L2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L2.CheckedChanged
        HarmonicScopeChannles(1) = CBool(Chk_Harmonics_L2.Checked)
        Chart1.Series("V2").IsVisibleInLegend = Chk_Harmonics_L2.Checked
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this handler to Chk_Harmonics_L3.
    ''' </summary>
    Private Sub Chk_Harmnonics_L3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L3.CheckedChanged
        HarmonicScopeChannles(2) = CBool(Chk_Harmonics_L3.Checked)
        Chart1.Series("V3").IsVisibleInLegend = Chk_Harmonics_L3.Checked
    End Sub

    ''' <summary>
    ''' The three U series use indices 3, 4 and 5, following V1 to V3 at 0 to 2.
    ''' </summary>
    Private Sub Chk_Harmonics_U12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U12.CheckedChanged
        HarmonicScopeChannles(3) = CBool(Chk_Harmonics_U12.Checked)
        Chart1.Series("U12").IsVisibleInLegend = Chk_Harmonics_U12.Checked
    End Sub

    Private Sub Chk_Harmonics_U23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U23.CheckedChanged
        HarmonicScopeChannles(4) = CBool(Chk_Harmonics_U23.Checked)
        Chart1.Series("U23").IsVisibleInLegend = Chk_Harmonics_U23.Checked
    End Sub

    Private Sub Chk_Harmonics_U31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U31.CheckedChanged
        HarmonicScopeChannles(5) = CBool(Chk_Harmonics_U31.Checked)
        Chart1.Series("U31").IsVisibleInLegend = Chk_Harmonics_U31.Checked
    End Sub

    Private Sub Chk_Harmonics_I1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I1.CheckedChanged
        HarmonicScopeChannles(6) = CBool(Chk_Harmonics_I1.Checked)
        Chart1.Series("I1").IsVisibleInLegend = Chk_Harmonics_I1.Checked
    End Sub

    Private Sub Chk_Harmonics_I2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I2.CheckedChanged
        HarmonicScopeChannles(7) = CBool(Chk_Harmonics_I2.Checked)
        Chart1.Series("I2").IsVisibleInLegend = Chk_Harmonics_I2.Checked
    End Sub

    Private Sub Chk_Harmonics_I3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I3.CheckedChanged
        HarmonicScopeChannles(8) = CBool(Chk_Harmonics_I3.Checked)
        Chart1.Series("I3").IsVisibleInLegend = Chk_Harmonics_I3.Checked
    End Sub

    ''' <summary>
    ''' The Chk_THD_* boxes repeat the same 0 to 8 order but write HarmonicTHDChannels and change
    ''' only Chart_THD's legend.
    ''' </summary>
    Private Sub Chk_THD_V1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_V1.CheckedChanged
        HarmonicTHDChannels(0) = CBool(Chk_THD_V1.Checked)
        Chart_THD.Series("V1").IsVisibleInLegend = Chk_THD_V1.Checked
    End Sub

    Private Sub Chk_THD_V2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_V2.CheckedChanged
        HarmonicTHDChannels(1) = CBool(Chk_THD_V2.Checked)
        Chart_THD.Series("V2").IsVisibleInLegend = Chk_THD_V2.Checked
    End Sub

    Private Sub Chk_THD_V3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_V3.CheckedChanged
        HarmonicTHDChannels(2) = CBool(Chk_THD_V3.Checked)
        Chart_THD.Series("V3").IsVisibleInLegend = Chk_THD_V3.Checked
    End Sub

    Private Sub Chk_THD_U12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_U12.CheckedChanged
        HarmonicTHDChannels(3) = CBool(Chk_THD_U12.Checked)
        Chart_THD.Series("U12").IsVisibleInLegend = Chk_THD_U12.Checked
    End Sub

    Private Sub Chk_THD_U23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_U23.CheckedChanged
        HarmonicTHDChannels(4) = CBool(Chk_THD_U23.Checked)
        Chart_THD.Series("U23").IsVisibleInLegend = Chk_THD_U23.Checked
    End Sub

    Private Sub Chk_THD_U31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_U31.CheckedChanged
        HarmonicTHDChannels(5) = CBool(Chk_THD_U31.Checked)
        Chart_THD.Series("U31").IsVisibleInLegend = Chk_THD_U31.Checked
    End Sub

    Private Sub Chk_THD_I1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_I1.CheckedChanged
        HarmonicTHDChannels(6) = CBool(Chk_THD_I1.Checked)
        Chart_THD.Series("I1").IsVisibleInLegend = Chk_THD_I1.Checked
    End Sub

    Private Sub Chk_THD_I2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_I2.CheckedChanged
        HarmonicTHDChannels(7) = CBool(Chk_THD_I2.Checked)
        Chart_THD.Series("I2").IsVisibleInLegend = Chk_THD_I2.Checked
    End Sub

    ''' <summary>
    ''' Index 8 is the highest slot any handler writes, so both flag arrays need at least nine
    ''' elements.
    ''' </summary>
    Private Sub Chk_THD_I3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_I3.CheckedChanged
        HarmonicTHDChannels(8) = CBool(Chk_THD_I3.Checked)
        Chart_THD.Series("I3").IsVisibleInLegend = Chk_THD_I3.Checked
    End Sub

#End Region

#Region "Counters"

    ''' <summary>
    ''' Writes Counter Value or 32 Bits, 2 Registers
    ''' </summary>
    ''' <param name="tmpMultiply">Counter Multiply</param>
    ''' <param name="tmpAddr">Register Start Address of the Counter</param>
    ''' <remarks></remarks>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UShort)
        'Writes the input Value to be set for the Counter
        Dim tmpString As String      'takes the input value
        ' CValue is a UInt32, so it cannot hold a negative count. It is reset to 0 before each
        ' prompt.
        Dim CValue As UInt32

        ' Any exception ends the method, and the Catch tells the operator the update failed.
        Try
            'take the input from the operator
            CValue = 0
            ' InputBox returns an empty string when the operator cancels, and IsNumeric of an
            ' empty string is False. Cancelling therefore ends at the "Non Numeric Value Typed"
            ' message.
            tmpString = InputBox("Set Counter Value :", "Rainbow Plus")
            ' IsNumeric also accepts strings such as "12.5" or "-3", so the IsUint32 test below is
            ' a second gate before the value reaches a UInt32.
            If IsNumeric(tmpString) Then
                If IsUint32(tmpString) = True Then                      'check if input is within UInt32 Range and integerS
                    UInt32.TryParse(tmpString, CValue)                  'convert String then to Unit 32
                    ' The value is scaled before writing. With a multiplier of 10, typing 1234
                    ' writes 12340. UInt32 times Integer is computed as Long and then narrowed
                    ' back to UInt32. Above 429496729 with a multiplier of 10, the product exceeds
                    ' UInt32.MaxValue and the narrowing throws an OverflowException. The
                    ' Catch then reports the update as failed.
                    If Write_CounterValueUint32(CValue * tmpMultiply, tmpAddr) = True Then
                        ' This message appears only when Write_CounterValueUint32 returns True,
                        ' that is, when the unlock and both writes each returned 1.
                        MsgBox("Counter Value Succesfully Updated")
                    Else
                        MsgBox("Counter Value Update Failed")
                    End If
                Else
                    ' Any numeric string for which IsUint32 returns False ends here.
                    MsgBox("Value must be a decimal")
                End If
            Else
                MsgBox("Non Numeric Value Typed")
            End If
        Catch ex As Exception
            ' Exceptions from the prompt, the parse, the scaling or the write all land here and
            ' show the same text as a refused write. The operator cannot tell the two cases apart.
            MsgBox("Counter Value Update Failed")
        End Try

    End Sub

    ''' <summary>
    ''' Writes Counter value of type Uint32 i.e. 32bit value = 2 Registers
    ''' </summary>
    ''' <param name="CVal">Counter Value</param>
    ''' <param name="Addr">Register Addess</param>
    ''' <returns>Return True or False if Succeded or Failed respective.</returns>
    ''' <remarks></remarks>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UShort) As Boolean
        ' Holds the status codes returned by the unlock and the write calls. The function returns
        ' True only if the unlock, the two-register write and the single write all return 1.
        Dim RetValue As Integer
        ' Any exception in the unlock or in either write makes the function return False, so
        ' callers get one pass/fail result and no error detail.
        Try

            'Unlock First check return status
            RetValue = UnLockDevCnfgRdPassWord()
            ' Nothing is written unless the unlock call returns exactly 1. Any other code returns
            ' False at once.
            If RetValue = 1 Then        'Unlocked SuccessFully

                'Write the Required regisrers for LSB & MSB 
                MBWrRegBuf(1) = (CVal >> 16) And (UInt16.MaxValue)
                ' Together with the line above, this splits the 32-bit value into two 16-bit
                ' registers, low half at index 0 and high half at index 1. For example, 70000
                ' (0x00011170) gives 0x1170 = 4464 at index 0 and 1 at index 1, while 12340 gives
                ' 12340 and 0.
                MBWrRegBuf(0) = (CVal And UInt16.MaxValue)
                ' Glb_WriteMultiRegister takes no arguments, so it must work from these shared
                ' settings and from MBWrRegBuf. Both have to be set before the call, and the count
                ' of 2 matches the two buffer entries just filled.
                SetMBVars(4096, 2, 1)                           'Addr=0x1000=4096
                ' A return code of 1 means success, the same convention the unlock call uses.
                RetValue = Glb_WriteMultiRegister()
                If (RetValue = 1) Then
                    ' The constant reaches the device through MBRegisterDataVar, the shared value
                    ' that Glb_WriteSingleRegister uses. The caller's address is the target of
                    ' this single-register write.
                    MBRegisterDataVar = &HAAAA
                    ' This step runs only after the staged write returned 1, so the counter's
                    ' register is written only once both halves were accepted. If the staged write
                    ' fails, nothing is sent to the counter's address.
                    SetMBVars(Addr, 1, 1)               'Counter Address = 0xAAAA
                    If Glb_WriteSingleRegister() = 1 Then
                        Write_CounterValueUint32 = True         ' = return true
                    Else
                        Write_CounterValueUint32 = False
                    End If
                Else
                    ' A failed or refused staged write returns False here. The unlock step is not
                    ' reversed on any failure path.
                    Write_CounterValueUint32 = False
                End If
            Else
                Write_CounterValueUint32 = False
            End If

        Catch ex As Exception
            Write_CounterValueUint32 = False
        End Try
    End Function

    ''' <summary>
    ''' Every counter button passes a multiplier of 10 and a register address. The scaled value
    ''' itself always goes to 0x1000, so the address only sets where &amp;HAAAA is written.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWImp1_Set.Click
        Call Write_CounterValue(10, &H4008)         'Address to be written
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWExp1_Set.Click
        ' 0x4009 is the register after 0x4008, used by the previous button.
        Call Write_CounterValue(10, &H4009)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kVArInd1_Set.Click
        ' The addresses continue in sequence with 0x400A.
        Call Write_CounterValue(10, &H400A)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kVArCap1_Set.Click
        ' 0x400B ends the run of consecutive addresses that began at 0x4008.
        Call Write_CounterValue(10, &H400B)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWImp2_Set.Click
        ' This button uses 0x400D. No handler here writes to 0x400C.
        Call Write_CounterValue(10, &H400D)
    End Sub

#End Region

End Class
End Namespace
