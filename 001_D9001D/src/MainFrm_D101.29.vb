' Keeps paired trackbar and numeric controls in step on the configuration page, and runs the
' connect sequence for remote links. Remote_Connect picks a link routine by
' ConnectionDataPack.ConnectionType. When ConnectStatus is set, the routine resets RequestPending,
' records ConnectType and FirstTimeDataReady, copies the monitoring-cancel flag and calls
' FindDevice. If the reply names a listed model, SetMainFrmBtn enables the device buttons;
' otherwise ClrMainFrmBtn disables them and resets the status LEDs. Remote_Connect then either
' calls ScadaStart or starts PollingTimer, so the link routine must finish first.
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Started by Remote_Connect when connected with monitoring not cancelled; Form_StopPollTimer
    ''' is the shown way to stop it.
    ''' </summary>
    Public WithEvents PollingTimer As New System.Windows.Forms.Timer

#Region "Exam-COM-variable"
    ''' <summary>
    ''' The values set here do not follow ConnectionDataPack.ConnectionType: TCP and Scada store 1,
    ''' USB stores 2, serial 0 and web Scada 5.
    ''' </summary>
    Public ConnectType As Integer                              ' this is used to hold if connection type is serial,usb or TCP/IP
    ''' <summary>
    ''' Filled from MBSerPort only by Remote_Serial_Connect, together with BaudSet and ParitySet.
    ''' </summary>
    Public PortName As String
    Public BaudSet As Integer
    ''' <summary>
    ''' Holds the Parity enum of MBSerPort as its integer value.
    ''' </summary>
    Public ParitySet As Integer
#End Region

