' Mirrors edits in the synchronization numeric boxes onto their paired track bars. Each
' ValueChanged handler is wired through a Handles clause and checks the form-level flag
' AllEvntEnb. Only when that flag is True does it call SetTrackBar_SynchronizationValue with three
' arguments: the matching trcBr_ control, the box's current decimal Value and its DecimalPlaces.
' WinForms raises ValueChanged for assignments made in code as well as for user edits, so this
' flag is the one switch that decides whether any of these boxes propagate. The handlers keep no
' state of their own and never call one another, so they can fire in any order.
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

#Region "Event_Motor_Bridge_Setpoint_General"
    ''' <summary>
    ''' Delay box of the general setpoint group. The handler does no range or scaling work itself
    ''' and forwards the raw decimal Value unchanged.
    ''' </summary>
    Private Sub nmUpDown_MasterChangeDelay_ValueChanged(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles nmUpDown_MasterChangeDelay.ValueChanged
        ' While AllEvntEnb is not True, the box still accepts the new value but this handler
        ' leaves the track bar untouched, so the two controls can show different values
        ' afterwards.
        If AllEvntEnb = True Then
            ' Example: with DecimalPlaces 1 and the box showing 2.5, the call receives
            ' trcBr_MasterChangeDelay, 2.5 and 1. What is done with those values is decided
            ' entirely inside the helper.
            SetTrackBar_SynchronizationValue(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay.Value, nmUpDown_MasterChangeDelay.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the start-up power box. The track bar is chosen purely by name, so a copied
    ''' block must have all three control references renamed together, or the wrong bar is passed.
    ''' </summary>
    Private Sub nmUpDown_MultiGensetStartUpPower_ValueChanged(ByVal sender As System.Object,
                                                              ByVal e As System.EventArgs) Handles nmUpDown_MultiGensetStartUpPower.ValueChanged
        If AllEvntEnb = True Then
            ' NumericUpDown.Value is a Decimal, so fractional parts reach the helper intact and
            ' are not rounded to an integer here.
            SetTrackBar_SynchronizationValue(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower.Value, nmUpDown_MultiGensetStartUpPower.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Last handler of the general group. NumericUpDown keeps DecimalPlaces between 0 and 99 and
    ''' throws outside that range, so the third argument is always within it.
    ''' </summary>
    Private Sub nmUpDown_DeadBusbarLimit_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles nmUpDown_DeadBusbarLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit.Value, nmUpDown_DeadBusbarLimit.DecimalPlaces)
        End If
    End Sub

#End Region


#Region "Event_Motor_Bridge_Control_Setpoint"
    ''' <summary>
    ''' Opens the control-setpoint group. Each measured quantity here has a set of gain boxes (G, P,
    ''' I, D), and their handlers differ only in the control names they pass.
    ''' </summary>
    Private Sub nmUpDown_PhaseGlobalGain_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles nmUpDown_PhaseGlobalGain.ValueChanged
        ' ValueChanged is also raised when code assigns Value, so this check is what keeps
        ' assignments made while the flag is off from reaching the helper.
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain.Value, nmUpDown_PhaseGlobalGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Changing DecimalPlaces alone does not change Value and so does not re-run this handler. The
    ''' helper only sees a new precision on the next value change.
    ''' </summary>
    Private Sub nmUpDown_PhasePGain_ValueChanged(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles nmUpDown_PhasePGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PhasePGain, nmUpDown_PhasePGain.Value, nmUpDown_PhasePGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' With the gate open and DecimalPlaces 2, stepping the box from 0.10 to 0.11 produces exactly
    ''' one call, carrying 0.11 and 2.
    ''' </summary>
    Private Sub nmUpDown_PhaseIGain_ValueChanged(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles nmUpDown_PhaseIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PhaseIGain, nmUpDown_PhaseIGain.Value, nmUpDown_PhaseIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Closes the phase set. There is no Else branch, so a closed gate is a silent no-op: nothing
    ''' is logged or queued to apply later.
    ''' </summary>
    Private Sub nmUpDown_PhaseDGain_ValueChanged(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles nmUpDown_PhaseDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PhaseDGain, nmUpDown_PhaseDGain.Value, nmUpDown_PhaseDGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The frequency set pairs nmUpDown_FrequencyGGain with trcBr_FrequencyGGain. Every handler in
    ''' this file relies on this name-for-name pairing between box and bar.
    ''' </summary>
    Private Sub nmUpDown_FrequencyGGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_FrequencyGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain.Value, nmUpDown_FrequencyGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the frequency set, forwarded with its own DecimalPlaces, so boxes with different
    ''' precisions can share the same helper.
    ''' </summary>
    Private Sub nmUpDown_FrequencyPGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_FrequencyPGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain.Value, nmUpDown_FrequencyPGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_FrequencyIGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_FrequencyIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain.Value, nmUpDown_FrequencyIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Closes the frequency set. As with the others, one user step produces one helper call while
    ''' the gate is open.
    ''' </summary>
    Private Sub nmUpDown_FrequencyDGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_FrequencyDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain.Value, nmUpDown_FrequencyDGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Voltage set begins, following the same four-box layout as the phase and frequency sets.
    ''' </summary>
    Private Sub nmUpDown_VoltageGGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_VoltageGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_VoltageGGain, nmUpDown_VoltageGGain.Value, nmUpDown_VoltageGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the voltage set, gated and forwarded exactly like its phase and frequency
    ''' counterparts.
    ''' </summary>
    Private Sub nmUpDown_VoltagePGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_VoltagePGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_VoltagePGain, nmUpDown_VoltagePGain.Value, nmUpDown_VoltagePGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_VoltageIGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_VoltageIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_VoltageIGain, nmUpDown_VoltageIGain.Value, nmUpDown_VoltageIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Closes the voltage set. Its D box is forwarded with no extra logic.
    ''' </summary>
    Private Sub nmUpDown_VoltageDGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_VoltageDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_VoltageDGain, nmUpDown_VoltageDGain.Value, nmUpDown_VoltageDGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Nominal-frequency gains are handled separately from the frequency gains above. Each has its
    ''' own box and bar pair, so changing one set never touches the other.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyGGain_ValueChanged(ByVal sender As System.Object,
                                                            ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain.Value, nmUpDown_NominalFrequencyGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the nominal-frequency set, forwarded unchanged.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyPGain_ValueChanged(ByVal sender As System.Object,
                                                            ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyPGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain.Value, nmUpDown_NominalFrequencyPGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_NominalFrequencyIGain_ValueChanged(ByVal sender As System.Object,
                                                            ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain.Value, nmUpDown_NominalFrequencyIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Closes the nominal-frequency set.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyDGain_ValueChanged(ByVal sender As System.Object,
                                                            ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain.Value, nmUpDown_NominalFrequencyDGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Nominal-voltage gain set, laid out the same as the nominal-frequency set above it.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageGGain_ValueChanged(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain.Value, nmUpDown_NominalVoltageGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the nominal-voltage set, forwarded the same way.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltagePGain_ValueChanged(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltagePGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain.Value, nmUpDown_NominalVoltagePGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_NominalVoltageIGain_ValueChanged(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain.Value, nmUpDown_NominalVoltageIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Closes the nominal-voltage set and the run of four-box gain sets for measured quantities.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageDGain_ValueChanged(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain.Value, nmUpDown_NominalVoltageDGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Governor output low limit. It is forwarded without comparing it to the high-limit box, so
    ''' this handler cannot keep low at or below high.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutLowLimit_ValueChanged(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutLowLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit.Value, nmUpDown_GovernorOutLowLimit.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Governor output high limit. Like the low-limit handler, it reads no other box.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutHighLimit_ValueChanged(ByVal sender As System.Object,
                                                           ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutHighLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit.Value, nmUpDown_GovernorOutHighLimit.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Rest-point box of the governor output, forwarded independently of the limits around it.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutRestPoint_ValueChanged(ByVal sender As System.Object,
                                                           ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutRestPoint.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint.Value, nmUpDown_GovernorOutRestPoint.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Droop box of the governor output. A zero value is forwarded like any other, with no special
    ''' case.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutDroop_ValueChanged(ByVal sender As System.Object,
                                                       ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutDroop.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop.Value, nmUpDown_GovernorOutDroop.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' The AVR output handlers repeat the governor output handlers one for one: low limit, high
    ''' limit, rest point and droop.
    ''' </summary>
    Private Sub nmUpDown_AVROutLowLimit_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_AVROutLowLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit.Value, nmUpDown_AVROutLowLimit.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' AVR high limit. As on the governor side, it is not checked against the low-limit box.
    ''' </summary>
    Private Sub nmUpDown_AVROutHighLimit_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles nmUpDown_AVROutHighLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit.Value, nmUpDown_AVROutHighLimit.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' AVR rest point, forwarded with no reference to the limits.
    ''' </summary>
    Private Sub nmUpDown_AVROutRestPoint_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles nmUpDown_AVROutRestPoint.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint.Value, nmUpDown_AVROutRestPoint.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' AVR droop, the last output-shaping box in this group.
    ''' </summary>
    Private Sub nmUpDown_AVROutDroop_ValueChanged(ByVal sender As System.Object,
                                                  ByVal e As System.EventArgs) Handles nmUpDown_AVROutDroop.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_AVROutDroop, nmUpDown_AVROutDroop.Value, nmUpDown_AVROutDroop.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Timer box. The value is passed in whatever unit the box shows; no conversion happens in this
    ''' handler.
    ''' </summary>
    Private Sub nmUpDown_SoftTransferTimer_ValueChanged(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles nmUpDown_SoftTransferTimer.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer.Value, nmUpDown_SoftTransferTimer.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' kW ramp box. Both ramp handlers follow the same gate-and-forward shape.
    ''' </summary>
    Private Sub nmUpDown_kWRamp_ValueChanged(ByVal sender As System.Object,
                                             ByVal e As System.EventArgs) Handles nmUpDown_kWRamp.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kWRamp, nmUpDown_kWRamp.Value, nmUpDown_kWRamp.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' kVAr ramp box, paired with trcBr_kVArRamp.
    ''' </summary>
    Private Sub nmUpDown_kVArRamp_ValueChanged(ByVal sender As System.Object,
                                               ByVal e As System.EventArgs) Handles nmUpDown_kVArRamp.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kVArRamp, nmUpDown_kVArRamp.Value, nmUpDown_kVArRamp.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Ramp-on high limit. It is forwarded without comparing it to the ramp-off low limit.
    ''' </summary>
    Private Sub nmUpDown_RampOnHighLimit_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles nmUpDown_RampOnHighLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit.Value, nmUpDown_RampOnHighLimit.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Ramp-off low limit, the counterpart of the handler above. Neither handler reads the other's
    ''' box.
    ''' </summary>
    Private Sub nmUpDown_RampOffLowLimit_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles nmUpDown_RampOffLowLimit.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit.Value, nmUpDown_RampOffLowLimit.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' kW share gain set, which uses the same G, P, I, D layout as the measured-quantity sets.
    ''' </summary>
    Private Sub nmUpDown_kWShareGGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_kWShareGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kWShareGGain, nmUpDown_kWShareGGain.Value, nmUpDown_kWShareGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the kW share set.
    ''' </summary>
    Private Sub nmUpDown_kWSharePGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_kWSharePGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kWSharePGain, nmUpDown_kWSharePGain.Value, nmUpDown_kWSharePGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_kWShareIGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_kWShareIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kWShareIGain, nmUpDown_kWShareIGain.Value, nmUpDown_kWShareIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' The blank line before the gate is only layout. This handler behaves exactly like the other
    ''' share handlers.
    ''' </summary>
    Private Sub nmUpDown_kWShareDGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_kWShareDGain.ValueChanged

        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kWShareDGain, nmUpDown_kWShareDGain.Value, nmUpDown_kWShareDGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' kVAr share gain set, parallel to the kW share set above.
    ''' </summary>
    Private Sub nmUpDown_kVArShareGGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_kVArShareGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain.Value, nmUpDown_kVArShareGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the kVAr share set.
    ''' </summary>
    Private Sub nmUpDown_kVArSharePGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_kVArSharePGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain.Value, nmUpDown_kVArSharePGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_kVArShareIGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_kVArShareIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain.Value, nmUpDown_kVArShareIGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Closes the kVAr share set and the control-setpoint group.
    ''' </summary>
    Private Sub nmUpDown_kVArShareDGain_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles nmUpDown_kVArShareDGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain.Value, nmUpDown_kVArShareDGain.DecimalPlaces)
        End If

    End Sub

#End Region


#Region "Event_Motor_Bridge_Load_Managment"

    ''' <summary>
    ''' Opens the load-management group. Nothing specific to load management happens in this file;
    ''' the gate-and-forward shape is the same.
    ''' </summary>
    Private Sub nmUpDown_LoadManagmentInhibitDelay_ValueChanged(ByVal sender As System.Object,
                                                                ByVal e As System.EventArgs) Handles nmUpDown_LoadManagmentInhibitDelay.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay.Value, nmUpDown_LoadManagmentInhibitDelay.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Delayed-start box. Its value goes straight to the paired bar through the shared helper.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStart_ValueChanged(ByVal sender As System.Object,
                                                         ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStart.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart.Value, nmUpDown_GensetDelayedStart.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Quick-start box, handled independently of the delayed-start box.
    ''' </summary>
    Private Sub nmUpDown_GensetQuickStart_ValueChanged(ByVal sender As System.Object,
                                                       ByVal e As System.EventArgs) Handles nmUpDown_GensetQuickStart.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart.Value, nmUpDown_GensetQuickStart.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Delayed-stop box. No relation to the start boxes is enforced here.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStop_ValueChanged(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStop.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop.Value, nmUpDown_GensetDelayedStop.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Run-stop delay box, forwarded as is.
    ''' </summary>
    Private Sub nmUpDown_GensetRunStopDelay_ValueChanged(ByVal sender As System.Object,
                                                         ByVal e As System.EventArgs) Handles nmUpDown_GensetRunStopDelay.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay.Value, nmUpDown_GensetRunStopDelay.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Peak-lopping maximum mains power. Each peak-lopping box is forwarded on its own.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingMaxMainsPower_ValueChanged(ByVal sender As System.Object,
                                                               ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingMaxMainsPower.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower.Value, nmUpDown_PeakLoppingMaxMainsPower.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Peak-lopping start power. It is not compared with the stop-power box or the maximum, so any
    ''' ordering between them is left to other code.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingStartPower_ValueChanged(ByVal sender As System.Object,
                                                            ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStartPower.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower.Value, nmUpDown_PeakLoppingStartPower.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Peak-lopping stop power, the counterpart of the start-power handler.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingStopPower_ValueChanged(ByVal sender As System.Object,
                                                           ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStopPower.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower.Value, nmUpDown_PeakLoppingStopPower.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Peak-lopping delay box.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingDelay_ValueChanged(ByVal sender As System.Object,
                                                       ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingDelay.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay.Value, nmUpDown_PeakLoppingDelay.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Active power rate box for the mains.
    ''' </summary>
    Private Sub nmUpDown_MainsActivePowerRate_ValueChanged(ByVal sender As System.Object,
                                                           ByVal e As System.EventArgs) Handles nmUpDown_MainsActivePowerRate.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate.Value, nmUpDown_MainsActivePowerRate.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Reactive power rate box, parallel to the active rate handler.
    ''' </summary>
    Private Sub nmUpDown_MainsReactivePowerRate_ValueChanged(ByVal sender As System.Object,
                                                             ByVal e As System.EventArgs) Handles nmUpDown_MainsReactivePowerRate.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate.Value, nmUpDown_MainsReactivePowerRate.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' Exported power box. Negative values are forwarded unchanged if the box's Minimum allows
    ''' them.
    ''' </summary>
    Private Sub nmUpDown_ExportedPower_ValueChanged(ByVal sender As System.Object,
                                                    ByVal e As System.EventArgs) Handles nmUpDown_ExportedPower.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_ExportedPower, nmUpDown_ExportedPower.Value, nmUpDown_ExportedPower.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' The fixed-kW set has only three gain boxes (G, P and I), unlike the four-box sets above.
    ''' </summary>
    Private Sub nmUpDown_FixedkWGGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_FixedkWGGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain.Value, nmUpDown_FixedkWGGain.DecimalPlaces)
        End If

    End Sub

    ''' <summary>
    ''' P box of the fixed-kW set.
    ''' </summary>
    Private Sub nmUpDown_FixedkWPGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_FixedkWPGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedkWPGain, nmUpDown_FixedkWPGain.Value, nmUpDown_FixedkWPGain.DecimalPlaces)
        End If

    End Sub

    Private Sub nmUpDown_FixedkWIGain_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles nmUpDown_FixedkWIGain.ValueChanged
        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_FixedkWIGain, nmUpDown_FixedkWIGain.Value, nmUpDown_FixedkWIGain.DecimalPlaces)
        End If

    End Sub

#End Region

End Class

End Namespace
