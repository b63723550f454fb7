' Shows an IPv4 address as four numeric fields next to a caption label. It converts between those
' fields and three outside forms: a dotted string, a packed 32-bit unsigned integer and a
' four-byte array. Each getter reads the fields directly, so the fields are the only real store of
' the address, and each setter writes all four fields. String input goes through FindIPAddr, which
' parses with the framework's IPAddress class and ignores anything that is not IPv4.
Imports System.Net

Public Class DK_IPSelectControl

    Private _PrmName As String = "Parameter"
    Private _PrmValue As String = "0.0.0.0"

    ' ******************************************************************************************************************************
    ' ******************************************************************************************************************************
    ' ** 사용자 프로퍼티 추가 Start
    ' ******************************************************************************************************************************
    ' ******************************************************************************************************************************

    ' ********************************************
    ' 높이조절 프로퍼티
    ' ********************************************
    Public Property MainHeight() As Integer
        Get
            ' Reads and writes the control's own Height; no separate value is stored.
            Return Me.Height
        End Get
        Set(ByVal value As Integer)
            Me.Height = value
        End Set
    End Property

    ' ********************************************
    ' 입력 값 영역의 파라메타 명칭을 입력하면 Label에 반영 Prperty
    ' ********************************************
    Public Property ParameterName() As String
        Get
            Return _PrmName
        End Get
        Set(ByVal value As String)
            _PrmName = value
            ' The label is updated immediately here, while the field's default only reaches the
            ' label because LoadFunction copies it during construction.
            lbl_PrmName.Text = _PrmName
        End Set
    End Property

    Public Property IPasString() As String
        Get
            _PrmValue = Nm_IP1.Value.ToString & "." & Nm_IP2.Value & "." & Nm_IP3.Value & "." & Nm_IP4.Value.ToString
            Return _PrmValue
        End Get
        Set(ByVal value As String)
            ' Invalid or non-IPv4 text is silently ignored, so a later read returns the earlier
            ' address.
            FindIPAddr(value)
        End Set
    End Property

    Public Property Value() As UInteger
        Get
            Dim retVal As UInteger = &H0
            retVal = Convert.ToUInt32(Convert.ToUInt32(Nm_IP1.Value) << 24) Or _
                Convert.ToUInt32(Convert.ToUInt32(Nm_IP2.Value) << 16) Or _
                Convert.ToUInt32(Convert.ToUInt32(Nm_IP3.Value) << 8) Or _
                Convert.ToUInt32(Convert.ToUInt32(Nm_IP4.Value))
            Return retVal
        End Get
        Set(ByVal value As UInteger)
            ' Reverses the getter's packing: each byte is shifted down and masked, so &HC0A8010A
            ' sets the fields to 192, 168, 1 and 10.
            Nm_IP1.Value = CByte((value >> 24) And &HFF)
            Nm_IP2.Value = CByte((value >> 16) And &HFF)
            Nm_IP3.Value = CByte((value >> 8) And &HFF)
            Nm_IP4.Value = CByte(value And &HFF)
        End Set
    End Property

    Public Property ByteValue() As Byte()
        Get
            ' Element 0 is the first field, the same order as the dotted string and as
            ' IPAddress.GetAddressBytes.
            Dim retVal As Byte() = {&H0, &H0, &H0, &H0}
            retVal(0) = Convert.ToByte(Nm_IP1.Value)
            retVal(1) = Convert.ToByte(Nm_IP2.Value)
            retVal(2) = Convert.ToByte(Nm_IP3.Value)
            retVal(3) = Convert.ToByte(Nm_IP4.Value)
            Return retVal
        End Get
        Set(ByVal value As Byte())
            ' The array must hold at least four elements or indexing throws; elements past index 3
            ' are ignored.
            Nm_IP1.Value = value(0)
            Nm_IP2.Value = value(1)
            Nm_IP3.Value = value(2)
            Nm_IP4.Value = value(3)
        End Set
    End Property

    ' ******************************************************************************************************************************
    ' ******************************************************************************************************************************
    ' ** 사용자 프로퍼티 추가 End
    ' ******************************************************************************************************************************
    ' ******************************************************************************************************************************

    Private Sub FindIPAddr(ByVal str As String)
        Try
            ' Text that does not parse (the exception is caught below) or is not an IPv4 address
            ' leaves all four fields at their previous values.
            Dim ip As IPAddress = System.Net.IPAddress.Parse(str)
            If ip.AddressFamily <> System.Net.Sockets.AddressFamily.InterNetwork Then Return
            ' For an IPv4 address this array has four bytes in network order, first octet first.
            Dim ipByte As Byte() = ip.GetAddressBytes
            Nm_IP1.Value = ipByte(0)
            Nm_IP2.Value = ipByte(1)
            Nm_IP3.Value = ipByte(2)
            Nm_IP4.Value = ipByte(3)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        LoadFunction()
    End Sub

    ''' <summary>
    ''' Must run after InitializeComponent, because the label is created there.
    ''' </summary>
    Private Sub LoadFunction()
        lbl_PrmName.Text = _PrmName
    End Sub

    ''' <summary>
    ''' Re-applies the stored caption to the label on request.
    ''' </summary>
    Public Sub UpdateAll()
        LoadFunction()
    End Sub

End Class
