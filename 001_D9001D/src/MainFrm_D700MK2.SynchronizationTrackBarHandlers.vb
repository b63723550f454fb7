' Keeps pairs of parameter controls on this form in step. Most handlers react when a user drags a
' TrackBar: they push its position into the matching NumericUpDown through
' SetNumUpDown_SynchronizationValue. The handlers near the end work the other way and move a
' TrackBar when its NumericUpDown changes, mostly through SetTrackBar_SynchronizationValue. Every
' handler first checks the shared flag AllEvntEnb and does nothing while it is False, so any code
' that clears it can set control values without the partner control following. The export power
' factor slider only rewrites two labels, and the speed and voltage pulse sliders pass ten times
' their position instead of the raw position.
Imports D9001D.MainControlModule

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scroll is raised only by user interaction with the TrackBar (mouse or keyboard), not when
    ''' code assigns Value. So when a NumericUpDown handler sets a TrackBar position, that change
    ''' does not echo back through a handler like this one. Value is the integer position between
    ''' the TrackBar's Minimum and Maximum and is passed on unchanged.
    ''' </summary>
    Private Sub trcBr_GovernorOutLowLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GovernorOutLowLimit.Scroll
        ' While AllEvntEnb is False the NumericUpDown keeps its old value, and the two controls
        ' can disagree until one of them changes again with the flag set.
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutLowLimit, trcBr_GovernorOutLowLimit.Value)
    End Sub

    Private Sub trcBr_GovernorOutHighLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GovernorOutHighLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutHighLimit, trcBr_GovernorOutHighLimit.Value)
    End Sub

    Private Sub trcBr_GovernorOutRestPoint_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GovernorOutRestPoint.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutRestPoint, trcBr_GovernorOutRestPoint.Value)
    End Sub

    Private Sub trcBr_GovernorOutDroop_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GovernorOutDroop.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutDroop, trcBr_GovernorOutDroop.Value)
    End Sub

    ''' <summary>
    ''' The AVR sliders follow the same order as the governor sliders above: low limit, high limit,
    ''' rest point, then droop, each paired with the up-down of the same suffix.
    ''' </summary>
    Private Sub trcBr_AVROutLowLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_AVROutLowLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutLowLimit, trcBr_AVROutLowLimit.Value)
    End Sub

    Private Sub trcBr_AVROutHighLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_AVROutHighLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutHighLimit, trcBr_AVROutHighLimit.Value)
    End Sub

    Private Sub trcBr_AVROutRestPoint_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_AVROutRestPoint.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutRestPoint, trcBr_AVROutRestPoint.Value)
    End Sub

    Private Sub trcBr_AVROutDroop_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_AVROutDroop.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutDroop, trcBr_AVROutDroop.Value)
    End Sub

    Private Sub trcBr_SoftTransferTimer_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_SoftTransferTimer.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_SoftTransferTimer, trcBr_SoftTransferTimer.Value)
    End Sub

    Private Sub trcBr_kWRamp_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kWRamp.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWRamp, trcBr_kWRamp.Value)
    End Sub

    Private Sub trcBr_kVArRamp_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kVArRamp.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArRamp, trcBr_kVArRamp.Value)
    End Sub

    Private Sub trcBr_RampOnHighLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_RampOnHighLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_RampOnHighLimit, trcBr_RampOnHighLimit.Value)
    End Sub

    Private Sub trcBr_RampOffLowLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_RampOffLowLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_RampOffLowLimit, trcBr_RampOffLowLimit.Value)
    End Sub

    Private Sub trcBr_kWShareGGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kWShareGGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWShareGGain, trcBr_kWShareGGain.Value)
    End Sub

    Private Sub trcBr_kWSharePGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kWSharePGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWSharePGain, trcBr_kWSharePGain.Value)
    End Sub

    Private Sub trcBr_kWShareIGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kWShareIGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWShareIGain, trcBr_kWShareIGain.Value)
    End Sub

    Private Sub trcBr_kWShareDGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kWShareDGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWShareDGain, trcBr_kWShareDGain.Value)
    End Sub

    Private Sub trcBr_kVArShareGGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kVArShareGGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareGGain, trcBr_kVArShareGGain.Value)
    End Sub

    Private Sub trcBr_kVArSharePGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kVArSharePGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArSharePGain, trcBr_kVArSharePGain.Value)
    End Sub

    Private Sub trcBr_kVArShareIGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kVArShareIGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareIGain, trcBr_kVArShareIGain.Value)
    End Sub

    Private Sub trcBr_kVArShareDGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_kVArShareDGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareDGain, trcBr_kVArShareDGain.Value)
    End Sub

    Private Sub trcBr_LoadManagmentInhibitDelay_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_LoadManagmentInhibitDelay.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_LoadManagmentInhibitDelay, trcBr_LoadManagmentInhibitDelay.Value)
    End Sub

    ''' <summary>
    ''' The genset start and stop timing sliders pass their raw position just like the gain sliders,
    ''' with no scaling.
    ''' </summary>
    Private Sub trcBr_GensetDelayedStart_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GensetDelayedStart.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStart, trcBr_GensetDelayedStart.Value)
    End Sub

    Private Sub trcBr_GensetQuickStart_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GensetQuickStart.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetQuickStart, trcBr_GensetQuickStart.Value)
    End Sub

    Private Sub trcBr_GensetDelayedStop_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GensetDelayedStop.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStop, trcBr_GensetDelayedStop.Value)
    End Sub

    Private Sub trcBr_GensetRunStopDelay_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_GensetRunStopDelay.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetRunStopDelay, trcBr_GensetRunStopDelay.Value)
    End Sub

    Private Sub trcBr_PeakLoppingMaxMainsPower_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_PeakLoppingMaxMainsPower.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingMaxMainsPower, trcBr_PeakLoppingMaxMainsPower.Value)
    End Sub

    ''' <summary>
    ''' The method name is spelled differently from the control it serves. The Handles clause, not
    ''' the method name, decides which TrackBar raises it, so renaming the method changes nothing,
    ''' but renaming the control means updating this clause.
    ''' </summary>
    Private Sub trcBr_PeakLopppingStartPower_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_PeakLoppingStartPower.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStartPower, trcBr_PeakLoppingStartPower.Value)
    End Sub

    Private Sub trcBr_PeakLoppingStopPower_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_PeakLoppingStopPower.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStopPower, trcBr_PeakLoppingStopPower.Value)
    End Sub

    Private Sub trcBr_PeakLoppingDelay_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_PeakLoppingDelay.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingDelay, trcBr_PeakLoppingDelay.Value)
    End Sub

    Private Sub trcBr_MainsActivePowerRate_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_MainsActivePowerRate.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MainsActivePowerRate, trcBr_MainsActivePowerRate.Value)
    End Sub

    Private Sub trcBr_MainsReactivePowerRate_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_MainsReactivePowerRate.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MainsReactivePowerRate, trcBr_MainsReactivePowerRate.Value)
    End Sub

    Private Sub trcBr_ExportedPower_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_ExportedPower.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ExportedPower, trcBr_ExportedPower.Value)
    End Sub

    Private Sub trcBr_FixedkWGGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedkWGGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWGGain, trcBr_FixedkWGGain.Value)
    End Sub

    Private Sub trcBr_FixedkWPGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedkWPGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWPGain, trcBr_FixedkWPGain.Value)
    End Sub

    Private Sub trcBr_FixedkWIGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedkWIGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWIGain, trcBr_FixedkWIGain.Value)
    End Sub

    Private Sub trcBr_FixedkWDGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedkWDGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWDGain, trcBr_FixedkWDGain.Value)
    End Sub

    Private Sub trcBr_FixedPowerFactorGGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorGGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorGGain, trcBr_FixedPowerFactorGGain.Value)
    End Sub

    Private Sub trcBr_FixedPowerFactorPGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorPGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorPGain, trcBr_FixedPowerFactorPGain.Value)
    End Sub

    Private Sub trcBr_FixedPowerFactorIGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorIGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorIGain, trcBr_FixedPowerFactorIGain.Value)
    End Sub

    Private Sub trcBr_FixedPowerFactorDGain_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorDGain.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorDGain, trcBr_FixedPowerFactorDGain.Value)
    End Sub

    Private Sub trcBr_ParallelCheckDelay_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_ParallelCheckDelay.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ParallelCheckDelay, trcBr_ParallelCheckDelay.Value)
    End Sub

    Private Sub trcBr_ReversePowerLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_ReversePowerLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ReversePowerLimit, trcBr_ReversePowerLimit.Value)
    End Sub

    Private Sub trcBr_RoCoFLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_RoCoFLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_RoCoFLimit, trcBr_RoCoFLimit.Value)
    End Sub

    Private Sub trcBr_VectorShiftLimit_Scroll(sender As Object, e As System.EventArgs) Handles trcBr_VectorShiftLimit.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_VectorShiftLimit, trcBr_VectorShiftLimit.Value)
    End Sub

    ''' <summary>
    ''' These later pairs use the TrckBr and NumUpDwn prefixes but go through the same helper with
    ''' the raw integer position.
    ''' </summary>
    Private Sub TrckBr_Synch_BusbrRdy_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Synch_BusbrRdy_Tmr.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_Synch_BusbrRdy_Tmr, TrckBr_Synch_BusbrRdy_Tmr.Value)
    End Sub

    Private Sub TrckBr_MinExpPow_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_MinExpPow.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_MinExpPow, TrckBr_MinExpPow.Value)
    End Sub

    Private Sub TrckBr_ExpPowRamp_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_ExpPowRamp.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_ExpPowRamp, TrckBr_ExpPowRamp.Value)
    End Sub

    Private Sub TrckBr_FreqBarrier_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_FreqBarrier.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_FreqBarrier, TrckBr_FreqBarrier.Value)
    End Sub

    ''' <summary>
    ''' Unlike the others, this handler listens to ValueChanged, which fires for code-driven changes
    ''' as well as user drags, so setting the slider from code still refreshes the labels while
    ''' AllEvntEnb is True. It touches no NumericUpDown; its only output is the type label and the
    ''' value label.
    ''' </summary>
    Private Sub TrckBr_ExpPowFactor_ValueChanged(sender As Object, e As System.EventArgs) Handles TrckBr_ExpPowFactor.ValueChanged
        If AllEvntEnb Then
            Dim trackVal As Integer = TrckBr_ExpPowFactor.Value
            Dim calcVal As Integer
            ' Position 1000 is the midpoint. Positions below it are shown as they are with the Ind
            ' text, while positions above it are mirrored about 1000 with the Cap text. Either way
            ' the displayed magnitude never exceeds 1.000 and gets smaller as the slider moves
            ' away from the middle.
            Select Case trackVal
                Case 1000
                    ' At exactly 1000 the type label is cleared and the value label shows 1.000.
                    Lbl_ExpPowFactor_Type.Text = ""
                    calcVal = trackVal
                Case Is < 1000
                    ' The label text comes from languageDict by key, so the Ind and Cap keys must
                    ' exist there for this branch to work.
                    Lbl_ExpPowFactor_Type.Text = languageDict.Item("Ind")
                    calcVal = trackVal
                Case Is > 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict.Item("Cap")
                    ' Example: position 1150 gives 2 * 1000 - 1150 = 850, shown as 0.850 with the
                    ' Cap text, the same magnitude that position 850 shows with the Ind text.
                    calcVal = 2 * 1000 - trackVal
            End Select
            ' CDec keeps the division in Decimal so the thousandths come out exact, and the format
            ' fixes three decimals, so 900 shows as 0.900 and 1000 as 1.000.
            Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", CDec(calcVal) / 1000)
        End If
    End Sub

    ''' <summary>
    ''' The pulse sliders pass ten times their position rather than the position itself; for
    ''' example, position 7 reaches the helper as 70. Because Value is an Integer, the product is
    ''' always whole, so Convert.ToInt32 never rounds here. The 10D literal makes the multiplication
    ''' Decimal, and a result beyond Int32 range would throw OverflowException.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseMin_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_SpeedPulseMin.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMin, Convert.ToInt32(TrckBr_SpeedPulseMin.Value * 10D))
    End Sub

    Private Sub TrckBr_SpeedPulseMax_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_SpeedPulseMax.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMax, Convert.ToInt32(TrckBr_SpeedPulseMax.Value * 10D))
    End Sub

    Private Sub TrckBr_SpeedPulseDelay_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_SpeedPulseDelay.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseDelay, Convert.ToInt32(TrckBr_SpeedPulseDelay.Value * 10D))
    End Sub

    ''' <summary>
    ''' The voltage pulse trio uses the same tenfold scaling as the speed pulse trio above, so
    ''' changing the factor in one group without the other would make the two groups behave
    ''' differently.
    ''' </summary>
    Private Sub TrckBr_VoltPulseMin_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_VoltPulseMin.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMin, Convert.ToInt32(TrckBr_VoltPulseMin.Value * 10D))
    End Sub

    Private Sub TrckBr_VoltPulseMax_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_VoltPulseMax.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMax, Convert.ToInt32(TrckBr_VoltPulseMax.Value * 10D))
    End Sub

    Private Sub TrckBr_VoltPulseDelay_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_VoltPulseDelay.Scroll
        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseDelay, Convert.ToInt32(TrckBr_VoltPulseDelay.Value * 10D))
    End Sub

    ''' <summary>
    ''' This pair skips SetTrackBar_SynchronizationValue and writes the TrackBar directly, so the
    ''' up-down value becomes the position as it is, and DecimalPlaces plays no part.
    ''' </summary>
    Private Sub nmUpDown_BusbarFailureTimer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_BusbarFailureTimer.ValueChanged
        ' Convert.ToInt32 on a Decimal rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
        ' Assigning a Value outside the TrackBar's Minimum to Maximum range throws
        ' ArgumentOutOfRangeException, so the up-down's range has to fit inside the TrackBar's.
        ' Assigning Value raises no Scroll event, so nothing is written back to the up-down.
        If AllEvntEnb Then trcBr_BusbarFailureTimer.Value = Convert.ToInt32(nmUpDown_BusbarFailureTimer.Value)
    End Sub

    ''' <summary>
    ''' The remaining up-down handlers convert the Decimal value to Double and also pass the
    ''' control's DecimalPlaces, so the helper receives both the value and its precision. Turning
    ''' them into an integer TrackBar position is left entirely to SetTrackBar_SynchronizationValue.
    ''' </summary>
    Private Sub nmUpDown_ReversePower_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_ReversePower.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ReversePower, Convert.ToDouble(nmUpDown_ReversePower.Value), nmUpDown_ReversePower.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_SynchronizationTimer.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, Convert.ToDouble(nmUpDown_SynchronizationTimer.Value), nmUpDown_SynchronizationTimer.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_ContactorTimer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_ContactorTimer.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, Convert.ToDouble(nmUpDown_ContactorTimer.Value), nmUpDown_ContactorTimer.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' TrackBar field names such as trcBr_MaxFrequencyDifferenc, and trcBr_SychronizationTimer
    ''' above, are used exactly as declared and do not follow the spelling of their up-down
    ''' partners.
    ''' </summary>
    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MaxFrequencyDifference.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, Convert.ToDouble(nmUpDown_MaxFrequencyDifference.Value), nmUpDown_MaxFrequencyDifference.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MaxVoltageDifference.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, Convert.ToDouble(nmUpDown_MaxVoltageDifference.Value), nmUpDown_MaxVoltageDifference.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MaxAngleDifference.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, Convert.ToDouble(nmUpDown_MaxAngleDifference.Value), nmUpDown_MaxAngleDifference.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_PhaseOfset_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_PhaseOfset.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, Convert.ToDouble(nmUpDown_PhaseOfset.Value), nmUpDown_PhaseOfset.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_GensetActivePowerRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_GensetActivePowerRate.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_GensetActivePowerRate, Convert.ToDouble(nmUpDown_GensetActivePowerRate.Value), nmUpDown_GensetActivePowerRate.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_GensetReactivePowerRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_GensetReactivePowerRate.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_GensetReactivePowerRate, Convert.ToDouble(nmUpDown_GensetReactivePowerRate.Value), nmUpDown_GensetReactivePowerRate.DecimalPlaces)
    End Sub

    ''' <summary>
    ''' Like every handler above, this one does nothing while AllEvntEnb is False, and the TrackBar
    ''' stays where it was.
    ''' </summary>
    Private Sub nmUpDown_MasterChangeDelay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MasterChangeDelay.ValueChanged
        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MasterChangeDelay, Convert.ToDouble(nmUpDown_MasterChangeDelay.Value), nmUpDown_MasterChangeDelay.DecimalPlaces)
    End Sub

End Class
End Namespace
