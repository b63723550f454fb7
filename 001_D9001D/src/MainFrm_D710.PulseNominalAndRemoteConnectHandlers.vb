' Keeps paired numeric boxes and track bars in step for synchronization, pulse and nominal
' configuration settings, and sets up a remote device connection. Every handler that AllEvntEnb
' gates does nothing while it is False, so code can load values without the change spreading to
' the paired control or to the limit labels. Remote_Connect must run after ConnectionDataPack is
' filled in. It calls one transport routine, and that routine reads ConnectStatus, asks FindDevice
' for the device type and enables or clears the form's buttons. Remote_Connect then reads
' ConnectStatus and CancelMonitoring to start either SCADA or the polling timer, which
' Form_StopPollTimer later stops.
Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each numeric box passes its value and its DecimalPlaces to SetTrackBar_SynchronizationValue,
    ''' so that shared routine alone decides how the value is scaled onto the matching track bar.
    ''' </summary>
    Private Sub nmUpDown_FixedPowerFactorIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorIGain, Convert.ToDouble(nmUpDown_FixedPowerFactorIGain.Value), nmUpDown_FixedPowerFactorIGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_FixedPowerFactorDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorDGain, Convert.ToDouble(nmUpDown_FixedPowerFactorDGain.Value), nmUpDown_FixedPowerFactorDGain.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_ParallelCheckDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ParallelCheckDelay.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(trcBr_ParallelCheckDelay, Convert.ToDouble(nmUpDown_ParallelCheckDelay.Value), nmUpDown_ParallelCheckDelay.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_ReversePowerLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ReversePowerLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(trcBr_ReversePowerLimit, Convert.ToDouble(nmUpDown_ReversePowerLimit.Value), nmUpDown_ReversePowerLimit.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_RoCoFLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RoCoFLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(trcBr_RoCoFLimit, Convert.ToDouble(nmUpDown_RoCoFLimit.Value), nmUpDown_RoCoFLimit.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_VectorShiftLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VectorShiftLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(trcBr_VectorShiftLimit, Convert.ToDouble(nmUpDown_VectorShiftLimit.Value), nmUpDown_VectorShiftLimit.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern as the synchronization boxes above, with the busbar ready timer box as
    ''' the source.
    ''' </summary>
    Private Sub NumUpDwn_Synch_BusbrRdy_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Synch_BusbrRdy_Tmr.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_Synch_BusbrRdy_Tmr, Convert.ToDouble(NumUpDwn_Synch_BusbrRdy_Tmr.Value), NumUpDwn_Synch_BusbrRdy_Tmr.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_MinExpPow_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_MinExpPow.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_MinExpPow, Convert.ToDouble(NumUpDwn_MinExpPow.Value), NumUpDwn_MinExpPow.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_ExpPowRamp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_ExpPowRamp.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_ExpPowRamp, Convert.ToDouble(NumUpDwn_ExpPowRamp.Value), NumUpDwn_ExpPowRamp.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_FreqBarrier_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_FreqBarrier.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_FreqBarrier, Convert.ToDouble(NumUpDwn_FreqBarrier.Value), NumUpDwn_FreqBarrier.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The pulse boxes divide by 10 before handing over the value, so the track bar works in tens.
    ''' Convert.ToInt32 rounds a Decimal to the nearest whole number, with halves going to the even
    ''' neighbour: 125 gives 12.5 and becomes 12, while 135 gives 13.5 and becomes 14.
    ''' </summary>
    Private Sub NumUpDwn_SpeedPulseMin_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_SpeedPulseMin.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMin, Convert.ToInt32(NumUpDwn_SpeedPulseMin.Value / 10), NumUpDwn_SpeedPulseMin.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' Scaled the same way as SpeedPulseMin: a box value of 3000 reaches the track bar as 300.
    ''' </summary>
    Private Sub NumUpDwn_SpeedPulseMax_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_SpeedPulseMax.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMax, Convert.ToInt32(NumUpDwn_SpeedPulseMax.Value / 10), NumUpDwn_SpeedPulseMax.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_SpeedPulseDelay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_SpeedPulseDelay.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseDelay, Convert.ToInt32(NumUpDwn_SpeedPulseDelay.Value / 10), NumUpDwn_SpeedPulseDelay.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The voltage pulse boxes use the same divide-by-10 and round-to-even conversion as the speed
    ''' pulse boxes.
    ''' </summary>
    Private Sub NumUpDwn_VoltPulseMin_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_VoltPulseMin.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMin, Convert.ToInt32(NumUpDwn_VoltPulseMin.Value / 10), NumUpDwn_VoltPulseMin.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_VoltPulseMax_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_VoltPulseMax.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMax, Convert.ToInt32(NumUpDwn_VoltPulseMax.Value / 10), NumUpDwn_VoltPulseMax.DecimalPlaces)
        End If
    End Sub
    Private Sub NumUpDwn_VoltPulseDelay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_VoltPulseDelay.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseDelay, Convert.ToInt32(NumUpDwn_VoltPulseDelay.Value / 10), NumUpDwn_VoltPulseDelay.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The Maximum check is needed because setting TrackBar.Value above Maximum throws
    ''' ArgumentOutOfRangeException. A programmatic change like this raises the track bar's
    ''' ValueChanged event but not Scroll.
    ''' </summary>
    Private Sub Btn_ExpPowFactor_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Up.Click
        If AllEvntEnb Then
            If (TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Maximum) Then
                TrckBr_ExpPowFactor.Value += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is the mirror of the Up button. At Minimum the click is ignored rather than letting the
    ''' setter throw.
    ''' </summary>
    Private Sub Btn_ExpPowFactor_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Down.Click
        If AllEvntEnb Then
            If (TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Minimum) Then
                TrckBr_ExpPowFactor.Value -= 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds the phase-to-neutral voltage in tenths: 2300 becomes 230.0 through
    ''' Decimal division. Setting the box raises its ValueChanged handler, which also runs the label
    ''' and refresh calls, so those calls run twice per scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt3.Value = TrckBr_Cnfg_GnNomVlt3.Value / 10D
            ' The limit label routines get 255 as their argument every time in this file.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Writes the value back to the track bar in tenths, then derives the phase-to-phase box by
    ''' multiplying by CoefPhNTPhPh. If either result falls outside the target control's range, the
    ''' Value setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_GnNomVlt3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            ' Setting the phase-to-phase box starts that box's handler, which divides by 1.732 and
            ' writes back into this box. NumericUpDown raises ValueChanged only when the value
            ' actually differs, so the back-and-forth ends on the first write that leaves a value
            ' unchanged.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt3.Value) * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Handles the phase-to-phase voltage box: it updates that box's track bar in tenths and works
    ''' back to the phase-to-neutral value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        Dim LclTemp As Decimal
        If (AllEvntEnb) Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)
            ' Uses 1.732 as the divisor: 400.0 becomes about 230.95. The result is clamped to the
            ' phase-to-neutral box's Minimum and Maximum before it is assigned, so an extreme
            ' phase-to-phase entry cannot make the Value setter throw.
            LclTemp = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            If (LclTemp < NumUpDwn_Cnfg_GnNomVlt3.Minimum) Then
                LclTemp = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If LclTemp > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then
                LclTemp = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt3.Value = LclTemp
        End If
    End Sub

    ''' <summary>
    ''' Scales tenths from the track bar into the phase-to-phase box. The rest of the work is done
    ''' by that box's ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' The frequency track bar also holds tenths: 500 becomes 50.0. Only the frequency limit labels
    ''' are refreshed here; the display refresh that the voltage path calls is not called.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = TrckBr_Cnfg_GnNomFrq3.Value / 10D
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Converts the box value back to tenths for the track bar with round-to-even conversion. It
    ''' then reruns both frequency label routines, so a scroll runs them twice.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_GnNomFrq3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The overcurrent pair maps one to one with no scaling, unlike the voltage and frequency
    ''' pairs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If (AllEvntEnb) Then
            ' Convert.ToInt32 rounds any fractional box value to the nearest whole number, with
            ' halves going to even, before the track bar gets it.
            TrckBr_Cnfg_GnOvrCur3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)
        End If
    End Sub

    ''' <summary>
    ''' Not gated by AllEvntEnb, so it also runs when code changes the check box. Checked selects 1
    ''' for the CT secondary box and unchecked selects 5. Any exception from SetNumUpDwnValue is
    ''' swallowed and the box keeps its old value.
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
    ''' Copies the idle speed stop timer value to its track bar one to one, rounding it to a whole
    ''' number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If (AllEvntEnb) Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Runs even while AllEvntEnb is False. The box's ValueChanged handler then pushes the same
    ''' value back to the track bar, which raises no further Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub

    '----- remote part
    Public Sub Remote_Connect()
        ' Picks the connect routine from the connection type in ConnectionDataPack. Any other type
        ' value runs no connect routine, and the status check below then uses whatever
        ' ConnectStatus already holds.
        Select Case (ConnectionDataPack.ConnectionType)
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case ConnectionTypes.USB
                Remote_USB_Connect()
            Case ConnectionTypes.SCADA
                Remote_Scada_Connect()
            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select

        ' Runs only when connected. If CancelMonitoring is True, the read-from-device and
        ' read-from-file buttons are disabled on a first data pass and SCADA is started. If it is
        ' False, the polling timer is started. With no connection, neither is started.
        If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
            If (FirstTimeDataReady) Then
                '--- Disable Request File Button
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            '--- Start scada here
            ScadaStart()
        ElseIf (ConnectStatus And (Not ConnectionDataPack.CancelMonitoring)) Then
            '--- Start polling here
            PollingTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The TCP, SCADA and WebSCADA routines follow the same steps. They reset RequestPending,
    ''' record ConnectType, mark FirstTimeDataReady and copy CancelMonitoring, then check the string
    ''' returned by FindDevice.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim RetStr As String
        '---Get connect status
        If (ConnectStatus) Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            '--- Get cancel monitoring or not value to analysis data here
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            '--- First check device type
            RetStr = FindDevice()
            ' InStr gives the 1-based position of each device name, or 0 if it is absent. Or-ing
            ' these integers is nonzero whenever any name appears: a reply starting with D710
            ' gives 1 and is accepted, and a reply containing none of the four names gives 0.
            If (InStr(RetStr, "D711") Or InStr(RetStr, "D500") Or InStr(RetStr, "D700") Or InStr(RetStr, "D710")) Then
                SetMainFrmBtn()
                ' Over TCP, the boot-mode menu item, the Modbus address and port, the Ethernet
                ' enable box and both IP address groups are locked. CnctTypImg(1) marks the
                ' connection type in the status strip.
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '---
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ' An unrecognised device is handled the same way as no connection at all: the main
                ' buttons are cleared and the connection-type image is removed.
                ClrMainFrmBtn()
                '---
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            '---
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same steps and control states as the TCP routine, including ConnectType 1 and CnctTypImg(1).
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        Dim RetStr As String
        '---Get connect status
        If (ConnectStatus) Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            '--- Get cancel monitoring or not value to analysis data here
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            '--- First check device type
            RetStr = FindDevice()
            If (InStr(RetStr, "D711") Or InStr(RetStr, "D500") Or InStr(RetStr, "D700") Or InStr(RetStr, "D710")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '---
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                '---
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            '---
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Also the same as the TCP routine, except that ConnectType is set to 5. The status strip
    ''' still shows CnctTypImg(1).
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        Dim RetStr As String
        '---Get connect status
        If (ConnectStatus) Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            '--- Get cancel monitoring or not value to analysis data here
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            '--- First check device type
            RetStr = FindDevice()
            If (InStr(RetStr, "D711") Or InStr(RetStr, "D500") Or InStr(RetStr, "D700") Or InStr(RetStr, "D710")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '---
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                '---
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            '---
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The USB path records ConnectType 2 and shows CnctTypImg(2). Unlike TCP, it keeps the
    ''' boot-mode menu item, the Ethernet enable box and the device IP address group enabled, and
    ''' locks only the user IP group and the Modbus fields.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim RetStr As String
        '---Get connect status
        If (ConnectStatus) Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True
            '--- Get cancel monitoring or not value to analysis data here
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            '--- First check device type
            RetStr = FindDevice()
            If (InStr(RetStr, "D711") Or InStr(RetStr, "D500") Or InStr(RetStr, "D700") Or InStr(RetStr, "D710")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '---
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                '---
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            '---
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other transports, this routine copies the port name, baud rate and parity from
    ''' MBSerPort and sets the request and first-data flags before checking ConnectStatus. Those
    ''' values are updated even when the connection has failed.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        '--- Update port name and baud here
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ' Stores the Parity enum as its integer value.
        ParitySet = CInt(MBSerPort.Parity)
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        '--- Get cancel monitoring or not value to analysis data here
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        '---Get connect status
        Dim RetStr As String
        If (ConnectStatus) Then
            '--- First check device type
            RetStr = FindDevice()
            ' The serial path accepts only D700, D710 and D711; a reply containing only D500 falls
            ' to the else branch.
            If (InStr(RetStr, "D700") Or InStr(RetStr, "D710") Or InStr(RetStr, "D711")) Then
                '--- Clear communication system configuration
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                '--- Set some objects enable or disables
                ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()
                '--- Enable Communication configuration
                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                '---
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                '--- Clear communication system configuration
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                '---
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            '---
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Enables reading from the device and reading events. The write button is turned on only when
    ''' DeviceIsWriteable is True; this routine never turns it off, so a write button left enabled
    ''' stays enabled until ClrMainFrmBtn runs.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
        End If
        '-----
        SetClrCntrsRstBtn(True)
    End Sub
    ''' <summary>
    ''' Disables every device action on the main form, turns off simulation buttons through
    ''' SimButEnb and sets all three connection status LEDs to the first PrgStsLedImg image. Every
    ''' failed or unrecognised connect path ends here.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        '--- Disable Mainfrm buttons
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrToDev.Enabled = False
        '---
        BtMdTlStrpMnItm.Enabled = False
        '-----
        SetClrCntrsRstBtn(False)
        '----
        GrpBx_Gnrl_KeyBrd.Enabled = False
        SimButEnb = False
        '---
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub
    '---
    Public Sub Form_StopPollTimer()
        '--- Stop PollTimer
        If (PollingTimer.Enabled) Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
End Class
End Namespace
