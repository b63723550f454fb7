''' <summary>
''' Windows Forms control for setting up one analog output: a combo box picks the output's function,
''' and two numeric up-down controls hold a minimum and a maximum. Per-function settings arrive as
''' parallel string arrays through the list properties, are copied into fixed 35-slot arrays and
''' parsed into numeric twins, all indexed by the combo's position. Choosing a function, by the user
''' or through GetSetFnctIndex, applies that position's bounds, step, decimal places and unit to
''' both up-down controls and clamps their values. The min and max properties exchange values scaled
''' by ten to the function's decimal count, while the ValueChanged handlers keep the stored values
''' in step with the controls. The function names and lists should be set before the function index
''' and values, since those read the combo items and parsed arrays.
''' </summary>
Public Class DK_AnalogOutputs_DK410

    ''' <summary>
    ''' Position of the selected function within the parallel lists, not the function code held in
    ''' _fnctIndexListInt; every list lookup uses it.
    ''' </summary>
    Private _fnctIndex As UInt16
    ''' <summary>
    ''' Minimum and maximum in display units as the up-down controls show them, kept in sync by the
    ''' ValueChanged handlers.
    ''' </summary>
    Private _minValue As Decimal
    Private _maxValue As Decimal
    Private _outputNo As String

    ''' <summary>
    ''' Parallel lists with 35 slots (indices 0 to 34), one slot per function position; each *Str
    ''' array holds the text as supplied and its numeric twin holds the parsed value.
    ''' </summary>
    Private _outputFunctionList(34) As String
    Private _minListStr(34) As String
    Private _minListInt(34) As Int32
    Private _maxListStr(34) As String
    Private _maxListInt(34) As Int32
    Private _incListStr(34) As String
    Private _incListDouble(34) As Double
    Private _unitList(34) As String
    Private _decimalNoListStr(34) As String
    Private _decimalNoListInt(34) As UInt16
    Private _fnctIndexListStr(34) As String
    Private _fnctIndexListInt(34) As UInt16

    Private _unitListDebug() As String = {"V", "A"}  'Temporary List for DEBUGGING
    Private _minListIntDebug() As Int32 = {0, 0}             'Temporary List for DEBUGGING
    Private _maxListIntDebug() As Int32 = {300, 500}             'Temporary List for DEBUGGING
    Private _incListDoubleDebug() As Double = {0.1, 0.001}             'Temporary List for DEBUGGING
    Private _decimalNoDebug() As Int32 = {1, 3}             'Temporary List for DEBUGGING

    ''' <summary>
    ''' Scale factors read by ArrangeMinMaxValue to derive function ranges.
    ''' </summary>
    Private _currTrfRatio As Double
    Private _voltTrfRatio As Double


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Property GetSetCurrTrfRatio() As Double
        Get
            Return _currTrfRatio
        End Get
        Set(ByVal value As Double)
            _currTrfRatio = value
        End Set
    End Property

    Public Property GetSetVoltTrfRatio() As Double
        Get
            Return _voltTrfRatio
        End Get
        Set(ByVal value As Double)
            _voltTrfRatio = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the function code, not the position: the getter maps _fnctIndex through
    ''' _fnctIndexListInt, and the setter searches for the code.
    ''' </summary>
    Public Property GetSetFnctIndex() As UInt16
        Get
            Return _fnctIndexListInt(_fnctIndex)
        End Get
        Set(ByVal value As UInt16)

            ' Takes the first position holding the requested code; if none matches, _fnctIndex
            ' keeps its previous position.
            For i As Integer = 0 To _fnctIndexListInt.Length - 1
                If _fnctIndexListInt(i) = value Then
                    _fnctIndex = i
                    Exit For
                End If
            Next

            ' Setting SelectedIndex raises SelectedIndexChanged when the position changes, which
            ' applies decimals, unit labels and clamping; UpdateNumUpDownProperties then sets
            ' bounds and increment again, which also covers a call where the position is unchanged
            ' and no event fires.
            Me.CmbBx_Fnct_Analog.SelectedIndex = _fnctIndex
            UpdateNumUpDownProperties(_fnctIndex, _minListInt, _maxListInt, _incListDouble)
        End Set
    End Property

    Public Property GetSetMinValue() As Decimal
        Get
            ' Returns the display value scaled up by the decimal count: with 1 decimal place, 12.3
            ' becomes 123.
            Return _minValue * 10 ^ _decimalNoListInt(_fnctIndex)
        End Get
        Set(ByVal value As Decimal)
            ' Reverses the getter's scaling: with 3 decimal places, 4500 becomes 4.5.
            Dim tmpMiniValue As Double = value / 10 ^ _decimalNoListInt(_fnctIndex)
            Dim isValueValid As Boolean = False
            ' The range check compares the unrounded value with the control's bounds.
            isValueValid = CheckNumUpDownValues(tmpMiniValue, NumUpDwn_Min_Analog.Minimum, NumUpDwn_Min_Analog.Maximum)
            If isValueValid = True Then
                _minValue = tmpMiniValue
            Else
                ' An out-of-range value falls back to the control's lower bound instead of raising
                ' an error.
                _minValue = NumUpDwn_Min_Analog.Minimum
            End If
            Me.NumUpDwn_Min_Analog.Value = _minValue
        End Set
    End Property

    Public Property GetSetMaxValue() As Decimal
        Get
            Return _maxValue * 10 ^ _decimalNoListInt(_fnctIndex)
        End Get
        Set(ByVal value As Decimal)
            ' Same scaling as GetSetMinValue: with 1 decimal place, 2500 becomes 250.0, which is
            ' stored if it lies within the control's bounds.
            Dim tmpMaxValue As Double = value / 10 ^ _decimalNoListInt(_fnctIndex)
            Dim isValueValid As Boolean = False
            isValueValid = CheckNumUpDownValues(tmpMaxValue, NumUpDwn_Max_Analog.Minimum, NumUpDwn_Max_Analog.Maximum)
            If isValueValid = True Then
                _maxValue = tmpMaxValue
            Else
                _maxValue = NumUpDwn_Min_Analog.Maximum
            End If
            Me.NumUpDwn_Max_Analog.Value = _maxValue
        End Set
    End Property

    Public Property GetSetOutputNo() As String
        Get
            Return _outputNo
        End Get
        Set(ByVal value As String)
            _outputNo = value
            UpdateOutputNoLabel(_outputNo)
        End Set
    End Property

    Public Property GetSetOutputFunctions() As String()
        Get
            Return _outputFunctionList
        End Get
        Set(ByVal value As String())
            ' Clears the fixed array and copies the caller's elements in; input longer than 35
            ' elements makes Array.Copy throw, and slots past the input's end stay Nothing, which
            ' is where the Update* routines stop.
            Array.Clear(_outputFunctionList, 0, _outputFunctionList.Length)
            Array.Copy(value, _outputFunctionList, value.Length)
            UpdateOutputFunctionList(_outputFunctionList)
        End Set
    End Property

    Public Property GetSetMinList() As String()
        Get
            Return _minListStr
        End Get
        Set(ByVal value As String())
            ' Same copy pattern; UpdateMinList then parses the text into _minListInt.
            Array.Clear(_minListStr, 0, _minListStr.Length)
            Array.Copy(value, _minListStr, value.Length)
            UpdateMinList(_minListStr)
        End Set
    End Property

    Public Property GetSetMaxList() As String()
        Get
            Return _maxListStr
        End Get
        Set(ByVal value As String())
            Array.Clear(_maxListStr, 0, _maxListStr.Length)
            Array.Copy(value, _maxListStr, value.Length)
            UpdateMaxList(_maxListStr)
        End Set
    End Property

    Public Property GetSetIncrementList() As String()
        Get
            Return _incListStr
        End Get
        Set(ByVal value As String())
            Array.Clear(_incListStr, 0, _incListStr.Length)
            Array.Copy(value, _incListStr, value.Length)
            UpdateIncrementList(_incListStr)
        End Set
    End Property

    Public Property GetSetUnitList() As String()
        Get
            Return _unitList
        End Get
        Set(ByVal value As String())
            ' Units are only copied; the selection handler reads them for the two unit labels.
            Array.Clear(_unitList, 0, _unitList.Length)
            Array.Copy(value, _unitList, value.Length)
        End Set
    End Property

    Public Property GetSetDecimalPlaceList() As String()
        Get
            Return _decimalNoListStr
        End Get
        Set(ByVal value As String())
            Array.Clear(_decimalNoListStr, 0, _decimalNoListStr.Length)
            Array.Copy(value, _decimalNoListStr, value.Length)
            UpdateDecimalPlaceList(_decimalNoListStr)
        End Set
    End Property

    Public Property GetSetFnctIndexList() As String()
        Get
            Return _fnctIndexListStr
        End Get
        Set(ByVal value As String())
            Array.Clear(_fnctIndexListStr, 0, _fnctIndexListStr.Length)
            Array.Copy(value, _fnctIndexListStr, value.Length)
            UpdateFnctIndexIntList(_fnctIndexListStr)
        End Set
    End Property

    Private Sub UpdateOutputNoLabel(ByVal outputNoStr As String)
        Me.Lbl_No_Analog.Text = outputNoStr
    End Sub

    ''' <summary>
    ''' Rebuilds the combo items from the names up to the first Nothing entry, so combo positions
    ''' line up with list positions.
    ''' </summary>
    Private Sub UpdateOutputFunctionList(ByVal outputFunctionList() As String)
        Me.CmbBx_Fnct_Analog.Items.Clear()

        For i As Integer = 0 To outputFunctionList.Length - 1
            If outputFunctionList(i) Is Nothing Then
                Exit Sub
            End If
            Me.CmbBx_Fnct_Analog.Items.Add(outputFunctionList(i))
        Next
    End Sub

    ''' <summary>
    ''' Parses each text entry up to the first Nothing; a non-numeric entry makes Convert throw, and
    ''' slots after the stop keep their earlier numbers.
    ''' </summary>
    Private Sub UpdateMinList(ByVal minListStr() As String)
        For i As Integer = 0 To minListStr.Length - 1
            If minListStr(i) Is Nothing Then
                Exit Sub
            End If
            _minListInt(i) = Convert.ToInt32(minListStr(i))
        Next
    End Sub

    Private Sub UpdateMaxList(ByVal maxListStr() As String)
        For i As Integer = 0 To maxListStr.Length - 1
            If maxListStr(i) Is Nothing Then
                Exit Sub
            End If
            _maxListInt(i) = Convert.ToInt32(_maxListStr(i))
        Next
    End Sub

    Private Sub UpdateIncrementList(ByVal incListStr() As String)
        For i As Integer = 0 To incListStr.Length - 1
            If incListStr(i) Is Nothing Then
                Exit Sub
            End If
            _incListDouble(i) = Convert.ToDouble(_incListStr(i))
        Next
    End Sub

    Private Sub UpdateDecimalPlaceList(ByVal decimalListStr() As String)
        For i As Integer = 0 To decimalListStr.Length - 1
            If decimalListStr(i) Is Nothing Then
                Exit Sub
            End If
            _decimalNoListInt(i) = Convert.ToUInt16(decimalListStr(i))
        Next
    End Sub

    Private Sub UpdateFnctIndexIntList(ByVal fnctIndexListStr() As String)
        For i As Integer = 0 To fnctIndexListStr.Length - 1
            If fnctIndexListStr(i) Is Nothing Then
                Exit Sub
            End If
            _fnctIndexListInt(i) = Convert.ToUInt16(fnctIndexListStr(i))
        Next
    End Sub

    ''' <summary>
    ''' Inclusive range test: true when numUpDwnMinValue &lt;= argVal &lt;= numUpDwnMaxValue.
    ''' </summary>
    Private Function CheckNumUpDownValues(ByVal argVal As Decimal, ByVal numUpDwnMinValue As Decimal, ByVal numUpDwnMaxValue As Decimal) As Boolean
        Dim result As Boolean = False
        If argVal < numUpDwnMinValue Then
            Return False
        End If
        If argVal > numUpDwnMaxValue Then
            Return False
        End If
        result = True
        Return result
    End Function

    ''' <summary>
    ''' Applies the newly selected position's settings to both up-down controls and keeps their
    ''' previous values where the new range allows.
    ''' </summary>
    Private Sub CmbBx_Fnct_Analog_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Fnct_Analog.SelectedIndexChanged
        Dim selectedItemIdx As Integer = sender.SelectedIndex
        _fnctIndex = selectedItemIdx

        ' Saved first, because reassigning Minimum and Maximum can move the controls' values.
        Dim tmpNumUpDwnMaxValue As Decimal = NumUpDwn_Max_Analog.Value
        Dim tmpNumUpDwnMinValue As Decimal = NumUpDwn_Min_Analog.Value

        'Update NumUpDwn Values for Maximum
        NumUpDwn_Max_Analog.Minimum = _minListInt(selectedItemIdx)
        NumUpDwn_Max_Analog.Maximum = _maxListInt(selectedItemIdx)
        NumUpDwn_Max_Analog.DecimalPlaces = _decimalNoListInt(selectedItemIdx)
        NumUpDwn_Max_Analog.Increment = _incListDouble(selectedItemIdx)

        'Update NumUpDwn Values for Minimum
        NumUpDwn_Min_Analog.Minimum = _minListInt(selectedItemIdx)
        NumUpDwn_Min_Analog.Maximum = _maxListInt(selectedItemIdx)
        NumUpDwn_Min_Analog.DecimalPlaces = _decimalNoListInt(selectedItemIdx)
        NumUpDwn_Min_Analog.Increment = _incListDouble(selectedItemIdx)

        'Change the Unit
        Me.Lbl_UnitMin_Analog.Text = _unitList(selectedItemIdx)
        Me.Lbl_UnitMax_Analog.Text = _unitList(selectedItemIdx)

        ' After the reset, each old value is clamped to the new range: an old minimum of 250 with
        ' a new range of 0 to 200 becomes 200, while 150 is restored as is. Each assignment raises
        ' ValueChanged, updating _minValue and _maxValue.
        Me.NumUpDwn_Max_Analog.Value = 0
        Me.NumUpDwn_Min_Analog.Value = 0

        If tmpNumUpDwnMinValue < NumUpDwn_Min_Analog.Minimum Then
            Me.NumUpDwn_Min_Analog.Value = NumUpDwn_Min_Analog.Minimum
        ElseIf tmpNumUpDwnMinValue > NumUpDwn_Min_Analog.Maximum Then
            Me.NumUpDwn_Min_Analog.Value = NumUpDwn_Min_Analog.Maximum
        Else
            Me.NumUpDwn_Min_Analog.Value = tmpNumUpDwnMinValue
        End If

        If tmpNumUpDwnMaxValue > NumUpDwn_Max_Analog.Maximum Then
            Me.NumUpDwn_Max_Analog.Value = NumUpDwn_Max_Analog.Maximum
        ElseIf tmpNumUpDwnMaxValue < NumUpDwn_Max_Analog.Minimum Then
            Me.NumUpDwn_Max_Analog.Value = NumUpDwn_Max_Analog.Minimum
        Else
            Me.NumUpDwn_Max_Analog.Value = tmpNumUpDwnMaxValue
        End If

    End Sub

    ''' <summary>
    ''' Late-bound read of sender.Value keeps _minValue equal to what the control shows, including
    ''' user edits.
    ''' </summary>
    Private Sub NumUpDwn_Min_Analog_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Min_Analog.ValueChanged
        _minValue = sender.Value
    End Sub

    Private Sub NumUpDwn_Max_Analog_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Max_Analog.ValueChanged
        _maxValue = sender.Value
    End Sub


    ''' <summary>
    ''' Builds a {minimum, maximum} pair for a function position, scaled by the ratio fields; with
    ''' _voltTrfRatio 2, positions 3, 4, 5 and 30 give 0 to 1040. A position matching no case
    ''' returns 0 and 0.
    ''' </summary>
    Private Function ArrangeMinMaxValue(ByVal idx As Integer) As Double()
        Dim minMaxList(1) As Double

        Select Case idx
            Case 0, 1, 2, 29 'Speed, Voltage
                minMaxList(0) = 0
                minMaxList(1) = _voltTrfRatio * 300

            Case 3, 4, 5, 30 'Volt
                minMaxList(0) = 0
                minMaxList(1) = _voltTrfRatio * 520

            Case 6, 7, 8, 9, 10, 31 'Curent
                minMaxList(0) = 0
                minMaxList(1) = _currTrfRatio * 5

            Case 11, 12, 13, 15, 16, 17, 19, 20, 21 'Torque
                ' Symmetric range around zero from the product of both ratios: _voltTrfRatio 2 and
                ' _currTrfRatio 100 give 2*100/10*15 = 300, so -300 to 300; positions 14, 18 and
                ' 22 use 45 instead, giving -900 to 900.
                minMaxList(0) = -(_voltTrfRatio * _currTrfRatio / 10) * 15
                minMaxList(1) = (_voltTrfRatio * _currTrfRatio / 10) * 15

            Case 14, 18, 22
                minMaxList(0) = -(_voltTrfRatio * _currTrfRatio / 10) * 45
                minMaxList(1) = (_voltTrfRatio * _currTrfRatio / 10) * 45

            Case 23, 24, 25, 26 ' On / Off
                minMaxList(0) = 0
                minMaxList(1) = 1

            Case 27 'Frequency
                minMaxList(0) = 0
                minMaxList(1) = 400

            Case 28 'Activation Loss
                minMaxList(0) = 0
                minMaxList(1) = 0

            Case 32, 33, 34 ' Demand Values
                minMaxList(0) = 0
                minMaxList(1) = 100
        End Select

        Return minMaxList

    End Function

    ''' <summary>
    ''' Sets the same bounds and increment on both controls for one position; decimal places and
    ''' unit labels are left to the selection handler.
    ''' </summary>
    Private Sub UpdateNumUpDownProperties(ByVal idx As Integer, ByVal minListVal() As Integer, ByVal maxListVal() As Integer, ByVal incListVal() As Double)

        NumUpDwn_Min_Analog.Minimum = minListVal(idx)
        NumUpDwn_Min_Analog.Maximum = maxListVal(idx)
        NumUpDwn_Min_Analog.Increment = incListVal(idx)


        NumUpDwn_Max_Analog.Minimum = minListVal(idx)
        NumUpDwn_Max_Analog.Maximum = maxListVal(idx)
        NumUpDwn_Max_Analog.Increment = incListVal(idx)

    End Sub
End Class
