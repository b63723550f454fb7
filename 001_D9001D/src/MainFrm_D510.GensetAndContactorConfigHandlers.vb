' Keeps each numeric up-down on the generator and contactor configuration pages in step with its
' track bar, and for some timers with a second up-down that holds the same value. Every handler
' does nothing unless the shared flag AllEvntEnb is true, so clearing it lets values be set
' without any syncing. Track bars hold only integers, so settings kept in tenths or halves are
' multiplied by 10 or 2 on the bar and divided back on the way out. An up-down change sets the
' bar's Value, which raises no Scroll, while a scroll sets the up-down, whose ValueChanged then
' sets the bar again to the same number, so each round trip stops after one pass. The four
' generator frequency limits are also kept in rising order by pushing neighbours away, and each
' change passes its index to GensFrqLimLblSet.
Option Strict On

Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits Form

    ''' <summary>
    ''' Copies the bar position to both up-downs of this timer. Setting NumUpDwn_Cnfg_GnVltFl_Tmr
    ''' runs its ValueChanged handler further down. That handler moves TrckBr_Cnfg_GnVltFl_Tmr and
    ''' writes the same number back to NumUpDwn_Cnfg_GnVltFlTmr, which raises no new event because
    ''' the value is unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Tenths scaling: 23.4 on the up-down becomes 234 on the bar. If the up-down holds a finer
    ''' value, CInt rounds half to even, so 23.45 gives 234. A product outside the bar's
    ''' Minimum..Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll

        If AllEvntEnb Then
            ' Decimal division keeps the tenth exact, so bar 234 gives 23.4. The assignment raises
            ' the up-down's ValueChanged, which writes 234 back to the bar without another Scroll.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all four frequency limits and keeps them in the order low shutdown &lt;
    ''' low warning &lt; high warning &lt; high shutdown. The limit that changed pushes each
    ''' neighbour that it reached or crossed, using a gap of 0.1 per step of distance.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged

        If AllEvntEnb Then
            ' The cast holds because every control in the Handles list is a NumericUpDown. The
            ' branch is chosen by the control's Name string, so a renamed control would match no
            ' case and would be left unsynced.
            Dim CntrlObj As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' The value is held as Double for the comparisons and the offsets, and goes back
            ' through CDec when it is written to a control.
            Dim Valu As Double = CDbl(CntrlObj.Value)

            With CntrlObj
                Select Case .Name

                    ' Low shutdown is the lowest limit. Example: LWrn 48.0, HWrn 52.0, HShd 53.0,
                    ' and the user sets 48.0. The bar becomes 480, and because 48.0 >= 48.0, LWrn
                    ' becomes 48.1. HWrn and HShd are already above and stay as they are.
                    Case "NumUpDwn_Cnfg_GnLFrqShd"
                        TrckBr_Cnfg_GnLFrqShd.Value = CInt(Valu * 10)
                        If Valu >= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                            ' Writing a neighbour raises that up-down's ValueChanged, which
                            ' re-enters this method with the neighbour as sender. Its bar, its own
                            ' ordering checks and its label call all run before this branch goes
                            ' on to the next check.
                            NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(Valu + 0.1)
                        End If
                        If Valu >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                            NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(Valu + 0.2)
                        End If
                        If Valu >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                            NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(Valu + 0.3)
                        End If
                        ' Index 0 stands for low shutdown; the other branches pass 1 for low
                        ' warning, 2 for high warning and 3 for high shutdown.
                        GensFrqLimLblSet(0)

                    ' Low warning sits second. It pushes both high limits up, by 0.1 and 0.2, and
                    ' pushes low shutdown down by 0.1 when the new value meets or passes it.
                    Case "NumUpDwn_Cnfg_GnLFrqWrn"
                        TrckBr_Cnfg_GnLFrqWrn.Value = CInt(Valu * 10)
                        If Valu >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                            NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(Valu + 0.1)
                        End If
                        If Valu >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                            NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(Valu + 0.2)
                        End If
                        If Valu <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                            NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(Valu - 0.1)
                        End If
                        GensFrqLimLblSet(1)

                    ' High warning sits third. High shutdown goes to 0.1 above it, low warning to
                    ' 0.1 below it and low shutdown to 0.2 below it, each only when crossed or
                    ' equal.
                    Case "NumUpDwn_Cnfg_GnHFrqWrn"
                        TrckBr_Cnfg_GnHFrqWrn.Value = CInt(Valu * 10)
                        If Valu >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                            NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(Valu + 0.1)
                        End If
                        If Valu <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                            NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(Valu - 0.1)
                        End If
                        If Valu <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                            NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(Valu - 0.2)
                        End If
                        GensFrqLimLblSet(2)

                    ' High shutdown is the top limit, so all three others can only be pushed down,
                    ' by 0.1, 0.2 and 0.3 in order of distance.
                    Case "NumUpDwn_Cnfg_GnHFrqShd"
                        TrckBr_Cnfg_GnHFrqShd.Value = CInt(Valu * 10)
                        If Valu <= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                            NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(Valu - 0.1)
                        End If
                        If Valu <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                            NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(Valu - 0.2)
                        End If
                        If Valu <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                            NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(Valu - 0.3)
                        End If
                        GensFrqLimLblSet(3)

                End Select
            End With

        End If

    End Sub

    ''' <summary>
    ''' Divides the bar position by 10 for the matching up-down, e.g. bar 495 gives 49.5. That
    ''' assignment runs the up-down handler above, which applies the ordering pushes and calls
    ''' GensFrqLimLblSet, and this method then calls it once more with the same index.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll

        If AllEvntEnb Then
            Dim CntrlObj As TrackBar = DirectCast(sender, TrackBar)
            Dim Valu As Double = CDbl(CntrlObj.Value)

            With CntrlObj
                Select Case .Name
                    Case "TrckBr_Cnfg_GnLFrqShd"
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(Valu / 10)

                        GensFrqLimLblSet(0)

                    Case "TrckBr_Cnfg_GnLFrqWrn"
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(Valu / 10)

                        GensFrqLimLblSet(1)

                    Case "TrckBr_Cnfg_GnHFrqWrn"
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(Valu / 10)

                        GensFrqLimLblSet(2)

                    Case "TrckBr_Cnfg_GnHFrqShd"
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(Valu / 10)

                        GensFrqLimLblSet(3)

                End Select
            End With

        End If

    End Sub

    ''' <summary>
    ''' Integer pair. The value is also mirrored into NumUpDwn_Cnfg_GnFrqFl_Tmr, whose own handler
    ''' moves its bar and writes back an equal value, so the exchange stops there.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CDec(TrckBr_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_GnFrqFlTmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' Whole-unit settings map 1:1 onto the bar. CInt rounds half to even if the up-down allows
    ''' decimals, e.g. 2.5 gives 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTPrm.Value = CInt(NumUpDwn_Cnfg_GnCTPrm.Value)
        End If

    End Sub

    ''' <summary>
    ''' Bar to up-down copy; the resulting ValueChanged sets the bar to the same integer again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTPrm.Value = CDec(TrckBr_Cnfg_GnCTPrm.Value)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTSec.Value = CInt(NumUpDwn_Cnfg_GnCTSec.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTSec.Value = CDec(TrckBr_Cnfg_GnCTSec.Value)
        End If

    End Sub

    ''' <summary>
    ''' Same 1:1 sync as the CT settings, with no check against the other over-current settings.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = CDec(TrckBr_Cnfg_GnOvrCur1.Value)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = CDec(TrckBr_Cnfg_GnOvrCur2.Value)
        End If

    End Sub

    ''' <summary>
    ''' The multiplier is also synced 1:1, so any fraction on the up-down is rounded away on the bar
    ''' only.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = CDec(TrckBr_Cnfg_GnOvrCurMul.Value)
        End If

    End Sub

    ''' <summary>
    ''' Tenths, as with unbalanced voltage: 12.5 becomes bar 125.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll

        If AllEvntEnb Then
            ' Bar 125 gives 12.5 back through decimal division.
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If

    End Sub

    ''' <summary>
    ''' Reverse power warning is synced 1:1 with its bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = CDec(TrckBr_Cnfg_GnRvPwWrn.Value)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = CDec(TrckBr_Cnfg_GnRvPwLdDmp.Value)
        End If

    End Sub

    ''' <summary>
    ''' The reverse power timer is also mirrored into NumUpDwn_Cnfg_GnRevPow_Tmr, so both up-downs
    ''' show the same seconds value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If

    End Sub

    ''' <summary>
    ''' Both up-downs receive the bar position. The mirror's own handler (not in this file) may echo
    ''' it back, but an equal value raises no further event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = CDec(TrckBr_Cnfg_GnOvrLdLDmp.Value)
        End If

    End Sub

    ''' <summary>
    ''' Overload timer, mirrored into NumUpDwn_Cnfg_GnOvrLd_Tmr in the same way as the reverse power
    ''' timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' Overload warning limit, synced 1:1 with its bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = CDec(TrckBr_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' The low and high load-share limits are each synced only with their own bar. Nothing here
    ''' keeps low below high.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = CDec(TrckBr_Cnfg_GnLdShLLim.Value)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = CDec(TrckBr_Cnfg_GnLdShHLim.Value)
        End If

    End Sub

    ''' <summary>
    ''' The add delay is mirrored into NumUpDwn_Cnfg_GnLdAd_Dly as well as onto its bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = CDec(TrckBr_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdDly.Value)
        End If

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the control. The value goes through ClmpValue with 0.5D and 1 and the
    ''' result is written back. If that changes the value, ValueChanged then updates the bar and the
    ''' mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' Half-step scaling: 1.5 becomes bar 3. A value such as 0.75 gives 1.5, which CInt rounds to
    ''' 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll

        If AllEvntEnb Then
            ' Bar 3 gives 1.5 for both up-downs. The division is done on Decimal, so halves stay
            ' exact.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If

    End Sub

    ''' <summary>
    ''' NumUpDwn_Cnfg_MnVltFl_Tmr and NumUpDwn_Cnfg_MnVltFl hold the same value, and this handler
    ''' copies it across after moving the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = CDec(TrckBr_Cnfg_MnVltFl_Tmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' This timer is mirrored into NumUpDwn_Cnfg_FrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If

    End Sub

    ''' <summary>
    ''' Both up-downs take the bar's integer position directly.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = CDec(TrckBr_Cnfg_MnFrqFl_Tmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' The contactor timers below are kept in tenths: 0.3 becomes bar 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll

        If AllEvntEnb Then
            ' Bar 3 gives 0.3.
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10
        End If

    End Sub

    ''' <summary>
    ''' Tenths, the same as the other contactor timers: 1.2 gives bar 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10
        End If

    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this timer uses half steps: 2.5 becomes bar 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll

        If AllEvntEnb Then
            ' Bar 5 gives 2.5.
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2
        End If

    End Sub

    ''' <summary>
    ''' After the 1:1 sync, RfrshDisplydVal is called whenever hysteresis changes from either
    ''' control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = CInt(NumUpDwn_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' Calls RfrshDisplydVal directly, and also indirectly through the up-down's ValueChanged when
    ''' the value changed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = CDec(TrckBr_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' This is the partner of the pair handled at the top of the file. A change here moves
    ''' TrckBr_Cnfg_GnVltFl_Tmr and copies the value into NumUpDwn_Cnfg_GnVltFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFl_Tmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' This is the partner of NumUpDwn_Cnfg_GnFrqFlTmr. Each handler writes the other, and the
    ''' second write carries an equal value, so no loop forms.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CDec(TrckBr_Cnfg_GnFrqFl_Tmr.Value)
        End If

    End Sub

    ''' <summary>
    ''' The generator contactor timers below use tenths scaling, like the contactor timers above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll

        If AllEvntEnb Then
            ' Bar 15 gives 1.5.
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10
        End If

    End Sub

    ''' <summary>
    ''' Tenths: 0.8 becomes bar 8.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll

        If AllEvntEnb Then
            ' The last handler: bar 8 gives 0.8, and the up-down's ValueChanged writes 8 back to
            ' the bar.
            NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value) / 10
        End If

    End Sub

End Class
End Namespace
