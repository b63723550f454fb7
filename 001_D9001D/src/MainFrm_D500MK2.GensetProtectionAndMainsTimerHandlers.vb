' Keeps each generator and mains protection setting on the preferences form shown twice in step: a
' NumericUpDown holds the value, a TrackBar moves with it, and some timers and delays also copy
' into a second NumericUpDown. A box edit sets its slider's Value, and a slider Scroll writes its
' box, whose ValueChanged then sets the slider to the position it already has; TrackBar.Scroll is
' raised only by user movement, so the round trip ends there. Where the box has fractions the
' slider stores a scaled integer, tenths for most such pairs and halves for one delay. Every
' handler first checks the AllEvntEnb flag and does nothing while it is false.
Imports System.IO.Ports   'serial port
Imports System.Management
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Environment
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form
    '************************************************
    '****************Preference Menu Items***********
    '************************************************
#Region "MainForm Preference Menu Click"
#Region "Flt Par"
    ''' <summary>
    ''' Shared Scroll handler for four voltage limit sliders. It picks the target box by the
    ''' sender's Name string, so a renamed control matches no Case and is ignored without error. The
    ''' index passed to GensVoltLimLblSet runs 0 to 3 in the order GnLVltShd, GnLVltWrn, GnHVltWrn,
    ''' GnHVltShd, the same order the frequency limits use below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnHVltShd.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnLVltShd.Scroll, TrckBr_Cnfg_GnLVltWrn.Scroll
        If AllEvntEnb Then
            Dim TrkBr = DirectCast(sender, TrackBar)
            Dim TrkBrVlu = CDbl(TrkBr.Value)
            Select Case TrkBr.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    ' Slider positions are tenths: position 2305 puts 230.5 in the box. The box
                    ' setter throws ArgumentOutOfRangeException if that result lies outside its
                    ' Minimum and Maximum, so each slider's range must be ten times its box's
                    ' range.
                    NumUpDwn_Cnfg_GnLVltShd.Value = CDec(TrkBrVlu / 10)
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CDec(TrkBrVlu / 10)
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CDec(TrkBrVlu / 10)
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = CDec(TrkBrVlu / 10)
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Copies the failure timer to its slider and to the second box NumUpDwn_Cnfg_GnVltFl_Tmr, so
    ''' the two boxes agree after any edit made while the flag is on. If the box allows fractions,
    ''' CInt rounds half to even, so 2.5 moves the slider to 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFlTmr.Value = CInt(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' The first assignment raises the box's ValueChanged, which sets the slider to its current
    ''' position and copies the mirror box again with the same value, so no further event follows.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFlTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnUnbVltTmr_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnbVltTmr.Value = CInt(NumUpDwn_Cnfg_GnUnbVltTmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' The integer position widens to Decimal with no scaling, so this slider and its box share one
    ''' unit.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnbVltTmr_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnUnbVltTmr.Value = TrckBr_Cnfg_GnUnbVltTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' This slider holds tenths of the unbalance value: a box value of 2.5 sets position 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlVlt.Value = CInt(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb Then
            ' Converting to Decimal before dividing keeps the result exact, so position 37 gives
            ' exactly 3.7 rather than a binary Double.
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CDec(TrckBr_Cnfg_GnUnBlVlt.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' Keeps the four frequency limits in the ascending order GnLFrqShd, GnLFrqWrn, GnHFrqWrn,
    ''' GnHFrqShd. After moving the edited box's slider (tenths), it compares the new value with
    ''' each other limit. Wherever the order fails, or the values tie because the tests use &gt;=
    ''' and &lt;=, it moves that limit to the new value plus or minus 0.1 for each step of distance
    ''' in the order. Only the edited control's slider is set here. Each pushed box gets a Value
    ''' assignment, which raises its own ValueChanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            Dim NumUpDwn = DirectCast(sender, NumericUpDown)
            Dim NumUpDwnVlu = CDbl(NumUpDwn.Value)
            Select Case NumUpDwn.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    TrckBr_Cnfg_GnLFrqShd.Value = CInt(NumUpDwnVlu * 10)
                    ' Example: setting GnLFrqShd to 52.5 while the other three are 48, 51 and 52
                    ' pushes them to 52.6, 52.7 and 52.8. A pushed value beyond that box's Maximum
                    ' makes the setter throw ArgumentOutOfRangeException.
                    If NumUpDwnVlu >= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(NumUpDwnVlu + 0.1)
                    If NumUpDwnVlu >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(NumUpDwnVlu + 0.2)
                    If NumUpDwnVlu >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(NumUpDwnVlu + 0.3)
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CInt(NumUpDwnVlu * 10)
                    ' A raised GnLFrqWrn pushes the two limits above it upward. If it drops to or
                    ' below GnLFrqShd, it pulls GnLFrqShd to 0.1 below itself, so the edited value
                    ' ends strictly between its neighbours.
                    If NumUpDwnVlu >= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(NumUpDwnVlu + 0.1)
                    If NumUpDwnVlu >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(NumUpDwnVlu + 0.2)
                    If NumUpDwnVlu <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(NumUpDwnVlu - 0.1)
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    ' The same pattern one step higher: GnHFrqShd may be pushed up by 0.1, while
                    ' GnLFrqWrn and GnLFrqShd may be pulled down by 0.1 and 0.2.
                    TrckBr_Cnfg_GnHFrqWrn.Value = CInt(NumUpDwnVlu * 10)
                    If NumUpDwnVlu >= CDbl(NumUpDwn_Cnfg_GnHFrqShd.Value) Then NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(NumUpDwnVlu + 0.1)
                    If NumUpDwnVlu <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(NumUpDwnVlu - 0.1)
                    If NumUpDwnVlu <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(NumUpDwnVlu - 0.2)
                    GensFrqLimLblSet(2)
                ' The top of the order, so it only pulls limits down. Example: 49.8 with GnHFrqWrn
                ' 51, GnLFrqWrn 50 and GnLFrqShd 49 gives 49.7 and 49.6 and leaves 49 alone, since
                ' 49.8 is not <= 49.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CInt(NumUpDwnVlu * 10)
                    If NumUpDwnVlu <= CDbl(NumUpDwn_Cnfg_GnHFrqWrn.Value) Then NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(NumUpDwnVlu - 0.1)
                    If NumUpDwnVlu <= CDbl(NumUpDwn_Cnfg_GnLFrqWrn.Value) Then NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(NumUpDwnVlu - 0.2)
                    If NumUpDwnVlu <= CDbl(NumUpDwn_Cnfg_GnLFrqShd.Value) Then NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(NumUpDwnVlu - 0.3)
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Slider side of the frequency limits. It only writes the matching box (position 495 becomes
    ''' 49.5) and calls GensFrqLimLblSet with the same 0 to 3 index as the box handler. It makes no
    ''' ordering checks itself.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            Dim TrkBr = DirectCast(sender, TrackBar)
            Dim TrkBrVlu = CDbl(TrkBr.Value)
            Select Case TrkBr.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CDec(TrkBrVlu / 10)
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CDec(TrkBrVlu / 10)
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CDec(TrkBrVlu / 10)
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CDec(TrkBrVlu / 10)
                    GensFrqLimLblSet(3)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' The frequency failure timer is mirrored into NumUpDwn_Cnfg_GnFrqFl_Tmr on every change, in
    ''' the same way as the voltage failure timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = CInt(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Both boxes take the raw slider position, so the mirror box needs a range that covers the
    ''' slider's.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair: the box range must fit inside the slider's Minimum and Maximum, or setting
    ''' TrackBar.Value throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTPrm.Value = CInt(NumUpDwn_Cnfg_GnCTPrm.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
        End If
    End Sub
    ''' <summary>
    ''' Same unscaled pattern as GnCTPrm. A fractional box value is rounded half to even by CInt
    ''' before it reaches the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnCTSec.Value = CInt(NumUpDwn_Cnfg_GnCTSec.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
        End If
    End Sub
    ''' <summary>
    ''' The overcurrent pairs GnOvrCur1, GnOvrCur2 and GnOvrCurMul all pass whole values straight
    ''' through, one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur1.Value = CInt(NumUpDwn_Cnfg_GnOvrCur1.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCur2.Value = CInt(NumUpDwn_Cnfg_GnOvrCur2.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrCurMul.Value = CInt(NumUpDwn_Cnfg_GnOvrCurMul.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
        End If
    End Sub
    ''' <summary>
    ''' Tenths again, as for unbalance voltage: 1.2 in the box is position 12, and the Scroll
    ''' handler divides as Decimal to get 1.2 back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnBlCur.Value = CInt(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnUnBlCur.Value = CDec(TrckBr_Cnfg_GnUnBlCur.Value) / 10
        End If
    End Sub

#Region "Reverse Power"
    ''' <summary>
    ''' Reverse power warning and load dump values map one to one between box and slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwWrn.Value = CInt(NumUpDwn_Cnfg_GnRvPwWrn.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = CInt(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
        End If
    End Sub
    ''' <summary>
    ''' The reverse power timer also feeds the second box NumUpDwn_Cnfg_GnRevPow_Tmr, so both copies
    ''' of this timer change together.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CInt(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
        End If
    End Sub
#End Region
#Region "Over Load"

    ''' <summary>
    ''' Overload load dump value, unscaled.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = CInt(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
        End If
    End Sub
    ''' <summary>
    ''' The overload timer is mirrored into NumUpDwn_Cnfg_GnOvrLd_Tmr from both the box and the
    ''' slider side.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Warning limit pair, unscaled. The two handlers only copy values and apply no ordering
    ''' against other overload settings.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
        End If
    End Sub
    ''' <summary>
    ''' The capacitive, inductive and reactive timer pairs below follow the same one to one copy
    ''' pattern.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdCapacitiveLimit_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value = TrckBr_Cnfg_GnOvrLdCapacitiveLimit.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrLdInductiveLimit_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdInductiveLimit.Value = CInt(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdInductiveLimit_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value = TrckBr_Cnfg_GnOvrLdInductiveLimit.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrLdReactiveTmr_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdReactiveTmr.Value = CInt(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOvrLdReactiveTmr_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value = TrckBr_Cnfg_GnOvrLdReactiveTmr.Value
        End If
    End Sub
#End Region
#Region "Earth Current"
    ''' <summary>
    ''' Earth current ratio, alarm limit and fault delay each map one to one between box and slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnEarthCurRatio_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurRatio.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnEarthCurRatio.Value = CInt(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnEarthCurRatio_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnEarthCurRatio.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnEarthCurRatio.Value = TrckBr_Cnfg_GnEarthCurRatio.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnEarthCurAlmLmt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurAlmLmt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnEarthCurAlmLmt.Value = CInt(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnEarthCurAlmLmt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnEarthCurAlmLmt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value = TrckBr_Cnfg_GnEarthCurAlmLmt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnEarthCurFltDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnEarthCurFltDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnEarthCurFltDly.Value = CInt(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnEarthCurFltDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnEarthCurFltDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnEarthCurFltDly.Value = TrckBr_Cnfg_GnEarthCurFltDly.Value
        End If
    End Sub
#End Region
#Region "Other"
    ''' <summary>
    ''' Overcurrent and unbalance current timer pairs, unscaled, with no mirror box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOverCurTmr_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOverCurTmr.Value = CInt(NumUpDwn_Cnfg_GnOverCurTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnOverCurTmr_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOverCurTmr.Value = TrckBr_Cnfg_GnOverCurTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnUnbCurTmr_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnUnbCurTmr.Value = CInt(NumUpDwn_Cnfg_GnUnbCurTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnUnbCurTmr_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnUnbCurTmr.Value = TrckBr_Cnfg_GnUnbCurTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnDcCurrRatio_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnDcCurrRatio.Value = CInt(NumUpDwn_Cnfg_GnDcCurrRatio.Value)
        End If
    End Sub
    ''' <summary>
    ''' If attached to the track bar's ValueChanged rather than Scroll, this also runs when code
    ''' sets the slider. The loop still ends, because assigning a NumericUpDown the value it already
    ''' holds raises no event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnDcCurrRatio_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnDcCurrRatio.Value = TrckBr_Cnfg_GnDcCurrRatio.Value
        End If
    End Sub
#End Region
#Region "Gen Load Shfng"
    ''' <summary>
    ''' The load shedding low and high limits are copied independently. These handlers keep no order
    ''' between them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShLLim.Value = CInt(NumUpDwn_Cnfg_GnLdShLLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShHLim.Value = CInt(NumUpDwn_Cnfg_GnLdShHLim.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
        End If
    End Sub

    ''' <summary>
    ''' The load add delay is mirrored into NumUpDwn_Cnfg_GnLdAd_Dly alongside its slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves the box, its value goes to ClmpValue with 0.5D and 1, and the result is
    ''' written back. A changed value then raises ValueChanged, which moves the slider and the
    ''' mirror box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub
    ''' <summary>
    ''' The slider holds half steps: 0.5 is position 1 and 1.0 is position 2. A value between steps
    ''' is rounded half to even by CInt, so 0.75 (1.5) lands on position 2 while the box keeps 0.75.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CInt(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub
    ''' <summary>
    ''' Both boxes are computed from the slider position divided as Decimal, so position 1 gives
    ''' 0.5. The first assignment already raises the box's ValueChanged, which copies the mirror, so
    ''' the second line writes the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdShAdSbDly.Value) / 2
        End If
    End Sub
#End Region
#Region "Mains Flt PAr"
    ''' <summary>
    ''' The mains voltage failure timer is mirrored into NumUpDwn_Cnfg_MnVltFl from both sides of
    ''' the pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnVltFl_Tmr.Value)
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' The mains frequency failure timer is mirrored into NumUpDwn_Cnfg_FrqFlTmr from both sides of
    ''' the pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CInt(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value)
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        ' Gated on the flag written as MBVariable.AllEvntEnb.
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub
#End Region
#Region "Contc Trns"
    ''' <summary>
    ''' The transfer timer slider is in tenths: 1.5 in the box is position 15, and position 7 writes
    ''' exactly 0.7 back as a Decimal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = CInt(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CDec(TrckBr_Cnfg_CntcTrns_Tmr2.Value) / 10
        End If
    End Sub
#End Region
#End Region
#End Region


End Class
End Namespace
