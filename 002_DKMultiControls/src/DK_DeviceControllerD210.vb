''' <summary>
''' Holds one device's settings and keeps them in step with the child controls in both directions.
''' Each property setter stores a value, clamping some out-of-range indexes, then calls
''' updateDeviceInfo, which pushes every stored value into its control. Each control's change
''' handler copies the control's value back into the backing field without calling updateDeviceInfo,
''' so user edits never trigger a full refresh.
''' </summary>
Public Class DK_DeviceControllerD210
    Private _deviceNo As Integer
    Private _deviceType As Integer
    Private _baudRate As Integer
    Private _node As Integer
    Private _serial As String
    Private _protocol As Integer
    Private _password As String
    Private _interfaceType As Integer

    Public Property InterfaceTypes() As Integer
        Get
            Return _interfaceType
        End Get
        Set(ByVal value As Integer)
            _interfaceType = value
            updateDeviceInfo()
        End Set
    End Property

    Public Property DeviceNo() As Integer
        Get
            Return _deviceNo
        End Get
        Set(ByVal value As Integer)
            ' A negative number is stored as 0, and the setter returns before updateDeviceInfo, so
            ' the label keeps its old text until a later refresh.
            If value < 0 Then
                _deviceNo = 0
                Return
            End If
            _deviceNo = value
            updateDeviceInfo()
        End Set
    End Property

    Public Property DeviceType() As Integer
        Get
            Return _deviceType
        End Get
        Set(ByVal value As Integer)
            ' Only values above 137 fall back to 0; negatives are kept, and updateDeviceInfo then
            ' leaves the model combo untouched.
            If value > 137 Then
                _deviceType = 0
            Else
                _deviceType = value
            End If
            updateDeviceInfo()
        End Set
    End Property

    Public Property BaudRate() As Integer
        Get
            Return _baudRate
        End Get
        Set(ByVal value As Integer)
            ' Same rule as DeviceType with an upper bound of 9: 12 becomes 0, while -1 is kept and
            ' the combo is skipped.
            If value > 9 Then
                _baudRate = 0
            Else
                _baudRate = value
            End If
            updateDeviceInfo()
        End Set
    End Property

    Public Property Node() As Integer
        Get
            Return _node
        End Get
        Set(ByVal value As Integer)
            _node = value
            updateDeviceInfo()
        End Set
    End Property
    Public Property Serial() As String
        Get
            Return _serial
        End Get
        Set(ByVal value As String)
            _serial = value
            updateDeviceInfo()
        End Set
    End Property
    Public Property Protocol() As Integer
        Get
            Return _protocol
        End Get
        Set(ByVal value As Integer)
            If value > 2 Then
                _protocol = 0
            Else
                _protocol = value
            End If
            updateDeviceInfo()
        End Set
    End Property
    Public Property Password() As String
        Get
            ' Reads the text box rather than _password, so it returns whatever is typed now.
            Return TxtBx_Password.Text
        End Get
        Set(ByVal value As String)
            _password = value
            updateDeviceInfo()
        End Set
    End Property

    Public Sub New()
        InitializeComponent()

        ' Setting -1 marks these as unset: -1 passes the upper-bound checks, then fails the >= 0
        ' checks in updateDeviceInfo, so both combos keep their current selection.
        DeviceType = -1
        BaudRate = -1
    End Sub

    Private Sub DK_DeviceControllerD210_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        updateDeviceInfo()
    End Sub

    ''' <summary>
    ''' Assignments here that change a control raise the handlers below, which write the same values
    ''' back into the fields.
    ''' </summary>
    Private Sub updateDeviceInfo()
        Lbl_DeviceNo.Text = "Device " + DeviceNo.ToString
        If DeviceType >= 0 Then CmbBx_DevModel.SelectedIndex = DeviceType
        If BaudRate >= 0 Then
            CmbBx_BaudRate.SelectedIndex = BaudRate
        End If
        NumUpDwn_Node.Value = Node
        TxtBx_Serial.Text = Serial
        If Protocol >= 0 Then CmbBx_Proto.SelectedIndex = Protocol
        ' Nothing means no password was given, so the box keeps its current text.
        If _password IsNot Nothing Then TxtBx_Password.Text = _password
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmbBx_BaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_BaudRate.SelectedIndexChanged
        ' Stores the raw index, -1 if the selection is cleared, bypassing the setter's clamp.
        _baudRate = CmbBx_BaudRate.SelectedIndex
    End Sub

    Private Sub NumUpDwn_Node_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Node.ValueChanged
        ' The Decimal Value is implicitly converted to Integer here.
        _node = NumUpDwn_Node.Value
    End Sub

    Private Sub CmbBx_Proto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Proto.SelectedIndexChanged
        _protocol = CmbBx_Proto.SelectedIndex
    End Sub

    Private Sub TxtBx_Serial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBx_Serial.TextChanged
        _serial = TxtBx_Serial.Text
    End Sub

    Private Sub TxtBx_Password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBx_Password.TextChanged
        _password = TxtBx_Password.Text
    End Sub

    Private Sub CmbBx_DevModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_DevModel.SelectedIndexChanged
        _deviceType = CmbBx_DevModel.SelectedIndex
    End Sub
End Class
