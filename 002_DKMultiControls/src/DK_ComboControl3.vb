''' <summary>
''' Pairs a slider (trc_Prm) with a numeric box (nmUpDw_Prm) for one named parameter. The slider
''' holds a scaled integer, and the box shows that integer divided by a power of ten chosen by
''' DivideRatio. The limit, default, ratio and increment setters only store their values.
''' LoadFunction applies them to both controls: the constructor runs it with the field defaults, and
''' UpdateAll runs it again, so callers set those properties and then call UpdateAll. Slider moves
''' reach the box through Scroll, box edits reach the slider through ValueChanged, and writes to
''' ReadValue go to the slider first and then to the box.
''' </summary>
Public Class DK_ComboControl3
    ''' <summary>
    ''' Limits and default are in slider units, before scaling, so HighLimit 1000 with ratio 100
    ''' lets the box reach 10.00.
    ''' </summary>
    Dim _LowLimit As Int32 = 0
    Dim _HighLimit As Int32 = 100
    ''' <summary>
    ''' Only 1, 10, 100, 1000, 10000, 50 and 500 set a matching DecimalPlaces in LoadFunction.
    ''' </summary>
    Dim _DivideRatio As Int32 = 1
    ''' <summary>
    ''' This is in box units and becomes the box step as is, while LoadFunction also uses CInt of it
    ''' as the slider tick spacing, so 0.5 gives a spacing of 0.
    ''' </summary>
    Dim _Increment As Double = 1
    Dim _DefaultValue As Int32 = 50
    Dim _TrcBrTickFreq As Int32 = 1
    Dim _PrmName As String = "Parameter"
    Dim _PrmUnit As String = "Unit"
    ''' <summary>
    ''' Used only with HighLimit for the midpoint offset that ratios 50 and 500 apply in ReadValue,
    ''' not for the slider range.
    ''' </summary>
    Dim _FirstLowLim As Int32 = 0

    Public Property MainHeight() As Int32
        Get
            Return Me.Height
        End Get
        Set(ByVal value As Int32)
            Me.Height = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the value only; the controls keep their old range until UpdateAll.
    ''' </summary>
    Public Property LowLimit() As Int32
        Get
            Return _LowLimit
        End Get
        Set(ByVal value As Int32)
            _LowLimit = value
        End Set
    End Property
    Public Property HighLimit() As Int32
        Get
            Return _HighLimit
        End Get
        Set(ByVal value As Int32)
            _HighLimit = value
        End Set
    End Property

    Public Property DivideRatio() As Int32
        Get
            Return _DivideRatio
        End Get
        Set(ByVal value As Int32)
            _DivideRatio = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the limit properties, this updates the label at once.
    ''' </summary>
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
    Public Property DefaultValue() As Int32
        Get
            Return _DefaultValue
        End Get
        Set(ByVal value As Int32)
            _DefaultValue = value
        End Set
    End Property
    Public Property FirstLowLimit() As Int32
        Get
            Return _FirstLowLim
        End Get
        Set(ByVal value As Int32)
            _FirstLowLim = value
        End Set
    End Property
    ''' <summary>
    ''' Works in slider units, not the decimal shown in the box, so with ratio 10 a box showing 2.5
    ''' reads as 25.
    ''' </summary>
    Public Property ReadValue() As Int32
        Get
            Dim myVal As Int32 = 0
            If _DivideRatio = 50 Or _DivideRatio = 500 Then
                ' For ratios 50 and 500 the slider holds an offset from the midpoint, and the read
                ' value adds back half of (HighLimit - FirstLowLim). Example: HighLimit 100,
                ' FirstLowLim 0, slider 10 gives 60. With an odd span the half is rounded down:
                ' span 101, slider 10 gives 60.
                myVal = trc_Prm.Value + (_HighLimit - _FirstLowLim) \ 2

            Else
                myVal = trc_Prm.Value
            End If
            Return myVal
        End Get
        Set(ByVal value As Int32)
            ' Inverse of the getter: with HighLimit 100 and FirstLowLim 0, writing 60 puts 10 on
            ' the slider, and a result outside the slider range makes the TrackBar throw.
            If _DivideRatio = 50 Or _DivideRatio = 500 Then
                trc_Prm.Value = value - (_HighLimit - _FirstLowLim) \ 2
            Else
                trc_Prm.Value = value
            End If
            ' Writes to the slider from code don't raise Scroll, so the box is refreshed here.
            ReadValue_Update()
        End Set
    End Property
    Public Property IncrementValue() As Double
        Get
            Return _Increment
        End Get
        Set(ByVal value As Double)
            _Increment = value
        End Set
    End Property
    ''' <summary>
    ''' Sets tick spacing, SmallChange and LargeChange together; LoadFunction later resets only
    ''' TickFrequency, so call this after UpdateAll to keep that spacing.
    ''' </summary>
    Public Property TrcBarTick() As Int32
        Get
            Return _TrcBrTickFreq
        End Get
        Set(ByVal value As Int32)
            _TrcBrTickFreq = value
            trc_Prm.TickFrequency = value
            trc_Prm.SmallChange = value
            trc_Prm.LargeChange = value
        End Set
    End Property
    Private Sub trc_Prm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trc_Prm.Scroll
        ' Divides the slider value by ten to the box's decimal places, so slider 1234 with 2
        ' places shows 12.34; with more than 4 places no case matches and the box stays as it is.
        Select Case nmUpDw_Prm.DecimalPlaces
            Case 0
                nmUpDw_Prm.Value = trc_Prm.Value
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
    ''' Scales back to slider units, and CInt rounds halves to even; this slider write doesn't raise
    ''' Scroll, so the two handlers don't loop.
    ''' </summary>
    Private Sub nmUpDw_Prm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDw_Prm.ValueChanged
        Select Case nmUpDw_Prm.DecimalPlaces
            Case 0
                trc_Prm.Value = CInt(nmUpDw_Prm.Value)
            Case 1
                trc_Prm.Value = CInt(nmUpDw_Prm.Value * 10)
            Case 2
                trc_Prm.Value = CInt(nmUpDw_Prm.Value * 100)
            Case 3
                trc_Prm.Value = CInt(nmUpDw_Prm.Value * 1000)
            Case 4
                trc_Prm.Value = CInt(nmUpDw_Prm.Value * 10000)
        End Select
    End Sub
    ''' <summary>
    ''' Same conversion as the Scroll handler, for code paths; setting the box raises ValueChanged,
    ''' which writes the same value back to the slider.
    ''' </summary>
    Private Sub ReadValue_Update()
        Select Case nmUpDw_Prm.DecimalPlaces
            Case 0
                nmUpDw_Prm.Value = trc_Prm.Value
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

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs with the field defaults, so the control starts at range 0 to 100 with value 50 and
        ' whole numbers.
        LoadFunction()
    End Sub
    Private Sub LoadFunction()
        trc_Prm.Minimum = _LowLimit
        trc_Prm.Maximum = _HighLimit
        trc_Prm.Value = _DefaultValue

        Select Case _DivideRatio
            Case 1
                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 10
                nmUpDw_Prm.DecimalPlaces = 1
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 10
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 10
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 100
                nmUpDw_Prm.DecimalPlaces = 2
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 100
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 100
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 1000
                nmUpDw_Prm.DecimalPlaces = 3
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 1000
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 1000
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 10000
                nmUpDw_Prm.DecimalPlaces = 4
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 10000
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 10000
                nmUpDw_Prm.Increment = CDec(_Increment)
            ' Ratio 50 scales like 1 and ratio 500 like 10; they differ only by the midpoint
            ' offset in ReadValue.
            Case 50
                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 500
                nmUpDw_Prm.DecimalPlaces = 1
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 10
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 10
                nmUpDw_Prm.Increment = CDec(_Increment)
            ' The box limits stay unscaled and DecimalPlaces keeps its earlier setting, which the
            ' conversions then use.
            Case Else
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Increment = CDec(_Increment)
        End Select

        ' Setting the box's range can clamp its value and push it to the slider, so the default
        ' is applied again and then shown in the box.
        trc_Prm.Value = _DefaultValue
        ReadValue_Update()

        trc_Prm.TickFrequency = CInt(_Increment)
        lbl_PrmName.Text = _PrmName
        lbl_PrmUnit.Text = _PrmUnit
    End Sub
    ''' <summary>
    ''' Call this after changing the limits, ratio, default or increment; it also resets the value
    ''' to DefaultValue.
    ''' </summary>
    Public Sub UpdateAll()
        LoadFunction()
    End Sub
    Private Sub DK_ComboController_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
