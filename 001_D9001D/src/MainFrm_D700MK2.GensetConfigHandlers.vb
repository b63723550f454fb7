' Keeps each trackbar on the generator and mains configuration page in step with its numeric
' up-down box, so that moving either one updates the other. Some pairs store whole units, some
' tenths (factor 10) and some halves (factor 2). Every handler does nothing unless the shared
' AllEvntEnb flag is True, so code that loads many values at once can clear the flag and fill the
' controls without these handlers reacting. Several timers are shown in two numeric boxes, and
' their handlers copy each change into the twin box as well. The four frequency limits share one
' handler per control type: it finds the control by the sender's Name, pushes neighbouring limits
' so the low-to-high order holds, and calls GensFrqLimLblSet with that limit's index from 0 to 3.
Option Explicit On

Imports System
Imports System.Array
Imports System.IO.Ports      'To control Serial Port
Imports System.Threading     'To control thread and sleep()
Imports System.ComponentModel       'To empty combobox
Imports Microsoft.Win32             'Registry Editor
Imports Microsoft.VisualBasic.FileIO 'FileSystem
Imports System.Management           'To get com port information
Imports System.Data.SqlClient       'Database connection
Imports System.Globalization        'Culture Info
Imports System.Reflection           'To Porductversion

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "General Setting Controls"

