' Keeps paired settings controls on a configuration form in step. Each NumericUpDown has a
' TrackBar that holds the same setting as an integer, scaled by 1, 2 or 10 so that steps of 0.5 or
' 0.1 fit. Every handler does nothing unless the form-wide flag AllEvntEnb is True, so values can
' be loaded into the controls from code without any syncing running. Typing into a NumericUpDown
' sets its trackbar. Scrolling a trackbar sets the NumericUpDown, whose ValueChanged then writes
' the same value back to the trackbar, and the loop ends there. Several timers are also copied
' into a second NumericUpDown, and the four generator frequency limits are kept in rising order by
' pushing neighbouring limits up or down.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "GENERATOR SCREEN"
#Region "Generator Frq Limits NumUpDn"
    ''' <summary>
    ''' Shared by all four frequency limits, which are kept in the order low shutdown &lt; low
    ''' warning &lt; high warning &lt; high shutdown. The trackbar holds Hz × 10. Any limit now on
    ''' the wrong side of the changed one is moved 0.1 Hz per rank away from it. Each such
    ''' assignment raises this handler again for the moved control, so pushes can cascade. The outer
    ''' checks that follow then compare against values that may already have moved. Example: raising
    ''' low shutdown to 48.0 while low warning is 47.5 makes low warning 48.1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged
        If AllEvntEnb = True Then
            Dim b As NumericUpDown = CType(sender, NumericUpDown)
            Dim a As Double = Convert.ToDouble(b.Value)
            ' Dispatch is on the control's Name string, so a renamed control matches no Case and
            ' its change is silently ignored.
            Select Case b.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    ' CInt rounds to the nearest integer rather than truncating, so a Double
                    ' product such as 49.7 × 10 that lands slightly below 497 still gives 497.
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(a * 10)
                    ' Low shutdown must stay below all three other limits. Each one is set 0.1,
                    ' 0.2 or 0.3 Hz above it, by rank, but only when it is not already higher.
                    If a >= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(a + 0.1)
                    End If
                    If a >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(a + 0.2)
                    End If
                    If a >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(a + 0.3)
                    End If
                    ' The index 0–3 tells GensFrqLimLblSet which limit changed, in the same
                    ' low-to-high order as the cases here.
                    GensFrqLimLblSet(0)
                ' Low warning ranks second, so the two high limits are pushed up and low shutdown
                ' is pushed down.
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(a * 10)
                    If a >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(a + 0.1)
                    End If
                    If a >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(a + 0.2)
                    End If
                    ' Example: low warning lowered to 47.0 while low shutdown is 47.2 gives low
                    ' shutdown 46.9. That assignment re-enters this handler for low shutdown,
                    ' which finds everything above it already higher.
                    If a <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(a - 0.1)
                    End If
                    GensFrqLimLblSet(1)
                ' Mirror image of the low warning case: high shutdown is pushed 0.1 above, and the
                ' two low limits are pushed 0.1 and 0.2 below.
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(a * 10)
                    If a >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(a + 0.1)
                    End If
                    If a <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(a - 0.1)
                    End If
                    If a <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(a - 0.2)
                    End If
                    GensFrqLimLblSet(2)
                ' High shutdown is the top limit, so only downward pushes apply: 0.1, 0.2 and 0.3
                ' below for high warning, low warning and low shutdown.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(a * 10)
                    If a <= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(a - 0.1)
                    End If
                    If a <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(a - 0.2)
                    End If
                    If a <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(a - 0.3)
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
#End Region

#Region "Generator Frq Limits TrckBr"
    ''' <summary>
    ''' Scrolling a frequency trackbar only sets its NumericUpDown to the value ÷ 10 (512 gives
    ''' 51.2). Ordering against the other limits is enforced by the ValueChanged handler that this
    ''' assignment raises. GensFrqLimLblSet therefore runs once there and once again here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        If AllEvntEnb = True Then
            Dim b As TrackBar = CType(sender, TrackBar)
            Dim a As Double = b.Value
            Select Case b.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(a / 10)
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(a / 10)
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(a / 10)
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(a / 10)
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
#End Region

#Region "Generator Frq Flctn Timer NumUpDwn"
    ''' <summary>
    ''' The generator frequency fluctuation timer lives in three controls: this box, its 1:1
    ''' trackbar and NumUpDwn_Cnfg_GnFrqFl_Tmr in the contactor section further down.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            ' Writing NumUpDwn_Cnfg_GnFrqFl_Tmr raises that control's handler below, which copies
            ' the value straight back here. NumericUpDown raises ValueChanged only when its value
            ' actually changes, so the round trip stops after one pass.
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
#End Region

