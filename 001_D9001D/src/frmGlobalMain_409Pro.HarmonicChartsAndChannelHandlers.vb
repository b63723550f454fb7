' Builds and drives two charts on the main form: Chart1, a smoothed waveform view, and Chart_THD,
' a column view. Each chart holds nine series named V1, V2, V3, U12, U23, U31, I1, I2 and I3,
' always in that order. The two Init routines create the series, and every later handler finds
' them again by that exact name, so the names must stay in step across series, colour buttons and
' check boxes. Scale buttons step a counter between 1 and 7 and recompute the Y axis from it, and
' colour buttons recolour one series through a single shared dialog. Check boxes store a
' per-channel flag in arrays indexed 0 to 8 in series order and show the matching legend entry;
' only the waveform check boxes also send the channel index through MBVariable when ticked.
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds the nine spline series to Chart1 with identical axis, area, legend and label settings,
    ''' so they differ only in colour. Every series starts hidden from the legend, and the
    ''' Chk_Harmonics handlers turn each entry on later. All handlers below look these series up by
    ''' name, so they rely on this routine having run first.
    ''' </summary>
    Private Sub Init_ScopeChart()

        ' 電壓
        Chart1.Series.Add("V1")
        ' The starting range of ±4096 equals step 4 of the scale buttons (4 × 1024).
        ' ScopeScaleValue is not set here, so the first Up or Down click recomputes the range from
        ' whatever that counter holds, not from this range.
        Chart1.ChartAreas(0).AxisY.Maximum = 4096
        Chart1.ChartAreas(0).AxisY.Minimum = -4096

        ' The series is looked up again by the name just added. The block below is repeated
        ' unchanged for all nine series, so a change made to one usually belongs on all of them.
        With Chart1.Series("V1")
            .IsVisibleInLegend = False
            .Color = Color.Red
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ' No points are added here; X values are only declared as integers so later points are
            ' plotted against whole-number positions.
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            ' ChartArea and Legend are bound by name, so these strings must match the area and
            ' legend names the chart itself carries.
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        ' V2 is position 1 in the shared order, which is the index used for it in
        ' HarmonicScopeChannles and in the device write below.
        Chart1.Series.Add("V2")

        With Chart1.Series("V2")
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

        ' V3 takes position 2 in the shared order.
        Chart1.Series.Add("V3")

        With Chart1.Series("V3")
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

        ' U12, U23 and U31 take positions 3, 4 and 5 in the shared order.
        Chart1.Series.Add("U12")

        With Chart1.Series("U12")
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

        Chart1.Series.Add("U23")

        With Chart1.Series("U23")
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

        Chart1.Series.Add("U31")

        With Chart1.Series("U31")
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

        ' I1, I2 and I3 take positions 6, 7 and 8, the last three slots of both channel arrays.
        Chart1.Series.Add("I1")

        With Chart1.Series("I1")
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

        Chart1.Series.Add("I2")

        With Chart1.Series("I2")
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

        Chart1.Series.Add("I3")

        With Chart1.Series("I3")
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
    End Sub


    ''' <summary>
    ''' Builds the same nine series on Chart_THD, in the same order and colours as Chart1, but drawn
    ''' as columns. Unlike Init_ScopeChart it leaves the Y axis alone, so the range stays at the
    ''' chart's own setting until a THD scale button sets it to THDScaleValue × 100 above a floor of
    ''' 0.
    ''' </summary>
    Private Sub Init_HarmonicChart()

        '================= Voltage THD ==========================
        Chart_THD.Series.Add("V1")

        With Chart_THD.Series("V1")
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Column rather than Spline draws one bar per X value instead of a smoothed curve
            ' through the points.
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("V2")

        With Chart_THD.Series("V2")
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

        Chart_THD.Series.Add("V3")

        With Chart_THD.Series("V3")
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

        ' U12, U23 and U31 keep positions 3 to 5 here too, matching HarmonicTHDChannels.
        Chart_THD.Series.Add("U12")

        With Chart_THD.Series("U12")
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

        Chart_THD.Series.Add("U23")

        With Chart_THD.Series("U23")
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

        Chart_THD.Series.Add("U31")

        With Chart_THD.Series("U31")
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

        ' 電流
        Chart_THD.Series.Add("I1")

        ' The current series I1 to I3 fill positions 6 to 8.
        With Chart_THD.Series("I1")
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

        Chart_THD.Series.Add("I2")

        With Chart_THD.Series("I2")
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

        Chart_THD.Series.Add("I3")

        With Chart_THD.Series("I3")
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
    End Sub


    ' =====================================================================================
    ' Harmonic ==> Scope
    ' =====================================================================================
    Private Sub Btn_Scope_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Up.Click
        ' The counter is capped at 7 before it is incremented, and the axis is rewritten even when
        ' the cap blocks the step. For example, going from 4 to 5 gives a range of −5120 to 5120,
        ' and the widest possible range is ±7168.
        If ScopeScaleValue < 7 Then
            ScopeScaleValue += 1
        End If
        ' The range is rebuilt from the counter alone, symmetric about zero in steps of 1024.
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024
    End Sub

    Private Sub Btn_Scope_Scl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Down.Click
        ' The floor of 1 keeps the range at least ±1024, so it never collapses to zero or inverts;
        ' going from 2 to 1 gives −1024 to 1024.
        If ScopeScaleValue > 1 Then
            ScopeScaleValue -= 1
        End If
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024
    End Sub

    Private Sub Btn_SelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor.Click
        ' Color_Dialog is one instance shared by all eighteen colour buttons, so it opens on
        ' whatever colour it last returned, possibly one picked for another series. Cancel leaves
        ' both the series and the button unchanged.
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("V1").Color = Color_Dialog.Color
            ' The button background doubles as a swatch that shows the series colour.
            Btn_SelectColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The numbered buttons follow the series order: 1 sets V2, 2 sets V3, and so on up to 8, which
    ''' sets I3; the unnumbered button handles V1.
    ''' </summary>
    Private Sub Btn_SelectColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor1.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("V2").Color = Color_Dialog.Color
            Btn_SelectColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor2.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("V3").Color = Color_Dialog.Color
            Btn_SelectColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor3.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            ' Button 3 maps to U12, position 3 in the shared order.
            Chart1.Series("U12").Color = Color_Dialog.Color
            Btn_SelectColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor4.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("U23").Color = Color_Dialog.Color
            Btn_SelectColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor5.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("U31").Color = Color_Dialog.Color
            Btn_SelectColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor6.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            ' This changes the scope colour only; the I1 series of the same name on Chart_THD
            ' keeps its own colour.
            Chart1.Series("I1").Color = Color_Dialog.Color
            Btn_SelectColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor7.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I2").Color = Color_Dialog.Color
            Btn_SelectColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor8.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("I3").Color = Color_Dialog.Color
            Btn_SelectColor8.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Btn_THD_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Scl_Up.Click
        ' THDScaleValue is clamped to 1..7 in the same way as the scope counter. For example,
        ' going from 3 to 4 raises the maximum from 300 to 400.
        If THDScaleValue < 7 Then
            THDScaleValue += 1
        End If
        Chart_THD.ChartAreas(0).AxisY.Maximum = THDScaleValue * 100
        ' Multiplying by 0 makes the minimum 0 at every step, so the columns always rise from zero
        ' and only the top of the axis moves.
        Chart_THD.ChartAreas(0).AxisY.Minimum = THDScaleValue * 0
    End Sub

    Private Sub Btn_THD_Scl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_THD_Scl_Down.Click
        ' At step 1 the maximum stops at 100, the smallest range these buttons produce.
        If THDScaleValue > 1 Then
            THDScaleValue -= 1
        End If
        Chart_THD.ChartAreas(0).AxisY.Maximum = THDScaleValue * 100
        Chart_THD.ChartAreas(0).AxisY.Minimum = THDScaleValue * 0
    End Sub

    ''' <summary>
    ''' Same shared dialog, but the colour goes to the Chart_THD series, leaving the Chart1 series
    ''' of the same name as it is.
    ''' </summary>
    Private Sub Btn_SelectTHDColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V1").Color = Color_Dialog.Color
            Btn_SelectTHDColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The THD colour buttons use the same numbering as the scope ones: 1 sets V2, up to 8, which
    ''' sets I3.
    ''' </summary>
    Private Sub Btn_SelectTHDColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor1.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V2").Color = Color_Dialog.Color
            Btn_SelectTHDColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor2.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V3").Color = Color_Dialog.Color
            Btn_SelectTHDColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor3.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U12").Color = Color_Dialog.Color
            Btn_SelectTHDColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor4.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U23").Color = Color_Dialog.Color
            Btn_SelectTHDColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor5.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U31").Color = Color_Dialog.Color
            Btn_SelectTHDColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor6.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            ' Button 6 maps to I1 at position 6.
            Chart_THD.Series("I1").Color = Color_Dialog.Color
            Btn_SelectTHDColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor7.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I2").Color = Color_Dialog.Color
            Btn_SelectTHDColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor8.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            ' The last THD colour button sets I3, position 8.
            Chart_THD.Series("I3").Color = Color_Dialog.Color
            Btn_SelectTHDColor8.BackColor = Color_Dialog.Color
        End If
    End Sub


    Private Sub Chk_Harmonics_L1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_L1.CheckedChanged
        ' Index 0 in HarmonicScopeChannles is V1, and the indices follow the series order of
        ' Init_ScopeChart up to 8 for I3. CheckedChanged also fires when Checked is set from code,
        ' so a tick made from code runs this handler in full, including the write.
        HarmonicScopeChannles(0) = Chk_Harmonics_L1.Checked
        ' Only the legend entry follows the check box; the visibility of the series on the plot is
        ' not changed here.
        Chart1.Series("V1").IsVisibleInLegend = Chk_Harmonics_L1.Checked

        ' A write happens only when the box becomes checked; unchecking updates the flag and
        ' legend but sends nothing. The channel index is stored in MBVariable.MBRegisterDataVar
        ' first, and then SetMBVars(16405, 1, 1) and Glb_WriteSingleRegister are called in that
        ' order.
        If HarmonicScopeChannles(0) Then
            ' The stored value equals the array index, so V1 sends 0.
            MBVariable.MBRegisterDataVar = 0
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_L2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_L2.CheckedChanged
        HarmonicScopeChannles(1) = Chk_Harmonics_L2.Checked
        Chart1.Series("V2").IsVisibleInLegend = Chk_Harmonics_L2.Checked

        If HarmonicScopeChannles(1) Then
            ' V2 sends 1; the arguments to SetMBVars are identical in all nine handlers, so only
            ' this stored index tells the channels apart.
            MBVariable.MBRegisterDataVar = 1
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for V3 at index 2.
    ''' </summary>
    Private Sub Chk_Harmnonics_L3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_L3.CheckedChanged
        HarmonicScopeChannles(2) = Chk_Harmonics_L3.Checked
        Chart1.Series("V3").IsVisibleInLegend = Chk_Harmonics_L3.Checked

        If HarmonicScopeChannles(2) Then
            MBVariable.MBRegisterDataVar = 2
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' U12 uses index 3 for both its flag and the stored value.
    ''' </summary>
    Private Sub Chk_Harmonics_U12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_U12.CheckedChanged
        HarmonicScopeChannles(3) = Chk_Harmonics_U12.Checked
        Chart1.Series("U12").IsVisibleInLegend = Chk_Harmonics_U12.Checked

        If HarmonicScopeChannles(3) Then
            MBVariable.MBRegisterDataVar = 3
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub


    ''' <summary>
    ''' U23 uses index 4 for both its flag and the stored value.
    ''' </summary>
    Private Sub Chk_Harmonics_U23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_U23.CheckedChanged
        HarmonicScopeChannles(4) = Chk_Harmonics_U23.Checked
        Chart1.Series("U23").IsVisibleInLegend = Chk_Harmonics_U23.Checked

        If HarmonicScopeChannles(4) Then
            MBVariable.MBRegisterDataVar = 4
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub


    ''' <summary>
    ''' U31 uses index 5 for both its flag and the stored value.
    ''' </summary>
    Private Sub Chk_Harmonics_U31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_U31.CheckedChanged
        HarmonicScopeChannles(5) = Chk_Harmonics_U31.Checked
        Chart1.Series("U31").IsVisibleInLegend = Chk_Harmonics_U31.Checked

        If HarmonicScopeChannles(5) Then
            MBVariable.MBRegisterDataVar = 5
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub


    ''' <summary>
    ''' I1 uses index 6 for both its flag and the stored value.
    ''' </summary>
    Private Sub Chk_Harmonics_I1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I1.CheckedChanged
        HarmonicScopeChannles(6) = Chk_Harmonics_I1.Checked
        Chart1.Series("I1").IsVisibleInLegend = Chk_Harmonics_I1.Checked

        If HarmonicScopeChannles(6) Then
            MBVariable.MBRegisterDataVar = 6
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub


    ''' <summary>
    ''' I2 uses index 7 for both its flag and the stored value.
    ''' </summary>
    Private Sub Chk_Harmonics_I2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I2.CheckedChanged
        HarmonicScopeChannles(7) = Chk_Harmonics_I2.Checked
        Chart1.Series("I2").IsVisibleInLegend = Chk_Harmonics_I2.Checked

        If HarmonicScopeChannles(7) Then
            MBVariable.MBRegisterDataVar = 7
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub


    ''' <summary>
    ''' I3 uses index 8, the last slot, so HarmonicScopeChannles must hold at least nine elements.
    ''' </summary>
    Private Sub Chk_Harmonics_I3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I3.CheckedChanged
        HarmonicScopeChannles(8) = Chk_Harmonics_I3.Checked
        Chart1.Series("I3").IsVisibleInLegend = Chk_Harmonics_I3.Checked

        ' Ticking several boxes in turn sends one write per tick, each carrying only its own
        ' index, because MBRegisterDataVar is overwritten before every call.
        If HarmonicScopeChannles(8) Then
            MBVariable.MBRegisterDataVar = 8
            MBVariable.SetMBVars(16405, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' The THD check boxes only record the flag and toggle the legend entry; unlike the waveform
    ''' check boxes they never call MBVariable.
    ''' </summary>
    Private Sub Chk_THD_V1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_V1.CheckedChanged
        ' Index 0 is V1, and the THD indices follow the same order as the scope ones.
        HarmonicTHDChannels(0) = Chk_THD_V1.Checked
        Chart_THD.Series("V1").IsVisibleInLegend = Chk_THD_V1.Checked
    End Sub

    Private Sub Chk_THD_V2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_V2.CheckedChanged
        HarmonicTHDChannels(1) = Chk_THD_V2.Checked
        Chart_THD.Series("V2").IsVisibleInLegend = Chk_THD_V2.Checked
    End Sub

    Private Sub Chk_THD_V3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_V3.CheckedChanged
        HarmonicTHDChannels(2) = Chk_THD_V3.Checked
        Chart_THD.Series("V3").IsVisibleInLegend = Chk_THD_V3.Checked
    End Sub

    Private Sub Chk_THD_U12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_U12.CheckedChanged
        ' U12 uses index 3 in HarmonicTHDChannels.
        HarmonicTHDChannels(3) = Chk_THD_U12.Checked
        Chart_THD.Series("U12").IsVisibleInLegend = Chk_THD_U12.Checked
    End Sub

    Private Sub Chk_THD_U23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_U23.CheckedChanged
        HarmonicTHDChannels(4) = Chk_THD_U23.Checked
        Chart_THD.Series("U23").IsVisibleInLegend = Chk_THD_U23.Checked
    End Sub

    Private Sub Chk_THD_U31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_U31.CheckedChanged
        HarmonicTHDChannels(5) = Chk_THD_U31.Checked
        Chart_THD.Series("U31").IsVisibleInLegend = Chk_THD_U31.Checked
    End Sub

    Private Sub Chk_THD_I1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I1.CheckedChanged
        ' I1 uses index 6 in HarmonicTHDChannels.
        HarmonicTHDChannels(6) = Chk_THD_I1.Checked
        Chart_THD.Series("I1").IsVisibleInLegend = Chk_THD_I1.Checked
    End Sub

    Private Sub Chk_THD_I2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I2.CheckedChanged
        HarmonicTHDChannels(7) = Chk_THD_I2.Checked
        Chart_THD.Series("I2").IsVisibleInLegend = Chk_THD_I2.Checked
    End Sub

    Private Sub Chk_THD_I3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I3.CheckedChanged
        ' Index 8 is the last slot, so HarmonicTHDChannels must also hold at least nine elements.
        HarmonicTHDChannels(8) = Chk_THD_I3.Checked
        Chart_THD.Series("I3").IsVisibleInLegend = Chk_THD_I3.Checked
    End Sub

End Class
End Namespace
