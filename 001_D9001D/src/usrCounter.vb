' Holds a counter's name, value and unit as strings, and each setter also writes its string into
' its own label.
Namespace D9001D
Public Class usrCounter
    Private _TextVal As String
    Private _CounterVal As String
    Private _UnitVal As String

    Public Property CounterName() As String
        Get
            Return _TextVal
        End Get
        Set(ByVal value As String)
            _TextVal = value
            lbl_Text.Text = _TextVal
        End Set
    End Property

    Public Property CounterValue() As String
        Get
            ' Returns the stored string, not the label text, so text written straight to the label
            ' is not seen here.
            Return _CounterVal
        End Get
        Set(ByVal value As String)
            _CounterVal = value
            lbl_value.Text = _CounterVal
        End Set
    End Property

    Public Property UnitName() As String
        Get
            Return _UnitVal
        End Get
        Set(ByVal value As String)
            _UnitVal = value
            Lbl_unit.Text = _UnitVal
        End Set
    End Property

End Class
End Namespace
