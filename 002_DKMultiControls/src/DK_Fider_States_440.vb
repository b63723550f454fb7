''' <summary>
''' Stores a name and six numeric readings, and reflects each in a label's text or colour whenever a
''' property is set. Every reading setter first keeps the raw value for its getter and then colours
''' its matching label: ForestGreen when the value lies outside the band from -5 to 5, Silver
''' otherwise. The getters only return stored values and never read the labels back.
''' </summary>
Public Class DK_Fider_States_440

#Region "Custom Properties"

    ''' <summary>
    ''' Backing value for getName; its setter also copies the value into lblName.Text.
    ''' </summary>
    Private _name As String = ""
    ''' <summary>
    ''' The readings start at 0 here, but nothing in this class colours the labels until a setter
    ''' runs, so they keep their initial colour until then.
    ''' </summary>
    Private _L1_State As Single = 0.0F
    Private _L2_State As Single = 0.0F
    Private _L3_State As Single = 0.0F
    Private _I1_State As Single = 0.0F
    Private _I2_State As Single = 0.0F
    Private _I3_State As Single = 0.0F

    Public Property getName() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            lblName.Text = value
        End Set
    End Property

    Public Property L1_State() As Single
        Get
            Return _L1_State
        End Get
        Set(ByVal value As Single)
            _L1_State = value
            ' Both tests are strict: 5.0 or -5.0 gives Silver, while 5.1 or -7 gives ForestGreen.
            ' A NaN fails both tests and gives Silver.
            If value > 5.0F Or value < -5.0F Then
                L1.ForeColor = Color.ForestGreen
            Else
                L1.ForeColor = Color.Silver
            End If
        End Set
    End Property

    Public Property L2_State() As Single
        Get
            Return _L2_State
        End Get
        Set(ByVal value As Single)
            _L2_State = value
            If value > 5.0F Or value < -5.0F Then
                L2.ForeColor = Color.ForestGreen
            Else
                L2.ForeColor = Color.Silver
            End If
        End Set
    End Property

    Public Property L3_State() As Single
        Get
            Return _L3_State
        End Get
        Set(ByVal value As Single)
            _L3_State = value
            If value > 5.0F Or value < -5.0F Then
                L3.ForeColor = Color.ForestGreen
            Else
                L3.ForeColor = Color.Silver
            End If
        End Set
    End Property

    Public Property I1_State() As Single
        Get
            Return _I1_State
        End Get
        Set(ByVal value As Single)
            _I1_State = value
            If value > 5.0F Or value < -5.0F Then
                I1.ForeColor = Color.ForestGreen
            Else
                I1.ForeColor = Color.Silver
            End If
        End Set
    End Property
    Public Property I2_State() As Single
        Get
            Return _I2_State
        End Get
        Set(ByVal value As Single)
            _I2_State = value
            If value > 5.0F Or value < -5.0F Then
                I2.ForeColor = Color.ForestGreen
            Else
                I2.ForeColor = Color.Silver
            End If
        End Set
    End Property
    Public Property I3_State() As Single
        Get
            Return _I3_State
        End Get
        Set(ByVal value As Single)
            ' The raw value is stored unchanged; only the label colour applies the same ±5 band
            ' used by every other setter.
            _I3_State = value
            If value > 5.0F Or value < -5.0F Then
                I3.ForeColor = Color.ForestGreen
            Else
                I3.ForeColor = Color.Silver
            End If
        End Set
    End Property

#End Region

End Class
