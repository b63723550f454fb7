Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Public Variables"
    Public ConnectType As Integer 'Flag to check which is used to connect with device
    ' 0 is for serial Connection with device
    ' 1 is for Ethernet Connection with the Device
    ' 2 is for USB Connection with the Device
    ' 5 is for Web-Scada Communication

    Public PortName As String 'Variable to store Port Name of Connected Device
    ' Multiple USB devices name with different port 
    Public BaudSet As Integer 'Variable to store the Baud Rate setting of Connected Device
    Public ParitySet As Integer 'Variable to store the Parity setting of Connected Device

    Public DeviceIsWriteable As Boolean 'Flag to check whether the Device is a Write or Read only device

    'Add a virial flag/marker to check if this is the first data ready event
    'The value is refreshed in open up and when connection status changes
    Public FirstTimeDataReady As Boolean 'Flag is used to know whether the data received is from device first time or later
    Public bool_ScadaDataCancel As Boolean 'Flag to check Scada_Data request has to be continue or stop
    ' True means, Scada_Data packet requesting has to stop
#End Region 'Define Public Variables

#Region "Remote Scada Connect"
    'Summary:
    '       It is used to connect with Device using Ethernet communication
    Private Sub Remote_Scada_Connect()
        Dim PrdctNm As String 'Variable to store Device name as string

        ' When not connected, ConnectType, RequestPending and FirstTimeDataReady keep their
        ' previous values; only the controls are cleared.
        If ConnectStatus = True Then
            'RequestPending flag to false
            RequestPending = False

            ConnectType = 1                             'Ethernet Connection
            ' Set so the next data ready event is handled as the first one for this connection.
            FirstTimeDataReady = True                   'Reset the Flag which says First time data read status
            ' Taken from the stored connection data on every successful connect, so a changed
            ' CancelMonitoring setting applies from the next connect.
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring    'In .dat file cancel Monitoring kepps used to run Scada_Data request

            PrdctNm = FindDevice()          'Find connected Device

            'Check connected Device Supports this Ethernet Connection method or not
            If (InStr(PrdctNm, "D300") Or InStr(PrdctNm, "D500") Or InStr(PrdctNm, "D700") Or InStr(PrdctNm, "D509") Or InStr(PrdctNm, "D302") Or InStr(PrdctNm, "D502")) <> 0 Then
                'Check form properties which has to set based on Device Serial number
                Call SetMainFrmBtn()

                ' Ethernet locks the Modbus address, TCP port, Ethernet enable and both IP address
                ' groups, so they cannot be changed while connected this way.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                Call ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            Call ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    'Summary:
    '       It is used to connect with Auto Web-Scada Communication web-Services
    Private Sub Remote_WebScada_Connect()
        Dim PrdctNm As String 'Variable to store Device name as string

        If ConnectStatus = True Then
            'RequestPending flag to false
            RequestPending = False

            ConnectType = 5                             'Web-Scada Communication
            FirstTimeDataReady = True                   'Reset the Flag which says First time data read status
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring    'In .dat file cancel Monitoring kepps used to run Scada_Data request

            PrdctNm = FindDevice()          'Find connected Device

            'Check connected Device Supports this Web-Scada Connection method or not
            If (InStr(PrdctNm, "D300") Or InStr(PrdctNm, "D500") Or InStr(PrdctNm, "D700") Or InStr(PrdctNm, "D509")) <> 0 Then
                'Check form properties which has to set based on Device Serial number
                Call SetMainFrmBtn()

                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                Call ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            Call ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    'Summary:
    '       It is used to connect with Device using USB communication
    Private Sub Remote_USB_Connect()
        Dim PrdctNm As String 'Variable to store Device name as string

        If ConnectStatus = True Then
            'RequestPending flag to false
            RequestPending = False

            ConnectType = 2                             'USB Connection
            FirstTimeDataReady = True                   'Reset the Flag which says First time data read status
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring    'In .dat file cancel Monitoring kepps used to run Scada_Data request

            PrdctNm = FindDevice()          'Find connected Device

            'Check connected Device Supports this USB Connection method or not
            If (InStr(PrdctNm, "D300") Or InStr(PrdctNm, "D500") Or InStr(PrdctNm, "D700") Or InStr(PrdctNm, "D509") Or InStr(PrdctNm, "D502") Or InStr(PrdctNm, "D302")) <> 0 Then
                'Check form properties which has to set based on Device Serial number
                Call SetMainFrmBtn()

                ' USB is the only shown connection that turns this menu item on, and it leaves
                ' Ethernet enable and the device IP group editable.
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                Call ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            Call ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    'Summary:
    '       It is used to Connect Via Serial Port RS485(Addressable multi-drop)
    Private Sub Remote_Serial_Connect()

        ' Port settings are captured before ConnectStatus is checked, so they are stored even when
        ' the serial connection failed.
        PortName = MBSerPort.PortName               'Variable to store Port Name of Connected Device
        BaudSet = MBSerPort.BaudRate                'Variable to store the Baud Rate setting of Connected Device
        ParitySet = MBSerPort.Parity                'Variable to store the Parity setting of Connected Device

        'RequestPending flag to false
        RequestPending = False

        ' Unlike the other connect methods, ConnectType, RequestPending and the cancel flag are
        ' set whether or not the connection succeeded.
        ConnectType = 0                             'Serial Connection via RS422
        FirstTimeDataReady = True                   'Reset the Flag which says First time data read status

        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring  'In .dat file cancel Monitoring kepps used to run Scada_Data request

        If ConnectStatus = True Then
            Dim PrdctNm As String 'Variable to store Device name as string
            PrdctNm = FindDevice()          'Find connected Device

            'Check connected Device Supports this Serial Connection method or not
            If (InStr(PrdctNm, "D300") Or InStr(PrdctNm, "D500") Or InStr(PrdctNm, "D700") Or InStr(PrdctNm, "D509")) <> 0 Then
                ' On a supported serial model, the RS485 settings used by this link are locked
                ' while the Ethernet and IP address settings stay editable.
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False

                'Check form properties which has to set based on Device Serial number
                BtMdTlStrpMnItm.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                ' SetMainFrmBtn does not touch the controls set around it, so its position among
                ' them does not change the result.
                Call SetMainFrmBtn()
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                Call ClrMainFrmBtn()
                ' For an unsupported model, the RS485 settings are made editable again after
                ' ClrMainFrmBtn.
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            Call ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

