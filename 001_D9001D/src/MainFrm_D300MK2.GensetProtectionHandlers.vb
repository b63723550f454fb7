' Keeps each configuration setting's numeric box and slider showing the same value, and keeps some
' settings in step with a second box on the form that holds the same value. Every handler first
' checks the shared flag MBVariable.AllEvntEnb; while it is False, no handler changes any control,
' so code can load values without the partner controls following. A box's ValueChanged copies its
' value, times a scale of 1, 2 or 10, into its slider, and the slider's Scroll copies the value
' back divided by that scale. A slider's Value set from code raises ValueChanged but not Scroll. A
' NumericUpDown raises ValueChanged only when the value really changes, so chains between boxes
' stop after one round.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

#Region "Configuration Form Control's Event Handler"

    ''' <summary>
    ''' Scale 1: the box value goes into the slider as an Integer. CInt rounds halves to even, so
    ''' 2.5 becomes 2 and 3.5 becomes 4. If the rounded value lies outside the slider's
    ''' Minimum..Maximum, the TrackBar setter throws, so the two ranges have to agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCTPrm.Value = CInt(NumUpDwn_Cnfg_GnCTPrm.Value)
    End Sub

    ''' <summary>
    ''' Raised only by the user dragging the slider. Writing the box raises the box's ValueChanged,
    ''' which writes the same number back into the slider; that write changes nothing, so the round
    ''' trip ends there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCTSec.Value = CInt(NumUpDwn_Cnfg_GnCTSec.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
    End Sub

    ''' <summary>
    ''' Same scale-1 pairing as the others; any fraction in the box is rounded by CInt before it
    ''' reaches the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
    End Sub

    ''' <summary>
    ''' Scale 10: the slider holds tenths, so a box value of 1.5 puts 15 on the slider. A box step
    ''' finer than 0.1 would be rounded here, for example 1.25 becomes 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
    End Sub

    ''' <summary>
    ''' Decimal division turns slider 15 back into exactly 1.5. This assignment raises the box's
    ''' ValueChanged, which sets the slider to CInt(1.5 * 10) = 15, the value it already holds.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
    End Sub

    ''' <summary>
    ''' Besides its own slider, this box drives NumUpDwn_Cnfg_GnRevPow_Tmr. That box's handler
    ''' writes the same value back here; because the value is unchanged, no further event fires and
    ''' the mirror loop stops.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Trace for a drag to 30. The first line sets this box to 30, and its handler copies 30 to
    ''' NumUpDwn_Cnfg_GnRevPow_Tmr, whose handler moves its own slider. The second line then writes
    ''' 30 again, which raises nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
    End Sub

    ''' <summary>
    ''' Mirrors NumUpDwn_Cnfg_GnOvrLd_Tmr the same way as the reverse-power timer pair. Each side's
    ''' handler writes the other, and the chain stops at the first unchanged value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
    End Sub

    ''' <summary>
    ''' Unlike the handlers above, the methods from here to the unbalanced-current timer have no
    ''' Handles clause. They run only for events attached to them with AddHandler, and they keep the
    ''' same scale-1 pairing with the AllEvntEnb guard.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdCapacitiveLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value = TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdInductiveLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrLdInductiveLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdInductiveLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value = TrckBr_Cnfg_GnOvrLdInductiveLimit.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdReactiveTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOvrLdReactiveTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdReactiveTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value = TrckBr_Cnfg_GnOvrLdReactiveTmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOverCurTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnOverCurTmr.Value = CInt(NumUpDwn_Cnfg_GnOverCurTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnOverCurTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnOverCurTmr.Value = TrckBr_Cnfg_GnOverCurTmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnbCurTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnUnbCurTmr.Value = CInt(NumUpDwn_Cnfg_GnUnbCurTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnUnbCurTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnUnbCurTmr.Value = TrckBr_Cnfg_GnUnbCurTmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
    End Sub

    ''' <summary>
    ''' The load add delay has two box and slider pairs. This box also drives
    ''' NumUpDwn_Cnfg_GnLdAd_Dly, whose handler writes back here, and the round trip ends once both
    ''' hold the same value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' On leaving the box, its value is passed with the literals 0.5D and 1 to ClmpValue and the
    ''' result is stored back. That store goes through the ValueChanged handler below only if the
    ''' result differs from what is shown.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
    End Sub

    ''' <summary>
    ''' Scale 2: the slider counts half steps, so 0.5 goes in as 1 and 1.0 as 2. A value such as
    ''' 0.75 becomes 1.5, which CInt rounds to 2. The mirror box NumUpDwn_Cnfg_GnLdAdSb_Dly gets the
    ''' unscaled value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Both boxes get slider/2 in Decimal, so slider position 1 gives 0.5 and position 3 gives 1.5.
    ''' The first assignment already reaches the mirror box through the ValueChanged chain, so the
    ''' second one usually finds the value in place.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' The mains voltage fail timer also writes NumUpDwn_Cnfg_MnVltFl. That box's own handler is
    ''' not part of this group, so the link runs one way from here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same one-way copy as the voltage timer, this time into NumUpDwn_Cnfg_FrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scale 10 for the second set of contactor timers: 0.3 puts 3 on the slider. The contactor
    ''' close pulse, open pulse and UV coil timers below follow the same tenths mapping.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_CntcTrns_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
    End Sub

    ''' <summary>
    ''' Slider 3 becomes 3 / 10 = 0.3 in Decimal, and the box's handler then writes CInt(0.3 * 10) =
    ''' 3 back to the slider unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_CntcClsPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10
    End Sub

    ''' <summary>
    ''' The open/close fail timer uses scale 2 instead of 10, so the slider moves in half-unit
    ''' steps: 2.5 in the box puts 5 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
    End Sub

    ''' <summary>
    ''' Slider 5 becomes 2.5. Dividing by 2 keeps this pair consistent with the multiply by 2 in the
    ''' box handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2
    End Sub

    ''' <summary>
    ''' After the slider is updated, RfrshDisplydVal is called, so it runs with box and slider
    ''' already holding the same hysteresis value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = CInt(NumUpDwn_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Setting the box here also raises its ValueChanged, which calls RfrshDisplydVal. This line
    ''' then calls it a second time, so one drag runs it twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The generator voltage fail timer copies its value into NumUpDwn_Cnfg_GnVltFlTmr. Only this
    ''' direction of that link appears in this group.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the generator frequency fail timer, copying into NumUpDwn_Cnfg_GnFrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Scale 10 for the generator contactor timers: the slider holds tenths, with the same rounding
    ''' as the second contactor set.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCntcTrns_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCntcClPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value) / 10
    End Sub

    ''' <summary>
    ''' Scale 2: a value of 1.5 puts 3 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
    End Sub

    ''' <summary>
    ''' Multiplying by 0.5D gives the same Decimal result as dividing by 2: slider 3 gives 1.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value) * 0.5D
    End Sub

    ''' <summary>
    ''' This is the other half of the reverse-power mirror. Whichever of the two boxes the user
    ''' edits, both boxes and both sliders end up on the same number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = CInt(NumUpDwn_Cnfg_GnRevPow_Tmr.Value)
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is the other half of the overload timer mirror started at NumUpDwn_Cnfg_GnOvrLdTmr,
    ''' with the same stop-on-unchanged behaviour.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLd_Tmr.Value)
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain scale-1 pair with no mirror box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_GnLnWait_Tmr.Value = CInt(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
    End Sub

    ''' <summary>
    ''' This is the other half of the load add delay mirror. Changing this box also updates
    ''' NumUpDwn_Cnfg_GnLdShAdDly and, through that box's handler, its slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAd_Dly.Value)
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' This is the other half of the half-step sub-delay mirror, using the same scale of 2 as
    ''' NumUpDwn_Cnfg_GnLdShAdSbDly. The value written back there passes through that box's handler,
    ''' which sets its slider to the doubled value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)
            ' Writing the mirror box raises its ValueChanged, which writes the same value back
            ' here. That write changes nothing, so the exchange ends after one pass.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

#End Region

End Class
End Namespace