#Region "Generator Frq Flctn Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb = True Then
            ' The integer trackbar value widens to Decimal implicitly. Both NumericUpDown ranges
            ' must cover the trackbar's whole range, because assigning a value outside
            ' Minimum–Maximum throws.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
#End Region

#Region "Generator CT Primary Scale NumUpDown"
    ''' <summary>
    ''' A 1:1 pair. Convert.ToInt32 rounds a Decimal half to even, so any fractional value this box
    ''' might hold reaches the trackbar rounded (2.5 gives 2).
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCTPrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTPrm.Value)
        End If
    End Sub
#End Region

#Region "Generator CT Primary Scale TrckBr"
    ''' <summary>
    ''' TrackBar.Scroll fires only on user movement, not when Value is set from code, so the
    ''' assignment above never re-enters this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub
#End Region

#Region "Generator CT Seconadry Scale NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCTSec.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTSec.Value)
        End If
    End Sub
#End Region

#Region "Generator CT Seconadry Scale TrckBr"
    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub
#End Region

#Region "Generator Over Current1 Threshold NumUpDwn"
    ''' <summary>
    ''' The same 1:1 mirroring as the CT scale pairs. The trackbar's Minimum–Maximum must match this
    ''' control's, since TrackBar.Value throws outside its range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If
    End Sub
#End Region

#Region "Generator Over Current1 Threshold TrckBr"
    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub
#End Region

#Region "Generator Over Current2 Threshold NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If
    End Sub
#End Region

#Region "Generator Over Current2 Threshold TrckBr"
    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub
#End Region

#Region "Generator Over Current Multi Thershold NumUpDwn"
    ''' <summary>
    ''' Same 1:1 pattern: the whole-number value goes straight onto the trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCurMul.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub
#End Region

#Region "Generator Over Current Multi Thershold TrckBr"
    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub
#End Region

#Region "Generator Unbalance Current NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb = True Then
            ' Unbalance current has 0.1 resolution, so the trackbar counts tenths: 12.3 becomes
            ' 123.
            TrckBr_Cnfg_GnUnBlCur.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
        End If
    End Sub
#End Region

#Region "Generator Unbalance Current TrckBr"
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb = True Then
            ' CDec before dividing keeps the division in Decimal, so 123 comes back as exactly
            ' 12.3 rather than a Double approximation.
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub
#End Region

#Region "Generator Reverse Power Warn NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwWrn.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub
#End Region

#Region "Generator Reverse Power Warn TrckBr"
    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
        End If
    End Sub
#End Region

#Region "Generator Reverse Power Load Dump NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub
#End Region

#Region "Generator Reverse Power Load Dump TrckBr"
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub
#End Region

#Region "Generator Reverse Power Timer NumUpDwn"
    ''' <summary>
    ''' The reverse power timer is synced 1:1 with its trackbar and copied into
    ''' NumUpDwn_Cnfg_GnRevPow_Tmr, so both boxes hold one value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
#End Region

#Region "Generator Reverse Power Timer TrckBr"
    ''' <summary>
    ''' Both boxes are written from the trackbar. The first write's ValueChanged already copies the
    ''' value to the second, so the second write changes nothing and raises nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
#End Region

#Region "Generator Over Load Load Dump NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub
#End Region

#Region "Generator Over Load Load Dump TrckBr"
    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub
#End Region

#Region "Generator Over Load Timer NumUpDwn"
    ''' <summary>
    ''' The overload timer follows the same three-control pattern, with NumUpDwn_Cnfg_GnOvrLd_Tmr as
    ''' the copy.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
