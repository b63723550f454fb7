''' <summary>
''' Stores a name and three Single readings, and each property setter keeps its field and the
''' matching label in step. The getters return the stored value unrounded.
''' </summary>
Public Class DK_THD_440

    Dim _name As String = ""
    Dim _valL1 As Single = 0
    Dim _valL2 As Single = 0
    Dim _valL3 As Single = 0


    Public Property getName() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            lblName.Text = value
        End Set
    End Property

    Public Property getvalL1() As Single
        Get
            Return _valL1
        End Get
        Set(ByVal value As Single)
            _valL1 = value
            ' The label shows one decimal cut toward zero, not rounded: 12.39 gives 123.9,
            ' truncated to 123, then "12.3"; -1.27 gives "-1.2".
            lblValL1.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

    Public Property getvalL2() As Single
        Get
            Return _valL2
        End Get
        Set(ByVal value As Single)
            _valL2 = value
            ' Same truncation to one decimal as L1.
            lblValL2.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property


    Public Property getvalL3() As Single
        Get
            Return _valL3
        End Get
        Set(ByVal value As Single)
            _valL3 = value
            ' Same truncation to one decimal as L1.
            lblValL3.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property
     
End Class
