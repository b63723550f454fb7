''' <summary>
''' A parameter row: name label, number box and unit label. The box shows the raw integer divided by
''' DivideRatio. Changes to the limits, default, ratio or increment reach the box only through
''' UpdateControl, while the name and unit labels change at once.
''' </summary>
Public Class DK_NumericUpDown
    Private _LowLimit As Integer = 0
    Private _HighLimit As Integer = 100
    Private _DivideRatio As Integer = 1
    Private _Increment As Double = 1
    Private _DefaultValue As Integer = 0
    Private _PrmName As String = "Parameter"
    Private _PrmUnit As String = "Unit"

    Public Property LowLimit() As Integer
        Get
            Return _LowLimit
        End Get
        Set(ByVal value As Integer)
            _LowLimit = value
        End Set
    End Property

    Public Property HighLimit() As Integer
        Get
            Return _HighLimit
        End Get
        Set(ByVal value As Integer)
            _HighLimit = value
        End Set
    End Property

    ''' <summary>
    ''' 1, 10, 100, 1000 or 10000 show 0 to 4 decimal places; any other ratio shows the raw value.
    ''' </summary>
    Public Property DivideRatio() As Integer
        Get
            Return _DivideRatio
        End Get
        Set(ByVal value As Integer)
            _DivideRatio = value
        End Set
    End Property

    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    Public Property ParameterUnit() As String
        Get
            Return _PrmUnit
        End Get
        Set(ByVal value As String)
            _PrmUnit = value
            lbl_PrmUnit.Text = _PrmUnit
        End Set
    End Property

    Public Property DefaultValue() As Integer
        Get
            Return _DefaultValue
        End Get
        Set(ByVal value As Integer)
            _DefaultValue = value
        End Set
    End Property

    ''' <summary>
    ''' The step of the box, in box units: with ratio 10 an increment of 0.5 steps the box by 0.5.
    ''' </summary>
    Public Property IncrementValue() As Double
        Get
            Return _Increment
        End Get
        Set(ByVal value As Double)
            _Increment = value
        End Set
    End Property

    ''' <summary>
    ''' Works in raw units, so with DivideRatio 100 a box showing 12.34 reads as 1234. A value outside
    ''' the limits throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Property ReadValue() As Integer
        Get
            Return CInt(nmUpDw_Prm.Value * RatioScale())
        End Get
        Set(ByVal value As Integer)
            nmUpDw_Prm.Value = CDec(value) / RatioScale()
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        LoadFunction()
    End Sub

    ''' <summary>
    ''' The power of ten the box value is multiplied by to give the raw value.
    ''' </summary>
    Private Function RatioScale() As Decimal
        Return CDec(10 ^ nmUpDw_Prm.DecimalPlaces)
    End Function

    ''' <summary>
    ''' The limits are set before the value, so the default always lands inside the new range.
    ''' </summary>
    Private Sub LoadFunction()
        Select Case _DivideRatio
            Case 10
                nmUpDw_Prm.DecimalPlaces = 1
            Case 100
                nmUpDw_Prm.DecimalPlaces = 2
            Case 1000
                nmUpDw_Prm.DecimalPlaces = 3
            Case 10000
                nmUpDw_Prm.DecimalPlaces = 4
            Case Else
                nmUpDw_Prm.DecimalPlaces = 0
        End Select

        nmUpDw_Prm.Minimum = CDec(_LowLimit) / RatioScale()
        nmUpDw_Prm.Maximum = CDec(_HighLimit) / RatioScale()
        nmUpDw_Prm.Value = Math.Min(Math.Max(CDec(_DefaultValue) / RatioScale(), nmUpDw_Prm.Minimum), nmUpDw_Prm.Maximum)
        nmUpDw_Prm.Increment = CDec(_Increment)

        lbl_PrmName.Text = _PrmName
        lbl_PrmUnit.Text = _PrmUnit
    End Sub

    ''' <summary>
    ''' Call this after changing the limits, default, ratio or increment. It also resets the box to
    ''' DefaultValue.
    ''' </summary>
    Public Sub UpdateControl()
        LoadFunction()
    End Sub

End Class
