Imports System.Threading
Imports AxWMPLib
Imports System.Security.Cryptography
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    'Purpose:  When request was sent to device 
    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceIsWriteable As Boolean
    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean

    Private Sub Remote_WebScada_Connect()

        Dim DeviceName As String

        If MBVariable.ConnectStatus = True Then

            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            DeviceName = FindDevice()
            ' InStr gives 0 when the text is absent, so the Or of the positions is nonzero if any
            ' listed name appears anywhere in DeviceName. This list spells "D500
            ' Lite MK2" with a space.
            If (InStr(DeviceName, "D300",) Or InStr(DeviceName, "D500") Or InStr(DeviceName, "D700") Or InStr(DeviceName, "D509") Or InStr(DeviceName, "D300 MK2") Or InStr(DeviceName, "D200 MK2") Or InStr(DeviceName, "D500 Lite MK2") Or InStr(DeviceName, "GB500") Or InStr(DeviceName, "D600") Or InStr(DeviceName, "D500 MK2")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ' The web link shows image 1 while its ConnectType is 5, so the image index does
                ' not follow ConnectType.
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
    Private Sub Remote_USB_Connect()

        Dim DeviceName As String

        If MBVariable.ConnectStatus = True Then

            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            DeviceName = FindDevice()
            If (InStr(DeviceName, "D300",) Or InStr(DeviceName, "D500") Or InStr(DeviceName, "D700") Or InStr(DeviceName, "D509") Or InStr(DeviceName, "D300 MK2") Or InStr(DeviceName, "D200 MK2") Or InStr(DeviceName, "D500Lite MK2") Or InStr(DeviceName, "GB500") Or InStr(DeviceName, "D600") Or InStr(DeviceName, "D500 MK2")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True                 'Enable Set Modem parameter menu item
                ChckBx_Cnfg_EthrntEnb.Enabled = True          'Enable Set Ethernet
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
    Private Sub Remote_Serial_Connect()

        Dim DeviceName As String

        ' Unlike the USB and web paths, the port settings and state flags are copied before
        ' ConnectStatus is checked, so they are set even when the connect failed.
        PortName = MBVariable.MBSerPort.PortName
        BaudSet = MBVariable.MBSerPort.BaudRate
        ParitySet = MBVariable.MBSerPort.Parity

        ' A new connection starts with no request outstanding and with the first-data flag raised.
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

        If MBVariable.ConnectStatus = True Then

            DeviceName = FindDevice()
            ' GB500 is listed on its own, since "GB500" does not contain "D500".
            If (InStr(DeviceName, "D300",) Or InStr(DeviceName, "D500") Or InStr(DeviceName, "D700") Or InStr(DeviceName, "D509") Or InStr(DeviceName, "D300 MK2") Or InStr(DeviceName, "D200 MK2") Or InStr(DeviceName, "D500Lite MK2") Or InStr(DeviceName, "GB500") Or InStr(DeviceName, "D600") Or InStr(DeviceName, "D500 MK2")) Then
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False        'Disable Set ModBus Adress
                ChckBx_Cnfg_Rs485Enb.Enabled = False           'Disable Set RS485 Parameter Checkbox
                CmbBx_Cnfg_Rs485_Baud.Enabled = False          'Disable Set RS485 Parameter Baud combo
                ChckBx_Cnfg_EthrntEnb.Enabled = True           'Enable set Ethernet Parameter checkbox
                BtMdTlStrpMnItm.Enabled = False                'Disable Set Modem parameter menu item
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ' An unrecognised model on serial still gets the ModBus address and RS485 controls
                ' back. A failed connect leaves them as they were.
                ClrMainFrmBtn()
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True         'Enable Set ModBus Adress
                ChckBx_Cnfg_Rs485Enb.Enabled = True            'Enable Set RS485 Parameter Checkbox
                CmbBx_Cnfg_Rs485_Baud.Enabled = True           'Enable Set RS485 Parameter Baud combo
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub
    Private Sub SetMainFrmBtn()

        'Enables Read, Send, and Clear buttons

        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        ' This never turns the write button off. ClrMainFrmBtn is the only place shown that does.
        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
        End If
        SetClrCntrsRstBtn(True)

    End Sub
    ''' <summary>
    ''' Besides the buttons, this locks the keyboard group, clears SimButEnb and sets all three
    ''' status LEDs back to image 0.
    ''' </summary>
    Private Sub ClrMainFrmBtn()

        'Disables Read, Send, and Clear buttons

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
    ''' Calling this while the timer is already stopped does nothing.
    ''' </summary>
    Sub Form_StopPollTimer()

        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If

    End Sub
End Class


End Namespace
