' Keeps pairs of trackbars and NumericUpDown boxes on the form's settings pages in step, and
' drives a power-factor readout from one trackbar. Every handler first checks the shared
' AllEvntEnb flag and does nothing while it is False, so clearing that one flag silences all of
' them at once. The trackbar Scroll handlers pass the slider position and the target box to
' SetNumUpDown_SynchronizationValue; the six pulse sliders multiply the position by ten first. The
' NumericUpDown ValueChanged handlers pass the box value as a Double, plus its DecimalPlaces, to
' SetTrackBar_SynchronizationValue. The busbar failure timer is the exception: it assigns its
' trackbar directly.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks
Imports AquaGauge
Imports System.Threading.Timer


Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region


#Region " BackGround Worker "
#End Region

#Region "Trackbar"
    '***************************************************************************************************
    '[trackbar will scroll twice]
    '[Reason]
    '1) when showing trackbar value in numericupdownbox                         [trigger first scroll event]
    '2) when clicking on up and down arrow of the numericupdownbox              [trigger second scroll event]
    '[Solution]
    '1) trackbar scrolled will trigger "Scroll" event message
    '2) this same "Scroll" message will trigger the scroll event that actualy changes the value of the 
    '   numricupdown box
    '3) so, the changing of the numericupdown box will trigger "ValueChanged" event message
    '4) the "ValueChanged" event message will trigger the scroll event that actualy changes the value of the
    '   trackbar, this scroll event routine is called SetTrackBar_SynchrinizationValue
    '5) the trackbar scroll will trigger twice because it has 2 scroll event routines wich will call
    '   the same routine, that routine is called SetNumUpDown_SynchronizationValue that changes the value of
    '   the numericupdown box
    '6) so in order to stop the second event to change the value of the trackbar, when the first event is
    '   adjusting the value of the numericupown box, disable the events of the veriable, here is the crute,
    '   and you must define the variable AllEvntEnb
    '***************************************************************************************************
    Private Sub trcBr_GovernorOutHighLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutHighLimit.Scroll
        ' AllEvntEnb is the single gate shared by every handler in this file. When it is False,
        ' the slider movement is not copied, and the paired box keeps whatever value it already
        ' had.
        If AllEvntEnb Then
            ' Scroll is raised when the user moves the slider with the mouse or keyboard, not when
            ' code assigns Value. A routine that sets this trackbar from code therefore does not
            ' re-enter here. The position is an Integer inside the slider's Minimum..Maximum range
            ' and is passed on unscaled.
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutHighLimit, trcBr_GovernorOutHighLimit.Value)
        End If
    End Sub
    ''' <summary>
    ''' Each Scroll handler names its own target box explicitly. Adding a slider means writing a new
    ''' handler with both the right Handles clause and the right box, because pairing the wrong box
    ''' would copy one setting into another without any error.
    ''' </summary>
    Private Sub trcBr_GovernorOutRestPoint_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutRestPoint.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutRestPoint, trcBr_GovernorOutRestPoint.Value)
        End If
    End Sub
    Private Sub trcBr_GovernorOutDroop_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutDroop.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutDroop, trcBr_GovernorOutDroop.Value)
        End If
    End Sub
    ''' <summary>
    ''' The AVR output sliders apply no scaling here, so the box routine receives exactly the
    ''' slider's integer position. For example, a slider at 35 sends 35.
    ''' </summary>
    Private Sub trcBr_AVROutLowLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_AVROutLowLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutLowLimit, trcBr_AVROutLowLimit.Value)
        End If
    End Sub
    Private Sub trcBr_AVROutHighLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_AVROutHighLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutHighLimit, trcBr_AVROutHighLimit.Value)
        End If
    End Sub
    Private Sub trcBr_AVROutRestPoint_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_AVROutRestPoint.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutRestPoint, trcBr_AVROutRestPoint.Value)
        End If
    End Sub
    Private Sub trcBr_AVROutDroop_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_AVROutDroop.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutDroop, trcBr_AVROutDroop.Value)
        End If
    End Sub
    ''' <summary>
    ''' The timer slider follows the same direct copy: its integer position goes to
    ''' SetNumUpDown_SynchronizationValue unchanged.
    ''' </summary>
    Private Sub trcBr_SoftTransferTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_SoftTransferTimer.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_SoftTransferTimer, trcBr_SoftTransferTimer.Value)
        End If
    End Sub
    Private Sub trcBr_kWRamp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kWRamp.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWRamp, trcBr_kWRamp.Value)
        End If
    End Sub
    Private Sub trcBr_kVArRamp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kVArRamp.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArRamp, trcBr_kVArRamp.Value)
        End If
    End Sub
    Private Sub trcBr_RampOnHighLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_RampOnHighLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RampOnHighLimit, trcBr_RampOnHighLimit.Value)
        End If
    End Sub
    Private Sub trcBr_RampOffLowLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_RampOffLowLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RampOffLowLimit, trcBr_RampOffLowLimit.Value)
        End If
    End Sub
    Private Sub trcBr_kWShareGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kWShareGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareGGain, trcBr_kWShareGGain.Value)
        End If
    End Sub
    Private Sub trcBr_kWSharePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kWSharePGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWSharePGain, trcBr_kWSharePGain.Value)
        End If
    End Sub
    Private Sub trcBr_kWShareIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kWShareIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareIGain, trcBr_kWShareIGain.Value)
        End If
    End Sub
    Private Sub trcBr_kWShareDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kWShareDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareDGain, trcBr_kWShareDGain.Value)
        End If
    End Sub
    ''' <summary>
    ''' The kVAr share gains mirror the kW set one for one, with four independent slider-to-box
    ''' pairs.
    ''' </summary>
    Private Sub trcBr_kVArShareGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kVArShareGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareGGain, trcBr_kVArShareGGain.Value)
        End If
    End Sub
    Private Sub trcBr_kVArSharePGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kVArSharePGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArSharePGain, trcBr_kVArSharePGain.Value)
        End If
    End Sub
    Private Sub trcBr_kVArShareIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kVArShareIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareIGain, trcBr_kVArShareIGain.Value)
        End If
    End Sub
    Private Sub trcBr_kVArShareDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_kVArShareDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareDGain, trcBr_kVArShareDGain.Value)
        End If
    End Sub
    ''' <summary>
    ''' A Handles clause must name an existing WithEvents field. If this control is renamed, both
    ''' the Handles clause and the two field references in the body must change together, keeping
    ''' the existing spelling until then.
    ''' </summary>
    Private Sub trcBr_LoadManagmentInhibitDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_LoadManagmentInhibitDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_LoadManagmentInhibitDelay, trcBr_LoadManagmentInhibitDelay.Value)
        End If
    End Sub
    Private Sub trcBr_GensetDelayedStart_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetDelayedStart.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStart, trcBr_GensetDelayedStart.Value)
        End If
    End Sub
    Private Sub trcBr_GensetQuickStart_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetQuickStart.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetQuickStart, trcBr_GensetQuickStart.Value)
        End If
    End Sub
    Private Sub trcBr_GensetDelayedStop_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetDelayedStop.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStop, trcBr_GensetDelayedStop.Value)
        End If
    End Sub
    Private Sub trcBr_GensetRunStopDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_GensetRunStopDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetRunStopDelay, trcBr_GensetRunStopDelay.Value)
        End If
    End Sub
    ''' <summary>
    ''' The peak lopping sliders (max mains power, start, stop and delay) are four separate pairs
    ''' with no cross-checks between them here. Nothing in this file stops the start value from
    ''' being set past the stop value.
    ''' </summary>
    Private Sub trcBr_PeakLoppingMaxMainsPower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingMaxMainsPower.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingMaxMainsPower, trcBr_PeakLoppingMaxMainsPower.Value)
        End If
    End Sub
    ''' <summary>
    ''' The method name differs from the control it handles by one letter. Wiring comes from the
    ''' Handles clause, not the method name, so this still runs for trcBr_PeakLoppingStartPower.
    ''' </summary>
    Private Sub trcBr_PeakLopppingStartPower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingStartPower.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStartPower, trcBr_PeakLoppingStartPower.Value)
        End If
    End Sub
    Private Sub trcBr_PeakLoppingStopPower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingStopPower.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStopPower, trcBr_PeakLoppingStopPower.Value)
        End If
    End Sub
    Private Sub trcBr_PeakLoppingDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingDelay, trcBr_PeakLoppingDelay.Value)
        End If
    End Sub
    ''' <summary>
    ''' The active and reactive mains rate sliders each copy their integer position to their own
    ''' box.
    ''' </summary>
    Private Sub trcBr_MainsActivePowerRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MainsActivePowerRate.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MainsActivePowerRate, trcBr_MainsActivePowerRate.Value)
        End If
    End Sub
    Private Sub trcBr_MainsReactivePowerRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_MainsReactivePowerRate.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MainsReactivePowerRate, trcBr_MainsReactivePowerRate.Value)
        End If
    End Sub
    Private Sub trcBr_ExportedPower_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ExportedPower.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ExportedPower, trcBr_ExportedPower.Value)
        End If
    End Sub
    Private Sub trcBr_FixedkWGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWGGain, trcBr_FixedkWGGain.Value)
        End If
    End Sub
    Private Sub trcBr_FixedkWPGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWPGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWPGain, trcBr_FixedkWPGain.Value)
        End If
    End Sub
    Private Sub trcBr_FixedkWIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWIGain, trcBr_FixedkWIGain.Value)
        End If
    End Sub
    Private Sub trcBr_FixedkWDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWDGain, trcBr_FixedkWDGain.Value)
        End If
    End Sub
    ''' <summary>
    ''' The fixed power factor gains use the same unscaled integer copy as the fixed kW gains.
    ''' </summary>
    Private Sub trcBr_FixedPowerFactorGGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorGGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorGGain, trcBr_FixedPowerFactorGGain.Value)
        End If
    End Sub
    Private Sub trcBr_FixedPowerFactorPGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorPGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorPGain, trcBr_FixedPowerFactorPGain.Value)
        End If
    End Sub
    Private Sub trcBr_FixedPowerFactorIGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorIGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorIGain, trcBr_FixedPowerFactorIGain.Value)
        End If
    End Sub
    Private Sub trcBr_FixedPowerFactorDGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorDGain.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorDGain, trcBr_FixedPowerFactorDGain.Value)
        End If
    End Sub
    ''' <summary>
    ''' The parallel check delay slider is a plain one-to-one copy into its box.
    ''' </summary>
    Private Sub trcBr_ParallelCheckDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ParallelCheckDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ParallelCheckDelay, trcBr_ParallelCheckDelay.Value)
        End If
    End Sub
    ''' <summary>
    ''' This slider's box is nmUpDown_ReversePowerLimit, which is a different control from
    ''' nmUpDown_ReversePower handled in the numeric region. The two handlers therefore do not drive
    ''' each other.
    ''' </summary>
    Private Sub trcBr_ReversePowerLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_ReversePowerLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ReversePowerLimit, trcBr_ReversePowerLimit.Value)
        End If
    End Sub
    ''' <summary>
    ''' The RoCoF limit and vector shift limit sliders below each copy their integer position
    ''' unchanged.
    ''' </summary>
    Private Sub trcBr_RoCoFLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_RoCoFLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RoCoFLimit, trcBr_RoCoFLimit.Value)
        End If
    End Sub
    Private Sub trcBr_VectorShiftLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBr_VectorShiftLimit.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VectorShiftLimit, trcBr_VectorShiftLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' From here the controls use the TrckBr_/NumUpDwn_ naming and declare sender As Object. That
    ''' is the same type as System.Object, so the behaviour matches the handlers above.
    ''' </summary>
    Private Sub TrckBr_Synch_BusbrRdy_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Synch_BusbrRdy_Tmr.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_Synch_BusbrRdy_Tmr, TrckBr_Synch_BusbrRdy_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The minimum exported power slider copies its integer position directly to its box.
    ''' </summary>
    Private Sub TrckBr_MinExpPow_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_MinExpPow.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_MinExpPow, TrckBr_MinExpPow.Value)
        End If
    End Sub

    ''' <summary>
    ''' The export power ramp slider follows the same direct, unscaled copy.
    ''' </summary>
    Private Sub TrckBr_ExpPowRamp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_ExpPowRamp.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_ExpPowRamp, TrckBr_ExpPowRamp.Value)
        End If
    End Sub

    ''' <summary>
    ''' The frequency barrier slider follows the same direct, unscaled copy.
    ''' </summary>
    Private Sub TrckBr_FreqBarrier_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_FreqBarrier.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_FreqBarrier, TrckBr_FreqBarrier.Value)
        End If
    End Sub


    ''' <summary>
    ''' Unlike the others, this handler responds to ValueChanged, which also fires when code assigns
    ''' Value. It fills two labels instead of a NumericUpDown. The slider encodes the power factor
    ''' around a centre of 1000: lower positions are inductive, higher ones capacitive, and exactly
    ''' 1000 is unity.
    ''' </summary>
    Private Sub TrckBr_ExpPowFactor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_ExpPowFactor.ValueChanged
        ' TrackBarVal is the raw slider position. PowerFactor is the magnitude shown to the user;
        ' for positions 0..2000 it folds into 0..1000.
        Dim TrackBarVal As Integer
        Dim PowerFactor As Integer
        If AllEvntEnb Then
            TrackBarVal = TrckBr_ExpPowFactor.Value

            ' The three arms (exactly 1000, below 1000, above 1000) do not overlap, so every
            ' integer position lands in exactly one of them.
            Select Case TrackBarVal

                Case 1000   'ohm. (resistive)
                    ' At unity there is no inductive or capacitive suffix, so the type label is
                    ' cleared and the value label shows 1.000.
                    Lbl_ExpPowFactor_Type.Text = ""
                    PowerFactor = TrackBarVal

                Case Is < 1000   'ind
                    ' Below centre the position is already the magnitude. For example, 850 shows
                    ' the localized "Ind" text and PowerFactor 850.
                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
                    PowerFactor = TrackBarVal

                Case Is > 1000   'cap
                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
                    ' Capacitive positions are mirrored about 1000, so the magnitude falls as the
                    ' slider moves right. For example, 1150 gives 2000 - 1150 = 850: the same
                    ' 0.850 as position 850, but with the "Cap" text.
                    PowerFactor = 2000 - TrackBarVal

            End Select
            ' Dividing the Integer by the Decimal literal 1000D gives a Decimal result. With the
            ' format 0.000, 850 displays as 0.850 and 1000 as 1.000.
            Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", PowerFactor / 1000D)

        End If

    End Sub

    ''' <summary>
    ''' The pulse sliders are scaled before being passed on. The position is multiplied by the
    ''' Decimal 10D and converted back to Int32, so a slider at 7 sends 70. Because the position is
    ''' an integer, the product is always a whole multiple of ten and Convert.ToInt32 never has to
    ''' round.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseMin_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_SpeedPulseMin.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMin, Convert.ToInt32(TrckBr_SpeedPulseMin.Value * 10D))
        End If
    End Sub

    ''' <summary>
    ''' The same times-ten scaling applies to the maximum speed pulse: a position of 12 sends 120.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseMax_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_SpeedPulseMax.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMax, Convert.ToInt32(TrckBr_SpeedPulseMax.Value * 10D))
        End If
    End Sub

    ''' <summary>
    ''' The speed pulse delay slider is scaled by ten in the same way before it reaches the box
    ''' routine.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_SpeedPulseDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseDelay, Convert.ToInt32(TrckBr_SpeedPulseDelay.Value * 10D))
        End If
    End Sub

    ''' <summary>
    ''' The voltage pulse sliders repeat the speed pulse scaling exactly: a position of 3 sends 30.
    ''' </summary>
    Private Sub TrckBr_VoltPulseMin_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_VoltPulseMin.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMin, Convert.ToInt32(TrckBr_VoltPulseMin.Value * 10D))
        End If
    End Sub

    ''' <summary>
    ''' The maximum voltage pulse value is also multiplied by ten, so its box routine sees only
    ''' multiples of ten.
    ''' </summary>
    Private Sub TrckBr_VoltPulseMax_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_VoltPulseMax.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMax, Convert.ToInt32(TrckBr_VoltPulseMax.Value * 10D))
        End If
    End Sub

    ''' <summary>
    ''' The voltage pulse delay slider uses the same times-ten conversion as the other five pulse
    ''' sliders.
    ''' </summary>
    Private Sub TrckBr_VoltPulseDelay_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_VoltPulseDelay.Scroll
        If AllEvntEnb Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseDelay, Convert.ToInt32(TrckBr_VoltPulseDelay.Value * 10D))
        End If
    End Sub

