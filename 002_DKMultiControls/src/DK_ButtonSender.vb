''' <summary>
''' Button whose caption mirrors ParameterName: setting the property updates the text at once, and
''' UpdateAll reapplies the stored name.
''' </summary>
Public Class DK_ButtonSender

    Private _PrmName As String = ""

    Public Property ParameterName As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            Button1.Text = _PrmName
        End Set
    End Property

    Public Sub UpdateAll()
        Button1.Text = _PrmName
    End Sub
End Class