#End Region

#Region "Generator Over Load Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
#End Region

#Region "Generator Over Load Warn Limit NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub
#End Region

#Region "Generator Over Load Warn Limit TrckBr"
    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub
#End Region

#Region "Generator Earth Current Ratio NumUpDwn"
    ''' <summary>
    ''' This method has no Handles clause, so it runs only if attached elsewhere with AddHandler.
    ''' The earth current ratio and alarm limit handlers below are the same.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnEarthCurRatio_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnEarthCurRatio.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
        End If
    End Sub
#End Region

#Region "Generator Earth Current Ratio TrckBr"
    Private Sub TrckBr_Cnfg_GnEarthCurRatio_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnEarthCurRatio.Value = TrckBr_Cnfg_GnEarthCurRatio.Value
        End If
    End Sub
#End Region

#Region "Generator Earth Current Limit NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnEarthCurAlmLmt_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnEarthCurAlmLmt.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
        End If
    End Sub
#End Region

#Region "Generator Earth Current Limit TrckBr"
    Private Sub TrckBr_Cnfg_GnEarthCurAlmLmt_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value = TrckBr_Cnfg_GnEarthCurAlmLmt.Value
        End If
    End Sub
#End Region

#Region "Generator Earth Current Fault Delay NumUpDwn"
    ''' <summary>
    ''' The earth current fault delay is wired with Handles and synced 1:1 like the other
    ''' whole-number pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnEarthCurFltDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurFltDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnEarthCurFltDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)
        End If
    End Sub
#End Region

#Region "Generator Earth Current Fault Delay TrckBr"
    Private Sub TrckBr_Cnfg_GnEarthCurFltDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnEarthCurFltDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnEarthCurFltDly.Value = TrckBr_Cnfg_GnEarthCurFltDly.Value
        End If
    End Sub
#End Region

#Region "Generator Load Shedding Low Limit NumUpDwn"
    ''' <summary>
    ''' The low and high load shedding limits are synced independently. Unlike the frequency limits,
    ''' nothing here keeps the low limit below the high one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShLLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub
#End Region

#Region "Generator Load Shedding Low Limit TrckBr"
    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub
#End Region

#Region "Generator Load Shedding High Limit NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShHLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub
#End Region

#Region "Generator Load Shedding High Limit TrckBr"
    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub
#End Region

#Region "Generator Load Shedding Add Delay NumUpDwn"
    ''' <summary>
    ''' The load add delay is synced 1:1 and copied into NumUpDwn_Cnfg_GnLdAd_Dly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShAdDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
#End Region

#Region "Generator Load Shedding Add Delay TrckBr"
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
#End Region

#Region "Generator Load Shedding Sub Delay NumUpDwn"
    ''' <summary>
    ''' When focus leaves the box, its value is replaced by ClmpValue's result for the current value
    ''' with 0.5 and 1. If that result differs, ValueChanged below runs and updates the trackbar and
    ''' the copy.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb = True Then
            ' The trackbar counts halves, so 2.5 becomes 5. A value between steps such as 2.25
            ' gives 4.5, which Convert.ToInt32 rounds half to even, to 4.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub
#End Region

#Region "Generator Load Shedding Sub Delay TrckBr"
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb = True Then
            ' Decimal division turns 7 steps into exactly 3.5. The box above already copies its
            ' value into NumUpDwn_Cnfg_GnLdAdSb_Dly when it changes, so this second write normally
            ' finds the same value.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub
#End Region
#End Region

#Region "CONTACTOR SCREEN"
#Region "Mains Voltage Flctn Timer NumUpDwn"
    ''' <summary>
    ''' The mains voltage fluctuation timer is synced 1:1 with its trackbar and copied into
    ''' NumUpDwn_Cnfg_MnVltFl.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
