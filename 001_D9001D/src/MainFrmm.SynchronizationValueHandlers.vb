' Keeps each numeric spin box in the board 3 control region paired with its track bar. Every
' ValueChanged handler here has the same shape: if the shared AllEvntEnb flag is True, it passes
' three things to SetTrackBar_SynchronizationValue: its own track bar, its Value converted to
' Double, and its DecimalPlaces. The handlers differ only in which spin box and track bar they
' join, so the whole pairing lives in the Handles clauses and the arguments. AllEvntEnb is read
' here but never written, and clearing it makes every handler in this file do nothing.
Imports D9001D.CommonTools
Imports System.Math
Imports D9001D.TCP.MXTCP

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "BOARD Ctrl 3 - CONTROL PID"

    ''' <summary>
    ''' Runs whenever the global phase gain spin box's Value changes, whether the user edits it or
    ''' code assigns it. Assigning the value it already holds raises no event, so nothing reaches
    ''' the track bar in that case.
    ''' </summary>
    Private Sub nmUpDown_PhaseGlobalGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseGlobalGain.ValueChanged
        ' While AllEvntEnb is False this handler returns without touching trcBr_PhaseGlobalGain,
        ' so the spin box and the track bar can show different values until something realigns
        ' them.
        If AllEvntEnb Then

            ' Worked example: a Value of 1.25 with DecimalPlaces 2 reaches the callee as the
            ' Double 1.25 and the count 2. The count travels with the value so the callee knows
            ' the precision the spin box displays.
            SetTrackBar_SynchronizationValue(Me.trcBr_PhaseGlobalGain, CDbl(Me.nmUpDown_PhaseGlobalGain.Value), Me.nmUpDown_PhaseGlobalGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PhasePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhasePGain.ValueChanged
        ' This gate is the same single shared flag used by every handler below, so it switches the
        ' whole group on or off at once rather than pair by pair.
        If AllEvntEnb Then

            ' CDbl turns the Decimal Value into a Double. A Double keeps roughly 15 to 17
            ' significant digits, so only unusually long Decimal values would lose their last
            ' digits here.
            SetTrackBar_SynchronizationValue(Me.trcBr_PhasePGain, CDbl(Me.nmUpDown_PhasePGain.Value), Me.nmUpDown_PhasePGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PhaseIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseIGain.ValueChanged
        If AllEvntEnb Then

            ' The track bar argument must be the one paired with this spin box. Naming a different
            ' bar would compile and run, silently moving the wrong control.
            SetTrackBar_SynchronizationValue(Me.trcBr_PhaseIGain, CDbl(Me.nmUpDown_PhaseIGain.Value), Me.nmUpDown_PhaseIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PhaseDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseDGain.ValueChanged
        If AllEvntEnb Then

            ' DecimalPlaces only governs how the spin box displays its number. Value may carry
            ' more digits if code assigned it, and both values are passed exactly as they stand.
            SetTrackBar_SynchronizationValue(Me.trcBr_PhaseDGain, CDbl(Me.nmUpDown_PhaseDGain.Value), Me.nmUpDown_PhaseDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FrequencyGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyGGain.ValueChanged
        ' The frequency handlers follow the phase group exactly. Each is guarded by the same
        ' AllEvntEnb check before anything is forwarded.
        If AllEvntEnb Then

            ' The spin box clamps Value between its Minimum and Maximum, so the number passed is
            ' inside that range. Nothing here compares it with the track bar's own range.
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyGGain, CDbl(Me.nmUpDown_FrequencyGGain.Value), Me.nmUpDown_FrequencyGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FrequencyPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyPGain.ValueChanged
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 3, a typed 0.5 is stored as 0.500 and passed as
            ' the Double 0.5 with the count 3.
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyPGain, CDbl(Me.nmUpDown_FrequencyPGain.Value), Me.nmUpDown_FrequencyPGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FrequencyIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyIGain.ValueChanged
        If AllEvntEnb Then

            ' Only Value and DecimalPlaces are read from the spin box. Its Increment, Minimum and
            ' Maximum are not passed, so the callee must work from the value and precision alone.
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyIGain, CDbl(Me.nmUpDown_FrequencyIGain.Value), Me.nmUpDown_FrequencyIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FrequencyDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyDGain.ValueChanged
        If AllEvntEnb Then

            ' The sender and e arguments are ignored. The handler names its controls directly
            ' through Me, so wiring a second spin box to this method would still move only
            ' trcBr_FrequencyDGain.
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyDGain, CDbl(Me.nmUpDown_FrequencyDGain.Value), Me.nmUpDown_FrequencyDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_VoltageGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageGGain.ValueChanged
        ' Voltage gains use the same gate. If AllEvntEnb is cleared while several values are
        ' written, none of these voltage track bars follow.
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 0, a Value of 12 is passed as 12.0 with precision
            ' 0.
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltageGGain, CDbl(Me.nmUpDown_VoltageGGain.Value), Me.nmUpDown_VoltageGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_VoltagePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltagePGain.ValueChanged
        If AllEvntEnb Then

            ' Because ValueChanged fires on programmatic writes too, this call also runs when code
            ' loads a value into the spin box, unless the flag has been cleared first.
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltagePGain, CDbl(Me.nmUpDown_VoltagePGain.Value), Me.nmUpDown_VoltagePGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_VoltageIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageIGain.ValueChanged
        If AllEvntEnb Then

            ' Same forwarding as the other gain handlers. Only the paired controls
            ' trcBr_VoltageIGain and nmUpDown_VoltageIGain differ.
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltageIGain, CDbl(Me.nmUpDown_VoltageIGain.Value), Me.nmUpDown_VoltageIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_VoltageDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageDGain.ValueChanged
        If AllEvntEnb Then

            ' Reading Value inside its own ValueChanged event gives the new value, since the event
            ' is raised after the property has been updated.
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltageDGain, CDbl(Me.nmUpDown_VoltageDGain.Value), Me.nmUpDown_VoltageDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalFrequencyGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyGGain.ValueChanged
        ' The nominal frequency handlers repeat the four-gain pattern. Each one is independent and
        ' reads no other spin box.
        If AllEvntEnb Then

            ' The precision argument is an Integer that NumericUpDown limits to 0 through 99, so
            ' the callee never receives a negative count from here.
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyGGain, CDbl(Me.nmUpDown_NominalFrequencyGGain.Value), Me.nmUpDown_NominalFrequencyGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalFrequencyPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyPGain.ValueChanged
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 1, a Value of 2.5 is sent as 2.5 and 1.
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyPGain, CDbl(Me.nmUpDown_NominalFrequencyPGain.Value), Me.nmUpDown_NominalFrequencyPGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalFrequencyIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyIGain.ValueChanged
        If AllEvntEnb Then

            ' This call runs on the UI thread that raised ValueChanged, so the callee can update
            ' the track bar directly.
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyIGain, CDbl(Me.nmUpDown_NominalFrequencyIGain.Value), Me.nmUpDown_NominalFrequencyIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalFrequencyDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyDGain.ValueChanged
        If AllEvntEnb Then

            ' Both arguments are read at the moment of the event, so a later edit raises its own
            ' event and a fresh call rather than updating this one.
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyDGain, CDbl(Me.nmUpDown_NominalFrequencyDGain.Value), Me.nmUpDown_NominalFrequencyDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalVoltageGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageGGain.ValueChanged
        ' The nominal voltage gains are gated by the same flag as every other pair in this file.
        If AllEvntEnb Then

            ' If the callee changes the spin box's Value, this handler runs again unless
            ' AllEvntEnb has been cleared. Any change to SetTrackBar_SynchronizationValue should
            ' keep that in mind.
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageGGain, CDbl(Me.nmUpDown_NominalVoltageGGain.Value), Me.nmUpDown_NominalVoltageGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalVoltagePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltagePGain.ValueChanged
        If AllEvntEnb Then

            ' Worked example: a Value of 0.05 with DecimalPlaces 2 is passed as 0.05 and 2.
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltagePGain, CDbl(Me.nmUpDown_NominalVoltagePGain.Value), Me.nmUpDown_NominalVoltagePGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalVoltageIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageIGain.ValueChanged
        If AllEvntEnb Then

            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageIGain, CDbl(Me.nmUpDown_NominalVoltageIGain.Value), Me.nmUpDown_NominalVoltageIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_NominalVoltageDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageDGain.ValueChanged
        If AllEvntEnb Then

            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageDGain, CDbl(Me.nmUpDown_NominalVoltageDGain.Value), Me.nmUpDown_NominalVoltageDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GovernorOutLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutLowLimit.ValueChanged
        ' The governor output limits are gated like the gains. Clearing AllEvntEnb also stops the
        ' low-limit bar from following.
        If AllEvntEnb Then

            ' Nothing here checks the low limit against the high limit. Each spin box is forwarded
            ' on its own, with no cross-field rule.
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutLowLimit, CDbl(Me.nmUpDown_GovernorOutLowLimit.Value), Me.nmUpDown_GovernorOutLowLimit.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GovernorOutHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutHighLimit.ValueChanged
        If AllEvntEnb Then

            ' Worked example: a high limit of 95 with DecimalPlaces 0 is sent as 95.0 and 0. The
            ' low limit's spin box is not read here.
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutHighLimit, CDbl(Me.nmUpDown_GovernorOutHighLimit.Value), Me.nmUpDown_GovernorOutHighLimit.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GovernorOutRestPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutRestPoint.ValueChanged
        If AllEvntEnb Then

            ' The rest-point value is forwarded unchanged. Where it sits between the two governor
            ' limits is not checked in this handler.
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutRestPoint, CDbl(Me.nmUpDown_GovernorOutRestPoint.Value), Me.nmUpDown_GovernorOutRestPoint.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GovernorOutDroop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutDroop.ValueChanged
        If AllEvntEnb Then

            ' Droop is passed as a plain number. Any percentage or scaling meaning is left to the
            ' callee and to the spin box's configured range.
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutDroop, CDbl(Me.nmUpDown_GovernorOutDroop.Value), Me.nmUpDown_GovernorOutDroop.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_AVROutLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutLowLimit.ValueChanged
        ' The AVR output group mirrors the governor group pair for pair, under the same flag.
        If AllEvntEnb Then

            ' As with the governor, the AVR low limit is forwarded independently of the high
            ' limit.
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutLowLimit, CDbl(Me.nmUpDown_AVROutLowLimit.Value), Me.nmUpDown_AVROutLowLimit.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_AVROutHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutHighLimit.ValueChanged
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 1, a Value of 80.0 reaches the callee as 80.0 and
            ' 1.
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutHighLimit, CDbl(Me.nmUpDown_AVROutHighLimit.Value), Me.nmUpDown_AVROutHighLimit.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_AVROutRestPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutRestPoint.ValueChanged
        If AllEvntEnb Then

            ' The rest point is forwarded without reference to the two AVR limits above.
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutRestPoint, CDbl(Me.nmUpDown_AVROutRestPoint.Value), Me.nmUpDown_AVROutRestPoint.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_AVROutDroop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutDroop.ValueChanged
        If AllEvntEnb Then

            ' Droop for the AVR is passed the same way as for the governor. Only the control pair
            ' differs.
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutDroop, CDbl(Me.nmUpDown_AVROutDroop.Value), Me.nmUpDown_AVROutDroop.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_SoftTransferTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_SoftTransferTimer.ValueChanged
        ' The timer spin box is gated like every other field. Its value here is only forwarded and
        ' drives no timer in this file.
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 0, a Value of 30 is sent as 30.0 and 0.
            SetTrackBar_SynchronizationValue(Me.trcBr_SoftTransferTimer, CDbl(Me.nmUpDown_SoftTransferTimer.Value), Me.nmUpDown_SoftTransferTimer.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kWRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWRamp.ValueChanged
        If AllEvntEnb Then

            ' The kW ramp value goes to its track bar through the same helper as the gains, so all
            ' scaling behaviour is shared.
            SetTrackBar_SynchronizationValue(Me.trcBr_kWRamp, CDbl(Me.nmUpDown_kWRamp.Value), Me.nmUpDown_kWRamp.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kVArRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArRamp.ValueChanged
        If AllEvntEnb Then

            ' The kVAr ramp is handled identically to the kW ramp, using its own pair of controls.
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArRamp, CDbl(Me.nmUpDown_kVArRamp.Value), Me.nmUpDown_kVArRamp.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_RampOnHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RampOnHighLimit.ValueChanged
        If AllEvntEnb Then

            ' The ramp-on high limit and the ramp-off low limit below are forwarded separately. No
            ' ordering between them is enforced here.
            SetTrackBar_SynchronizationValue(Me.trcBr_RampOnHighLimit, CDbl(Me.nmUpDown_RampOnHighLimit.Value), Me.nmUpDown_RampOnHighLimit.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_RampOffLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RampOffLowLimit.ValueChanged
        If AllEvntEnb Then

            ' Worked example: a Value of 10.5 with DecimalPlaces 1 is passed as 10.5 and 1.
            SetTrackBar_SynchronizationValue(Me.trcBr_RampOffLowLimit, CDbl(Me.nmUpDown_RampOffLowLimit.Value), Me.nmUpDown_RampOffLowLimit.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kWShareGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareGGain.ValueChanged
        If AllEvntEnb Then

            ' The kW-share gains begin another group of four, all following the same forwarding
            ' rule.
            SetTrackBar_SynchronizationValue(Me.trcBr_kWShareGGain, CDbl(Me.nmUpDown_kWShareGGain.Value), Me.nmUpDown_kWShareGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kWSharePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWSharePGain.ValueChanged
        If AllEvntEnb Then

            ' With AllEvntEnb False, this P gain edit stays in the spin box only.
            SetTrackBar_SynchronizationValue(Me.trcBr_kWSharePGain, CDbl(Me.nmUpDown_kWSharePGain.Value), Me.nmUpDown_kWSharePGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kWShareIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareIGain.ValueChanged
        If AllEvntEnb Then

            ' Precision comes from this spin box alone, so each pair can display a different
            ' number of decimals.
            SetTrackBar_SynchronizationValue(Me.trcBr_kWShareIGain, CDbl(Me.nmUpDown_kWShareIGain.Value), Me.nmUpDown_kWShareIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kWShareDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareDGain.ValueChanged
        If AllEvntEnb Then

            ' Last of the kW-share gains. The D gain pair joins like the others.
            SetTrackBar_SynchronizationValue(Me.trcBr_kWShareDGain, CDbl(Me.nmUpDown_kWShareDGain.Value), Me.nmUpDown_kWShareDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kVArShareGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareGGain.ValueChanged
        If AllEvntEnb Then

            ' The kVAr-share group repeats the kW-share pattern with its own controls.
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareGGain, CDbl(Me.nmUpDown_kVArShareGGain.Value), Me.nmUpDown_kVArShareGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kVArSharePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArSharePGain.ValueChanged
        If AllEvntEnb Then

            ' Worked example: a Value of 0.125 with DecimalPlaces 3 is passed as 0.125 and 3.
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArSharePGain, CDbl(Me.nmUpDown_kVArSharePGain.Value), Me.nmUpDown_kVArSharePGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kVArShareIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareIGain.ValueChanged
        If AllEvntEnb Then

            SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareIGain, CDbl(Me.nmUpDown_kVArShareIGain.Value), Me.nmUpDown_kVArShareIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_kVArShareDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareDGain.ValueChanged
        If AllEvntEnb Then

            ' Last of the kVAr-share gains. Nothing further runs after the helper returns.
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareDGain, CDbl(Me.nmUpDown_kVArShareDGain.Value), Me.nmUpDown_kVArShareDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_LoadManagmentInhibitDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_LoadManagmentInhibitDelay.ValueChanged
        If AllEvntEnb Then

            ' The control name is spelled LoadManagment in both the spin box and the track bar. A
            ' rename must change both together, along with the Handles clause.
            SetTrackBar_SynchronizationValue(Me.trcBr_LoadManagmentInhibitDelay, CDbl(Me.nmUpDown_LoadManagmentInhibitDelay.Value), Me.nmUpDown_LoadManagmentInhibitDelay.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GensetDelayedStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStart.ValueChanged
        If AllEvntEnb Then

            ' The genset delay and timing fields are each forwarded on their own. No relation
            ' between start and stop delays is checked.
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetDelayedStart, CDbl(Me.nmUpDown_GensetDelayedStart.Value), Me.nmUpDown_GensetDelayedStart.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GensetQuickStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetQuickStart.ValueChanged
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 0, a Value of 5 is sent as 5.0 and 0.
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetQuickStart, CDbl(Me.nmUpDown_GensetQuickStart.Value), Me.nmUpDown_GensetQuickStart.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GensetDelayedStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStop.ValueChanged
        If AllEvntEnb Then

            ' Same forwarding as the delayed-start handler. Only the control pair differs.
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetDelayedStop, CDbl(Me.nmUpDown_GensetDelayedStop.Value), Me.nmUpDown_GensetDelayedStop.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_GensetRunStopDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetRunStopDelay.ValueChanged
        If AllEvntEnb Then

            ' The run-stop delay is forwarded the same way. Only its controls differ.
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetRunStopDelay, CDbl(Me.nmUpDown_GensetRunStopDelay.Value), Me.nmUpDown_GensetRunStopDelay.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PeakLoppingMaxMainsPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingMaxMainsPower.ValueChanged
        If AllEvntEnb Then

            ' The peak-lopping fields are forwarded one by one. The maximum mains power is not
            ' compared with the start or stop power.
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingMaxMainsPower, CDbl(Me.nmUpDown_PeakLoppingMaxMainsPower.Value), Me.nmUpDown_PeakLoppingMaxMainsPower.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PeakLoppingStartPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStartPower.ValueChanged
        If AllEvntEnb Then

            ' Nothing here keeps the start power above or below the stop power handled next.
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingStartPower, CDbl(Me.nmUpDown_PeakLoppingStartPower.Value), Me.nmUpDown_PeakLoppingStartPower.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PeakLoppingStopPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStopPower.ValueChanged
        If AllEvntEnb Then

            ' Worked example: a Value of 250 with DecimalPlaces 0 is passed as 250.0 and 0.
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingStopPower, CDbl(Me.nmUpDown_PeakLoppingStopPower.Value), Me.nmUpDown_PeakLoppingStopPower.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_PeakLoppingDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingDelay.ValueChanged
        If AllEvntEnb Then

            ' The peak-lopping delay goes through the same helper as the power thresholds above
            ' it.
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingDelay, CDbl(Me.nmUpDown_PeakLoppingDelay.Value), Me.nmUpDown_PeakLoppingDelay.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_MainsActivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MainsActivePowerRate.ValueChanged
        If AllEvntEnb Then

            ' The mains active and reactive power rates are separate pairs. Each is forwarded only
            ' when its own spin box changes.
            SetTrackBar_SynchronizationValue(Me.trcBr_MainsActivePowerRate, CDbl(Me.nmUpDown_MainsActivePowerRate.Value), Me.nmUpDown_MainsActivePowerRate.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_MainsReactivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MainsReactivePowerRate.ValueChanged
        If AllEvntEnb Then

            ' Editing the reactive rate leaves the active rate's track bar untouched, since each
            ' handler reads only its own spin box.
            SetTrackBar_SynchronizationValue(Me.trcBr_MainsReactivePowerRate, CDbl(Me.nmUpDown_MainsReactivePowerRate.Value), Me.nmUpDown_MainsReactivePowerRate.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_ExportedPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ExportedPower.ValueChanged
        If AllEvntEnb Then

            ' The exported power value is forwarded unchanged. Its sign and range come from the
            ' spin box's own Minimum and Maximum.
            SetTrackBar_SynchronizationValue(Me.trcBr_ExportedPower, CDbl(Me.nmUpDown_ExportedPower.Value), Me.nmUpDown_ExportedPower.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedkWGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWGGain.ValueChanged
        If AllEvntEnb Then

            ' The fixed kW gains are another group of four, under the same shared flag.
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWGGain, CDbl(Me.nmUpDown_FixedkWGGain.Value), Me.nmUpDown_FixedkWGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedkWPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWPGain.ValueChanged
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 2, a Value of 3.14 is sent as 3.14 and 2.
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWPGain, CDbl(Me.nmUpDown_FixedkWPGain.Value), Me.nmUpDown_FixedkWPGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedkWIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWIGain.ValueChanged
        If AllEvntEnb Then

            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWIGain, CDbl(Me.nmUpDown_FixedkWIGain.Value), Me.nmUpDown_FixedkWIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedkWDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWDGain.ValueChanged
        If AllEvntEnb Then

            ' Last of the fixed kW gains. The D gain pair joins like the others.
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWDGain, CDbl(Me.nmUpDown_FixedkWDGain.Value), Me.nmUpDown_FixedkWDGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedPowerFactorGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorGGain.ValueChanged
        If AllEvntEnb Then

            ' The fixed power-factor gains close the region, using the same pattern as every
            ' handler above.
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedPowerFactorGGain, CDbl(Me.nmUpDown_FixedPowerFactorGGain.Value), Me.nmUpDown_FixedPowerFactorGGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedPowerFactorPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorPGain.ValueChanged
        If AllEvntEnb Then

            ' Worked example: with DecimalPlaces 1, a Value of 0.8 reaches the callee as 0.8 and
            ' 1.
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedPowerFactorPGain, CDbl(Me.nmUpDown_FixedPowerFactorPGain.Value), Me.nmUpDown_FixedPowerFactorPGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedPowerFactorIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorIGain.ValueChanged
        If AllEvntEnb Then

            SetTrackBar_SynchronizationValue(Me.trcBr_FixedPowerFactorIGain, CDbl(Me.nmUpDown_FixedPowerFactorIGain.Value), Me.nmUpDown_FixedPowerFactorIGain.DecimalPlaces)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub nmUpDown_FixedPowerFactorDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorDGain.ValueChanged
        If AllEvntEnb Then

            ' The final handler in the region. Any new spin box and track bar pair added here
            ' needs its own handler of this same shape.
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedPowerFactorDGain, CDbl(Me.nmUpDown_FixedPowerFactorDGain.Value), Me.nmUpDown_FixedPowerFactorDGain.DecimalPlaces)
        End If
    End Sub

#End Region


End Class

End Namespace
