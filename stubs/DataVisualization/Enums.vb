' Stand-in for System.Windows.Forms.DataVisualization (the chart control library), which can't be had
' here: Mono's copy throws NotImplementedException as soon as a chart area or series is added.
' The enumerations the program names; only the members it uses (plus the value a setting starts at).
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>Which of the two axes of a direction a series is plotted against.</summary>
    Public Enum AxisType
        Primary
    End Enum

    ''' <summary>How a series is drawn.</summary>
    Public Enum SeriesChartType
        Column
        Line
        Spline
    End Enum

    ''' <summary>The kind of value a series holds on an axis.</summary>
    Public Enum ChartValueType
        Auto
        Int32
        [String]
    End Enum

    ''' <summary>The unit of an interval.</summary>
    Public Enum DateTimeIntervalType
        Auto
    End Enum

    ''' <summary>What a custom label draws on the plot besides its text.</summary>
    <Flags>
    Public Enum GridTickTypes
        None = 0
        Gridline = 2
    End Enum

    ''' <summary>Ways an axis may fit its labels; kept as set.</summary>
    <Flags>
    Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        DecreaseFont = 2
        LabelsAngleStep30 = 16
        LabelsAngleStep45 = 32
        WordWrap = 128
    End Enum

    ''' <summary>The dash pattern of a line; NotSet draws no line.</summary>
    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        Dot
        Solid
    End Enum

    ''' <summary>How an automatic interval is worked out; kept as set.</summary>
    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    ''' <summary>The direction an axis title is written in.</summary>
    Public Enum TextOrientation
        Auto
        Horizontal
        Rotated270
    End Enum

    ''' <summary>The mark drawn at each point of a line.</summary>
    Public Enum MarkerStyle
        None
        Circle
    End Enum

    ''' <summary>Layout of the legend table; kept as set.</summary>
    Public Enum LegendTableStyle
        Auto
        Wide
    End Enum

    ''' <summary>Layout of the legend items; kept as set.</summary>
    Public Enum LegendStyle
        Column
        Row
    End Enum

    ''' <summary>The colour set series without a colour of their own take theirs from.</summary>
    Public Enum ChartColorPalette
        None
        Bright
    End Enum

    ''' <summary>The frame drawn round the chart.</summary>
    Public Enum BorderSkinStyle
        None
        Raised
    End Enum

    ''' <summary>The end of a callout line; kept as set.</summary>
    Public Enum LineAnchorCapStyle
        None
    End Enum

    ''' <summary>Whether point labels may leave the plot area; kept as set.</summary>
    Public Enum LabelOutsidePlotAreaStyle
        Yes
        No
    End Enum

    ''' <summary>The line drawn at an axis scale break; kept as set.</summary>
    Public Enum BreakLineStyle
        None
    End Enum

End Namespace
