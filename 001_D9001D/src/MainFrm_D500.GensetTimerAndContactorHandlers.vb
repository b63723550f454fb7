' Keeps pairs of configuration controls in step. Each NumericUpDown and its TrackBar write to each
' other, scaled by 1, 2 or 10 so that the integer slider can hold whole, half or tenth steps.
' Several timer boxes also copy their value to a second NumericUpDown that holds the same setting.
' Every handler does nothing unless the form-level flag AllEvntEnb is true, so values can be put
' into the controls while it is false without the pairs copying to one another. Writing a
' NumericUpDown raises its own ValueChanged, so copies chain into the partner's handler, and the
' chain stops when a write leaves a value unchanged. The RPM and battery limit handlers are each
' shared by four controls and pick the target by control name; the battery one also pushes
' neighbouring limits so the four stay in order.
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors the delay box into its slider one to one and into NumUpDwn_Cnfg_GnLdAd_Dly. That
    ''' second write runs that box's own ValueChanged handler, which writes the same number back
    ''' here; because the value is unchanged, no further ValueChanged fires and the exchange ends
    ''' after one round.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            ' TrackBar.Value takes an Integer, so a Decimal with a fraction is rounded on the
            ' implicit conversion, with halves going to the even neighbour. A value outside the
            ' slider's Minimum to Maximum throws ArgumentOutOfRangeException.
            TrckBr_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
    ''' <summary>
    ''' Scroll is raised only when the user moves the slider, not when code sets TrackBar.Value. The
    ''' slider writes made by the ValueChanged handlers therefore never come back into a Scroll
    ''' handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its value is passed to ClmpValue with the bounds 0.5 and 1 and
    ''' the result is written back. If that changes the value, the ValueChanged handler below then
    ''' updates the slider and the mirror box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
    End Sub
    ''' <summary>
    ''' This delay uses half steps: the slider holds twice the box value, so 0.5 in the box is
    ''' slider position 1 and 1 is position 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub
    ''' <summary>
    ''' Dividing by the Decimal literal 2D keeps the result Decimal, so slider position 3 gives
    ''' exactly 1.5 in both boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing as above, with NumUpDwn_Cnfg_MnVltFl as the second box receiving the same
    ''' timer value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with NumUpDwn_Cnfg_FrqFlTmr as the second box for this timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenth steps: the slider stores ten times the box value, so 1.2 in the box is slider position
    ''' 12. Unlike the one-to-one timers, no second box is updated.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb Then   ' check if enabled
            ' This is the inverse of the scaling above: position 12 divided by 10D gives Decimal
            ' 1.2.
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' This contactor timer uses half steps like the load-add sub-delay, so box value 2.5 maps to
    ''' slider position 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' Once the box and slider agree, RfrshDisplydVal is called. Among the pairs in this file, only
    ''' this hysteresis pair calls it, from both directions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing that also copies into NumUpDwn_Cnfg_GnVltFlTmr, the second box for this
    ''' timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with NumUpDwn_Cnfg_GnFrqFlTmr as the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The generator contactor timers repeat the tenth-step scaling of the second contactor set
    ''' above, e.g. 0.5 in the box is slider position 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Half steps again. The Scroll side multiplies by 0.5D, which gives the same Decimal result as
    ''' dividing by 2D, e.g. position 7 gives 3.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing that also copies into NumUpDwn_Cnfg_GnRvPwTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with NumUpDwn_Cnfg_GnOvrLdTmr as the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Only the slider is mirrored here; no second box shares this timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the first handler in this file. Writing NumUpDwn_Cnfg_GnLdShAdDly re-enters
    ''' that handler, which writes this box with the value it already holds, so the exchange stops
    ''' there.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Half-step twin of NumUpDwn_Cnfg_GnLdShAdSbDly. The slider gets the value times 2, and the
    ''' other box gets it unscaled, so an edit in either box shows in both.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then   ' check if enabled
            ' Both writes divide the same slider position by 2D. Setting the first box also
            ' re-enters its ValueChanged handler, which sets the second box to the same value, so
            ' the second write leaves it unchanged.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' Clicking the checkbox re-runs all five limit label setters with 255, where the RPM handlers
    ''' below pass 0 to 3 for a single limit. The checkbox state itself is not read here.
    ''' </summary>
    Private Sub ChckBx_Cnfg_ScndUnt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_ScndUnt.Click
        If AllEvntEnb Then   ' check if enabled
            GensVoltLimLblSet(255) : GensFrqLimLblSet(255) : MainsVoltLimLblSet(255) : MainsFrqLimLblSet(255)
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four RPM limit boxes and identifies the sender by its Name string, so a
    ''' renamed control matches no Case and is skipped without error. The index passed to
    ''' EngRpmLimLblSet runs 0 to 3 in the order low shutdown, low warning, high warning, high
    ''' shutdown.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            Dim UDCtrl As NumericUpDown = CType(sender, NumericUpDown)
            ' The Decimal value is widened to Double before scaling, e.g. 150.5 becomes slider
            ' position 1505. Unlike the battery handler, this handler enforces no ordering between
            ' the four RPM limits.
            Dim UDVal As Double = UDCtrl.Value
            Select Case UDCtrl.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = UDVal * 10 : EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = UDVal * 10 : EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = UDVal * 10 : EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = UDVal * 10 : EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' In the Scroll counterpart, the slider integer is held as Double and divided by 10, and the
    ''' Double result is converted back to Decimal on assignment, e.g. position 1505 gives 150.5.
    ''' The same label index as above is refreshed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll
        If AllEvntEnb Then   ' check if enabled
            Dim TrckBrCtrl As TrackBar = CType(sender, TrackBar)
            Dim TrckBrVal As Double = TrckBrCtrl.Value
            Select Case TrckBrCtrl.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = TrckBrVal / 10 : EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = TrckBrVal / 10 : EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = TrckBrVal / 10 : EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = TrckBrVal / 10 : EngRpmLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing that also copies into NumUpDwn_Cnfg_RpmFail_Tmr, a second box for the
    ''' same timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenth steps: box value times 10 on the slider, divided by 10D on the way back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing with no second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one pairing, like the signal-loss delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb Then   ' check if enabled
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' Shared by the four battery voltage limits, which it keeps in strict order: shutdown-low,
    ''' then warning-low, then warning-high, then shutdown-high, with 0.1 gaps. When an edited value
    ''' reaches or passes a neighbour, that neighbour is moved just beyond it. Each such write
    ''' raises the neighbour's ValueChanged and re-enters this handler for it, so pushes cascade
    ''' before the outer checks continue.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        If AllEvntEnb Then   ' check if enabled
            Dim UDCtrl As NumericUpDown = CType(sender, NumericUpDown)
            ' UDVal is Double, so UDVal + 0.1 is Double arithmetic that is converted back to
            ' Decimal on assignment. A pushed value above a box's Maximum or below its Minimum
            ' throws ArgumentOutOfRangeException.
            Dim UDVal As Double = UDCtrl.Value

            Select Case UDCtrl.Name
                ' Example with the other limits at 11.5, 14 and 15: setting shutdown-low to 12
                ' moves warning-low to 12.1. The nested call for 12.1 finds nothing else to push,
                ' and the remaining checks (12 against 14 and 15) do nothing.
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = UDVal * 10
                    ' Checks run nearest neighbour first, and the nested calls may already have
                    ' moved the farther limits. Setting 16 with limits 11.5, 14, 15 pushes
                    ' warning-low to 16.1, which pushes warning-high to 16.2, which pushes
                    ' shutdown-high to 16.3. The two later checks here then find nothing left to
                    ' move.
                    If UDVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = UDVal + 0.1
                    If UDVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = UDVal + 0.2
                    If UDVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = UDVal + 0.3
                ' Warning-low can push in both directions: upward onto the two high limits, and
                ' downward onto shutdown-low.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = UDVal * 10
                    If UDVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = UDVal + 0.1
                    If UDVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = UDVal + 0.2
                    ' For example, warning-low set to 11.8 while shutdown-low is 11.9 moves
                    ' shutdown-low to 11.7, leaving the 0.1 gap below.
                    If UDVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = UDVal - 0.1
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = UDVal * 10
                    If UDVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = UDVal + 0.1
                    ' Lowering warning-high pushes the low limits down, e.g. warning-high 11 with
                    ' warning-low 11.5 moves warning-low to 10.9. The nested call for warning-low
                    ' may already have moved shutdown-low before the next check runs.
                    If UDVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = UDVal - 0.1
                    If UDVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = UDVal - 0.2
                ' Lowering shutdown-high pushes the others down in the mirror pattern. With 10.5,
                ' 11.5 and 14 below it, setting 13 moves only warning-high, to 12.9, and the two
                ' low-limit checks find nothing to move.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = UDVal * 10
                    If UDVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = UDVal - 0.1
                    If UDVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = UDVal - 0.2
                    ' The slider for each pushed box is updated by its own nested call, so all
                    ' four sliders end at ten times their box values.
                    If UDVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = UDVal - 0.3
            End Select
        End If
    End Sub
End Class
End Namespace
