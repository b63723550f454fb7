' Keeps paired numeric up-down and track-bar controls in step for the synchronization, generator
' nominal voltage and frequency, overcurrent and idle-stop settings, and sets up the form after a
' remote connection is made. Most sync handlers act only while AllEvntEnb is True, so values
' written by code while it is False do not echo into the partner control. Remote_Connect picks one
' of four connect routines from ConnectionDataPack.ConnectionType. Each routine reads
' ConnectStatus, records ConnectType and the request flags, calls FindDevice and enables or
' disables controls depending on whether the reply names a supported model. Remote_Connect then
' either starts SCADA or enables PollingTimer, and Form_StopPollTimer is the call that halts that
' polling.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region " Globals "

#End Region

#Region " General properties & functions "

    ''' <summary>
    ''' Pushes the up-down value to its track bar through SetTrackBar_SynchronizationValue, together
    ''' with the up-down's DecimalPlaces. The same pattern repeats for every synchronization gain,
    ''' delay and limit pair down to the VectorShift handler.
    ''' </summary>
    Private Sub nmUpDown_FixedkWPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWPGain.ValueChanged
        If AllEvntEnb = True Then
            ' Decimal is converted to Double here, so the helper receives the exact typed value
            ' with no scaling applied in this handler.
            SetTrackBar_SynchronizationValue(trcBr_FixedkWPGain, Convert.ToDouble(nmUpDown_FixedkWPGain.Value), nmUpDown_FixedkWPGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedkWIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedkWIGain, Convert.ToDouble(nmUpDown_FixedkWIGain.Value), nmUpDown_FixedkWIGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedkWDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedkWDGain, Convert.ToDouble(nmUpDown_FixedkWDGain.Value), nmUpDown_FixedkWDGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedPowerFactorGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorGGain, Convert.ToDouble(nmUpDown_FixedPowerFactorGGain.Value), nmUpDown_FixedPowerFactorGGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedPowerFactorPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorPGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorPGain, Convert.ToDouble(nmUpDown_FixedPowerFactorPGain.Value), nmUpDown_FixedPowerFactorPGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedPowerFactorIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorIGain, Convert.ToDouble(nmUpDown_FixedPowerFactorIGain.Value), nmUpDown_FixedPowerFactorIGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedPowerFactorDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorDGain, Convert.ToDouble(nmUpDown_FixedPowerFactorDGain.Value), nmUpDown_FixedPowerFactorDGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_ParallelCheckDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ParallelCheckDelay.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_ParallelCheckDelay, Convert.ToDouble(nmUpDown_ParallelCheckDelay.Value), nmUpDown_ParallelCheckDelay.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_ReversePowerLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ReversePowerLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_ReversePowerLimit, Convert.ToDouble(nmUpDown_ReversePowerLimit.Value), nmUpDown_ReversePowerLimit.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_RoCoFLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RoCoFLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_RoCoFLimit, Convert.ToDouble(nmUpDown_RoCoFLimit.Value), nmUpDown_RoCoFLimit.DecimalPlaces)
        End If

    End Sub
    Private Sub nmUpDown_VectorShiftLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VectorShiftLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_VectorShiftLimit, Convert.ToDouble(nmUpDown_VectorShiftLimit.Value), nmUpDown_VectorShiftLimit.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' Same one-way push as the gain handlers, applied to the busbar-ready timer pair.
    ''' </summary>
    Private Sub NumUpDwn_Synch_BusbrRdy_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Synch_BusbrRdy_Tmr.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(TrckBr_Synch_BusbrRdy_Tmr, Convert.ToDouble(NumUpDwn_Synch_BusbrRdy_Tmr.Value), NumUpDwn_Synch_BusbrRdy_Tmr.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_MinExpPow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MinExpPow.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(TrckBr_MinExpPow, Convert.ToDouble(NumUpDwn_MinExpPow.Value), NumUpDwn_MinExpPow.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_ExpPowRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_ExpPowRamp.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(TrckBr_ExpPowRamp, Convert.ToDouble(NumUpDwn_ExpPowRamp.Value), NumUpDwn_ExpPowRamp.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_FreqBarrier_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_FreqBarrier.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(TrckBr_FreqBarrier, Convert.ToDouble(NumUpDwn_FreqBarrier.Value), NumUpDwn_FreqBarrier.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_SpeedPulseMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseMin.ValueChanged
        If AllEvntEnb = True Then
            ' The up-down value is divided by 10 and rounded to an Int32 before it goes to the
            ' bar, so the bar moves in steps of ten units. Convert.ToInt32 on a Decimal rounds
            ' half to even: 125 gives 12.5 and becomes 12, while 135 gives 13.5 and becomes 14.
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMin, Convert.ToInt32(NumUpDwn_SpeedPulseMin.Value / 10), NumUpDwn_SpeedPulseMin.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_SpeedPulseMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseMax.ValueChanged
        If AllEvntEnb = True Then
            ' Same divide-by-10 rounding as the minimum handler, so min and max land on the same
            ' coarse bar scale.
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMax, Convert.ToInt32(NumUpDwn_SpeedPulseMax.Value / 10), NumUpDwn_SpeedPulseMax.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_SpeedPulseDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseDelay.ValueChanged
        If AllEvntEnb = True Then
            ' The delay uses the same tenfold reduction. For example, 250 becomes bar value 25.
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseDelay, Convert.ToInt32(NumUpDwn_SpeedPulseDelay.Value / 10), NumUpDwn_SpeedPulseDelay.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_VoltPulseMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseMin.ValueChanged
        If AllEvntEnb = True Then
            ' The voltage pulse trio mirrors the speed pulse trio: each value is divided by 10,
            ' rounded half to even, then passed with DecimalPlaces.
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMin, Convert.ToInt32(NumUpDwn_VoltPulseMin.Value / 10), NumUpDwn_VoltPulseMin.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_VoltPulseMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseMax.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMax, Convert.ToInt32(NumUpDwn_VoltPulseMax.Value / 10), NumUpDwn_VoltPulseMax.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_VoltPulseDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseDelay.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseDelay, Convert.ToInt32(NumUpDwn_VoltPulseDelay.Value / 10), NumUpDwn_VoltPulseDelay.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' Steps the factor bar up by one. The Maximum check matters because setting TrackBar.Value
    ''' above Maximum throws ArgumentOutOfRangeException. A value set from code raises ValueChanged,
    ''' not Scroll.
    ''' </summary>
    Private Sub Btn_ExpPowFactor_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Up.Click
        If AllEvntEnb = True Then
            If TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Maximum Then
                TrckBr_ExpPowFactor.Value += 1
            End If
        End If
    End Sub
    Private Sub Btn_ExpPowFactor_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Down.Click
        If AllEvntEnb = True Then
            ' The Minimum check guards the lower bound the same way, so repeated clicks stop at
            ' the bar's limit instead of throwing.
            If TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Minimum Then
                TrckBr_ExpPowFactor.Value -= 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' The bar holds ten times the voltage, so bar 2300 shows 230.0. Assigning the up-down raises
    ''' its ValueChanged handler, which writes the bar back, updates the phase-to-phase box and
    ''' refreshes the labels again. The label refresh therefore runs once from there and once from
    ''' here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVlt3.Value = Convert.ToDecimal(TrckBr_Cnfg_GnNomVlt3.Value) / Convert.ToDecimal(10)
            ' Both generator and mains voltage limit labels are recomputed because they depend on
            ' this nominal value. The argument 255 is passed as it stands.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            ' Redraws displayed values after the limit labels change, so shown readings use the
            ' new nominal.
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb = True Then
            ' Converts the up-down value back to the bar's tenfold integer scale, for example
            ' 230.5 becomes 2305. Assigning a bar value outside the bar's Minimum or Maximum would
            ' throw.
            TrckBr_Cnfg_GnNomVlt3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            ' Derives the phase-to-phase nominal by multiplying by CoefPhNTPhPh.
            ' NumericUpDown.Value throws if the product falls outside that control's range.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = (Convert.ToDecimal(NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh))
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. Converts
    ''' phase-to-phase back to phase-neutral by dividing by 1.732: 400 becomes about 230.95. The
    ''' result is then clamped into the phase-neutral up-down's range before assigning, because an
    ''' out-of-range Value would throw.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)
            Dim temp As Decimal = (NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D)
            If (temp < NumUpDwn_Cnfg_GnNomVlt3.Minimum) Then
                temp = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If (temp > NumUpDwn_Cnfg_GnNomVlt3.Maximum) Then
                temp = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            ' This assignment triggers the phase-neutral ValueChanged handler above (while
            ' AllEvntEnb holds), which recomputes phase-to-phase from CoefPhNTPhPh and refreshes
            ' the voltage limit labels.
            NumUpDwn_Cnfg_GnNomVlt3.Value = temp
        End If
    End Sub
    ''' <summary>
    ''' Also has no Handles clause. It only converts the bar's tenfold integer to the up-down value,
    ''' and the up-down's own handler does the rest.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = Convert.ToDecimal(TrckBr_Cnfg_GnNomVltPhPh3.Value) / Convert.ToDecimal(10)
        End If
    End Sub
    ''' <summary>
    ''' Frequency uses the same tenfold bar scale: bar 500 shows 50.0. Both generator and mains
    ''' frequency limit labels are refreshed because they follow the nominal frequency.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = Convert.ToDecimal(TrckBr_Cnfg_GnNomFrq3.Value) / Convert.ToDecimal(10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb = True Then
            ' Writes the bar as frequency times ten, rounded half to even by Convert.ToInt32, then
            ' refreshes the same two label sets as the scroll path.
            TrckBr_Cnfg_GnNomFrq3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Overcurrent uses a one-to-one scale between bar and up-down, with no factor of ten.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur3.Value = Convert.ToDecimal(TrckBr_Cnfg_GnOvrCur3.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb = True Then
            ' A fractional up-down value is rounded to the nearest integer, half to even, before
            ' it goes to the bar.
            TrckBr_Cnfg_GnOvrCur3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)
        End If
    End Sub
    ''' <summary>
    ''' Sets the CT secondary value to 1 when checked and 5 when unchecked. This handler is not
    ''' gated by AllEvntEnb, so it also fires when code changes the check box.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked = True Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrmm/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the idle-speed-stop bar on the same one-to-one scale as its up-down.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Unlike most handlers here, this scroll is not gated by AllEvntEnb. Setting the up-down then
    ''' raises its ValueChanged, which writes the bar back when events are enabled.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToDecimal(TrckBr_Cnfg_IdlSpdStop_Tmr.Value)
    End Sub

#End Region
    ''' <summary>
    ''' Entry point after connection parameters are chosen. Type 1 is TCP, 2 is SCADA, 3 is USB and
    ''' 4 is serial. Any other code runs no connect routine, but the monitoring checks below still
    ''' run against the current ConnectStatus.
    ''' </summary>
    Public Sub Remote_Connect()
        ''''''''' -->> Check and set connection port <<-- '''''''''''''''''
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
        ' With monitoring cancelled, SCADA is started instead of polling. Each connect routine
        ' sets FirstTimeDataReady to True before calling FindDevice, and while it is still True
        ' the manual read buttons are disabled.
        If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf (ConnectStatus And Not (ConnectionDataPack.CancelMonitoring)) Then
            ' When connected without cancellation, periodic polling takes over. Form_StopPollTimer
            ' is the counterpart that turns it off.
            PollingTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs only meaningful work when ConnectStatus is already True. Otherwise it just clears the
    ''' form buttons and the connection icon.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        ''''''''' -->> Check and set connection port <<-- '''''''''''''''''
        Dim DeviceInfo As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = ConnectionType2.TCP
            FirstTimeDataReady = True                                                '-->> Set TRUE for read first data just one time(no polling)
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            ' FindDevice returns text describing the attached device, and only that text decides
            ' whether the form is unlocked.
            DeviceInfo = FindDevice()
            ' InStr returns the 1-based position of a match or 0. The positions are combined with
            ' bitwise Or, so the result is nonzero when any model string appears. For example, a
            ' reply starting with "D545" gives 1 Or 0 Or 0 Or 0 Or 0 = 1, which the If treats as
            ' True.
            If (InStr(DeviceInfo, "D701") Or InStr(DeviceInfo, "D500") Or InStr(DeviceInfo, "D700") Or InStr(DeviceInfo, "D545") Or InStr(DeviceInfo, "D509")) Then
                SetMainFrmBtn()
                ' Over TCP, the ModBus address, TCP port, Ethernet enable and both IP address
                ' groups are locked, and the connection icon uses CnctTypImg index 1.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ' An unrecognized device is treated like no connection: controls are cleared and
                ' the icon is removed.
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Matches the TCP routine step for step, including ConnectType TCP and icon index 1. Only the
    ''' ConnectionType code that selects it differs.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        ''''''''' -->> Check and set connection port <<-- '''''''''''''''''
        Dim DeviceInfo As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = ConnectionType2.TCP
            FirstTimeDataReady = True                                                '-->> Set TRUE for read first data just one time(no polling)
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DeviceInfo = FindDevice()
            If (InStr(DeviceInfo, "D701") Or InStr(DeviceInfo, "D500") Or InStr(DeviceInfo, "D700") Or InStr(DeviceInfo, "D545") Or InStr(DeviceInfo, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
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
    ''' <summary>
    ''' Differs from the TCP routine only in recording ConnectType as Web.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        ''''''''' -->> Check and set connection port <<-- '''''''''''''''''
        Dim DeviceInfo As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = ConnectionType2.Web
            FirstTimeDataReady = True                                                '-->> Set TRUE for read first data just one time(no polling)
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DeviceInfo = FindDevice()
            If (InStr(DeviceInfo, "D701") Or InStr(DeviceInfo, "D500") Or InStr(DeviceInfo, "D700") Or InStr(DeviceInfo, "D545") Or InStr(DeviceInfo, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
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
    ''' <summary>
    ''' After a recognized USB device is found, the Ethernet enable, IP address group and
    ''' BtMdTlStrpMnItm stay enabled, unlike the TCP path. The ModBus address, TCP port and user IP
    ''' group are locked, and the icon uses index 2.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        ''''''''' -->> Check and set connection port <<-- '''''''''''''''''
        Dim DeviceInfo As String
        If ConnectStatus Then
            RequestPending = False
            ConnectType = ConnectionType2.USB
            FirstTimeDataReady = True                                                    '-->> Set TRUE for read first data just one time(no polling)
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DeviceInfo = FindDevice()
            If (InStr(DeviceInfo, "D701") Or InStr(DeviceInfo, "D500") Or InStr(DeviceInfo, "D700") Or InStr(DeviceInfo, "D545") Or InStr(DeviceInfo, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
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
        ''''''''' -->> Check and set connection port <<-- '''''''''''''''''
        Dim DeviceInfo As String
        ' The serial routine copies port name, baud rate and parity from MBSerPort and sets the
        ' request flags before checking ConnectStatus. Those values are therefore recorded even
        ' when the connection failed, unlike the other routines.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity
        RequestPending = False                                                          '-->> Flag if Request repeat is happen
        ConnectType = ConnectionType2.RS232                                             '-->> to use modbusTCP or RTU
        FirstTimeDataReady = True                                                       '-->> Set TRUE for read first data just one time(no polling)
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            DeviceInfo = FindDevice()
            If (InStr(DeviceInfo, "D701") Or InStr(DeviceInfo, "D500") Or InStr(DeviceInfo, "D700") Or InStr(DeviceInfo, "D545") Or InStr(DeviceInfo, "D509")) Then
                ' While a recognized device is attached over serial, the RS-485 enable, baud and
                ' ModBus address are locked. BtMdTlStrpMnItm is disabled before SetMainFrmBtn,
                ' which does not touch it, so it stays disabled.
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                ' Serial uses icon index 0, and both IP address groups remain editable.
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()

                ' For an unrecognized device, the RS-485 settings and ModBus address are
                ' re-enabled after clearing, so the user can change serial parameters and retry.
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
    ''' Enables the read and event-read buttons and the counters-reset controls. The write button is
    ''' only enabled when DeviceIsWriteable. This method never disables the write button, so that is
    ''' left to ClrMainFrmBtn.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True                                                                               '-->> Enable read Events 
        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
        End If
        SetClrCntrsRstBtn(True)
    End Sub
    ''' <summary>
    ''' The counterpart of SetMainFrmBtn, and broader in scope. It also disables BtMdTlStrpMnItm and
    ''' the keyboard group, clears SimButEnb and resets all three status LEDs to PrgStsLedImg index
    ''' 0.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False                                                                               '-->> Disable read Events 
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
    ''' Stops polling only if it is running. Remote_Connect turns it back on through Enabled when a
    ''' later connection is made without monitoring cancelled.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
End Class
End Namespace
