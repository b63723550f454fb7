' Keeps each numeric entry box on these configuration pages in step with its paired track bar, in
' both directions. Track bars hold only integers, so settings with tenth or half steps are
' multiplied by 10 or 2 on the way to the bar and divided back on the way to the box. Every
' handler does its work only while the shared flag AllEvntEnb is true, so code that sets controls
' while the flag is false gets no mirroring. Several timers and delays appear as two boxes on
' different parts of the form, and changing either one copies the value into the other, whose own
' handler then moves its own bar. The hysteresis pair also calls RfrshDisplydVal, and the four rpm
' limits go through shared handlers that dispatch on control name and call EngRpmLimLblSet.
Option Explicit On
Imports System.Threading.Thread
Imports System.Xml.XPath
Imports System.Xml.Serialization


Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whole-unit pair: the bar receives CInt of the box value. CInt rounds halves to even, so a
    ''' box showing 12.5 would put the bar on 12 and 13.5 on 14. Assigning TrackBar.Value raises
    ''' ValueChanged but never Scroll, because Scroll comes only from mouse or keyboard input, so
    ''' this write cannot bounce back into the Scroll handler below. The bar's Minimum..Maximum must
    ''' cover every value the box allows, or the assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If
    End Sub
    ''' <summary>
    ''' Writing the box raises its ValueChanged when the value differs. That handler writes the same
    ''' integer back to the bar, which changes nothing and raises no Scroll, so the round trip ends
    ''' after one step.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same whole-unit mirroring as the pair above, for the second GnOvrCur setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub

    ''' <summary>
    ''' Same whole-unit mirroring for the GnOvrCurMul pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenth-step pair: the bar stores the value times 10. For example, a box value of 2.3 puts the
    ''' bar at 23, and a value of 1.25 gives 12.5, which CInt rounds to 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
        End If
    End Sub
    ''' <summary>
    ''' Converts to Decimal before dividing so the result is an exact tenth. For example, bar 23
    ''' gives box 2.3.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair. CDec on the reverse path matches the box's Decimal type.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = CDec(TrckBr_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair for GnRvPwLdDmp, with no linked second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = CDec(TrckBr_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub

    ''' <summary>
    ''' Besides its own bar, this box is mirrored into NumUpDwn_Cnfg_GnRevPow_Tmr. That box's
    ''' ValueChanged moves its own bar and writes this same value back here. An unchanged value
    ''' raises no event, so the chain stops there. Both boxes need ranges that accept each other's
    ''' values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Trace for bar value 30: the first assignment fires this box's ValueChanged, which already
    ''' copies 30 into GnRevPow_Tmr and moves that box's bar. The second assignment then writes an
    ''' equal value and raises nothing. It matters only when the first assignment did not change the
    ''' box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair for GnOvrLdLDmp, with no linked second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = CDec(TrckBr_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub

    ''' <summary>
    ''' Mirrored into NumUpDwn_Cnfg_GnOvrLd_Tmr in the same way as the reverse-power timer. The
    ''' return write from that box's handler is an unchanged value, so it ends the chain.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Writes both boxes from the bar. The second write normally matches the value already copied
    ''' by the first box's ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair for the GnOvrLdWarnLimit setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = CDec(TrckBr_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair for GnLdShLLim. No cross-check against GnLdShHLim is made here, so the two
    ''' limits can be set in any order.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = CDec(TrckBr_Cnfg_GnLdShLLim.Value)

        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair for GnLdShHLim, also independent of the low limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = CDec(TrckBr_Cnfg_GnLdShHLim.Value)

        End If
    End Sub

    ''' <summary>
    ''' Mirrored into NumUpDwn_Cnfg_GnLdAd_Dly, whose handler writes back an equal value and so ends
    ''' the exchange.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Both boxes take the bar's integer value. The second write usually repeats the value copied
    ''' during the first write's ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = CDec(TrckBr_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdDly.Value)
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, the value is replaced with ClmpValue's result for the current
    ''' value with 0.5 and 1. If the result differs, ValueChanged fires, which moves the bar and the
    ''' linked GnLdAdSb_Dly box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' Half-step pair: the bar stores the value times 2. For example, 2.5 gives bar 5, and 0.5
    ''' gives bar 1. The value is also mirrored into NumUpDwn_Cnfg_GnLdAdSb_Dly, whose handler
    ''' writes back an unchanged value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 2 after CDec gives exact halves. For example, bar 7 gives 3.5 in both boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair mirrored into NumUpDwn_Cnfg_MnVltFl. That box's own handling is not in this
    ''' file, so only this direction of copying is shown here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Both boxes take the bar's value directly. The second box is written even if the first write
    ''' raised no event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = CDec(TrckBr_Cnfg_MnVltFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair mirrored into NumUpDwn_Cnfg_FrqFlTmr, one way from this file.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Writes the bar value to both boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = CDec(TrckBr_Cnfg_MnFrqFl_Tmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' Tenth-step pair for CntcTrns_Tmr2. For example, 0.4 becomes bar 4 and back to 0.4.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)

        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10

        End If

    End Sub

    ''' <summary>
    ''' Tenth-step pair for CntcClsPls_Tmr2, with the same ×10 and ÷10 scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)

        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Tenth-step pair for CntcOpnPls_Tmr2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10

        End If

    End Sub

    ''' <summary>
    ''' Tenth-step pair for CntcUVCoil_Tmr2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)

        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10

        End If

    End Sub

    ''' <summary>
    ''' Half-step pair: ×2 to the bar. For example, 1.5 gives bar 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

        End If

    End Sub

    ''' <summary>
    ''' Divides by 2, so bar 3 gives box 1.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2

        End If

    End Sub

    ''' <summary>
    ''' Whole-unit pair that also calls RfrshDisplydVal after moving the bar, so displayed values
    ''' that depend on this setting are recomputed on every change.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = CInt(NumUpDwn_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Updates the box first, then refreshes. The box's own ValueChanged also calls RfrshDisplydVal
    ''' when the value changes, so the refresh can run twice for one scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = CDec(TrckBr_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair mirrored into NumUpDwn_Cnfg_GnVltFlTmr, one way from this file.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the bar value into both boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair mirrored into NumUpDwn_Cnfg_GnFrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the bar value into both boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CDec(TrckBr_Cnfg_GnFrqFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Tenth-step pair for GnCntcTrns_Tmr. For example, 0.2 gives bar 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Bar 2 gives box 0.2.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Tenth-step pair for GnCntcClPls_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Tenth-step pair for GnCntcOpPls_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Tenth-step pair for GnCntcUVCoil_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Half-step pair: ×2 to the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)

        End If
    End Sub

    ''' <summary>
    ''' Multiplying by 0.5D is the same as dividing by 2 in the other half-step handlers. For
    ''' example, bar 5 gives 2.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value) * 0.5D

        End If
    End Sub

    ''' <summary>
    ''' Second side of the reverse-power timer link. It moves its own bar and copies into GnRvPwTmr,
    ''' whose handler writes the same value back and so stops.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = CInt(NumUpDwn_Cnfg_GnRevPow_Tmr.Value)
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the bar value into both linked boxes. The second write normally matches what the
    ''' first one already propagated.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = CDec(TrckBr_Cnfg_GnRevPow_Tmr.Value)
            NumUpDwn_Cnfg_GnRvPwTmr.Value = CDec(TrckBr_Cnfg_GnRevPow_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Second side of the overload timer link with GnOvrLdTmr. The loop ends on the unchanged
    ''' return write.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLd_Tmr.Value)
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Writes the bar value into both linked boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = CDec(TrckBr_Cnfg_GnOvrLd_Tmr.Value)
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = CDec(TrckBr_Cnfg_GnOvrLd_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit pair for GnLnWait_Tmr, with no linked second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLnWait_Tmr.Value = CInt(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLnWait_Tmr.Value = CDec(TrckBr_Cnfg_GnLnWait_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Second side of the load-add delay link with GnLdShAdDly. The return write is an unchanged
    ''' value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAd_Dly.Value)
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the bar value into both linked boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = CDec(TrckBr_Cnfg_GnLdAd_Dly.Value)
            NumUpDwn_Cnfg_GnLdShAdDly.Value = CDec(TrckBr_Cnfg_GnLdAd_Dly.Value)
        End If
    End Sub

    ''' <summary>
    ''' Second side of the half-step sub-delay link. The bar stores ×2, for example 1 gives bar 2,
    ''' and the value is copied into GnLdShAdSbDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = CInt(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    ''' <summary>
    ''' Halves the bar value into both boxes. For example, bar 1 gives 0.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all four rpm limit boxes and picks the target by the sender's Name
    ''' string. A renamed control matches no Case and is silently ignored. The value goes through
    ''' Double, then ×10 into the bar; for example, 150.5 gives 1505. The index passed to
    ''' EngRpmLimLblSet is 0 for ShtDwnLLim, 1 for WrnLLim, 2 for WrnHLim and 3 for ShtDwnHLim.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged
        If AllEvntEnb Then
            Dim T As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim AD As Double = Convert.ToDouble(T.Value)
            Dim S As String = T.Name
            Select Case S
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CInt(AD * 10)
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = CInt(AD * 10)
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = CInt(AD * 10)
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CInt(AD * 10)
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Reverse of the rpm box handler: the bar value divided by 10 goes to the box with the same
    ''' name stem, so bar 1505 gives 150.5. The same index is passed to EngRpmLimLblSet. That call
    ''' then runs a second time from the box's own ValueChanged when the value changed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll
        If AllEvntEnb Then
            Dim T As TrackBar = DirectCast(sender, TrackBar)
            Dim AD As Double = CDbl(T.Value)
            Dim S As String = T.Name
            Select Case S
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = CDec(AD / 10)
                    EngRpmLimLblSet(0)
                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = CDec(AD / 10)
                    EngRpmLimLblSet(1)
                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = CDec(AD / 10)
                    EngRpmLimLblSet(2)
                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = CDec(AD / 10)
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Whole-unit pair mirrored into NumUpDwn_Cnfg_RpmFail_Tmr. Writing that box raises its
    ''' ValueChanged only when the value actually differs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = CInt(NumUpDwn_Cnfg_FlTmr_Rpm.Value)
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub


End Class
End Namespace
