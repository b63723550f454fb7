''' <summary>
''' How a capacitor bank is wired to the phase slots: A, BB and CCCC use one slot (offset 0, 2 or
''' 4), AB, BC and AC two, AABAAC all three. The stored connection word is the value of this enum.
''' </summary>
Public Enum ConnectionType As Byte
    A = 0
    BB = 1
    CCCC = 2
    AB = 3
    BC = 4
    AC = 5
    AABAAC = 6
End Enum

''' <summary>
''' One bank of the compensation page: name label, connection type list and the bank value. The
''' value box shows ValCap in tenths, so ValCap 125 shows as 12.5.
''' </summary>
Public Class BankConfiguration_124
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
    ''' The selected connection type; the list items are in the order of ConnectionType.
    ''' </summary>
    Public Property ConnType() As ConnectionType
        Get
            Return CType(Math.Max(cmb_ConnType.SelectedIndex, 0), ConnectionType)
        End Get
        Set(ByVal value As ConnectionType)
            cmb_ConnType.SelectedIndex = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The bank value in tenths; a value outside -32768 to 32767 throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Property ValCap() As Integer
        Get
            Return CInt(nmUpDw_ValCap.Value * 10)
        End Get
        Set(ByVal value As Integer)
            nmUpDw_ValCap.Value = CDec(value) / 10
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        cmb_ConnType.SelectedIndex = 0
    End Sub

End Class
