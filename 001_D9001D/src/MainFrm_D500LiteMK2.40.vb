' Handles the form's state after a connection attempt over web SCADA, USB or serial. Each connect
' routine sets ConnectType (5, 2 or 0), clears RequestPending, sets FirstTimeDataReady and copies
' the cancel-monitoring flag, then asks FindDevice for a device string. If that string holds a
' known model name, SetMainFrmBtn enables the device buttons and the connection-type icon is
' shown. Otherwise, or when ConnectStatus is False, ClrMainFrmBtn disables them and clears the
' icon. Form_StopPollTimer halts the polling timer.
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Int32
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Threading.Timer

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceIsWriteable As Boolean
    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean

    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    Private Sub Remote_WebScada_Connect()
        Dim DevFind As String
        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            DevFind = FindDevice()
            ' InStr gives the match position, or 0 when there is no match, and Or combines these
            ' integers bitwise, so any nonzero result counts as a match; for "D500 MK2" the "D500"
            ' test alone gives 1.
            If InStr(DevFind, "D300") _
            Or InStr(DevFind, "D500") Or InStr(DevFind, "D700") _
            Or InStr(DevFind, "D300 MK2") Or InStr(DevFind, "D200 MK2") _
            Or InStr(DevFind, "D500 Lite MK2") _
            Or InStr(DevFind, "D509") _
            Or InStr(DevFind, "D600") _
            Or InStr(DevFind, "D500 MK2") Then
                SetMainFrmBtn()
                ' Web connections disable boot mode and the Modbus address, Ethernet-enable and
                ' TCP-port controls, after SetMainFrmBtn has run.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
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

    Private Sub Remote_USB_Connect()
        Dim DevFind As String
        If ConnectStatus = True Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            DevFind = FindDevice()
            If InStr(DevFind, "D300") _
            Or InStr(DevFind, "D500") Or InStr(DevFind, "D700") _
            Or InStr(DevFind, "D509") _
            Or InStr(DevFind, "D300 MK2") Or InStr(DevFind, "D200 MK2") _
            Or InStr(DevFind, "D500Lite MK2") _
            Or InStr(DevFind, "D600") _
            Or InStr(DevFind, "D500 MK2") Then
                SetMainFrmBtn()
                ' Unlike the web path, USB enables boot mode and the Ethernet-enable box.
                BtMdTlStrpMnItm.Enabled = True
                ChckBx_Cnfg_EthrntEnb.Enabled = True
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
        ' The port settings and connection state are recorded before ConnectStatus is checked, so
        ' they are updated even when the connection failed.
        PortName = MBVariable.MBSerPort.PortName
        BaudSet = MBVariable.MBSerPort.BaudRate
        ParitySet = MBVariable.MBSerPort.Parity
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        Dim DevFind As String

        If ConnectStatus = True Then
            DevFind = FindDevice()


            If InStr(DevFind, "D300") _
            Or InStr(DevFind, "D500") Or InStr(DevFind, "D700") _
            Or InStr(DevFind, "D509") _
            Or InStr(DevFind, "D300 MK2") Or InStr(DevFind, "D200 MK2") _
            Or InStr(DevFind, "D500Lite MK2") _
            Or InStr(DevFind, "D600") _
            Or InStr(DevFind, "D500 MK2") Then
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' When the device is not recognised, the RS-485 and Modbus address controls are
                ' enabled again so that they can be edited.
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
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        ' The write button is only ever enabled here and never cleared, so a read-only device
        ' keeps whatever state ClrMainFrmBtn last left it in.
        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
        End If
        SetClrCntrsRstBtn(True)
    End Sub

    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        ' Disables every device action, including boot mode and the keyboard group, and turns off
        ' simulated buttons. It sets the three status LEDs to image 0.
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)
        GrpBx_Gnrl_KeyBrd.Enabled = False
        SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub

    Public Sub Form_StopPollTimer()
        ' The guard makes repeat calls do nothing. Stop and Enabled = False have the same effect
        ' on a Forms timer.
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub


End Class
End Namespace