#End Region 'Communication

#Region "Communication_Mode_Sets"
    'Summary:
    '       This function Enable main form toolstrip and buttons
    Private Sub SetMainFrmBtn()

        Btn_RdFrmDev.Enabled = True                                 'Connect and Read from device
        Btn_Scd_Evnt_Read.Enabled = True                            'Read Scada_Data packet from devices
        ' This line never disables the button. ClrMainFrmBtn is the only shown place that does.
        If DeviceIsWriteable = True Then Btn_WrToDev.Enabled = True 'Write to device
        Call SetClrCntrsRstBtn(True)                                'Call this funciton to Enable Counter Reset button

    End Sub

    'Summary:
    '       This function disable all Toolstrip and buttons in main form 
    Private Sub ClrMainFrmBtn()

        Btn_RdFrmDev.Enabled = False                    'Connect and Read from device
        Btn_Scd_Evnt_Read.Enabled = False               'Read Scada_Data packet from devices
        Btn_WrToDev.Enabled = False                     'Write to device
        BtMdTlStrpMnItm.Enabled = False                 'Back to Main screen menu item
        Call SetClrCntrsRstBtn(False)                   'Call this funciton to disable Counter Reset button
        GrpBx_Gnrl_KeyBrd.Enabled = False               'Disable GroupBx_Gnrl_KeyBrd
        SimButEnb = False                               'Flag to Disable keyboard simulation
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub
#End Region ' Communication_Mode_Sets

#Region "Form_StopPollTimer"
    ''' <summary>
    ''' Stops the polling timer. Calling it when the timer is already stopped does nothing.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then    'Check the Timer is Enabled as True
            PollingTimer.Stop()         'Stop the Polling timer
            ' For a Windows Forms Timer, Stop already sets Enabled to False, so this line repeats
            ' that state.
            PollingTimer.Enabled = False 'Disable the Polling Timer
        End If
    End Sub
#End Region ' Form_StopPollTimer

End Class
End Namespace