#Region "Device is Writeable"
    ''' <summary>
    ''' Read by SetMainFrmBtn to decide whether the write button is enabled.
    ''' </summary>
    Public DeviceIsWriteable As Boolean
#End Region

#Region "First Time Read Data"
    ''' <summary>
    ''' Set True by every connect routine; Remote_Connect reads it to disable both read buttons
    ''' before ScadaStart.
    ''' </summary>
    Public FirstTimeDataReady As Boolean                       ' This Flag Will Using To Read Data from any connection (serial,tcp,...)
#End Region

    ''' <summary>
    ''' Copied from ConnectionDataPack.CancelMonitoring at each connect.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean


#Region "Remote Source *************************"

    ''' <summary>
    ''' The trackbar holds nominal frequency in tenths, so a position of 500 shows 50.0 in the
    ''' numeric box. Both handlers of this pair do nothing while AllEvntEnb is False.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = TrckBr_Cnfg_GnNomFrq3.Value / 10D
            ' Both limit labels are refreshed after every change of the nominal frequency.
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb Then
            ' The reverse scaling is used here, so 50.0 becomes 500. Setting the trackbar in code
            ' raises no Scroll event, which is why the two handlers do not call each other in a
            ' loop.
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb Then
            ' Both controls use the same units here, so the value is copied without scaling.
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    ''' <summary>
    ''' This handler has no AllEvntEnb check, so it also runs when the box is set in code. Checked
    ''' sets the CT secondary to 1 and unchecked sets it to 5.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        ' This handler has no AllEvntEnb check, unlike the handler that updates the trackbar.
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub

#End Region

#Region "Connecting Method"

    ' for connecting to device
    Public Sub Remote_Connect()
        ' Code 1 is TCP, 2 is Scada, 3 is USB and 4 is serial; any other value connects nothing
        ' but still runs the steps below.
        Select Case ConnectionDataPack.ConnectionType
            Case 1
                Remote_TCP_Connect()
            Case 3
                Remote_USB_Connect()
            Case 2
                Remote_Scada_Connect()
            Case 4
                Remote_Serial_Connect()
        End Select
        ' This runs after the link routine, so it decides the final state of the ModBus TCP port
        ' box: enabled only for USB and serial.
        If ConnectionDataPack.ConnectionType = 3 Or ConnectionDataPack.ConnectionType = 4 Then
            NumUpDwn_Cnfg_ModBusTcpPort.Enabled = True
        Else
            NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
        End If

        ' The link routine sets ConnectStatus. If connected with monitoring cancelled, ScadaStart
        ' runs; if connected otherwise, polling starts. If not connected, neither happens.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf ConnectStatus And Not ConnectionDataPack.CancelMonitoring Then
            PollingTimer.Enabled = True
        End If
    End Sub

    Private Sub Remote_TCP_Connect()
        Dim W_dStr As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 1 ' tcp connecting
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            W_dStr = FindDevice()
            ' InStr returns the 1-based position, or 0 when the text is absent, and Or combines
            ' these integers bitwise. For example, "D500" at position 3 gives 3, which is nonzero
            ' and therefore True. This model list includes D300 and D100 but not D509, so it
            ' differs from the other routines.
            If InStr(W_dStr, "D300") Or InStr(W_dStr, "D500") Or InStr(W_dStr, "D700") Or InStr(W_dStr, "D100") Or InStr(W_dStr, "D101") Or InStr(W_dStr, "FG100") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ' Icon index 1 marks TCP and Scada links, 2 marks USB and 0 marks serial.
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
        Dim W_dStr As String
        If ConnectStatus Then
            RequestPending = False
            ' Scada records the same ConnectType value as TCP.
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            W_dStr = FindDevice()
            If InStr(W_dStr, "D100") Or InStr(W_dStr, "D101") Or InStr(W_dStr, "FG100") Or InStr(W_dStr, "D500") Or InStr(W_dStr, "D700") Or InStr(W_dStr, "D509") Then
                SetMainFrmBtn()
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

    Private Sub Remote_WebScada_Connect()
        Dim W_dStr As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            W_dStr = FindDevice()

            If InStr(W_dStr, "D102") Or InStr(W_dStr, "D101") Or InStr(W_dStr, "D500") Or InStr(W_dStr, "D700") Or InStr(W_dStr, "D509") Or InStr(W_dStr, "FG100") Then
                SetMainFrmBtn()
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
        Dim W_dStr As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 2 ' usb connecting
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            W_dStr = FindDevice()
            If InStr(W_dStr, "D102") Or InStr(W_dStr, "D101") Or InStr(W_dStr, "FG100") Or InStr(W_dStr, "D500") Or InStr(W_dStr, "D700") Or InStr(W_dStr, "D509") Then
                SetMainFrmBtn()
                ' For USB, the menu item and the Ethernet checkbox are enabled, and the ModBus
                ' address box is left as it was.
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
        ' The port settings and flags are copied before ConnectStatus is checked, so they are
        ' updated even when the connection failed.
        PortName = MBSerPort.PortName  ' set portname from serialports
        BaudSet = MBSerPort.BaudRate ' set baudrate from serialports
        ParitySet = MBSerPort.Parity
        RequestPending = False
        ConnectType = 0 ' serial connecting
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            Dim W_Str As String = FindDevice()
            If InStr(W_Str, "D100") Or InStr(W_Str, "D101") Or InStr(W_Str, "FG100") Or InStr(W_Str, "D500") Or InStr(W_Str, "D700") Or InStr(W_Str, "D509") Then
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True ' in serial connecting type enabled modbus 
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' When the reply names no listed model, the ModBus address box is re-enabled,
                ' unlike the other link routines.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

#End Region

#Region "Men On/Off"

    ''' <summary>
    ''' Enables the read and event buttons and the counter-reset buttons; the write button is
    ''' enabled only when DeviceIsWriteable is set.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable Then Btn_WrToDev.Enabled = True
        SetClrCntrsRstBtn(True)
    End Sub

    ''' <summary>
    ''' Disables all device actions, including the keyboard group and SimButEnb, and sets the three
    ''' status LEDs to image 0.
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

#End Region

#Region "Stop Polling Timer"

    ''' <summary>
    ''' Calls Stop and clears Enabled only while the timer is running, so a second call has no
    ''' effect.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

#End Region

End Class

End Namespace
