' The partial form class copies the values chosen in its controls into the shared
' _ConnectionStructure for one transport: serial, TCP/IP, USB, or SCADA/web SCADA. Each connect
' method fills the structure first and then calls FindDeviceType. Depending on the result, it
' either locks the connection controls, leaving only Disconnect, or leaves them editable. The
' matching closing methods shut the transport, clear ConnectStatus and re-enable everything a
' successful connect disabled. The Save…Settings methods copy structure values into My.Settings,
' and ConStr describes the open serial port as text.
Namespace D9001D

Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

    '**** Serial Port Connection Propeties ***

    Public WithEvents RdBtn_Scada As System.Windows.Forms.RadioButton
    Public WithEvents RdBtn_Usb As System.Windows.Forms.RadioButton
    Public WithEvents RdBtn_Network As System.Windows.Forms.RadioButton
    Public WithEvents RdBtn_Serial As System.Windows.Forms.RadioButton

#Region "Serial Port Connect - Close"

    ''' <summary>
    ''' Fills the structure for a serial link, persists port, baud and parity, and probes for a
    ''' device. Any exception from a conversion or a called method is shown in a message box, and
    ''' the buttons are then left exactly as they were.
    ''' </summary>
    Public Sub SerPortConnect()

        Dim Devicefind As Boolean

        Try

            ' Each connect method sets its own type code here: 1 for TCP/IP, 2 for SCADA, 3 for
            ' USB, 4 for serial.
            _ConnectionStructure.ConnectionType = 4
            ' CByte throws if the control value is outside 0 to 255, which sends control to the
            ' Catch below before anything is saved.
            _ConnectionStructure.ModBusAddr = CByte(NumUpDwn_DevID_Ser.Value)
            _ConnectionStructure.ScanInterval = CInt(NumUpDwn_ScnInterval_Ser.Value)
            _ConnectionStructure.Timeout = CUShort(NumUpDwn_TimeOut_Ser.Value)
            _ConnectionStructure.MaxRepeat = CByte(NumUpDwn_Repeat_Ser.Value)

            _ConnectionStructure.ComPort = CStr(CmbBx_ComPort.SelectedItem)
            _ConnectionStructure.BaudRate = CInt(CmbBx_Baud.SelectedItem)

            ' Parity is kept as the combo index; index 0 counts as no parity in the bit-time
            ' formula, and SerPortClosing restores the index from _COM_Parity.
            _ConnectionStructure.Parity = CmbBx_Parity.SelectedIndex
            ' Data bits and stop bits are fixed at 8 and 1 rather than read from any control.
            _ConnectionStructure.DataBits = 8
            _ConnectionStructure.StopBits = 1

            If ChckBx_DTR.Checked = True Then
                _ConnectionStructure.DTR = True
            Else
                _ConnectionStructure.DTR = False
            End If

            If ChckBx_RTS.Checked = True Then
                _ConnectionStructure.RTS = True
            Else
                _ConnectionStructure.RTS = False
            End If

            ' This uses the values assigned above. Start bit,
            ' data bits, stop bits and one bit for any parity, times 1000, divided by the baud
            ' rate. For example, 8 data bits, 1 stop bit, no parity (0) at 9600 baud gives
            ' 1000*10/9600 = 1.04, and CUShort rounds that to 1.
            _ConnectionStructure.OneBitTime = CUShort(1000 * (CInt(_ConnectionStructure.DataBits) + CInt(_ConnectionStructure.StopBits) + If(_ConnectionStructure.Parity = 0, 0, 1) + 1) / CInt(_ConnectionStructure.BaudRate))

            ' Saved before probing, so the chosen port, baud and parity are stored whether or not
            ' a device answers.
            SaveSerStringSettings()

            Devicefind = FindDeviceType()

            ' On success, the other transports, the serial group and the connection list are
            ' disabled so the user can only disconnect.
            If Devicefind = True Then
                Btn_Connect.Enabled = False 'Set the status of open button
                btn_Return.Enabled = False
                Btn_Disconnect.Enabled = True
                RdBtn_Network.Enabled = False
                RdBtn_Usb.Enabled = False
                RdBtn_Scada.Enabled = False
                RdBtn_WebScada.Enabled = False
                ChckBox_ScadaCancel.Enabled = False
                GrpBx_Serail.Enabled = False
                GrpBx_Con_List.Enabled = False
                _FormShowEnable = True
            Else
                ' On failure the _COM_ fields are set to an empty port name, 9600 baud and parity
                ' index 0; SerPortClosing later uses these to preselect the combo boxes.
                Btn_Connect.Enabled = True
                btn_Return.Enabled = True
                Btn_Disconnect.Enabled = False
                ConnectStatus = False
                _COM_PortName = ""
                _COM_BAUDRate = 9600
                _COM_Parity = 0
                SaveSerStringSettings()
                GrpBx_Serail.Enabled = True
                GrpBx_Con_List.Enabled = True
                _FormShowEnable = False
            End If

        Catch ex As Exception
            ' The form and method name are prefixed to the message to show where the error was
            ' raised.
            MsgBox("frmMainConnection/SerPortConnect()" & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub
    ''' <summary>
    ''' Fills the structure for Modbus TCP and probes for a device. There is no Try here, so a
    ''' conversion exception reaches the caller.
    ''' </summary>
    Public Sub TcpIpConnect()

        Dim devicefind As Boolean

        _ConnectionStructure.ConnectionType = 1
        _ConnectionStructure.ModBusAddr = CByte(NumUpDwn_DevID_Tcp.Value)
        _ConnectionStructure.ScanInterval = CInt(NumUpDwn_ScnInterval_Tcp.Value)
        ' Timeout and retry count are fixed at 5000 and 5 instead of being read from the TCP
        ' timeout and repeat controls.
        _ConnectionStructure.Timeout = 5000
        _ConnectionStructure.MaxRepeat = 5
        _ConnectionStructure.TCPIPAddr = TxtBx_ConMngr_MbIpAdr.Text
        ' CUShort throws if the port value is outside 0 to 65535.
        _ConnectionStructure.ModBusPort = CUShort(NumUpDwn_MBPort.Value)
        _ConnectionStructure.PackageDelay = CInt(NumUpDwn_NetworkDly_Tcp.Value)

        devicefind = FindDeviceType()

        If devicefind = True Then
            TlStrpStsLbl_ConStatus.Text = languageDict.Item("Networkconnectiondetected")
            Btn_Connect.Enabled = False
            btn_Return.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Usb.Enabled = False
            RdBtn_Serial.Enabled = False
            RdBtn_Scada.Enabled = False
            RdBtn_WebScada.Enabled = False
            ChckBox_ScadaCancel.Enabled = False
            GrpBx_Network.Enabled = False
            GrpBx_Con_List.Enabled = False
            _FormShowEnable = True
        Else
            ' On failure, only the buttons and groups are restored; ConnectStatus and the status
            ' label are not touched here.
            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False
            GrpBx_Network.Enabled = True
            GrpBx_Con_List.Enabled = True
            _FormShowEnable = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the structure for USB and probes for a device. Timeout 1000, retry count 5 and package
    ''' delay 1000 are fixed; the serial and TCP fields keep whatever an earlier connect left in the
    ''' structure.
    ''' </summary>
    Public Sub UsbConnect()

        Dim devicefind As Boolean

        _ConnectionStructure.ConnectionType = 3
        _ConnectionStructure.ModBusAddr = CByte(NumUpDwn_DevID_Usb.Value)
        _ConnectionStructure.ScanInterval = CInt(NumUpDwn_ScnInterval_Usb.Value)
        _ConnectionStructure.Timeout = 1000
        _ConnectionStructure.MaxRepeat = 5
        _ConnectionStructure.PackageDelay = 1000

        devicefind = FindDeviceType()

        If devicefind = True Then
            TlStrpStsLbl_ConStatus.Text = languageDict.Item("Usbconnectiondetected")
            Btn_Connect.Enabled = False
            btn_Return.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Network.Enabled = False
            RdBtn_Serial.Enabled = False
            RdBtn_Scada.Enabled = False
            RdBtn_WebScada.Enabled = False
            ChckBox_ScadaCancel.Enabled = False
            GrpBx_Usb.Enabled = False
            GrpBx_Con_List.Enabled = False
            _FormShowEnable = True
        Else
            TlStrpStsLbl_ConStatus.Text = languageDict.Item("Usbconnectionnotdetected")
            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False
            GrpBx_Usb.Enabled = True
            GrpBx_Con_List.Enabled = True
            _FormShowEnable = False
        End If

    End Sub

    ''' <summary>
    ''' Only assigns the three settings; nothing in this method calls My.Settings.Save.
    ''' </summary>
    Private Sub SaveSerStringSettings()
        My.Settings.PortName_UsrSet = _ConnectionStructure.ComPort
        My.Settings.BaudRt_UsrSet = _ConnectionStructure.BaudRate
        My.Settings.Parity_UsrSet = _ConnectionStructure.Parity
    End Sub

    ''' <summary>
    ''' Each check corrects the control value, but every setting is written from
    ''' _ConnectionStructure. A correction therefore reaches the stored value only after the
    ''' structure is refilled from the controls. For example, a scan interval control at 500 becomes
    ''' 1500, while ScanInterval_Ser_UsrSet still receives the structure's current value.
    ''' </summary>
    Private Sub SaveSerSettings()

        ' The accepted device address range is 0 to 247, with 1 as the replacement value.
        If (NumUpDwn_DevID_Ser.Value > 247) Or (NumUpDwn_DevID_Ser.Value < 0) Then
            NumUpDwn_DevID_Ser.Value = 1
        End If
        My.Settings.DevAddr_Ser_UsrSet = CByte(_ConnectionStructure.ModBusAddr)

        If (NumUpDwn_ScnInterval_Ser.Value > 100000) Or (NumUpDwn_ScnInterval_Ser.Value < 1000) Then
            NumUpDwn_ScnInterval_Ser.Value = 1500
        End If
        My.Settings.ScanInterval_Ser_UsrSet = _ConnectionStructure.ScanInterval

        If (NumUpDwn_TimeOut_Ser.Value > 100000) Or (NumUpDwn_TimeOut_Ser.Value < 1000) Then
            NumUpDwn_TimeOut_Ser.Value = 1000
        End If
        My.Settings.TimeOut_Ser_UsrSet = _ConnectionStructure.Timeout

        If (NumUpDwn_Repeat_Ser.Value > 255) Or (NumUpDwn_Repeat_Ser.Value < 1) Then
            NumUpDwn_Repeat_Ser.Value = 5
        End If
        ' MaxRepeat is a byte and is widened to Short for the setting.
        My.Settings.NumOfRpt_Ser_UsrSet = CShort(_ConnectionStructure.MaxRepeat)

    End Sub
    ''' <summary>
    ''' Accepted ranges are 100 to 900000 for scan interval and timeout (default 3000), 1 to 255 for
    ''' repeats (default 5) and 0 to 900000 for the network delay (default 500). As in
    ''' SaveSerSettings, the stored values come from the structure. After TcpIpConnect, the timeout
    ''' and repeat count stored are therefore 5000 and 5.
    ''' </summary>
    Private Sub SaveTcpSettings()

        If (NumUpDwn_DevID_Tcp.Value > 247) Or (NumUpDwn_DevID_Tcp.Value < 0) Then
            NumUpDwn_DevID_Tcp.Value = 1
        End If
        My.Settings.DevAddr_Tcp_UsrSet = CByte(_ConnectionStructure.ModBusAddr)

        If (NumUpDwn_ScnInterval_Tcp.Value > 900000) Or (NumUpDwn_ScnInterval_Tcp.Value < 100) Then
            NumUpDwn_ScnInterval_Tcp.Value = 3000
        End If
        My.Settings.ScanInterval_Tcp_UsrSet = _ConnectionStructure.ScanInterval

        If (NumUpDwn_TimeOut_Tcp.Value > 900000) Or (NumUpDwn_TimeOut_Tcp.Value < 100) Then
            NumUpDwn_TimeOut_Tcp.Value = 3000
        End If
        My.Settings.TimeOut_Tcp_UsrSet = _ConnectionStructure.Timeout

        If (NumUpDwn_Repeat_Tcp.Value > 255) Or (NumUpDwn_Repeat_Tcp.Value < 1) Then
            NumUpDwn_Repeat_Tcp.Value = 5
        End If

        If (NumUpDwn_NetworkDly_Tcp.Value > 900000) Or (NumUpDwn_NetworkDly_Tcp.Value < 0) Then
            NumUpDwn_NetworkDly_Tcp.Value = 500
        End If
        My.Settings.NumOfRpt_Tcp_UsrSet = CShort(_ConnectionStructure.MaxRepeat)
        My.Settings.MbIpAddr_UsrSet = _ConnectionStructure.TCPIPAddr
        My.Settings.MbIpPort_UsrSet = CUShort(_ConnectionStructure.ModBusPort)
        My.Settings.MbIpNtwrkDly_UsrSet = _ConnectionStructure.PackageDelay

    End Sub

    ''' <summary>
    ''' Timeout here is limited to 1000 to 10000, and packet delay to 0 to 100 (default 25). Because
    ''' UsbConnect sets PackageDelay to 1000, that is the value stored after a USB connect,
    ''' independent of NumUpDwn_PcktDly_Usb.
    ''' </summary>
    Private Sub SaveUsbSettings()

        If (NumUpDwn_DevID_Usb.Value > 247) Or (NumUpDwn_DevID_Usb.Value < 0) Then
            NumUpDwn_DevID_Usb.Value = 1
        End If
        My.Settings.DevAddr_Usb_UsrSet = CByte(_ConnectionStructure.ModBusAddr)

        If (NumUpDwn_ScnInterval_Usb.Value > 100000) Or (NumUpDwn_ScnInterval_Usb.Value < 1000) Then
            NumUpDwn_ScnInterval_Usb.Value = 1500
        End If
        My.Settings.ScanInterval_Usb_UsrSet = _ConnectionStructure.ScanInterval

        If (NumUpDwn_TimeOut_Usb.Value > 10000) Or (NumUpDwn_TimeOut_Usb.Value < 1000) Then
            NumUpDwn_TimeOut_Usb.Value = 1000
        End If
        My.Settings.TimeOut_Usb_UsrSet = _ConnectionStructure.Timeout

        If (NumUpDwn_Repeat_Usb.Value > 255) Or (NumUpDwn_Repeat_Usb.Value < 1) Then
            NumUpDwn_Repeat_Usb.Value = 5
        End If
        My.Settings.NumOfRpt_Usb_UsrSet = CShort(_ConnectionStructure.MaxRepeat)

        If (NumUpDwn_PcktDly_Usb.Value > 100) Or (NumUpDwn_PcktDly_Usb.Value < 0) Then
            NumUpDwn_PcktDly_Usb.Value = 25
        End If
        My.Settings.MBUsbPcktDly_UsrSet = _ConnectionStructure.PackageDelay

    End Sub


    ''' <summary>
    ''' The host address and the scan interval are stored, the latter under Scada_TimeOut. Any
    ''' exception from the settings assignment is swallowed.
    ''' </summary>
    Private Sub SaveScadaSettings()
        Try
            My.Settings.Scada_Ip = _ConnectionStructure.TCPIPAddr
            My.Settings.Scada_TimeOut = _ConnectionStructure.ScanInterval
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the serial port, refreshes the port list and reselects the last known port, baud and
    ''' parity before unlocking the UI. A close error is shown in both a message box and the status
    ''' label, and the refresh and unlock steps still run afterwards.
    ''' </summary>
    Public Sub SerPortClosing()

        Dim portnames() As String 'Create an array for comport names()
        Dim i As Integer

        Try

            ' Cleared before closing so the port is not left flagged for fast request/response.
            FastRqstRspns = False
            MBSerPort.Close() 'Close the Comport
            TlStrpStsLbl_ConStatus.Text = CStr(languageDict.Item("NoConnection!")) 'Set the text area of the N
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            TlStrpStsLbl_ConStatus.Text = ex.Message
        End Try

        ' The combo is bound to a fresh port list; the second GetPortNames call below gives the
        ' array that is searched.
        CmbBx_ComPort.DataSource = IO.Ports.SerialPort.GetPortNames() 'Find all available comports

        portnames = IO.Ports.SerialPort.GetPortNames()

        Try
            If portnames.Length > 0 Then
                For i = 0 To portnames.Length - 1 'Loop through the names which are incremented in a array
                    ' InStr does a substring match. For example, with _COM_PortName "COM1", an
                    ' entry "COM10" gives InStr = 1 and counts as a hit. An empty _COM_PortName,
                    ' as left by a failed connect, never matches, so index 0 stays selected. Each
                    ' miss resets to index 0, and the loop stops at the first hit.
                    If (InStr(portnames(i), _COM_PortName) <> 0) And (_COM_PortName <> "") Then 'Check the entry is in list box

                        CmbBx_ComPort.SelectedItem = _COM_PortName
                        Exit For
                    Else
                        CmbBx_ComPort.SelectedIndex = 0
                    End If
                Next

            End If

            ' Baud is selected by its text and parity by index. An exception here, such as an
            ' out-of-range index, is swallowed so that the UI reset below always runs.
            CmbBx_Baud.SelectedItem = _COM_BAUDRate.ToString()
            CmbBx_Parity.SelectedIndex = _COM_Parity

        Catch ex As Exception

        End Try

        ' Reverses every lock set by a successful connect, including all five transport radio
        ' buttons.
        Btn_Connect.Enabled = True 'Set the status of open button
        btn_Return.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Network.Enabled = True
        RdBtn_Usb.Enabled = True
        RdBtn_Scada.Enabled = True
        RdBtn_WebScada.Enabled = True
        RdBtn_Serial.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        ConnectStatus = False
        GrpBx_Serail.Enabled = True
        GrpBx_Con_List.Enabled = True

    End Sub
    ''' <summary>
    ''' Disconnects the Modbus TCP link asynchronously, then clears ConnectStatus and unlocks the
    ''' network controls; FastRqstRspns is left as it is.
    ''' </summary>
    Public Sub TcpIpClosing()

        MbAsyncTcpDisConnect()
        ConnectStatus = False
        Btn_Connect.Enabled = True
        btn_Return.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Usb.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Scada.Enabled = True
        RdBtn_WebScada.Enabled = True
        RdBtn_Network.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        GrpBx_Network.Enabled = True
        GrpBx_Con_List.Enabled = True
        TlStrpStsLbl_ConStatus.Text = languageDict.Item("NoConnection!")

    End Sub
    ''' <summary>
    ''' Flags and controls are reset first and the HID handle is closed last. Clearing
    ''' myDeviceDetected means the next USB connect must detect the device again.
    ''' </summary>
    Public Sub UsbClosing()

        FastRqstRspns = False
        ConnectStatus = False
        Btn_Connect.Enabled = True
        btn_Return.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Network.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Scada.Enabled = True
        RdBtn_WebScada.Enabled = True
        RdBtn_Usb.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        myDeviceDetected = False
        GrpBx_Usb.Enabled = True
        GrpBx_Con_List.Enabled = True
        TlStrpStsLbl_ConStatus.Text = languageDict.Item("NoConnection!")
        CloseTheHid()


    End Sub
#End Region

#Region "ScadaSubs"
    ''' <summary>
    ''' Returns "port,baud,databits,stopbits,parity" followed by three spaces when MBSerPort is
    ''' open, for example "COM3,9600,8,1,None   ". When the port is closed, the text depends only on
    ''' whether any serial port exists.
    ''' </summary>
    Private Function ConStr() As String
        Dim portCount As Integer
        Dim temp As String = ""
        portCount = IO.Ports.SerialPort.GetPortNames.Length
        If MBSerPort.IsOpen Then
            With MBSerPort
                temp = .PortName & ","
                temp = temp & CStr(.BaudRate) & ","
                temp = temp & CStr(.DataBits) & ","
                temp = temp & CStr(.StopBits) & ","
                temp = temp & .Parity.ToString & "   "
            End With
        Else
            If portCount = 0 Then
                temp = "Not Found Serial Port !"
            Else
                temp = "No Connection !"
            End If
        End If
        Return temp

    End Function

    ''' <summary>
    ''' Fills the structure for SCADA with the local loopback address. For web SCADA, it instead
    ''' resolves the entered host and requires a 24-character unique ID before probing.
    ''' </summary>
    Private Sub Scada_Connect()
        _ConnectionStructure.ConnectionType = 2
        _ConnectionStructure.ModBusAddr = CByte(NmUpDown_DevID_Scada.Value)
        _ConnectionStructure.ScanInterval = CInt(NumUpDwn_ScanInterval_Scada.Value)
        _ConnectionStructure.Timeout = 5000
        _ConnectionStructure.MaxRepeat = 5
        _ConnectionStructure.TCPIPAddr = "127.0.0.1"
        _ConnectionStructure.ModBusPort = CUShort(NumericUpDown3.Value)

        If RdBtn_WebScada.Checked = True Then

            ' An empty host falls back to loopback, with "-" as the shown host name; otherwise the
            ' entered text is kept alongside the resolved address.
            If Not (Txt_ScadaIPAddr.Text = "") Then
                _ConnectionStructure.TCPIPAddr = FindIpAddressFromHost(Txt_ScadaIPAddr.Text)
                _ConnectionStructure.IPAdrrHostName = Txt_ScadaIPAddr.Text
            Else
                _ConnectionStructure.TCPIPAddr = "127.0.0.1"
                _ConnectionStructure.IPAdrrHostName = "-"
            End If

            ' Any length other than 24 sets uniqIDText to "-" and returns before FindDeviceType.
            ' No probe is made, and the buttons stay unchanged.
            If Not (Txt_ScadaUniqID.Text.Length = 24) Then
                _ConnectionStructure.uniqIDText = "-"
                Return
            End If
            ' The 24-character ID is passed to genByteArrayFromString with length 12, and the
            ' result goes into the shared uniqueIDBuffer.
            uniqueIDBuffer = genByteArrayFromString(Txt_ScadaUniqID.Text, 12)
            _ConnectionStructure.uniqIDText = Txt_ScadaUniqID.Text
            _ConnectionStructure.ModBusPort = CInt(NumericUpDown3.Value)

        End If

        Dim devicefind As Boolean = FindDeviceType()

        ' SCADA shares GrpBx_Network with TCP/IP, so that group is what gets locked or unlocked
        ' here.
        If devicefind = True Then
            TlStrpStsLbl_ConStatus.Text = languageDict.Item("Scadaconnectiondetected")
            Btn_Connect.Enabled = False
            btn_Return.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Usb.Enabled = False
            RdBtn_Serial.Enabled = False
            RdBtn_Scada.Enabled = False
            RdBtn_WebScada.Enabled = False
            RdBtn_Network.Enabled = False
            ChckBox_ScadaCancel.Enabled = False
            GrpBx_Network.Enabled = False
            GrpBx_Con_List.Enabled = False
            _FormShowEnable = True
        Else
            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False
            GrpBx_Network.Enabled = True
            GrpBx_Con_List.Enabled = True
            _FormShowEnable = False
        End If

    End Sub
    ''' <summary>
    ''' Clears fast request/response mode before the asynchronous TCP disconnect, then unlocks every
    ''' transport. The body is the same as ScadaConnection_Close.
    ''' </summary>
    Private Sub WebScadaConnection_Close()

        FastRqstRspns = False
        MbAsyncTcpDisConnect()
        ConnectStatus = False
        Btn_Connect.Enabled = True
        btn_Return.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Usb.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Scada.Enabled = True
        RdBtn_WebScada.Enabled = True
        RdBtn_Network.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        GrpBx_Network.Enabled = True
        GrpBx_Con_List.Enabled = True
        TlStrpStsLbl_ConStatus.Text = languageDict.Item("NoConnection!")
    End Sub
    ''' <summary>
    ''' Uses the same shutdown order as the web SCADA close: the fast mode flag, then disconnect,
    ''' then ConnectStatus, then the controls.
    ''' </summary>
    Private Sub ScadaConnection_Close()

        FastRqstRspns = False
        MbAsyncTcpDisConnect()
        ConnectStatus = False
        Btn_Connect.Enabled = True
        btn_Return.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Usb.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Scada.Enabled = True
        RdBtn_WebScada.Enabled = True
        RdBtn_Network.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        GrpBx_Network.Enabled = True
        GrpBx_Con_List.Enabled = True
        TlStrpStsLbl_ConStatus.Text = languageDict.Item("NoConnection!")

    End Sub

#End Region

End Class
End Namespace
