' Keeps sliders matched to numeric up-down editors on this form. Each handler reacts to one
' editor's ValueChanged event. Only while the form-wide AllEvntEnb flag is True, it passes that
' editor's Value and DecimalPlaces, with the paired track bar, to
' SetTrackBar_SynchronizationValue. Data moves one way, from editor to slider, and no handler here
' reads a slider back. The two genset power-rate handlers also copy their value into a second
' editor before updating their own slider. The only state the handlers share is the AllEvntEnb
' flag and the controls they name.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This method has no Handles clause, so it runs only when connected to
    ''' nmUpDown_GensetActivePowerRate1 with AddHandler. While AllEvntEnb is False, a new value is
    ''' neither copied to the twin editor nor shown on the slider. Both stay as they were until a
    ''' later change arrives with the flag set.
    ''' </summary>
    Private Sub nmUpDown_GensetActivePowerRate1_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' Assigning Value on the twin raises that editor's own ValueChanged event when the
            ' number differs, so its handler runs before the next line. If the value lies outside
            ' the twin's Minimum to Maximum range, NumericUpDown throws
            ' ArgumentOutOfRangeException and the slider update below never happens. The two
            ' editors therefore need compatible ranges.
            nmUpDown_GensetActivePowerRate.Value = nmUpDown_GensetActivePowerRate1.Value
            ' The slider follows this editor, not the twin, so it shows the value actually entered
            ' here. DecimalPlaces travels with the value so the helper also receives the editor's
            ' precision, for example 12.5 together with 1. Option Strict Off lets the Decimal and
            ' Integer arguments convert implicitly to whatever parameter types the helper
            ' declares.
            Call SetTrackBar_SynchronizationValue(trcBr_GensetActivePowerRate1, nmUpDown_GensetActivePowerRate1.Value, nmUpDown_GensetActivePowerRate1.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' This is the reactive-power counterpart of the handler above, with the same ordering. It also
    ''' has no Handles clause and needs AddHandler to run. It also stays inactive while AllEvntEnb
    ''' is False.
    ''' </summary>
    Private Sub nmUpDown_GensetReactivePowerRate1_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' The copy can throw when the value falls outside the twin's range, which would skip
            ' the slider call on the next line. Keep the two editors' Minimum and Maximum in
            ' agreement when changing either one.
            nmUpDown_GensetReactivePowerRate.Value = nmUpDown_GensetReactivePowerRate1.Value
            ' The slider paired with the "1" editor is driven from that same editor. The twin
            ' editor's own handler, if one is attached, handles its own slider.
            Call SetTrackBar_SynchronizationValue(trcBr_GensetReactivePowerRate1, nmUpDown_GensetReactivePowerRate1.Value, nmUpDown_GensetReactivePowerRate1.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' From here to the end, every handler is bound through Handles to exactly one editor. The
    ''' handlers differ only in the three control references they name, so adding or copying one
    ''' means changing all three. A mismatch would move the wrong slider or read the wrong
    ''' precision.
    ''' </summary>
    Private Sub nmUpDown_MasterChangeDelay_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MasterChangeDelay.ValueChanged
        ' In a single-line If, the whole Call is the Then part. When AllEvntEnb is False nothing
        ' runs, and the slider keeps its old position even though the editor now shows a new
        ' number.
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_MasterChangeDelay, nmUpDown_MasterChangeDelay.Value, nmUpDown_MasterChangeDelay.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' NumericUpDown raises ValueChanged for code assignments as well as user edits, so AllEvntEnb
    ''' is the only thing that stops bulk loads of values from reaching the slider.
    ''' </summary>
    Private Sub nmUpDown_MultiGensetStartUpPower_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MultiGensetStartUpPower.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_MultiGensetStartUpPower, nmUpDown_MultiGensetStartUpPower.Value, nmUpDown_MultiGensetStartUpPower.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' A value typed into the box becomes Value, and raises this event, only when the control
    ''' validates its text, for example when focus leaves the field. Arrow-button clicks raise it at
    ''' once.
    ''' </summary>
    Private Sub nmUpDown_DeadBusbarLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_DeadBusbarLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_DeadBusbarLimit, nmUpDown_DeadBusbarLimit.Value, nmUpDown_DeadBusbarLimit.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' These four gain editors, and each later group of four, are handled independently. Changing
    ''' one gain never touches the other gains or their sliders.
    ''' </summary>
    Private Sub nmUpDown_PhaseGlobalGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PhaseGlobalGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PhaseGlobalGain, nmUpDown_PhaseGlobalGain.Value, nmUpDown_PhaseGlobalGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The editor's DecimalPlaces is read at the moment of the event. If the precision is changed
    ''' at run time, the next call already carries the new value.
    ''' </summary>
    Private Sub nmUpDown_PhasePGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PhasePGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PhasePGain, nmUpDown_PhasePGain.Value, nmUpDown_PhasePGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' Assigning the same number an editor already holds raises no ValueChanged, so a repeated
    ''' value leaves the slider where it is.
    ''' </summary>
    Private Sub nmUpDown_PhaseIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PhaseIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PhaseIGain, nmUpDown_PhaseIGain.Value, nmUpDown_PhaseIGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' This uses the same pattern as the other gain handlers. The slider argument must be the
    ''' D-named track bar that belongs to this editor.
    ''' </summary>
    Private Sub nmUpDown_PhaseDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PhaseDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PhaseDGain, nmUpDown_PhaseDGain.Value, nmUpDown_PhaseDGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The frequency gain group follows the same four-handler layout as the phase group above, with
    ''' its own track bars.
    ''' </summary>
    Private Sub nmUpDown_FrequencyGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_FrequencyGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_FrequencyGGain, nmUpDown_FrequencyGGain.Value, nmUpDown_FrequencyGGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' Only the flag check, the value and the precision reach the helper. Nothing about which group
    ''' the editor belongs to is passed along.
    ''' </summary>
    Private Sub nmUpDown_FrequencyPGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_FrequencyPGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_FrequencyPGain, nmUpDown_FrequencyPGain.Value, nmUpDown_FrequencyPGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The editor's range limits are enforced by NumericUpDown itself before this event fires. The
    ''' slider only ever receives a value already inside the editor's Minimum and Maximum.
    ''' </summary>
    Private Sub nmUpDown_FrequencyIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_FrequencyIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_FrequencyIGain, nmUpDown_FrequencyIGain.Value, nmUpDown_FrequencyIGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_FrequencyDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_FrequencyDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_FrequencyDGain, nmUpDown_FrequencyDGain.Value, nmUpDown_FrequencyDGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The voltage gain group is again four independent editor-to-slider pairs.
    ''' </summary>
    Private Sub nmUpDown_VoltageGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_VoltageGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_VoltageGGain, nmUpDown_VoltageGGain.Value, nmUpDown_VoltageGGain.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' If the helper throws, the exception escapes this event handler, because nothing here catches
    ''' it.
    ''' </summary>
    Private Sub nmUpDown_VoltagePGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_VoltagePGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_VoltagePGain, nmUpDown_VoltagePGain.Value, nmUpDown_VoltagePGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_VoltageIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_VoltageIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_VoltageIGain, nmUpDown_VoltageIGain.Value, nmUpDown_VoltageIGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_VoltageDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_VoltageDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_VoltageDGain, nmUpDown_VoltageDGain.Value, nmUpDown_VoltageDGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The nominal-frequency gains mirror the frequency group's naming, but they drive separate
    ''' track bars. Editing one group leaves the other unchanged.
    ''' </summary>
    Private Sub nmUpDown_NominalFrequencyGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalFrequencyGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyGGain, nmUpDown_NominalFrequencyGGain.Value, nmUpDown_NominalFrequencyGGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_NominalFrequencyPGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalFrequencyPGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyPGain, nmUpDown_NominalFrequencyPGain.Value, nmUpDown_NominalFrequencyPGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_NominalFrequencyIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalFrequencyIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyIGain, nmUpDown_NominalFrequencyIGain.Value, nmUpDown_NominalFrequencyIGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_NominalFrequencyDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalFrequencyDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalFrequencyDGain, nmUpDown_NominalFrequencyDGain.Value, nmUpDown_NominalFrequencyDGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The nominal-voltage gains likewise use their own track bars, distinct from the voltage gain
    ''' group above.
    ''' </summary>
    Private Sub nmUpDown_NominalVoltageGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalVoltageGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalVoltageGGain, nmUpDown_NominalVoltageGGain.Value, nmUpDown_NominalVoltageGGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_NominalVoltagePGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalVoltagePGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalVoltagePGain, nmUpDown_NominalVoltagePGain.Value, nmUpDown_NominalVoltagePGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_NominalVoltageIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalVoltageIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalVoltageIGain, nmUpDown_NominalVoltageIGain.Value, nmUpDown_NominalVoltageIGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_NominalVoltageDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_NominalVoltageDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_NominalVoltageDGain, nmUpDown_NominalVoltageDGain.Value, nmUpDown_NominalVoltageDGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The low and high limit editors are not compared here. Each slider follows only its own
    ''' editor, so nothing in this handler prevents a low value above the high one.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutLowLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GovernorOutLowLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GovernorOutLowLimit, nmUpDown_GovernorOutLowLimit.Value, nmUpDown_GovernorOutLowLimit.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_GovernorOutHighLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GovernorOutHighLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GovernorOutHighLimit, nmUpDown_GovernorOutHighLimit.Value, nmUpDown_GovernorOutHighLimit.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The rest-point editor is handled separately from the two limits. Its slider is not clamped
    ''' to the low and high values by this code.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutRestPoint_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GovernorOutRestPoint.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GovernorOutRestPoint, nmUpDown_GovernorOutRestPoint.Value, nmUpDown_GovernorOutRestPoint.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The droop editor follows the same one-to-one pattern as the other governor editors.
    ''' </summary>
    Private Sub nmUpDown_GovernorOutDroop_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GovernorOutDroop.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GovernorOutDroop, nmUpDown_GovernorOutDroop.Value, nmUpDown_GovernorOutDroop.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The AVR output group repeats the governor group's four editors with its own track bars.
    ''' Again, the low and high editors are not cross-checked here.
    ''' </summary>
    Private Sub nmUpDown_AVROutLowLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_AVROutLowLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_AVROutLowLimit, nmUpDown_AVROutLowLimit.Value, nmUpDown_AVROutLowLimit.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_AVROutHighLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_AVROutHighLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_AVROutHighLimit, nmUpDown_AVROutHighLimit.Value, nmUpDown_AVROutHighLimit.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_AVROutRestPoint_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_AVROutRestPoint.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_AVROutRestPoint, nmUpDown_AVROutRestPoint.Value, nmUpDown_AVROutRestPoint.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The droop editor in the AVR group is independent of the governor droop editor and its
    ''' slider.
    ''' </summary>
    Private Sub nmUpDown_AVROutDroop_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_AVROutDroop.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_AVROutDroop, nmUpDown_AVROutDroop.Value, nmUpDown_AVROutDroop.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The timer editor is updated like any other. The slider receives the value together with its
    ''' precision, and no unit conversion happens at this point.
    ''' </summary>
    Private Sub nmUpDown_SoftTransferTimer_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_SoftTransferTimer.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_SoftTransferTimer, nmUpDown_SoftTransferTimer.Value, nmUpDown_SoftTransferTimer.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The ramp editors for the two power kinds each drive only their own slider.
    ''' </summary>
    Private Sub nmUpDown_kWRamp_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kWRamp.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kWRamp, nmUpDown_kWRamp.Value, nmUpDown_kWRamp.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kVArRamp_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kVArRamp.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kVArRamp, nmUpDown_kVArRamp.Value, nmUpDown_kVArRamp.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The ramp high and low limit editors are not compared with each other in this handler.
    ''' </summary>
    Private Sub nmUpDown_RampOnHighLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_RampOnHighLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_RampOnHighLimit, nmUpDown_RampOnHighLimit.Value, nmUpDown_RampOnHighLimit.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_RampOffLowLimit_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_RampOffLowLimit.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_RampOffLowLimit, nmUpDown_RampOffLowLimit.Value, nmUpDown_RampOffLowLimit.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The kW share gains form another independent group of four editor-to-slider pairs.
    ''' </summary>
    Private Sub nmUpDown_kWShareGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kWShareGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kWShareGGain, nmUpDown_kWShareGGain.Value, nmUpDown_kWShareGGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kWSharePGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kWSharePGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kWSharePGain, nmUpDown_kWSharePGain.Value, nmUpDown_kWSharePGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kWShareIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kWShareIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kWShareIGain, nmUpDown_kWShareIGain.Value, nmUpDown_kWShareIGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kWShareDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kWShareDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kWShareDGain, nmUpDown_kWShareDGain.Value, nmUpDown_kWShareDGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The kVAr share gains are kept separate from the kW share group, with distinct controls
    ''' throughout.
    ''' </summary>
    Private Sub nmUpDown_kVArShareGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kVArShareGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kVArShareGGain, nmUpDown_kVArShareGGain.Value, nmUpDown_kVArShareGGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kVArSharePGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kVArSharePGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kVArSharePGain, nmUpDown_kVArSharePGain.Value, nmUpDown_kVArSharePGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kVArShareIGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kVArShareIGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kVArShareIGain, nmUpDown_kVArShareIGain.Value, nmUpDown_kVArShareIGain.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_kVArShareDGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_kVArShareDGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_kVArShareDGain, nmUpDown_kVArShareDGain.Value, nmUpDown_kVArShareDGain.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' This is a single delay editor with its own slider and no related controls in this group.
    ''' </summary>
    Private Sub nmUpDown_LoadManagmentInhibitDelay_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_LoadManagmentInhibitDelay.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_LoadManagmentInhibitDelay, nmUpDown_LoadManagmentInhibitDelay.Value, nmUpDown_LoadManagmentInhibitDelay.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The four genset timing editors are updated independently. No ordering between the start and
    ''' stop delays is enforced here.
    ''' </summary>
    Private Sub nmUpDown_GensetDelayedStart_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GensetDelayedStart.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GensetDelayedStart, nmUpDown_GensetDelayedStart.Value, nmUpDown_GensetDelayedStart.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_GensetQuickStart_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GensetQuickStart.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GensetQuickStart, nmUpDown_GensetQuickStart.Value, nmUpDown_GensetQuickStart.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_GensetDelayedStop_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GensetDelayedStop.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GensetDelayedStop, nmUpDown_GensetDelayedStop.Value, nmUpDown_GensetDelayedStop.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_GensetRunStopDelay_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GensetRunStopDelay.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_GensetRunStopDelay, nmUpDown_GensetRunStopDelay.Value, nmUpDown_GensetRunStopDelay.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The max-mains, start and stop power editors are handled separately. Their relative order is
    ''' not checked in these handlers.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingMaxMainsPower_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PeakLoppingMaxMainsPower.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PeakLoppingMaxMainsPower, nmUpDown_PeakLoppingMaxMainsPower.Value, nmUpDown_PeakLoppingMaxMainsPower.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_PeakLoppingStartPower_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PeakLoppingStartPower.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PeakLoppingStartPower, nmUpDown_PeakLoppingStartPower.Value, nmUpDown_PeakLoppingStartPower.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_PeakLoppingStopPower_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PeakLoppingStopPower.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PeakLoppingStopPower, nmUpDown_PeakLoppingStopPower.Value, nmUpDown_PeakLoppingStopPower.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The delay editor in the peak group follows the same editor-to-slider pattern.
    ''' </summary>
    Private Sub nmUpDown_PeakLoppingDelay_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PeakLoppingDelay.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_PeakLoppingDelay, nmUpDown_PeakLoppingDelay.Value, nmUpDown_PeakLoppingDelay.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Unlike the genset power-rate editors at the top, the mains rate editors are bound with
    ''' Handles. They also have no twin editor to copy into.
    ''' </summary>
    Private Sub nmUpDown_MainsActivePowerRate_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MainsActivePowerRate.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_MainsActivePowerRate, nmUpDown_MainsActivePowerRate.Value, nmUpDown_MainsActivePowerRate.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_MainsReactivePowerRate_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MainsReactivePowerRate.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_MainsReactivePowerRate, nmUpDown_MainsReactivePowerRate.Value, nmUpDown_MainsReactivePowerRate.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' The exported-power editor updates only its own slider and leaves the mains rate editors
    ''' unchanged.
    ''' </summary>
    Private Sub nmUpDown_ExportedPower_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_ExportedPower.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_ExportedPower, nmUpDown_ExportedPower.Value, nmUpDown_ExportedPower.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' This last handler binds a lone gain editor to its track bar with the same AllEvntEnb guard
    ''' as every other handler here.
    ''' </summary>
    Private Sub nmUpDown_FixedkWGGain_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_FixedkWGGain.ValueChanged
        If AllEvntEnb Then Call SetTrackBar_SynchronizationValue(trcBr_FixedkWGGain, nmUpDown_FixedkWGGain.Value, nmUpDown_FixedkWGGain.DecimalPlaces)
    End Sub
End Class
End Namespace
