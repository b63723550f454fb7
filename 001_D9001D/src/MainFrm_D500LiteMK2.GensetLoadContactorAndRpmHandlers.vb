Imports System.IO.Ports
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "---------------------------------Configuration tab control, events and Functions---------------------------------"

    ''' <summary>
    ''' Scroll is raised only when the user moves the slider, not when code sets TrackBar.Value.
    ''' Mirroring slider to box therefore has to be done here, and setting the box below raises its
    ''' ValueChanged, which writes the same integer back to the slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        ' Every handler in this region does nothing while AllEvntEnb is False. Controls can then
        ' be loaded with values without each assignment echoing into its partner control or the
        ' other tab.
        If AllEvntEnb Then
            'sets the value of numeric text updown based on trackbar value
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub
    ''' <summary>
    ''' This box is kept equal to NumUpDwn_Cnfg_GnRevPow_Tmr on the protection tab, whose handler
    ''' copies the value straight back. The loop ends because NumericUpDown raises ValueChanged only
    ''' when the new value differs from the current one. Both boxes must have the same Minimum and
    ''' Maximum, or the copy throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        ' CInt rounds half to even, so a box allowing decimals would set the slider to 2 for 2.5.
        ' Unscaled pairs like this one rely on the box holding whole numbers.
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            'sets the reverse power delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            'sets the value of numeric text updown based on trackbar value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            'sets the reverse power delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Setting TrackBar.Value outside Minimum..Maximum throws, so the slider range must cover every
    ''' value the box allows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            'sets the over load delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            'sets the over load delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdCapacitiveLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value = TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrLdInductiveLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLdInductiveLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdInductiveLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value = TrckBr_Cnfg_GnOvrLdInductiveLimit.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrLdReactiveTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLdReactiveTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdReactiveTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value = TrckBr_Cnfg_GnOvrLdReactiveTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLdShAdDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            'sets the load increment step delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            'sets the load increment step delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
    ''' <summary>
    ''' This runs only when the box loses focus, not on each keystroke. The assignment below raises
    ''' ValueChanged, which then updates the slider and the protection-tab copy in one pass.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5, 1)
        End If
    End Sub
    ''' <summary>
    ''' This setting is kept in half steps: the slider holds twice the box value. For example, box
    ''' 1.5 gives slider 3, and slider 3 gives box 1.5. The slider range must be twice the box
    ''' range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        ' The protection-tab copy is set unscaled; only the slider uses the doubled value.
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            'sets the sub step delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub
    ''' <summary>
    ''' Dividing by 2D keeps the result Decimal, so odd slider positions give exact halves (7
    ''' becomes 3.5) instead of being cut to an integer.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = (TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D)
            'sets the sub step delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = (TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D)
        End If
    End Sub

    ''' <summary>
    ''' The mains voltage fail delay here is copied one way only, to NumUpDwn_Cnfg_MnVltFl. The same
    ''' applies to the frequency fail delay below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            'sets the mains voltage fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            'sets the mains voltage fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            'sets the mains frequency fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            'sets the mains frequency fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Contactor timers are kept in tenths: the slider holds ten times the box value. For example,
    ''' box 2.3 gives slider 23, and slider 23 gives box 2.3. Box values with more than one decimal
    ''' place are rounded half to even, so 0.25 gives slider 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
        End If
    End Sub
    ''' <summary>
    ''' Dividing by 10D yields a Decimal with one decimal place, which the box accepts only if its
    ''' DecimalPlaces and range allow it.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other contactor timers, this one uses half steps rather than tenths. Box 1.5
    ''' gives slider 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
        End If
    End Sub

    ''' <summary>
    ''' Generator voltage hysteresis has no paired control on another tab. Instead, both directions
    ''' refresh displayed values once the slider and box agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnVltHys.Value = CInt(NumUpDwn_Cnfg_GnVltHys.Value)
            ' This is called after the slider is updated, so both controls already hold the new
            ' value when it runs.
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            'sets the generator voltage fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            'sets the generator voltage fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            'sets the Generator frequency fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            'sets the Generator frequency fail delay under protection tab based on general tab
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' These generator contactor timers use the same tenths scaling as the second contactor set
    ''' above. Box 1.2 gives slider 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
        End If
    End Sub
    ''' <summary>
    ''' Half steps again: box 2.5 gives slider 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        ' Multiplying by 0.5D gives the same Decimal result as dividing by 2D in the other
        ' half-step handlers. Slider 5 gives box 2.5.
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
        End If
    End Sub

    ''' <summary>
    ''' This is the protection-tab side of the reverse power delay. Its value is copied back to
    ''' NumUpDwn_Cnfg_GnRvPwTmr, so a change on either tab ends with both boxes and both sliders
    ''' equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnRevPow_Tmr.Value = CInt(NumUpDwn_Cnfg_GnRevPow_Tmr.Value)
            'sets the reverse power delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            'sets the reverse power delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' This is the protection-tab side of the overload delay, mirrored with
    ''' NumUpDwn_Cnfg_GnOvrLdTmr in the same way.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLd_Tmr.Value)
            'sets the overload delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            'sets the overload delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this timer is mirrored only between its own slider and box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLnWait_Tmr.Value = CInt(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is the protection-tab side of the load increment step delay, mirrored with
    ''' NumUpDwn_Cnfg_GnLdShAdDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLdAd_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAd_Dly.Value)
            'sets the load increment step delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            'sets the load increment step delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub
    ''' <summary>
    ''' This is the protection-tab side of the sub step delay. It uses the same doubled slider as
    ''' the general-tab pair: box 0.5 gives slider 1. The value passed across is the unscaled box
    ''' value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)
            'sets the sub step delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = (TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D)
            'sets the sub step delay under configuration tab based on protection tab
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = (TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four engine speed limit boxes. The slider is found by matching the
    ''' sender's Name against fixed strings, so renaming a control in the designer makes its Case
    ''' fail silently and nothing is updated.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged
        If AllEvntEnb Then 'all event handlers enabled
            With CType(sender, NumericUpDown)
                ' The Decimal value is taken as Double before scaling. Slider values are ten times
                ' the box value, so box 12.3 gives slider 123.
                Dim ValTmp As Double = CDbl(.Value)
                Select Case .Name
                    Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                        TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CInt(ValTmp * 10)
                        ' The indices 0 to 3 are passed in the order shutdown low, warning low,
                        ' warning high, shutdown high. This order must match the order used by
                        ' EngRpmLimLblSet.
                        EngRpmLimLblSet(0)
                    Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                        TrckBr_Cnfg_WrnLLim_Rpm.Value = CInt(ValTmp * 10)
                        EngRpmLimLblSet(1)
                    Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                        TrckBr_Cnfg_WrnHLim_Rpm.Value = CInt(ValTmp * 10)
                        EngRpmLimLblSet(2)
                    Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                        TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CInt(ValTmp * 10)
                        EngRpmLimLblSet(3)
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' This is the slider side of the four speed limits, dispatched by Name in the same way as the
    ''' boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        If AllEvntEnb Then 'all event handlers enabled
            With CType(sender, TrackBar)
                ' TrackBar.Value is an Integer widened to Double, so the division by 10 below is
                ' not an integer division.
                Dim ValTmp As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                        ' Slider 123 gives 12.3 as a Double, and CDec turns it into Decimal 12.3.
                        ' Setting the box raises its ValueChanged, which sets the slider to the
                        ' same position and calls EngRpmLimLblSet again with the same index.
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = CDec(ValTmp / 10)
                        EngRpmLimLblSet(0)
                    Case "TrckBr_Cnfg_WrnLLim_Rpm"
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = CDec(ValTmp / 10)
                        EngRpmLimLblSet(1)
                    Case "TrckBr_Cnfg_WrnHLim_Rpm"
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = CDec(ValTmp / 10)
                        EngRpmLimLblSet(2)
                    Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = CDec(ValTmp / 10)
                        EngRpmLimLblSet(3)
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' The speed fail delay is also copied one way to NumUpDwn_Cnfg_RpmFail_Tmr, as an unscaled
    ''' whole value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_FlTmr_Rpm.Value = CInt(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            'sets the rpm fail delay to the same value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            'sets the rpm fail delay to the same value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    ''' <summary>
    ''' Overspeed overshoot uses tenths: box 1.5 gives slider 15, and slider 15 gives box 1.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then
            'sets the value of trackbar value based on numeric text updown value
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = CInt(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then
            'sets the value numeric text updown  based on trackbar value
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D
        End If
    End Sub

#End Region

End Class
End Namespace
