' Manages what the main form shows once a remote connection attempt ends, for TCP, SCADA, web
' SCADA, USB and serial links. Each connect routine checks ConnectStatus, resets the request and
' first-data flags, records a connection type code and copies the monitoring-cancel flag. It then
' asks FindDevice for an identifier and checks it against the supported model strings. A match
' enables the device buttons through SetMainFrmBtn and shows the link icon. No match, or no
' connection, resets the form through ClrMainFrmBtn. Form_StopPollTimer halts periodic polling.
Imports System.IO.Ports
Imports System.Threading
Imports System.Xml.XPath
Imports System.Windows.Forms.DataVisualization.Charting
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_Scd_Evnt_Read As System.Windows.Forms.Button
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Set by the connect routines: 0 serial, 1 TCP or SCADA, 2 USB, 5 web SCADA.
    ''' </summary>
    Public ConnectType As Integer
    ''' <summary>
    ''' Only Remote_Serial_Connect fills PortName, BaudSet and ParitySet, copying them from
    ''' MBSerPort. ParitySet holds the Parity enum as an integer.
    ''' </summary>
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    ''' <summary>
    ''' Read by SetMainFrmBtn to decide whether the write button may be enabled.
    ''' </summary>
    Public DeviceIsWriteable As Boolean
    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean
    ''' <summary>
    ''' The TCP and SCADA routines are identical, and both use type code 1 and link icon 1.
    ''' </summary>
    Private Sub Remote_TCP_Connect()

        Dim int_find_device_index As String

        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            int_find_device_index = FindDevice()

            ' InStr returns the 1-based match position, or 0 when the text is absent. The bitwise
            ' Or of these results is nonzero when any model matches, so "xD500" gives 0 Or 2 Or 0
            ' = 2, which counts as True.
            If (InStr(int_find_device_index, "D300") Or InStr(int_find_device_index, "D500") Or InStr(int_find_device_index, "D700")) Then
                SetMainFrmBtn()
                ' The boot-mode menu item and the Modbus address and TCP port spinners stay locked
                ' for a network device.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    Private Sub Remote_Scada_Connect()

        Dim int_find_device_index As String

        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            int_find_device_index = FindDevice()

            If (InStr(int_find_device_index, "D300") Or InStr(int_find_device_index, "D500") Or InStr(int_find_device_index, "D700")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the TCP routine, but records type code 5.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()

        Dim int_find_device_index As String

        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            int_find_device_index = FindDevice()

            If (InStr(int_find_device_index, "D300") Or InStr(int_find_device_index, "D500") Or InStr(int_find_device_index, "D700")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    ''' <summary>
    ''' USB also accepts D509 and is the only link that enables the boot-mode menu item. It uses
    ''' link icon 2.
    ''' </summary>
    Private Sub Remote_USB_Connect()

        Dim int_find_device_index As String

        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            int_find_device_index = FindDevice()

            If (InStr(int_find_device_index, "D300") Or InStr(int_find_device_index, "D500") Or InStr(int_find_device_index, "D700") _
                Or InStr(int_find_device_index, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False

                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The port settings, flags and cancel flag are captured before ConnectStatus is checked, so
    ''' they are updated even when the connection failed.
    ''' </summary>
    Private Sub Remote_Serial_Connect()

        Dim int_find_device_index As String

        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = CInt(MBSerPort.Parity)
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        If ConnectStatus = True Then
            int_find_device_index = FindDevice()
            If (InStr(int_find_device_index, "D300") Or InStr(int_find_device_index, "D500") Or InStr(int_find_device_index, "D700") _
                Or InStr(int_find_device_index, "D509")) Then
                ' Only the Modbus address spinner and boot-mode item are locked here. The TCP port
                ' spinner is left as it is.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' With an unrecognised device, the address is unlocked again, presumably so
                ' another Modbus address can be entered.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Enables read and event-read. The write button is only ever turned on here, never off, so a
    ''' device that is not writable keeps whatever state the button had before.
    ''' </summary>
    Private Sub SetMainFrmBtn()

        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
        End If
        SetClrCntrsRstBtn(True)

    End Sub

    ''' <summary>
    ''' Disables every device action, the keyboard group and simulation, and sets the three status
    ''' LEDs to image 0.
    ''' </summary>
    Private Sub ClrMainFrmBtn()

        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False

        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)
        GrpBx_Gnrl_KeyBrd.Enabled = False
        SimButEnb = False

        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub

    ''' <summary>
    ''' Stopping the timer and clearing Enabled have the same effect. The guard only skips the work
    ''' when polling is already off.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

End Class
End Namespace
