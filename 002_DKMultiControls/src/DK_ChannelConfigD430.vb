''' <summary>
''' Settings of one measuring channel: analyser number (0 to 15), voltage type and Kl type picked
''' from the lists given by UpdateListVolt and UpdateListKL, ratio word and alarm word.
''' </summary>
Public Class DK_ChannelConfigD430
    Private _ListVolt() As String = {}
    Private _ListKL() As String = {}

    ''' <summary>
    ''' The names of the voltage types; the list index is the stored voltage type.
    ''' </summary>
    Public Property UpdateListVolt() As String()
        Get
            Return _ListVolt
        End Get
        Set(ByVal value As String())
            _ListVolt = value
            FillList(cmb_VoltType, _ListVolt)
        End Set
    End Property

    ''' <summary>
    ''' The names of the Kl types; the list index is the stored Kl type.
    ''' </summary>
    Public Property UpdateListKL() As String()
        Get
            Return _ListKL
        End Get
        Set(ByVal value As String())
            _ListKL = value
            FillList(cmb_KLType, _ListKL)
        End Set
    End Property

    Public Property ReadAnalyserNo() As Integer
        Get
            Return CInt(nmUpDw_Analyser.Value)
        End Get
        Set(ByVal value As Integer)
            nmUpDw_Analyser.Value = value
        End Set
    End Property

    ''' <summary>
    ''' The index in the voltage list; an index the list does not hold clears the selection and
    ''' reads back as 0.
    ''' </summary>
    Public Property ReadVoltType() As Integer
        Get
            Return Math.Max(cmb_VoltType.SelectedIndex, 0)
        End Get
        Set(ByVal value As Integer)
            cmb_VoltType.SelectedIndex = If(value < cmb_VoltType.Items.Count, value, -1)
        End Set
    End Property

    Public Property ReadKLType() As Integer
        Get
            Return Math.Max(cmb_KLType.SelectedIndex, 0)
        End Get
        Set(ByVal value As Integer)
            cmb_KLType.SelectedIndex = If(value < cmb_KLType.Items.Count, value, -1)
        End Set
    End Property

    Public Property ReadRatio() As Integer
        Get
            Return CInt(nmUpDw_Ratio.Value)
        End Get
        Set(ByVal value As Integer)
            nmUpDw_Ratio.Value = value
        End Set
    End Property

    Public Property ReadChnAlarm() As Integer
        Get
            Return CInt(nmUpDw_ChnAlarm.Value)
        End Get
        Set(ByVal value As Integer)
            nmUpDw_ChnAlarm.Value = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Replaces the items of the list and selects the first one.
    ''' </summary>
    Private Sub FillList(ByVal cmb As ComboBox, ByVal items() As String)
        cmb.Items.Clear()
        If items IsNot Nothing Then cmb.Items.AddRange(items)
        If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
    End Sub

End Class
