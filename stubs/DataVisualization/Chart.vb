' Stand-in for System.Windows.Forms.DataVisualization (the chart control library), which can't be had
' here: Mono's copy throws NotImplementedException as soon as a chart area or series is added.
' The Chart control: keeps its areas, series, legends and titles and paints the points plainly.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Globalization

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' A control that draws its series: titles at the top, a legend row at the bottom, the areas
    ''' stacked in between, each with its grid, axis labels and the series' lines, splines or columns.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ' Colours series without their own colour take, by their place in the series list.
        Private Shared ReadOnly PaletteColors As Color() = {
            Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105),
            Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75),
            Color.FromArgb(0, 92, 219)}

        Private m_Initializing As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            ChartAreas = New ChartAreaCollection(Me)
            Series = New SeriesCollection(Me)
            Legends = New LegendCollection(Me)
            Titles = New TitleCollection(Me)
            BorderSkin = New BorderSkin(Me)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Legends As LegendCollection
        Public ReadOnly Property Titles As TitleCollection
        Public ReadOnly Property BorderSkin As BorderSkin

        ''' <summary>The colour of the line round the chart; Empty draws none.</summary>
        Public Property BorderlineColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property Palette As ChartColorPalette

        ''' <summary>Axis values left automatic are worked out afresh from the points: paints again.</summary>
        Public Sub ResetAutoValues()
            RequestRepaint()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            RequestRepaint()
        End Sub

        ''' <summary>Paints again soon, from whichever thread the change came.</summary>
        Friend Sub RequestRepaint()
            If m_Initializing OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Invalidate))
            Else
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim r As Rectangle = ClientRectangle
            r.Inflate(-4, -4)

            ' Titles, one under the other.
            For Each t As Title In Titles
                If t.Text.Length = 0 Then Continue For
                Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(t.Text, t.Font).Height))
                Using b As New SolidBrush(ForeColor), sf As New StringFormat() With {.Alignment = StringAlignment.Center}
                    g.DrawString(t.Text, t.Font, b, New RectangleF(r.Left, r.Top, r.Width, h), sf)
                End Using
                r = New Rectangle(r.Left, r.Top + h + 2, r.Width, r.Height - h - 2)
            Next

            ' The legend row: the series listed in an enabled legend.
            Dim entries As New List(Of Charting.Series)
            For Each s As Charting.Series In Series
                If s.IsVisibleInLegend Then
                    Dim lg As Legend = LegendOf(s)
                    If lg IsNot Nothing AndAlso lg.Enabled Then entries.Add(s)
                End If
            Next
            If entries.Count > 0 Then
                Dim lf As Font = Font
                Dim h As Integer = CInt(Math.Ceiling(g.MeasureString("Xg", lf).Height))
                Dim x As Single = r.Left
                Dim y As Single = r.Bottom - h
                For Each s As Charting.Series In entries
                    Using b As New SolidBrush(ColorOf(s))
                        g.FillRectangle(b, x, y + h / 4.0!, 14, h / 2.0!)
                    End Using
                    x += 18
                    g.DrawString(s.Name, lf, Brushes.Black, x, y)
                    x += g.MeasureString(s.Name, lf).Width + 10
                Next
                r = New Rectangle(r.Left, r.Top, r.Width, r.Height - h - 2)
            End If

            ' The areas share what is left, one under the other.
            Dim areas As New List(Of ChartArea)(ChartAreas)
            If areas.Count > 0 AndAlso r.Width > 0 AndAlso r.Height > 0 Then
                Dim ah As Integer = r.Height \ areas.Count
                For i As Integer = 0 To areas.Count - 1
                    PaintArea(g, areas(i), New Rectangle(r.Left, r.Top + i * ah, r.Width, ah))
                Next
            End If

            If Not BorderlineColor.IsEmpty Then
                Using p As New Pen(BorderlineColor)
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub

        ''' <summary>The legend a series is listed in: the one it names, else the first.</summary>
        Private Function LegendOf(s As Charting.Series) As Legend
            If Legends.Count = 0 Then Return Nothing
            If s.Legend.Length = 0 Then Return Legends(0)
            Return Legends.FindByName(s.Legend)
        End Function

        ''' <summary>The colour a series is drawn in.</summary>
        Private Function ColorOf(s As Charting.Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Return PaletteColors(Math.Max(0, Series.IndexOf(s)) Mod PaletteColors.Length)
        End Function

        ''' <summary>Whether the series belongs to the area: by name, or to the first area when it names none.</summary>
        Private Function InArea(s As Charting.Series, a As ChartArea) As Boolean
            If s.ChartArea.Length = 0 Then Return ChartAreas.IndexOf(a) = 0
            Return s.ChartArea = a.Name
        End Function

        ''' <summary>The X a point is drawn at: its X value, or its place (from 1) when the series has no X values.</summary>
        Private Shared Function XOf(s As Charting.Series, i As Integer, indexed As Boolean) As Double
            If indexed Then Return i + 1
            Return s.Points(i).XValue
        End Function

        ''' <summary>Whether all X values of the series are 0, so that its points are placed by index.</summary>
        Private Shared Function IsIndexed(s As Charting.Series) As Boolean
            For Each p As DataPoint In s.Points
                If p.XValue <> 0 Then Return False
            Next
            Return True
        End Function

        Private Shared Function YOf(p As DataPoint) As Double
            If p.YValues Is Nothing OrElse p.YValues.Length = 0 Then Return Double.NaN
            Return p.YValues(0)
        End Function

        ''' <summary>A round step of about a fifth of the span (1, 2 or 5 times a power of ten).</summary>
        Private Shared Function NiceInterval(span As Double) As Double
            If Not (span > 0) OrElse Double.IsInfinity(span) Then Return 1
            Dim raw As Double = span / 5
            Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim f As Double = raw / mag
            If f <= 1 Then Return mag
            If f <= 2 Then Return 2 * mag
            If f <= 5 Then Return 5 * mag
            Return 10 * mag
        End Function

        ''' <summary>The range an axis shows: its Minimum and Maximum, or what the points need where they are left automatic.</summary>
        Private Shared Sub AxisRange(ax As Axis, dataMin As Double, dataMax As Double, includeZero As Boolean, ByRef min As Double, ByRef max As Double, ByRef interval As Double)
            If Double.IsNaN(dataMin) Then dataMin = 0 : dataMax = 0
            If includeZero Then
                dataMin = Math.Min(dataMin, 0)
                dataMax = Math.Max(dataMax, 0)
            End If
            Dim lo As Double = If(Double.IsNaN(ax.Minimum), dataMin, ax.Minimum)
            Dim hi As Double = If(Double.IsNaN(ax.Maximum), dataMax, ax.Maximum)
            If hi <= lo Then
                If Double.IsNaN(ax.Maximum) Then hi = lo + 1 Else lo = hi - 1
            End If
            interval = If(ax.Interval > 0, ax.Interval, If(ax.LabelStyle.Interval > 0, ax.LabelStyle.Interval, NiceInterval(hi - lo)))
            If Double.IsNaN(ax.Minimum) Then lo = Math.Floor(lo / interval) * interval
            If Double.IsNaN(ax.Maximum) Then hi = Math.Ceiling(hi / interval) * interval
            If hi <= lo Then hi = lo + interval
            min = lo
            max = hi
        End Sub

        Private Shared Function DashOf(style As ChartDashStyle) As DashStyle
            Select Case style
                Case ChartDashStyle.Dash : Return DashStyle.Dash
                Case ChartDashStyle.DashDot : Return DashStyle.DashDot
                Case ChartDashStyle.Dot : Return DashStyle.Dot
                Case Else : Return DashStyle.Solid
            End Select
        End Function

        Private Shared Function FormatValue(v As Double, format As String) As String
            If String.IsNullOrEmpty(format) Then Return v.ToString("G6", CultureInfo.CurrentCulture)
            Try
                Return v.ToString(format, CultureInfo.CurrentCulture)
            Catch ex As FormatException
                Return v.ToString("G6", CultureInfo.CurrentCulture)
            End Try
        End Function

        ''' <summary>Paints one area: background, grid, axes with labels and titles, then the series.</summary>
        Private Sub PaintArea(g As Graphics, a As ChartArea, bounds As Rectangle)
            Dim ser As New List(Of Charting.Series)
            For Each s As Charting.Series In Series
                If InArea(s, a) Then ser.Add(s)
            Next

            ' What the points span.
            Dim xMin As Double = Double.NaN, xMax As Double = Double.NaN, yMin As Double = Double.NaN, yMax As Double = Double.NaN
            Dim anyColumn As Boolean = False
            For Each s As Charting.Series In ser
                If s.ChartType = SeriesChartType.Column Then anyColumn = True
                Dim indexed As Boolean = IsIndexed(s)
                For i As Integer = 0 To s.Points.Count - 1
                    Dim x As Double = XOf(s, i, indexed)
                    Dim y As Double = YOf(s.Points(i))
                    If Double.IsNaN(y) OrElse Double.IsInfinity(y) Then Continue For
                    If Double.IsNaN(xMin) OrElse x < xMin Then xMin = x
                    If Double.IsNaN(xMax) OrElse x > xMax Then xMax = x
                    If Double.IsNaN(yMin) OrElse y < yMin Then yMin = y
                    If Double.IsNaN(yMax) OrElse y > yMax Then yMax = y
                Next
            Next
            If anyColumn AndAlso Not Double.IsNaN(xMin) Then
                xMin -= 0.5 : xMax += 0.5
            End If

            Dim x0, x1, xi, y0, y1, yi As Double
            AxisRange(a.AxisX, xMin, xMax, False, x0, x1, xi)
            AxisRange(a.AxisY, yMin, yMax, anyColumn, y0, y1, yi)

            ' Room for the labels and titles round the plot.
            Dim lf As Font = a.AxisY.LabelStyle.Font
            Dim labelH As Single = g.MeasureString("0", lf).Height
            Dim left As Single = g.MeasureString(FormatValue(Math.Max(Math.Abs(y0), Math.Abs(y1)) * -1, a.AxisY.LabelStyle.Format), lf).Width + 6
            For Each cl As CustomLabel In a.AxisY.CustomLabels
                left = Math.Max(left, g.MeasureString(cl.Text, lf).Width + 6)
            Next
            If a.AxisY.Title.Length > 0 Then left += g.MeasureString(a.AxisY.Title, a.AxisY.TitleFont).Height + 2
            Dim bottom As Single = g.MeasureString("0", a.AxisX.LabelStyle.Font).Height + 6
            If a.AxisX.Title.Length > 0 Then bottom += g.MeasureString(a.AxisX.Title, a.AxisX.TitleFont).Height + 2
            Dim plot As New RectangleF(bounds.Left + left, bounds.Top + labelH / 2, bounds.Width - left - 10, bounds.Height - bottom - labelH / 2)
            If plot.Width <= 1 OrElse plot.Height <= 1 Then Return

            Dim px As Func(Of Double, Single) = Function(v) CSng(plot.Left + (v - x0) / (x1 - x0) * plot.Width)
            Dim py As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - y0) / (y1 - y0) * plot.Height)

            If Not a.BackColor.IsEmpty Then
                Using b As New SolidBrush(a.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If

            ' Grid lines.
            PaintGrid(g, a.AxisX, a.AxisX.MinorGrid, x0, x1, xi / 5, plot, px)
            PaintGrid(g, a.AxisY, a.AxisY.MinorGrid, y0, y1, yi / 5, plot, py)
            PaintGrid(g, a.AxisX, a.AxisX.MajorGrid, x0, x1, xi, plot, px)
            PaintGrid(g, a.AxisY, a.AxisY.MajorGrid, y0, y1, yi, plot, py)

            ' Axis lines and labels.
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            PaintLabels(g, a.AxisX, x0, x1, xi, plot, px, ser)
            PaintLabels(g, a.AxisY, y0, y1, yi, plot, py, ser)

            ' Axis titles.
            If a.AxisX.Title.Length > 0 Then
                Using b As New SolidBrush(ForeColor), sf As New StringFormat() With {.Alignment = StringAlignment.Center}
                    g.DrawString(a.AxisX.Title, a.AxisX.TitleFont, b, New RectangleF(plot.Left, bounds.Bottom - g.MeasureString(a.AxisX.Title, a.AxisX.TitleFont).Height, plot.Width, bounds.Height), sf)
                End Using
            End If
            If a.AxisY.Title.Length > 0 Then
                Dim sz As SizeF = g.MeasureString(a.AxisY.Title, a.AxisY.TitleFont)
                Dim state As GraphicsState = g.Save()
                Using b As New SolidBrush(ForeColor)
                    If a.AxisY.TextOrientation = TextOrientation.Horizontal Then
                        g.DrawString(a.AxisY.Title, a.AxisY.TitleFont, b, bounds.Left, plot.Top + (plot.Height - sz.Height) / 2)
                    Else
                        g.TranslateTransform(bounds.Left, plot.Top + (plot.Height + sz.Width) / 2)
                        g.RotateTransform(-90)
                        g.DrawString(a.AxisY.Title, a.AxisY.TitleFont, b, 0, 0)
                    End If
                End Using
                g.Restore(state)
            End If

            ' The series, clipped to the plot.
            Dim clip As Region = g.Clip
            g.SetClip(plot)
            Dim columns As New List(Of Charting.Series)
            For Each s As Charting.Series In ser
                If s.ChartType = SeriesChartType.Column Then columns.Add(s)
            Next
            For Each s As Charting.Series In ser
                Dim c As Color = ColorOf(s)
                Dim indexed As Boolean = IsIndexed(s)
                Dim pts As New List(Of PointF)
                For i As Integer = 0 To s.Points.Count - 1
                    Dim y As Double = YOf(s.Points(i))
                    If Double.IsNaN(y) OrElse Double.IsInfinity(y) Then Continue For
                    pts.Add(New PointF(px(XOf(s, i, indexed)), py(y)))
                Next
                If s.ChartType = SeriesChartType.Column Then
                    ' Columns of one X stand side by side, sharing 80% of one X step.
                    Dim stepPx As Single = Math.Abs(px(x0 + 1) - px(x0)) * 0.8!
                    Dim w As Single = Math.Max(1.0!, stepPx / Math.Max(1, columns.Count))
                    Dim off As Single = -stepPx / 2 + columns.IndexOf(s) * w
                    Dim baseY As Single = py(Math.Max(y0, Math.Min(y1, 0)))
                    Dim k As Integer = 0
                    For i As Integer = 0 To s.Points.Count - 1
                        Dim y As Double = YOf(s.Points(i))
                        If Double.IsNaN(y) OrElse Double.IsInfinity(y) Then Continue For
                        Dim pc As Color = If(s.Points(i).Color.IsEmpty, c, s.Points(i).Color)
                        Dim top As Single = Math.Min(pts(k).Y, baseY)
                        Using b As New SolidBrush(pc)
                            g.FillRectangle(b, pts(k).X + off, top, w, Math.Abs(baseY - pts(k).Y))
                        End Using
                        k += 1
                    Next
                ElseIf pts.Count > 1 Then
                    Using p As New Pen(c, Math.Max(1, s.BorderWidth))
                        p.DashStyle = DashOf(s.BorderDashStyle)
                        g.DrawLines(p, pts.ToArray())
                    End Using
                End If
                If s.MarkerStyle = MarkerStyle.Circle Then
                    Dim ms As Single = Math.Max(2, s.MarkerSize)
                    Using b As New SolidBrush(If(s.MarkerColor.IsEmpty, c, s.MarkerColor))
                        For Each pt As PointF In pts
                            g.FillEllipse(b, pt.X - ms / 2, pt.Y - ms / 2, ms, ms)
                        Next
                    End Using
                End If
                ' Values or labels written by the points.
                Dim k2 As Integer = 0
                For i As Integer = 0 To s.Points.Count - 1
                    Dim dp As DataPoint = s.Points(i)
                    Dim y As Double = YOf(dp)
                    If Double.IsNaN(y) OrElse Double.IsInfinity(y) Then Continue For
                    Dim text As String = Nothing
                    If dp.Label.Length > 0 Then
                        text = dp.Label
                    ElseIf dp.IsValueShownAsLabel OrElse s.IsValueShownAsLabel Then
                        text = FormatValue(y, s.LabelFormat)
                    End If
                    If text IsNot Nothing Then
                        Dim fc As Color = If(dp.LabelForeColor.IsEmpty, s.LabelForeColor, dp.LabelForeColor)
                        Dim sz As SizeF = g.MeasureString(text, lf)
                        Using b As New SolidBrush(fc)
                            g.DrawString(text, lf, b, pts(k2).X - sz.Width / 2, pts(k2).Y - sz.Height)
                        End Using
                    End If
                    k2 += 1
                Next
            Next
            g.Clip = clip
        End Sub

        ''' <summary>Draws the grid lines of one axis across the plot.</summary>
        Private Shared Sub PaintGrid(g As Graphics, ax As Axis, grid As Grid, min As Double, max As Double, autoInterval As Double, plot As RectangleF, map As Func(Of Double, Single))
            If Not grid.Enabled OrElse grid.LineDashStyle = ChartDashStyle.NotSet Then Return
            Dim interval As Double = If(grid.Interval > 0, grid.Interval, autoInterval)
            If Not (interval > 0) OrElse (max - min) / interval > 2000 Then Return
            Using p As New Pen(grid.LineColor)
                p.DashStyle = DashOf(grid.LineDashStyle)
                Dim v As Double = min + grid.IntervalOffset
                While v <= max + interval * 0.000001
                    Dim c As Single = map(v)
                    If ax.IsHorizontal Then g.DrawLine(p, c, plot.Top, c, plot.Bottom) Else g.DrawLine(p, plot.Left, c, plot.Right, c)
                    v += interval
                End While
            End Using
        End Sub

        ''' <summary>Writes the labels of one axis: its custom labels if it has any, else the numbers (or the points' axis labels) at each interval.</summary>
        Private Shared Sub PaintLabels(g As Graphics, ax As Axis, min As Double, max As Double, interval As Double, plot As RectangleF, map As Func(Of Double, Single), ser As List(Of Charting.Series))
            Dim f As Font = ax.LabelStyle.Font
            Using b As New SolidBrush(Color.Black)
                Dim write As Action(Of Double, String) =
                    Sub(pos As Double, text As String)
                        If pos < min - interval * 0.000001 OrElse pos > max + interval * 0.000001 Then Return
                        Dim sz As SizeF = g.MeasureString(text, f)
                        Dim c As Single = map(pos)
                        If ax.IsHorizontal Then
                            g.DrawLine(Pens.Black, c, plot.Bottom, c, plot.Bottom + 3)
                            g.DrawString(text, f, b, c - sz.Width / 2, plot.Bottom + 3)
                        Else
                            g.DrawLine(Pens.Black, plot.Left - 3, c, plot.Left, c)
                            g.DrawString(text, f, b, plot.Left - 3 - sz.Width, c - sz.Height / 2)
                        End If
                    End Sub
                If ax.CustomLabels.Count > 0 Then
                    For Each cl As CustomLabel In ax.CustomLabels
                        write(cl.Position, cl.Text)
                        If (cl.GridTicks And GridTickTypes.Gridline) <> 0 Then
                            Using p As New Pen(ax.MajorGrid.LineColor)
                                Dim c As Single = map(cl.Position)
                                If ax.IsHorizontal Then g.DrawLine(p, c, plot.Top, c, plot.Bottom) Else g.DrawLine(p, plot.Left, c, plot.Right, c)
                            End Using
                        End If
                    Next
                    Return
                End If
                ' Points with an axis label name their X instead of a number.
                If ax.IsHorizontal Then
                    Dim named As Boolean = False
                    For Each s As Charting.Series In ser
                        Dim indexed As Boolean = IsIndexed(s)
                        For i As Integer = 0 To s.Points.Count - 1
                            If s.Points(i).AxisLabel.Length > 0 Then
                                write(XOf(s, i, indexed), s.Points(i).AxisLabel)
                                named = True
                            End If
                        Next
                    Next
                    If named Then Return
                End If
                If Not (interval > 0) OrElse (max - min) / interval > 500 Then Return
                Dim v As Double = min + ax.IntervalOffset
                While v <= max + interval * 0.000001
                    write(v, FormatValue(Math.Round(v, 10), ax.LabelStyle.Format))
                    v += interval
                End While
            End Using
        End Sub

    End Class

End Namespace
