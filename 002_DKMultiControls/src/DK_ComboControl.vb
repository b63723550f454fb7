''' <summary>
''' A user control that edits one integer parameter through a trackbar (trc_Prm), a numeric up-down
''' (nmUpDw_Prm) and name and unit labels. The trackbar holds the raw integer, and the up-down shows
''' that integer divided by ten to the power of its DecimalPlaces. The Scroll and ValueChanged
''' handlers copy each control's value into the other. Limits, default, divide ratio and increment
''' sit in fields and reach the child controls only when LoadFunction runs, which happens in the
''' constructor and in UpdateAll. ReadValue converts between the trackbar position and the caller's
''' value, adding half the range when the divide ratio is 50 or 500.
''' </summary>
Public Class DK_ComboControl
    Private _LowLimit As Integer = 0
    Private _HighLimit As Integer = 100
    ''' <summary>
    ''' LoadFunction maps 1, 10, 100, 1000 and 10000 to 0 through 4 decimal places, 50 to 0 and 500
    ''' to 1. Any other ratio leaves DecimalPlaces as it was.
    ''' </summary>
    Private _DivideRatio As Integer = 1
    Private _Increment As Double = 1
    Private _DefaultValue As Integer = 50
    Private _PrmName As String = "Parameter"
    Private _PrmUnit As String = "Unit"

    Public Property MainHeight() As Integer
        Get
            Return Me.Height
        End Get
        Set(ByVal value As Integer)
            Me.Height = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this, HighLimit, DivideRatio, DefaultValue or IncrementValue changes no child
    ''' control until UpdateAll is called.
    ''' </summary>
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
            ' Unlike the numeric properties, the label updates immediately.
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

    Public Property ReadValue() As Integer
        Get
            Dim Result As Integer = 0
            ' Example: LowLimit 0, HighLimit 100 and ratio 50 give an offset of 100 \ 2 = 50, so
            ' trackbar position 10 reads as 60. The integer division truncates, so a range of 101
            ' also gives 50.
            If _DivideRatio = 50 Or _DivideRatio = 500 Then
                Result = trc_Prm.Value + (_HighLimit - _LowLimit) \ 2
            Else
                Result = trc_Prm.Value
            End If
            Return Result
        End Get
        Set(ByVal value As Integer)
            If _DivideRatio = 50 Or _DivideRatio = 500 Then
                ' The result must lie within the trackbar's Minimum and Maximum, or TrackBar
                ' throws. With range 0 to 100 and ratio 50, writing 60 sets 10, but writing 20
                ' would set -30.
                trc_Prm.Value = value - (_HighLimit - _LowLimit) \ 2
            Else
                trc_Prm.Value = value
            End If
            ' Assigning TrackBar.Value in code does not raise Scroll, so the up-down is refreshed
            ' here instead.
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

    Private Sub trc_Prm_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trc_Prm.Scroll
        ' Scroll fires only on user moves. For example, position 125 with 1 decimal place shows
        ' 12.5. DecimalPlaces above 4 leaves the up-down untouched.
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
    ''' CInt rounds to even, so 12.25 at one decimal place gives 122. Setting the up-down from
    ''' Scroll re-enters here with the same position, and no loop follows because setting Value in
    ''' code raises no Scroll.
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
    ''' Applies the same scaling as the Scroll handler, for values set through ReadValue.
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
        InitializeComponent()
        ' Runs with the field initial values, giving range 0 to 100, default 50 and ratio 1.
        LoadFunction()
    End Sub

    Private Sub LoadFunction()
        trc_Prm.Minimum = _LowLimit
        trc_Prm.Maximum = _HighLimit
        ' _DefaultValue must lie within _LowLimit.._HighLimit, or the assignment throws.
        trc_Prm.Value = _DefaultValue

        Select Case _DivideRatio
            Case 1
                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 10
                nmUpDw_Prm.DecimalPlaces = 1
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 10
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 10
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 10
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 100
                nmUpDw_Prm.DecimalPlaces = 2
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 100
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 100
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 100
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 1000
                nmUpDw_Prm.DecimalPlaces = 3
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 1000
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 1000
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 1000
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 10000
                nmUpDw_Prm.DecimalPlaces = 4
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 10000
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 10000
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 10000
                nmUpDw_Prm.Increment = CDec(_Increment)
            ' Ratios 50 and 500 display like 1 and 10. They differ only in the ReadValue offset.
            Case 50
                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = CDec(_Increment)
            Case 500
                nmUpDw_Prm.DecimalPlaces = 1
                nmUpDw_Prm.Minimum = CDec(_LowLimit) / 10
                nmUpDw_Prm.Maximum = CDec(_HighLimit) / 10
                nmUpDw_Prm.Value = CDec(_DefaultValue) / 10
                nmUpDw_Prm.Increment = CDec(_Increment)
            ' DecimalPlaces keeps its previous value here, and the two handlers keep scaling by
            ' it.
            Case Else
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = CDec(_Increment)
        End Select

        ' The up-down Increment is in displayed units, but TickFrequency is in raw trackbar units.
        ' CInt rounds to even, so an increment of 0.5 gives 0.
        trc_Prm.TickFrequency = CInt(_Increment)
        lbl_PrmName.Text = _PrmName
        lbl_PrmUnit.Text = _PrmUnit
    End Sub

    ''' <summary>
    ''' Call this after changing the limits, ratio, default or increment so that the child controls
    ''' pick them up.
    ''' </summary>
    Public Sub UpdateAll()
        LoadFunction()
    End Sub

End Class
