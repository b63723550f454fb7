' Keeps each numeric box on the configuration page in step with its paired trackbar, and connects
' to the device over the chosen link. The paired-control handlers copy values only while
' AllEvntEnb is true. Some pairs convert scale on the way: the voltage and frequency trackbars
' hold tenths, and the pulse trackbars hold a tenth of the box value. Remote_Connect runs one
' per-link routine, picked by ConnectionDataPack.ConnectionType. Each routine reads ConnectStatus,
' which must already be set, and asks FindDevice for the model. It then enables or clears the
' form's buttons through SetMainFrmBtn or ClrMainFrmBtn. Remote_Connect then starts either SCADA
' streaming or PollingTimer, and Form_StopPollTimer stops that timer.
Imports System.Drawing
Imports System.Windows.Forms

Imports System.IO.Ports
Imports System.Management
Imports System.Threading.Timer
Imports Microsoft.Win32
Imports System.Drawing.Color

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "   Configuration"

    ''' <summary>
    ''' While AllEvntEnb is false this handler does nothing, so code can load the box without moving
    ''' the trackbar. The fixed power factor and protection handlers below follow the same pattern,
    ''' passing the box's DecimalPlaces so the trackbar value can be scaled to match.
    ''' </summary>
    Private Sub nmUpDown_FixedPowerFactorGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorGGain.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorGGain, nmUpDown_FixedPowerFactorGGain.Value, nmUpDown_FixedPowerFactorGGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_FixedPowerFactorPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorPGain.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorPGain, nmUpDown_FixedPowerFactorPGain.Value, nmUpDown_FixedPowerFactorPGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_FixedPowerFactorIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorIGain.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorIGain, nmUpDown_FixedPowerFactorIGain.Value, nmUpDown_FixedPowerFactorIGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_FixedPowerFactorDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorDGain.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_FixedPowerFactorDGain, nmUpDown_FixedPowerFactorDGain.Value, nmUpDown_FixedPowerFactorDGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_ParallelCheckDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ParallelCheckDelay.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_ParallelCheckDelay, nmUpDown_ParallelCheckDelay.Value, nmUpDown_ParallelCheckDelay.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_ReversePowerLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ReversePowerLimit.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_ReversePowerLimit, nmUpDown_ReversePowerLimit.Value, nmUpDown_ReversePowerLimit.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_RoCoFLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RoCoFLimit.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_RoCoFLimit, nmUpDown_RoCoFLimit.Value, nmUpDown_RoCoFLimit.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_VectorShiftLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VectorShiftLimit.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_VectorShiftLimit, nmUpDown_VectorShiftLimit.Value, nmUpDown_VectorShiftLimit.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_Synch_BusbrRdy_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Synch_BusbrRdy_Tmr.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_Synch_BusbrRdy_Tmr, NumUpDwn_Synch_BusbrRdy_Tmr.Value, NumUpDwn_Synch_BusbrRdy_Tmr.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_MinExpPow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_MinExpPow.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_MinExpPow, NumUpDwn_MinExpPow.Value, NumUpDwn_MinExpPow.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_ExpPowRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_ExpPowRamp.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_ExpPowRamp, NumUpDwn_ExpPowRamp.Value, NumUpDwn_ExpPowRamp.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_FreqBarrier_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_FreqBarrier.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_FreqBarrier, NumUpDwn_FreqBarrier.Value, NumUpDwn_FreqBarrier.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The trackbar works in tenths of the box value. CInt on the Decimal quotient uses banker's
    ''' rounding, so 250 becomes 25, 245 becomes 24 and 255 becomes 26. The other speed and voltage
    ''' pulse handlers divide the same way.
    ''' </summary>
    Private Sub NumUpDwn_SpeedPulseMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseMin.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMin, CInt(NumUpDwn_SpeedPulseMin.Value / 10), NumUpDwn_SpeedPulseMin.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_SpeedPulseMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseMax.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseMax, CInt(NumUpDwn_SpeedPulseMax.Value / 10), NumUpDwn_SpeedPulseMax.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_SpeedPulseDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SpeedPulseDelay.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_SpeedPulseDelay, CInt(NumUpDwn_SpeedPulseDelay.Value / 10), NumUpDwn_SpeedPulseDelay.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_VoltPulseMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseMin.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMin, CInt(NumUpDwn_VoltPulseMin.Value / 10), NumUpDwn_VoltPulseMin.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_VoltPulseMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseMax.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseMax, CInt(NumUpDwn_VoltPulseMax.Value / 10), NumUpDwn_VoltPulseMax.DecimalPlaces)
        End If
    End Sub

    Private Sub NumUpDwn_VoltPulseDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_VoltPulseDelay.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(TrckBr_VoltPulseDelay, CInt(NumUpDwn_VoltPulseDelay.Value / 10), NumUpDwn_VoltPulseDelay.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The Maximum check is needed because assigning a TrackBar value above Maximum throws
    ''' ArgumentOutOfRangeException. At the limit, the click is simply ignored.
    ''' </summary>
    Private Sub Btn_ExpPowFactor_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Up.Click
        If AllEvntEnb Then
            If TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Maximum Then
                TrckBr_ExpPowFactor.Value += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Likewise stops at Minimum, so the decrement never pushes the trackbar below its range.
    ''' </summary>
    Private Sub Btn_ExpPowFactor_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpPowFactor_Down.Click
        If AllEvntEnb Then
            If TrckBr_ExpPowFactor.Value <> TrckBr_ExpPowFactor.Minimum Then
                TrckBr_ExpPowFactor.Value -= 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The trackbar holds tenths of a volt, so a position of 2300 gives 230.0. Setting the box
    ''' raises its own ValueChanged, which also updates the phase-to-phase value and refreshes the
    ''' limit labels. The label and display refresh therefore runs twice on a scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt3.Value = CType(TrckBr_Cnfg_GnNomVlt3.Value, Decimal) / 10
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb Then
            ' Multiplies back to tenths for the trackbar; a box value of 230.5 puts the trackbar
            ' at 2305.
            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10
            ' Derives the phase-to-phase nominal voltage from the phase-to-neutral one using
            ' CoefPhNTPhPh, so both boxes stay consistent after any change here.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CType(NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh, Decimal)
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Declared without a Handles clause, so it runs only when attached to the event explicitly. It
    ''' converts a phase-to-phase voltage back to phase-to-neutral.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            Dim LclPhNVal As Decimal
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10
            ' 1.732 approximates the square root of 3, so an entry of 400.0 gives about 230.95.
            LclPhNVal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            ' The result is clamped to the phase-to-neutral box's range before assignment. A
            ' NumericUpDown throws if Value is set outside Minimum..Maximum.
            If LclPhNVal < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then LclPhNVal = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            If LclPhNVal > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then LclPhNVal = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            NumUpDwn_Cnfg_GnNomVlt3.Value = LclPhNVal
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CType(TrckBr_Cnfg_GnNomVltPhPh3.Value, Decimal) / 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb Then
            ' The frequency trackbar is in tenths of a hertz, so 500 gives 50.0; the generator and
            ' mains frequency limit labels are redrawn to follow the new nominal.
            NumUpDwn_Cnfg_GnNomFrq3.Value = CType(TrckBr_Cnfg_GnNomFrq3.Value, Decimal) / 10
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            GensFrqLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb Then
            ' Over-current uses a one-to-one scale between trackbar and box, with no conversion.
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    ''' <summary>
    ''' Not gated by AllEvntEnb, so loading the check box from code also rewrites the box. Checked
    ''' selects 1 and unchecked selects 5. Any exception from SetNumUpDwnValue is caught and
    ''' discarded, leaving the box unchanged.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked = True Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Unlike its partner, this Scroll handler copies the value even when AllEvntEnb is false.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub


#End Region


#Region "   Connect"

    ''' <summary>
    ''' The dispatch maps 1 to TCP, 2 to SCADA, 3 to USB and 4 to serial. Any other value runs no
    ''' link routine, but the start-up logic below still acts on whatever ConnectStatus already
    ''' holds. ConnectType uses its own numbering: each routine writes its own value.
    ''' </summary>
    Public Sub Remote_Connect()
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

        ' And on Booleans evaluates both sides. With CancelMonitoring set, SCADA streaming starts
        ' instead of polling. The read buttons, just enabled by SetMainFrmBtn, are turned off
        ' again whenever FirstTimeDataReady is true. Each link routine sets FirstTimeDataReady to
        ' true after a successful connect.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf ConnectStatus And (Not (ConnectionDataPack.CancelMonitoring)) Then
            PollingTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Over TCP, ConnectType becomes 1. The Modbus address, TCP port, Ethernet enable and both IP
    ''' address groups are locked, and the boot-mode menu item BtMdTlStrpMnItm is disabled. The
    ''' status strip shows connection icon 1.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim DevKind As String
        If ConnectStatus Then
            RequestPending = False ' Show to knokc timers, that there is no active request, at the very start
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            ' FindDevice supplies the model string tested below. Its result decides whether the
            ' form is opened for use or cleared.
            DevKind = FindDevice()

            ' InStr returns the 1-based position of the tag, or 0 when it is absent. Or on these
            ' integers is bitwise, so the test passes when any tag appears. For "D700MK2" the
            ' "D700" check returns 1, the rest return 0, and 1 is nonzero, so it is true.
            If InStr(DevKind, "D701") Or
                InStr(DevKind, "D500") Or
                InStr(DevKind, "D700") Or
                InStr(DevKind, "D545") Or
                InStr(DevKind, "D509") Or
                InStr(DevKind, "D702") Then

                SetMainFrmBtn()

                BtMdTlStrpMnItm.Enabled = False

                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ' An unrecognised model is handled like a failed connection: buttons and status
                ' LEDs are cleared and no link icon is shown.
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the TCP routine, including ConnectType 1, the same locked settings and
    ''' connection icon 1. The ConnectionType value that selects this routine is 2.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        Dim DevKind As String
        If ConnectStatus Then
            RequestPending = False ' Show to knokc timers, that there is no active request, at the very start
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DevKind = FindDevice()

            If InStr(DevKind, "D701") Or
                InStr(DevKind, "D500") Or
                InStr(DevKind, "D700") Or
                InStr(DevKind, "D545") Or
                InStr(DevKind, "D509") Or
                InStr(DevKind, "D702") Then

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
    ''' Same steps as the TCP routine, but it records ConnectType 5; the status strip still shows
    ''' icon 1. Remote_Connect's dispatch does not call it.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        Dim DevKind As String
        If ConnectStatus Then
            RequestPending = False ' Show to knokc timers, that there is no active request, at the very start
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DevKind = FindDevice()

            If InStr(DevKind, "D701") Or
                InStr(DevKind, "D500") Or
                InStr(DevKind, "D700") Or
                InStr(DevKind, "D545") Or
                InStr(DevKind, "D509") Or
                InStr(DevKind, "D702") Then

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
    ''' Over USB, ConnectType becomes 2 and connection icon 2 is shown. This link differs from the
    ''' network links in what it leaves open.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim DevKind As String
        If ConnectStatus Then
            RequestPending = False ' Show to knokc timers, that there is no active request, at the very start
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DevKind = FindDevice()

            If InStr(DevKind, "D701") Or
                InStr(DevKind, "D500") Or
                InStr(DevKind, "D700") Or
                InStr(DevKind, "D545") Or
                InStr(DevKind, "D509") Or
                InStr(DevKind, "D702") Then

                SetMainFrmBtn()

                ' The boot-mode menu item, the Ethernet enable and the IP address group stay
                ' usable over this link. The Modbus address, TCP port and user IP group stay
                ' locked.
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
        Dim DevKind As String
        ' The port name, baud rate and parity are copied from MBSerPort before ConnectStatus is
        ' checked. The request and connect-type state is also reset first, so all of it is
        ' recorded even when the connection failed.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity
        RequestPending = False ' Show to knokc timers, that there is no active request, at the very start
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            DevKind = FindDevice()
            If InStr(DevKind, "D701") Or
                InStr(DevKind, "D500") Or
                InStr(DevKind, "D700") Or
                InStr(DevKind, "D545") Or
                InStr(DevKind, "D509") Or
                InStr(DevKind, "D702") Then


                ' While connected over RS-485, the RS-485 enable, its baud rate and the Modbus
                ' address are locked, and both IP groups are opened for editing. The status strip
                ' shows connection icon 0.
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False


                ChckBx_Cnfg_EthrntEnb.Enabled = True

                SetMainFrmBtn()

                GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ' For an unrecognised model the RS-485 settings are re-enabled so the link can be
                ' reconfigured, besides clearing the form.
                ClrMainFrmBtn()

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
    ''' Enables reading and event retrieval. The write button is only ever switched on here, and
    ''' only when DeviceIsWriteable holds. Otherwise it keeps its previous state, which
    ''' ClrMainFrmBtn leaves disabled. The counter-reset controls are enabled through
    ''' SetClrCntrsRstBtn.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True

        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
        End If

        SetClrCntrsRstBtn(True)
    End Sub

    ''' <summary>
    ''' Disables every device action, including the write and boot-mode items, the keyboard group
    ''' and the simulated buttons. It also sets all three connection-status LEDs back to image 0, so
    ''' the form shows no live link.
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
    ''' <summary>
    ''' Acts only when PollingTimer is running. Remote_Connect enabling the timer again is the way
    ''' polling restarts after this.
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
