' Opens a Modbus link to a device and works out which device type answered. The link can be
' serial, USB HID or TCP/IP, chosen by the ConnectionType in _ConnectionStructure. Each connect
' routine copies _ConnectionStructure into the shared Modbus variables (slave address, timeout,
' repeat count, poll time) that the read routines use, so the structure must be filled in before
' any connect call. FindDeviceType connects first, then reads one holding register, and maps the
' code in MBRdRegBuf(0) to a _FormSelection number. It returns False if the connect fails, the
' read fails, the code is not recognised, or any step throws.
Imports System.Threading
Imports System.Management
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

#Region "variable Decleration"
#End Region

#Region "Form Selection & COM Port Configuration Section"
    Private Function FindDeviceType() As Boolean
        Try
            Dim isDeviceValid As Boolean = False
            Dim i As Byte = MBRqstRptVar
            ' Only a positive status from the chosen connect routine counts as connected. Both 0
            ' and -1 end here with False, and the register read is never attempted.
            If ConnectDevice() Then                      ' Connect (call the function that connects the modbus)
                ' This flag is cleared only on a successful connect, so a failed attempt leaves
                ' its earlier value in place.
                workOfflineDKM411 = False
                ' The unique-ID write happens only for ConnectionType 2 with the web SCADA option
                ' selected. Because this uses And rather than AndAlso, both conditions are
                ' evaluated each time.
                If (_ConnectionStructure.ConnectionType = 2) And (RdBtn_WebScada.Checked = True) Then
                    If writeUniqID(uniqueIDBuffer) = 1 Then
                        ' The DoEvents calls around the 5 s sleep keep the form repainting before
                        ' and after the block. The UI thread still stalls during the sleep itself.
                        Application.DoEvents()
                        Thread.Sleep(5000) ''This delay is very important. Letting the VFD restarts. Once it has restarted, we attempt to reconnect.
                        Application.DoEvents()
                    End If
                End If
                ' Sets up the shared request variables with these arguments so that the following
                ' Glb_ReadHoldingRegister call reads into MBRdRegBuf. Only a return value of
                ' exactly 1 is treated as a good read.
                SetMBVars(10609, 1, 1)
                If Glb_ReadHoldingRegister() = 1 Then
                    ' The first register word is compared against each known code in turn, and the
                    ' first match sets _FormSelection. Several codes can share a form number: for
                    ' example, &HD509, &HD50A and &HD510 all give 14. An unknown code leaves
                    ' isDeviceValid False and _FormSelection unchanged.
                    If (MBRdRegBuf(0) = &HD700) Or (MBRdRegBuf(0) = &HD701) Then '' 55040 Device type number is in the 1st Holding Register.
                        isDeviceValid = True
                        _FormSelection = 1
                    ElseIf (MBRdRegBuf(0) = &HD411) Then  '54289    'D411H
                        isDeviceValid = True  '' for KL-W1G Web Energy logger, it have the same address with the Line system DAS
                        _FormSelection = 2
                    ElseIf (MBRdRegBuf(0) = &HD210) Then  '53776    'D210H
                        isDeviceValid = True
                        _FormSelection = 3
                    ElseIf (MBRdRegBuf(0) = &HD124) Or (MBRdRegBuf(0) = &HD112) Then
                        isDeviceValid = True
                        _FormSelection = 4
                    ElseIf (MBRdRegBuf(0) = &HD409) Or (MBRdRegBuf(0) = &HD406) Then
                        isDeviceValid = True
                        _FormSelection = 5    'D001D
                    ElseIf (MBRdRegBuf(0) = &HD430) Then
                        isDeviceValid = True
                        _FormSelection = 6
                    ElseIf (MBRdRegBuf(0) = &HD410) Then
                        isDeviceValid = True
                        _FormSelection = 7    'D001M
                    ElseIf (MBRdRegBuf(0) = &HD401) Then
                        isDeviceValid = True
                        _FormSelection = 8
                    ElseIf (MBRdRegBuf(0) = &HD500) Then
                        isDeviceValid = True
                        _FormSelection = 9
                    ElseIf (MBRdRegBuf(0) = &HD300) Then
                        isDeviceValid = True
                        _FormSelection = 10    'D001L
                    ElseIf (MBRdRegBuf(0) = &HD200) Then
                        isDeviceValid = True
                        _FormSelection = 11    'D001H
                    ElseIf (MBRdRegBuf(0) = &HD501) Then
                        isDeviceValid = True
                        _FormSelection = 12
                    ElseIf (MBRdRegBuf(0) = &HD510) Or (MBRdRegBuf(0) = &HD50A) Or (MBRdRegBuf(0) = &HD509) Then  ''54544 'D510H          'value   54538 ,54537
                        isDeviceValid = True
                        _FormSelection = 14    'D001L SPT20
                    ElseIf (MBRdRegBuf(0) = &HD710) Or (MBRdRegBuf(0) = &HD711) Then
                        isDeviceValid = True
                        _FormSelection = 15    'Dex001P
                    ElseIf (MBRdRegBuf(0) = &HD408) Or (MBRdRegBuf(0) = &HD350) Then
                        isDeviceValid = True
                        _FormSelection = 16   'DKM201
                    ElseIf (MBRdRegBuf(0) = &HD100) Then  '53504    'D100H
                        isDeviceValid = True
                        _FormSelection = 17    'BACnet Router
                    ElseIf (MBRdRegBuf(0) = &HD101) Then
                        isDeviceValid = True
                        _FormSelection = 18    'FCUEditor
                    ElseIf (MBRdRegBuf(0) = &HD302) Or (MBRdRegBuf(0) = &HD504) Or (MBRdRegBuf(0) = &HD304) Then
                        isDeviceValid = True
                        _FormSelection = 19    'BACnet Monitor
                    ElseIf (MBRdRegBuf(0) = &HD502) Or (MBRdRegBuf(0) = &HD512) Then
                        isDeviceValid = True
                        _FormSelection = 20
                    ElseIf (MBRdRegBuf(0) = &HD470) Then
                        isDeviceValid = True
                        _FormSelection = 21
                    ElseIf (MBRdRegBuf(0) = &HD503) Then
                        isDeviceValid = True
                        _FormSelection = 22 ' 'DK009 DKMulti
                    ElseIf (MBRdRegBuf(0) = &HD505) Then
                        isDeviceValid = True
                        _FormSelection = 23 ' 'DK009 DKMultiRead only BACnet Monitor
                    ElseIf (MBRdRegBuf(0) = &HD545) Then  'D545H
                        isDeviceValid = True
                        _FormSelection = 24 ' 'DK009 DKTRS723
                    ElseIf (MBRdRegBuf(0) = &HD202) Then  'D202H        '53762
                        isDeviceValid = True
                        _FormSelection = 25 ' 'DK009 AHU_83_RDWR
                    ElseIf (MBRdRegBuf(0) = &HDC46) Then  '56390  'cardID for DK Multi KT 2019-06-19
                        isDeviceValid = True
                        _FormSelection = 26   ' DK Multi KT
                    ElseIf (MBRdRegBuf(0) = &HD135) Then  'cardID CVCu20
                        isDeviceValid = True
                        _FormSelection = 27   ' CVCu20
                    ElseIf (MBRdRegBuf(0) = &HD10D) Then  'cardID CVCu09
                        isDeviceValid = True
                        _FormSelection = 28   ' CVCu09
                    ElseIf (MBRdRegBuf(0) = &HD255) Then  'cardID CVCnb20
                        isDeviceValid = True
                        _FormSelection = 29   ' CVCNb20
                    ElseIf (MBRdRegBuf(0) = &HD450) Then
                        isDeviceValid = True
                        _FormSelection = 30
                    ElseIf (MBRdRegBuf(0) = &HDC70) Then
                        isDeviceValid = True
                        _FormSelection = 31   ' AHUSC_CC20
                    ElseIf (MBRdRegBuf(0) = &HD702) Or (MBRdRegBuf(0) = &HD720) Then
                        isDeviceValid = True
                        _FormSelection = 32
                    ElseIf (MBRdRegBuf(0) = &HD650) Then
                        isDeviceValid = True
                        _FormSelection = 33 'DK-EM831
                    ElseIf (MBRdRegBuf(0) = &H201) Or (MBRdRegBuf(0) = &HD400) Then
                        isDeviceValid = True
                        _FormSelection = 34 'HDCCore
                    ElseIf (MBRdRegBuf(0) = &HD440) Then
                        isDeviceValid = True
                        _FormSelection = 35 'DK-Multi825
                    ElseIf (MBRdRegBuf(0) = &HD620) Then
                        isDeviceValid = True
                        _FormSelection = 36 'Y1G-CGW
                    End If '(Register Value)
                Else
                    isDeviceValid = False
                End If

            Else
                isDeviceValid = False
            End If
            ' The return value reflects only whether the code was recognised. The connection
            ' opened above is not closed here, even when the result is False.
            FindDeviceType = isDeviceValid
        Catch ex As Exception
            If (False) Then MsgBox("frmMainConnection/FindDeviceType()  : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception anywhere in connect, unique-ID write or read ends the detection with
            ' False.
            FindDeviceType = False
        End Try
    End Function
    ''' <summary>
    ''' Copies _ConnectionStructure into ConnectionDataPack before connecting. It then dispatches on
    ''' ConnectionType: 4 is serial, 3 is USB, and 1 or 2 is TCP/IP. Any other type leaves intStatus
    ''' at 0, so the result is False.
    ''' </summary>
    Public Function ConnectDevice() As Boolean
        Dim intStatus As Integer
        Dim isdeviceConnected As Boolean = False
        ConnectionDataPack = _ConnectionStructure
        Select Case _ConnectionStructure.ConnectionType
            Case 4
                intStatus = SerPortConnect2Device()
            Case 3
                intStatus = USBConnect2Device()
            Case 1, 2
                intStatus = TCPIPConnect2Device()
        End Select
        If intStatus > 0 Then isdeviceConnected = True
        Return isdeviceConnected
    End Function
    ''' <summary>
    ''' Performs the same dispatch as ConnectDevice, but through RetConnSta. If an exception
    ''' escapes, the function falls off its end and so returns False.
    ''' </summary>
    Private Function ConnectDev() As Boolean
        Try
            Dim isdeviceConnected As Boolean = False
            ConnectionDataPack = _ConnectionStructure
            Dim istatus As Integer = RetConnSta(_ConnectionStructure.ConnectionType)
            If istatus > 0 Then isdeviceConnected = True
            Return isdeviceConnected
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmMainConnection/ConnectDev()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Returns the chosen routine's status: 1 for connected, 0 for not connected, -1 for a caught
    ''' failure. An unknown type or an exception here yields 0.
    ''' </summary>
    Private Function RetConnSta(ByVal connType As Integer) As Integer
        Dim connStatus As Integer
        Try
            Select Case connType
                Case 4
                    connStatus = SerPortConnect2Device()
                Case 3
                    connStatus = USBConnect2Device()
                Case 1, 2
                    connStatus = TCPIPConnect2Device()
            End Select  'Connection Type
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmMainConnection/RetConnSta()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return connStatus
    End Function
#End Region

#Region "Type of Connection Section"
    ''' <summary>
    ''' Returns 1 when MbAsyncTcpConnect gives Nothing, 0 when it gives back a string, and -1 on an
    ''' exception.
    ''' </summary>
    Public Function TCPIPConnect2Device() As Integer
        Dim TCPIPConnected As Integer = 0 'False
        Try
            Dim istatus As String = Nothing
            ' These module-level variables are what the Modbus request code reads, so they must be
            ' set before MbAsyncTcpConnect and the later register reads.
            MBSlvAddrVar = _ConnectionStructure.ModBusAddr
            MBTimeOutVar = _ConnectionStructure.Timeout
            MBRqstRptVar = _ConnectionStructure.MaxRepeat
            MBTcpAddrStr = _ConnectionStructure.TCPIPAddr
            MBPollTimeVar = _ConnectionStructure.ScanInterval
            MBTcpPortNo = _ConnectionStructure.ModBusPort
            ' Set before the connect attempt and left True even if the attempt fails.
            AllLoopEnable = True
            ' A Nothing result means the connection succeeded. Any returned string is treated as
            ' failure, and its text is discarded.
            istatus = MbAsyncTcpConnect(MBTcpAddrStr, MBTcpPortNo)
            If (istatus Is Nothing) Then
                ConnectStatus = True
                ' Clearing the timing list on each successful connect stops entries from an
                ' earlier session from mixing with the new one.
                TCPPackageTimingList.Clear()
                TCPIPConnected = 1
            Else
                ConnectStatus = False
                TCPIPConnected = 0
            End If
        Catch ex As Exception
            If (False) Then MsgBox("frmMainConnection/TCPIPConnect2Device() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            TCPIPConnected = -1 'False
        End Try
        Return TCPIPConnected
    End Function
    ''' <summary>
    ''' Returns 1 when FindTheHid finds the device and 0 when it does not. Only a thrown exception
    ''' gives -1.
    ''' </summary>
    Public Function USBConnect2Device() As Integer
        Dim USBConnected As Integer = 0 'False
        Try
            FastRqstRspns = False
            Dim istatus As Boolean = False
            MBSlvAddrVar = _ConnectionStructure.ModBusAddr
            MBTimeOutVar = _ConnectionStructure.Timeout
            MBRqstRptVar = _ConnectionStructure.MaxRepeat
            MBTcpAddrStr = _ConnectionStructure.TCPIPAddr
            MBPollTimeVar = _ConnectionStructure.ScanInterval
            MBTcpPortNo = _ConnectionStructure.ModBusPort
            ' Of the connect routines shown here, only this one copies PackageDelay into
            ' MBUsbPcktDly.
            MBUsbPcktDly = _ConnectionStructure.PackageDelay
            ' The success path sets ConnectStatus to True and shows a localised status text. When
            ' no HID device is found, ConnectStatus is left as it was.
            If FindTheHid() Then
                TlStrp_Status.Text = languageDict("Usbconnectiondetected")
                USBConnected = 1 'True
                ConnectStatus = True
            End If
        Catch ex As Exception
            If (False) Then MsgBox("frmMainConnection/USBConnect2Device() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            USBConnected = -1
        End Try
        Return USBConnected
    End Function
    ''' <summary>
    ''' Opens MBSerPort in the same way as SerPortConnect2Device, but it does not copy the Modbus
    ''' address, timeout or poll settings. Any values set earlier stay in effect.
    ''' </summary>
    Private Function SerialConnect2Device() As Integer
        FastRqstRspns = False
        Try
            Dim com As SerialPort = MBSerPort
            com.PortName = _ConnectionStructure.ComPort
            com.BaudRate = _ConnectionStructure.BaudRate
            com.Parity = _ConnectionStructure.Parity
            com.DataBits = _ConnectionStructure.DataBits
            com.StopBits = _ConnectionStructure.StopBits
            com.ReceivedBytesThreshold = 1
            com.DtrEnable = _ConnectionStructure.DTR
            com.RtsEnable = _ConnectionStructure.RTS
            com.Open()
            ' Clears only the local reference. MBSerPort itself stays open and configured.
            com = Nothing
            ' Settings are saved only after Open succeeds, so a port that fails to open is not
            ' stored.
            SaveSerStringSettings()
            ' StopBits.OnePointFive has enum value 3, so it is special-cased to 1.5. One and Two
            ' convert to 1 and 2 directly. Any parity other than None adds one bit.
            Dim bitTime As Double = ((1000 * (MBSerPort.DataBits + If(MBSerPort.StopBits = System.IO.Ports.StopBits.OnePointFive, 1.5, CDbl(MBSerPort.StopBits)) + If(MBSerPort.Parity = System.IO.Ports.Parity.None, 0, 1) + 1)) / MBSerPort.BaudRate)
            ' Convert.ToUInt16 rounds to the nearest integer, with halves going to even. At 1200
            ' baud with 8N1 framing, 1000 × 10 / 1200 ≈ 8.33 gives 8. At 115200 baud, about 0.087
            ' rounds down to 0.
            OneByteTime = Convert.ToUInt16(bitTime) 'in mS
            ConnectStatus = True
            Return 1
        Catch ex As Exception
            ' Port.Open throws when the port name does not exist or is in use, and so do invalid
            ' property values. All of these are reported here.
            MsgBox("frmMainConnection/SerialConnect2Device()" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Restores the controls so the user can change the serial settings and retry: Connect
            ' and Return are enabled and Disconnect is disabled.
            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False
            ConnectStatus = False
            GrpBx_Serail.Enabled = True
            GrpBx_Con_List.Enabled = True
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' This is the serial path used by ConnectDevice and RetConnSta. It copies the Modbus settings
    ''' first, then configures and opens MBSerPort.
    ''' </summary>
    Public Function SerPortConnect2Device() As Integer
        FastRqstRspns = False
        Try
            MBSlvAddrVar = _ConnectionStructure.ModBusAddr
            MBTimeOutVar = _ConnectionStructure.Timeout
            MBRqstRptVar = _ConnectionStructure.MaxRepeat
            MBTcpAddrStr = _ConnectionStructure.TCPIPAddr
            MBPollTimeVar = _ConnectionStructure.ScanInterval
            MBTcpPortNo = _ConnectionStructure.ModBusPort
            Dim bitTime As Double
            ' Each property is assigned from _ConnectionStructure before Open. Changing Parity,
            ' StopBits or the other framing values after Open would reconfigure a port that is
            ' already live.
            With MBSerPort
                .PortName = _ConnectionStructure.ComPort
                .BaudRate = _ConnectionStructure.BaudRate
                .Parity = _ConnectionStructure.Parity
                .DataBits = _ConnectionStructure.DataBits
                .StopBits = _ConnectionStructure.StopBits
                ' A threshold of 1 makes the DataReceived event fire as soon as any byte arrives.
                .ReceivedBytesThreshold = 1
                .DtrEnable = _ConnectionStructure.DTR
                .RtsEnable = _ConnectionStructure.RTS
                .Open()
                ' Saved only once Open has succeeded, so a failed port name is never persisted.
                SaveSerStringSettings()
                ' Byte time in ms is 1000 × (DataBits + StopBits + Parity + 1) / BaudRate, counting
                ' one bit for any parity and 1.5 for StopBits.OnePointFive. For 8 data bits, StopBits.One and
                ' Parity.None at 9600 baud: 1000 × 10 / 9600 ≈ 1.04, stored as 1.
                bitTime = ((1000 * (.DataBits + If(.StopBits = System.IO.Ports.StopBits.OnePointFive, 1.5, CDbl(.StopBits)) + If(.Parity = System.IO.Ports.Parity.None, 0, 1) + 1)) / .BaudRate)
            End With
            ' Whole milliseconds only. At 19200 baud with 8N1 framing, the frame time is 10 /
            ' 19200 s, about 0.52 ms, which rounds to 1. At higher rates the value can round to 0.
            OneByteTime = Convert.ToUInt16(bitTime) 'in mS
            ConnectStatus = True
            Return 1
        Catch ex As Exception
            ' Unlike the TCP and USB paths, a serial failure always shows a message box before
            ' returning -1.
            MsgBox("frmMainConnection/SerPortConnect2Device()" & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Puts the connection controls back into their disconnected state so the user can pick
            ' another port and connect again.
            Btn_Connect.Enabled = True
            btn_Return.Enabled = True
            Btn_Disconnect.Enabled = False
            ConnectStatus = False
            GrpBx_Serail.Enabled = True
            GrpBx_Con_List.Enabled = True
            Return -1
        End Try
    End Function
#End Region

End Class
End Namespace
