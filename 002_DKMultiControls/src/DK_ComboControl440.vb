''' <summary>
''' Pairs a slider with a numeric box so that both show one parameter value, along with a name label
''' and a unit label. LoadFunction turns the stored limits, default and divide ratio into each
''' control's range, scale and step. It runs at construction and again on each call to UpdateAll.
''' The two event handlers keep the controls in step. For a ratio of 100 the slider counts in
''' hundredths of the box value, and for every other ratio the two hold the same number.
''' </summary>
Public Class DK_ComboControl440

    Private _LowLimit As Integer = 0
    Private _HighLimit As Integer = 100
    Private _DivideRatio As Integer = 1
    Private _Increment As Double = 1
    Private _DefaultValue As Integer = 50
    Private _PrmName As String = "Parameter"
    Private _PrmUnit As String = "Unit"

    Public Property MainHeight() As Integer
        Get
            Return Me.Height
        End Get
        Set(ByVal Value As Integer)
            Me.Height = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a limit only stores it. The controls keep their old range until UpdateAll runs, and
    ''' the same holds for HighLimit, DivideRatio and DefaultValue.
    ''' </summary>
    Public Property LowLimit() As Integer
        Get
            Return _LowLimit
        End Get
        Set(ByVal Value As Integer)
            _LowLimit = Value
        End Set
    End Property


    Public Property HighLimit() As Integer
        Get

            Return _HighLimit
        End Get
        Set(ByVal Value As Integer)
            _HighLimit = Value
        End Set
    End Property

    Public Property DivideRatio() As Integer
        Get
            Return _DivideRatio
        End Get
        Set(ByVal Value As Integer)
            _DivideRatio = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the numeric settings, the name and unit labels refresh at once when set.
    ''' </summary>
    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal Value As String)
            _PrmName = Value
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    Public Property ParameterUnit() As String
        Get
            Return _PrmUnit
        End Get
        Set(ByVal Value As String)
            _PrmUnit = Value
            lbl_PrmUnit.Text = _PrmUnit
        End Set
    End Property


    Public Property DefaultValue() As Integer
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As Integer)
            _DefaultValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the box value unchanged, so with a ratio of 5 it is the scaled number, for
    ''' example 250 for a default of 50. Writing it also moves the slider through the box's
    ''' ValueChanged handler.
    ''' </summary>
    Public Property ReadValue() As Decimal
        Get

            Dim RValue As Decimal = 0
            RValue = nmUpDw_Prm.Value

            Return RValue
        End Get
        Set(ByVal Value As Decimal)
            nmUpDw_Prm.Value = Value
        End Set
    End Property

    Public Property IncrementValue()
        Get
            Return _Increment
        End Get
        Set(ByVal Value)
        End Set
    End Property

    ''' <summary>
    ''' Runs when the user moves the slider. With a ratio of 100, position 1234 shows 12.34 in the
    ''' box.
    ''' </summary>
    Private Sub trc_Prm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trc_Prm.Scroll

        If (_DivideRatio = 100) Then
            nmUpDw_Prm.Value = CDec(trc_Prm.Value) / 100
        Else
            nmUpDw_Prm.Value = trc_Prm.Value
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the box back to the slider, so 12.34 becomes 1234 for a ratio of 100. Setting the
    ''' slider's Value from code raises no Scroll event, so the two handlers don't loop.
    ''' </summary>
    Private Sub nmUpDw_Prm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDw_Prm.ValueChanged

        If (_DivideRatio = 100) Then
            trc_Prm.Value = nmUpDw_Prm.Value * 100
        Else
            trc_Prm.Value = nmUpDw_Prm.Value
        End If

    End Sub


    ''' <summary>
    ''' At this point the fields still hold their initial values: range 0 to 100, default 50, ratio
    ''' 1.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        LoadFunction()
    End Sub

    Private Sub LoadFunction()

        ' For a ratio of 100 with limits 0 to 100 and default 50, the slider runs 0 to 10000
        ' starting at 5000, while the box runs 0.00 to 100.00 starting at 50.00.
        Select Case _DivideRatio
            Case 1
                trc_Prm.Minimum = _LowLimit
                trc_Prm.Maximum = _HighLimit
                trc_Prm.Value = _DefaultValue
                trc_Prm.TickFrequency = 1
                trc_Prm.LargeChange = 1

                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = 1
            Case 10
                trc_Prm.Minimum = _LowLimit
                trc_Prm.Maximum = _HighLimit
                trc_Prm.Value = _DefaultValue
                trc_Prm.TickFrequency = 1
                trc_Prm.LargeChange = 1

                nmUpDw_Prm.DecimalPlaces = 1
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = 0.1D
            Case 100
                trc_Prm.Minimum = _LowLimit * 100D
                trc_Prm.Maximum = _HighLimit * 100D
                trc_Prm.Value = _DefaultValue * 100D
                trc_Prm.TickFrequency = 1
                trc_Prm.LargeChange = 1

                nmUpDw_Prm.DecimalPlaces = 2
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = 0.01D
            Case 5
                ' The slider and the box both use the limits and the default times five, so 0 to 100
                ' becomes 0 to 500 and both show the same number.
                trc_Prm.Minimum = _LowLimit * 5D
                trc_Prm.Maximum = _HighLimit * 5D
                trc_Prm.Value = _DefaultValue * 5D
                trc_Prm.TickFrequency = 1
                trc_Prm.LargeChange = 5

                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit * 5D
                nmUpDw_Prm.Maximum = _HighLimit * 5D
                nmUpDw_Prm.Value = _DefaultValue * 5D
                nmUpDw_Prm.Increment = 1

            ' Any other ratio uses the unscaled limits and takes the box's step from the Increment
            ' field.
            Case Else
                trc_Prm.Minimum = _LowLimit
                trc_Prm.Maximum = _HighLimit

                nmUpDw_Prm.DecimalPlaces = 0
                nmUpDw_Prm.Minimum = _LowLimit
                nmUpDw_Prm.Maximum = _HighLimit
                nmUpDw_Prm.Value = _DefaultValue
                nmUpDw_Prm.Increment = _Increment

        End Select

        lbl_PrmName.Text = _PrmName
        lbl_PrmUnit.Text = _PrmUnit
    End Sub

    ''' <summary>
    ''' Call this after changing the limits, ratio or default so the controls pick them up.
    ''' </summary>
    Public Sub UpdateAll()
        LoadFunction()
    End Sub

End Class
