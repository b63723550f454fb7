' Keeps each synchronization-page track bar in step with its numeric box. Every ValueChanged
' handler below checks the form-wide AllEvntEnb flag. When it is True, the handler passes three
' things to SetTrackBar_SynchronizationValue: its paired trcBr_ control, the box's Decimal Value
' and the box's DecimalPlaces. The handlers hold no state or logic of their own, so gating depends
' on whatever sets AllEvntEnb, and any mapping from value to track bar position lives in that
' shared helper. Data flows one way here, from box to track bar. Each box and track bar must exist
' as a WithEvents field with exactly these names for the Handles clauses to compile.
Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Private Events NumericUpDown DeadBusBar"


    ''' <summary>
    ''' The Handles clause binds this method to the dead busbar limit box by field name. Renaming
    ''' that control in the designer without updating the clause stops the form compiling, and the
    ''' same holds for every handler in this file.
    ''' </summary>
    Private Sub nmUpDown_DeadBusbarLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_DeadBusbarLimit.ValueChanged
        ' ValueChanged fires for typed, spun and code-assigned values alike. While AllEvntEnb is
        ' False the event is ignored, so code that fills many boxes with the flag cleared leaves
        ' every track bar as it was.
        If (AllEvntEnb) Then
            ' DecimalPlaces travels with the value, so the helper gets the box's precision too.
            ' For example, a box showing 1.25 with DecimalPlaces 2 sends (trcBr_DeadBusbarLimit,
            ' 1.25D, 2), while a whole-number box sends its value with 0.
            SetTrackBar_SynchronizationValue(Me.trcBr_DeadBusbarLimit, Me.nmUpDown_DeadBusbarLimit.Value, Me.nmUpDown_DeadBusbarLimit.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Phase Sync"

    Private Sub nmUpDown_PhaseGlobalGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseGlobalGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PhaseGlobalGain, Me.nmUpDown_PhaseGlobalGain.Value, Me.nmUpDown_PhaseGlobalGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The phase P gain goes to trcBr_PhasePGain using this box's own DecimalPlaces, which may
    ''' differ from the global gain box's setting.
    ''' </summary>
    Private Sub nmUpDown_PhasePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhasePGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PhasePGain, Me.nmUpDown_PhasePGain.Value, Me.nmUpDown_PhasePGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_PhaseIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PhaseIGain, Me.nmUpDown_PhaseIGain.Value, Me.nmUpDown_PhaseIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The phase D gain completes the phase set. Its bar is updated only from this box, never from
    ''' the other phase gains.
    ''' </summary>
    Private Sub nmUpDown_PhaseDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PhaseDGain, Me.nmUpDown_PhaseDGain.Value, Me.nmUpDown_PhaseDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Frequency Sync"

    ''' <summary>
    ''' The frequency group follows the same G, P, I, D pattern, each box driving its
    ''' trcBr_Frequency counterpart through the shared helper.
    ''' </summary>
    Private Sub nmUpDown_FrequencyGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyGGain, Me.nmUpDown_FrequencyGGain.Value, Me.nmUpDown_FrequencyGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The frequency P gain box sends its Decimal value unchanged. Any rounding or range handling
    ''' for trcBr_FrequencyPGain happens inside SetTrackBar_SynchronizationValue, not here.
    ''' </summary>
    Private Sub nmUpDown_FrequencyPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyPGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyPGain, Me.nmUpDown_FrequencyPGain.Value, Me.nmUpDown_FrequencyPGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_FrequencyIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyIGain, Me.nmUpDown_FrequencyIGain.Value, Me.nmUpDown_FrequencyIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The frequency D gain pairs with trcBr_FrequencyDGain, and the box and bar names must match
    ''' the group and gain letter.
    ''' </summary>
    Private Sub nmUpDown_FrequencyDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FrequencyDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FrequencyDGain, Me.nmUpDown_FrequencyDGain.Value, Me.nmUpDown_FrequencyDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Voltage Sync"

    ''' <summary>
    ''' The voltage group repeats the four-gain pattern. Each handler reads the box's Value and
    ''' DecimalPlaces at the moment the event fires.
    ''' </summary>
    Private Sub nmUpDown_VoltageGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltageGGain, Me.nmUpDown_VoltageGGain.Value, Me.nmUpDown_VoltageGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The voltage P gain box drives trcBr_VoltagePGain only.
    ''' </summary>
    Private Sub nmUpDown_VoltagePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltagePGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltagePGain, Me.nmUpDown_VoltagePGain.Value, Me.nmUpDown_VoltagePGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_VoltageIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltageIGain, Me.nmUpDown_VoltageIGain.Value, Me.nmUpDown_VoltageIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The voltage D gain box drives trcBr_VoltageDGain, and its precision comes from its own
    ''' DecimalPlaces.
    ''' </summary>
    Private Sub nmUpDown_VoltageDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_VoltageDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_VoltageDGain, Me.nmUpDown_VoltageDGain.Value, Me.nmUpDown_VoltageDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown NominalFrequency Sync"

    ''' <summary>
    ''' The nominal frequency group has four gain boxes, each wired to the trcBr_NominalFrequency
    ''' bar with the same suffix.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyGGain, Me.nmUpDown_NominalFrequencyGGain.Value, Me.nmUpDown_NominalFrequencyGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The nominal frequency P gain passes the box's current Value rather than a cached copy, so
    ''' the bar follows the latest edit.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyPGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyPGain, Me.nmUpDown_NominalFrequencyPGain.Value, Me.nmUpDown_NominalFrequencyPGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_NominalFrequencyIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyIGain, Me.nmUpDown_NominalFrequencyIGain.Value, Me.nmUpDown_NominalFrequencyIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The nominal frequency D gain follows the same gate and pairing. A change here leaves the
    ''' other nominal frequency bars alone.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalFrequencyDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalFrequencyDGain, Me.nmUpDown_NominalFrequencyDGain.Value, Me.nmUpDown_NominalFrequencyDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown NominalVoltage Sync"

    ''' <summary>
    ''' The nominal voltage group mirrors the nominal frequency group: four boxes, four bars, one
    ''' helper call each.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageGGain, Me.nmUpDown_NominalVoltageGGain.Value, Me.nmUpDown_NominalVoltageGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The nominal voltage P gain box drives trcBr_NominalVoltagePGain.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltagePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltagePGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltagePGain, Me.nmUpDown_NominalVoltagePGain.Value, Me.nmUpDown_NominalVoltagePGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_NominalVoltageIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageIGain, Me.nmUpDown_NominalVoltageIGain.Value, Me.nmUpDown_NominalVoltageIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The nominal voltage D gain box drives trcBr_NominalVoltageDGain, gated on AllEvntEnb.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_NominalVoltageDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_NominalVoltageDGain, Me.nmUpDown_NominalVoltageDGain.Value, Me.nmUpDown_NominalVoltageDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Governor Sync"

    ''' <summary>
    ''' The governor group holds output limits, rest point and droop rather than gains. The code
    ''' path is identical: the box's value and precision go to the matching trcBr_GovernorOut bar.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutLowLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutLowLimit, Me.nmUpDown_GovernorOutLowLimit.Value, Me.nmUpDown_GovernorOutLowLimit.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The high limit is mirrored independently of the low limit. Nothing in this handler keeps the
    ''' high value above the low one.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutHighLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutHighLimit, Me.nmUpDown_GovernorOutHighLimit.Value, Me.nmUpDown_GovernorOutHighLimit.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The governor rest point box drives trcBr_GovernorOutRestPoint only.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutRestPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutRestPoint.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutRestPoint, Me.nmUpDown_GovernorOutRestPoint.Value, Me.nmUpDown_GovernorOutRestPoint.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The governor droop box drives trcBr_GovernorOutDroop, gated like every other handler.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutDroop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GovernorOutDroop.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GovernorOutDroop, Me.nmUpDown_GovernorOutDroop.Value, Me.nmUpDown_GovernorOutDroop.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown AVR Sync"

    ''' <summary>
    ''' The AVR group repeats the governor layout (low limit, high limit, rest point, droop), each
    ''' paired with its trcBr_AVROut bar.
    ''' </summary>
    Private Sub nmUpDown_AVROutLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutLowLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutLowLimit, Me.nmUpDown_AVROutLowLimit.Value, Me.nmUpDown_AVROutLowLimit.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The AVR high limit is mirrored on its own. No ordering against the AVR low limit is checked
    ''' here.
    ''' </summary>
    Private Sub nmUpDown_AVROutHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutHighLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutHighLimit, Me.nmUpDown_AVROutHighLimit.Value, Me.nmUpDown_AVROutHighLimit.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The AVR rest point box sends its value and DecimalPlaces to trcBr_AVROutRestPoint.
    ''' </summary>
    Private Sub nmUpDown_AVROutRestPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutRestPoint.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutRestPoint, Me.nmUpDown_AVROutRestPoint.Value, Me.nmUpDown_AVROutRestPoint.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The AVR droop box drives trcBr_AVROutDroop.
    ''' </summary>
    Private Sub nmUpDown_AVROutDroop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_AVROutDroop.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_AVROutDroop, Me.nmUpDown_AVROutDroop.Value, Me.nmUpDown_AVROutDroop.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Ramps Sync"

    ''' <summary>
    ''' The ramps group has five boxes (a timer, two ramp rates and two ramp limits), each mirrored
    ''' into its own trcBr_ bar.
    ''' </summary>
    Private Sub nmUpDown_SoftTransferTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_SoftTransferTimer.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_SoftTransferTimer, Me.nmUpDown_SoftTransferTimer.Value, Me.nmUpDown_SoftTransferTimer.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The kW ramp box drives trcBr_kWRamp, keeping the lowercase k in both control names.
    ''' </summary>
    Private Sub nmUpDown_kWRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWRamp.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kWRamp, Me.nmUpDown_kWRamp.Value, Me.nmUpDown_kWRamp.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The kVAr ramp box drives trcBr_kVArRamp only.
    ''' </summary>
    Private Sub nmUpDown_kVArRamp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArRamp.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArRamp, Me.nmUpDown_kVArRamp.Value, Me.nmUpDown_kVArRamp.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The ramp-on high limit is mirrored without comparison to the ramp-off low limit.
    ''' </summary>
    Private Sub nmUpDown_RampOnHighLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RampOnHighLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_RampOnHighLimit, Me.nmUpDown_RampOnHighLimit.Value, Me.nmUpDown_RampOnHighLimit.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The ramp-off low limit box drives trcBr_RampOffLowLimit.
    ''' </summary>
    Private Sub nmUpDown_RampOffLowLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_RampOffLowLimit.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_RampOffLowLimit, Me.nmUpDown_RampOffLowLimit.Value, Me.nmUpDown_RampOffLowLimit.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown kWShare Sync"

    ''' <summary>
    ''' The kW share group uses the G, P, I, D gain pattern, each box feeding its trcBr_kWShare bar.
    ''' </summary>
    Private Sub nmUpDown_kWShareGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kWShareGGain, Me.nmUpDown_kWShareGGain.Value, Me.nmUpDown_kWShareGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The kW share P gain box drives trcBr_kWSharePGain.
    ''' </summary>
    Private Sub nmUpDown_kWSharePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWSharePGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kWSharePGain, Me.nmUpDown_kWSharePGain.Value, Me.nmUpDown_kWSharePGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_kWShareIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kWShareIGain, Me.nmUpDown_kWShareIGain.Value, Me.nmUpDown_kWShareIGain.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The kW share D gain box drives trcBr_kWShareDGain.
    ''' </summary>
    Private Sub nmUpDown_kWShareDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kWShareDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kWShareDGain, Me.nmUpDown_kWShareDGain.Value, Me.nmUpDown_kWShareDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown kVArShare Sync"

    ''' <summary>
    ''' The kVAr share group repeats the kW share layout, with four gain boxes paired with
    ''' trcBr_kVArShare bars.
    ''' </summary>
    Private Sub nmUpDown_kVArShareGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareGGain, Me.nmUpDown_kVArShareGGain.Value, Me.nmUpDown_kVArShareGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The kVAr share P gain box drives trcBr_kVArSharePGain.
    ''' </summary>
    Private Sub nmUpDown_kVArSharePGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArSharePGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArSharePGain, Me.nmUpDown_kVArSharePGain.Value, Me.nmUpDown_kVArSharePGain.DecimalPlaces)
        End If
    End Sub


    Private Sub nmUpDown_kVArShareIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareIGain, Me.nmUpDown_kVArShareIGain.Value, Me.nmUpDown_kVArShareIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The kVAr share D gain box drives trcBr_kVArShareDGain.
    ''' </summary>
    Private Sub nmUpDown_kVArShareDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_kVArShareDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_kVArShareDGain, Me.nmUpDown_kVArShareDGain.Value, Me.nmUpDown_kVArShareDGain.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Delayed Sync"

    ''' <summary>
    ''' The delay group has five timing boxes. The LoadManagment spelling must match both the box
    ''' and the bar field names exactly.
    ''' </summary>
    Private Sub nmUpDown_LoadManagmentInhibitDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_LoadManagmentInhibitDelay.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_LoadManagmentInhibitDelay, Me.nmUpDown_LoadManagmentInhibitDelay.Value, Me.nmUpDown_LoadManagmentInhibitDelay.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The delayed-start box drives trcBr_GensetDelayedStart.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStart.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetDelayedStart, Me.nmUpDown_GensetDelayedStart.Value, Me.nmUpDown_GensetDelayedStart.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The quick-start box drives trcBr_GensetQuickStart, independent of the delayed-start value.
    ''' </summary>
    Private Sub nmUpDown_GensetQuickStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetQuickStart.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetQuickStart, Me.nmUpDown_GensetQuickStart.Value, Me.nmUpDown_GensetQuickStart.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The delayed-stop box drives trcBr_GensetDelayedStop.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetDelayedStop.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetDelayedStop, Me.nmUpDown_GensetDelayedStop.Value, Me.nmUpDown_GensetDelayedStop.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The run-stop delay box drives trcBr_GensetRunStopDelay.
    ''' </summary>
    Private Sub nmUpDown_GensetRunStopDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetRunStopDelay.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_GensetRunStopDelay, Me.nmUpDown_GensetRunStopDelay.Value, Me.nmUpDown_GensetRunStopDelay.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Peak Loping Sync"

    ''' <summary>
    ''' The peak lopping group has four boxes. Their names use the PeakLopping spelling, which must
    ''' match the designer fields.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingMaxMainsPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingMaxMainsPower.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingMaxMainsPower, Me.nmUpDown_PeakLoppingMaxMainsPower.Value, Me.nmUpDown_PeakLoppingMaxMainsPower.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The start power is mirrored on its own. Nothing here relates it to the stop power or the
    ''' maximum mains power.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingStartPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStartPower.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingStartPower, Me.nmUpDown_PeakLoppingStartPower.Value, Me.nmUpDown_PeakLoppingStartPower.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The stop power box drives trcBr_PeakLoppingStopPower.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingStopPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingStopPower.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingStopPower, Me.nmUpDown_PeakLoppingStopPower.Value, Me.nmUpDown_PeakLoppingStopPower.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The peak lopping delay box drives trcBr_PeakLoppingDelay.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PeakLoppingDelay.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_PeakLoppingDelay, Me.nmUpDown_PeakLoppingDelay.Value, Me.nmUpDown_PeakLoppingDelay.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Mains Sync"

    ''' <summary>
    ''' The mains group has three boxes (active rate, reactive rate and exported power), each
    ''' mirrored into its trcBr_ bar.
    ''' </summary>
    Private Sub nmUpDown_MainsActivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MainsActivePowerRate.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_MainsActivePowerRate, Me.nmUpDown_MainsActivePowerRate.Value, Me.nmUpDown_MainsActivePowerRate.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The reactive power rate box drives trcBr_MainsReactivePowerRate.
    ''' </summary>
    Private Sub nmUpDown_MainsReactivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MainsReactivePowerRate.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_MainsReactivePowerRate, Me.nmUpDown_MainsReactivePowerRate.Value, Me.nmUpDown_MainsReactivePowerRate.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The exported power box drives trcBr_ExportedPower, passing its DecimalPlaces with the value.
    ''' </summary>
    Private Sub nmUpDown_ExportedPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ExportedPower.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_ExportedPower, Me.nmUpDown_ExportedPower.Value, Me.nmUpDown_ExportedPower.DecimalPlaces)
        End If
    End Sub

#End Region

#Region "Private Events NumericUpDown Fixed kW kVAr & Power Factor Sync"

    ''' <summary>
    ''' This group pairs four fixed kW gain boxes with two fixed power factor gain boxes, all
    ''' through the same helper.
    ''' </summary>
    Private Sub nmUpDown_FixedkWGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWGGain, Me.nmUpDown_FixedkWGGain.Value, Me.nmUpDown_FixedkWGGain.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The fixed kW P gain box drives trcBr_FixedkWPGain.
    ''' </summary>
    Private Sub nmUpDown_FixedkWPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWPGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWPGain, Me.nmUpDown_FixedkWPGain.Value, Me.nmUpDown_FixedkWPGain.DecimalPlaces)
        End If
    End Sub

    Private Sub nmUpDown_FixedkWIGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWIGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWIGain, Me.nmUpDown_FixedkWIGain.Value, Me.nmUpDown_FixedkWIGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The fixed kW D gain box drives trcBr_FixedkWDGain.
    ''' </summary>
    Private Sub nmUpDown_FixedkWDGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedkWDGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedkWDGain, Me.nmUpDown_FixedkWDGain.Value, Me.nmUpDown_FixedkWDGain.DecimalPlaces)
        End If
    End Sub


    ''' <summary>
    ''' The fixed power factor G gain box drives trcBr_FixedPowerFactorGGain, gated on AllEvntEnb.
    ''' </summary>
    Private Sub nmUpDown_FixedPowerFactorGGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorGGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedPowerFactorGGain, Me.nmUpDown_FixedPowerFactorGGain.Value, Me.nmUpDown_FixedPowerFactorGGain.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The fixed power factor P gain is the last handler here. Like the others, it only forwards
    ''' the box's value and precision to the helper.
    ''' </summary>
    Private Sub nmUpDown_FixedPowerFactorPGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_FixedPowerFactorPGain.ValueChanged
        If (AllEvntEnb) Then
            SetTrackBar_SynchronizationValue(Me.trcBr_FixedPowerFactorPGain, Me.nmUpDown_FixedPowerFactorPGain.Value, Me.nmUpDown_FixedPowerFactorPGain.DecimalPlaces)
        End If
    End Sub

#End Region


End Class
End Namespace
