' Stand-in for System.Windows.Forms.DataVisualization (the chart control library), which can't be had
' here: Mono's copy throws NotImplementedException as soon as a chart area or series is added.
' A series, its points and the collection that keeps them.
Imports System.Collections.ObjectModel
Imports System.Globalization

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>A named set of points drawn in one chart area as a line, a spline or columns.</summary>
    Public Class Series
        Inherits ChartNamedElement

        Private m_Color As Color = Color.Empty
        Private m_ChartType As SeriesChartType = SeriesChartType.Column
        Private m_IsVisibleInLegend As Boolean = True

        Public Sub New()
            Points = New DataPointCollection(Me)
            SmartLabelStyle = New SmartLabelStyle()
        End Sub

        Public ReadOnly Property Points As DataPointCollection

        ''' <summary>The colour of the line or columns; Empty takes one from the chart's palette.</summary>
        Public Property Color As Color
            Get
                Return m_Color
            End Get
            Set(value As Color)
                m_Color = value
                NotifyChanged()
            End Set
        End Property

        Public Property ChartType As SeriesChartType
            Get
                Return m_ChartType
            End Get
            Set(value As SeriesChartType)
                m_ChartType = value
                NotifyChanged()
            End Set
        End Property

        ''' <summary>Whether the series has an entry in its legend.</summary>
        Public Property IsVisibleInLegend As Boolean
            Get
                Return m_IsVisibleInLegend
            End Get
            Set(value As Boolean)
                m_IsVisibleInLegend = value
                NotifyChanged()
            End Set
        End Property

        ''' <summary>The name of the chart area the series is drawn in; empty for the first area.</summary>
        Public Property ChartArea As String = ""
        ''' <summary>The name of the legend the series is listed in; empty for the first legend.</summary>
        Public Property Legend As String = ""
        Public Property XAxisType As AxisType
        Public Property YAxisType As AxisType
        Public Property XValueType As ChartValueType
        Public Property YValuesPerPoint As Integer = 1
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color = Color.Empty
        Public Property MarkerBorderColor As Color = Color.Empty
        Public Property MarkerImageTransparentColor As Color = Color.Empty
        ''' <summary>Whether every point's value is written beside it.</summary>
        Public Property IsValueShownAsLabel As Boolean
        ''' <summary>The .NET format string the written values use.</summary>
        Public Property LabelFormat As String = ""
        Public Property LabelForeColor As Color = Color.Black
        Public Property ToolTip As String = ""
        Public ReadOnly Property SmartLabelStyle As SmartLabelStyle
    End Class

    ''' <summary>Settings of the labels of a series' points; kept as set.</summary>
    Public Class SmartLabelStyle
        Public Property AllowOutsidePlotArea As LabelOutsidePlotAreaStyle
        Public Property CalloutBackColor As Color = Color.Transparent
        Public Property CalloutLineColor As Color = Color.Black
        Public Property CalloutLineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property CalloutLineAnchorCapStyle As LineAnchorCapStyle
    End Class

    ''' <summary>One point of a series: an X value and one or more Y values.</summary>
    Public Class DataPoint
        Inherits ChartElement

        Public Sub New()
            YValues = New Double() {0}
        End Sub

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub

        ''' <summary>A point whose Y values are given as text, several separated by commas ("0,0").</summary>
        Public Sub New(xValue As Double, yValues As String)
            Me.XValue = xValue
            Dim parts As String() = If(yValues, "").Split(","c)
            Me.YValues = New Double(parts.Length - 1) {}
            For i As Integer = 0 To parts.Length - 1
                Dim v As Double
                If Double.TryParse(parts(i).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Me.YValues(i) = v
            Next
        End Sub

        Public Property XValue As Double
        ''' <summary>The Y values; the chart draws the first.</summary>
        Public Property YValues As Double()
        ''' <summary>Whether the point's value is written beside it.</summary>
        Public Property IsValueShownAsLabel As Boolean
        ''' <summary>Text written beside the point instead of its value.</summary>
        Public Property Label As String = ""
        Public Property LabelToolTip As String = ""
        Public Property LabelForeColor As Color = Color.Empty
        Public Property LabelAngle As Integer
        ''' <summary>The point's colour; Empty takes the series colour.</summary>
        Public Property Color As Color = Color.Empty
        ''' <summary>Text written on the X axis under the point.</summary>
        Public Property AxisLabel As String = ""

        ''' <summary>Sets the X value and the Y values. A text X value that is not a number becomes the axis label.</summary>
        Public Sub SetValueXY(xValue As Object, ParamArray yValue As Object())
            Dim x As Double
            If ToDouble(xValue, x) Then
                Me.XValue = x
            Else
                Me.XValue = 0
                Me.AxisLabel = CStr(xValue)
            End If
            SetValueY(yValue)
        End Sub

        ''' <summary>Sets the Y values.</summary>
        Friend Sub SetValueY(ParamArray yValue As Object())
            Dim ys As Double() = New Double(Math.Max(yValue.Length, 1) - 1) {}
            For i As Integer = 0 To yValue.Length - 1
                ToDouble(yValue(i), ys(i))
            Next
            YValues = ys
            NotifyChanged()
        End Sub

        ''' <summary>Turns a number, a date or a numeric text into a Double; False for anything else.</summary>
        Friend Shared Function ToDouble(value As Object, ByRef result As Double) As Boolean
            result = 0
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Date Then
                result = DirectCast(value, Date).ToOADate()
                Return True
            End If
            If TypeOf value Is String Then
                Return Double.TryParse(DirectCast(value, String), NumberStyles.Float, CultureInfo.CurrentCulture, result)
            End If
            Try
                result = Convert.ToDouble(value, CultureInfo.InvariantCulture)
                Return True
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
        End Function
    End Class

    ''' <summary>The points of a series, in the order they were added.</summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Implements IChartOwned

        Private ReadOnly m_Series As Series

        Friend Sub New(series As Series)
            m_Series = series
        End Sub

        Friend ReadOnly Property Owner As Object Implements IChartOwned.Owner
            Get
                Return m_Series
            End Get
        End Property

        ''' <summary>Adds a point at X and returns its index. A text X that is not a number puts the point at its index and uses the text as axis label.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint()
            Dim x As Double
            If DataPoint.ToDouble(xValue, x) Then
                p.XValue = x
            Else
                p.XValue = Count + 1
                p.AxisLabel = CStr(xValue)
            End If
            p.SetValueY(yValue)
            Add(p)
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            item.Parent = Me
            MyBase.InsertItem(index, item)
            m_Series.NotifyChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As DataPoint)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            item.Parent = Me
            MyBase.SetItem(index, item)
            m_Series.NotifyChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            m_Series.NotifyChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each p As DataPoint In Me
                p.Parent = Nothing
            Next
            MyBase.ClearItems()
            m_Series.NotifyChanged()
        End Sub
    End Class

End Namespace
