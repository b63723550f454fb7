' Keeps sliders and number boxes on the synchronisation and power settings of MainFrm_D710 in
' step, and shows the export power factor as text. Scroll handlers send a slider's integer
' position to its paired box through SetNumUpDown_SynchronizationValue; the six speed and voltage
' pulse sliders multiply it by ten first. ValueChanged handlers on number boxes go the other way.
' Most pass the box value as a Double, with its DecimalPlaces, to
' SetTrackBar_SynchronizationValue, and one box sets its slider directly. The export power factor
' slider only rewrites two labels. Every handler acts only while the form's AllEvntEnb flag is
' True, so clearing that flag lets controls be filled without starting any of these copies.
Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Scroll handler from here on copies its slider's value one to one into its paired number
    ''' box. Scroll is raised only when the user moves the slider with the mouse or keyboard, not
    ''' when code sets Value. So a number box handler can move a slider without that value being
    ''' copied straight back into the box.
    ''' </summary>
    Private Sub trcBr_GovernorOutLowLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GovernorOutLowLimit.Scroll
        ' While AllEvntEnb is False the copy is skipped, and the slider and its box can disagree
        ' until both are set by other code.
        If AllEvntEnb = True Then
            ' The slider passes its Integer Value as it stands after the move, box first and value
            ' second, the argument order every Scroll handler here uses.
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutLowLimit, trcBr_GovernorOutLowLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' Each limit is copied on its own; the shown code does not compare the high limit with the low
    ''' limit slider at any point.
    ''' </summary>
    Private Sub trcBr_GovernorOutHighLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GovernorOutHighLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutHighLimit, trcBr_GovernorOutHighLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' The rest point is copied without reference to the two limit sliders above, and nothing here
    ''' holds it between them.
    ''' </summary>
    Private Sub trcBr_GovernorOutRestPoint_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GovernorOutRestPoint.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutRestPoint, trcBr_GovernorOutRestPoint.Value)
        End If
    End Sub

    ''' <summary>
    ''' Droop closes the four governor output handlers; the AVR output handlers that follow repeat
    ''' the same low, high, rest point and droop set on their own controls.
    ''' </summary>
    Private Sub trcBr_GovernorOutDroop_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GovernorOutDroop.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutDroop, trcBr_GovernorOutDroop.Value)
        End If
    End Sub

    ''' <summary>
    ''' The AVR sliders share no state with the governor sliders; each handler reads only its own
    ''' slider and writes only its own box.
    ''' </summary>
    Private Sub trcBr_AVROutLowLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_AVROutLowLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutLowLimit, trcBr_AVROutLowLimit.Value)
        End If
    End Sub

    Private Sub trcBr_AVROutHighLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_AVROutHighLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutHighLimit, trcBr_AVROutHighLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' As with every handler here, sender and e are ignored and the control is read by field name,
    ''' so attaching another slider to this handler would still copy the AVR rest point slider.
    ''' </summary>
    Private Sub trcBr_AVROutRestPoint_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_AVROutRestPoint.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutRestPoint, trcBr_AVROutRestPoint.Value)
        End If
    End Sub

    Private Sub trcBr_AVROutDroop_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_AVROutDroop.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutDroop, trcBr_AVROutDroop.Value)
        End If
    End Sub

    ''' <summary>
    ''' The transfer timer's integer position goes across unscaled, unlike the pulse sliders further
    ''' down, which multiply by ten.
    ''' </summary>
    Private Sub trcBr_SoftTransferTimer_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_SoftTransferTimer.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_SoftTransferTimer, trcBr_SoftTransferTimer.Value)
        End If
    End Sub

    ''' <summary>
    ''' The kW and kVAr ramps are separate slider and box pairs, and moving one ramp never updates
    ''' the other.
    ''' </summary>
    Private Sub trcBr_kWRamp_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kWRamp.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWRamp, trcBr_kWRamp.Value)
        End If
    End Sub

    Private Sub trcBr_kVArRamp_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kVArRamp.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArRamp, trcBr_kVArRamp.Value)
        End If
    End Sub

    ''' <summary>
    ''' The ramp on and ramp off limits are independent handlers, and neither reads the other's
    ''' slider.
    ''' </summary>
    Private Sub trcBr_RampOnHighLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_RampOnHighLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RampOnHighLimit, trcBr_RampOnHighLimit.Value)
        End If
    End Sub

    Private Sub trcBr_RampOffLowLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_RampOffLowLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RampOffLowLimit, trcBr_RampOffLowLimit.Value)
        End If
    End Sub

    Private Sub trcBr_kWShareGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kWShareGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareGGain, trcBr_kWShareGGain.Value)
        End If
    End Sub

    Private Sub trcBr_kWSharePGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kWSharePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWSharePGain, trcBr_kWSharePGain.Value)
        End If
    End Sub

    Private Sub trcBr_kWShareIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kWShareIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareIGain, trcBr_kWShareIGain.Value)
        End If
    End Sub

    Private Sub trcBr_kWShareDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kWShareDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareDGain, trcBr_kWShareDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' The kVAr sharing gains repeat the kW sharing layout one for one, each on its own controls.
    ''' </summary>
    Private Sub trcBr_kVArShareGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kVArShareGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareGGain, trcBr_kVArShareGGain.Value)
        End If
    End Sub

    Private Sub trcBr_kVArSharePGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kVArSharePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArSharePGain, trcBr_kVArSharePGain.Value)
        End If
    End Sub

    Private Sub trcBr_kVArShareIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kVArShareIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareIGain, trcBr_kVArShareIGain.Value)
        End If
    End Sub

    Private Sub trcBr_kVArShareDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_kVArShareDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareDGain, trcBr_kVArShareDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' Handles requires trcBr_LoadManagmentInhibitDelay to be a WithEvents field of the form, so
    ''' the name here must match the designer's control name letter for letter, spelling included.
    ''' </summary>
    Private Sub trcBr_LoadManagmentInhibitDelay_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_LoadManagmentInhibitDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_LoadManagmentInhibitDelay, trcBr_LoadManagmentInhibitDelay.Value)
        End If
    End Sub

    ''' <summary>
    ''' The genset start and stop timing sliders pass their raw integer position, so the box
    ''' receives the same whole number the slider holds.
    ''' </summary>
    Private Sub trcBr_GensetDelayedStart_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GensetDelayedStart.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStart, trcBr_GensetDelayedStart.Value)
        End If
    End Sub

    Private Sub trcBr_GensetQuickStart_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GensetQuickStart.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetQuickStart, trcBr_GensetQuickStart.Value)
        End If
    End Sub

    Private Sub trcBr_GensetDelayedStop_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GensetDelayedStop.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStop, trcBr_GensetDelayedStop.Value)
        End If
    End Sub

    Private Sub trcBr_GensetRunStopDelay_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_GensetRunStopDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetRunStopDelay, trcBr_GensetRunStopDelay.Value)
        End If
    End Sub

    ''' <summary>
    ''' Each peak lopping slider, including the start power one whose handler name differs from its
    ''' control, copies straight across with no scaling.
    ''' </summary>
    Private Sub trcBr_PeakLoppingMaxMainsPower_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PeakLoppingMaxMainsPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingMaxMainsPower, trcBr_PeakLoppingMaxMainsPower.Value)
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this handler to trcBr_PeakLoppingStartPower.
    ''' Renaming the method leaves the wiring as it is.
    ''' </summary>
    Private Sub trcBr_PeakLopppingStartPower_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PeakLoppingStartPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStartPower, trcBr_PeakLoppingStartPower.Value)
        End If
    End Sub

    Private Sub trcBr_PeakLoppingStopPower_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PeakLoppingStopPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStopPower, trcBr_PeakLoppingStopPower.Value)
        End If
    End Sub

    Private Sub trcBr_PeakLoppingDelay_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_PeakLoppingDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingDelay, trcBr_PeakLoppingDelay.Value)
        End If
    End Sub

    ''' <summary>
    ''' Active and reactive mains power rates are separate pairs, and the shown code ties them to no
    ''' common value.
    ''' </summary>
    Private Sub trcBr_MainsActivePowerRate_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MainsActivePowerRate.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MainsActivePowerRate, trcBr_MainsActivePowerRate.Value)
        End If
    End Sub

    Private Sub trcBr_MainsReactivePowerRate_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_MainsReactivePowerRate.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MainsReactivePowerRate, trcBr_MainsReactivePowerRate.Value)
        End If
    End Sub

    ''' <summary>
    ''' Exported power is copied as the bare slider position; no sign or scale is applied here.
    ''' </summary>
    Private Sub trcBr_ExportedPower_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_ExportedPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ExportedPower, trcBr_ExportedPower.Value)
        End If
    End Sub

    Private Sub trcBr_FixedkWGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedkWGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWGGain, trcBr_FixedkWGGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedkWPGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedkWPGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWPGain, trcBr_FixedkWPGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedkWIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedkWIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWIGain, trcBr_FixedkWIGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedkWDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedkWDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWDGain, trcBr_FixedkWDGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedPowerFactorGGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorGGain, trcBr_FixedPowerFactorGGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedPowerFactorPGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorPGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorPGain, trcBr_FixedPowerFactorPGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedPowerFactorIGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorIGain, trcBr_FixedPowerFactorIGain.Value)
        End If
    End Sub

    Private Sub trcBr_FixedPowerFactorDGain_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_FixedPowerFactorDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorDGain, trcBr_FixedPowerFactorDGain.Value)
        End If
    End Sub

    ''' <summary>
    ''' The parallel check delay and the three protection limits after it copy straight across, like
    ''' the rest of the unscaled group.
    ''' </summary>
    Private Sub trcBr_ParallelCheckDelay_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_ParallelCheckDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ParallelCheckDelay, trcBr_ParallelCheckDelay.Value)
        End If
    End Sub

    Private Sub trcBr_ReversePowerLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_ReversePowerLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ReversePowerLimit, trcBr_ReversePowerLimit.Value)
        End If
    End Sub

    Private Sub trcBr_RoCoFLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_RoCoFLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RoCoFLimit, trcBr_RoCoFLimit.Value)
        End If
    End Sub

    Private Sub trcBr_VectorShiftLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles trcBr_VectorShiftLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VectorShiftLimit, trcBr_VectorShiftLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the ones after it declare sender As Object rather than System.Object. With
    ''' Imports System both name the same type, so the signature matches the Scroll event equally.
    ''' </summary>
    Private Sub TrckBr_Synch_BusbrRdy_Tmr_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Synch_BusbrRdy_Tmr.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_Synch_BusbrRdy_Tmr, TrckBr_Synch_BusbrRdy_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_MinExpPow_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_MinExpPow.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_MinExpPow, TrckBr_MinExpPow.Value)
        End If
    End Sub

    Private Sub TrckBr_ExpPowRamp_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_ExpPowRamp.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_ExpPowRamp, TrckBr_ExpPowRamp.Value)
        End If
    End Sub

    ''' <summary>
    ''' The frequency barrier value passes through unscaled, unlike the pulse sliders below.
    ''' </summary>
    Private Sub TrckBr_FreqBarrier_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_FreqBarrier.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_FreqBarrier, TrckBr_FreqBarrier.Value)
        End If
    End Sub

    ''' <summary>
    ''' This handler listens to ValueChanged rather than Scroll, so it also runs when code sets the
    ''' slider, as long as AllEvntEnb is True. It only updates the two labels and never writes back
    ''' to the slider or to a number box.
    ''' </summary>
    Private Sub TrckBr_ExpPowFactor_ValueChanged(sender As Object, e As System.EventArgs) Handles TrckBr_ExpPowFactor.ValueChanged
        ' Value holds the slider position and CalValue holds the number actually shown; they
        ' differ only above 1000.
        Dim Value As Integer
        Dim CalValue As Integer
        ' When AllEvntEnb is False neither label changes, so both keep their last text even though
        ' the slider has moved.
        If AllEvntEnb = True Then
            Value = TrckBr_ExpPowFactor.Value
            ' The slider is centred on 1000, which stands for unity power factor. Positions
            ' equally far on either side show the same magnitude. For example, 950 shows 0.950
            ' inductive, and 1050 mirrors to 2000 - 1050 = 950 and shows 0.950 capacitive.
            Select Case Value
                ' The three cases together cover every Integer, so CalValue is always assigned
                ' before it is formatted.
                Case 1000
                    ' At exactly 1000 the type label is cleared, since unity is neither inductive
                    ' nor capacitive. The value label then shows 1.000.
                    Lbl_ExpPowFactor_Type.Text = ""
                    CalValue = Value
                Case Is < 1000
                    ' The type text is looked up in MainControlModule.languageDict under the key
                    ' "Ind", so the label follows whatever language that dictionary holds rather
                    ' than fixed text.
                    Lbl_ExpPowFactor_Type.Text = MainControlModule.languageDict("Ind") 'Inductive
                    ' Positions below 1000 are shown as they are, so 820 reads 0.820.
                    CalValue = Value
                Case Is > 1000
                    ' The capacitive text is looked up under the key "Cap" in the same dictionary.
                    Lbl_ExpPowFactor_Type.Text = MainControlModule.languageDict("Cap") 'Capacitive
                    ' The mirror keeps the shown factor at or below 1.000; without it 1050 would
                    ' read 1.050. A slider value above 2000 would make CalValue negative.
                    CalValue = 2000 - Value
            End Select
            ' Decimal division keeps the three shown places exact, so 987 / 1000 formats as 0.987
            ' with no binary rounding.
            Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", New Decimal(CalValue) / 1000)
        End If
    End Sub

    ''' <summary>
    ''' The speed and voltage pulse boxes hold ten times the slider value, so the value is
    ''' multiplied by 10 before the copy: slider 25 sends 250. Convert.ToInt32 throws
    ''' OverflowException if the product leaves the Integer range.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseMin_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_SpeedPulseMin.Scroll
        ' The slider value is wrapped in a Decimal first, so the multiplication is exact and
        ' Convert.ToInt32 never has a fraction to round; slider 0 sends 0.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMin, Convert.ToInt32((New Decimal(TrckBr_SpeedPulseMin.Value) * 10)))
        End If
    End Sub

    ''' <summary>
    ''' The maximum uses the same factor of ten as the minimum, so both boxes stay on one scale:
    ''' slider 40 sends 400.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseMax_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_SpeedPulseMax.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMax, Convert.ToInt32((New Decimal(TrckBr_SpeedPulseMax.Value) * 10)))
        End If
    End Sub

    ''' <summary>
    ''' The delay is scaled the same way, so slider 7 sends 70 to its box.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseDelay_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_SpeedPulseDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseDelay, Convert.ToInt32((New Decimal(TrckBr_SpeedPulseDelay.Value) * 10)))
        End If
    End Sub

    ''' <summary>
    ''' The voltage pulse handlers repeat the speed pulse scaling on their own controls; slider 12
    ''' sends 120.
    ''' </summary>
    Private Sub TrckBr_VoltPulseMin_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_VoltPulseMin.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMin, Convert.ToInt32((New Decimal(TrckBr_VoltPulseMin.Value) * 10)))
        End If
    End Sub

    Private Sub TrckBr_VoltPulseMax_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_VoltPulseMax.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMax, Convert.ToInt32((New Decimal(TrckBr_VoltPulseMax.Value) * 10)))
        End If
    End Sub

    ''' <summary>
    ''' Each of the six pulse handlers uses the same constant 10. Changing the factor in one without
    ''' the others would put that box on a different scale from its neighbours.
    ''' </summary>
    Private Sub TrckBr_VoltPulseDelay_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_VoltPulseDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseDelay, Convert.ToInt32((New Decimal(TrckBr_VoltPulseDelay.Value) * 10)))
        End If
    End Sub

    ''' <summary>
    ''' This is the only box handler here that sets its slider's Value directly instead of calling
    ''' SetTrackBar_SynchronizationValue, and it does not pass DecimalPlaces. Convert.ToInt32 rounds
    ''' a Decimal half to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Sub nmUpDown_BusbarFailureTimer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_BusbarFailureTimer.ValueChanged
        ' TrackBar.Value throws ArgumentOutOfRangeException when the rounded number lies outside
        ' the slider's Minimum to Maximum. The box's range must therefore stay within the
        ' slider's.
        If AllEvntEnb = True Then trcBr_BusbarFailureTimer.Value = Convert.ToInt32(nmUpDown_BusbarFailureTimer.Value)
    End Sub

    ''' <summary>
    ''' Each box from here on passes its value as a Double together with its DecimalPlaces. The
    ''' value sent to the slider therefore depends on that designer setting as well as on the number
    ''' in the box.
    ''' </summary>
    Private Sub nmUpDown_ReversePower_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_ReversePower.ValueChanged
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_ReversePower, Convert.ToDouble(nmUpDown_ReversePower.Value), nmUpDown_ReversePower.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_SynchronizationTimer.ValueChanged
        ' The slider field is spelled trcBr_SychronizationTimer, and this call must use that exact
        ' name to bind to the designer field.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, Convert.ToDouble(nmUpDown_SynchronizationTimer.Value), nmUpDown_SynchronizationTimer.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_ContactorTimer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_ContactorTimer.ValueChanged
        ' ValueChanged fires for any change to Value, including one made by code, so while
        ' AllEvntEnb is True a programmatic change to this box also reaches its slider.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, Convert.ToDouble(nmUpDown_ContactorTimer.Value), nmUpDown_ContactorTimer.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MaxFrequencyDifference.ValueChanged
        ' The target slider is named trcBr_MaxFrequencyDifferenc. The pairing rests only on this
        ' call, not on the box and slider names matching.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, Convert.ToDouble(nmUpDown_MaxFrequencyDifference.Value), nmUpDown_MaxFrequencyDifference.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MaxVoltageDifference.ValueChanged
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, Convert.ToDouble(nmUpDown_MaxVoltageDifference.Value), nmUpDown_MaxVoltageDifference.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MaxAngleDifference.ValueChanged
        ' DecimalPlaces is read anew at each event, so changing it at run time changes what the
        ' next ValueChanged sends.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, Convert.ToDouble(nmUpDown_MaxAngleDifference.Value), nmUpDown_MaxAngleDifference.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_PhaseOfset_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_PhaseOfset.ValueChanged
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, Convert.ToDouble(nmUpDown_PhaseOfset.Value), nmUpDown_PhaseOfset.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_GensetActivePowerRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_GensetActivePowerRate.ValueChanged
        ' The genset active and reactive power rate boxes each drive only their own slider;
        ' neither handler touches the mains rate sliders above.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_GensetActivePowerRate, Convert.ToDouble(nmUpDown_GensetActivePowerRate.Value), nmUpDown_GensetActivePowerRate.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_GensetReactivePowerRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_GensetReactivePowerRate.ValueChanged
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_GensetReactivePowerRate, Convert.ToDouble(nmUpDown_GensetReactivePowerRate.Value), nmUpDown_GensetReactivePowerRate.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MasterChangeDelay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MasterChangeDelay.ValueChanged
        ' MasterChangeDelay goes through the same flag check and helper as the other box handlers
        ' that pass DecimalPlaces.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_MasterChangeDelay, Convert.ToDouble(nmUpDown_MasterChangeDelay.Value), nmUpDown_MasterChangeDelay.DecimalPlaces)
    End Sub

    Private Sub nmUpDown_MultiGensetStartUpPower_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_MultiGensetStartUpPower.ValueChanged
        ' The start-up power box handler, like each box handler here, runs once for each change to
        ' its own Value and does nothing beyond forwarding it.
        If AllEvntEnb = True Then SetTrackBar_SynchronizationValue(trcBr_MultiGensetStartUpPower, Convert.ToDouble(nmUpDown_MultiGensetStartUpPower.Value), nmUpDown_MultiGensetStartUpPower.DecimalPlaces)
    End Sub

End Class
End Namespace