#Region "Trackbar And Numericupdown Synchronization"

    '=============================================================================================================================================================

    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        ' Scroll is raised only when the user drags or keys the trackbar, not when code assigns
        ' its Value, so numeric-to-trackbar updates elsewhere in this file never bounce back
        ' through a Scroll handler.
        If AllEvntEnb = True Then
            ' The same tick count goes into both timer boxes; setting NumUpDwn_Cnfg_GnVltFl_Tmr
            ' runs its ValueChanged handler further down, which also moves
            ' TrckBr_Cnfg_GnVltFl_Tmr, so both trackbars for this timer follow.
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The trackbar holds tenths as integer ticks, so its Minimum and Maximum must be ten times the
    ''' numeric box's range; a value outside the trackbar range throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb = True Then
            ' Convert.ToInt32 rounds to the nearest integer, with halves going to the even
            ' neighbour; 12.3 gives 123 ticks.
            TrckBr_Cnfg_GnUnBlVlt.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb = True Then
            ' The tick count is made Decimal before dividing, so 123 ticks gives exactly 12.3 in
            ' the numeric box and does not pass through floating point.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause; the handler serves all four frequency limit boxes and tells them
    ''' apart by the sender's Name, so renaming a control makes its Case branch stop matching
    ''' without any error.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            ' The value is converted to Double so the limit comparisons and the 0.1 offsets below
            ' use plain arithmetic; the results are converted back to Decimal when assigned to
            ' Value.
            Dim tNumUpDwn As NumericUpDown = CType(sender, NumericUpDown)
            Dim tValue As Double = Convert.ToDouble(tNumUpDwn.Value)

            ' The four limits are kept in the order LFrqShd < LFrqWrn < HFrqWrn < HFrqShd, at
            ' least 0.1 apart; each branch only moves limits that the new value has reached or
            ' crossed, and leaves the others alone.
            Select Case tNumUpDwn.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    ' The Double is narrowed implicitly to the Integer tick count, because Option
                    ' Strict is not on; for example 47.5 becomes 475.
                    TrckBr_Cnfg_GnLFrqShd.Value = tValue * 10
                    ' Example: LFrqShd is set to 50.0 while LFrqWrn is 49.5, HFrqWrn 51.0 and
                    ' HFrqShd 52.0; only LFrqWrn is pushed, to 50.1, and the two high limits keep
                    ' their values. The offsets grow by 0.1 with each step away, so the pushed
                    ' limits stay 0.1 apart.
                    If tValue >= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = tValue + 0.1
                    End If
                    If tValue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = tValue + 0.2
                    End If
                    ' A pushed value outside the target box's Minimum and Maximum throws
                    ' ArgumentOutOfRangeException, so the box ranges must leave room for these
                    ' offsets.
                    If tValue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = tValue + 0.3
                    End If
                    ' The index passed to GensFrqLimLblSet identifies the limit by its position in
                    ' the order: 0 low shutdown, 1 low warning, 2 high warning, 3 high shutdown.
                    GensFrqLimLblSet(0)
                ' The low warning sits between the two limits: higher limits are pushed up by 0.1
                ' and 0.2, and the low shutdown is pushed down by 0.1 when the new value reaches
                ' it.
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = tValue * 10
                    If tValue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = tValue + 0.1
                    End If
                    If tValue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = tValue + 0.2
                    End If
                    ' Here <= is the test because the low shutdown must stay strictly below this
                    ' value; a tie at 49.0 moves the shutdown to 48.9.
                    If tValue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = tValue - 0.1
                    End If
                    GensFrqLimLblSet(1)
                ' Mirrors the low warning case: the high shutdown is pushed up by 0.1, and the two
                ' low limits are pushed down by 0.1 and 0.2.
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = tValue * 10
                    If tValue >= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = tValue + 0.1
                    End If
                    If tValue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = tValue - 0.1
                    End If
                    If tValue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = tValue - 0.2
                    End If
                    GensFrqLimLblSet(2)
                ' The high shutdown is the top of the order, so every other limit is pushed down
                ' from it by 0.1, 0.2 and 0.3. For example, setting 50.0 while HFrqWrn is 50.5
                ' sets that warning to 49.9.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = tValue * 10
                    ' Changing a neighbour's Value raises that box's ValueChanged when the value
                    ' really changes, so if this handler also serves that box, its branch runs
                    ' next and moves its own trackbar and label.
                    If tValue <= Convert.ToDouble(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = tValue - 0.1
                    End If
                    If tValue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = tValue - 0.2
                    End If
                    If tValue <= Convert.ToDouble(NumUpDwn_Cnfg_GnLFrqShd.Value) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = tValue - 0.3
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause; the handler serves the four frequency limit trackbars and finds
    ''' the matching numeric box by the sender's Name.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb = True Then
            Dim tTrackbar As TrackBar = CType(sender, TrackBar)
            Dim tValue As Double = tTrackbar.Value

            ' This path only converts ticks back to the numeric value; the ordering of the limits
            ' is enforced when that assignment raises the numeric box's ValueChanged.
            Select Case tTrackbar.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    ' Dividing an integral Double by 10 gives the limit in tenths, for example 502
                    ' ticks gives 50.2; it is converted to Decimal when assigned.
                    NumUpDwn_Cnfg_GnLFrqShd.Value = tValue / 10
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = tValue / 10
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = tValue / 10
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = tValue / 10
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This timer is also shown in NumUpDwn_Cnfg_GnFrqFl_Tmr; each box's handler writes into the
    ''' other, and the chain stops because NumericUpDown raises ValueChanged only when the value
    ''' actually differs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            ' Copying here runs NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged, which moves
            ' TrckBr_Cnfg_GnFrqFl_Tmr and writes the same value back to this box; that write
            ' causes no further event.
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb = True Then
            ' Both boxes get the raw tick value because this timer is kept in whole units on a 1:1
            ' scale.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This pair, and the whole-unit pairs that follow, use a 1:1 scale: Convert.ToInt32 rounds any
    ''' fractional value, for example 2.5 to 2 and 3.5 to 4.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCTPrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTPrm.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb = True Then
            ' An Integer tick is widened to Decimal without loss, so the numeric box shows the
            ' exact tick value.
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCTSec.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCTSec.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCurMul.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub

    ''' <summary>
    ''' Tenths scale, like the voltage pair above: 4.5 in the box gives 45 ticks.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnUnBlCur.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb = True Then
            ' CDec before dividing keeps the result exact, for example 45 ticks gives 4.5.
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwWrn.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrored into NumUpDwn_Cnfg_GnRevPow_Tmr, whose own handling of that change is not part of
    ''' this code.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            ' Both boxes get the tick value, so the timer shows the same value in both places
            ' whichever control the user moves.
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            ' Mirrored into NumUpDwn_Cnfg_GnOvrLd_Tmr; the two boxes are expected to have ranges
            ' wide enough for each other's values, or the copy throws.
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnEarthCurRatio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurRatio.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnEarthCurRatio.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnEarthCurRatio_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnEarthCurRatio.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnEarthCurRatio.Value = TrckBr_Cnfg_GnEarthCurRatio.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnEarthCurAlmLmt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurAlmLmt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnEarthCurAlmLmt.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnEarthCurAlmLmt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnEarthCurAlmLmt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value = TrckBr_Cnfg_GnEarthCurAlmLmt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnEarthCurFltDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurFltDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnEarthCurFltDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnEarthCurFltDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnEarthCurFltDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnEarthCurFltDly.Value = TrckBr_Cnfg_GnEarthCurFltDly.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShLLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShHLim.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShAdDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' Mirrored into NumUpDwn_Cnfg_GnLdAd_Dly so that both delay boxes show the same value.
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' On Leave the value is passed through ClmpValue with 0.5 and 1 and the result is written
    ''' back; that write can raise ValueChanged, which then updates the trackbar and the twin box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb = True Then
            ' Halves scale: the trackbar counts 0.5 steps, so 2.5 in the box gives 5 ticks, and an
            ' entry such as 2.3 gives 4.6, rounded to 5.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb = True Then
            ' Each tick is half a unit, so 7 ticks gives 3.5; CDec keeps the half exact in both
            ' boxes.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            ' Mirrored into NumUpDwn_Cnfg_MnVltFl, so the mains voltage timer appears in two boxes
            ' with one value.
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            ' The mains frequency timer is copied into NumUpDwn_Cnfg_FrqFlTmr, a box without the
            ' Mn prefix, so both names refer to one setting.
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The contactor pairs from here on use tenths on the trackbar, so 0.3 in the box gives 3
    ''' ticks.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcClsPls_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CDec(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other contactor timers, this one uses a halves scale: 1.5 in the box gives 3
    ''' ticks.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = Convert.ToInt32(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        If AllEvntEnb = True Then
            ' Three ticks give 1.5, matching the factor of 2 used in the ValueChanged handler
            ' above.
            NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = CDec(TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' After syncing, RfrshDisplydVal is called so that values depending on the hysteresis are
    ''' shown again; the trackbar path calls it as well, so either control refreshes the display.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltHys.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltHys.Value)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' This is the twin of NumUpDwn_Cnfg_GnVltFlTmr, written to by the first handler in this file;
    ''' the copy below closes the loop, which ends once both boxes hold the same value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is the twin of NumUpDwn_Cnfg_GnFrqFlTmr; together with that box's handler, one change
    ''' updates both boxes and both trackbars.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The generator contactor transfer timer uses tenths, like the mains contactor pairs: 0.7
    ''' gives 7 ticks.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCntcTrns_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = CDec(TrckBr_Cnfg_GnCntcTrns_Tmr.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb = True Then
            ' The close pulse timer uses the same tenths scale, so the trackbar's range must be
            ' ten times the numeric box's range.
            TrckBr_Cnfg_GnCntcClPls_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
