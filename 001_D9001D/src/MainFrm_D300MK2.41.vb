' Reacts to a connection made over web SCADA, USB or serial port by recording the link type and
' settings on the form, then asking FindDevice for a product code and checking it against known
' model names. A matching code enables the main device buttons through SetMainFrmBtn and sets
' per-link configuration controls and the link-type icon. No match, or no live connection per
' MBVariable.ConnectStatus, disables them through ClrMainFrmBtn and clears the icon.
' Form_StopPollTimer halts the polling timer.
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Link code set by the connect routines: 5 for web SCADA, 2 for USB, 0 for serial.
    ''' </summary>
    Public ConnectType As Integer
    ''' <summary>
    ''' Serial settings copied from MBVariable.MBSerPort only by Remote_Serial_Connect; ParitySet
    ''' holds the Parity enum value as an integer.
    ''' </summary>
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    ''' <summary>
    ''' Read by SetMainFrmBtn, which turns the write button on only when this is true.
    ''' </summary>
    Public DeviceIsWriteable As Boolean

    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean

    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    Private Sub Remote_WebScada_Connect()
        Dim PID_Code As String
        Dim IsDevice As Boolean
        Dim bool_PrvsCnctStus As Boolean
        ' The form's link state is recorded only when the connection is already up; otherwise all
        ' device buttons are cleared.
        bool_PrvsCnctStus = MBVariable.ConnectStatus
        If bool_PrvsCnctStus = True Then
            Me.RequestPending = False
            Me.ConnectType = 5
            Me.FirstTimeDataReady = True
            Me.bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            PID_Code = FindDevice()
            ' InStr returns the 1-based match position, or 0 when there is no match. The positions
            ' are bitwise Or-ed and the result converted, so any nonzero result is True. For a
            ' code "D500 MK2", InStr for "D500" gives 1 and the others give 0, so 1 becomes True.
            IsDevice = InStr(PID_Code, "D300") Or InStr(PID_Code, "D500") Or _
                InStr(PID_Code, "D700") Or InStr(PID_Code, "D300 MK2") Or _
                InStr(PID_Code, "D200 MK2") Or InStr(PID_Code, "D500 Lite MK2") Or InStr(PID_Code, "D600") Or InStr(PID_Code, "D500 MK2")
            If IsDevice = True Then
                SetMainFrmBtn()
                ' Web SCADA links keep the boot-mode menu, Modbus address, Ethernet enable and
                ' Modbus TCP port locked.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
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
        Dim PID_Code As String
        Dim IsDevice As Boolean
        Dim bool_PrvsCnctStus As Boolean
        bool_PrvsCnctStus = MBVariable.ConnectStatus
        If bool_PrvsCnctStus = True Then
            Me.RequestPending = False
            Me.ConnectType = 2
            Me.FirstTimeDataReady = True
            Me.bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            PID_Code = FindDevice()
            ' The same model test as the web path, with the names listed exactly as written here,
            ' including "D509" and "D500Lite MK2".
            IsDevice = InStr(PID_Code, "D300") Or InStr(PID_Code, "D500") Or _
                    InStr(PID_Code, "D700") Or InStr(PID_Code, "D509") Or _
                InStr(PID_Code, "D300 MK2") Or InStr(PID_Code, "D200 MK2") Or _
                InStr(PID_Code, "D500Lite MK2") Or InStr(PID_Code, "D600") Or InStr(PID_Code, "D500 MK2")
            If IsDevice = True Then
                SetMainFrmBtn()
                ' USB opens the boot-mode menu, Modbus address and Ethernet enable, but keeps the
                ' TCP port locked.
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2)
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
        Dim PID_Code As String
        Dim IsDevice As Boolean
        Dim bool_PrvsCnctStus As Boolean

        ' Unlike the other links, the port settings and state flags are recorded before the
        ' connection check, so they update even when not connected.
        Me.PortName = MBVariable.MBSerPort.PortName
        Me.BaudSet = MBVariable.MBSerPort.BaudRate
        Me.ParitySet = CInt(MBVariable.MBSerPort.Parity)
        Me.RequestPending = False
        Me.ConnectType = 0
        Me.FirstTimeDataReady = True
        Me.bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        bool_PrvsCnctStus = MBVariable.ConnectStatus
        If bool_PrvsCnctStus = True Then
            PID_Code = FindDevice()
            IsDevice = InStr(PID_Code, "D300") Or InStr(PID_Code, "D500") Or _
                    InStr(PID_Code, "D700") Or InStr(PID_Code, "D509") Or _
                InStr(PID_Code, "D300 MK2") Or InStr(PID_Code, "D200 MK2") Or _
                InStr(PID_Code, "D500Lite MK2") Or InStr(PID_Code, "D600") Or InStr(PID_Code, "D500 MK2")
            If IsDevice = True Then
                ' On a recognised device the Modbus address and RS-485 settings are locked while
                ' Ethernet enable stays editable; an unrecognised device reopens the address and
                ' RS-485 fields.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True                                             'ENABLE READ FROM DEVICE
        Btn_Scd_Evnt_Read.Enabled = True                                        'ENABLE SCADA BUFFER READ
        ' A false flag leaves the write button unchanged, so after ClrMainFrmBtn it stays
        ' disabled.
        If DeviceIsWriteable = True Then Btn_WrToDev.Enabled = True             'ENABLE "WRITE TO DEVICE"
        SetClrCntrsRstBtn(True)                                                 'ENABLE CLEAR COUNTERS
    End Sub

    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False                                            'DISABLE READ FROM DEVICE
        Btn_Scd_Evnt_Read.Enabled = False                                       'DISABLE SCADA BUFFER READ
        Btn_WrToDev.Enabled = False                                             'DISABLE "WRITE TO DEVICE"
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)                                                'DISABLE CLEAR COUNTERS
        ' Besides the buttons, this clears the simulation flag and sets all three status LEDs to
        ' the first image.
        GrpBx_Gnrl_KeyBrd.Enabled = False 'DISABLE ADD/SUB
        MBVariable.SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
    End Sub

    Public Sub Form_StopPollTimer()
        ' The check makes repeated calls harmless once the timer is already off.
        If PollingTimer.Enabled = True Then                                     'IF TIMER IS ON
            PollingTimer.Stop()                                                 'STOP IT
            PollingTimer.Enabled = False                                        'DISABLES IT
        End If
    End Sub
End Class
End Namespace
