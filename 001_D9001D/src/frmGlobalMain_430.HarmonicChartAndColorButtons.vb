' Builds the column series of Chart_THD and handles the buttons that rescale and recolour Chart1.
' Init_HarmonicChart adds thirty-six identically configured column series to Chart_THD: three V,
' three U and thirty I. Each series is told apart only by its name and its fixed colour. The two
' scale buttons share ScopeScaleValue, step it within 1 to 7, and set Chart1's Y axis
' symmetrically to that value times 1024. The seven colour buttons share one Color_Dialog; each
' recolours one named series on Chart1, not on Chart_THD, and paints itself in the chosen colour.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the series on Chart_THD in a fixed order: V1, V2, V3, U12, U23, U31, then I1 through
    ''' I30. If Chart_THD held no series before, the collection index of each series equals its
    ''' position in that list (V1 at 0, I1 at 6, I30 at 35). Series names must be unique within a
    ''' chart's series collection, so a second call on the same chart would try to add names already
    ''' present and fail at the first Add.
    ''' </summary>
    Private Sub Init_HarmonicChart()

        ' Each block adds the series and then reopens it by name in a With block, so the name
        ' string in both lines must match exactly. If they differ, the With block would configure
        ' a different series or find none.
        Chart_THD.Series.Add("V1")
        With Chart_THD.Series("V1")
            ' The series is hidden from the legend even though it is bound to Legend1 below. With
            ' every block set this way, none of the series created here appears in Legend1, and
            ' only colour distinguishes them on the chart.
            .IsVisibleInLegend = False
            .Color = Color.Red
            ' Column series that share one chart area are drawn side by side at each X value. With
            ' all thirty-six series in ChartArea1, each X category is split among every series
            ' that has a point there, so each column narrows as more series carry data.
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            ' String X values are treated as category labels, so points are placed one slot each
            ' in the order they are added rather than at a numeric X position.
            .XValueType = DataVisualization.Charting.ChartValueType.String
            ' Every series uses the primary axes, so all of them share a single Y scale; no series
            ' can be scaled independently of the others.
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            ' ChartArea1 and Legend1 must name a chart area and a legend that already exist on
            ' Chart_THD; nothing in this method creates them.
            .ChartArea = "ChartArea1"
            ' No number is printed above the columns; values are read against the Y axis instead.
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        ' V2 repeats V1's settings, and only the name and colour differ. The same holds for every
        ' block that follows, so a property change meant for all series has to be made in each of
        ' the thirty-six blocks.
        Chart_THD.Series.Add("V2")
        With Chart_THD.Series("V2")
            .IsVisibleInLegend = False
            .Color = Color.Green
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        ' V3 completes the first group of three and sits at index 2 when the chart started empty.
        Chart_THD.Series.Add("V3")

        With Chart_THD.Series("V3")
            .IsVisibleInLegend = False
            .Color = Color.Blue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        ' The U group starts here, at index 3 on an initially empty chart. U12, U23 and U31 get
        ' exactly the same column settings as the V series.
        Chart_THD.Series.Add("U12")

        With Chart_THD.Series("U12")
            .IsVisibleInLegend = False
            .Color = Color.Aqua
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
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
            .XValueType = DataVisualization.Charting.ChartValueType.String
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
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

        Chart_THD.Series.Add("I1")

        With Chart_THD.Series("I1")
            .IsVisibleInLegend = False
            ' DarkRed, DarkGreen and DarkBlue for I1 to I3 are darker shades of the red, green and
            ' blue given to V1 to V3. No colour name repeats across the thirty-six series.
            .Color = Color.DarkRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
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
            .XValueType = DataVisualization.Charting.ChartValueType.String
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
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        ' From I4 onward each series gets its own named colour, with no further link to the V or U
        ' colours.
        Chart_THD.Series.Add("I4")

        With Chart_THD.Series("I4")
            .IsVisibleInLegend = False
            .Color = Color.Orange
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I5")

        With Chart_THD.Series("I5")
            .IsVisibleInLegend = False
            .Color = Color.Purple
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I6")

        With Chart_THD.Series("I6")
            .IsVisibleInLegend = False
            .Color = Color.Brown
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I7")

        With Chart_THD.Series("I7")
            .IsVisibleInLegend = False
            .Color = Color.Magenta
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I8")

        With Chart_THD.Series("I8")
            .IsVisibleInLegend = False
            ' Teal here is numerically close to DarkCyan on I17 (0,128,128 against 0,139,139), so
            ' these two series are told apart mainly by their slot within each X category.
            .Color = Color.Teal
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I9")

        With Chart_THD.Series("I9")
            .IsVisibleInLegend = False
            .Color = Color.Olive
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I10")

        With Chart_THD.Series("I10")
            .IsVisibleInLegend = False
            ' Navy and DarkBlue on I3 are also near neighbours (0,0,128 against 0,0,139), which
            ' matters when both series carry points in the same category.
            .Color = Color.Navy
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I11")

        With Chart_THD.Series("I11")
            .IsVisibleInLegend = False
            .Color = Color.Maroon
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I12")

        With Chart_THD.Series("I12")
            .IsVisibleInLegend = False
            .Color = Color.Gold
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I13")

        With Chart_THD.Series("I13")
            .IsVisibleInLegend = False
            .Color = Color.Coral
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I14")

        With Chart_THD.Series("I14")
            .IsVisibleInLegend = False
            .Color = Color.Crimson
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I15")

        With Chart_THD.Series("I15")
            .IsVisibleInLegend = False
            .Color = Color.DarkOrange
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I16")

        With Chart_THD.Series("I16")
            .IsVisibleInLegend = False
            .Color = Color.DarkViolet
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I17")

        With Chart_THD.Series("I17")
            .IsVisibleInLegend = False
            .Color = Color.DarkCyan
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I18")

        With Chart_THD.Series("I18")
            .IsVisibleInLegend = False
            ' DarkMagenta (139,0,139) is close to Purple on I5 (128,0,128), so colour alone
            ' separates these two series only weakly.
            .Color = Color.DarkMagenta
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I19")

        With Chart_THD.Series("I19")
            .IsVisibleInLegend = False
            .Color = Color.DarkOliveGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I20")

        With Chart_THD.Series("I20")
            .IsVisibleInLegend = False
            .Color = Color.SteelBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I21")

        With Chart_THD.Series("I21")
            .IsVisibleInLegend = False
            .Color = Color.SlateBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I22")

        With Chart_THD.Series("I22")
            .IsVisibleInLegend = False
            .Color = Color.Chocolate
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I23")

        With Chart_THD.Series("I23")
            .IsVisibleInLegend = False
            .Color = Color.Indigo
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I24")

        With Chart_THD.Series("I24")
            .IsVisibleInLegend = False
            .Color = Color.LimeGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I25")

        With Chart_THD.Series("I25")
            .IsVisibleInLegend = False
            .Color = Color.DeepPink
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I26")

        With Chart_THD.Series("I26")
            .IsVisibleInLegend = False
            .Color = Color.DodgerBlue
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I27")

        With Chart_THD.Series("I27")
            .IsVisibleInLegend = False
            .Color = Color.SeaGreen
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I28")

        With Chart_THD.Series("I28")
            .IsVisibleInLegend = False
            .Color = Color.Sienna
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I29")

        With Chart_THD.Series("I29")
            .IsVisibleInLegend = False
            .Color = Color.OrangeRed
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With
        Chart_THD.Series.Add("I30")

        With Chart_THD.Series("I30")
            .IsVisibleInLegend = False
            .Color = Color.MediumPurple
            .ChartType = DataVisualization.Charting.SeriesChartType.Column
            .XValueType = DataVisualization.Charting.ChartValueType.String
            .XAxisType = DataVisualization.Charting.AxisType.Primary
            .YAxisType = DataVisualization.Charting.AxisType.Primary
            .ChartArea = "ChartArea1"
            .IsValueShownAsLabel = False
            .Legend = "Legend1"
        End With

    End Sub

    ''' <summary>
    ''' Widens Chart1's Y range by one step of 1024 per click, up to seven steps. For example, a
    ''' ScopeScaleValue of 3 becomes 4 and the axis runs from -4096 to 4096. At 7 the increment is
    ''' skipped and the axis is written again as -7168 to 7168.
    ''' </summary>
    Private Sub Btn_Scope_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Up.Click
        ' The guard stops upward stepping at 7, so this button never pushes the range past ±7168.
        ' It only blocks stepping up, so a value above 7 set elsewhere is left as it is.
        If ScopeScaleValue < 7 Then
            ScopeScaleValue += 1
        End If
        ' Maximum and Minimum are written on every click, even when the value did not change,
        ' which reapplies the range if anything else altered the axis in between. The pair is
        ' always symmetric about zero.
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024
    End Sub

    ''' <summary>
    ''' Narrows Chart1's Y range by one step per click, down to a single step of 1024. For example,
    ''' 2 becomes 1 and the axis becomes -1024 to 1024. At 1 the value stays 1 and the same range is
    ''' written again.
    ''' </summary>
    Private Sub Btn_Scope_Scl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Scl_Down.Click
        ' The lower bound of 1 keeps the axis range non-empty; at 0, Maximum and Minimum would
        ' both be 0.
        If ScopeScaleValue > 1 Then
            ScopeScaleValue -= 1
        End If
        ' This uses the same formula as the up button, so both handlers agree on the range for any
        ' ScopeScaleValue. A change to the 1024 step must be made in both handlers.
        Chart1.ChartAreas(0).AxisY.Maximum = ScopeScaleValue * 1024
        Chart1.ChartAreas(0).AxisY.Minimum = ScopeScaleValue * -1024
    End Sub

    ''' <summary>
    ''' Lets the user pick the colour of Chart1's V1 series; the button's own background then shows
    ''' the chosen colour as a swatch. Cancelling or closing the dialog leaves both the series and
    ''' the button unchanged.
    ''' </summary>
    Private Sub Btn_SelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor.Click
        ' Color_Dialog is one instance shared by all seven colour buttons, and a ColorDialog keeps
        ' its Color property between openings. Each opening therefore starts on the last colour
        ' picked through any of these buttons, not on this series' current colour.
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' This targets Chart1, not Chart_THD, so the V1 series configured in
            ' Init_HarmonicChart keeps its red. Chart1 must already contain a series named V1 for
            ' the lookup to succeed.
            Chart1.Series("V1").Color = Color_Dialog.Color
            ' The button colour changes only after a successful pick, so before the first pick it
            ' need not match the series' actual colour.
            Btn_SelectColor.BackColor = Color_Dialog.Color
        End If
    End Sub
    ''' <summary>
    ''' Each handler pairs one button with one Chart1 series name: SelectColor with V1, then
    ''' SelectColor1 to SelectColor6 with V2, V3, U12, U23, U31 and I1. All of them share the dialog
    ''' and the cancel behaviour described above.
    ''' </summary>
    Private Sub Btn_SelectColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor1.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V2").Color = Color_Dialog.Color
            Btn_SelectColor1.BackColor = Color_Dialog.Color
        End If
    End Sub
    ''' <summary>
    ''' The V3 picker follows the same steps, so its dialog opens on whatever colour the previous
    ''' picker left selected.
    ''' </summary>
    Private Sub Btn_SelectColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor2.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("V3").Color = Color_Dialog.Color
            Btn_SelectColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The U12 picker recolours the U12 series on Chart1 only; Chart_THD's U12 keeps Aqua.
    ''' </summary>
    Private Sub Btn_SelectColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor3.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U12").Color = Color_Dialog.Color
            Btn_SelectColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The U23 picker follows the same pattern, with its button kept as the swatch for that series.
    ''' </summary>
    Private Sub Btn_SelectColor4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor4.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U23").Color = Color_Dialog.Color
            Btn_SelectColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The U31 picker is the last of the U group; a cancelled dialog leaves the earlier colour in
    ''' place.
    ''' </summary>
    Private Sub Btn_SelectColor5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor5.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Chart1.Series("U31").Color = Color_Dialog.Color
            Btn_SelectColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectColor6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectColor6.Click
        If Color_Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only Chart1's I1 changes; Chart_THD's I1 keeps DarkRed.
            Chart1.Series("I1").Color = Color_Dialog.Color
            Btn_SelectColor6.BackColor = Color_Dialog.Color
        End If
    End Sub
End Class
End Namespace
