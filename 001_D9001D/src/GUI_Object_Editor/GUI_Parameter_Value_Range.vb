' Minimum, maximum, default and scaling type for one parameter's value.
Namespace D9001D.GUI_Object_Editor
Public Class GUI_Parameter_Value_Range
    Public MinValue As Integer
    Public MaxValue As Integer
    Public DefValue As Integer
    Public ValueType As Integer
End Class
End Namespace
