' Mirrors values between paired trackbars and numeric up-down boxes on the main form. Each slider
' Scroll handler pushes the slider position into its numeric box through
' SetNumUpDown_SynchronizationValue. A group of numeric ValueChanged handlers sends the box value,
' with its DecimalPlaces, back to a slider through SetTrackBar_SynchronizationValue. Every handler
' first checks the shared form flag AllEvntEnb and does nothing while it is False, so code can set
' many controls without each change cascading into its partner. Six pulse sliders pass ten times
' their position, the power-factor slider drives two labels instead, and the two genset rate boxes
' also copy their value into a second numeric box.
Imports System.Drawing.Drawing2D
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form


    'Event procedure for NominalVoltageIGain scrollbar
    Private Sub trcBr_NominalVoltageIGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltageIGain.Scroll
        ' Scroll is raised only when the user moves the slider with the mouse or keyboard, not
        ' when code assigns Value. Setting these sliders from code therefore never reaches this
        ' handler. The AllEvntEnb check also ignores user moves while the flag is False, and the
        ' numeric box then keeps its previous value.
        If AllEvntEnb = True Then
            ' The slider's integer position is passed unchanged, so a slider at 37 passes 37. Any
            ' conversion to the numeric box's units or decimal places happens inside
            ' SetNumUpDown_SynchronizationValue, not here.
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageIGain, trcBr_NominalVoltageIGain.Value)
        End If
    End Sub

    'Event procedure for NominalVoltageDGain scrollbar
    Private Sub trcBr_NominalVoltageDGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_NominalVoltageDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageDGain, trcBr_NominalVoltageDGain.Value)
        End If
    End Sub

    'Event procedure for GovernorOutLowLimit scrollbar
    Private Sub trcBr_GovernorOutLowLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutLowLimit.Scroll
        ' Each limit is forwarded on its own; this handler does not compare the low limit with
        ' GovernorOutHighLimit.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutLowLimit, trcBr_GovernorOutLowLimit.Value)
        End If
    End Sub

    'Event procedure for GovernorOutHighLimit scrollbar
    Private Sub trcBr_GovernorOutHighLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutHighLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutHighLimit, trcBr_GovernorOutHighLimit.Value)
        End If
    End Sub

    'Event procedure for GovernorOutRestPoint scrollbar
    Private Sub trcBr_GovernorOutRestPoint_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutRestPoint.Scroll
        ' Rest point and droop follow the same one-slider-to-one-box forwarding as the two limits
        ' above.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutRestPoint, trcBr_GovernorOutRestPoint.Value)
        End If
    End Sub

    'Event procedure for GovernorOutDroop scrollbar
    Private Sub trcBr_GovernorOutDroop_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GovernorOutDroop.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutDroop, trcBr_GovernorOutDroop.Value)
        End If
    End Sub

    'Event procedure for AVROutLowLimit scrollbar
    Private Sub trcBr_AVROutLowLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_AVROutLowLimit.Scroll
        ' The four AVR sliders repeat the governor group's pattern exactly, each writing only to
        ' its own numeric box.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutLowLimit, trcBr_AVROutLowLimit.Value)
        End If
    End Sub

    'Event procedure for AVROutHighLimit scrollbar
    Private Sub trcBr_AVROutHighLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_AVROutHighLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutHighLimit, trcBr_AVROutHighLimit.Value)
        End If
    End Sub

    'Event procedure for AVROutRestPoint scrollbar
    Private Sub trcBr_AVROutRestPoint_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_AVROutRestPoint.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutRestPoint, trcBr_AVROutRestPoint.Value)
        End If
    End Sub

    'Event procedure for AVROutDroop scrollbar
    Private Sub trcBr_AVROutDroop_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_AVROutDroop.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_AVROutDroop, trcBr_AVROutDroop.Value)
        End If
    End Sub

    'Event procedure for SoftTransferTimer scrollbar
    Private Sub trcBr_SoftTransferTimer_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_SoftTransferTimer.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_SoftTransferTimer, trcBr_SoftTransferTimer.Value)
        End If
    End Sub

    'Event procedure for kWRamp scrollbar
    Private Sub trcBr_kWRamp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kWRamp.Scroll
        ' The kW and kVAr ramp sliders are forwarded independently; changing one does not adjust
        ' the other.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWRamp, trcBr_kWRamp.Value)
        End If
    End Sub

    'Event procedure for kVArRamp scrollbar
    Private Sub trcBr_kVArRamp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kVArRamp.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArRamp, trcBr_kVArRamp.Value)
        End If
    End Sub

    'Event procedure for RampOnHighLimit scrollbar
    Private Sub trcBr_RampOnHighLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_RampOnHighLimit.Scroll
        ' The ramp-on high limit and ramp-off low limit are each passed through on their own, and
        ' no ordering between them is checked here.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RampOnHighLimit, trcBr_RampOnHighLimit.Value)
        End If
    End Sub

    'Event procedure for RampOffLowLimit scrollbar
    Private Sub trcBr_RampOffLowLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_RampOffLowLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RampOffLowLimit, trcBr_RampOffLowLimit.Value)
        End If
    End Sub

    'Event procedure for kWShareGGain scrollbar
    Private Sub trcBr_kWShareGGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kWShareGGain.Scroll
        ' Each of the four kW share gains (G, P, I, D) maps one slider to one numeric box, so
        ' moving one leaves the other three untouched.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareGGain, trcBr_kWShareGGain.Value)
        End If
    End Sub

    'Event procedure for kWSharePGain scrollbar
    Private Sub trcBr_kWSharePGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kWSharePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWSharePGain, trcBr_kWSharePGain.Value)
        End If
    End Sub

    'Event procedure for kWShareIGain scrollbar
    Private Sub trcBr_kWShareIGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kWShareIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareIGain, trcBr_kWShareIGain.Value)
        End If
    End Sub

    'Event procedure for kWShareDGain scrollbar
    Private Sub trcBr_kWShareDGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kWShareDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kWShareDGain, trcBr_kWShareDGain.Value)
        End If
    End Sub

    'Event procedure for kVArShareGGain scrollbar
    Private Sub trcBr_kVArShareGGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kVArShareGGain.Scroll
        ' The kVAr share gains mirror the kW share group: four independent slider-to-box pairs.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareGGain, trcBr_kVArShareGGain.Value)
        End If
    End Sub

    'Event procedure for kVArSharePGain scrollbar
    Private Sub trcBr_kVArSharePGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kVArSharePGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArSharePGain, trcBr_kVArSharePGain.Value)
        End If
    End Sub

    'Event procedure for kVArShareIGain scrollbar
    Private Sub trcBr_kVArShareIGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kVArShareIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareIGain, trcBr_kVArShareIGain.Value)
        End If
    End Sub

    'Event procedure for kVArShareDGain scrollbar
    Private Sub trcBr_kVArShareDGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_kVArShareDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareDGain, trcBr_kVArShareDGain.Value)
        End If
    End Sub

    'Event procedure for LoadManagmentInhibitDelay scrollbar
    Private Sub trcBr_LoadManagmentInhibitDelay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_LoadManagmentInhibitDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_LoadManagmentInhibitDelay, trcBr_LoadManagmentInhibitDelay.Value)
        End If
    End Sub

    'Event procedure for GensetDelayedStart scrollbar
    Private Sub trcBr_GensetDelayedStart_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GensetDelayedStart.Scroll
        ' The genset start and stop timings are forwarded one at a time. No relation between
        ' delayed start, quick start, delayed stop and run-stop delay is checked here.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStart, trcBr_GensetDelayedStart.Value)
        End If
    End Sub

    'Event procedure for GensetQuickStart scrollbar
    Private Sub trcBr_GensetQuickStart_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GensetQuickStart.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetQuickStart, trcBr_GensetQuickStart.Value)
        End If
    End Sub
    'Event procedure for GensetDelayedStop scrollbar
    Private Sub trcBr_GensetDelayedStop_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GensetDelayedStop.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStop, trcBr_GensetDelayedStop.Value)
        End If
    End Sub

    'Event procedure for GensetRunStopDelay scrollbar
    Private Sub trcBr_GensetRunStopDelay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_GensetRunStopDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_GensetRunStopDelay, trcBr_GensetRunStopDelay.Value)
        End If
    End Sub

    'Event procedure for PeakLoppingMaxMainsPower scrollbar
    Private Sub trcBr_PeakLoppingMaxMainsPower_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingMaxMainsPower.Scroll
        ' The maximum mains power is forwarded without reference to the start and stop power
        ' sliders below.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingMaxMainsPower, trcBr_PeakLoppingMaxMainsPower.Value)
        End If
    End Sub

    'Event procedure for PeakLopppingStartPower scrollbar
    Private Sub trcBr_PeakLopppingStartPower_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingStartPower.Scroll
        ' The Handles clause binds this handler to trcBr_PeakLoppingStartPower. That binding, not
        ' the method name, decides which slider raises it, so renaming the method does not change
        ' its wiring.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStartPower, trcBr_PeakLoppingStartPower.Value)
        End If
    End Sub

    'Event procedure for PeakLoppingStopPower scrollbar
    Private Sub trcBr_PeakLoppingStopPower_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingStopPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStopPower, trcBr_PeakLoppingStopPower.Value)
        End If
    End Sub

    'Event procedure for PeakLoppingDelay scrollbar
    Private Sub trcBr_PeakLoppingDelay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_PeakLoppingDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingDelay, trcBr_PeakLoppingDelay.Value)
        End If
    End Sub

    'Event procedure for MainsActivePowerRate scrollbar
    Private Sub trcBr_MainsActivePowerRate_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_MainsActivePowerRate.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MainsActivePowerRate, trcBr_MainsActivePowerRate.Value)
        End If
    End Sub

    'Event procedure for MainsReactivePowerRate scrollbar
    Private Sub trcBr_MainsReactivePowerRate_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_MainsReactivePowerRate.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_MainsReactivePowerRate, trcBr_MainsReactivePowerRate.Value)
        End If
    End Sub

    'Event procedure for ExportedPower scrollbar
    Private Sub trcBr_ExportedPower_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_ExportedPower.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ExportedPower, trcBr_ExportedPower.Value)
        End If
    End Sub

    'Event procedure for FixedkWGGain scrollbar
    Private Sub trcBr_FixedkWGGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWGGain.Scroll
        ' The four fixed-kW gains and the four fixed power-factor gains below each get their own
        ' handler with no shared computation.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWGGain, trcBr_FixedkWGGain.Value)
        End If
    End Sub

    'Event procedure for FixedkWPGain scrollbar
    Private Sub trcBr_FixedkWPGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWPGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWPGain, trcBr_FixedkWPGain.Value)
        End If
    End Sub

    'Event procedure for FixedkWIGain scrollbar
    Private Sub trcBr_FixedkWIGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWIGain, trcBr_FixedkWIGain.Value)
        End If
    End Sub

    'Event procedure for FixedkWDGain scrollbar
    Private Sub trcBr_FixedkWDGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedkWDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWDGain, trcBr_FixedkWDGain.Value)
        End If
    End Sub

    'Event procedure for FixedPowerFactorGGain scrollbar
    Private Sub trcBr_FixedPowerFactorGGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorGGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorGGain, trcBr_FixedPowerFactorGGain.Value)
        End If
    End Sub

    'Event procedure for FixedPowerFactorPGain scrollbar
    Private Sub trcBr_FixedPowerFactorPGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorPGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorPGain, trcBr_FixedPowerFactorPGain.Value)
        End If
    End Sub

    'Event procedure for FixedPowerFactorIGain scrollbar
    Private Sub trcBr_FixedPowerFactorIGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorIGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorIGain, trcBr_FixedPowerFactorIGain.Value)
        End If
    End Sub

    'Event procedure for FixedPowerFactorDGain scrollbar
    Private Sub trcBr_FixedPowerFactorDGain_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_FixedPowerFactorDGain.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorDGain, trcBr_FixedPowerFactorDGain.Value)
        End If
    End Sub

    'Event procedure for ParallelCheckDelay scrollbar
    Private Sub trcBr_ParallelCheckDelay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_ParallelCheckDelay.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ParallelCheckDelay, trcBr_ParallelCheckDelay.Value)
        End If
    End Sub

    'Event procedure for ReversePowerLimit scrollbar
    Private Sub trcBr_ReversePowerLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_ReversePowerLimit.Scroll
        ' This ReversePowerLimit pair is separate from nmUpDown_ReversePower and
        ' trcBr_ReversePower, which are synchronised further down in the opposite direction.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_ReversePowerLimit, trcBr_ReversePowerLimit.Value)
        End If
    End Sub

    'Event procedure for RoCoFLimit scrollbar
    Private Sub trcBr_RoCoFLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_RoCoFLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_RoCoFLimit, trcBr_RoCoFLimit.Value)
        End If
    End Sub

    'Event procedure for VectorShiftLimit scrollbar
    Private Sub trcBr_VectorShiftLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trcBr_VectorShiftLimit.Scroll
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(nmUpDown_VectorShiftLimit, trcBr_VectorShiftLimit.Value)
        End If
    End Sub

    'Event procedure for Synch_BusbarReadyTimer trackbar
    Private Sub TrckBr_Synch_BusbrRdy_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Synch_BusbrRdy_Tmr.Scroll

        ' These controls use the TrckBr_ and NumUpDwn_ prefixes instead of trcBr_ and nmUpDown_,
        ' but the forwarding is the same raw-position call.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_Synch_BusbrRdy_Tmr, TrckBr_Synch_BusbrRdy_Tmr.Value)
        End If

    End Sub

    'Event procedure for Expected_Power_Min trackbar
    Private Sub TrckBr_MinExpPow_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_MinExpPow.Scroll

        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_MinExpPow, TrckBr_MinExpPow.Value)
        End If

    End Sub

    'Event procedure for ExpctPowerRamp trackbar
    Private Sub TrckBr_ExpPowRamp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_ExpPowRamp.Scroll

        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_ExpPowRamp, TrckBr_ExpPowRamp.Value)
        End If

    End Sub

    'Event procedure for Freq_Barrier trackbar
    Private Sub TrckBr_FreqBarrier_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_FreqBarrier.Scroll

        ' The frequency barrier slider passes its raw position like the others; only the pulse
        ' sliders further down are scaled.
        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_FreqBarrier, TrckBr_FreqBarrier.Value)
        End If

    End Sub

    'Event procedure for ExpctdPowFactor trackbar
    Private Sub TrckBr_ExpPowFactor_ValueChanged(sender As System.Object, e As System.EventArgs) Handles TrckBr_ExpPowFactor.ValueChanged
        ' Holds the raw slider position, which encodes both the type and the magnitude of the
        ' factor on a single scale.
        Dim PowFact_Int As Integer
        ' Starts at 0, but every integer falls into exactly one of the three cases below, so it is
        ' always assigned before formatting.
        Dim PowFact_Value As Integer

        ' This handler reacts to ValueChanged rather than Scroll, so the labels also refresh when
        ' code assigns the slider's Value while AllEvntEnb is True. Nothing is written to a
        ' numeric box; the result only reaches the two labels.
        If AllEvntEnb = True Then
            PowFact_Int = TrckBr_ExpPowFactor.Value
            ' The scale is centred at 1000. Positions below it are inductive and positions above
            ' it are capacitive, and both sides are folded to a magnitude below 1000 before
            ' display, except exactly 1000.
            Select Case PowFact_Int
                ' Exactly 1000 clears the type label and displays as 1.000.
                Case 1000   'Value 1000 is null here!!
                    Lbl_ExpPowFactor_Type.Text = ""
                    PowFact_Value = PowFact_Int
                Case Is < 1000   'Inductive Factor !!
                    ' The label text is looked up in languageDict under the Ind key, so its
                    ' wording follows the loaded language entries. For example, 850 shows 0.850
                    ' with this label.
                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
                    PowFact_Value = PowFact_Int
                Case Is > 1000   'Capacitive Factor !!
                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
                    ' Mirrors the capacitive side back below 1000: 1150 gives 2000 - 1150 = 850,
                    ' shown as 0.850. That is the same magnitude as 850 on the inductive side, and
                    ' only the Cap label tells them apart.
                    PowFact_Value = 2000 - PowFact_Int
            End Select
            ' Dividing an Integer by the Decimal literal 1000D performs exact Decimal division.
            ' The format string forces three decimals, so 925 becomes 0.925 and 1000 becomes
            ' 1.000. The decimal separator follows the current culture because no format provider
            ' is given.
            Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", PowFact_Value / 1000D)
        End If

    End Sub

    'Event procedure for MinSpeedPulse trackbar
    Private Sub TrckBr_SpeedPulseMin_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_SpeedPulseMin.Scroll

        If AllEvntEnb = True Then
            ' Passes ten times the slider position, so position 12 gives 120. The Integer value is
            ' promoted to Decimal by 10D and the product is always a whole number, so CInt never
            ' rounds here.
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMin, CInt(TrckBr_SpeedPulseMin.Value * 10D))
        End If

    End Sub

    'Event procedure for MaxSpeedPulse trackbar
    Private Sub TrckBr_SpeedPulseMax_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_SpeedPulseMax.Scroll

        If AllEvntEnb = True Then
            ' Uses the same factor of ten as SpeedPulseMin, so the minimum and maximum pulse boxes
            ' receive values on a matching scale.
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMax, CInt(TrckBr_SpeedPulseMax.Value * 10D))
        End If

    End Sub

    'Event procedure for SpeedPulseDelay trackbar
    Private Sub TrckBr_SpeedPulseDelay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_SpeedPulseDelay.Scroll

        If AllEvntEnb = True Then
            ' The delay slider is scaled by ten as well, so a position of 3 arrives as 30.
            SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseDelay, CInt(TrckBr_SpeedPulseDelay.Value * 10D))
        End If

    End Sub

    'Event procedure for Min_VoltPulse trackbar
    Private Sub TrckBr_VoltPulseMin_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_VoltPulseMin.Scroll

        If AllEvntEnb = True Then
            ' The voltage pulse sliders repeat the speed pulse group's factor of ten, so position
            ' 5 arrives as 50.
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMin, CInt(TrckBr_VoltPulseMin.Value * 10D))
        End If

    End Sub

    'Event procedure for Max_VoltPulse trackbar
    Private Sub TrckBr_VoltPulseMax_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_VoltPulseMax.Scroll

        If AllEvntEnb = True Then
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMax, CInt(TrckBr_VoltPulseMax.Value * 10D))
        End If

    End Sub

    'Event procedure for VoltPulseDelay trackbar
    Private Sub TrckBr_VoltPulseDelay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_VoltPulseDelay.Scroll

        If AllEvntEnb = True Then
            ' This is the last of the six scaled sliders. Every other Scroll handler in this class
            ' passes its raw position.
            SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseDelay, CInt(TrckBr_VoltPulseDelay.Value * 10D))
        End If

    End Sub

    'Event procedure for BusbarFailureTimer numupdwn
    Private Sub nmUpDown_BusbarFailureTimer_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_BusbarFailureTimer.ValueChanged
        ' None of the numeric boxes handled from here on is the target of a Scroll handler above.
        ' Within this class each pair is driven in one direction only, so the two directions
        ' cannot feed each other.
        If AllEvntEnb = True Then
            ' This assignment sets the slider directly, without the helper and without
            ' DecimalPlaces. CInt rounds the Decimal to the nearest integer with ties going to
            ' even, so 4.5 becomes 4 and 5.5 becomes 6. TrackBar.Value throws
            ' ArgumentOutOfRangeException outside Minimum..Maximum, so the box's range must stay
            ' inside the slider's range.
            trcBr_BusbarFailureTimer.Value = CInt(nmUpDown_BusbarFailureTimer.Value)
        End If

    End Sub

    'Event procedure for ReversePower numupdwn
    Private Sub nmUpDown_ReversePower_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_ReversePower.ValueChanged

        If AllEvntEnb = True Then
            ' The Decimal is converted to Double, which may not hold it exactly (0.1 becomes the
            ' nearest double). DecimalPlaces is passed with it so the helper knows the precision
            ' the box is showing.
            SetTrackBar_SynchronizationValue(trcBr_ReversePower, CDbl(nmUpDown_ReversePower.Value), nmUpDown_ReversePower.DecimalPlaces)
        End If

    End Sub

    'Event procedure for SynchronizationTimer numupdwn
    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_SynchronizationTimer.ValueChanged

        If AllEvntEnb = True Then
            ' The target slider is named explicitly in this call, so the pairing is fixed here
            ' rather than derived from the numeric box's name.
            SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, CDbl(nmUpDown_SynchronizationTimer.Value), nmUpDown_SynchronizationTimer.DecimalPlaces)
        End If

    End Sub

    'Event procedure for ContactorTimer numupdwn
    Private Sub nmUpDown_ContactorTimer_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_ContactorTimer.ValueChanged

        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, CDbl(nmUpDown_ContactorTimer.Value), nmUpDown_ContactorTimer.DecimalPlaces)
        End If

    End Sub

    'Event procedure for MaxFrequencyDifference numupdwn
    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_MaxFrequencyDifference.ValueChanged

        If AllEvntEnb = True Then
            ' The frequency, voltage and angle difference boxes each pass their own DecimalPlaces,
            ' so boxes with different precision can share one helper.
            SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, CDbl(nmUpDown_MaxFrequencyDifference.Value), nmUpDown_MaxFrequencyDifference.DecimalPlaces)
        End If

    End Sub

    'Event procedure for MaxVoltageDifference numupdwn
    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_MaxVoltageDifference.ValueChanged

        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, CDbl(nmUpDown_MaxVoltageDifference.Value), nmUpDown_MaxVoltageDifference.DecimalPlaces)
        End If

    End Sub

    'Event procedure for MaxAngleDifference numupdwn
    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_MaxAngleDifference.ValueChanged

        If AllEvntEnb = True Then
            SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, CDbl(nmUpDown_MaxAngleDifference.Value), nmUpDown_MaxAngleDifference.DecimalPlaces)
        End If

    End Sub

    'Event procedure for PhaseOfset numupdwn
    Private Sub nmUpDown_PhaseOfset_ValueChanged(sender As Object, e As System.EventArgs) Handles nmUpDown_PhaseOfset.ValueChanged

        If AllEvntEnb = True Then
            ' CDbl keeps the sign of the Decimal, so a negative offset reaches the helper as a
            ' negative Double.
            SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, CDbl(nmUpDown_PhaseOfset.Value), nmUpDown_PhaseOfset.DecimalPlaces)
        End If

    End Sub

    'Event procedure for GensetActivePowerRate numupdwn
    Private Sub nmUpDown_GensetActivePowerRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_GensetActivePowerRate.ValueChanged

        If AllEvntEnb = True Then
            ' The value is copied into the second box first. Assigning NumericUpDown.Value raises
            ' that box's ValueChanged when the value differs, and it throws
            ' ArgumentOutOfRangeException if the value lies outside that box's Minimum..Maximum.
            ' The second box's range must therefore cover this one's.
            nmUpDown_GensetActivePowerRate1.Value = nmUpDown_GensetActivePowerRate.Value
            ' This call runs after the copy, so if the copy throws, the slider keeps its old
            ' position.
            SetTrackBar_SynchronizationValue(trcBr_GensetActivePowerRate, CDbl(nmUpDown_GensetActivePowerRate.Value), nmUpDown_GensetActivePowerRate.DecimalPlaces)
        End If

    End Sub

    'Event procedure for GensetReactivePowerRate numupdwn
    Private Sub nmUpDown_GensetReactivePowerRate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_GensetReactivePowerRate.ValueChanged

        If AllEvntEnb = True Then
            ' Same order as the active power rate: the second box is updated first, then the
            ' slider, and the second box's range must include every value this box can hold.
            nmUpDown_GensetReactivePowerRate1.Value = nmUpDown_GensetReactivePowerRate.Value
            ' The reactive slider receives the same Double value and DecimalPlaces as the copy, so
            ' all three controls stay on one value whenever AllEvntEnb is True.
            SetTrackBar_SynchronizationValue(trcBr_GensetReactivePowerRate, CDbl(nmUpDown_GensetReactivePowerRate.Value), nmUpDown_GensetReactivePowerRate.DecimalPlaces)
        End If

    End Sub

End Class

End Namespace
