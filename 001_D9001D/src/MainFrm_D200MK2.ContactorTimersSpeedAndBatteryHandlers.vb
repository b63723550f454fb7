' Keeps paired configuration controls in step: each NumericUpDown and its TrackBar copy their
' value to each other, scaled by 10 for tenth steps or by 2 for half steps, because a bar only
' holds whole-number positions. Every handler does nothing unless the shared flag AllEvntEnb is
' set, so code that loads values into the controls can clear it to stop the copying. Several timer
' pairs also copy into a second NumericUpDown, so one setting shows in two places. The engine
' speed, battery voltage and charge limit groups each share one handler per control type, which
' picks its target by the sender's Name. The voltage handlers also move neighbouring limits so
' that the limits stay in ascending order.
Imports System.Math
Imports ReadWriteCsvFile


Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the spinner value to the bar at one unit per tick and to the second spinner. A
    ''' TrackBar raises Scroll only when the user moves it, not when Value is set in code, so
    ''' setting the bar here does not bounce back. The second spinner's own ValueChanged does fire
    ''' if its value changes.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        ' AllEvntEnb gates every handler in this file; while it is False, setting a control's
        ' value changes only that control.
        If AllEvntEnb Then
            ' The Decimal value is converted to the Integer TrackBar.Value, so the bar's range
            ' must cover the spinner's range; a value outside the bar's Minimum and Maximum throws
            ' ArgumentOutOfRangeException.
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Runs only when the user drags the bar. Setting the spinner raises its ValueChanged, which
    ''' writes the same number to the bar and the mirror, so the mirror is then set again to an
    ''' unchanged value and does not raise a second event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If

    End Sub
    ''' <summary>
    ''' Tenth-step pair: the bar stores ten ticks per unit, so 2.5 in the spinner becomes position
    ''' 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then
            ' The product is converted to Integer on assignment, so a spinner showing more than
            ' one decimal is rounded here. The bar's Maximum must be ten times the spinner's
            ' Maximum.
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb Then
            ' Dividing by the Decimal literal 10D keeps the result Decimal, so position 37 gives
            ' exactly 3.7 in the spinner.
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D
        End If
    End Sub
    ''' <summary>
    ''' Uses the same tenth scaling as the transfer timer pair above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D
    End Sub
    ''' <summary>
    ''' Tenth-scaled pair with no mirror spinner.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D
    End Sub
    ''' <summary>
    ''' Tenth-scaled pair with no mirror spinner.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D
    End Sub
    ''' <summary>
    ''' Half-step pair: the bar holds two ticks per unit, so 1.5 in the spinner becomes position 3,
    ''' and position 7 reads back as 3.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        ' Dividing by 2D keeps the quotient Decimal, so odd positions give a .5 value instead of
        ' being rounded to a whole number.
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
    End Sub
    ''' <summary>
    ''' RfrshDisplydVal is called after the bar is synced, so both controls already hold the new
    ''' value when it runs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Sets the spinner first. The spinner's ValueChanged handler also calls RfrshDisplydVal when
    ''' the value changes, so one scroll can refresh twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_GnVltFlTmr, following the same pattern as
    ''' the mains frequency fail timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_GnFrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Tenth-scaled like the other contactor timers, with no mirror spinner.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
    End Sub
    ''' <summary>
    ''' Half-step pair, scaled the same way as the other open/close fail timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        ' Multiplying by 0.5D gives the same Decimal result as dividing by 2D, so position 9
        ' becomes 4.5.
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_GnRvPwTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_GnOvrLdTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Plain one-to-one pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_GnLdShAdDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    ''' <summary>
    ''' The bar is scaled by 2, but the mirror spinner gets the unscaled value. The mirror therefore
    ''' needs the same range and decimals as this spinner, not the bar's.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then
            ' Both spinners get the halved position, so position 5 gives 2.5 in each.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all four speed limits. The Select on the sender's Name chooses the
    ''' matching bar and the index passed to EngRpmLimLblSet, numbered 0 to 3 from the low shutdown
    ''' limit up to the high shutdown limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged
        If AllEvntEnb Then
            ' The cast holds because only NumericUpDown controls appear in this handler's Handles
            ' clause.
            Dim NumUpDwnSdr As NumericUpDown = sender
            ' Value is read as Double, so the multiplication below yields a Double that is
            ' converted to the Integer bar position; 152.3 becomes 1523.
            Dim NewVal As Double = NumUpDwnSdr.Value
            Dim CtrlName As String = NumUpDwnSdr.Name

            ' Matching is by the Name string, so renaming a control without updating these cases
            ' makes this handler do nothing for that control.
            Select Case CtrlName
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = NewVal * 10
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = NewVal * 10
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = NewVal * 10
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = NewVal * 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Track bar counterpart of the handler above. Unlike the battery bars, it calls
    ''' EngRpmLimLblSet itself, and the spinner's ValueChanged calls it again when the value
    ''' changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        If AllEvntEnb Then
            Dim TrckBrSdr As TrackBar = sender
            Dim NewVal As Double = TrckBrSdr.Value
            Dim CtrlName As String = TrckBrSdr.Name

            Select Case CtrlName
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    ' The Double division is converted to Decimal on assignment, so position 1523
                    ' gives 152.3.
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = NewVal / 10
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = NewVal / 10
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = NewVal / 10
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = NewVal / 10
                    EngRpmLimLblSet(3)
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_RpmFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    ''' <summary>
    ''' Tenth-scaled pair: 0.5 in the spinner becomes bar position 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D
    End Sub
    ''' <summary>
    ''' Plain one-to-one pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
    End Sub
    ''' <summary>
    ''' Plain one-to-one pair with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
    End Sub
    ''' <summary>
    ''' Keeps the four battery limits in the ascending order shutdown-low, warn-low, warn-high,
    ''' shutdown-high. When the changed limit meets or crosses a neighbour, that neighbour is moved
    ''' away in 0.1 steps. For example, setting shutdown-low to 12.0 with warn-low at 11.8 moves
    ''' warn-low to 12.1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, _
                                                                                                         NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, _
                                                                                                         NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged, _
                                                                                                         NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDwnSdr As NumericUpDown = sender
            Dim NewVal As Double = NumUpDwnSdr.Value
            Dim CtrlName As String = NumUpDwnSdr.Name

            Select Case CtrlName
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = NewVal * 10
                    ' Setting the neighbour raises its ValueChanged while AllEvntEnb is still set,
                    ' so this handler runs again for that neighbour before the next line executes.
                    ' That nested call syncs the neighbour's bar and may already have moved the
                    ' limits above it, which is why the following checks often find nothing to do.
                    If NewVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NewVal + 0.1
                    If NewVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NewVal + 0.2
                    ' Each pushed value must lie within the neighbour's Minimum and Maximum, or
                    ' the assignment throws ArgumentOutOfRangeException. A shutdown-low near the
                    ' top of its range therefore cannot push shutdown-high past that control's
                    ' Maximum.
                    If NewVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NewVal + 0.3
                ' A middle limit pushes in both directions: upward for the limits above it and
                ' downward for the one below it.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = NewVal * 10
                    If NewVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NewVal + 0.1
                    If NewVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NewVal + 0.2
                    ' The lower neighbour is pushed down by the same 0.1 gap, so moving warn-low
                    ' to 10.0 with shutdown-low at 10.5 sets shutdown-low to 9.9.
                    If NewVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NewVal - 0.1
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = NewVal * 10
                    If NewVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NewVal + 0.1
                    If NewVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NewVal - 0.1
                    If NewVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NewVal - 0.2
                ' The top limit only pushes downward, with offsets of 0.1, 0.2 and 0.3 for the
                ' three limits below it.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = NewVal * 10
                    If NewVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NewVal - 0.1
                    If NewVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NewVal - 0.2
                    If NewVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NewVal - 0.3
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Only copies the position, divided by 10, to the spinner. The ordering pushes happen in the
    ''' spinner's ValueChanged handler, which that assignment triggers.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll
        If AllEvntEnb Then
            Dim TrckBrSdr As TrackBar = sender
            Dim NewVal As Double = TrckBrSdr.Value
            Dim CtrlName As String = TrckBrSdr.Name

            Select Case CtrlName
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NewVal / 10
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NewVal / 10
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NewVal / 10
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NewVal / 10
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also mirrors into NumUpDwn_Cnfg_BatVltFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
    ''' <summary>
    ''' Applies the same ordering rule to the two charge-fail limits: shutdown stays at least 0.1
    ''' below warning. For example, raising shutdown to 8.0 with warning at 7.5 sets warning to 8.1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged, _
                                                                                                         NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDwnSdr As NumericUpDown = sender
            Dim NewVal As Double = NumUpDwnSdr.Value
            Dim CtrlName As String = NumUpDwnSdr.Name

            Select Case CtrlName
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = NewVal * 10
                    If NewVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = NewVal + 0.1
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = NewVal * 10
                    ' Lowering the warning to or below shutdown moves shutdown to 0.1 under it.
                    ' The nested ValueChanged on shutdown then syncs its bar but pushes nothing
                    ' back, because warning is already above it.
                    If NewVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = NewVal - 0.1
            End Select

        End If
    End Sub


End Class
End Namespace
