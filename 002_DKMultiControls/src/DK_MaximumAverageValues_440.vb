''' <summary>
''' Stores a caption and eleven Single readings, three for each of L1, L2 and L3 plus the
''' stand-alone Pa and Qa, and shows each one in its own label as soon as it is set. Each setter
''' keeps the full value in its field and writes a shortened text form to the label. Getters
''' therefore return the exact number while the screen shows fewer digits. The properties do not
''' depend on one another, and only a setter updates a label, so writing a field directly would
''' leave its label out of date.
''' </summary>
Public Class DK_MaximumAverageValues_440
    Private _name As String
    Private Va_L1 As Single
    Private Va_L2 As Single
    Private Va_L3 As Single
    Private Ia_L1 As Single
    Private Ia_L2 As Single
    Private Ia_L3 As Single
    Private Pf_L1 As Single
    Private Pf_L2 As Single
    Private Pf_L3 As Single
    Private Pa As Single
    Private Qa As Single

#Region "Properties"
    Public Property getName() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            ' The label shows the name exactly as given, with no formatting.
            lblName.Text = _name
        End Set
    End Property


    Public Property getVaL1() As Single
        Get
            Return Va_L1
        End Get
        Set(ByVal value As Single)
            Va_L1 = value
            ' Cuts toward zero to one decimal instead of rounding: 12.37 becomes 123.7, then 123,
            ' then 12.3, shown as "12.3", and -12.37 shows as "-12.3". The decimal separator
            ' follows the current culture.
            lblL1VaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

    Public Property getVaL2() As Single
        Get
            Return Va_L2
        End Get
        Set(ByVal value As Single)
            Va_L2 = value
            lblL2VaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

    Public Property getVaL3() As Single
        Get
            Return Va_L3
        End Get
        Set(ByVal value As Single)
            Va_L3 = value
            lblL3VaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

    Public Property getIaL1() As Single
        Get
            Return Ia_L1
        End Get
        Set(ByVal value As Single)
            Ia_L1 = value
            ' The field keeps the exact value, so getIaL1 can return 7.89 while the label reads
            ' "7.8".
            lblL1IaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property


    Public Property getIaL2() As Single
        Get
            Return Ia_L2
        End Get
        Set(ByVal value As Single)
            Ia_L2 = value
            lblL2IaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

    Public Property getIaL3() As Single
        Get
            Return Ia_L3
        End Get
        Set(ByVal value As Single)
            Ia_L3 = value
            lblL3IaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property


    Public Property getPfL1() As Single
        Get
            Return Pf_L1
        End Get
        Set(ByVal value As Single)
            Pf_L1 = value
            ' Power factor keeps three decimals by the same cut: 0.98765 becomes 987.65, then 987,
            ' and shows as "0.987".
            lblL1PfValue.Text = (Math.Truncate(value * 1000) / 1000).ToString("F3")
        End Set
    End Property


    Public Property getPfL2() As Single
        Get
            Return Pf_L2
        End Get
        Set(ByVal value As Single)
            Pf_L2 = value
            lblL2PfValue.Text = (Math.Truncate(value * 1000) / 1000).ToString("F3")
        End Set
    End Property

    Public Property getPfL3() As Single
        Get
            Return Pf_L3
        End Get
        Set(ByVal value As Single)
            Pf_L3 = value
            lblL3PfValue.Text = (Math.Truncate(value * 1000) / 1000).ToString("F3")
        End Set
    End Property

    Public Property getPa() As Single
        Get
            Return Pa
        End Get
        Set(ByVal value As Single)
            Pa = value
            ' Uses the one-decimal cut of the per-line readings, so 250.96 shows as "250.9".
            lblPaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

    Public Property getQa() As Single
        Get
            Return Qa
        End Get
        Set(ByVal value As Single)
            Qa = value
            lblQaValue.Text = (Math.Truncate(value * 10) / 10).ToString("F1")
        End Set
    End Property

#End Region

End Class
