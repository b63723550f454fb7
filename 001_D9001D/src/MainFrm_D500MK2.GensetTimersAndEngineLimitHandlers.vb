' Keeps each configuration setting's NumericUpDown spinner and TrackBar slider showing the same
' value, converting between the spinner's value and the slider's integer position with a fixed
' factor per setting (10, 2 or 1). Every handler does nothing unless the shared flag AllEvntEnb is
' true, so code that fills the controls while it is false causes no cross-updates. Some handlers
' also copy the value into a second spinner, call RfrshDisplydVal, or call EngRpmLimLblSet. The
' battery and charge-fail limit handlers also move neighbouring limits so those thresholds stay in
' ascending order.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form


#Region "Configuration"


    'genset electric configuration
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        ' The slider position is the spinner value times 10, so the slider moves in tenths: 1.5
        ' becomes position 15. The Decimal product is narrowed to Integer by rounding with halves
        ' to even, so 2.35 would land on 24. Setting TrackBar.Value raises ValueChanged but not
        ' Scroll, so this does not call the slider handler back.
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        ' Dividing by the Decimal 10D keeps the fraction, so position 15 gives 1.5. Assigning the
        ' spinner raises its ValueChanged, which writes the same position back to the slider
        ' without raising Scroll, so the exchange ends after one round.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        ' Same tenths scaling as the close-pulse pair. The spinner and slider ranges must
        ' correspond by that factor, because either Value setter throws
        ' ArgumentOutOfRangeException for a value outside its Minimum and Maximum.
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D
        End If

    End Sub
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D
        End If
    End Sub

    'cut/Close flywheel relay
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        ' This pair uses a factor of 2, so the slider moves in half steps: spinner 3.5 gives
        ' position 7, and position 7 gives back 3.5 in the Scroll handler below.
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
        End If
    End Sub

    'generator electric system
    'ac voltage 
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value

            ' Factor 1, so no scaling. RfrshDisplydVal runs only after the slider copy, so by then
            ' both controls already hold the new hysteresis value.
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            ' When the slider drives the change, RfrshDisplydVal runs twice: once from the
            ' spinner's ValueChanged raised by the assignment above, and once here.
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value

            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Also copies the value into NumUpDwn_Cnfg_GnVltFlTmr, so the slider and both spinners
            ' show one setting; the second spinner must accept every value this one can hold, or
            ' its setter throws.
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    'ac frequency
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Same factor-1 pattern as the voltage fail timer, with NumUpDwn_Cnfg_GnFrqFlTmr as
            ' the second spinner kept equal.
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    'genrator contactor switching timers
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Contactor transfer timer in tenths: spinner 0.8 gives position 8.
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Half steps again; the slider handler below multiplies by 0.5D, which gives the same
            ' result as dividing by 2D, so 3 becomes 1.5.
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If

    End Sub

    'reverse power 
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Factor 1; NumUpDwn_Cnfg_GnRvPwTmr is kept equal to this spinner on every change.
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value

            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value

        End If
    End Sub

    'overload 
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value

            ' Factor 1; the copy into NumUpDwn_Cnfg_GnOvrLdTmr keeps that spinner equal to this
            ' one.
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value

            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value

        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then
            ' Factor 1 with no second spinner and no refresh call.
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    'load added delay 
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            ' Factor 1; NumUpDwn_Cnfg_GnLdShAdDly receives the same number as this spinner.
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then
            ' The slider is scaled by 2 but the second spinner gets the unscaled value: 1.5 gives
            ' position 3 and 1.5 in NumUpDwn_Cnfg_GnLdShAdSbDly.
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then
            ' Both spinners receive position / 2D, so position 3 gives 1.5 in each, matching what
            ' the spinner handler above writes.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub

    'RPM limits
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged
        If AllEvntEnb Then
            ' One handler serves all four speed-limit spinners. The sender is cast to
            ' NumericUpDown and the case is chosen by the control's Name string, so a control
            ' renamed without editing these strings matches no case and nothing happens.
            Dim LctlNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
            Dim LlclVal As Double = LctlNumUpDwn.Value
            Select Case LctlNumUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = LlclVal * 10
                    ' EngRpmLimLblSet takes index 0 for shutdown low, 1 for warning low, 2 for
                    ' warning high and 3 for shutdown high; the slider handler below uses the same
                    ' mapping.
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = LlclVal * 10
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = LlclVal * 10
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = LlclVal * 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        If AllEvntEnb Then
            Dim LctlTrckBr As TrackBar = CType(sender, TrackBar)
            ' Slider positions are tenths, so position 155 gives 15.5. The spinner assignment
            ' raises its ValueChanged, which calls EngRpmLimLblSet again with the same index.
            ' These handlers do not move the other limits, so the order among the four speed
            ' limits is not enforced here.
            Dim LlclVal As Double = LctlTrckBr.Value
            Select Case LctlTrckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = LlclVal / 10
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = LlclVal / 10
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = LlclVal / 10
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = LlclVal / 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            ' Factor 1; NumUpDwn_Cnfg_RpmFail_Tmr is kept equal to this spinner.
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then
            ' Overspeed overshoot in tenths: 1.2 gives position 12.
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb Then
            ' Factor 1 for the loss-of-signal delay; spinner and slider hold identical numbers.
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb Then
            ' Factor 1, so the tooth count is held as the same whole number in both controls.
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    'battery
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        If AllEvntEnb Then
            ' Keeps the order shutdown-low < warning-low < warning-high < shutdown-high. When the
            ' edited limit meets or passes a neighbour, that neighbour is moved to 0.1, 0.2 or 0.3
            ' beyond it by rank. Each move sets a spinner Value, which re-enters this handler for
            ' that control while AllEvntEnb is still true, so moves chain until the order holds.
            ' Each moved value must stay inside that spinner's range.
            Dim LctlNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
            Dim LlclVal As Double = LctlNumUpDwn.Value
            Select Case LctlNumUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = LlclVal * 10
                    'Low volt
                    If LlclVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = LlclVal + 0.1
                    ' Example: limits 11.0, 11.5, 14.0 and 15.0, with shutdown-low raised to 12.0.
                    ' The check above lifts warning-low to 12.1; its re-entered case finds 12.1
                    ' below 14.0 and above 12.0, so nothing else moves. Here 12.0 is below 14.0,
                    ' so warning-high stays.
                    If LlclVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = LlclVal + 0.2
                    If LlclVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = LlclVal + 0.3
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = LlclVal * 10

                    ' Warning-low pushes upward limits above it and the shutdown-low limit below
                    ' it. Setting 14.0 while warning-high is 14.0 lifts warning-high to 14.1, and
                    ' shutdown-high to 14.2 if it is at 14.0 or lower.
                    If LlclVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = LlclVal + 0.1
                    If LlclVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = LlclVal + 0.2

                    ' The downward push leaves shutdown-low 0.1 under warning-low, so equal values
                    ' do not remain.
                    If LlclVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = LlclVal - 0.1
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = LlclVal * 10

                    ' Warning-high can move limits both ways: shutdown-high up by 0.1, and the two
                    ' low limits down by 0.1 and 0.2.
                    If LlclVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = LlclVal + 0.1

                    If LlclVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = LlclVal - 0.1
                    If LlclVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = LlclVal - 0.2

                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = LlclVal * 10

                    ' Shutdown-high is the top rank, so it only pushes down. Lowering it to 12.0
                    ' over limits 11.0, 12.0 and 14.0 gives warning-high 11.9 and warning-low
                    ' 11.8, then shutdown-low stays at 11.0.
                    If LlclVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = LlclVal - 0.1
                    If LlclVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = LlclVal - 0.2
                    If LlclVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = LlclVal - 0.3
            End Select
        End If
    End Sub
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WrnLVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll
        If AllEvntEnb Then
            Dim LctlTrckBr As TrackBar = CType(sender, TrackBar)
            ' The slider only sets the matching spinner at position / 10. The ordering moves and
            ' the slider update then run in the spinner's ValueChanged handler above, which that
            ' assignment raises.
            Dim LlclVal As Double = LctlTrckBr.Value
            Select Case LctlTrckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = LlclVal / 10
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = LlclVal / 10
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = LlclVal / 10
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = LlclVal / 10
            End Select
        End If
    End Sub

    'bat fail timer
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    'charge fail
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb Then
            ' Keeps the charge-fail shutdown level below the warning level. With warning at 10.0
            ' and shutdown set to 10.0, warning is lifted to 10.1. That assignment re-enters here
            ' for the warning control, and since 10.1 is above 10.0, nothing more moves.
            Dim LctlNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
            Dim LlclVal As Double = LctlNumUpDwn.Value
            Select Case LctlNumUpDwn.Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = LlclVal * 10
                    If LlclVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = LlclVal + 0.1
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = LlclVal * 10
                    ' Moving the warning level down onto or under the shutdown level pulls
                    ' shutdown to 0.1 below it: warning 9.5 over shutdown 9.8 gives shutdown 9.4.
                    If LlclVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = LlclVal - 0.1
            End Select
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
        If AllEvntEnb Then
            Dim LctlTrckBr As TrackBar = CType(sender, TrackBar)
            ' As with the battery sliders, this only sets the spinner at position / 10. The
            ' ordering check runs in the spinner handler that the assignment raises.
            Dim LlclVal As Double = LctlTrckBr.Value
            Select Case LctlTrckBr.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = LlclVal / 10
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = LlclVal / 10
            End Select
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb Then
            ' Factor 1 for the charge-fail delay, with no second spinner.
            TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value

        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value

        End If
    End Sub

    'full speed crank Count
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb Then
            ' Factor 1. RfrshDisplydVal runs after the slider copy, as in the hysteresis handler.
            TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If

    End Sub

#End Region

End Class
End Namespace
