' Keeps paired nominal-voltage, frequency, over-current and idle-stop controls in step, and sets
' up the main form after a remote connection. Each numeric box and its track bar copy values to
' each other, with the bar holding tenths where the box has a decimal. Most of these handlers act
' only while AllEvntEnb is True. Remote_Connect picks a connect routine by
' ConnectionDataPack.ConnectionType. Each routine records the connection kind, checks FindDevice's
' reply against known model strings, and then enables controls through SetMainFrmBtn or disables
' them through ClrMainFrmBtn. Afterwards Remote_Connect either starts SCADA through ScadaStart or
' enables PollingTimer, which Form_StopPollTimer stops.
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection kind recorded by the connect routines: 0 serial, 1 TCP or SCADA, 2 USB, 5 web
    ''' SCADA. It does not follow the numbering of ConnectionDataPack.ConnectionType, where USB is 3
    ''' but here it is 2.
    ''' </summary>
    Public ConnectType As Integer
    ''' <summary>
    ''' Copied from MBSerPort by Remote_Serial_Connect even when the link is down; ParitySet holds
    ''' the Parity enum as its integer value.
    ''' </summary>
    Public PortName As String                             'DeviceInfoCls.vb 'ChckBx_IndSetUp_CheckedChanged
    Public BaudSet As Integer                             'DeviceInfoCls.vb 'ChckBx_IndSetUp_CheckedChanged
    Public ParitySet As Integer                           'DeviceInfoCls.vb 'ChckBx_IndSetUp_CheckedChanged
    '------------------------------------------------------------------------------------------
    Private Const CoefPhNTPhPh As Double = 1.732
    Public DeviceIsWriteable As Boolean
    ''' <summary>
    ''' Set True by each connect routine on a live link, and by the serial routine in every case;
    ''' Remote_Connect reads it to disable the read buttons before SCADA starts.
    ''' </summary>
    Public FirstTimeDataReady As Boolean
    ''' <summary>
    ''' Copy of ConnectionDataPack.CancelMonitoring, taken when a connect routine runs.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean

    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb = True Then
            ' The track bar works in tenths, so 230.5 in the box becomes position 2305.
            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10
            ' Writing the phase-to-phase box raises its ValueChanged, which divides back and
            ' writes this box: 230 becomes 398.36, and 398.36 / 1.732 gives 230 again, so this box
            ' raises no further change when its value is unchanged.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CoefPhNTPhPh * NumUpDwn_Cnfg_GnNomVlt3.Value
            ' The limit labels and displayed values depend on the nominal voltage, so they are
            ' redrawn after each change.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10
            Dim Temp_Val As Decimal = (NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D)
            ' Clamped because assigning a value outside Minimum to Maximum to a NumericUpDown
            ' throws; a quotient above Maximum is cut to Maximum.
            If Temp_Val < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then Temp_Val = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            If Temp_Val > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then Temp_Val = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            NumUpDwn_Cnfg_GnNomVlt3.Value = Temp_Val
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If AllEvntEnb = True Then
            ' Dividing the bar position by 10 restores one decimal, so 4000 gives 400.0; the box's
            ' ValueChanged then syncs the bar and updates the phase-to-neutral box.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10
            ' The box's own ValueChanged also refreshes these labels, so a scroll updates them
            ' twice.
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb = True Then
            ' Frequency is kept in tenths on the bar, so 50.0 is position 500.
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    '------------------------------------------------------------------------------------------
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb = True Then
            ' Over-current uses the same units on both controls, so no scaling is applied.
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
        End If
    End Sub
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        ' Checked selects 1 and unchecked selects 5; any exception is shown only when DEBUGMOD is
        ' True and is otherwise swallowed.
        Try
            If ChckBx_Cnfg_CTSec.Checked = True Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If DEBUGMOD = True Then MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '------------------------------------------------------------------------------------------
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        ' Unlike the other handlers, this one is not gated by AllEvntEnb, so the box follows the
        ' bar even while events are disabled; the box's own ValueChanged is still gated.
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub
    '------------------------------------------------------------------------------------------
    Public Sub Remote_Connect()
        ' A value outside 1 to 4 runs no connect routine, but the status checks below still run.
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
        ' With a live link and monitoring cancelled, the form hands over to ScadaStart and leaves
        ' the polling timer untouched.
        If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf (ConnectStatus And ConnectionDataPack.CancelMonitoring = False) Then 'start monitoring
            PollingTimer.Enabled = True
        End If
    End Sub
    Private Sub Remote_TCP_Connect()
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceStr As String = FindDevice()
            ' InStr returns the match position or 0, and Or combines the positions bitwise, so any
            ' nonzero result counts as a match: "X D500" gives 0 Or 3 Or 0 Or 0 = 3. This list
            ' accepts D300 where the other routines accept D509.
            If (InStr(DeviceStr, "D300") Or InStr(DeviceStr, "D500") Or InStr(DeviceStr, "D700") Or InStr(DeviceStr, "D100MKII")) Then
                SetMainFrmBtn()
                ' Over TCP, BtMdTlStrpMnItm and the Modbus address, TCP port and Ethernet-enable
                ' settings are locked.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ' An unrecognised model disables the action buttons just as a lost link does.
                ClrMainFrmBtn() 'Does not EXIST_connected type1
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same steps and the same ConnectType 1 as the TCP routine, but the model list accepts D509
    ''' instead of D300.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceStr As String = FindDevice()
            If (InStr(DeviceStr, "D100MKII") Or InStr(DeviceStr, "D500") Or InStr(DeviceStr, "D700") Or InStr(DeviceStr, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn() 'Does not EXIST_connected type1
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Records ConnectType 5 and otherwise behaves like the SCADA routine.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceStr As String = FindDevice()
            If (InStr(DeviceStr, "D100MKII") Or InStr(DeviceStr, "D500") Or InStr(DeviceStr, "D700") Or InStr(DeviceStr, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn() 'Does not EXIST_connected type1
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    Private Sub Remote_USB_Connect()
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceStr As String = FindDevice()
            If (InStr(DeviceStr, "D100MKII") Or InStr(DeviceStr, "D500") Or InStr(DeviceStr, "D700") Or InStr(DeviceStr, "D509")) Then
                SetMainFrmBtn()
                ' Over USB, BtMdTlStrpMnItm, the Modbus address and Ethernet enable stay editable,
                ' while the TCP port stays locked.
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                ClrMainFrmBtn() 'Does not EXIST_connected type1
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    Private Sub Remote_Serial_Connect()
        ' Port settings, flags and ConnectType are recorded before ConnectStatus is checked, so
        ' they change even when the link is down.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            Dim DeviceStr As String = FindDevice()
            If (InStr(DeviceStr, "D100MKII") Or InStr(DeviceStr, "D500") Or InStr(DeviceStr, "D700") Or InStr(DeviceStr, "D509")) Then
                ' The Modbus address is editable over serial; the TCP port control is left in
                ' whatever state it had.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                BtMdTlStrpMnItm.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' Unlike the other routines, an unrecognised model also locks the Modbus address
                ' here.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    '------------------------------------------------------------------------------------------
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True                        ' Btn_RdFrmDev_Click
        Btn_Scd_Evnt_Read.Enabled = True                   ' Btn_Scd_Evnt_Read_Click
        ' When the device is not writeable, the write button keeps its previous state, which is
        ' disabled after ClrMainFrmBtn.
        If DeviceIsWriteable Then Btn_WrToDev.Enabled = True 'Btn_WrToDev_Click
        SetClrCntrsRstBtn(True)
    End Sub
    ''' <summary>
    ''' Disables the action buttons and resets three connection status images to PrgStsLedImg(0);
    ''' SetMainFrmBtn does not re-enable GrpBx_Gnrl_KeyBrd or SimButEnb.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False                        ' Btn_RdFrmDev_Click
        Btn_Scd_Evnt_Read.Enabled = False                   ' Btn_Scd_Evnt_Read_Click
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)
        GrpBx_Gnrl_KeyBrd.Enabled = False
        SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub
    '-------------------------------------------------------------------------------------------------
    Public Sub Form_StopPollTimer()
        ' Acts only while the timer runs; Remote_Connect enables it again when monitoring is not
        ' cancelled.
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
End Class
End Namespace
