''' <summary>
''' A parameter row: name label and a check box holding a 0/1 parameter value.
''' </summary>
Public Class DK_CheckBox
    Private _PrmName As String = "Parameter"

    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    ''' <summary>
    ''' 1 when checked, 0 when not. Any value other than 0 checks the box.
    ''' </summary>
    Public Property ParameterValue() As Integer
        Get
            Return If(chk_Prm.Checked, 1, 0)
        End Get
        Set(ByVal value As Integer)
            chk_Prm.Checked = (value <> 0)
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        LoadFunction()
    End Sub

    Private Sub LoadFunction()
        lbl_PrmName.Text = _PrmName
    End Sub

    ''' <summary>
    ''' Re-applies the stored name to the label.
    ''' </summary>
    Public Sub UpdateAll()
        LoadFunction()
    End Sub

End Class