#End Region
#Region "Mains Voltage Flctn Timer TrckBr"
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
#End Region
#Region "Mains Freq Flctn Timer NumUpDwn"
    ''' <summary>
    ''' The mains frequency fluctuation timer is synced 1:1 and copied into NumUpDwn_Cnfg_FrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
#End Region
#Region "Mains Freq Flctn Timer TrckBr"
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
#End Region
#Region "Contactor Transition Timer NumUpDwn"
    ''' <summary>
    ''' Contactor timers in this section count tenths on the trackbar: 1.5 s becomes 15, and 15
    ''' comes back as 1.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
        End If
    End Sub
#End Region
#Region "Contactor Transition Timer TrckBr"
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
        End If
    End Sub
#End Region
#Region "Contactor Close Pulse Timer NumUpDwn"
    ''' <summary>
    ''' Same tenths scaling as the transition timer: 0.3 becomes 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
        End If
    End Sub
#End Region
#Region "Contactor Close Pulse Timer TrckBr"
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10
        End If
    End Sub
#End Region
#Region "Contactor Open Pulse Timer NumUpDwn"
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
        End If
    End Sub
#End Region
#Region "Contactor Open Pulse Timer TrckBr"
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10
        End If
    End Sub
#End Region
#Region "Contactor Under Voltage Coil Timer NumUpDwn"
    ''' <summary>
    ''' Same tenths scaling. The trackbar's Maximum must be ten times this box's Maximum, or the
    ''' assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
        End If
    End Sub
#End Region
#Region "Contactor Under Voltage Coil Timer TrckBr"
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10
        End If
    End Sub
#End Region
#Region "Contactor Open Close Fail Timer NumUpDwn"
    ''' <summary>
    ''' The open/close fail timer uses half steps instead of tenths: 3.5 is stored on the trackbar
    ''' as 7, and 7 comes back as 3.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
        End If
    End Sub
#End Region
#Region "Contactor Open Close Fail Timer TrckBr"
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2
        End If
    End Sub
#End Region

#Region "Generator Voltage Hys NumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltHys.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltHys.Value)
            ' RfrshDisplydVal runs after the trackbar has the new hysteresis value. A scroll runs
            ' it twice: once from the ValueChanged raised by the assignment in the Scroll handler,
            ' and once there.
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "Generator Voltage Hys TrckBr"
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "Generator Voltage Flctn Timer NumUpDwn"
    ''' <summary>
    ''' Copied 1:1 into NumUpDwn_Cnfg_GnVltFlTmr as well as onto its trackbar. Both controls must
    ''' accept the same range, or the copy throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
#End Region

#Region "Generator Voltage Flctn Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
#End Region

#Region "Generator Freq Flctn Timer NumUpDwn"
    ''' <summary>
    ''' Counterpart of NumUpDwn_Cnfg_GnFrqFlTmr above. Writing that control runs its handler, which
    ''' writes this one back with the same value and so raises nothing further.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
#End Region

#Region "Generator Freq Flctn Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
#End Region

#Region "Generator Contactor Transition Timer NumUpDwn"
    ''' <summary>
    ''' Generator contactor timers use the same tenths scaling as the contactor timers above: 0.8
    ''' becomes 8.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
        End If
    End Sub
#End Region

#Region "Generator Contactor Transition Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
        End If
    End Sub
#End Region

#Region "Generator Contactor Close Pulse TimerNumUpDwn"
    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
        End If
    End Sub
#End Region

#Region "Generator Contactor Close Pulse Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10
        End If
    End Sub
#End Region

#Region "Generator Contactor Open Pulse Timer NumUpDwn"
    ''' <summary>
    ''' Tenths scaling again. CDec keeps 25 ÷ 10 an exact 2.5 when scrolled back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
        End If
    End Sub
#End Region

#Region "Generator Contactor Open Pulse Timer TrckBr"
    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10
        End If
    End Sub
#End Region
#End Region


End Class
End Namespace