#End Region

#Region "Numerical Updown"

    ''' <summary>
    ''' This box writes its trackbar directly instead of calling SetTrackBar_SynchronizationValue,
    ''' so no DecimalPlaces value is involved.
    ''' </summary>
    Private Sub nmUpDown_BusbarFailureTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_BusbarFailureTimer.ValueChanged
        If AllEvntEnb Then
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with ties going to the
            ' even neighbour (2.5 becomes 2, 3.5 becomes 4). TrackBar.Value throws
            ' ArgumentOutOfRangeException outside Minimum..Maximum, so the box's range has to stay
            ' within the slider's range.
            trcBr_BusbarFailureTimer.Value = Convert.ToInt32(nmUpDown_BusbarFailureTimer.Value)
        End If
    End Sub
    ''' <summary>
    ''' The remaining boxes pass both the number and the box's precision, for example 12.5 with
    ''' DecimalPlaces 1, so SetTrackBar_SynchronizationValue receives everything it needs to place
    ''' the slider.
    ''' </summary>
    Private Sub nmUpDown_ReversePower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ReversePower.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_ReversePower, Convert.ToDouble(nmUpDown_ReversePower.Value), nmUpDown_ReversePower.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' ValueChanged fires whenever Value changes, including from code. Writing to this box
    ''' programmatically while AllEvntEnb is True also pushes the value to its trackbar.
    ''' </summary>
    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_SynchronizationTimer.ValueChanged
        If AllEvntEnb Then
            ' The target field is spelled trcBr_SychronizationTimer, while the handler and box use
            ' the other spelling. The code must use the field's actual name.
            SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, Convert.ToDouble(nmUpDown_SynchronizationTimer.Value), nmUpDown_SynchronizationTimer.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_ContactorTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_ContactorTimer.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, Convert.ToDouble(nmUpDown_ContactorTimer.Value), nmUpDown_ContactorTimer.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MaxFrequencyDifference.ValueChanged
        If AllEvntEnb Then
            ' The trackbar field here is named trcBr_MaxFrequencyDifferenc, and the reference must
            ' match that name exactly.
            SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, Convert.ToDouble(nmUpDown_MaxFrequencyDifference.Value), nmUpDown_MaxFrequencyDifference.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The voltage difference box passes its value and decimal places the same way.
    ''' </summary>
    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MaxVoltageDifference.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, Convert.ToDouble(nmUpDown_MaxVoltageDifference.Value), nmUpDown_MaxVoltageDifference.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The angle difference box passes its value and decimal places the same way.
    ''' </summary>
    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MaxAngleDifference.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, Convert.ToDouble(nmUpDown_MaxAngleDifference.Value), nmUpDown_MaxAngleDifference.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The phase offset box keeps its own DecimalPlaces, so whatever precision it is set to travels
    ''' with the value.
    ''' </summary>
    Private Sub nmUpDown_PhaseOfset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_PhaseOfset.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, Convert.ToDouble(nmUpDown_PhaseOfset.Value), nmUpDown_PhaseOfset.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The genset active and reactive power rate boxes each drive their own trackbar through the
    ''' shared routine.
    ''' </summary>
    Private Sub nmUpDown_GensetActivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetActivePowerRate.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_GensetActivePowerRate, Convert.ToDouble(nmUpDown_GensetActivePowerRate.Value), nmUpDown_GensetActivePowerRate.DecimalPlaces)
        End If
    End Sub
    Private Sub nmUpDown_GensetReactivePowerRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_GensetReactivePowerRate.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_GensetReactivePowerRate, Convert.ToDouble(nmUpDown_GensetReactivePowerRate.Value), nmUpDown_GensetReactivePowerRate.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The master change delay box goes through the same Double plus DecimalPlaces path.
    ''' </summary>
    Private Sub nmUpDown_MasterChangeDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MasterChangeDelay.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MasterChangeDelay, Convert.ToDouble(nmUpDown_MasterChangeDelay.Value), nmUpDown_MasterChangeDelay.DecimalPlaces)
        End If
    End Sub

    ''' <summary>
    ''' The multi-genset start-up power box reads its value once and hands it, with its precision,
    ''' to SetTrackBar_SynchronizationValue.
    ''' </summary>
    Private Sub nmUpDown_MultiGensetStartUpPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_MultiGensetStartUpPower.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_MultiGensetStartUpPower, Convert.ToDouble(nmUpDown_MultiGensetStartUpPower.Value), nmUpDown_MultiGensetStartUpPower.DecimalPlaces)
        End If
    End Sub
    ''' <summary>
    ''' The dead busbar limit box is the last box handler here and follows the same Double plus
    ''' DecimalPlaces path.
    ''' </summary>
    Private Sub nmUpDown_DeadBusbarLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_DeadBusbarLimit.ValueChanged
        If AllEvntEnb Then
            SetTrackBar_SynchronizationValue(trcBr_DeadBusbarLimit, Convert.ToDouble(nmUpDown_DeadBusbarLimit.Value), nmUpDown_DeadBusbarLimit.DecimalPlaces)
        End If
    End Sub

#End Region

End Class
End Namespace
