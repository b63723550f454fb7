' Lets the user choose a serial, TCP/IP, USB or Scada link, opens it through the shared MB*
' globals, identifies the device, and then enables or locks controls on MainFrm_D500. Three
' selectors work side by side. ConnectionDataPack.ConnectionType picks the radio button at load
' and the connect routine. MainFrm_D500.ConnectType picks which control group is initialised,
' copied on close and disconnected. ConnectionSelection picks the visible group and the Scada
' route inside TcpIpConnect. Each connect routine sets the MB* timing globals, opens the link and
' calls MainFrm_D500.FindDevice; only a recognised device that passes VersionControl unlocks the
' main form and closes this form, whose closing handler saves every group to My.Settings.
Imports System.IO.Ports
Namespace D9001D
Public Class ConFrm
    ''' <summary>
    ''' 0 serial, 1 TCP/IP, 2 USB, 3 Scada. Set only by the radio handlers and read by
    ''' SetSelectEnable and TcpIpConnect, so it is the one value that tells Scada apart from TCP/IP
    ''' once a radio is chosen.
    ''' </summary>
    Public ConnectionSelection As Integer = 0
    ''' <summary>
    ''' Off: FindDeviceType swallows its errors, as the other windows do with If False.
    ''' </summary>
    Private m_Visible As Boolean = False
    ''' <summary>
    ''' Shows exactly one of the four group boxes for ConnectionSelection 0 to 3 and hides the other
    ''' three; any other value leaves visibility unchanged.
    ''' </summary>
    Public Sub SetSelectEnable()
        Select Case ConnectionSelection
            Case 0
                GrpBx_Serail.Visible = True
                GrpBx_Network.Visible = False
                GrpBx_Usb.Visible = False
                GrpBx_Scada.Visible = False
            Case 1
                GrpBx_Network.Visible = True
                GrpBx_Serail.Visible = False
                GrpBx_Usb.Visible = False
                GrpBx_Scada.Visible = False
            Case 2
                GrpBx_Usb.Visible = True
                GrpBx_Serail.Visible = False
                GrpBx_Network.Visible = False
                GrpBx_Scada.Visible = False
            Case 3
                GrpBx_Usb.Visible = False
                GrpBx_Serail.Visible = False
                GrpBx_Network.Visible = False
                GrpBx_Scada.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Runs on every close, including the Me.Close() after a successful connect, so the values
    ''' copied here replace those the connect routine set. Only slave address, repeat count and poll
    ''' time are copied; MBTimeOutVar keeps what the connect routine assigned, and a ConnectType
    ''' outside 0 to 2 copies nothing.
    ''' </summary>
    Private Sub ConFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case MainFrm_D500.ConnectType
            Case 0
                ' Values are copied from the group chosen by MainFrm_D500.ConnectType, not by
                ' ConnectionSelection. Scada has ConnectType 1, so it reads the TCP/IP controls.
                MBSlvAddrVar = NumUpDwn_DevID_Ser.Value
                MBRqstRptVar = NumUpDwn_Repeat_Ser.Value
                MBPollTimeVar = NumUpDwn_ScnInterval_Ser.Value
                '-------------------------------------------------------
            Case 1
                MBSlvAddrVar = NumUpDwn_DevID_Tcp.Value
                MBRqstRptVar = NumUpDwn_Repeat_Tcp.Value
                MBPollTimeVar = NumUpDwn_ScnInterval_Tcp.Value
                '-------------------------------------------------------
            Case 2
                MBSlvAddrVar = NumUpDwn_DevID_Usb.Value
                MBRqstRptVar = NumUpDwn_Repeat_Usb.Value
                MBPollTimeVar = NumUpDwn_ScnInterval_Usb.Value
        End Select
        ' All four groups are saved whichever link is active, and each Save routine first resets
        ' out-of-range spinner values to its defaults, so invalid values are never persisted.
        SaveSerSettings()
        SaveTcpSettings()
        SaveUsbSettings()
        SaveScadaSettings()
        ' The serial combo choices are written back even after a TCP/IP or USB session, so the
        ' next InitSrlFrmVars reselects the same port, baud and parity.
        MainFrm_D500.PortName = CmbBx_ComPort.SelectedItem
        MainFrm_D500.BaudSet = CmbBx_Baud.SelectedItem
        MainFrm_D500.ParitySet = CmbBx_Parity.SelectedIndex
    End Sub
    Private Sub ConFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ConnectionDataPack.ConnectionType has its own codes: 4 serial, 1 TCP/IP, 3 USB, 2 Scada.
        ' These differ from ConnectionSelection and MainFrm_D500.ConnectType. Checking a radio button
        ' here raises its CheckedChanged handler, which sets ConnectType and ConnectionSelection.
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            ' Any other ConnectionType leaves every radio unchecked, so no CheckedChanged handler
            ' runs and InitFrmVars uses whatever ConnectType MainFrm_D500 already holds.
            Case 4
                RdBtn_Serial.Checked = True
            Case 1
                RdBtn_Network.Checked = True
            Case 3
                RdBtn_Usb.Checked = True
            Case 2
                RdBtn_Scada.Checked = True
        End Select
        ' This must run after the radio selection above, because InitFrmVars branches on the
        ' MainFrm_D500.ConnectType that the handler just set.
        InitFrmVars()
    End Sub
    ''' <summary>
    ''' Scada IP and timeout are always loaded from My.Settings. Only the group that matches
    ''' ConnectType gets its ranges and defaults, so a Scada choice (ConnectType 1) initialises the
    ''' TCP/IP group.
    ''' </summary>
    Public Sub InitFrmVars()
        InitScadaFromVariables()
        Select Case MainFrm_D500.ConnectType
            Case 0  'Serial Port Communication Type
                InitSrlFrmVars()
            Case 1  'Network Connection Type
                InitTcpFrmVars()
            Case 2  'Usb Connection Type
                InitUsbFrmVars()
        End Select
    End Sub
    ''' <summary>
    ''' While disconnected, refills the port list from the system and reselects the saved port, baud
    ''' and parity. It then sets ranges on the serial spinners and falls back to defaults for
    ''' anything out of range or left unselected.
    ''' </summary>
    Private Sub InitSrlFrmVars()
        Dim PortStringArr() As String
        Dim i As Integer
        If ConnectStatus = False Then
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            RdBtn_Network.Enabled = True
            RdBtn_Usb.Enabled = True
            CmbBx_ComPort.DataSource = System.IO.Ports.SerialPort.GetPortNames
            PortStringArr = IO.Ports.SerialPort.GetPortNames
            Try
                If PortStringArr.Length > 0 Then
                    ' Each non-matching entry selects index 0, and the first match selects the
                    ' saved name and stops, so the result is the saved port if present, else the
                    ' first port. Example: ports COM1 and COM4 with COM4 saved: i=0 selects COM1,
                    ' i=1 selects COM4 and exits. An empty saved name never matches.
                    For i = 0 To PortStringArr.Length - 1
                        If (InStr(PortStringArr(i), MainFrm_D500.PortName) <> 0) And (MainFrm_D500.PortName <> "") Then
                            CmbBx_ComPort.SelectedItem = MainFrm_D500.PortName
                            Exit For
                        Else
                            CmbBx_ComPort.SelectedIndex = 0
                        End If
                    Next
                End If
                '--------------------------------------------------
                CmbBx_Baud.SelectedItem = MainFrm_D500.BaudSet.ToString()
                '--------------------------------------------------
                CmbBx_Parity.SelectedIndex = MainFrm_D500.ParitySet
            Catch ex As Exception
            End Try
        End If
        ' Device ID range 0 to 247, reset to 1 when outside. SaveSerSettings repeats the same
        ' limits and defaults, so both must change together.
        NumUpDwn_DevID_Ser.Maximum = 247
        NumUpDwn_DevID_Ser.Minimum = 0
        If (NumUpDwn_DevID_Ser.Value > 247) Or (NumUpDwn_DevID_Ser.Value < 0) Then NumUpDwn_DevID_Ser.Value = 1
        '-------------------------------------------------------
        NumUpDwn_ScnInterval_Ser.Maximum = 100000
        ' Scan interval 1000 to 100000 with default 1500. The timeout below shares that range but
        ' defaults to its minimum of 1000, and the repeat count runs 1 to 255 with default 5.
        NumUpDwn_ScnInterval_Ser.Minimum = 1000
        If (NumUpDwn_ScnInterval_Ser.Value > 100000) Or (NumUpDwn_ScnInterval_Ser.Value < 1000) Then NumUpDwn_ScnInterval_Ser.Value = 1500
        '-------------------------------------------------------
        NumUpDwn_TimeOut_Ser.Maximum = 100000
        NumUpDwn_TimeOut_Ser.Minimum = 1000
        If (NumUpDwn_TimeOut_Ser.Value > 100000) Or (NumUpDwn_TimeOut_Ser.Value < 1000) Then NumUpDwn_TimeOut_Ser.Value = 1000
        '-------------------------------------------------------
        NumUpDwn_Repeat_Ser.Maximum = 255
        NumUpDwn_Repeat_Ser.Minimum = 1
        If (NumUpDwn_Repeat_Ser.Value > 255) Or (NumUpDwn_Repeat_Ser.Value < 1) Then NumUpDwn_Repeat_Ser.Value = 5
        '-------------------------------------------------------
        If CmbBx_Baud.SelectedIndex = -1 Then CmbBx_Baud.SelectedIndex = 2
        If CmbBx_Parity.SelectedIndex = -1 Then CmbBx_Parity.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Unlike the USB routine, the TCP/IP range checks run whether or not a link is open. The
    ''' limits are wider than for serial: scan interval and timeout run 100 to 900000.
    ''' </summary>
    Private Sub InitTcpFrmVars()
        If ConnectStatus = False Then
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            RdBtn_Serial.Enabled = True
            RdBtn_Usb.Enabled = True
        End If
        NumUpDwn_DevID_Tcp.Maximum = 247
        NumUpDwn_DevID_Tcp.Minimum = 0
        ' Same 0 to 247 device ID rule as serial.
        If (NumUpDwn_DevID_Tcp.Value > 247) Or (NumUpDwn_DevID_Tcp.Value < 0) Then NumUpDwn_DevID_Tcp.Value = 1
        '-------------------------------------------------------
        NumUpDwn_ScnInterval_Tcp.Maximum = 900000
        NumUpDwn_ScnInterval_Tcp.Minimum = 100
        ' Scan interval and timeout both default to 3000 here, against 1500 and 1000 for serial.
        If (NumUpDwn_ScnInterval_Tcp.Value > 900000) Or (NumUpDwn_ScnInterval_Tcp.Value < 100) Then NumUpDwn_ScnInterval_Tcp.Value = 3000
        '-------------------------------------------------------
        NumUpDwn_TimeOut_Tcp.Maximum = 900000
        NumUpDwn_TimeOut_Tcp.Minimum = 100
        If (NumUpDwn_TimeOut_Tcp.Value > 900000) Or (NumUpDwn_TimeOut_Tcp.Value < 100) Then NumUpDwn_TimeOut_Tcp.Value = 3000
        '-------------------------------------------------------
        NumUpDwn_Repeat_Tcp.Maximum = 255
        NumUpDwn_Repeat_Tcp.Minimum = 1
        If (NumUpDwn_Repeat_Tcp.Value > 255) Or (NumUpDwn_Repeat_Tcp.Value < 1) Then NumUpDwn_Repeat_Tcp.Value = 5
        '-------------------------------------------------------
        NumUpDwn_NetworkDly_Tcp.Maximum = 900000
        ' Network delay may be 0, defaults to 500, and SaveTcpSettings applies the same limits.
        NumUpDwn_NetworkDly_Tcp.Minimum = 0
        If (NumUpDwn_NetworkDly_Tcp.Value > 900000) Or (NumUpDwn_NetworkDly_Tcp.Value < 0) Then NumUpDwn_NetworkDly_Tcp.Value = 500
    End Sub
    ''' <summary>
    ''' Ranges are applied only while disconnected, unlike the other two init routines, so a USB
    ''' group initialised during a live link keeps its previous limits.
    ''' </summary>
    Private Sub InitUsbFrmVars()
        If ConnectStatus = False Then
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            RdBtn_Serial.Enabled = True
            RdBtn_Network.Enabled = True
            NumUpDwn_DevID_Usb.Maximum = 247
            NumUpDwn_DevID_Usb.Minimum = 0
            If (NumUpDwn_DevID_Usb.Value > 247) Or (NumUpDwn_DevID_Usb.Value < 0) Then NumUpDwn_DevID_Usb.Value = 1
            '-------------------------------------------------------
            NumUpDwn_ScnInterval_Usb.Maximum = 100000
            NumUpDwn_ScnInterval_Usb.Minimum = 1000
            If (NumUpDwn_ScnInterval_Usb.Value > 100000) Or (NumUpDwn_ScnInterval_Usb.Value < 1000) Then NumUpDwn_ScnInterval_Usb.Value = 1500
            '-------------------------------------------------------
            NumUpDwn_TimeOut_Usb.Maximum = 10000
            NumUpDwn_TimeOut_Usb.Minimum = 1000
            ' USB timeout allows 1000 to 10000 with default 1000, a tenth of the serial maximum;
            ' SaveUsbSettings repeats these limits.
            If (NumUpDwn_TimeOut_Usb.Value > 10000) Or (NumUpDwn_TimeOut_Usb.Value < 1000) Then NumUpDwn_TimeOut_Usb.Value = 1000
            '----------------------------------------------------
            NumUpDwn_Repeat_Usb.Maximum = 255
            NumUpDwn_Repeat_Usb.Minimum = 1
            If (NumUpDwn_Repeat_Usb.Value > 255) Or (NumUpDwn_Repeat_Usb.Value < 1) Then NumUpDwn_Repeat_Usb.Value = 5
            '----------------------------------------------------
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on uncheck as well as on check. Only the checked branch updates the
    ''' selectors and reinitialises the serial group, while SetSelectEnable and the Scada-cancel
    ''' reset run either way with the current ConnectionSelection.
    ''' </summary>
    Private Sub RdBtn_Serial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Serial.CheckedChanged
        If RdBtn_Serial.Checked = True Then
            MainFrm_D500.ConnectType = 0
            ' Stores code 0. The Scada handler stores 3 while setting ConnectType 1, so
            ' ConType_UsrSet follows ConnectionSelection rather than ConnectType.
            My.Settings.ConType_UsrSet = 0
            ConnectionSelection = 0
            InitSrlFrmVars()
            GrpBx_Serail.Enabled = True
        End If
        SetSelectEnable()
        '------------------------------------------------------------------
        ScadaCancel_CheckState(True, False)
        '------------------------------------------------------------------
        If System.IO.Ports.SerialPort.GetPortNames.Length > 0 Then
            '------------------------------------------------------------------
            Btn_Connect.Enabled = True
            '------------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' Only switches the selectors and the visible group; the TCP/IP spinners are initialised by
    ''' InitFrmVars at load, not here.
    ''' </summary>
    Private Sub RdBtn_Network_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Network.CheckedChanged
        If RdBtn_Network.Checked = True Then
            MainFrm_D500.ConnectType = 1
            My.Settings.ConType_UsrSet = 1
            ConnectionSelection = 1
        End If
        SetSelectEnable()
        '------------------------------------------------------------------
        ScadaCancel_CheckState(True, False)
        '------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' As with TCP/IP, this only selects the group; InitUsbFrmVars is not called from this handler.
    ''' </summary>
    Private Sub RdBtn_Usb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Usb.CheckedChanged
        If RdBtn_Usb.Checked = True Then
            MainFrm_D500.ConnectType = 2
            My.Settings.ConType_UsrSet = 2
            ConnectionSelection = 2
        End If
        SetSelectEnable()
        '------------------------------------------------------------------
        ScadaCancel_CheckState(True, False)
        '------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' FirstTimeDataReady is raised before any link attempt. Dispatch uses the
    ''' ConnectionDataPack.ConnectionType codes, so Scada (2) goes through TcpIpConnect, where
    ''' ConnectionSelection 3 sends it to the local machine.
    ''' </summary>
    Private Sub Btn_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Connect.Click
        MainFrm_D500.FirstTimeDataReady = True
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case 4  'Serial Port Communication Type
                SerPortConnect()
            Case 1  'Network Connection Type
                TcpIpConnect()
            Case 3  'Usb Connection Type
                UsbConnect()
            Case 2  'Scada Connection Type
                TcpIpConnect()
        End Select
        '-------------------------------------------------------------------
        If Me.ChckBox_ScadaCancel.Checked = True Then
            ' The flag is the inverse of the box: checked gives bool_ScadaDataCancel False,
            ' unchecked gives True. This runs after the connect attempt whether or not it
            ' succeeded.
            MainFrm_D500.bool_ScadaDataCancel = False
        Else
            MainFrm_D500.bool_ScadaDataCancel = True
        End If
        '-------------------------------------------------------------------
        MainFrm_D500.ScanModeActive = False
        '-------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' MainFrm_D500.PollingTimer is stopped before the link is closed, and only if it is running.
    ''' </summary>
    Private Sub Btn_Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Disconnect.Click
        If MainFrm_D500.PollingTimer.Enabled = True Then
            MainFrm_D500.PollingTimer.Stop()
            MainFrm_D500.PollingTimer.Enabled = False
        End If
        ' Dispatches on MainFrm_D500.ConnectType. Scada shares ConnectType 1, so it also closes through
        ' TcpIpClosing.
        Select Case MainFrm_D500.ConnectType
            Case 0  'Serial Port Communication Type
                SerPortClosing()
            Case 1  'Network Connection Type
                TcpIpClosing()
            Case 2  'Usb Connection Type
                UsbClosing()
            Case 3  'TCP/IP od Scada
                TcpIpClosing()
        End Select
        '-------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Shows an OK/Cancel warning when MainFrm_D500.DeviceType is 2 and DevTypInfo(2) is below 22.
    ''' Cancel returns False, and the connect then goes on as for a device it does not know.
    ''' </summary>
    Public Function VersionControl() As Boolean

        ' Defaults to True, so every device type other than 2, and type 2 with DevTypInfo(2) of 22
        ' or more, passes without a prompt. Example: 21 prompts, 22 does not.
        VersionControl = True

        If MainFrm_D500.DeviceType = 2 Then
            If DevTypInfo(2) < 22 Then
                If MsgBox("Device firmware version is not compatible Rainbow Plus version. If you are continue some parameters won't mismatch !", MsgBoxStyle.OkCancel, MsgBxPrgTitleStr) = MsgBoxResult.Cancel Then
                    VersionControl = False
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Opens MBSerPort with 8 data bits and one stop bit plus the chosen port, baud, parity, DTR
    ''' and RTS. On success it records and saves these on MainFrm_D500; on failure it saves port
    ''' empty, 9600 and parity 0. In both cases it then reads the serial spinners into the MB*
    ''' globals and, only if the port opened, identifies the device.
    ''' </summary>
    Public Sub SerPortConnect()
        Dim word As Double
        FastRqstRspns = False
        Try
            With MBSerPort
                ' Port name and baud come straight from the combo items; with an empty port list
                ' SelectedItem is Nothing and the PortName setter throws into the Catch below.
                .PortName = CmbBx_ComPort.SelectedItem
                .BaudRate = CmbBx_Baud.SelectedItem
                ' Parity is taken from the list position, so the parity items must be in Parity
                ' enum order: None, Odd, Even, Mark, Space. A SelectedIndex of -1 makes the setter
                ' throw.
                .Parity = CmbBx_Parity.SelectedIndex
                .DataBits = 8
                .StopBits = 1
                ' A threshold of 1 makes SerialPort raise DataReceived as soon as any byte
                ' arrives.
                .ReceivedBytesThreshold = 1
                If ChckBx_DTR.Checked = True Then .DtrEnable = True Else .DtrEnable = False
                If ChckBx_RTS.Checked = True Then .RtsEnable = True Else .RtsEnable = False

                ' Any failure from Open or the setters above goes to the Catch, which leaves
                ' ConnectStatus False, so the device probe below is skipped.
                .Open()
            End With
            '------------------------------------------------
            MainFrm_D500.PortName = MBSerPort.PortName
            MainFrm_D500.BaudSet = MBSerPort.BaudRate
            MainFrm_D500.ParitySet = MBSerPort.Parity
            SaveSerStringSettings()
            '------------------------------------------------
            word = (1000 * (MBSerPort.DataBits + MBSerPort.StopBits + If(MBSerPort.Parity = System.IO.Ports.Parity.None, 0, 1) + 1)) / MBSerPort.BaudRate


            ' Time of one character in milliseconds: 1000 × (data bits + stop bits + one bit for any parity
            ' + 1 start bit) / baud. With 8 data bits, one stop bit and parity None (0) at 9600
            ' baud: 1000 × 10 / 9600 ≈ 1.04 ms.
            OneByteTime = word
            ' From here the other link radios, the Scada-cancel box and the serial group stay
            ' locked until SerPortClosing re-enables them.
            ConnectStatus = True
            Btn_Connect.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Network.Enabled = False
            RdBtn_Usb.Enabled = False
            RdBtn_Scada.Enabled = False
            ChckBox_ScadaCancel.Enabled = False
            GrpBx_Serail.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            ClrMainFrmBtn()
            ' Saving the reset values means the next InitSrlFrmVars finds no saved port and
            ' selects the first one.
            MBVariable.ConnectStatus = False
            MainFrm_D500.PortName = ""
            MainFrm_D500.BaudSet = 9600
            MainFrm_D500.ParitySet = 0
            SaveSerStringSettings()
            GrpBx_Serail.Enabled = True
        End Try
        ' ConStr reports from MBSerPort.IsOpen, so the label reflects whether the port actually
        ' opened.
        TlStrpStsLbl_ConStatus.Text = ConStr()
        ' These run on success and failure alike. Serial is the only route that takes MBTimeOutVar
        ' from a spinner; TCP/IP and USB use fixed values.
        MBSlvAddrVar = NumUpDwn_DevID_Ser.Value
        MBPollTimeVar = NumUpDwn_ScnInterval_Ser.Value
        MBTimeOutVar = NumUpDwn_TimeOut_Ser.Value
        MBRqstRptVar = NumUpDwn_Repeat_Ser.Value
        '------------------------------------------------
        If ConnectStatus = True Then
            Dim DeviceSt As String
            ' FindDevice queries over the port just opened; its text is appended to the status
            ' label after five spaces.
            DeviceSt = MainFrm_D500.FindDevice()
            TlStrpStsLbl_ConStatus.Text = TlStrpStsLbl_ConStatus.Text & Space(5) & DeviceSt

            ' InStr returns a 1-based position or 0, and Or combines the positions bitwise, so any
            ' match gives a nonzero, true value. Example: "Found D500" gives 0 Or 7 Or 0 Or 0 = 7.
            ' AndAlso calls VersionControl only after a match.
            If (InStr(DeviceSt, "D300") Or InStr(DeviceSt, "D500") Or InStr(DeviceSt, "D700") Or InStr(DeviceSt, "D509")) AndAlso VersionControl() Then
                '--------------------------
                MainFrm_D500.ChckBx_Cnfg_Rs485Enb.Enabled = False
                MainFrm_D500.CmbBx_Cnfg_Rs485_Baud.Enabled = False
                MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                MainFrm_D500.BtMdTlStrpMnItm.Enabled = False
                ' Over serial the main form's RS485 and address settings are locked, while its
                ' Ethernet settings stay editable.
                MainFrm_D500.ChckBx_Cnfg_EthrntEnb.Enabled = True
                '-------------------------
                SetMainFrmBtn()
                '-------------------------
                MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                ' CnctTypImg index 0 marks a serial link; TCP/IP uses index 1 and USB index 2.
                MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1 - 1)
                ' Closing raises ConFrm_FormClosing, which saves all settings and copies the
                ' serial spinners into the MB* globals again.
                Me.Close()
            Else
                ' Unrecognised device or a cancelled version prompt: the port stays open and the
                ' form stays up with Disconnect enabled, but the main form's device buttons are
                ' cleared.
                ClrMainFrmBtn()
                '-------------------------
                MainFrm_D500.ChckBx_Cnfg_Rs485Enb.Enabled = True
                MainFrm_D500.CmbBx_Cnfg_Rs485_Baud.Enabled = True
                MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                '-------------------------
                MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Shared by the TCP/IP and Scada choices. ConnectionSelection 3 connects to the local machine
    ''' on port 502 and polls at the Scada scan time; any other value uses the typed address and
    ''' port. Timeout 1000 and 10 repeats are fixed here, not read from the spinners.
    ''' </summary>
    Public Sub TcpIpConnect()
        Dim MsgBxSt As String = Nothing
        FastRqstRspns = False
        MBSlvAddrVar = NumUpDwn_DevID_Tcp.Value      ' Modbus Devvice ID
        MBTimeOutVar = 1000
        MBRqstRptVar = 10
        If ConnectionSelection = 3 Then
            ' isOverScada is set before the attempt, so it stays set even if the connection then
            ' fails.
            MainFrm_D500.isOverScada = True
            '------------------------------------------------
            MBTcpAddrStr = "127.0.0.1"
            MBPollTimeVar = Nm_ScadaScan.Value
            MBTcpPortNo = 502
            '------------------------------------------------
        Else
            MainFrm_D500.isOverScada = False
            '------------------------------------------------
            MBTcpAddrStr = TxtBx_ConMngr_MbIpAdr.Text
            MBPollTimeVar = NumUpDwn_ScnInterval_Tcp.Value
            MBTcpPortNo = NumUpDwn_MBPort.Value
        End If

        '------------------------------------------------
        ' MbAsyncTcpConnect returns Nothing on success and error text otherwise. The branch below
        ' depends on that.
        MsgBxSt = MbAsyncTcpConnect(MBTcpAddrStr, MBTcpPortNo)
        '------------------------------------------------
        If MsgBxSt Is Nothing Then
            ' The other link radios, the Scada-cancel box and the network group stay locked until
            ' TcpIpClosing.
            TlStrpStsLbl_ConStatus.Text = "Network connection detected"
            ConnectStatus = True
            Btn_Connect.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Usb.Enabled = False
            RdBtn_Serial.Enabled = False
            RdBtn_Scada.Enabled = False
            ChckBox_ScadaCancel.Enabled = False
            GrpBx_Network.Enabled = False
            If ConnectStatus = True Then
                ' TCPPackageTimingList is emptied before FindDevice sends the first request of
                ' this connection.
                MBVariable.TCPPackageTimingList.Clear()
                Dim DeviceSt As String
                DeviceSt = MainFrm_D500.FindDevice()
                TlStrpStsLbl_ConStatus.Text = TlStrpStsLbl_ConStatus.Text & Space(5) & DeviceSt

                ' Same match rule as SerPortConnect. On success the main form's TCP/IP
                ' configuration is locked, the opposite of the serial case, where Ethernet
                ' settings stay editable.
                If (InStr(DeviceSt, "D300") Or InStr(DeviceSt, "D500") Or InStr(DeviceSt, "D700") Or InStr(DeviceSt, "D509")) AndAlso VersionControl() Then
                    '--------------------------
                    SetMainFrmBtn()
                    '------------------------------------------------
                    MainFrm_D500.BtMdTlStrpMnItm.Enabled = False
                    MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                    MainFrm_D500.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                    MainFrm_D500.ChckBx_Cnfg_EthrntEnb.Enabled = False
                    '------------------------------------------------
                    MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                    MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                    '------------------------------------------------
                    MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2 - 1)
                    '------------------------------------------------
                    Me.Close()
                Else
                    ' Unrecognised device: the TCP link stays open with Disconnect enabled, and
                    ' the form stays open.
                    Me.ClrMainFrmBtn()
                    MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
                End If
            Else
                Me.ClrMainFrmBtn()
                MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ' MsgBxSt holds the error text MbAsyncTcpConnect returned; everything is unlocked for
            ' another try.
            MsgBox(MsgBxSt, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr & " Tcp Connection")
            '--------------------------
            TlStrpStsLbl_ConStatus.Text = "Network connection not detected"
            '--------------------------
            MBVariable.ConnectStatus = False
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            ClrMainFrmBtn()
            GrpBx_Network.Enabled = True
            MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Uses fixed values: timeout 10000, 5 repeats and MBUsbPcktDly 10000; only slave address and
    ''' poll time come from the USB spinners. FindTheHid decides whether a device is present. Only
    ''' on acceptance are BtMdTlStrpMnItm and the main form's Ethernet settings enabled.
    ''' </summary>
    Public Sub UsbConnect()
        Dim IsItSetFirmVer As Boolean = False
        FastRqstRspns = False
        MBSlvAddrVar = NumUpDwn_DevID_Usb.Value
        MBPollTimeVar = NumUpDwn_ScnInterval_Usb.Value
        MBTimeOutVar = 10000
        MBRqstRptVar = 5
        MBUsbPcktDly = 10000
        If FindTheHid() Then
            TlStrpStsLbl_ConStatus.Text = "Usb connection detected"
            ConnectStatus = True
            Btn_Connect.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Network.Enabled = False
            RdBtn_Serial.Enabled = False
            RdBtn_Scada.Enabled = False
            ChckBox_ScadaCancel.Enabled = False
            If ConnectStatus = True Then
                Dim DeviceSt As String
                DeviceSt = MainFrm_D500.FindDevice()
                TlStrpStsLbl_ConStatus.Text = TlStrpStsLbl_ConStatus.Text & Space(5) & DeviceSt

                ' USB also accepts D545, which the serial and TCP/IP routines do not.
                If (InStr(DeviceSt, "D300") Or InStr(DeviceSt, "D500") Or InStr(DeviceSt, "D700") Or InStr(DeviceSt, "D509") Or InStr(DeviceSt, "D545")) AndAlso VersionControl() Then
                    ' IsItSetFirmVer records acceptance, so the form closes only after GrpBx_Usb
                    ' has been disabled below.
                    IsItSetFirmVer = True
                    '--------------------------
                    SetMainFrmBtn()
                    '-----------------------------
                    MainFrm_D500.BtMdTlStrpMnItm.Enabled = True
                    MainFrm_D500.ChckBx_Cnfg_EthrntEnb.Enabled = True
                    '-----------------------------
                    MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                    MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                    MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(3 - 1)
                Else
                    Me.ClrMainFrmBtn()
                    MainFrm_D500.BtMdTlStrpMnItm.Enabled = False
                    MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
                End If
            End If
            ' The USB group is locked even when the device was not recognised, because the link
            ' still counts as open with Disconnect enabled.
            GrpBx_Usb.Enabled = False
            If IsItSetFirmVer = True Then Me.Close()
        Else
            ' No HID found: ConnectStatus stays False and the controls are unlocked for another
            ' try.
            TlStrpStsLbl_ConStatus.Text = "Usb connection not detected"
            MBVariable.ConnectStatus = False
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            ClrMainFrmBtn()
            MainFrm_D500.BtMdTlStrpMnItm.Enabled = False
            GrpBx_Usb.Enabled = True
            MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Persists what MainFrm_D500 holds, so callers must update MainFrm_D500 first.
    ''' </summary>
    Private Sub SaveSerStringSettings()
        My.Settings.PortName_UsrSet = MainFrm_D500.PortName
        '------------------------------------------------------------------
        My.Settings.BaudRt_UsrSet = MainFrm_D500.BaudSet
        '------------------------------------------------------------------
        My.Settings.Parity_UsrSet = MainFrm_D500.ParitySet
        '------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Each value is reset to its default if out of range and then written; the ranges and defaults
    ''' match InitSrlFrmVars.
    ''' </summary>
    Private Sub SaveSerSettings()
        '-------------------------------------------------------
        If (NumUpDwn_DevID_Ser.Value > 247) Or (NumUpDwn_DevID_Ser.Value < 0) Then NumUpDwn_DevID_Ser.Value = 1
        My.Settings.DevAddr_Ser_UsrSet = NumUpDwn_DevID_Ser.Value
        '-------------------------------------------------------
        If (NumUpDwn_ScnInterval_Ser.Value > 100000) Or (NumUpDwn_ScnInterval_Ser.Value < 1000) Then NumUpDwn_ScnInterval_Ser.Value = 1500
        My.Settings.ScanInterval_Ser_UsrSet = NumUpDwn_ScnInterval_Ser.Value
        '-------------------------------------------------------
        If (NumUpDwn_TimeOut_Ser.Value > 100000) Or (NumUpDwn_TimeOut_Ser.Value < 1000) Then NumUpDwn_TimeOut_Ser.Value = 1000
        My.Settings.TimeOut_Ser_UsrSet = NumUpDwn_TimeOut_Ser.Value
        '-------------------------------------------------------
        If (NumUpDwn_Repeat_Ser.Value > 255) Or (NumUpDwn_Repeat_Ser.Value < 1) Then NumUpDwn_Repeat_Ser.Value = 5
        My.Settings.NumOfRpt_Ser_UsrSet = NumUpDwn_Repeat_Ser.Value
        '--------------------------------------------------------

    End Sub
    ''' <summary>
    ''' Repeat count and network delay are checked before any of their writes. The saved port is
    ''' MBTcpPortNo, the value the last TcpIpConnect or Scada_Connect assigned, for example 502
    ''' after a Scada route.
    ''' </summary>
    Private Sub SaveTcpSettings()
        '-------------------------------------------------------
        If (NumUpDwn_DevID_Tcp.Value > 247) Or (NumUpDwn_DevID_Tcp.Value < 0) Then NumUpDwn_DevID_Tcp.Value = 1
        My.Settings.DevAddr_Tcp_UsrSet = NumUpDwn_DevID_Tcp.Value
        '-------------------------------------------------------
        If (NumUpDwn_ScnInterval_Tcp.Value > 900000) Or (NumUpDwn_ScnInterval_Tcp.Value < 100) Then NumUpDwn_ScnInterval_Tcp.Value = 3000
        My.Settings.ScanInterval_Tcp_UsrSet = NumUpDwn_ScnInterval_Tcp.Value
        '-------------------------------------------------------
        If (NumUpDwn_TimeOut_Tcp.Value > 900000) Or (NumUpDwn_TimeOut_Tcp.Value < 100) Then NumUpDwn_TimeOut_Tcp.Value = 3000
        My.Settings.TimeOut_Tcp_UsrSet = NumUpDwn_TimeOut_Tcp.Value
        '-------------------------------------------------------
        If (NumUpDwn_Repeat_Tcp.Value > 255) Or (NumUpDwn_Repeat_Tcp.Value < 1) Then NumUpDwn_Repeat_Tcp.Value = 5
        '-------------------------------------------------------
        If (NumUpDwn_NetworkDly_Tcp.Value > 900000) Or (NumUpDwn_NetworkDly_Tcp.Value < 0) Then NumUpDwn_NetworkDly_Tcp.Value = 500
        '-------------------------------------------------------
        My.Settings.NumOfRpt_Tcp_UsrSet = NumUpDwn_Repeat_Tcp.Value
        My.Settings.MbIpAddr_UsrSet = TxtBx_ConMngr_MbIpAdr.Text
        My.Settings.MbIpPort_UsrSet = MBTcpPortNo
        My.Settings.MbIpNtwrkDly_UsrSet = NumUpDwn_NetworkDly_Tcp.Value
    End Sub
    ''' <summary>
    ''' Packet delay runs 0 to 100 with default 25; the other limits match InitUsbFrmVars.
    ''' </summary>
    Private Sub SaveUsbSettings()
        '-------------------------------------------------------
        If (NumUpDwn_DevID_Usb.Value > 247) Or (NumUpDwn_DevID_Usb.Value < 0) Then NumUpDwn_DevID_Usb.Value = 1
        My.Settings.DevAddr_Usb_UsrSet = NumUpDwn_DevID_Usb.Value
        '-------------------------------------------------------
        If (NumUpDwn_ScnInterval_Usb.Value > 100000) Or (NumUpDwn_ScnInterval_Usb.Value < 1000) Then NumUpDwn_ScnInterval_Usb.Value = 1500
        My.Settings.ScanInterval_Usb_UsrSet = NumUpDwn_ScnInterval_Usb.Value
        '-------------------------------------------------------
        If (NumUpDwn_TimeOut_Usb.Value > 10000) Or (NumUpDwn_TimeOut_Usb.Value < 1000) Then NumUpDwn_TimeOut_Usb.Value = 1000
        My.Settings.TimeOut_Usb_UsrSet = NumUpDwn_TimeOut_Usb.Value
        '-------------------------------------------------------
        If (NumUpDwn_Repeat_Usb.Value > 255) Or (NumUpDwn_Repeat_Usb.Value < 1) Then NumUpDwn_Repeat_Usb.Value = 5
        My.Settings.NumOfRpt_Usb_UsrSet = NumUpDwn_Repeat_Usb.Value
        '-------------------------------------------------------
        If (NumUpDwn_PcktDly_Usb.Value > 100) Or (NumUpDwn_PcktDly_Usb.Value < 0) Then NumUpDwn_PcktDly_Usb.Value = 25
        My.Settings.MBUsbPcktDly_UsrSet = NumUpDwn_PcktDly_Usb.Value
    End Sub
    '------------------------------------------------
    Public Sub SerPortClosing()

        ' A failed Close is shown and written to the status label, but the rest still runs, so the
        ' form returns to the disconnected state either way.
        Dim PortStringArr() As String
        Dim i As Integer
        Try
            FastRqstRspns = False
            MBSerPort.Close()
            TlStrpStsLbl_ConStatus.Text = "No Connection !"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            TlStrpStsLbl_ConStatus.Text = ex.Message
        End Try
        ' Repopulates and reselects the serial combos the same way InitSrlFrmVars does, so the
        ' list shows the ports present at disconnect time.
        CmbBx_ComPort.DataSource = System.IO.Ports.SerialPort.GetPortNames
        PortStringArr = IO.Ports.SerialPort.GetPortNames
        Try
            If PortStringArr.Length > 0 Then
                For i = 0 To PortStringArr.Length - 1
                    If (InStr(PortStringArr(i), MainFrm_D500.PortName) <> 0) And (MainFrm_D500.PortName <> "") Then
                        CmbBx_ComPort.SelectedItem = MainFrm_D500.PortName
                        Exit For
                    Else
                        CmbBx_ComPort.SelectedIndex = 0
                    End If
                Next
            End If
            CmbBx_Baud.SelectedItem = MainFrm_D500.BaudSet.ToString()
            CmbBx_Parity.SelectedIndex = MainFrm_D500.ParitySet
        Catch ex As Exception

        End Try
        '---------------------------------------
        Btn_Connect.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Network.Enabled = True
        RdBtn_Usb.Enabled = True
        RdBtn_Scada.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        MBVariable.ConnectStatus = False
        GrpBx_Serail.Enabled = True
        '------------------------------------------------
        MainFrm_D500.ChckBx_Cnfg_Rs485Enb.Enabled = True
        ' Restores the main form's RS485 and address controls that SerPortConnect locked.
        MainFrm_D500.CmbBx_Cnfg_Rs485_Baud.Enabled = True
        MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = True
        '------------------------------------------------
        ClrMainFrmBtn()
        '------------------------------------------------
        MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub
    '------------------------------------------------
    Public Sub TcpIpClosing()

        ' Serves TCP/IP and Scada over TCP alike, and undoes every main-form lock TcpIpConnect
        ' applied.
        FastRqstRspns = False
        MBVariable.MbAsyncTcpDisConnect()
        MBVariable.ConnectStatus = False

        Btn_Connect.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Usb.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Scada.Enabled = True : ChckBox_ScadaCancel.Enabled = True
        GrpBx_Network.Enabled = True
        '------------------------------------------------
        ClrMainFrmBtn()
        '------------------------------------------------
        TlStrpStsLbl_ConStatus.Text = "No Connection !"
        '------------------------------------------------
        MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = True
        MainFrm_D500.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = True
        MainFrm_D500.ChckBx_Cnfg_EthrntEnb.Enabled = True
        MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
        MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
        '------------------------------------------------
        MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub
    '------------------------------------------------
    Public Sub UsbClosing()
        ' Unlike the serial and TCP/IP closers, no port or socket call is made here; only
        ' ConnectStatus and, below, myDeviceDetected are cleared along with the UI.
        FastRqstRspns = False
        MBVariable.ConnectStatus = False

        Btn_Connect.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Network.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Scada.Enabled = True
        ChckBox_ScadaCancel.Enabled = True
        '------------------------------------------------
        ClrMainFrmBtn()
        '------------------------------------------------
        myDeviceDetected = False
        GrpBx_Usb.Enabled = True
        '------------------------------------------------
        TlStrpStsLbl_ConStatus.Text = "No Connection !"
        '------------------------------------------------
        MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
        MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
        '------------------------------------------------
        MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub
    '------------------------------------------------
    Private Function ConStr() As String
        ' The open-port case is checked first, so it wins even when the system lists no ports.
        ' Open-port text is port, baud, data bits, stop bits and parity name, joined by commas and
        ' followed by three spaces.
        Dim _ComStr As String = ""
        Dim portnamecount As Integer

        portnamecount = System.IO.Ports.SerialPort.GetPortNames.Length

        If MBSerPort.IsOpen = True Then
            With MBSerPort
                _ComStr = .PortName & ","
                _ComStr = _ComStr & .BaudRate & ","
                _ComStr = _ComStr & .DataBits & ","
                _ComStr = _ComStr & .StopBits & ","
                _ComStr = _ComStr & .Parity.ToString & "   "
            End With
        ElseIf portnamecount = 0 Then
            _ComStr = "Not Found Serial Port !"
        Else
            _ComStr = "No Connection !"
        End If
        Return _ComStr
    End Function
    ''' <summary>
    ''' Enables reading, event reading and counter-reset controls on MainFrm_D500; callers add
    ''' link-specific enables afterwards. Btn_WrToDev is never disabled here; ClrMainFrmBtn does
    ''' that.
    ''' </summary>
    Public Sub SetMainFrmBtn()
        MainFrm_D500.Btn_RdFrmDev.Enabled = True
        MainFrm_D500.Btn_Scd_Evnt_Read.Enabled = True
        ' Write to device stays disabled for devices that MainFrm_D500 reports as not writeable.
        If MainFrm_D500.DeviceIsWriteable Then MainFrm_D500.Btn_WrToDev.Enabled = True
        '-------------------------------------------
        MainFrm_D500.SetClrCntrsRstBtn(True)
        '-------------------------------------------

    End Sub
    ''' <summary>
    ''' Reverses SetMainFrmBtn, also disables BtMdTlStrpMnItm and the keyboard group, clears
    ''' SimButEnb and resets all three status labels to PrgStsLedImg(0).
    ''' </summary>
    Public Sub ClrMainFrmBtn()
        MainFrm_D500.Btn_RdFrmDev.Enabled = False
        MainFrm_D500.Btn_Scd_Evnt_Read.Enabled = False
        MainFrm_D500.Btn_WrToDev.Enabled = False
        MainFrm_D500.BtMdTlStrpMnItm.Enabled = False
        '-------------------------------------------
        MainFrm_D500.SetClrCntrsRstBtn(False)
        '-------------------------------------------
        MainFrm_D500.GrpBx_Gnrl_KeyBrd.Enabled = False : SimButEnb = False
        '-------------------------------------------
        MainFrm_D500.TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        MainFrm_D500.TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        MainFrm_D500.TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub

    ''' <summary>
    ''' Only ConnectionSelection 3 and stored code 3 separate Scada from TCP/IP. Init, close-time
    ''' copying and disconnect all go by ConnectType 1.
    ''' </summary>
    Private Sub RdBtn_Scada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Scada.CheckedChanged
        If RdBtn_Scada.Checked = True Then
            MainFrm_D500.ConnectType = 1
            My.Settings.ConType_UsrSet = 3
            ConnectionSelection = 3
        End If
        ' Checks the Scada-cancel box, whose handler then hides the Scada scan controls; every
        ' other radio unchecks it.
        SetSelectEnable()
        '------------------------------------------------------------------
        ScadaCancel_CheckState(True, True)
        '------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Setting Checked raises ChckBox_ScadaCancel_CheckedChanged only when the value actually
    ''' changes, and that handler updates the scan controls' visibility.
    ''' </summary>
    Private Sub ScadaCancel_CheckState(ByVal State As Boolean, ByVal Val As Boolean)
        ChckBox_ScadaCancel.Enabled = State
        ChckBox_ScadaCancel.Checked = Val
        '------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Connects to the address in TextBox1 on port 502, using the TCP/IP scan interval and network
    ''' delay, timeout 10000 and 10 repeats. Success and failure handling mirror TcpIpConnect, with
    ''' the Scada spinners also locked; ScadaConnection_Close reverses those locks.
    ''' </summary>
    Private Sub Scada_Connect()

        FastRqstRspns = False
        Dim MsgBxSt As String = Nothing
        MBSlvAddrVar = NmUpDown_DevID_Scada.Value      ' Modbus Devvice ID
        MBPollTimeVar = NumUpDwn_ScnInterval_Tcp.Value
        MBTimeOutVar = 10000
        MBRqstRptVar = 10
        MBTcpAddrStr = TextBox1.Text
        MBTcpPortNo = 502
        MBTcpNtwrkDly = NumUpDwn_NetworkDly_Tcp.Value
        '------------------------------------------------
        MsgBxSt = MbAsyncTcpConnect(MBTcpAddrStr, MBTcpPortNo)
        '------------------------------------------------
        If MsgBxSt Is Nothing Then
            TlStrpStsLbl_ConStatus.Text = "Scada connection detected"
            ConnectStatus = True
            Btn_Connect.Enabled = False
            Btn_Disconnect.Enabled = True
            RdBtn_Usb.Enabled = False
            RdBtn_Serial.Enabled = False
            RdBtn_Network.Enabled = False
            GrpBx_Scada.Enabled = False
            NmUpDown_DevID_Scada.Enabled = False
            NumUpDwn_Repeat_Scada.Enabled = False
            NumUpDwn_TimeOut_Scada.Enabled = False
            If ConnectStatus = True Then
                Dim DeviceSt As String
                DeviceSt = MainFrm_D500.FindDevice()
                TlStrpStsLbl_ConStatus.Text = TlStrpStsLbl_ConStatus.Text & Space(5) & DeviceSt

                If (InStr(DeviceSt, "D300") Or InStr(DeviceSt, "D500") Or InStr(DeviceSt, "D700") Or InStr(DeviceSt, "D509")) AndAlso VersionControl() Then
                    '--------------------------
                    SetMainFrmBtn()
                    '------------------------------------------------
                    MainFrm_D500.BtMdTlStrpMnItm.Enabled = False
                    MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                    MainFrm_D500.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                    MainFrm_D500.ChckBx_Cnfg_EthrntEnb.Enabled = False
                    '------------------------------------------------
                    MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                    MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                    '------------------------------------------------
                    MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2 - 1)
                    '------------------------------------------------
                    Me.Close()
                Else
                    Me.ClrMainFrmBtn()
                    MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
                End If
            Else
                Me.ClrMainFrmBtn()
                MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            MsgBox(MsgBxSt, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr & " Scada Connection")
            '--------------------------
            TlStrpStsLbl_ConStatus.Text = "Scada connection not detected"
            '--------------------------
            MBVariable.ConnectStatus = False
            Btn_Connect.Enabled = True
            Btn_Disconnect.Enabled = False
            ClrMainFrmBtn()
            GrpBx_Scada.Enabled = True
            MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Re-enables everything Scada_Connect locked, including the Scada spinners, along with the
    ''' main form's TCP/IP configuration.
    ''' </summary>
    Private Sub ScadaConnection_Close()
        FastRqstRspns = False
        MBVariable.MbAsyncTcpDisConnect()
        MBVariable.ConnectStatus = False

        Btn_Connect.Enabled = True
        Btn_Disconnect.Enabled = False
        RdBtn_Usb.Enabled = True
        RdBtn_Serial.Enabled = True
        RdBtn_Network.Enabled = True
        '------------------------------------------------
        RdBtn_Scada.Enabled = True
        NmUpDown_DevID_Scada.Enabled = True
        NumUpDwn_Repeat_Scada.Enabled = True
        NumUpDwn_TimeOut_Scada.Enabled = True
        GrpBx_Scada.Enabled = True
        '------------------------------------------------
        ClrMainFrmBtn()
        '------------------------------------------------
        TlStrpStsLbl_ConStatus.Text = "No Connection !"
        '------------------------------------------------
        MainFrm_D500.NumUpDwn_Cnfg_ModBusAdr.Enabled = True
        MainFrm_D500.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = True
        MainFrm_D500.ChckBx_Cnfg_EthrntEnb.Enabled = True
        MainFrm_D500.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
        MainFrm_D500.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
        '------------------------------------------------
        MainFrm_D500.TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Called first by InitFrmVars on every load, whichever link is selected.
    ''' </summary>
    Private Sub InitScadaFromVariables()
        NumUpDwn_TimeOut_Scada.Value = My.Settings.Scada_TimeOut
        TextBox1.Text = My.Settings.Scada_Ip
    End Sub
    ''' <summary>
    ''' Writes the Scada IP, timeout, scan interval and cancel-box state on every close.
    ''' </summary>
    Private Sub SaveScadaSettings()
        My.Settings.Scada_Ip = TextBox1.Text
        My.Settings.Scada_TimeOut = NumUpDwn_TimeOut_Scada.Value
        My.Settings.Scada_Scan = Nm_ScadaScan.Value
        My.Settings.Cance_Scada = Me.ChckBox_ScadaCancel.Checked
    End Sub

    ''' <summary>
    ''' Checked hides the Scada scan spinner and its two labels; unchecked shows them again.
    ''' </summary>
    Private Sub ChckBox_ScadaCancel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBox_ScadaCancel.CheckedChanged
        If ChckBox_ScadaCancel.Checked = True Then
            Nm_ScadaScan.Visible = False
            Lbl_ScadaScan.Visible = False
            Lbl_ScadaScanUnit.Visible = False
        Else
            Nm_ScadaScan.Visible = True
            Lbl_ScadaScan.Visible = True
            Lbl_ScadaScanUnit.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Probes the device with one read set up by SetMBVars(10609, 3, 1) and run by
    ''' Glb_ReadHoldingRegister, using 2 repeats instead of the current count. Only a result of 1
    ''' counts as a reply. A first register equal to one of the four accepted codes is stored in
    ''' DevTypInfo(0) and returned; any other reply gives "Error", and an exception gives an empty
    ''' string.
    ''' </summary>
    Private Function FindDeviceType() As String
        Dim OldRprtNo As Byte
        Dim tmpStr As String
        Dim Resault As Byte
        Try
            tmpStr = ""
            ' OldRprtNo keeps the caller's repeat count, which is restored on both the early
            ' return and the fall-through path inside the Try.
            OldRprtNo = MBRqstRptVar
            MBRqstRptVar = 2
            SetMBVars(10609, 3, 1) 'Read Input
            Resault = Glb_ReadHoldingRegister()
            If Resault = 1 Then
                ' Only these four codes pass; any other first register value gives "Error".
                If (MBRdRegBuf(0) = &HD700) Or (MBRdRegBuf(0) = &HD500) Or (MBRdRegBuf(0) = &HD300) Or (MBRdRegBuf(0) = &HD509) Then
                    Try
                        DevTypInfo(0) = MBRdRegBuf(0)
                        ' X4 renders the code as four uppercase hex digits, so &HD700 becomes
                        ' "D700", the same form the connect routines look for with InStr.
                        tmpStr = MBRdRegBuf(0).ToString("X4")
                        If (MBRdRegBuf(0) = &HD700) Or (MBRdRegBuf(0) = &HD509) Or (MBRdRegBuf(0) = &HD500) Then
                            tmpStr = MBRdRegBuf(0).ToString("X4")
                        ElseIf MBRdRegBuf(0) = &HD411 Then
                            tmpStr = MBRdRegBuf(0).ToString("X4")
                        End If

                        MBRqstRptVar = OldRprtNo
                        Return tmpStr
                    Catch ex As Exception
                        tmpStr = "Error"
                    End Try

                Else
                    tmpStr = "Error"
                End If

            Else
                tmpStr = "Error"
            End If
            MBRqstRptVar = OldRprtNo
            FindDeviceType = tmpStr
        Catch ex As Exception
            If m_Visible Then MsgBox(" FindDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            FindDeviceType = ""
        End Try
    End Function

End Class
End Namespace
