' Keeps each configuration setting's NumericUpDown box and TrackBar slider showing the same value,
' for generator, mains, contactor and engine-speed parameters. Each pair has a ValueChanged
' handler that copies the box into the slider and a Scroll handler that copies the slider into the
' box. Several pairs are also mirrored to a second box on the form, which keeps two views of one
' setting equal. Sliders for fractional settings hold the value times 10 or times 2 as an integer.
' Every handler checks the shared AllEvntEnb flag first and does nothing while it is False.
Imports System.Runtime.InteropServices


Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits Form

    ''' <summary>
    ''' Scroll is raised by user drag or keys, not by assigning TrackBar.Value in code, so setting
    ''' the slider from any ValueChanged handler here never re-enters a Scroll handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll

        ' While AllEvntEnb is False the two controls can drift apart, so code that clears the flag
        ' and loads values must set both controls of each pair itself.
        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Setting the box on the next line raises the line-19 handler, which already updates the
    ''' mirror. The following assignment stores the same value again and raises no further event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one pair with no scaling or mirror, so the slider's Minimum and Maximum must
    ''' match the box's, because TrackBar.Value throws on an out-of-range value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll

        If (AllEvntEnb) Then

            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value

            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair. The warning limit is copied one-to-one in both directions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the low limit. Nothing here compares it with the high limit handled below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLdShLLim.Value = NumUpDwn_Cnfg_GnLdShLLim.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLdShHLim.Value = NumUpDwn_Cnfg_GnLdShHLim.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its Value is replaced by what ClmpValue returns for the bounds
    ''' 0.5 and 1. If that differs from the current value, ValueChanged fires and the slider and
    ''' mirror follow.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave

        If AllEvntEnb Then
            ' Value is Decimal, so the literal 0.5D keeps the lower bound exact.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the half-step scale: slider position 1 gives 0.5 and 2 gives 1.0. Dividing by the
    ''' Decimal literal 2D keeps the result exact.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll

        If (AllEvntEnb = True) Then

            ' This assignment raises the box's ValueChanged handler, which sets the slider to
            ' value*2. That is the slider's current position, so nothing moves. The handler also
            ' writes the mirror.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D


            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D

        End If
    End Sub

    ''' <summary>
    ''' Mirrored to NumUpDwn_Cnfg_MnVltFl without scaling. That box must accept every value this one
    ''' can hold.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrored to NumUpDwn_Cnfg_FrqFlTmr without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider holds tenths: a box value of 2.3 becomes 23, so the slider's range must be ten
    ''' times the box's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Tenths back to the box: 23 / 10D gives exactly 2.3 as a Decimal.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D

        End If

    End Sub

    ''' <summary>
    ''' Same tenths scale as the other contactor timers: 1.5 becomes 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D

        End If

    End Sub

    ''' <summary>
    ''' Tenths scale: 0.8 becomes 8.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D

        End If
    End Sub

    ''' <summary>
    ''' Tenths scale: 4.0 becomes 40.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D

        End If
    End Sub

    ''' <summary>
    ''' This contactor failure timer uses half-steps, not tenths: 2.5 becomes 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
        End If

    End Sub

    ''' <summary>
    ''' Half-steps back to the box: 5 / 2D gives 2.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D

        End If
    End Sub

    ''' <summary>
    ''' RfrshDisplydVal is called only after both controls hold the new hysteresis value, and it is
    ''' skipped while AllEvntEnb is False.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Same refresh as the box side, so a slider drag and a typed value reach RfrshDisplydVal in
    ''' the same state.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Mirrored to NumUpDwn_Cnfg_GnVltFlTmr without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrored to NumUpDwn_Cnfg_GnFrqFlTmr without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenths scale for the generator contactor timers, matching the mains-side group above: 1.2
    ''' becomes 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10

        End If

    End Sub

    ''' <summary>
    ''' 12 / 10D gives 1.2.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D

        End If

    End Sub

    ''' <summary>
    ''' Tenths scale: 0.5 becomes 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Tenths scale: 0.3 becomes 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Tenths scale: 2.0 becomes 20.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D

        End If
    End Sub

    ''' <summary>
    ''' Half-step scale: 3.5 becomes 7.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2

        End If

    End Sub

    ''' <summary>
    ''' Multiplying by 0.5D gives the same Decimal as dividing by 2D: 7 gives 3.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If

    End Sub

    ''' <summary>
    ''' Reverse side of the line-19 mirror. A change here updates this slider and
    ''' NumUpDwn_Cnfg_GnRvPwTmr, whose handler writes back an equal value, so no further event
    ''' follows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain unscaled pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(
          sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2

            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D

            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four RPM limit boxes. It tells them apart by the control's Name string,
    ''' so renaming a control without updating its Case leaves that pair unsynced and raises no
    ''' error.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged,
        NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged,
        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged

        If (AllEvntEnb = True) Then
            ' The Handles list makes sender one of the four NumericUpDown controls, so the
            ' implicit cast from Object succeeds.
            Dim NumUpDwn As NumericUpDown = sender
            ' The Decimal value is held as Double here. Val * 10 is then converted to the slider's
            ' Integer, rounded to nearest with ties to even, so 123.4 gives 1234.
            Dim Val As Double = NumUpDwn.Value
            Select Case NumUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = Val * 10
                    ' EngRpmLimLblSet gets an index 0 through 3, in the order of the four cases.
                    ' It runs after the slider is updated and on both the box and slider paths.
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = Val * 10
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = Val * 10
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = Val * 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmLim_Scroll(
        sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll,
        TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll,
        TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        If (AllEvntEnb = True) Then
            ' TrackBar.Scroll senders are the four sliders named in Handles, so this cast
            ' succeeds.
            Dim TrackBr As TrackBar = sender
            Dim Val As Double = TrackBr.Value
            Select Case TrackBr.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    ' Val / 10 is Double division, converted to the box's Decimal: slider 1234
                    ' gives 123.4. Setting the box raises the shared ValueChanged handler, which
                    ' sets the slider to the same position and calls EngRpmLimLblSet again for the
                    ' same index.
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = Val / 10
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = Val / 10
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = Val / 10
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = Val / 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrored to NumUpDwn_Cnfg_RpmFail_Tmr without scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If

    End Sub

    ''' <summary>
    ''' Tenths scale: an overshoot of 5.5 becomes slider position 55.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' 55 / 10D gives 5.5 exactly.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D

        End If
    End Sub

    ''' <summary>
    ''' Plain unscaled pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value

        End If
    End Sub

    ''' <summary>
    ''' Plain unscaled pair. The count is copied one-to-one, so box and slider must share the same
    ''' integer range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(
        sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(
        sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value

        End If

    End Sub

End Class
End Namespace
