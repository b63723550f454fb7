' Keeps configuration NumericUpDown boxes and their TrackBar sliders showing the same setting.
' Typing in a box moves its slider. Dragging a slider sets its box, and that raises the box's
' ValueChanged, which writes the slider again. Fractional settings live on integer sliders scaled
' by a fixed factor: ×10 for tenths and ×2 for halves. The two four-threshold groups, voltage and
' frequency, also keep their thresholds in ascending order through chained ValueChanged events.
' Every handler does nothing while the shared AllEvntEnb flag is False, and some timer boxes are
' copied into a second NumericUpDown.
Imports System.Threading
Imports AquaGauge
Imports System.Drawing.Drawing2D

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

#Region "Setting Configuration"

#Region "Gen Limit Sliders & Numerics "
    ''' <summary>
    ''' One handler serves all four generator voltage thresholds and keeps them ascending in the
    ''' order LShd &lt; LWrn &lt; HWrn &lt; HShd, at least 0.1 apart. Each assignment to another box
    ''' raises that box's ValueChanged, which re-enters this handler for that box. One edit can
    ''' therefore ripple through the whole group. The pushed neighbours must stay inside their own
    ''' Minimum/Maximum, or the NumericUpDown setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLVltShd.ValueChanged, _
            NumUpDwn_Cnfg_GnLVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltWrn.ValueChanged, NumUpDwn_Cnfg_GnHVltShd.ValueChanged
        ' While AllEvntEnb is False, typing or programmatic loads change only the box itself. The
        ' slider, the neighbours and the limit label are left untouched until the next edit with
        ' the flag on.
        If AllEvntEnb = True Then
            ' The sender is always one of the four boxes listed in the Handles clause, so the cast
            ' cannot fail. Select Case then picks the branch by the control's Name string.
            Dim ThisNumUpDwn_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            ' Decimal is widened to Double for arithmetic. The later CType back to Decimal turns
            ' results such as 25.0 + 0.1 into the Decimal 25.1.
            Dim ThisValue As Double = CType(ThisNumUpDwn_Cnfg.Value, Double)
            Select Case ThisNumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_GnLVltShd"
                    ' The slider holds tenths, for example 23.4 becomes 234. CType rounds to the
                    ' nearest integer, so tiny Double errors in ThisValue * 10 do not drop a step.
                    ' 234 must lie within the TrackBar's Minimum/Maximum, or the setter throws.
                    TrckBr_Cnfg_GnLVltShd.Value = CType(ThisValue * 10, Integer)
                    ' Raising the low shutdown up to or past a higher threshold pushes that
                    ' threshold just above it. Example: LShd set to 25.0 with LWrn 24.0, HWrn 24.5
                    ' and HShd 26.0. LWrn becomes 25.1, its own handler pushes HWrn to 25.2, and
                    ' the final order is 25.0, 25.1, 25.2, 26.0.
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnLVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CType(ThisValue + 0.1, Decimal)
                    End If
                    ' This check reads HWrn after the cascade above may already have raised it. In
                    ' the 25.0 example HWrn is already 25.2 here, so nothing more happens.
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CType(ThisValue + 0.2, Decimal)
                    End If
                    ' HShd gets a 0.3 gap so the three pushed values still step 0.1 apart when all
                    ' must move at once.
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CType(ThisValue + 0.3, Decimal)
                    End If
                    ' Index 0 identifies the low shutdown threshold to GensVoltLimLblSet. Indices
                    ' 1–3 follow the same ascending order in the other branches.
                    GensVoltLimLblSet(0)
                ' A warning threshold can be pushed from both sides. Higher thresholds move up by
                ' 0.1 or 0.2, and the low shutdown moves down by 0.1.
                Case "NumUpDwn_Cnfg_GnLVltWrn"
                    TrckBr_Cnfg_GnLVltWrn.Value = CType(ThisValue * 10, Integer)
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CType(ThisValue + 0.1, Decimal)
                    End If
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CType(ThisValue + 0.2, Decimal)
                    End If
                    ' Re-entry cannot bounce back and forth: when the low shutdown pushed this
                    ' box, LShd already holds its new value and is 0.1 below. This test is then
                    ' false.
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CType(ThisValue - 0.1, Decimal)
                    End If
                    GensVoltLimLblSet(1)
                ' This case mirrors the low warning case. HShd goes up by 0.1, and the two low
                ' thresholds go down by 0.1 and 0.2 respectively.
                Case "NumUpDwn_Cnfg_GnHVltWrn"
                    TrckBr_Cnfg_GnHVltWrn.Value = CType(ThisValue * 10, Integer)
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltShd.Value = CType(ThisValue + 0.1, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CType(ThisValue - 0.1, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CType(ThisValue - 0.2, Decimal)
                    End If
                    GensVoltLimLblSet(2)
                ' The top threshold only pushes downward. Each lower threshold lands 0.1 further
                ' below, so HShd 22.0 with HWrn 22.0 gives HWrn 21.9 and, if needed, LWrn 21.8 and
                ' LShd 21.7.
                Case "NumUpDwn_Cnfg_GnHVltShd"
                    TrckBr_Cnfg_GnHVltShd.Value = CType(ThisValue * 10, Integer)
                    ' The <= comparison treats equal values as a conflict, so two thresholds are
                    ' never left identical.
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnHVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHVltWrn.Value = CType(ThisValue - 0.1, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLVltWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltWrn.Value = CType(ThisValue - 0.2, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLVltShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLVltShd.Value = CType(ThisValue - 0.3, Decimal)
                    End If
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Slider side of the voltage thresholds: the integer tenths value is divided by 10 and written
    ''' to the matching box. Slider 234 becomes 23.4.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLVltShd.Scroll, _
            TrckBr_Cnfg_GnLVltWrn.Scroll, TrckBr_Cnfg_GnHVltWrn.Scroll, TrckBr_Cnfg_GnHVltShd.Scroll
        ' Scroll is raised only for user interaction, not when the box handler assigns
        ' TrackBar.Value. Without the flag check the slider would still move freely but the box
        ' would not follow.
        If AllEvntEnb = True Then
            Dim ThisNumUpDwn_Cnfg As TrackBar = CType(sender, TrackBar)
            ' The local is a TrackBar despite its name and is used only to read Value and Name.
            Dim ThisValue As Double = CType(ThisNumUpDwn_Cnfg.Value, Double)
            Select Case ThisNumUpDwn_Cnfg.Name
                Case "TrckBr_Cnfg_GnLVltShd"
                    ' Assigning the box raises its ValueChanged when the value changes. That
                    ' handler applies the ordering pushes and calls GensVoltLimLblSet(0) itself,
                    ' so the label routine may run twice for one drag step.
                    NumUpDwn_Cnfg_GnLVltShd.Value = CType(ThisValue / 10, Decimal)
                    ' The call below runs even when the box value did not change, so the label is
                    ' refreshed on every scroll event.
                    GensVoltLimLblSet(0)
                Case "TrckBr_Cnfg_GnLVltWrn"
                    NumUpDwn_Cnfg_GnLVltWrn.Value = CType(ThisValue / 10, Decimal)
                    GensVoltLimLblSet(1)
                Case "TrckBr_Cnfg_GnHVltWrn"
                    NumUpDwn_Cnfg_GnHVltWrn.Value = CType(ThisValue / 10, Decimal)
                    GensVoltLimLblSet(2)
                Case "TrckBr_Cnfg_GnHVltShd"
                    NumUpDwn_Cnfg_GnHVltShd.Value = CType(ThisValue / 10, Decimal)
                    GensVoltLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The fail timer is a whole-number setting on a 1:1 slider. Its value is also copied into
    ''' NumUpDwn_Cnfg_GnVltFl_Tmr so both boxes show the same figure.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFlTmr.ValueChanged
        If AllEvntEnb = True Then
            ' CType to Integer rounds half to even, so a box value of 2.5 would place the slider
            ' at 2.
            TrckBr_Cnfg_GnVltFlTmr.Value = CType(NumUpDwn_Cnfg_GnVltFlTmr.Value, Integer)
            ' The Decimal is copied as-is, so both boxes need compatible Minimum/Maximum ranges.
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider writes both boxes. The first box's ValueChanged then writes the slider and the
    ''' second box again with the same values.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltFlTmr.Value = CType(TrckBr_Cnfg_GnVltFlTmr.Value, Decimal)
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = CType(TrckBr_Cnfg_GnVltFlTmr.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The voltage unbalance value is held in tenths on the slider: 1.5 becomes 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlVlt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlVlt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnUnBlVlt.Value = CType(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 10D keeps the arithmetic in Decimal, so slider 15 gives exactly 1.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlVlt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlVlt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnUnBlVlt.Value = CType(TrckBr_Cnfg_GnUnBlVlt.Value / 10D, Decimal)
        End If
    End Sub

#End Region

#Region "Frequency Slider"
    ''' <summary>
    ''' Frequency twin of the voltage-threshold handler, with the same ascending rule LShd &lt; LWrn
    ''' &lt; HWrn &lt; HShd and 0.1 minimum gaps. Pushes cascade through each box's own ValueChanged
    ''' in the same way.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLFrqShd.ValueChanged, _
            NumUpDwn_Cnfg_GnLFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqWrn.ValueChanged, NumUpDwn_Cnfg_GnHFrqShd.ValueChanged
        ' While AllEvntEnb is False, frequency edits leave the other three boxes and the slider
        ' unsynchronised.
        If AllEvntEnb = True Then
            Dim ThisNumUpDwn_Cnfg As NumericUpDown = CType(sender, NumericUpDown)
            Dim ThisValue As Double = CType(ThisNumUpDwn_Cnfg.Value, Double)
            Select Case ThisNumUpDwn_Cnfg.Name
                Case "NumUpDwn_Cnfg_GnLFrqShd"
                    ' Frequency thresholds are also carried in tenths on the slider, so 49.5
                    ' becomes 495.
                    TrckBr_Cnfg_GnLFrqShd.Value = CType(ThisValue * 10, Integer)
                    ' Example: LShd 48.0 with LWrn 47.5 lifts LWrn to 48.1. LWrn's own handler
                    ' then pushes any higher thresholds it now meets or exceeds.
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnLFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CType(ThisValue + 0.1, Decimal)
                    End If
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CType(ThisValue + 0.2, Decimal)
                    End If
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CType(ThisValue + 0.3, Decimal)
                    End If
                    ' GensFrqLimLblSet receives the same 0–3 threshold index that the voltage
                    ' group uses.
                    GensFrqLimLblSet(0)
                Case "NumUpDwn_Cnfg_GnLFrqWrn"
                    TrckBr_Cnfg_GnLFrqWrn.Value = CType(ThisValue * 10, Integer)
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CType(ThisValue + 0.1, Decimal)
                    End If
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CType(ThisValue + 0.2, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CType(ThisValue - 0.1, Decimal)
                    End If
                    GensFrqLimLblSet(1)
                Case "NumUpDwn_Cnfg_GnHFrqWrn"
                    TrckBr_Cnfg_GnHFrqWrn.Value = CType(ThisValue * 10, Integer)
                    If ThisValue >= CType(NumUpDwn_Cnfg_GnHFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqShd.Value = CType(ThisValue + 0.1, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CType(ThisValue - 0.1, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CType(ThisValue - 0.2, Decimal)
                    End If
                    GensFrqLimLblSet(2)
                ' The top frequency shutdown only pushes downward, by 0.1, 0.2 and 0.3 for the
                ' three lower thresholds.
                Case "NumUpDwn_Cnfg_GnHFrqShd"
                    TrckBr_Cnfg_GnHFrqShd.Value = CType(ThisValue * 10, Integer)
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnHFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnHFrqWrn.Value = CType(ThisValue - 0.1, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLFrqWrn.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqWrn.Value = CType(ThisValue - 0.2, Decimal)
                    End If
                    If ThisValue <= CType(NumUpDwn_Cnfg_GnLFrqShd.Value, Double) Then
                        NumUpDwn_Cnfg_GnLFrqShd.Value = CType(ThisValue - 0.3, Decimal)
                    End If
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This handler converts slider tenths back to frequency boxes. Ordering is enforced only
    ''' through the box's ValueChanged, not here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLFrqShd.Scroll, _
            TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        If AllEvntEnb = True Then
            Dim ThisNumUpDwn_Cnfg As TrackBar = CType(sender, TrackBar)
            Dim ThisValue As Double = CType(ThisNumUpDwn_Cnfg.Value, Double)
            Select Case ThisNumUpDwn_Cnfg.Name
                Case "TrckBr_Cnfg_GnLFrqShd"
                    ' Slider 495 gives 49.5 in the box. The box handler then writes 495 back to
                    ' the slider and may move neighbours.
                    NumUpDwn_Cnfg_GnLFrqShd.Value = CType(ThisValue / 10, Decimal)
                    GensFrqLimLblSet(0)
                Case "TrckBr_Cnfg_GnLFrqWrn"
                    NumUpDwn_Cnfg_GnLFrqWrn.Value = CType(ThisValue / 10, Decimal)
                    GensFrqLimLblSet(1)
                Case "TrckBr_Cnfg_GnHFrqWrn"
                    NumUpDwn_Cnfg_GnHFrqWrn.Value = CType(ThisValue / 10, Decimal)
                    GensFrqLimLblSet(2)
                Case "TrckBr_Cnfg_GnHFrqShd"
                    NumUpDwn_Cnfg_GnHFrqShd.Value = CType(ThisValue / 10, Decimal)
                    GensFrqLimLblSet(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The frequency fail timer uses a 1:1 slider and is copied into NumUpDwn_Cnfg_GnFrqFl_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnFrqFlTmr.Value = CType(NumUpDwn_Cnfg_GnFrqFlTmr.Value, Integer)
            ' This assignment raises ValueChanged on the second box too, if its value differs.
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Both boxes receive the slider's integer value directly.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = CType(TrckBr_Cnfg_GnFrqFlTmr.Value, Decimal)
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = CType(TrckBr_Cnfg_GnFrqFlTmr.Value, Decimal)
        End If
    End Sub

#End Region

#Region "Current Transformer Slider"

    ''' <summary>
    ''' The CT primary box and slider share a 1:1 integer scale. Any fractional box value is rounded
    ''' to even before reaching the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb = True Then
            ' The rounded value must fall within the slider's Minimum/Maximum, or the TrackBar
            ' setter throws.
            TrckBr_Cnfg_GnCTPrm.Value = CType(NumUpDwn_Cnfg_GnCTPrm.Value, Integer)
        End If
    End Sub

    ''' <summary>
    ''' The box change made here re-enters the handler above, which writes the same integer back to
    ''' the slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTPrm.Value = CType(TrckBr_Cnfg_GnCTPrm.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The CT secondary uses the same 1:1 pairing as the primary. The two settings are not checked
    ''' against each other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnCTSec.Value = CType(NumUpDwn_Cnfg_GnCTSec.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnCTSec.Value = CType(TrckBr_Cnfg_GnCTSec.Value, Decimal)
        End If
    End Sub

#End Region

#Region "Over Current Slider"
    ''' <summary>
    ''' The first overcurrent setting is a 1:1 integer slider pairing, with no ordering check
    ''' against the second.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur1.Value = CType(NumUpDwn_Cnfg_GnOvrCur1.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur1.Value = CType(TrckBr_Cnfg_GnOvrCur1.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The second overcurrent setting is independent of the first. Neither box pushes the other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCur2.Value = CType(NumUpDwn_Cnfg_GnOvrCur2.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCur2.Value = CType(TrckBr_Cnfg_GnOvrCur2.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The overcurrent multiplier also maps 1:1, so only whole-number steps reach the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrCurMul.Value = CType(NumUpDwn_Cnfg_GnOvrCurMul.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrCurMul.Value = CType(TrckBr_Cnfg_GnOvrCurMul.Value, Decimal)
        End If
    End Sub
#End Region

#Region "Un-Balance Current Slider"
    ''' <summary>
    ''' Current unbalance is kept in tenths on the slider, in the same way as voltage unbalance.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb = True Then
            ' A box value of 12.3 becomes 123 on the slider.
            TrckBr_Cnfg_GnUnBlCur.Value = CType(NumUpDwn_Cnfg_GnUnBlCur.Value * 10, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Decimal division by 10D gives exact tenths back in the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnUnBlCur.Value = CType(TrckBr_Cnfg_GnUnBlCur.Value / 10D, Decimal)
        End If
    End Sub

#End Region

#Region "Reverse Power Warning and Trip Slider"
    ''' <summary>
    ''' The reverse-power warning box and slider map 1:1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwWrn.Value = CType(NumUpDwn_Cnfg_GnRvPwWrn.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwWrn.Value = CType(TrckBr_Cnfg_GnRvPwWrn.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The reverse-power load-dump setting maps 1:1. It has no ordering link to the warning
    ''' setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwLdDmp.Value = CType(NumUpDwn_Cnfg_GnRvPwLdDmp.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwLdDmp.Value = CType(TrckBr_Cnfg_GnRvPwLdDmp.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The reverse-power timer also mirrors into NumUpDwn_Cnfg_GnRevPow_Tmr, keeping the two boxes
    ''' equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnRvPwTmr.Value = CType(NumUpDwn_Cnfg_GnRvPwTmr.Value, Integer)
            ' The second box receives the same Decimal, so its range must admit every value this
            ' box can hold.
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider sets both timer boxes. The first box's ValueChanged then repeats the mirror with
    ''' equal values.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = CType(TrckBr_Cnfg_GnRvPwTmr.Value, Decimal)
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = CType(TrckBr_Cnfg_GnRvPwTmr.Value, Decimal)
        End If
    End Sub
#End Region

#Region "Overload Load Dump and Timer Slider"
    ''' <summary>
    ''' The overload load-dump setting is a plain 1:1 box and slider pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdLDmp.Value = CType(NumUpDwn_Cnfg_GnOvrLdLDmp.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdLDmp.Value = CType(TrckBr_Cnfg_GnOvrLdLDmp.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The overload timer mirrors into NumUpDwn_Cnfg_GnOvrLd_Tmr as well as its slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = CType(NumUpDwn_Cnfg_GnOvrLdTmr.Value, Integer)
            ' This copy keeps the two overload timer boxes identical after typing.
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' After a drag, both overload timer boxes take the slider's integer value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = CType(TrckBr_Cnfg_GnOvrLdTmr.Value, Decimal)
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = CType(TrckBr_Cnfg_GnOvrLdTmr.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached as an event
    ''' handler. It then copies the box to the slider 1:1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnOvrLdWarnLimit.Value = CType(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value, Integer)
        End If
    End Sub

    ''' <summary>
    ''' This handler, also without a Handles clause, writes the slider back to the box 1:1 when it
    ''' is invoked.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = CType(TrckBr_Cnfg_GnOvrLdWarnLimit.Value, Decimal)
        End If
    End Sub

#End Region

#Region "Capacitive Load Sharing Limit"
    ''' <summary>
    ''' The capacitive load-sharing limit is a 1:1 pair with no check against the inductive limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShLLim.Value = CType(NumUpDwn_Cnfg_GnLdShLLim.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShLLim.Value = CType(TrckBr_Cnfg_GnLdShLLim.Value, Decimal)
        End If
    End Sub

#End Region

#Region "Inductive Load Sharing Limit"
    ''' <summary>
    ''' The inductive load-sharing limit is likewise a 1:1 pair, independent of the capacitive
    ''' limit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShHLim.Value = CType(NumUpDwn_Cnfg_GnLdShHLim.Value, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShHLim.Value = CType(TrckBr_Cnfg_GnLdShHLim.Value, Decimal)
        End If
    End Sub
#End Region

#Region "Add Load Slider and numerics"
    ''' <summary>
    ''' The add-load delay maps 1:1 and is also mirrored into NumUpDwn_Cnfg_GnLdAd_Dly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdShAdDly.Value = CType(NumUpDwn_Cnfg_GnLdShAdDly.Value, Integer)
            ' The mirror box gets the exact Decimal without rounding, so it matches what was
            ' typed.
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
        End If
    End Sub

    ''' <summary>
    ''' After a drag, the slider's integer value goes to both delay boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = CType(TrckBr_Cnfg_GnLdShAdDly.Value, Decimal)
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = CType(TrckBr_Cnfg_GnLdShAdDly.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' On focus loss the box value is passed to ClmpValue with 0.5D and 1, and the result replaces
    ''' the value. Assigning the result raises ValueChanged if the value changed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb = True Then
            ' This runs only on Leave, so values typed and not yet left are synced by ValueChanged
            ' before this step.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
        End If
    End Sub

    ''' <summary>
    ''' The sub-delay is carried on the slider in half steps, so the box value is doubled. 0.5 gives
    ''' 1 and 1.0 gives 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb = True Then
            ' CType rounds half to even, so 0.75 × 2 = 1.5 becomes 2 on the slider.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = CType(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2D, Integer)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
        End If
    End Sub

    ''' <summary>
    ''' Slider steps are halves: slider 1 gives 0.5 and slider 2 gives 1.0 in both sub-delay boxes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb = True Then
            ' Decimal division by 2D gives exact halves, and the cascaded ValueChanged writes the
            ' same slider value back.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CType(TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D, Decimal)
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CType(TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D, Decimal)
        End If
    End Sub

#End Region

#Region "Mains Slider and Numerics"
    ''' <summary>
    ''' The mains voltage fail timer maps 1:1 to its slider and is copied into
    ''' NumUpDwn_Cnfg_MnVltFl.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnVltFl_Tmr.Value = CType(NumUpDwn_Cnfg_MnVltFl_Tmr.Value, Integer)
            ' The copy keeps NumUpDwn_Cnfg_MnVltFl equal to the timer box after each typed change.
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = CType(TrckBr_Cnfg_MnVltFl_Tmr.Value, Decimal)
            NumUpDwn_Cnfg_MnVltFl.Value = CType(TrckBr_Cnfg_MnVltFl_Tmr.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The mains frequency fail timer maps 1:1 and is copied into NumUpDwn_Cnfg_FrqFlTmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = CType(NumUpDwn_Cnfg_MnFrqFl_Tmr.Value, Integer)
            ' The copy target is NumUpDwn_Cnfg_FrqFlTmr, not the generator
            ' NumUpDwn_Cnfg_GnFrqFlTmr.
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' After a drag, both mains frequency timer boxes receive the slider's value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = CType(TrckBr_Cnfg_MnFrqFl_Tmr.Value, Decimal)
            NumUpDwn_Cnfg_FrqFlTmr.Value = CType(TrckBr_Cnfg_MnFrqFl_Tmr.Value, Decimal)
        End If
    End Sub

#End Region

#Region "Contactor Buttons Slider and Numerics"

    ''' <summary>
    ''' Contactor timers are held in tenths on the slider. A box value of 0.3 becomes 3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            ' The product is rounded to an integer before it reaches the slider.
            TrckBr_Cnfg_CntcTrns_Tmr2.Value = CType(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Slider 3 is divided by 10D, giving exactly 0.3 back in the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = CType(TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The close-pulse timer uses the same tenths scaling as the transfer timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcClsPls_Tmr2.Value = CType(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = CType(TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The open-pulse timer is also carried in tenths, so 1.2 becomes 12 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = CType(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10, Integer)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = CType(TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' The under-voltage coil timer uses the same ×10 and ÷10 pairing.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = CType(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Dividing by 10D keeps the box value an exact Decimal tenth.
    ''' </summary>
    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = CType(TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D, Decimal)
        End If
    End Sub


#End Region

#End Region

End Class
End Namespace
