' Stand-in for System.Windows.Forms.DataVisualization (the chart control library), which can't be had
' here: Mono's copy throws NotImplementedException as soon as a chart area or series is added.
' The parts of a chart (areas, axes, legends, titles) and the collections the chart keeps them in.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' A part of a chart. It knows what it belongs to, so that a change to it repaints the chart.
    ''' </summary>
    Public MustInherit Class ChartElement
        Friend Parent As Object

        ''' <summary>The chart this part belongs to, or Nothing while it is not in one.</summary>
        Friend ReadOnly Property OwnerChart As Chart
            Get
                Dim p As Object = Parent
                While p IsNot Nothing
                    If TypeOf p Is Chart Then Return DirectCast(p, Chart)
                    If TypeOf p Is ChartElement Then
                        p = DirectCast(p, ChartElement).Parent
                    ElseIf TypeOf p Is IChartOwned Then
                        p = DirectCast(p, IChartOwned).Owner
                    Else
                        Return Nothing
                    End If
                End While
                Return Nothing
            End Get
        End Property

        ''' <summary>Asks the chart this part belongs to (if any) to paint itself again.</summary>
        Friend Sub NotifyChanged()
            Dim c As Chart = OwnerChart
            If c IsNot Nothing Then c.RequestRepaint()
        End Sub
    End Class

    ''' <summary>A collection that belongs to a chart element or a chart.</summary>
    Friend Interface IChartOwned
        ReadOnly Property Owner As Object
    End Interface

    ''' <summary>A chart part that is found by its name.</summary>
    Public MustInherit Class ChartNamedElement
        Inherits ChartElement

        Private m_Name As String = ""

        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(value As String)
                m_Name = If(value, "")
                NotifyChanged()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The elements of one kind a chart keeps, reached by index or by name. Adding or taking out an
    ''' element repaints the chart.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Implements IChartOwned

        Private ReadOnly m_Owner As Object

        Friend Sub New(owner As Object)
            m_Owner = owner
        End Sub

        Friend ReadOnly Property Owner As Object Implements IChartOwned.Owner
            Get
                Return m_Owner
            End Get
        End Property

        ''' <summary>The element of this name; an ArgumentException when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim i As Integer = IndexOfName(name)
                If i < 0 Then Throw New ArgumentException("No element named '" & name & "' in the collection.", "name")
                Return Me(i)
            End Get
        End Property

        ''' <summary>The index of the element of this name, or -1.</summary>
        Friend Function IndexOfName(name As String) As Integer
            For i As Integer = 0 To Count - 1
                If String.Equals(Me(i).Name, name, StringComparison.Ordinal) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The element of this name, or Nothing.</summary>
        Friend Function FindByName(name As String) As T
            Dim i As Integer = IndexOfName(name)
            Return If(i < 0, Nothing, Me(i))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            item.Parent = Me
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            Me(index).Parent = Nothing
            item.Parent = Me
            MyBase.SetItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each e As T In Me
                e.Parent = Nothing
            Next
            MyBase.ClearItems()
            Changed()
        End Sub

        Private Sub Changed()
            Dim p As Object = m_Owner
            If TypeOf p Is Chart Then
                DirectCast(p, Chart).RequestRepaint()
            ElseIf TypeOf p Is ChartElement Then
                DirectCast(p, ChartElement).NotifyChanged()
            End If
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)

        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub

        ''' <summary>Adds a new series of this name and returns it.</summary>
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series() With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)

        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)

        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
    End Class

    ''' <summary>A plot area of a chart with its four axes.</summary>
    Public Class ChartArea
        Inherits ChartNamedElement

        Private m_BackColor As Color = Color.Empty

        Public Sub New()
            AxisX = New Axis(Me, True)
            AxisY = New Axis(Me, False)
            AxisX2 = New Axis(Me, True)
            AxisY2 = New Axis(Me, False)
            Area3DStyle = New ChartArea3DStyle()
        End Sub

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisX2 As Axis
        Public ReadOnly Property AxisY2 As Axis
        Public ReadOnly Property Area3DStyle As ChartArea3DStyle

        ''' <summary>The fill of the plot area; Empty leaves the chart's background.</summary>
        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(value As Color)
                m_BackColor = value
                NotifyChanged()
            End Set
        End Property
    End Class

    ''' <summary>3D settings of an area; kept as set (the stand-in draws flat).</summary>
    Public Class ChartArea3DStyle
        Public Property WallWidth As Integer = 7
    End Class

    ''' <summary>
    ''' An axis of a chart area. Minimum, Maximum and Interval are NaN (or 0 for Interval) while
    ''' automatic; the chart then works them out from the points when it paints.
    ''' </summary>
    Public Class Axis
        Inherits ChartElement

        Private m_Minimum As Double = Double.NaN
        Private m_Maximum As Double = Double.NaN
        Private m_Interval As Double
        Private m_Title As String = ""

        Friend ReadOnly IsHorizontal As Boolean

        Friend Sub New(area As ChartArea, horizontal As Boolean)
            Parent = area
            IsHorizontal = horizontal
            LabelStyle = New LabelStyle(Me)
            MajorGrid = New Grid(Me, True)
            MinorGrid = New Grid(Me, False)
            MajorTickMark = New TickMark(Me, True)
            MinorTickMark = New TickMark(Me, False)
            CustomLabels = New CustomLabelsCollection(Me)
            ScaleBreakStyle = New AxisScaleBreakStyle()
        End Sub

        Public Property Minimum As Double
            Get
                Return m_Minimum
            End Get
            Set(value As Double)
                m_Minimum = value
                NotifyChanged()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return m_Maximum
            End Get
            Set(value As Double)
                m_Maximum = value
                NotifyChanged()
            End Set
        End Property

        ''' <summary>The distance between labels and grid lines; 0 for automatic.</summary>
        Public Property Interval As Double
            Get
                Return m_Interval
            End Get
            Set(value As Double)
                m_Interval = value
                NotifyChanged()
            End Set
        End Property

        Public Property Title As String
            Get
                Return m_Title
            End Get
            Set(value As String)
                m_Title = If(value, "")
                NotifyChanged()
            End Set
        End Property

        Public Property TitleFont As Font = New Font("Microsoft Sans Serif", 8.0!)
        Public Property TextOrientation As TextOrientation = TextOrientation.Auto
        Public Property IntervalOffset As Double
        Public Property IntervalAutoMode As IntervalAutoMode = IntervalAutoMode.FixedCount
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles

        Public ReadOnly Property LabelStyle As LabelStyle
        Public ReadOnly Property MajorGrid As Grid
        Public ReadOnly Property MinorGrid As Grid
        Public ReadOnly Property MajorTickMark As TickMark
        Public ReadOnly Property MinorTickMark As TickMark
        Public ReadOnly Property CustomLabels As CustomLabelsCollection
        Public ReadOnly Property ScaleBreakStyle As AxisScaleBreakStyle
    End Class

    ''' <summary>How the labels of an axis are written.</summary>
    Public Class LabelStyle
        Inherits ChartElement

        Friend Sub New(axis As Axis)
            Parent = axis
        End Sub

        ''' <summary>A .NET format string for the numbers, e.g. "0.0"; empty for the general format.</summary>
        Public Property Format As String = ""
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.0!)
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property Angle As Integer
    End Class

    ''' <summary>The grid lines of an axis.</summary>
    Public Class Grid
        Inherits ChartElement

        Friend Sub New(axis As Axis, major As Boolean)
            Parent = axis
            Enabled = major
        End Sub

        Public Property Enabled As Boolean
        ''' <summary>The distance between lines; 0 takes the axis's interval (a fifth of it for minor lines).</summary>
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    ''' <summary>The tick marks of an axis, drawn across the axis line.</summary>
    Public Class TickMark
        Inherits Grid

        Friend Sub New(axis As Axis, major As Boolean)
            MyBase.New(axis, major)
        End Sub
    End Class

    ''' <summary>Scale break settings; kept as set.</summary>
    Public Class AxisScaleBreakStyle
        Public Property Spacing As Double = 1.5
        Public Property BreakLineStyle As BreakLineStyle
    End Class

    ''' <summary>A label written at a chosen place on an axis instead of the numbers.</summary>
    Public Class CustomLabel
        Inherits ChartElement

        Public Property FromPosition As Double
        ''' <summary>The end of the label's span; left at 0 the label stands at FromPosition.</summary>
        Public Property ToPosition As Double
        Public Property Text As String = ""
        Public Property GridTicks As GridTickTypes

        ''' <summary>The axis value the label is written at.</summary>
        Friend ReadOnly Property Position As Double
            Get
                If ToPosition = 0 Then Return FromPosition
                Return (FromPosition + ToPosition) / 2
            End Get
        End Property
    End Class

    ''' <summary>The custom labels of an axis.</summary>
    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)
        Implements IChartOwned

        Private ReadOnly m_Axis As Axis

        Friend Sub New(axis As Axis)
            m_Axis = axis
        End Sub

        Friend ReadOnly Property Owner As Object Implements IChartOwned.Owner
            Get
                Return m_Axis
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As CustomLabel)
            item.Parent = Me
            MyBase.InsertItem(index, item)
            m_Axis.NotifyChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            m_Axis.NotifyChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Axis.NotifyChanged()
        End Sub
    End Class

    ''' <summary>A legend: the list of series names with their colours, drawn under the plot.</summary>
    Public Class Legend
        Inherits ChartNamedElement

        Private m_Enabled As Boolean = True

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                NotifyChanged()
            End Set
        End Property

        Public Property LegendStyle As LegendStyle
        Public Property TableStyle As LegendTableStyle
    End Class

    ''' <summary>A line of text drawn at the top of the chart.</summary>
    Public Class Title
        Inherits ChartNamedElement

        Private m_Text As String = ""

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, "")
                NotifyChanged()
            End Set
        End Property

        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.0!)
    End Class

    ''' <summary>The frame round a chart.</summary>
    Public Class BorderSkin
        Inherits ChartElement

        Friend Sub New(chart As Chart)
            Parent = chart
        End Sub

        Public Property SkinStyle As BorderSkinStyle
        Public Property PageColor As Color = Color.White
        Public Property BorderColor As Color = Color.Black
        Public Property BackColor As Color = Color.Gray
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackImageTransparentColor As Color = Color.Empty
    End Class

End Namespace
