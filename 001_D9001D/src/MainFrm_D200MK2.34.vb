Imports Microsoft.VisualBasic.ErrObject
Imports System.IO.Ports
Imports System.Net.Sockets
Imports ModBusTcpIPClient
Imports D9001D.Modbus
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "Public Variable"
    Public RequestPending As Boolean ' [09.10.2015]: temporary used to solve 40733 frame missing 1 byte
    Public ConnectType As Integer ' [29.02.2016]: connect type variable
    Public PortName As String ' [15.03.2016]: port name
    Public BaudSet As Integer ' [15.03.2016]: baud rate
    Public ParitySet As Integer ' [15.03.2016]: parity
    Public DeviceIsWriteable As Boolean
    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean
#End Region

    Friend WithEvents ChckBx_Cnfg_EthrntEnb As System.Windows.Forms.CheckBox
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

#Region "Open program & Connect function"
    ' [Add in V2.16] Remote Connect
    Public Sub Remote_Connect()
        ' Branching for open specific connection type code module
        ' [Add in V2.18]: Add SCADA and Serial connection type
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            ' Only types 1 to 4 are handled. Any other value runs no connect routine, so controls
            ' and flags keep their previous state before the monitoring and polling choice below.
            Case 1 ' Ethernet
                Remote_TCP_Connect()
            Case 3 ' USB
                Remote_USB_Connect()
            Case 2 ' SCADA
                Remote_Scada_Connect()
            Case 4 ' Serial
                Remote_Serial_Connect()
        End Select
        ' Polling Timer Enable control
        If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then ' If connected and select monitoring auto cancel
            ' This runs after the connect routine has called SetMainFrmBtn, so it overrides the
            ' read buttons that routine just enabled.
            If FirstTimeDataReady Then  ' [Add in V2.21]
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf MBVariable.ConnectStatus And Not MBVariable.ConnectionDataPack.CancelMonitoring Then  ' Every time connected start poll timer
            PollingTimer.Enabled = True
        End If
    End Sub

    ' [Add in V2.16] Remote Connect TCP function
    Private Sub Remote_TCP_Connect()
        If MBVariable.ConnectStatus Then
            ''' set default variables to defaults
            RequestPending = False '[09.10.2015]: Add temporary fix to solve 40733 frame missing 1 byte
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            ''' find instrument Type
            Dim str_DType As String = FindDevice()
            ' InStr returns 0 when the text is absent, so a nonzero position makes the Or true.
            ' Any model name that contains one of these texts, such as "D500" inside a longer
            ' name, enables the controls.
            If InStr(str_DType, "D300") Or InStr(str_DType, "D500") Or InStr(str_DType, "D700") Or _
                InStr(str_DType, "D302") Or InStr(str_DType, "D200 MK2") Or InStr(str_DType, "D500 Lite MK2") _
                Or InStr(str_DType, "D600") Or InStr(str_DType, "D500 MK2") Then
                '''''' SET INSTRUMENT DEPENDENT VARIABLES HERE ******************
                ' Find Device Type
                SetMainFrmBtn()
                ' SetMainFrmBtn does not touch these, so they are set here for this link. Over TCP
                ' the Modbus address, Ethernet enable and TCP port stay locked.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ' Index 1 of CnctTypImg is also shown for SCADA and web SCADA links.
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
        End If
    End Sub

    ' [Add in V2.18] Remote Connect SCADA
    Private Sub Remote_Scada_Connect()
        If MBVariable.ConnectStatus Then
            ''' set default variables to defaults
            RequestPending = False ' Add temporary fix to solve 40733 frame missing 1 byte
            ' ConnectType is 1 here as for TCP. It is 2 for USB, 0 for serial and 5 for web SCADA.
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            ''' find instrument Type
            Dim str_DType As String = FindDevice()
            If InStr(str_DType, "D300") Or InStr(str_DType, "D500") Or InStr(str_DType, "D700") Or _
                InStr(str_DType, "D302") Or InStr(str_DType, "D200 MK2") Or InStr(str_DType, "D500 Lite MK2") _
                Or InStr(str_DType, "D600") Or InStr(str_DType, "D500 MK2") Then
                '''''' SET INSTRUMENT DEPENDENT VARIABLES HERE ******************
                ' Find Device Type
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
        End If
    End Sub

    ' [Add in V2.29] Web Connect Scada
    Private Sub Remote_WebScada_Connect()
        If MBVariable.ConnectStatus Then
            ''' set default variables to defaults
            RequestPending = False ' Add temporary fix to solve 40733 frame missing 1 byte
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            ''' find instrument Type
            Dim str_DType As String = FindDevice()
            ' InStr returns 0 when the text is absent, so any model name containing one of these
            ' texts passes.
            If InStr(str_DType, "D300") Or InStr(str_DType, "D500") Or InStr(str_DType, "D700") Or _
                InStr(str_DType, "D300 MK2") Or InStr(str_DType, "D200 MK2") Or InStr(str_DType, "D500 Lite MK2") _
                Or InStr(str_DType, "D600") Or InStr(str_DType, "D500 MK2") Then
                '''''' SET INSTRUMENT DEPENDENT VARIABLES HERE ******************
                ' Find Device Type
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
        End If
    End Sub

    ' [Add in V2.16] Remote Connect USB function
    Private Sub Remote_USB_Connect()
        If MBVariable.ConnectStatus Then
            ''' set default variables to defaults
            RequestPending = False ' Add temporary fix to solve 40733 frame missing 1 byte
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            ''' find instrument Type
            Dim str_DType As String = FindDevice()
            ' The USB and serial lists add "D509", which the TCP and SCADA lists do not test.
            If InStr(str_DType, "D300") Or InStr(str_DType, "D500") Or InStr(str_DType, "D700") Or _
                InStr(str_DType, "D509") Or InStr(str_DType, "D300 MK2") Or InStr(str_DType, "D200 MK2") Or _
                InStr(str_DType, "D500Lite MK2") Or InStr(str_DType, "D600") Or InStr(str_DType, "D500 MK2") Then
                '''''' SET INSTRUMENT DEPENDENT VARIABLES HERE ******************
                ' Find Device Type
                SetMainFrmBtn()
                ' Over USB the Modbus address and Ethernet enable are editable, while the TCP port
                ' stays locked.
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
        End If
    End Sub

    ' [Add in V2.16]
    Private Sub Remote_Serial_Connect()
        ' Get Serial port Name
        PortName = MBVariable.MBSerPort.PortName
        ' Get currently set baud rate
        BaudSet = MBVariable.MBSerPort.BaudRate
        ' Get currently set parity
        ParitySet = MBVariable.MBSerPort.Parity
        ' These resets run before the ConnectStatus check, unlike the other links, so they apply
        ' even when not connected.
        RequestPending = False '[09.10.2015]: Add temporary fix to solve 40733 frame missing 1 byte
        ConnectType = 0 ' comm port
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        If MBVariable.ConnectStatus Then
            Dim str_DType As String = FindDevice()
            If InStr(str_DType, "D300") Or InStr(str_DType, "D500") Or InStr(str_DType, "D700") Or _
                InStr(str_DType, "D509") Or InStr(str_DType, "D300 MK2") Or InStr(str_DType, "D200 MK2") Or _
                InStr(str_DType, "D500Lite MK2") Or InStr(str_DType, "D600") Or InStr(str_DType, "D500 MK2") Then
                ' For a supported model the address and RS-485 settings are locked, and Ethernet
                ' enable is left editable.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' An unrecognised model re-enables the address and RS-485 settings. When
                ' disconnected they keep whatever state they had.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing ' [Mod in V2.16]
        End If
    End Sub

    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        ' When the device is not writeable, the write button keeps its current state. Only
        ' ClrMainFrmBtn disables it.
        If DeviceIsWriteable Then Btn_WrToDev.Enabled = True
        ' SetClrCntrsRstBtn is called with True here and False in ClrMainFrmBtn, so both paths
        ' keep that control in step.
        SetClrCntrsRstBtn(True)
    End Sub

    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrToDev.Enabled = False
        ' This also disables the menu item that the USB branch enables, so a later failed connect
        ' always leaves it off.
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)
        GrpBx_Gnrl_KeyBrd.Enabled = False
        ' SimButEnb is only ever cleared here, never set.
        MBVariable.SimButEnb = False
        ' Image 0 of PrgStsLedImg is used for all three status lamps when the controls are
        ' cleared.
        TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
    End Sub

    ' [Add in V2.16]
    Public Sub Form_StopPollTimer()
        ' The stop is skipped when the timer is already disabled.
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
#End Region
End Class
End Namespace
