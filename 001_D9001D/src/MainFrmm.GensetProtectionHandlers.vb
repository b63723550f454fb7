' Keeps each generator and contactor protection setting's NumericUpDown and its TrackBar showing
' the same value, whichever one the user moves. Some bars count in tenths or halves, so values are
' scaled by 10 or 2 on the way in and divided on the way out. Several timer boxes also copy their
' value into a second NumericUpDown. The four generator frequency limits are kept in ascending
' order: low shutdown, low warning, high warning, high shutdown. Every handler does nothing while
' AllEvntEnb is False, so code that loads stored settings can fill the controls without these
' cross-updates firing.
Option Strict On
Imports System.Drawing.Printing
Imports System.Data.OleDb                                                   'for importing Dat From Access
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

#Region "Handlers"
    ''' <summary>
    ''' Runs when any of the four frequency limit boxes changes. It mirrors the new value onto the
    ''' matching bar and pushes any neighbouring limit that would break the ascending order. Setting
    ''' another box's Value raises that box's ValueChanged and runs this handler again for it, so
    ''' one push can ripple through the set. Example, starting from 47.5 / 48.0 / 51.0 / 52.0 with
    ''' low shutdown typed as 48.0: low warning becomes 48.1, its own pass moves its bar to 481 and
    ''' changes nothing else, then labels are refreshed for index 1 and then index 0.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged,
                NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged,
                NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged,
                NumUpDwn_Cnfg_GnHFrqShd.ValueChanged
        If AllEvntEnb Then
            ' The cast holds because the Handles list only attaches NumericUpDown controls.
            Dim M As NumericUpDown = CType(sender, NumericUpDown)
            ' The value becomes a Double so the 0.1 to 0.3 offsets below can be added before it is
            ' converted back with CDec.
            Dim DblVal As Double = Convert.ToDouble(M.Value)

            ' Dispatch is by the control's Name string, and there is no Case Else. A control
            ' renamed in the designer would match no Case and its change would pass without any
            ' syncing or ordering.
            Select Case M.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    ' The frequency bars hold tenths, so 48.0 becomes 480. The bar's Minimum and
                    ' Maximum must cover ten times the box's range, or setting Value throws
                    ' ArgumentOutOfRangeException.
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(DblVal * 10)
                    ' The test uses >=, so an equal value also pushes. Each higher limit is placed
                    ' one extra 0.1 step further up (+0.1, +0.2, +0.3), so the pushed limits stay
                    ' strictly ascending among themselves.
                    If DblVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(DblVal + 0.1)
                    End If
                    If DblVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(DblVal + 0.2)
                    End If
                    If DblVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(DblVal + 0.3)
                    End If
                    ' The index passed to GensFrqLimLblSet is the position of the changed limit: 0
                    ' is low shutdown, and so on up to 3 for high shutdown.
                    GensFrqLimLblSet(0)

                ' Low warning sits in the middle-low position. It pushes both high limits up and
                ' the low shutdown down.
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(DblVal * 10)
                    If DblVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(DblVal + 0.1)
                    End If
                    If DblVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(DblVal + 0.2)
                    End If
                    ' Pushing downward uses <=, which mirrors the >= checks upward, so equal
                    ' values are separated in either direction.
                    If DblVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        ' This target box's Minimum must allow DblVal - 0.1. Otherwise the
                        ' assignment throws instead of pushing.
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(DblVal - 0.1)
                    End If
                    GensFrqLimLblSet(1)

                ' High warning pushes high shutdown up by 0.1, and the two lower limits down by
                ' 0.1 and 0.2.
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(DblVal * 10)
                    If DblVal >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(DblVal + 0.1)
                    End If
                    If DblVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(DblVal - 0.1)
                    End If
                    If DblVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(DblVal - 0.2)
                    End If
                    GensFrqLimLblSet(2)

                ' High shutdown is the top limit, so it only pushes downward, with steps of 0.1,
                ' 0.2 and 0.3 for the three lower limits.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(DblVal * 10)
                    If DblVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(DblVal - 0.1)
                    End If
                    If DblVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(DblVal - 0.2)
                    End If
                    If DblVal <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(DblVal - 0.3)
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Handles dragging any of the four frequency bars. No ordering checks are made here. Setting
    ''' the box's Value raises its ValueChanged, which runs the ordering logic above, so the order
    ''' is still enforced.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLFrqShd.Scroll,
                TrckBr_Cnfg_GnLFrqWrn.Scroll,
                TrckBr_Cnfg_GnHFrqWrn.Scroll,
                TrckBr_Cnfg_GnHFrqShd.Scroll
        ' A TrackBar raises Scroll only for mouse or keyboard movement, not when code sets its
        ' Value. That is why the box handlers can write to the bars without looping back here.
        If AllEvntEnb Then
            Dim M As TrackBar = CType(sender, TrackBar)
            Dim DblVal As Double = M.Value

            Select Case M.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    ' Divides the tenths back out, so 480 becomes 48.0. GensFrqLimLblSet is then
                    ' called once from the box's ValueChanged and once more here for the same
                    ' index.
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(DblVal / 10)
                    GensFrqLimLblSet(0)

                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(DblVal / 10)
                    GensFrqLimLblSet(1)

                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(DblVal / 10)
                    GensFrqLimLblSet(2)

                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(DblVal / 10)
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the generator frequency-fail timer onto its bar in whole units and copies it into
    ''' NumUpDwn_Cnfg_GnFrqFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb Then
            ' CInt rounds to the nearest integer, with ties to even, so a fractional box value
            ' such as 2.5 lands on bar position 2.
            TrckBr_Cnfg_GnFrqFlTmr.Value = CInt((NumUpDwn_Cnfg_GnFrqFlTmr.Value))
            ' This copy raises that box's ValueChanged, which copies the same value back here.
            ' Because the value no longer differs, no further ValueChanged is raised, and that
            ' stops the round trip.
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb Then
            ' Setting the box raises its ValueChanged, which already copies to the second box. The
            ' next line then writes the same value again.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CDec(TrckBr_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_GnFrqFlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The CT primary and secondary pairs below use a 1:1 mapping in whole units. Each direction is
    ''' just a type conversion.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb Then
            ' The bar's range must match the box's range, or this assignment throws
            ' ArgumentOutOfRangeException.
            TrckBr_Cnfg_GnCTPrm.Value = CInt(NumUpDwn_Cnfg_GnCTPrm.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTPrm.Value = CDec(TrckBr_Cnfg_GnCTPrm.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTSec.Value = CInt(NumUpDwn_Cnfg_GnCTSec.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTSec.Value = CDec(TrckBr_Cnfg_GnCTSec.Value)
        End If
    End Sub

    ''' <summary>
    ''' The overcurrent pairs follow the same 1:1 whole-unit mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = CDec(TrckBr_Cnfg_GnOvrCur1.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = CDec(TrckBr_Cnfg_GnOvrCur2.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = CDec(TrckBr_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub

    ''' <summary>
    ''' Unbalanced current is held in tenths on the bar, so 2.5 becomes 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb Then
            ' CDec is applied before dividing, so the Decimal division gives an exact tenth: 25 /
            ' 10 = 2.5.
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Reverse power warning and load-dump settings use the same 1:1 mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = CDec(TrckBr_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = CDec(TrckBr_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the reverse-power timer and copies it into NumUpDwn_Cnfg_GnRevPow_Tmr, so the same
    ''' value shows in both places.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            ' Writes the box first, which already copies to the second box via its ValueChanged.
            ' The line after repeats that copy directly.
            NumUpDwn_Cnfg_GnRvPwTmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = CDec(TrckBr_Cnfg_GnRvPwTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Overload load-dump, overload timer and overload warning limit all use 1:1 whole-unit
    ''' mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = CDec(TrckBr_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            ' The overload timer is also copied into NumUpDwn_Cnfg_GnOvrLd_Tmr, as the
            ' reverse-power timer is.
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = CDec(TrckBr_Cnfg_GnOvrLdTmr.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = CDec(TrckBr_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub

    ''' <summary>
    ''' The earth current ratio, alarm limit and fault delay pairs below all mirror 1:1 in whole
    ''' units.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnEarthCurRatio_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnEarthCurRatio.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnEarthCurRatio.Value = CInt(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnEarthCurRatio_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnEarthCurRatio.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnEarthCurRatio.Value = CDec(TrckBr_Cnfg_GnEarthCurRatio.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnEarthCurAlmLmt_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnEarthCurAlmLmt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnEarthCurAlmLmt.Value = CInt(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnEarthCurAlmLmt_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnEarthCurAlmLmt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value = CDec(TrckBr_Cnfg_GnEarthCurAlmLmt.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnEarthCurFltDly_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnEarthCurFltDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnEarthCurFltDly.Value = CInt(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnEarthCurFltDly_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnEarthCurFltDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnEarthCurFltDly.Value = CDec(TrckBr_Cnfg_GnEarthCurFltDly.Value)
        End If
    End Sub

    ''' <summary>
    ''' The load-shed low and high limits are mirrored independently. Unlike the frequency limits,
    ''' nothing here keeps low below high.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = CDec(TrckBr_Cnfg_GnLdShLLim.Value)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = CDec(TrckBr_Cnfg_GnLdShHLim.Value)
        End If
    End Sub

    ''' <summary>
    ''' The load-shed add delay is mirrored 1:1 and copied into NumUpDwn_Cnfg_GnLdAd_Dly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = CDec(TrckBr_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdDly.Value)
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its value is passed to ClmpValue with 0.5 and 1, and the result
    ''' is written back. If that result differs, ValueChanged is raised and the bar and copy box
    ''' follow.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb Then
            ' This bar counts half-units, so 1.5 becomes 3. A value such as 1.25 gives 2.5, which
            ' CInt rounds to even, so the bar shows 2 (1.0).
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then
            ' Halves back: bar position 3 becomes 1.5. Both boxes get the same quotient.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' The mains voltage-fail timer is mirrored 1:1 and copied into NumUpDwn_Cnfg_MnVltFl.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = CDec(TrckBr_Cnfg_MnVltFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The mains frequency-fail timer is mirrored 1:1 and copied into NumUpDwn_Cnfg_FrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = CDec(TrckBr_Cnfg_MnFrqFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The contactor timers below (transfer, close pulse, open pulse, UV coil) use tenths on the
    ''' bar: 0.5 becomes 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb Then
            ' 5 / 10 gives 0.5 as a Decimal. The box's DecimalPlaces decides how it is shown.
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' The open/close fail timer uses half-units like the load-shed add sub-delay: 2.5 becomes 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb Then
            ' 5 / 2 gives 2.5. Odd bar positions produce .5 values, so the box must allow at least
            ' one decimal place.
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' Voltage hysteresis is mirrored 1:1, then RfrshDisplydVal is called so displayed values
    ''' reflect the new setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = CInt(NumUpDwn_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = CDec(TrckBr_Cnfg_GnVltHys.Value)
            ' When the scroll changes the value, RfrshDisplydVal runs twice: once through the
            ' box's ValueChanged and once here.
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The generator voltage-fail timer is mirrored 1:1 and copied into NumUpDwn_Cnfg_GnVltFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CDec(TrckBr_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CDec(TrckBr_Cnfg_GnVltFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' This pair is the other end of the NumUpDwn_Cnfg_GnFrqFlTmr copy. Each box copies into the
    ''' other, and the loop ends once both hold the same value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            ' Copying back into NumUpDwn_Cnfg_GnFrqFlTmr also moves that box's own bar through its
            ' ValueChanged, so all four controls agree.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CDec(TrckBr_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CDec(TrckBr_Cnfg_GnFrqFl_Tmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' The generator contactor transfer and pulse timers below use tenths on the bar, matching the
    ''' other contactor timer group.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then
            ' CDec before the division keeps the result an exact tenth, so bar position 7 gives
            ' 0.7.
            NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcClPls_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As Object, e As EventArgs) _
        Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = CInt(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As Object, e As EventArgs) _
        Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then
            ' Same tenths mapping for the open pulse timer. Its bar range must be ten times the
            ' box's range.
            NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcOpPls_Tmr.Value) / 10
        End If
    End Sub

#End Region

End Class
End Namespace
