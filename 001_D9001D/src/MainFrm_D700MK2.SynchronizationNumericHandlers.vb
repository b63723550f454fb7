' Mirrors numeric spinners onto the track bars paired with them. Each ValueChanged handler reads
' the spinner's Decimal Value, converts it to Double, and passes three things to
' SetTrackBar_SynchronizationValue: the track bar with the same name suffix, that Double, and the
' spinner's DecimalPlaces. Every handler is gated by the shared form field AllEvntEnb and makes no
' call unless it equals True. Code that fills the spinners can therefore clear that field first
' and restore it afterwards, so each fill does not echo into the track bars. The handlers keep no
' state of their own and differ only in the control pair they name. Option Strict Off lets
' implicit narrowing and late-bound calls compile in this file.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports DefineDK
Imports System.Resources

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    '============================================================================================================================================
    'Multigenset
    '============================================================================================================================================

    Private Sub nmUpDown_MultiGensetStartUpPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MultiGensetStartUpPower.ValueChanged
        ' Only the spinner's own Value is read, not sender, so the result is the same whether the
        ' change came from the user or from code assigning Value. With Value 250 and DecimalPlaces
        ' 0, the call receives 250.0 and 0.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_MultiGensetStartUpPower, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_MultiGensetStartUpPower.Value), _
                                                                        Me.nmUpDown_MultiGensetStartUpPower.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' NumericUpDown raises ValueChanged only when Value actually changes, so assigning the value
    ''' the spinner already holds makes no call for this pair.
    ''' </summary>
    Private Sub nmUpDown_DeadBusbarLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_DeadBusbarLimit.ValueChanged
        ' Zero gets no special treatment here: Value 0 arrives as 0.0 together with the spinner's
        ' DecimalPlaces. No range check happens before the call, so limits rest with the spinner's
        ' Minimum and Maximum.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_DeadBusbarLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_DeadBusbarLimit.Value), _
                                                                        Me.nmUpDown_DeadBusbarLimit.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Phase Gain
    '============================================================================================================================================

    Private Sub nmUpDown_PhaseGlobalGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseGlobalGain.ValueChanged
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PhaseGlobalGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PhaseGlobalGain.Value), _
                                                                        Me.nmUpDown_PhaseGlobalGain.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_PhasePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhasePGain.ValueChanged
        ' Value 1.5 with DecimalPlaces 1 becomes the call with trcBr_PhasePGain, 1.5 and 1. The
        ' track bar argument must carry the spinner's suffix, or a change here would drive the
        ' wrong bar.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PhasePGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PhasePGain.Value), _
                                                                        Me.nmUpDown_PhasePGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The Handles clause subscribes this method to nmUpDown_PhaseIGain.ValueChanged, so renaming
    ''' or removing that control stops this file from compiling rather than failing silently.
    ''' </summary>
    Private Sub nmUpDown_PhaseIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseIGain.ValueChanged
        ' DecimalPlaces goes along unchanged, so the callee receives the spinner's precision
        ' beside the value. For example, 0.05 shown with 2 places passes 0.05 and 2.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PhaseIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PhaseIGain.Value), _
                                                                        Me.nmUpDown_PhaseIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Sender and e are never read; everything the call needs comes straight from the named
    ''' spinner.
    ''' </summary>
    Private Sub nmUpDown_PhaseDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseDGain.ValueChanged
        ' While AllEvntEnb is not True, the new value stays in the spinner alone and this handler
        ' leaves the track bar untouched.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PhaseDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PhaseDGain.Value), _
                                                                        Me.nmUpDown_PhaseDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Frequency Gain
    '============================================================================================================================================

    Private Sub nmUpDown_FrequencyGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyGGain.ValueChanged
        ' Frequency gains repeat the phase-gain pattern: the G spinner feeds only
        ' trcBr_FrequencyGGain, never another section's bar.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FrequencyGGain.Value), _
                                                                        Me.nmUpDown_FrequencyGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Wired to nmUpDown_FrequencyPGain through Handles; the method name itself plays no part in
    ''' the wiring.
    ''' </summary>
    Private Sub nmUpDown_FrequencyPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyPGain.ValueChanged
        ' A negative Value, if the spinner's Minimum allows one, passes through unchanged. For
        ' example, -2.0 with 1 place sends -2.0 and 1.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyPGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FrequencyPGain.Value), _
                                                                        Me.nmUpDown_FrequencyPGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The integral-gain spinner follows the same gate, so a bulk load with AllEvntEnb cleared
    ''' leaves this bar for other code to position.
    ''' </summary>
    Private Sub nmUpDown_FrequencyIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyIGain.ValueChanged
        ' The value is read at the moment the event runs, so it is the spinner's current Value
        ' after the change, not a cached copy.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FrequencyIGain.Value), _
                                                                        Me.nmUpDown_FrequencyIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Last of the frequency-gain handlers; the derivative pair maps nmUpDown_FrequencyDGain to
    ''' trcBr_FrequencyDGain.
    ''' </summary>
    Private Sub nmUpDown_FrequencyDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyDGain.ValueChanged
        ' Decimal to Double conversion is exact for short values like 0.25. A long Decimal such as
        ' 0.123456789012345678 becomes the nearest Double instead.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FrequencyDGain.Value), _
                                                                        Me.nmUpDown_FrequencyDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Voltage Gain
    '============================================================================================================================================

    Private Sub nmUpDown_VoltageGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageGGain.ValueChanged
        ' Voltage gains start here, with the same four-spinner layout as the frequency section
        ' above.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_VoltageGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_VoltageGGain.Value), _
                                                                        Me.nmUpDown_VoltageGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Handles ties this method only to nmUpDown_VoltagePGain, so other spinners' changes never run
    ''' it.
    ''' </summary>
    Private Sub nmUpDown_VoltagePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltagePGain.ValueChanged
        ' With Value 4 and DecimalPlaces 0, the call gets 4.0 and 0; a spinner with 0 places still
        ' passes a Double.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_VoltagePGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_VoltagePGain.Value), _
                                                                        Me.nmUpDown_VoltagePGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Integral voltage gain; the gate check comes first, so nothing is converted while AllEvntEnb
    ''' is not True.
    ''' </summary>
    Private Sub nmUpDown_VoltageIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageIGain.ValueChanged
        ' The comparison is against True rather than a truthiness test, so only a True value lets
        ' the call through.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_VoltageIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_VoltageIGain.Value), _
                                                                        Me.nmUpDown_VoltageIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Derivative voltage gain, wired by Handles to its own spinner alone.
    ''' </summary>
    Private Sub nmUpDown_VoltageDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageDGain.ValueChanged
        ' DecimalPlaces is an Integer the control keeps between 0 and 99, so the third argument
        ' stays within that range.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_VoltageDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_VoltageDGain.Value), _
                                                                        Me.nmUpDown_VoltageDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Nominal Frequency Gain
    '============================================================================================================================================

    Private Sub nmUpDown_NominalFrequencyGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyGGain.ValueChanged
        ' Nominal frequency gains form a separate group of four, paired with the
        ' trcBr_NominalFrequency track bars rather than the plain frequency ones.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalFrequencyGGain.Value), _
                                                                        Me.nmUpDown_NominalFrequencyGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Keep the Nominal prefix on both names when editing: mixing this spinner with
    ''' trcBr_FrequencyPGain would drive the other section's bar.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyPGain.ValueChanged
        ' With 0.75 and 2 places, the call becomes trcBr_NominalFrequencyPGain, 0.75, 2.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyPGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalFrequencyPGain.Value), _
                                                                        Me.nmUpDown_NominalFrequencyPGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' As with every handler in this file, setting the same value twice raises the event only once.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyIGain.ValueChanged
        ' The conversion happens inside the argument list, so the spinner's Value itself keeps its
        ' Decimal type and is not rewritten.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalFrequencyIGain.Value), _
                                                                        Me.nmUpDown_NominalFrequencyIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Derivative member of the nominal frequency group; the same gate applies.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyDGain.ValueChanged
        ' No result comes back from the call; this handler ends right after it.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalFrequencyDGain.Value), _
                                                                        Me.nmUpDown_NominalFrequencyDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Nominal Voltage Gain
    '============================================================================================================================================

    Private Sub nmUpDown_NominalVoltageGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageGGain.ValueChanged
        ' Nominal voltage gains begin the next group of four, paired with the trcBr_NominalVoltage
        ' bars.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalVoltageGGain.Value), _
                                                                        Me.nmUpDown_NominalVoltageGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Only nmUpDown_NominalVoltagePGain raises this method, through its Handles clause.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltagePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltagePGain.ValueChanged
        ' For example, 10.0 shown with 1 place passes 10.0 and 1; trailing zeros carry no weight
        ' once the value is a Double.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltagePGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalVoltagePGain.Value), _
                                                                        Me.nmUpDown_NominalVoltagePGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The integral spinner of this group is gated by AllEvntEnb like the rest.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageIGain.ValueChanged
        ' The value is read from the named spinner rather than from a cast of sender, so the call
        ' needs no type check.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalVoltageIGain.Value), _
                                                                        Me.nmUpDown_NominalVoltageIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Last nominal voltage handler; the D spinner maps to trcBr_NominalVoltageDGain.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageDGain.ValueChanged
        ' When AllEvntEnb is False, code may set this spinner freely without touching the paired
        ' bar.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_NominalVoltageDGain.Value), _
                                                                        Me.nmUpDown_NominalVoltageDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Governor_Out
    '============================================================================================================================================

    Private Sub nmUpDown_GovernorOutLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutLowLimit.ValueChanged
        ' Governor output settings begin here: a low limit, a high limit, a rest point and a
        ' droop, each with its own track bar.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutLowLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GovernorOutLowLimit.Value), _
                                                                        Me.nmUpDown_GovernorOutLowLimit.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Nothing here ties the high limit to the low one; each spinner updates only its own bar, and
    ''' no ordering between them is checked.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutHighLimit.ValueChanged
        ' With 95 and 0 places, the call is trcBr_GovernorOutHighLimit, 95.0, 0.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutHighLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GovernorOutHighLimit.Value), _
                                                                        Me.nmUpDown_GovernorOutHighLimit.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The rest-point spinner is not checked against the limits above; any value within its own
    ''' Minimum and Maximum passes straight through.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutRestPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutRestPoint.ValueChanged
        ' The gate is read again on every event, so toggling AllEvntEnb takes effect on the very
        ' next change.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutRestPoint, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GovernorOutRestPoint.Value), _
                                                                        Me.nmUpDown_GovernorOutRestPoint.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Droop closes the governor group with the same one-line pattern.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutDroop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutDroop.ValueChanged
        ' A droop of 3.5 with 1 place sends 3.5 and 1; zero droop sends 0.0 and the places count.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutDroop, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GovernorOutDroop.Value), _
                                                                        Me.nmUpDown_GovernorOutDroop.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'AVR_OUT
    '============================================================================================================================================

    Private Sub nmUpDown_AVROutLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutLowLimit.ValueChanged
        ' AVR output settings mirror the governor group: low limit, high limit, rest point and
        ' droop.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_AVROutLowLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_AVROutLowLimit.Value), _
                                                                        Me.nmUpDown_AVROutLowLimit.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' As with the governor limits, nothing compares the high limit with the low limit before
    ''' updating the bar.
    ''' </summary>
    Private Sub nmUpDown_AVROutHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutHighLimit.ValueChanged
        ' This handler uses the AVR bar; keep it distinct from the governor pair, whose names
        ' differ only in the prefix.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_AVROutHighLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_AVROutHighLimit.Value), _
                                                                        Me.nmUpDown_AVROutHighLimit.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Rest point for the AVR output, gated and converted like every other handler here.
    ''' </summary>
    Private Sub nmUpDown_AVROutRestPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutRestPoint.ValueChanged
        ' For example, 50 shown with 0 places passes 50.0 and 0 to trcBr_AVROutRestPoint.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_AVROutRestPoint, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_AVROutRestPoint.Value), _
                                                                        Me.nmUpDown_AVROutRestPoint.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' AVR droop, the last of this group, is wired by Handles to its own spinner only.
    ''' </summary>
    Private Sub nmUpDown_AVROutDroop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutDroop.ValueChanged
        ' Decimal values that fit in a few digits survive the Double conversion without change,
        ' e.g. 2.25 stays 2.25.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_AVROutDroop, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_AVROutDroop.Value), _
                                                                        Me.nmUpDown_AVROutDroop.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Soft Transfer Timer
    '============================================================================================================================================

    Private Sub nmUpDown_SoftTransferTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_SoftTransferTimer.ValueChanged
        ' The soft transfer timer is a lone spinner and bar pair; the call shape matches the gain
        ' handlers.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_SoftTransferTimer, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_SoftTransferTimer.Value), _
                                                                        Me.nmUpDown_SoftTransferTimer.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'kWRamp
    '============================================================================================================================================

    Private Sub nmUpDown_kWRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWRamp.ValueChanged
        ' The kW ramp handler passes the spinner's value and places, e.g. 12.5 with 1 place sends
        ' 12.5 and 1.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kWRamp, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kWRamp.Value), _
                                                                        Me.nmUpDown_kWRamp.DecimalPlaces)
    End Sub


    '============================================================================================================================================
    'kVArRamp
    '============================================================================================================================================

    Private Sub nmUpDown_kVArRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArRamp.ValueChanged
        ' The kVAr ramp is a separate pair from the kW ramp; each spinner drives only the bar with
        ' its own suffix.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kVArRamp, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kVArRamp.Value), _
                                                                        Me.nmUpDown_kVArRamp.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The ramp-on high limit belongs to this ramp group but is updated independently of the ramp
    ''' rates.
    ''' </summary>
    Private Sub nmUpDown_RampOnHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RampOnHighLimit.ValueChanged
        ' No link to RampOffLowLimit is enforced here; the two spinners can hold any values their
        ' own ranges allow.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_RampOnHighLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_RampOnHighLimit.Value), _
                                                                        Me.nmUpDown_RampOnHighLimit.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The ramp-off low limit uses the same gate, so loading both limits with AllEvntEnb cleared
    ''' moves neither bar.
    ''' </summary>
    Private Sub nmUpDown_RampOffLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RampOffLowLimit.ValueChanged
        ' With 20 and 0 places, the call is trcBr_RampOffLowLimit, 20.0, 0.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_RampOffLowLimit, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_RampOffLowLimit.Value), _
                                                                        Me.nmUpDown_RampOffLowLimit.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'kWShare
    '============================================================================================================================================

    Private Sub nmUpDown_kWShareGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareGGain.ValueChanged
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kWShareGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kWShareGGain.Value), _
                                                                        Me.nmUpDown_kWShareGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Handles wires only nmUpDown_kWSharePGain to this method.
    ''' </summary>
    Private Sub nmUpDown_kWSharePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWSharePGain.ValueChanged
        ' For example, 0.8 with 2 places sends 0.8 and 2; the places count describes the spinner,
        ' not the Double.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kWSharePGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kWSharePGain.Value), _
                                                                        Me.nmUpDown_kWSharePGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Integral share gain, gated by AllEvntEnb like all handlers here.
    ''' </summary>
    Private Sub nmUpDown_kWShareIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareIGain.ValueChanged
        ' The value is taken from the spinner as it stands when the event fires.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kWShareIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kWShareIGain.Value), _
                                                                        Me.nmUpDown_kWShareIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Derivative share gain closes the kW share group.
    ''' </summary>
    Private Sub nmUpDown_kWShareDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareDGain.ValueChanged
        ' Zero is passed on like any other value: 0 with 2 places sends 0.0 and 2.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kWShareDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kWShareDGain.Value), _
                                                                        Me.nmUpDown_kWShareDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'kVArShare
    '============================================================================================================================================

    Private Sub nmUpDown_kVArShareGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareGGain.ValueChanged
        ' The kVAr share group repeats the kW share layout with its own four pairs.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kVArShareGGain.Value), _
                                                                        Me.nmUpDown_kVArShareGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Keep the kVAr and kW prefixes matched across the spinner and the bar, since the names differ
    ''' only there.
    ''' </summary>
    Private Sub nmUpDown_kVArSharePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArSharePGain.ValueChanged
        ' With 1.25 and 2 places, the call becomes trcBr_kVArSharePGain, 1.25, 2.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kVArSharePGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kVArSharePGain.Value), _
                                                                        Me.nmUpDown_kVArSharePGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Integral kVAr share gain; no call is made unless AllEvntEnb equals True.
    ''' </summary>
    Private Sub nmUpDown_kVArShareIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareIGain.ValueChanged
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kVArShareIGain.Value), _
                                                                        Me.nmUpDown_kVArShareIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Derivative kVAr share gain, the last of the share groups.
    ''' </summary>
    Private Sub nmUpDown_kVArShareDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareDGain.ValueChanged
        ' As elsewhere, sender and e go unused and the spinner is named directly.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_kVArShareDGain.Value), _
                                                                        Me.nmUpDown_kVArShareDGain.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'LoadManagment
    '============================================================================================================================================

    Private Sub nmUpDown_LoadManagmentInhibitDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_LoadManagmentInhibitDelay.ValueChanged
        ' Load management timings start here; the inhibit delay pairs with
        ' trcBr_LoadManagmentInhibitDelay, spelled as in the control names.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_LoadManagmentInhibitDelay, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_LoadManagmentInhibitDelay.Value), _
                                                                        Me.nmUpDown_LoadManagmentInhibitDelay.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Delayed start has its own spinner and bar; nothing here relates it to the other genset
    ''' timers.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStart.ValueChanged
        ' For example, 30 seconds shown with 0 places passes 30.0 and 0.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GensetDelayedStart, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GensetDelayedStart.Value), _
                                                                        Me.nmUpDown_GensetDelayedStart.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Quick start follows the same gate-and-forward pattern.
    ''' </summary>
    Private Sub nmUpDown_GensetQuickStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetQuickStart.ValueChanged
        ' A value of 0 still makes the call, sending 0.0; zero is not treated as off here.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GensetQuickStart, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GensetQuickStart.Value), _
                                                                        Me.nmUpDown_GensetQuickStart.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Delayed stop is independent of delayed start; each spinner updates only its own bar.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStop.ValueChanged
        ' The gate is checked before the conversion, so nothing is read from the spinner while
        ' AllEvntEnb is not True.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GensetDelayedStop, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GensetDelayedStop.Value), _
                                                                        Me.nmUpDown_GensetDelayedStop.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The run/stop delay closes the load management group.
    ''' </summary>
    Private Sub nmUpDown_GensetRunStopDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetRunStopDelay.ValueChanged
        ' With 5.5 and 1 place, the call becomes trcBr_GensetRunStopDelay, 5.5, 1.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_GensetRunStopDelay, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_GensetRunStopDelay.Value), _
                                                                        Me.nmUpDown_GensetRunStopDelay.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'peak lopping
    '============================================================================================================================================

    Private Sub nmUpDown_PeakLoppingMaxMainsPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingMaxMainsPower.ValueChanged
        ' Peak lopping settings begin with the maximum mains power spinner and its bar.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingMaxMainsPower, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PeakLoppingMaxMainsPower.Value), _
                                                                        Me.nmUpDown_PeakLoppingMaxMainsPower.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The start power spinner is not compared with the stop power or the maximum; each updates
    ''' only its own bar.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingStartPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStartPower.ValueChanged
        ' For example, 400 with 0 places sends 400.0 and 0 to trcBr_PeakLoppingStartPower.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingStartPower, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PeakLoppingStartPower.Value), _
                                                                        Me.nmUpDown_PeakLoppingStartPower.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Stop power, wired by Handles to its spinner alone.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingStopPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStopPower.ValueChanged
        ' No hysteresis or ordering against the start power is enforced at this layer.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingStopPower, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PeakLoppingStopPower.Value), _
                                                                        Me.nmUpDown_PeakLoppingStopPower.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Peak lopping delay, gated like every other handler in this file.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingDelay.ValueChanged
        ' The Double passed here carries the spinner's value as shown; DecimalPlaces travels
        ' separately.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingDelay, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_PeakLoppingDelay.Value), _
                                                                        Me.nmUpDown_PeakLoppingDelay.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The mains active power rate is grouped under peak lopping but is handled as an independent
    ''' pair.
    ''' </summary>
    Private Sub nmUpDown_MainsActivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MainsActivePowerRate.ValueChanged
        ' With 100 and 0 places, the call is trcBr_MainsActivePowerRate, 100.0, 0.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_MainsActivePowerRate, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_MainsActivePowerRate.Value), _
                                                                        Me.nmUpDown_MainsActivePowerRate.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The reactive power rate mirrors the active rate handler with its own control pair.
    ''' </summary>
    Private Sub nmUpDown_MainsReactivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MainsReactivePowerRate.ValueChanged
        ' Only an actual change of this spinner's Value reaches this line, and only while
        ' AllEvntEnb is True.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_MainsReactivePowerRate, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_MainsReactivePowerRate.Value), _
                                                                        Me.nmUpDown_MainsReactivePowerRate.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Exported power is the last peak lopping pair.
    ''' </summary>
    Private Sub nmUpDown_ExportedPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ExportedPower.ValueChanged
        ' A negative export, if the spinner's Minimum permits one, is passed on as a negative
        ' Double without change.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_ExportedPower, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_ExportedPower.Value), _
                                                                        Me.nmUpDown_ExportedPower.DecimalPlaces)
    End Sub

    '============================================================================================================================================
    'Fixed kW
    '============================================================================================================================================

    Private Sub nmUpDown_FixedkWGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWGGain.ValueChanged
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWGGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FixedkWGGain.Value), _
                                                                        Me.nmUpDown_FixedkWGGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Handles wires only nmUpDown_FixedkWPGain here; the kW share P gain has a separate handler
    ''' above.
    ''' </summary>
    Private Sub nmUpDown_FixedkWPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWPGain.ValueChanged
        ' For example, 0.5 with 1 place sends 0.5 and 1 to trcBr_FixedkWPGain.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWPGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FixedkWPGain.Value), _
                                                                        Me.nmUpDown_FixedkWPGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Integral fixed kW gain, gated by the same shared field.
    ''' </summary>
    Private Sub nmUpDown_FixedkWIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWIGain.ValueChanged
        ' The argument order is track bar, value, places, matching every other call in this file.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWIGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FixedkWIGain.Value), _
                                                                        Me.nmUpDown_FixedkWIGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Derivative fixed kW gain, the last handler in the file.
    ''' </summary>
    Private Sub nmUpDown_FixedkWDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWDGain.ValueChanged
        ' As with every handler here, a False AllEvntEnb leaves the bar unchanged and the
        ' spinner's new value is not forwarded.
        If AllEvntEnb = True Then Call SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWDGain, _
                                                                        System.Convert.ToDouble(Me.nmUpDown_FixedkWDGain.Value), _
                                                                        Me.nmUpDown_FixedkWDGain.DecimalPlaces)
    End Sub

End Class
End Namespace
