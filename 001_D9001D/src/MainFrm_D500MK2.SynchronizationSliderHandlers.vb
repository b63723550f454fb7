' Keeps the synchronization page's sliders and numeric spin boxes showing the same setting. Scroll
' handlers copy a slider's integer position into its paired spin box through
' SetNumUpDown_SynchronizationValue, and ValueChanged handlers copy a spin box back onto its
' slider through SetTrackBar_SynchronizationValue or a direct Value assignment. Every handler does
' nothing unless MBVariable.AllEvntEnb is true, so bulk loads can fill controls without these
' copies firing. The export power factor slider is the one exception: it drives two labels instead
' of a spin box. The speed and voltage pulse sliders are scaled by ten before the copy.
Imports System.Data.SqlClient
Imports DK_MultiControls
Imports System.IO.Ports
Imports System.Xml
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form


#Region "All letter bolds are : languageDict(""XX"")"

#Region "Export parameters to XML Form"


#Region "Synchronization Events"

    ''' <summary>
    ''' Each Scroll handler in this region checks MBVariable.AllEvntEnb and then hands its slider's
    ''' raw integer Value to SetNumUpDown_SynchronizationValue together with the matching spin box.
    ''' Any conversion to decimals is left to that helper. A TrackBar raises Scroll only when the
    ''' user moves it with the mouse or keyboard, not when Value is assigned in code. So a spin box
    ''' handler that writes back to a slider does not bounce into these handlers and start an
    ''' endless ping-pong.
    ''' </summary>
    Private Sub trcBr_NominalVoltageDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_NominalVoltageDGain.Scroll
        ' Example: dragging the slider to 25 passes 25 unchanged; the spin box receives whatever
        ' the helper derives from that integer.
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_NominalVoltageDGain, trcBr_NominalVoltageDGain.Value)
    End Sub
    ''' <summary>
    ''' The three governor output handlers (low limit, high limit, rest point) and the droop handler
    ''' that follows are independent. Each updates only its own spin box, and the code here makes no
    ''' comparison between the low and high limit positions.
    ''' </summary>
    Private Sub trcBr_GovernorOutLowLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_GovernorOutLowLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutLowLimit, trcBr_GovernorOutLowLimit.Value)
    End Sub
    Private Sub trcBr_GovernorOutHighLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_GovernorOutHighLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutHighLimit, trcBr_GovernorOutHighLimit.Value)
    End Sub
    Private Sub trcBr_GovernorOutRestPoint_Scroll(sender As Object, e As EventArgs) Handles trcBr_GovernorOutRestPoint.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutRestPoint, trcBr_GovernorOutRestPoint.Value)
    End Sub
    Private Sub trcBr_GovernorOutDroop_Scroll(sender As Object, e As EventArgs) Handles trcBr_GovernorOutDroop.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GovernorOutDroop, trcBr_GovernorOutDroop.Value)
    End Sub
    ''' <summary>
    ''' The AVR output block mirrors the governor block one-for-one, with the same helper and the
    ''' same flag check, applied to the AVR sliders and spin boxes.
    ''' </summary>
    Private Sub trcBr_AVROutLowLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_AVROutLowLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutLowLimit, trcBr_AVROutLowLimit.Value)
    End Sub
    Private Sub trcBr_AVROutHighLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_AVROutHighLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutHighLimit, trcBr_AVROutHighLimit.Value)
    End Sub
    Private Sub trcBr_AVROutRestPoint_Scroll(sender As Object, e As EventArgs) Handles trcBr_AVROutRestPoint.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutRestPoint, trcBr_AVROutRestPoint.Value)
    End Sub
    Private Sub trcBr_AVROutDroop_Scroll(sender As Object, e As EventArgs) Handles trcBr_AVROutDroop.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_AVROutDroop, trcBr_AVROutDroop.Value)
    End Sub
    ''' <summary>
    ''' The soft transfer timer and the kW, kVAr and ramp limit handlers below follow the same
    ''' pattern. Only the slider and spin box pair differs, so adding a new setting means adding one
    ''' more handler of this shape and wiring its Handles clause.
    ''' </summary>
    Private Sub trcBr_SoftTransferTimer_Scroll(sender As Object, e As EventArgs) Handles trcBr_SoftTransferTimer.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_SoftTransferTimer, trcBr_SoftTransferTimer.Value)
    End Sub
    Private Sub trcBr_kWRamp_Scroll(sender As Object, e As EventArgs) Handles trcBr_kWRamp.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWRamp, trcBr_kWRamp.Value)
    End Sub
    Private Sub trcBr_kVArRamp_Scroll(sender As Object, e As EventArgs) Handles trcBr_kVArRamp.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArRamp, trcBr_kVArRamp.Value)
    End Sub
    Private Sub trcBr_RampOnHighLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_RampOnHighLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_RampOnHighLimit, trcBr_RampOnHighLimit.Value)
    End Sub
    Private Sub trcBr_RampOffLowLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_RampOffLowLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_RampOffLowLimit, trcBr_RampOffLowLimit.Value)
    End Sub
    ''' <summary>
    ''' The kW and kVAr share gain groups each have four sliders (G, P, I, D). Every slider feeds
    ''' only its own spin box, so one gain changing never touches the others.
    ''' </summary>
    Private Sub trcBr_kWShareGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kWShareGGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWShareGGain, trcBr_kWShareGGain.Value)
    End Sub
    Private Sub trcBr_kWSharePGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kWSharePGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWSharePGain, trcBr_kWSharePGain.Value)
    End Sub
    Private Sub trcBr_kWShareIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kWShareIGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWShareIGain, trcBr_kWShareIGain.Value)
    End Sub
    Private Sub trcBr_kWShareDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kWShareDGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kWShareDGain, trcBr_kWShareDGain.Value)
    End Sub
    Private Sub trcBr_kVArShareGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kVArShareGGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareGGain, trcBr_kVArShareGGain.Value)
    End Sub
    Private Sub trcBr_kVArSharePGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kVArSharePGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArSharePGain, trcBr_kVArSharePGain.Value)
    End Sub
    Private Sub trcBr_kVArShareIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kVArShareIGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareIGain, trcBr_kVArShareIGain.Value)
    End Sub
    Private Sub trcBr_kVArShareDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_kVArShareDGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_kVArShareDGain, trcBr_kVArShareDGain.Value)
    End Sub
    ''' <summary>
    ''' The control names in this handler are spelled as declared in the designer. Renaming one here
    ''' without renaming the designer field breaks the Handles binding at compile time.
    ''' </summary>
    Private Sub trcBr_LoadManagmentInhibitDelay_Scroll(sender As Object, e As EventArgs) Handles trcBr_LoadManagmentInhibitDelay.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_LoadManagmentInhibitDelay, trcBr_LoadManagmentInhibitDelay.Value)
    End Sub
    Private Sub trcBr_GensetDelayedStart_Scroll(sender As Object, e As EventArgs) Handles trcBr_GensetDelayedStart.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStart, trcBr_GensetDelayedStart.Value)
    End Sub
    Private Sub trcBr_GensetQuickStart_Scroll(sender As Object, e As EventArgs) Handles trcBr_GensetQuickStart.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetQuickStart, trcBr_GensetQuickStart.Value)
    End Sub
    Private Sub trcBr_GensetDelayedStop_Scroll(sender As Object, e As EventArgs) Handles trcBr_GensetDelayedStop.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetDelayedStop, trcBr_GensetDelayedStop.Value)
    End Sub
    Private Sub trcBr_GensetRunStopDelay_Scroll(sender As Object, e As EventArgs) Handles trcBr_GensetRunStopDelay.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_GensetRunStopDelay, trcBr_GensetRunStopDelay.Value)
    End Sub
    Private Sub trcBr_PeakLoppingMaxMainsPower_Scroll(sender As Object, e As EventArgs) Handles trcBr_PeakLoppingMaxMainsPower.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingMaxMainsPower, trcBr_PeakLoppingMaxMainsPower.Value)
    End Sub
    ''' <summary>
    ''' The method name differs from the control it handles. The Handles clause, not the method
    ''' name, decides which event runs this code, and it is wired to trcBr_PeakLoppingStartPower.
    ''' </summary>
    Private Sub trcBr_PeakLopppingStartPower_Scroll(sender As Object, e As EventArgs) Handles trcBr_PeakLoppingStartPower.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStartPower, trcBr_PeakLoppingStartPower.Value)
    End Sub
    Private Sub trcBr_PeakLoppingStopPower_Scroll(sender As Object, e As EventArgs) Handles trcBr_PeakLoppingStopPower.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingStopPower, trcBr_PeakLoppingStopPower.Value)
    End Sub
    Private Sub trcBr_PeakLoppingDelay_Scroll(sender As Object, e As EventArgs) Handles trcBr_PeakLoppingDelay.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PeakLoppingDelay, trcBr_PeakLoppingDelay.Value)
    End Sub

    ''' <summary>
    ''' The mains active and reactive power rate sliders are synced slider-to-spin-box here. Their
    ''' genset counterparts further down are synced in the other direction, from spin box to slider.
    ''' </summary>
    Private Sub trcBr_MainsActivePowerRate_Scroll(sender As Object, e As EventArgs) Handles trcBr_MainsActivePowerRate.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MainsActivePowerRate, trcBr_MainsActivePowerRate.Value)
    End Sub
    Private Sub trcBr_MainsReactivePowerRate_Scroll(sender As Object, e As EventArgs) Handles trcBr_MainsReactivePowerRate.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MainsReactivePowerRate, trcBr_MainsReactivePowerRate.Value)
    End Sub
    Private Sub trcBr_ExportedPower_Scroll(sender As Object, e As EventArgs) Handles trcBr_ExportedPower.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ExportedPower, trcBr_ExportedPower.Value)
    End Sub
    ''' <summary>
    ''' The fixed kW and fixed power factor gain groups repeat the same four-slider G, P, I, D
    ''' pattern as the share gains, again one independent handler per slider.
    ''' </summary>
    Private Sub trcBr_FixedkWGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedkWGGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWGGain, trcBr_FixedkWGGain.Value)
    End Sub
    Private Sub trcBr_FixedkWPGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedkWPGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWPGain, trcBr_FixedkWPGain.Value)
    End Sub
    Private Sub trcBr_FixedkWIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedkWIGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWIGain, trcBr_FixedkWIGain.Value)
    End Sub
    Private Sub trcBr_FixedkWDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedkWDGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedkWDGain, trcBr_FixedkWDGain.Value)
    End Sub
    Private Sub trcBr_FixedPowerFactorGGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedPowerFactorGGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorGGain, trcBr_FixedPowerFactorGGain.Value)
    End Sub
    Private Sub trcBr_FixedPowerFactorPGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedPowerFactorPGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorPGain, trcBr_FixedPowerFactorPGain.Value)
    End Sub
    Private Sub trcBr_FixedPowerFactorIGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedPowerFactorIGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorIGain, trcBr_FixedPowerFactorIGain.Value)
    End Sub
    Private Sub trcBr_FixedPowerFactorDGain_Scroll(sender As Object, e As EventArgs) Handles trcBr_FixedPowerFactorDGain.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_FixedPowerFactorDGain, trcBr_FixedPowerFactorDGain.Value)
    End Sub

    ''' <summary>
    ''' The parallel check delay and the reverse power, RoCoF and vector shift limit handlers use
    ''' the same helper as the timers above, passing the unscaled slider integer.
    ''' </summary>
    Private Sub trcBr_ParallelCheckDelay_Scroll(sender As Object, e As EventArgs) Handles trcBr_ParallelCheckDelay.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ParallelCheckDelay, trcBr_ParallelCheckDelay.Value)
    End Sub
    Private Sub trcBr_ReversePowerLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_ReversePowerLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ReversePowerLimit, trcBr_ReversePowerLimit.Value)
    End Sub
    Private Sub trcBr_RoCoFLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_RoCoFLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_RoCoFLimit, trcBr_RoCoFLimit.Value)
    End Sub
    Private Sub trcBr_VectorShiftLimit_Scroll(sender As Object, e As EventArgs) Handles trcBr_VectorShiftLimit.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_VectorShiftLimit, trcBr_VectorShiftLimit.Value)
    End Sub
    ''' <summary>
    ''' These handlers use the TrckBr and NumUpDwn naming style instead of trcBr and nmUpDown, but
    ''' they call the same helper with the same arguments.
    ''' </summary>
    Private Sub TrckBr_Synch_BusbrRdy_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Synch_BusbrRdy_Tmr.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_Synch_BusbrRdy_Tmr, TrckBr_Synch_BusbrRdy_Tmr.Value)
    End Sub
    Private Sub TrckBr_MinExpPow_Scroll(sender As Object, e As EventArgs) Handles TrckBr_MinExpPow.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_MinExpPow, TrckBr_MinExpPow.Value)
    End Sub
    Private Sub TrckBr_ExpPowRamp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_ExpPowRamp.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_ExpPowRamp, TrckBr_ExpPowRamp.Value)
    End Sub
    Private Sub TrckBr_FreqBarrier_Scroll(sender As Object, e As EventArgs) Handles TrckBr_FreqBarrier.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_FreqBarrier, TrckBr_FreqBarrier.Value)
    End Sub
    ''' <summary>
    ''' Unlike the other sliders, this one handles ValueChanged, so it also runs when Value is set
    ''' in code (still only while AllEvntEnb is true). Its output goes to two labels, not a spin
    ''' box. The slider is read as centred on 1000: the type label shows Ind below 1000, Cap above
    ''' it, and nothing at exactly 1000. The value label shows the distance mirrored back below
    ''' 1000, scaled to three decimals.
    ''' </summary>
    Private Sub TrckBr_ExpPowFactor_ValueChanged(sender As Object, e As EventArgs) Handles TrckBr_ExpPowFactor.ValueChanged
        If MBVariable.AllEvntEnb Then
            Dim val As Integer = TrckBr_ExpPowFactor.Value
            Dim tmpVal As Integer

            ' The three cases cover every integer (equal to, below, above 1000), so tmpVal is
            ' always assigned before it is formatted.
            Select Case val
                ' At the centre point the type label is cleared and the value shows as 1.000.
                Case 1000
                    Lbl_ExpPowFactor_Type.Text = ""
                    tmpVal = val

                Case Is < 1000
                    ' Below the centre the raw position is used directly. Example: 950 shows Ind
                    ' and 0.950. The label text comes from the languageDict lookup, so the shown
                    ' word follows the loaded language.
                    Lbl_ExpPowFactor_Type.Text = languageDict("Ind")
                    tmpVal = val

                Case Is > 1000
                    Lbl_ExpPowFactor_Type.Text = languageDict("Cap")
                    ' Above the centre the position is mirrored around 1000, so equal distances on
                    ' either side show the same magnitude. Example: 1050 gives 2000 - 1050 = 950,
                    ' which shows Cap and 0.950. A position of 2000 would show 0.000.
                    tmpVal = 2000 - val

            End Select
            ' Dividing by the Decimal literal 1000D keeps the result a Decimal, and the 0.000
            ' format always prints three places. Example: 875 becomes "0.875". String.Format
            ' without a culture uses the current culture, so the decimal separator follows the
            ' machine's regional settings.
            Lbl_ExpPowFactor_Value.Text = String.Format("{0:0.000}", tmpVal / 1000D)
        End If
    End Sub
    ''' <summary>
    ''' The pulse sliders are scaled by ten before reaching the helper: the integer position is
    ''' converted to Decimal, multiplied by 10D and converted back to Int32. Example: position 7
    ''' sends 70. An integer times ten is exact, so Convert.ToInt32 never has to round here.
    ''' </summary>
    Private Sub TrckBr_SpeedPulseMin_Scroll(sender As Object, e As EventArgs) Handles TrckBr_SpeedPulseMin.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMin, Convert.ToInt32(CDec(TrckBr_SpeedPulseMin.Value) * 10D))
    End Sub
    Private Sub TrckBr_SpeedPulseMax_Scroll(sender As Object, e As EventArgs) Handles TrckBr_SpeedPulseMax.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseMax, Convert.ToInt32(CDec(TrckBr_SpeedPulseMax.Value) * 10D))
    End Sub
    Private Sub TrckBr_SpeedPulseDelay_Scroll(sender As Object, e As EventArgs) Handles TrckBr_SpeedPulseDelay.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_SpeedPulseDelay, Convert.ToInt32(CDec(TrckBr_SpeedPulseDelay.Value) * 10D))
    End Sub
    ''' <summary>
    ''' The voltage pulse handlers use the same tenfold scaling as the speed pulse handlers above.
    ''' Any change to the factor should be made in all six handlers together so the pairs stay
    ''' consistent.
    ''' </summary>
    Private Sub TrckBr_VoltPulseMin_Scroll(sender As Object, e As EventArgs) Handles TrckBr_VoltPulseMin.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMin, Convert.ToInt32(CDec(TrckBr_VoltPulseMin.Value) * 10D))
    End Sub

    Private Sub TrckBr_VoltPulseMax_Scroll(sender As Object, e As EventArgs) Handles TrckBr_VoltPulseMax.Scroll
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseMax, Convert.ToInt32(CDec(TrckBr_VoltPulseMax.Value) * 10D))
    End Sub
    Private Sub TrckBr_VoltPulseDelay_Scroll(sender As Object, e As EventArgs) Handles TrckBr_VoltPulseDelay.Scroll
        ' As with the other pulse handlers, a position near Int32.MaxValue / 10 would overflow in
        ' Convert.ToInt32, so the slider's range must stay well below that.
        If MBVariable.AllEvntEnb Then SetNumUpDown_SynchronizationValue(NumUpDwn_VoltPulseDelay, Convert.ToInt32(CDec(TrckBr_VoltPulseDelay.Value) * 10D))
    End Sub
#End Region

#Region "Numerik UpDown Value Changed Events "
    ''' <summary>
    ''' This handler skips the helper and assigns the slider directly. Convert.ToInt32 on a Decimal
    ''' rounds halves to the nearest even number (2.5 becomes 2, 3.5 becomes 4). TrackBar.Value
    ''' throws ArgumentOutOfRangeException if the result falls outside the slider's Minimum to
    ''' Maximum, so the spin box range must fit inside the slider range. Assigning Value raises the
    ''' slider's ValueChanged but not Scroll, which is what stops the copy from looping back.
    ''' </summary>
    Private Sub nmUpDown_BusbarFailureTimer_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_BusbarFailureTimer.ValueChanged
        If MBVariable.AllEvntEnb Then trcBr_BusbarFailureTimer.Value = Convert.ToInt32(nmUpDown_BusbarFailureTimer.Value)
    End Sub
    ''' <summary>
    ''' From here on each spin box passes its Decimal value as a Double together with its
    ''' DecimalPlaces, so SetTrackBar_SynchronizationValue receives the precision needed to place a
    ''' fractional value on the integer slider.
    ''' </summary>
    Private Sub nmUpDown_ReversePower_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_ReversePower.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ReversePower, Convert.ToDouble(nmUpDown_ReversePower.Value), nmUpDown_ReversePower.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_SynchronizationTimer.ValueChanged
        ' The slider field name is spelled as it appears in the designer. The spin box and slider
        ' names in this pair do not match letter-for-letter, so renames must keep the designer
        ' field in step.
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, Convert.ToDouble(nmUpDown_SynchronizationTimer.Value), nmUpDown_SynchronizationTimer.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_ContactorTimer_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_ContactorTimer.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, Convert.ToDouble(nmUpDown_ContactorTimer.Value), nmUpDown_ContactorTimer.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MaxFrequencyDifference.ValueChanged
        ' Here too the slider name trcBr_MaxFrequencyDifferenc differs from its spin box name and
        ' is used as it stands.
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, Convert.ToDouble(nmUpDown_MaxFrequencyDifference.Value), nmUpDown_MaxFrequencyDifference.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MaxVoltageDifference.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, Convert.ToDouble(nmUpDown_MaxVoltageDifference.Value), nmUpDown_MaxVoltageDifference.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The angle difference and phase offset pairs pass DecimalPlaces like the others, so changing
    ''' a spin box's DecimalPlaces in the designer changes what the helper receives without any edit
    ''' here.
    ''' </summary>
    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_MaxAngleDifference.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, Convert.ToDouble(nmUpDown_MaxAngleDifference.Value), nmUpDown_MaxAngleDifference.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_PhaseOfset_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_PhaseOfset.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, Convert.ToDouble(nmUpDown_PhaseOfset.Value), nmUpDown_PhaseOfset.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' The genset active and reactive power rates sync from spin box to slider. Their mains
    ''' counterparts sync from slider to spin box in the Scroll region above, so each rate pair gets
    ''' only one direction of copying from the handlers in this partial class.
    ''' </summary>
    Private Sub nmUpDown_GensetActivePowerRate_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GensetActivePowerRate.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_GensetActivePowerRate, Convert.ToDouble(nmUpDown_GensetActivePowerRate.Value), nmUpDown_GensetActivePowerRate.DecimalPlaces)
    End Sub
    Private Sub nmUpDown_GensetReactivePowerRate_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_GensetReactivePowerRate.ValueChanged
        If MBVariable.AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_GensetReactivePowerRate, Convert.ToDouble(nmUpDown_GensetReactivePowerRate.Value), nmUpDown_GensetReactivePowerRate.DecimalPlaces)
    End Sub


#End Region

#End Region

#End Region

End Class
End Namespace
