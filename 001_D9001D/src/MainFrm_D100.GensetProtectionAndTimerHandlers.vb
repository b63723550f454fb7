' Keeps each configuration NumericUpDown and its TrackBar showing the same setting: editing the
' box moves the bar, and scrolling the bar rewrites the box. Some pairs scale the value, with the
' bar holding tenths (×10) or halves (×2) of the box value, because TrackBar.Value is an Integer.
' Several settings have two up-downs, each with its own bar, and their handlers write into each
' other; NumericUpDown raises ValueChanged only when the value really changes, so each round trip
' stops after one pass. Every handler does nothing while AllEvntEnb is False, so code that loads
' values in bulk must set both halves of each pair itself. The frequency-limit bars also call
' GensFrqLimLblSet, and the hysteresis pair calls RfrshDisplydVal.
Imports System.Management
Imports System.Xml.Serialization
Imports System.Media
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four frequency-limit bars share this handler, and it picks the matching up-down by the
    ''' sender's Name. Renaming one of these controls in the designer makes it fall through the
    ''' Select without updating anything.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        If AllEvntEnb = True Then
            Dim TmpTrckBr As TrackBar = sender
            ' The bar holds the limit in tenths. Copying it into a Double makes the division a
            ' floating one, so position 475 becomes 47.5 in the box instead of being truncated.
            ' The box's range must cover the bar's range divided by 10, or the assignment throws
            ' ArgumentOutOfRangeException.
            Dim LocVal As Double = TmpTrckBr.Value
            Select Case TmpTrckBr.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = LocVal / 10
                    ' The GensFrqLimLblSet index runs from low shutdown (0) through low warning
                    ' (1) and high warning (2) to high shutdown (3). This order differs from the
                    ' Handles clause, so keep the mapping by name if controls change.
                    Call GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = LocVal / 10
                    Call GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = LocVal / 10
                    Call GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = LocVal / 10
                    Call GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writing the second box raises NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged, which sets that box's
    ''' own bar and writes the same value back here. No event fires for an unchanged value, so the
    ''' exchange ends, and all four controls hold one number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            ' Assigning the Decimal to the Integer TrackBar.Value rounds it, so this pair needs
            ' whole-number ranges that match. A value outside the bar's Minimum..Maximum throws
            ' before the twin box is written, leaving the twin at its old value.
            TrckBr_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' TrackBar.Scroll fires on user movement only, not when code sets Value. The bar assignments
    ''' in the ValueChanged handlers therefore never re-enter a Scroll handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb = True Then
            ' Setting this box already cascades through its ValueChanged handler to the twin. The
            ' next line then writes the same value again, so the twin ends equal either way.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair: box and bar hold the same unscaled number, so their Minimum and Maximum
    ''' must be identical. A fractional box value would be rounded on its way into the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCTPrm.Value = NumUpDwn_Cnfg_GnCTPrm.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCTSec.Value = NumUpDwn_Cnfg_GnCTSec.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnOvrCur1.Value = NumUpDwn_Cnfg_GnOvrCur1.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnOvrCur2.Value = NumUpDwn_Cnfg_GnOvrCur2.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnOvrCurMul.Value = NumUpDwn_Cnfg_GnOvrCurMul.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        ' The bar works in tenths of the box value: 2.5 puts it at 25, and position 25 reads back
        ' as 2.5. Finer fractions are rounded half-to-even when they become an Integer, so 2.55
        ' gives 25.5 and then 26.
        If AllEvntEnb = True Then TrckBr_Cnfg_GnUnBlCur.Value = NumUpDwn_Cnfg_GnUnBlCur.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        ' The / operator on an Integer yields a Double, so odd positions keep their fraction:
        ' position 37 becomes 3.7, not 3.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnUnBlCur.Value = TrckBr_Cnfg_GnUnBlCur.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnRvPwWrn.Value = NumUpDwn_Cnfg_GnRvPwWrn.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnRvPwLdDmp.Value = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
    End Sub

    ''' <summary>
    ''' This timer has a second box, NumUpDwn_Cnfg_GnRevPow_Tmr, whose handler writes back into this
    ''' one. Editing either box therefore leaves both boxes and both bars at one value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnOvrLdLDmp.Value = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
    End Sub

    ''' <summary>
    ''' Linked both ways with NumUpDwn_Cnfg_GnOvrLd_Tmr. The same one-pass exchange as the frequency
    ''' fail timer keeps the two boxes and two bars equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnOvrLdWarnLimit.Value = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnLdShLLim.Value = NumUpDwn_Cnfg_GnLdShLLim.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnLdShHLim.Value = NumUpDwn_Cnfg_GnLdShHLim.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
    End Sub

    ''' <summary>
    ''' Linked both ways with NumUpDwn_Cnfg_GnLdAd_Dly. The bar is set first, so a value it cannot
    ''' hold throws before the twin box is touched.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box, so a typed value is replaced by ClmpValue's result for that
    ''' value with 0.5 and 1. The assignment raises ValueChanged below only if the result differs
    ''' from what was typed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb = True Then
            ' The bar counts halves: 2.5 in the box gives position 5. A value such as 2.25 gives
            ' 4.5, which the Integer conversion rounds to the even 4, so the bar can sit half a
            ' step from the box.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2
            ' The twin NumUpDwn_Cnfg_GnLdAdSb_Dly uses the same ×2 scale in its own handler. A
            ' value written here therefore lands on the same bar position there.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb = True Then
            ' Integer / 2 yields a Double, so position 7 becomes 3.5 rather than 3. Both boxes
            ' need a range covering half of the bar's range.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2
        End If
    End Sub

    ''' <summary>
    ''' Writes go to the bar first and then to NumUpDwn_Cnfg_MnVltFl. If the bar's range is narrower
    ''' than the box's, the exception leaves that second box at its old value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Same order as above: the bar first, then NumUpDwn_Cnfg_FrqFlTmr. An out-of-range value
    ''' throws at the bar and skips the second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The ...Tmr2 pairs below use the tenths scale: 0.3 in the box sets position 3. Scroll divides
    ''' by 10, so position 7 reads back as 0.7.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_CntcTrns_Tmr2.Value = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10
    End Sub

    ''' <summary>
    ''' This pair uses halves instead of tenths: 1.5 in the box sets position 3, and Scroll returns
    ''' position 3 as 1.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2
    End Sub

    ''' <summary>
    ''' RfrshDisplydVal is called after both controls already agree, so anything it reads sees the
    ''' new hysteresis in either control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            Call RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb = True Then
            ' Setting the box raises its ValueChanged, which itself calls RfrshDisplydVal. A
            ' scroll that changes the value therefore refreshes twice, once from each handler.
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            Call RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Also writes NumUpDwn_Cnfg_GnVltFlTmr, so a second box carries the same timer. As elsewhere,
    ''' the bar is written first.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The reverse direction of the frequency fail timer link.
    ''' NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged writes into this box and this handler writes back; the
    ''' exchange ends because the second write does not change the value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenths scale: 1.2 in the box sets position 12. Values with more than one decimal place are
    ''' rounded half-to-even into the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10
    End Sub

    ''' <summary>
    ''' Halves scale again. Scroll multiplies by the Double 0.5, which gives the same result as
    ''' dividing by 2: position 5 becomes 2.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5
    End Sub

    ''' <summary>
    ''' Reverse direction of the link with NumUpDwn_Cnfg_GnRvPwTmr. Editing here updates that box,
    ''' which updates its own bar and stops when it writes back an unchanged value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the link with NumUpDwn_Cnfg_GnOvrLdTmr. The four controls end at one
    ''' value after a single exchange.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pair with no second box, so only this box and its bar need matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
    End Sub

    ''' <summary>
    ''' Reverse direction of the link with NumUpDwn_Cnfg_GnLdShAdDly. A value too large for this bar
    ''' throws before that box is updated.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Reverse direction of the link with NumUpDwn_Cnfg_GnLdShAdSbDly, using the same ×2 scale. The
    ''' value written there passes through ClmpValue only when that box loses focus, not on this
    ''' programmatic write.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Both boxes receive position / 2 as a Double, so position 3 gives 1.5 in each and the two
    ''' halves of the link stay equal.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2
        End If
    End Sub

End Class
End Namespace
