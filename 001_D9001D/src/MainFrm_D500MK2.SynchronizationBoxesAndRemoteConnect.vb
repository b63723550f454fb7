' Keeps paired up-down boxes and track bars for synchronization and configuration settings in
' step, and brings the form into line with a remote connection. Every pairing handler except the
' idle-speed-stop scroll handler is gated by AllEvntEnb, so clearing that flag lets code set
' values without the pairs echoing into each other. Remote_Connect picks a transport routine from
' MBVariable.ConnectionDataPack.ConnectionType. That routine asks FindDevice for an identity
' string and then calls SetMainFrmBtn or ClrMainFrmBtn to enable or disable controls.
' Remote_Connect then either starts SCADA or enables PollingTimer, and Form_StopPollTimer stops
' that polling.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    Private Sub nmUpDown_FixedkWDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWDGain.ValueChanged
        ' Each up-down handler in this group hands its value and decimal places to
        ' SetTrackBar_SynchronizationValue with the paired track bar, so the scaling from decimals
        ' to the bar's integer steps is decided there.
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_FixedkWDGain, nmUpDown_FixedkWDGain.Value, nmUpDown_FixedkWDGain.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_FixedPowerFactorGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorGGain.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain.Value, nmUpDown_FixedPowerFactorGGain.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_FixedPowerFactorPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorPGain.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain.Value, nmUpDown_FixedPowerFactorPGain.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_FixedPowerFactorIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorIGain.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain.Value, nmUpDown_FixedPowerFactorIGain.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_FixedPowerFactorDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorDGain.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain.Value, nmUpDown_FixedPowerFactorDGain.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_ParallelCheckDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ParallelCheckDelay.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay.Value, nmUpDown_ParallelCheckDelay.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_ReversePowerLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ReversePowerLimit.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit.Value, nmUpDown_ReversePowerLimit.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_RoCoFLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RoCoFLimit.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit.Value, nmUpDown_RoCoFLimit.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_VectorShiftLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VectorShiftLimit.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit.Value, nmUpDown_VectorShiftLimit.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_Synch_BusbrRdy_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Synch_BusbrRdy_Tmr.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_Synch_BusbrRdy_Tmr, NumUpDwn_Synch_BusbrRdy_Tmr.Value, NumUpDwn_Synch_BusbrRdy_Tmr.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_MinExpPow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MinExpPow.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_MinExpPow, NumUpDwn_MinExpPow.Value, NumUpDwn_MinExpPow.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_ExpPowRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_ExpPowRamp.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp.Value, NumUpDwn_ExpPowRamp.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_FreqBarrier_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_FreqBarrier.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier.Value, NumUpDwn_FreqBarrier.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_SpeedPulseMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseMin.ValueChanged
        ' The value is divided by 10 before it reaches the track bar, so one bar step is ten
        ' units. CInt rounds half to even, so 1250 gives 125, 1255 gives 126 and 1245 gives 124.
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMin, CInt(NumUpDwn_SpeedPulseMin.Value / 10), NumUpDwn_SpeedPulseMin.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_SpeedPulseMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseMax.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMax, CInt(NumUpDwn_SpeedPulseMax.Value / 10), NumUpDwn_SpeedPulseMax.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_SpeedPulseDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseDelay.ValueChanged
        ' Same divide-by-ten mapping as the speed pulse minimum and maximum; a delay of 300
        ' becomes bar position 30.
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseDelay, CInt(NumUpDwn_SpeedPulseDelay.Value / 10), NumUpDwn_SpeedPulseDelay.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_VoltPulseMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseMin.ValueChanged
        ' The voltage pulse settings use the same ten-units-per-step mapping as the speed pulse
        ' settings.
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMin, CInt(NumUpDwn_VoltPulseMin.Value / 10), NumUpDwn_VoltPulseMin.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_VoltPulseMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseMax.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMax, CInt(NumUpDwn_VoltPulseMax.Value / 10), NumUpDwn_VoltPulseMax.DecimalPlaces)
    End Sub

    Private Sub NumUpDwn_VoltPulseDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseDelay.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(TrckBr_VoltPulseDelay, CInt(NumUpDwn_VoltPulseDelay.Value / 10), NumUpDwn_VoltPulseDelay.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Steps the factor track bar up by one. The bound check is needed because TrackBar.Value
    ''' throws ArgumentOutOfRangeException outside Minimum..Maximum.
    ''' </summary>
    Private Sub Btn_ExpPowFactor_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Up.Click
        If AllEvntEnb Then
            If TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Maximum Then TrckBr_ExpPowFactor.Value += 1
        End If
    End Sub

    Private Sub Btn_ExpPowFactor_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Down.Click
        If AllEvntEnb Then
            ' Mirror of the up button: the value only drops while it is above Minimum, so repeated
            ' clicks at the bottom do nothing.
            If TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Minimum Then TrckBr_ExpPowFactor.Value -= 1
        End If
    End Sub

    ''' <summary>
    ''' This track bar holds tenths of the nominal phase-neutral value, so position 2300 sets the
    ''' up-down to 230.0. The limit labels and the displayed values are then refreshed from the new
    ''' nominal.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            ' Setting the up-down raises its ValueChanged, which writes the bar back (same value)
            ' and recomputes the phase-phase box.
            NumUpDwn_Cnfg_GnNomVlt3.Value = TrckBr_Cnfg_GnNomVlt3.Value / 10D
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the bar at ten times the box value (230.0 gives 2300) and derives the phase-phase
    ''' value by multiplying by CoefPhNTPhPh. The product goes through Double and is converted back
    ''' to Decimal on assignment.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10
            ' Changing the phase-phase box can raise its own change handler, which converts back
            ' to phase-neutral. The cycle settles because NumericUpDown raises ValueChanged only
            ' when the value actually differs.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDbl(NumUpDwn_Cnfg_GnNomVlt3.Value) * CoefPhNTPhPh
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Converts a phase-phase entry into the phase-neutral box by dividing by 1.732. For example,
    ''' 400.0 gives about 230.95, and the track bar gets 4000.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            Dim Calc_VoltPh As Decimal
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10
            ' The result is clamped into the phase-neutral box's Minimum..Maximum, because
            ' NumericUpDown.Value throws outside that range. A phase-phase entry whose quotient
            ' falls outside the range is pinned to the nearest bound.
            Calc_VoltPh = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            If (Calc_VoltPh < NumUpDwn_Cnfg_GnNomVlt3.Minimum) Then
                Calc_VoltPh = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If (Calc_VoltPh > NumUpDwn_Cnfg_GnNomVlt3.Maximum) Then
                Calc_VoltPh = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            ' This assignment triggers NumUpDwn_Cnfg_GnNomVlt3_ValueChanged, which recalculates
            ' the phase-phase box from the clamped value. After clamping, the phase-phase box can
            ' therefore end up differing from what was typed.
            NumUpDwn_Cnfg_GnNomVlt3.Value = Calc_VoltPh
        End If
    End Sub

    ''' <summary>
    ''' The bar position is in tenths, so 4000 puts 400.0 in the phase-phase box. The box's change
    ''' handler does the rest of the conversion.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' The frequency bar also stores tenths: position 500 gives 50.0 in the box. Both frequency
    ''' limit labels are refreshed afterwards.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = TrckBr_Cnfg_GnNomFrq3.Value / 10D
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    ''' <summary>
    ''' Writes ten times the box value to the bar. The value must be within the bar's range once
    ''' scaled, or TrackBar throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    ''' <summary>
    ''' The overcurrent pair uses a one-to-one scale with no tenths conversion, unlike the voltage
    ''' and frequency pairs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
    End Sub

    ''' <summary>
    ''' Checked selects 1 and unchecked selects 5 for the secondary value. This handler is not gated
    ''' by AllEvntEnb, so it also runs while values are being loaded, and any exception from
    ''' SetNumUpDwnValue is discarded.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The idle-speed stop timer pair is one-to-one: the box value goes to the bar unchanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If

    End Sub

    ''' <summary>
    ''' No AllEvntEnb check here. The up-down's own handler still only writes back to the bar when
    ''' the flag is set.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub

    ''' <summary>
    ''' Dispatches by connection type: 1 is TCP, 2 is SCADA, 3 is USB and 4 is serial. Any other
    ''' value runs no transport routine, but the status checks below still run on whatever
    ''' ConnectStatus already holds.
    ''' </summary>
    Public Sub Remote_Connect()
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case 1
                Remote_TCP_Connect()
            Case 3
                Remote_USB_Connect()
            Case 2
                Remote_Scada_Connect()
            Case 4
                Remote_Serial_Connect()
        End Select

        ' ConnectStatus is read after the transport routine. When it is false, neither SCADA nor
        ' polling is started.
        If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then
            ' The transport routines set FirstTimeDataReady to True on a live connection, so the
            ' read-from-device and read-from-file buttons are normally disabled before ScadaStart.
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()

        ElseIf MBVariable.ConnectStatus And Not MBVariable.ConnectionDataPack.CancelMonitoring Then
            ' Without CancelMonitoring, data comes through PollingTimer instead of ScadaStart;
            ' Form_StopPollTimer is the matching stop.
            PollingTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only acts on a live connection. It clears RequestPending, records ConnectType 1 and copies
    ''' CancelMonitoring into bool_ScadaDataCancel before querying the device.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        If MBVariable.ConnectStatus Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            Dim rtnstr As String = FindDevice()
            ' InStr returns the 1-based match position, or 0 when absent, and Or combines these as
            ' integers. Any nonzero result is True, so one matching model string in the FindDevice
            ' reply is enough.
            If InStr(rtnstr, "D701") Or InStr(rtnstr, "D500") Or InStr(rtnstr, "D700") Or InStr(rtnstr, "D545") Or InStr(rtnstr, "D509") Or InStr(rtnstr, "D500 MK2") Or InStr(rtnstr, "TJ-509-T MK2") Then
                ' On a recognised device, the main buttons are enabled and the Modbus address, TCP
                ' port, Ethernet enable and both IP address groups are disabled. The status strip
                ' shows connection image 1.
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)

            Else
                ' An unrecognised reply is handled like a failed connection: the main buttons are
                ' cleared and the connection image is removed.
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same steps and control states as the TCP routine, including ConnectType 1 and connection
    ''' image 1.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        If MBVariable.ConnectStatus Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            Dim rtnstr As String = FindDevice()
            If InStr(rtnstr, "D701") Or InStr(rtnstr, "D500") Or InStr(rtnstr, "D700") Or InStr(rtnstr, "D545") Or InStr(rtnstr, "D509") Or InStr(rtnstr, "D500 MK2") Or InStr(rtnstr, "TJ-509-T MK2") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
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

    ''' <summary>
    ''' Differs from the SCADA routine only in storing ConnectType 5; the control states and image 1
    ''' are the same.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        If MBVariable.ConnectStatus Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            Dim rtnstr As String = FindDevice()

            If InStr(rtnstr, "D701") Or InStr(rtnstr, "D500") Or InStr(rtnstr, "D700") Or InStr(rtnstr, "D545") Or InStr(rtnstr, "D509") Or InStr(rtnstr, "D500 MK2") Or InStr(rtnstr, "TJ-509-T MK2") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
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

    ''' <summary>
    ''' USB records ConnectType 2 and shows image 2. Unlike TCP, it leaves BtMdTlStrpMnItm, the
    ''' Ethernet enable and the IP address group enabled, while the Modbus address, TCP port and
    ''' user IP group stay disabled.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        If MBVariable.ConnectStatus Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            Dim rtnstr As String = FindDevice()
            If InStr(rtnstr, "D701") Or InStr(rtnstr, "D500") Or InStr(rtnstr, "D700") Or InStr(rtnstr, "D545") Or InStr(rtnstr, "D509") Or InStr(rtnstr, "D500 MK2") Or InStr(rtnstr, "TJ-509-T MK2") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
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

    ''' <summary>
    ''' The port name, baud and parity are copied before ConnectStatus is checked, so they are
    ''' stored even when the connection failed. ConnectType is 0 for serial.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        PortName = MBVariable.MBSerPort.PortName
        BaudSet = MBVariable.MBSerPort.BaudRate
        ParitySet = MBVariable.MBSerPort.Parity
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        If MBVariable.ConnectStatus Then
            Dim rtnstr As String = FindDevice()
            If InStr(rtnstr, "D701") Or InStr(rtnstr, "D500") Or InStr(rtnstr, "D700") Or InStr(rtnstr, "D545") Or InStr(rtnstr, "D509") Or InStr(rtnstr, "D500 MK2") Or InStr(rtnstr, "TJ-509-T MK2") Then
                ' On a recognised device, the RS485 enable, RS485 baud and Modbus address are
                ' disabled, while Ethernet and both IP groups become editable. Image 0 marks a
                ' serial link.
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ' An unrecognised reply on a live serial link re-enables the RS485 and Modbus
                ' address controls after clearing the main buttons.
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Enables reading, event reading and the counter-reset buttons. The write button is only
    ''' switched on when DeviceIsWriteable is true, and this routine never switches it off.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable Then Btn_WrToDev.Enabled = True
        SetClrCntrsRstBtn(True)
    End Sub

    ''' <summary>
    ''' Disables every device action, including the keyboard group and simulation buttons, and sets
    ''' all three connection status images to PrgStsLedImg(0).
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)
        GrpBx_Gnrl_KeyBrd.Enabled = False
        MBVariable.SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
    End Sub

    ''' <summary>
    ''' Does nothing when polling is already off, so it can be called more than once.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub


End Class
End Namespace
