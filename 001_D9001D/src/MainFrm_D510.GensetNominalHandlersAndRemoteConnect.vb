' Keeps each pair of genset setting controls in step: a numeric up-down and a trackbar, where the
' trackbar holds tenths for voltage and frequency and whole units for the rest. Nominal voltage is
' also mirrored between its phase-neutral and phase-phase boxes through the 1.732 factor. Most
' handlers act only while AllEvntEnb is set. Remote_Connect picks a connect routine from
' ConnectionDataPack.ConnectionType. Each routine calls FindDevice and enables or greys out form
' controls depending on whether the reply names a supported model. Remote_Connect then starts
' SCADA or the polling timer.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the connect routines: 0 for serial, 1 for TCP and SCADA, 2 for USB, 5 for the web
    ''' SCADA routine.
    ''' </summary>
    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    ''' <summary>
    ''' Ratio between phase-phase and phase-neutral voltage in a three-phase system, close to the
    ''' square root of 3. It is used in both directions, multiplying one way and dividing the other.
    ''' </summary>
    Private Const CoefPhNTPhPh As Double = 1.732
    Public DeviceIsWriteable As Boolean
    ''' <summary>
    ''' Set to True by every connect routine that reaches its set-up step. Remote_Connect reads it
    ''' to decide whether the read buttons are disabled before SCADA starts.
    ''' </summary>
    Public FirstTimeDataReady As Boolean
    ''' <summary>
    ''' Copy of ConnectionDataPack.CancelMonitoring taken at connect time, so later code sees the
    ''' setting that was in force when the link was made.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean

    Private Sub nmUpDown_PhaseOfset_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PhaseOfset.ValueChanged
        If AllEvntEnb Then
            ' Converts the up-down value to the trackbar scale before syncing. With Increment 10,
            ' a value of 30 is passed as 3; with any other increment it is passed unchanged.
            SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, nmUpDown_PhaseOfset.Value / If(nmUpDown_PhaseOfset.Increment = 10, 10, 1), nmUpDown_PhaseOfset.DecimalPlaces)
        End If
    End Sub

#Region "GnNomVlt3:100_380V - Means Ph___N_1Point2 shd show as 11 volt. since factor is 10 for trackbar. Convert factor become 1 after divide by factor"
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            ' The trackbar holds tenths of a volt, so a position of 2300 shows as 230.0 V. Every
            ' change also refreshes the generator and mains limit labels and the displayed values.
            NumUpDwn_Cnfg_GnNomVlt3.Value = TrckBr_Cnfg_GnNomVlt3.Value / 10D
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10    'sync out to TrackBar
            ' Writing the phase-phase box fires its ValueChanged handler, which updates its own
            ' trackbar and converts back to phase-neutral. Example: 230 × 1.732 = 398.36, and
            ' 398.36 / 1.732 gives 230 again.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh     'coef for D705 being 1.732
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "GnNomVltPhPh3 - Phase to phase reading to convert back to Phase-N - divide 1.732"
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        Dim DivdVltPhN As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10  'sync out to TrackBar
            ' Example: 400 / 1.732 ≈ 230.95 V phase-neutral. The coefficient is converted to
            ' Decimal so that the division stays in Decimal.
            DivdVltPhN = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / CDec(CoefPhNTPhPh) 'convert from Double to Decimal; for diff coef type
            ' Assigning a value outside Minimum..Maximum to a NumericUpDown throws, so the
            ' converted value is clamped to the phase-neutral box's range first.
            If DivdVltPhN < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then
                DivdVltPhN = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If DivdVltPhN > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then
                'If value is more than Max, get the Max Value only. value then decrement
                DivdVltPhN = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt3.Value = DivdVltPhN
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If AllEvntEnb Then
            ' Divides by ten because the trackbar holds tenths. This assignment fires the
            ' ValueChanged handler above, which carries the change on to the phase-neutral
            ' controls.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D
        End If
    End Sub
#End Region

#Region "GnNomFrq3 - Nominal frequency"
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb Then
            ' A trackbar position of 500 becomes 50.0 in the up-down. The generator and mains
            ' frequency limit labels are then refreshed.
            NumUpDwn_Cnfg_GnNomFrq3.Value = TrckBr_Cnfg_GnNomFrq3.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10    'sync out to TrackBar
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
#End Region

#Region "GnOvrCur3 - over current at 2xCT times"
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb Then
            ' No scaling for over-current: the trackbar and the up-down share the same units, so
            ' the value is copied one to one.
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value     'sync out to TrackBar
        End If
    End Sub
#End Region

#Region "CT Second"
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        ' This handler does not check AllEvntEnb, so it also runs when the checkbox is changed
        ' from code. Any exception is shown only when EnDbgMsgBx is set and is otherwise
        ' swallowed.
        Try 'In case if the String received it not in correct format
            If ChckBx_Cnfg_CTSec.Checked Then
                ' Checked selects a CT secondary of 1; unchecked selects 5.
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If EnDbgMsgBx Then MessageBox.Show("MainFrm_D510/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "IdlSpdStop_Tmr1 - Time for transition from Idle speed to Stop speed:: TrckBr_Cnfg_IdlSpdStop_Tmr"
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Whole units, so the value is copied with no scaling factor.
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value     'sync out to TrackBar
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value     'sync out to TrackBar
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        ' No factor of ten here; the trackbar and the up-down both hold the timer value directly.
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub
#End Region

#Region "D51D/X Connect"
    ''' <summary>
    ''' The routine for the chosen link type sets ConnectType and the control states. The follow-up
    ''' step runs only when ConnectStatus is True afterwards; if no case matches, only that
    ''' follow-up runs.
    ''' </summary>
    Public Sub Remote_Connect()

        Select Case ConnectionDataPack.ConnectionType
            Case MainControlModule.ConnectionTypes.TCPIP
                Remote_TCP_Connect()

            Case MainControlModule.ConnectionTypes.SCADA
                Remote_Scada_Connect()

            Case MainControlModule.ConnectionTypes.USB
                Remote_USB_Connect()

            Case MainControlModule.ConnectionTypes.SERIAL
                Remote_Serial_Connect()

        End Select

        ' With CancelMonitoring set, SCADA data gathering starts, and the read buttons are first
        ' disabled if a connect routine marked the first data as ready. With CancelMonitoring
        ' clear, periodic polling starts instead.
        If ConnectStatus = True And ConnectionDataPack.CancelMonitoring = True Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf ConnectStatus = True And ConnectionDataPack.CancelMonitoring = False Then
            PollingTimer.Enabled = True
        End If

    End Sub

    Private Sub Remote_TCP_Connect()

        ' The device is identified only when the link is up. Otherwise the main buttons are
        ' cleared and the connection-type icon is removed.
        If ConnectStatus Then
            RequestPending = False
            ConnectType = 1

            FirstTimeDataReady = True '---FORM_INIT
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring '---SCADA_DEVICE_INFO_RETRIEVAL
            ' The reply string from FindDevice decides which controls the user may edit next.
            Dim tmpstring As String = FindDevice()

            ' InStr returns a 1-based position or 0, and Or here works bitwise on Integers. The
            ' result is therefore non-zero, and so True, when any of the four model codes appears;
            ' for example "D510" at position 1 gives 1.
            If InStr(tmpstring, "D509") Or InStr(tmpstring, "D50A") Or InStr(tmpstring, "D700") Or InStr(tmpstring, "D510") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False 'gray-out the unused Quartz connection. only can use 1 at time
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False     'Next time when user connect again, won't reset the setting
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False      'Next time when user connect again, won't reset the setting
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False

                ' Image index 1 marks a TCP-type link; the SCADA routine uses the same index.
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
        If ConnectStatus Then
            RequestPending = False
            ' SCADA shares ConnectType 1 with TCP, and its control set-up is the same as the TCP
            ' routine's.
            ConnectType = 1

            FirstTimeDataReady = True '---FORM_INIT
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring '---SCADA_DEVICE_INFO_RETRIEVAL
            Dim tmpstring As String = FindDevice()

            If InStr(tmpstring, "D509") Or InStr(tmpstring, "D50A") Or InStr(tmpstring, "D700") Or InStr(tmpstring, "D510") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False 'gray-out the unused Quartz connection. only can use 1 at time
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False     'Next time when user connect again, won't reset the setting
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False      'Next time when user connect again, won't reset the setting
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False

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
        If ConnectStatus Then
            RequestPending = False
            ' ConnectType 5 is used only by this routine. Apart from that, its control set-up
            ' matches the TCP routine's.
            ConnectType = 5

            FirstTimeDataReady = True '---FORM_INIT
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring '---SCADA_DEVICE_INFO_RETRIEVAL
            Dim tmpstring As String = FindDevice()

            If InStr(tmpstring, "D509") Or InStr(tmpstring, "D50A") Or InStr(tmpstring, "D700") Or InStr(tmpstring, "D510") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False 'gray-out the unused Quartz connection. only can use 1 at time
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False     'Next time when user connect again, won't reset the setting
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False      'Next time when user connect again, won't reset the setting
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
            '-----------D51D-----------
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_USB_Connect()
        If ConnectStatus Then
            RequestPending = False
            ' ConnectType 2 marks USB.
            ConnectType = 2

            FirstTimeDataReady = True '---FORM_INIT
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring '---SCADA_DEVICE_INFO_RETRIEVAL
            Dim tmpstring As String = FindDevice()

            If InStr(tmpstring, "D509") Or InStr(tmpstring, "D50A") Or InStr(tmpstring, "D700") Or InStr(tmpstring, "D510") Then
                SetMainFrmBtn()
                ' Unlike TCP and SCADA, USB leaves the Quartz menu item, the Ethernet checkbox and
                ' the device IP group enabled. Only the user IP group is greyed out.
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False     'Next time when user connect again, won't reset the setting
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False      'Next time when user connect again, won't reset the setting
                ChckBx_Cnfg_EthrntEnb.Enabled = True        'USB D510 support Ethernet
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False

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
        ' The port name, baud rate and parity are recorded before ConnectStatus is checked. They
        ' are therefore kept even when the connection fails, and the Parity enum is stored as its
        ' Integer value.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity
        RequestPending = False
        ConnectType = 0 'set to serial mode

        FirstTimeDataReady = True '---FORM_INIT
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring '---SCADA_DEVICE_INFO_RETRIEVAL

        If ConnectStatus Then
            Dim tmpstring As String = FindDevice()
            ' On a supported device the RS485 enable, baud and Modbus address controls are greyed
            ' out, while the Ethernet checkbox and both IP groups stay editable.
            If InStr(tmpstring, "D509") Or InStr(tmpstring, "D50A") Or InStr(tmpstring, "D700") Or InStr(tmpstring, "D510") Then
                ChckBx_Cnfg_Rs485Enb.Enabled = False 'gray-out the unused RS485 connection. Auto on
                CmbBx_Cnfg_Rs485_Baud.Enabled = False 'gray-out the unused RS485 connection. Auto on
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False     'Next time when user connect again, won't reset the setting
                BtMdTlStrpMnItm.Enabled = False 'gray-out the unused Quartz connection. only can use 1 at time
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' When the device is not recognised, the RS485 and Modbus address controls are
                ' re-enabled so the user can change the serial settings before trying again.
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True     'Next time when user connect again, won't reset the setting
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Btn_WrToDev is turned on only when DeviceIsWriteable is set. Nothing here turns it off;
    ''' within this code only ClrMainFrmBtn does that.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable Then Btn_WrToDev.Enabled = True
        SetClrCntrsRstBtn(True)
    End Sub

    ''' <summary>
    ''' Disables every device action and the simulated keyboard group, and sets all three status
    ''' LEDs to image 0. All failed or unrecognised connections end up here.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False 'Read from device
        Btn_Scd_Evnt_Read.Enabled = False 'Scada-Event-Read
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
        ' Does nothing if the timer is already stopped, so repeated calls have no extra effect.
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
#End Region

End Class
End Namespace
