''' <summary>
''' A cos φ parameter row: the number row with a fixed ratio of 1000, so a raw 950 shows as 0.950.
''' The raw value is read and written as is.
''' </summary>
Public Class DK_CosPhi_124
    Inherits DK_NumericUpDown

    Public Sub New()
        MyBase.New()
        DivideRatio = 1000
        ParameterUnit = "cos φ"
        UpdateControl()
    End Sub

    ''' <summary>
    ''' Call this after changing the limits, default or increment.
    ''' </summary>
    Public Sub UpdateAll()
        UpdateControl()
    End Sub

End Class
