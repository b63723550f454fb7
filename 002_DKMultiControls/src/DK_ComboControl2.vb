''' <summary>
''' Pairs a slider (trc_Prm) with a numeric box (nmUpDw_Prm) so that both show one parameter, with
''' labels for its name and unit. Limit, name and unit setters write straight into the child
''' controls. DivideRatio, DefaultValue, IncrementValue and Factor are only read by LoadFunction,
''' which runs once in the constructor and again on UpdateAll, so callers must call UpdateAll after
''' changing them. The slider's Scroll and the box's ValueChanged convert between slider steps and
''' box values, choosing the formula by the box's DecimalPlaces.
''' </summary>
Public Class DK_ComboControl2
    Public Property MainHeight As Integer
        Get
            Return Height
        End Get
        Set(value As Integer)
            Height = value
        End Set
    End Property

    ''' <summary>
    ''' The setter moves the slider's Minimum at once. The box range follows it only when
    ''' LoadFunction reruns with a ratio of 10 or more.
    ''' </summary>
    Private _LowLimit As Integer = 0
    Public Property LowLimit As Integer
        Get
            Return _LowLimit
        End Get
        Set(value As Integer)
            _LowLimit = value
            trc_Prm.Minimum = _LowLimit
        End Set
    End Property

    Private _HighLimit As Integer = 100
    Public Property HighLimit As Integer
        Get
            Return _HighLimit
        End Get
        Set(value As Integer)
            _HighLimit = value
            trc_Prm.Maximum = _HighLimit
        End Set
    End Property

    ''' <summary>
    ''' Only 1, 10, 100, 1000 and 10000 pick a DecimalPlaces (0 to 4) in LoadFunction. Any other
    ''' value keeps the current decimals and uses the offset-and-factor mapping.
    ''' </summary>
    Private _DivideRatio As Integer = 1
    Public Property DivideRatio As Integer
        Get
            Return _DivideRatio
        End Get
        Set(value As Integer)
            _DivideRatio = value
        End Set
    End Property

    Private _PrmName As String = "Parameter"
    Public Property ParameterName As String
        Get
            Return _PrmName
        End Get
        Set(value As String)
            _PrmName = value
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    Private _PrmUnit As String = "Unit"
    Public Property ParameterUnit As String
        Get
            Return _PrmUnit
        End Get
        Set(value As String)
            _PrmUnit = value
            lbl_PrmUnit.Text = _PrmUnit
        End Set
    End Property

    ''' <summary>
    ''' For ratios of 10 and above this is in slider steps: 250 with ratio 100 puts 2.50 in the box.
    ''' For ratio 1 and other ratios it goes to the box unscaled.
    ''' </summary>
    Private _DefaultValue As Integer = 0
    Public Property DefaultValue As Integer
        Get
            Return _DefaultValue
        End Get
        Set(value As Integer)
            _DefaultValue = value
        End Set
    End Property

    Private _Increment As Double = 1
    ''' <summary>
    ''' Reads and writes the raw slider position, not the number shown in the box. A value outside
    ''' the slider's Minimum..Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Property ReadValue As Integer
        Get
            Return trc_Prm.Value
        End Get
        Set(value As Integer)
            trc_Prm.Value = value
            ReadValue_Update()
        End Set
    End Property
    Public Property IncrementValue As Double
        Get
            Return _Increment
        End Get
        Set(value As Double)
            _Increment = value
        End Set
    End Property

    ''' <summary>
    ''' Only the 0-decimal mapping uses this, as box units per slider step.
    ''' </summary>
    Private _Factor As Integer = 1
    Public Property Factor As Integer
        Get
            Return _Factor
        End Get
        Set(value As Integer)
            _Factor = value
        End Set
    End Property

    ''' <summary>
    ''' Besides the box's Minimum, this is the offset of the 0-decimal mapping, where slider step 0
    ''' equals this value.
    ''' </summary>
    Private _LowLimitNumUpDwn As Integer = -100
    Public Property LowLimitNumUpDwn As Integer
        Get
            Return _LowLimitNumUpDwn
        End Get
        Set(value As Integer)
            _LowLimitNumUpDwn = value
            nmUpDw_Prm.Minimum = _LowLimitNumUpDwn
        End Set
    End Property

    Private _HighLimitNumUpDwn As Integer = 100
    Public Property HighLimitNumUpDwn As Integer
        Get
            Return _HighLimitNumUpDwn
        End Get
        Set(value As Integer)
            _HighLimitNumUpDwn = value
            nmUpDw_Prm.Maximum = _HighLimitNumUpDwn
        End Set
    End Property

    ''' <summary>
    ''' Scroll fires only on user movement. Setting the box here raises ValueChanged, which writes
    ''' the slider back without looping. Example with defaults: step 30 gives -100 + 30*1 = -70.
    ''' </summary>
    Private Sub trc_Prm_Scroll(sender As Object, e As System.EventArgs) Handles trc_Prm.Scroll
        Select Case nmUpDw_Prm.DecimalPlaces
            Case 0
                nmUpDw_Prm.Value = _LowLimitNumUpDwn + trc_Prm.Value * _Factor
            Case 1
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 10
            Case 2
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 100
            Case 3
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 1000
            Case 4
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 10000
        End Select
    End Sub
    ''' <summary>
    ''' Inverse of the Scroll mapping. The quotient is a Double that is rounded when assigned to the
    ''' slider. With a factor of 3 and a box value of -95, (5)/3 ≈ 1.67 becomes step 2. At 2
    ''' decimals, 2.50 becomes step 250.
    ''' </summary>
    Private Sub nmUpDw_Prm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDw_Prm.ValueChanged
        Select Case nmUpDw_Prm.DecimalPlaces
            Case 0
                trc_Prm.Value = (Convert.ToInt32(nmUpDw_Prm.Value) - _LowLimitNumUpDwn) / _Factor
            Case 1
                trc_Prm.Value = Convert.ToInt32(nmUpDw_Prm.Value * 10)
            Case 2
                trc_Prm.Value = Convert.ToInt32(nmUpDw_Prm.Value * 100)
            Case 3
                trc_Prm.Value = Convert.ToInt32(nmUpDw_Prm.Value * 1000)
            Case 4
                trc_Prm.Value = Convert.ToInt32(nmUpDw_Prm.Value * 10000)
        End Select
    End Sub

    ''' <summary>
    ''' Same mapping as the Scroll handler, so the box follows the ReadValue setter even though
    ''' setting the slider in code raises no Scroll.
    ''' </summary>
    Private Sub ReadValue_Update()
        Select Case nmUpDw_Prm.DecimalPlaces
            Case 0
                nmUpDw_Prm.Value = _LowLimitNumUpDwn + trc_Prm.Value * _Factor
            Case 1
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 10
            Case 2
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 100
            Case 3
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 1000
            Case 4
                nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 10000
        End Select
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Runs before any property is assigned, so it sees only the field initialisers: ratio 1,
        ' box -100..100, value 0.
        LoadFunction()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Update only Below coding
    Private Sub LoadFunction()
        ' Ratio 1 takes the box limits as they are. The decimal cases derive them from the slider
        ' limits: slider 0..100 with ratio 10 gives 0.0..10.0.
        Select Case _DivideRatio
            Case 1
                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimitNumUpDwn
                nmUpDw_Prm.Maximum = _HighLimitNumUpDwn
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = _Increment
            Case 10
                nmUpDw_Prm.DecimalPlaces = 1
                nmUpDw_Prm.Minimum = CDec(trc_Prm.Minimum) / 10
                nmUpDw_Prm.Maximum = CDec(trc_Prm.Maximum) / 10
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 10
                nmUpDw_Prm.Increment = _Increment
            Case 100
                nmUpDw_Prm.DecimalPlaces = 2
                nmUpDw_Prm.Minimum = CDec(trc_Prm.Minimum) / 100
                nmUpDw_Prm.Maximum = CDec(trc_Prm.Maximum) / 100
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 100
                nmUpDw_Prm.Increment = _Increment
            Case 1000
                nmUpDw_Prm.DecimalPlaces = 3
                nmUpDw_Prm.Minimum = CDec(trc_Prm.Minimum) / 1000
                nmUpDw_Prm.Maximum = CDec(trc_Prm.Maximum) / 1000
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 1000
                nmUpDw_Prm.Increment = _Increment
            Case 10000
                nmUpDw_Prm.DecimalPlaces = 4
                nmUpDw_Prm.Minimum = CDec(trc_Prm.Minimum) / 10000
                nmUpDw_Prm.Maximum = CDec(trc_Prm.Maximum) / 10000
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 10000
                nmUpDw_Prm.Increment = _Increment
            ' Other ratios keep the current DecimalPlaces and map the slider limits as the 0-decimal handlers do.
            Case Else
                ' With the defaults, slider 0..100 and factor 1 give a box range of -100..0.
                nmUpDw_Prm.Minimum = _LowLimitNumUpDwn + trc_Prm.Minimum * _Factor
                nmUpDw_Prm.Maximum = _LowLimitNumUpDwn + trc_Prm.Maximum * _Factor
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = _Increment
        End Select

        ' TickFrequency is an Integer, so a fractional increment is rounded here.
        trc_Prm.TickFrequency = _Increment
        lbl_PrmName.Text = _PrmName
        lbl_PrmUnit.Text = _PrmUnit
    End Sub
    Public Sub UpdateAll()
        LoadFunction()
    End Sub
End Class
