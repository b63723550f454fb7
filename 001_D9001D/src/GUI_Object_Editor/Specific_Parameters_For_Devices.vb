' Builds parameter rows as lists of GUI_Single_Object descriptions and keeps them in
' ParameterObjectList. The builder function returns one row of four entries in the fixed order
' that the enum indexes. The dimensions method then writes sizes into a stored row chosen by its
' list index. No control is shown here; Init_Device_based_Parameters.PlaceParameterObjects later
' creates the real controls from these descriptions.
Namespace D9001D.GUI_Object_Editor
Public Class Specific_Parameters_For_Devices
    Public DeviceName As String
    Public ParameterObjectList As IList(Of GUI_Multiple_Object) = New List(Of GUI_Multiple_Object)
    ''' <summary>
    ''' Positions of the four entries in a row's ObjectGroup, in the order the builder adds them;
    ''' changing either order misaligns the dimensions method.
    ''' </summary>
    Enum enMultipleObject_LabelTrackBarNumericUpDownLabel
        Name_Label = 0
        Trackbar = 1
        NumericUpDown = 2
        Unit_Label = 3
    End Enum
    ''' <summary>
    ''' Returns a row without adding it to ParameterObjectList. DefValue stays 0 and sizes stay 0
    ''' until dimensions are set. For example, "DigitalIn1" yields lbl_DigitalIn1Name,
    ''' TrcBr_DigitalIn1, NmUpDown_DigitalIn1 and lbl_DigitalIn1ValueType.
    ''' </summary>
    Function MultipleObject_LabelTrackBarNumericUpDownLabel_Control(ByVal ParameterContainer As Control, ByVal ParameterName As String, _
                                                                    ByVal ParameterText As String, ByVal ParameterUnit As String, ByVal ParameterMinValue As Integer, _
                                                                    ByVal ParameterMaxValue As Integer, ByVal ParameterValueType As enParameterRangeType) As GUI_Multiple_Object
        'Icinde GUI_Multiple_Object var. Bu Classda, 4 Tane GUI_Single_Object var.

        Dim ReturnObj As New GUI_Multiple_Object

        'Name Label
        Dim SingleObjectName As New GUI_Single_Object
        Dim SingleObjectType As New Label
        SingleObjectName.ObjectType = SingleObjectType
        SingleObjectName.Name = "lbl_" & ParameterName & "Name"
        SingleObjectName.Text = ParameterText
        ReturnObj.ObjectGroup.Add(SingleObjectName)
        ' The sample is disposed at once; later code reads only its type through GetType and
        ' builds new controls.
        SingleObjectType.Dispose()

        'Track bar
        SingleObjectName = New GUI_Single_Object
        Dim SingleTrackBar As New TrackBar
        SingleObjectName.ObjectType = SingleTrackBar
        SingleObjectName.Name = "TrcBr_" & ParameterName
        ReturnObj.ObjectGroup.Add(SingleObjectName)
        SingleTrackBar.Dispose()

        'NumericUpDown
        SingleObjectName = New GUI_Single_Object
        Dim SingleNumericUpDown As New NumericUpDown
        SingleObjectName.ObjectType = SingleNumericUpDown
        SingleObjectName.Name = "NmUpDown_" & ParameterName
        ReturnObj.ObjectGroup.Add(SingleObjectName)
        SingleNumericUpDown.Dispose()

        'Label Unit
        SingleObjectName = New GUI_Single_Object
        Dim SingleLabelUnit As New Label
        SingleObjectName.ObjectType = SingleLabelUnit
        SingleObjectName.Name = "lbl_" & ParameterName & "ValueType"
        SingleObjectName.Text = ParameterUnit
        ReturnObj.ObjectGroup.Add(SingleObjectName)
        SingleLabelUnit.Dispose()

        'Ozellikler
        ReturnObj.MainContainer = ParameterContainer
        ReturnObj.ParameterRange.MinValue = ParameterMinValue
        ReturnObj.ParameterRange.MaxValue = ParameterMaxValue
        ReturnObj.ParameterRange.ValueType = ParameterValueType

        Return ReturnObj
    End Function

    ''' <summary>
    ''' The row must already be in ParameterObjectList, and an index past the end throws. One height
    ''' goes to three entries, and the numeric box stays unsized.
    ''' </summary>
    Sub MultipleObject_LabelTrackBarNumericUpDownLabel_Control_Dimensions _
    (ByVal ObjectIndex As Integer, ByVal NameWidth As Integer, ByVal TrackBarWidth As Integer, _
     ByVal UnitWidth As Integer, ByVal GlobalHeight As Integer)
        With ParameterObjectList(ObjectIndex)
            .ObjectGroup(enMultipleObject_LabelTrackBarNumericUpDownLabel.Name_Label).Height = GlobalHeight
            .ObjectGroup(enMultipleObject_LabelTrackBarNumericUpDownLabel.Name_Label).Width = NameWidth
            .ObjectGroup(enMultipleObject_LabelTrackBarNumericUpDownLabel.Trackbar).Height = GlobalHeight
            .ObjectGroup(enMultipleObject_LabelTrackBarNumericUpDownLabel.Trackbar).Width = TrackBarWidth
            .ObjectGroup(enMultipleObject_LabelTrackBarNumericUpDownLabel.Unit_Label).Height = GlobalHeight
            .ObjectGroup(enMultipleObject_LabelTrackBarNumericUpDownLabel.Unit_Label).Width = UnitWidth
        End With
    End Sub
End Class
End Namespace
