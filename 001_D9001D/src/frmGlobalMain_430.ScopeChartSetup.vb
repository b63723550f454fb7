' Sets up the scope chart on the main form by creating a fixed set of named line series on Chart1
' and pinning its vertical axis. One method does all the work. It adds thirty-six series (three V,
' three U and thirty I), gives each the same spline, integer-X, primary-axis, ChartArea1 and
' Legend1 settings, and varies only the colour. The Y range of the first chart area is fixed
' before any series is styled. The method relies on Chart1 already having an area named ChartArea1
' and a legend named Legend1, and must run once per chart because every name is added without a
' check.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any code that reads Chart1.Series by one of these names needs this method to have run first,
    ''' because the names do not exist before the Add calls. A second call would fail at once: V1 is
    ''' already present, and the chart's named-element collection rejects the duplicate with an
    ''' exception before the axis or any other series is touched.
    ''' </summary>
    Private Sub Init_ScopeChart()
        ' If the collection starts empty, V1 becomes index 0 of Chart1.Series and the other series
        ' follow at indexes 1 to 35 in the order of the Add calls below. Code that walks the
        ' series by index depends on that order.
        Chart1.Series.Add("V1")
        ' The range is set on the area at index 0, while every series is placed by the name
        ' ChartArea1 further down. These limits reach the plotted series only while the first
        ' chart area is the one with that name.
        Chart1.ChartAreas(0).AxisY.Maximum = 4096.0
        ' With both limits fixed, the axis no longer rescales to the data. The visible span is
        ' 4096 - (-4096) = 8192 units centred on zero, so a point of 5000 lies outside the plot
        ' area instead of stretching the axis. The integer literal is widened to Double on
        ' assignment.
        Chart1.ChartAreas(0).AxisY.Minimum = -4096
        ' Each With block looks the series up again by the name just added, so the string in Add
        ' and the string in the lookup must match exactly. A mismatch makes the lookup fail
        ' instead of styling the new series.
        With Chart1.Series("V1")
            ' The series is kept out of the legend even though Legend1 is assigned below. Line
            ' colour is therefore the only on-screen cue that separates this series from the other
            ' thirty-five.
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Spline draws a smoothed curve through the points. Between two samples the drawn line
            ' can rise slightly above or dip below both values, which matters when peaks are read
            ' off the display.
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ' X values are typed as 32-bit integers, so points added to this series need
            ' whole-number X positions. Because every series uses the same setting, points with
            ' equal X line up vertically across all traces.
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            ' Keeping both axes primary is what lets the fixed ±4096 limits set on AxisY above
            ' apply to this series. A secondary Y axis would scale on its own.
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            ' The target area is named by string. A chart without an area called ChartArea1 cannot
            ' place this series.
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            ' The series is tied to Legend1, which, like ChartArea1, must exist on Chart1. Its
            ' entry stays hidden because of the flag at the top of the block.
            .Legend = "Legend1"
        End With
        ' V2 and V3 repeat V1 exactly except for colour. The three V series take pure red, green
        ' and blue at indexes 0, 1 and 2.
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
        ' The three U series, at indexes 3 to 5, use Aqua, Bisque and HotPink, which keeps them
        ' apart from the V colours.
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
            ' Bisque is a very pale colour, so on a light chart background U23 is a faint trace
            ' compared with its neighbours.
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
        ' From I4 onward the colours no longer mirror the V series. All thirty-six colour names in
        ' this method are different, so no two traces share a colour, but some pairs are close,
        ' such as Orange on I4 and DarkOrange on I15.
        Chart1.Series.Add("I4")
        With Chart1.Series("I4")
            .IsVisibleInLegend = False
            .Color = Color.Orange
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I5")
        With Chart1.Series("I5")
            .IsVisibleInLegend = False
            .Color = Color.Purple
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I6")
        With Chart1.Series("I6")
            .IsVisibleInLegend = False
            .Color = Color.Brown
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' Magenta here, DarkMagenta on I18 and HotPink on U31 are near in hue. Without legend
        ' entries, these traces are told apart only by shade.
        Chart1.Series.Add("I7")
        With Chart1.Series("I7")
            .IsVisibleInLegend = False
            .Color = Color.Magenta
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I8")
        With Chart1.Series("I8")
            .IsVisibleInLegend = False
            .Color = Color.Teal
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I9")
        With Chart1.Series("I9")
            .IsVisibleInLegend = False
            .Color = Color.Olive
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I10")
        With Chart1.Series("I10")
            .IsVisibleInLegend = False
            .Color = Color.Navy
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I11")
        With Chart1.Series("I11")
            .IsVisibleInLegend = False
            .Color = Color.Maroon
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I12")
        With Chart1.Series("I12")
            .IsVisibleInLegend = False
            .Color = Color.Gold
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' Coral on I13, Crimson on I14 and DarkOrange on I15 fall in the same red-orange band as
        ' V1, I4 and I29. Colour separates these series only loosely.
        Chart1.Series.Add("I13")
        With Chart1.Series("I13")
            .IsVisibleInLegend = False
            .Color = Color.Coral
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I14")
        With Chart1.Series("I14")
            .IsVisibleInLegend = False
            .Color = Color.Crimson
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I15")
        With Chart1.Series("I15")
            .IsVisibleInLegend = False
            .Color = Color.DarkOrange
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I16")
        With Chart1.Series("I16")
            .IsVisibleInLegend = False
            .Color = Color.DarkViolet
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I17")
        With Chart1.Series("I17")
            .IsVisibleInLegend = False
            .Color = Color.DarkCyan
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I18")
        With Chart1.Series("I18")
            .IsVisibleInLegend = False
            .Color = Color.DarkMagenta
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' Adding another series means copying a whole block with a new unique name and colour. No
        ' setting is shared between series, so each of the nine properties must be repeated, or
        ' the new series falls back to chart defaults.
        Chart1.Series.Add("I19")
        With Chart1.Series("I19")
            .IsVisibleInLegend = False
            .Color = Color.DarkOliveGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I20")
        With Chart1.Series("I20")
            .IsVisibleInLegend = False
            .Color = Color.SteelBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I21")
        With Chart1.Series("I21")
            .IsVisibleInLegend = False
            .Color = Color.SlateBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I22")
        With Chart1.Series("I22")
            .IsVisibleInLegend = False
            .Color = Color.Chocolate
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I23")
        With Chart1.Series("I23")
            .IsVisibleInLegend = False
            .Color = Color.Indigo
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I24")
        With Chart1.Series("I24")
            .IsVisibleInLegend = False
            .Color = Color.LimeGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' The name and the colour are the only per-series differences. The nine property
        ' assignments in each block are otherwise identical across all thirty-six series, 324
        ' assignments in total.
        Chart1.Series.Add("I25")
        With Chart1.Series("I25")
            .IsVisibleInLegend = False
            .Color = Color.DeepPink
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I26")
        With Chart1.Series("I26")
            .IsVisibleInLegend = False
            .Color = Color.DodgerBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I27")
        With Chart1.Series("I27")
            .IsVisibleInLegend = False
            .Color = Color.SeaGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I28")
        With Chart1.Series("I28")
            .IsVisibleInLegend = False
            .Color = Color.Sienna
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart1.Series.Add("I29")
        With Chart1.Series("I29")
            .IsVisibleInLegend = False
            .Color = Color.OrangeRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' I30 is the last series created and sits at index 35. The count of 36 holds only if
        ' Chart1 had no series before this call, so index-based loops should stop at the actual
        ' collection count.
        Chart1.Series.Add("I30")
        With Chart1.Series("I30")
            .IsVisibleInLegend = False
            .Color = Color.MediumPurple
            .ChartType = DataVisualization.Charting.SeriesChartType.Spline
            .XValueType = DataVisualization.Charting.ChartValueType.Int32
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            ' Value labels stay off on every series, so thirty-six curves do not print a number at
            ' each of their points.
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
    End Sub

End Class
End Namespace
