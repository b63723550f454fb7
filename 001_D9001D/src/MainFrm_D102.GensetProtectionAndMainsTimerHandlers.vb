' Keeps the generator protection, load-shedding, contactor and mains timer settings on the
' settings tab consistent by pairing each NumericUpDown with a TrackBar and, for several timers
' and delays, with a second NumericUpDown that holds the same setting. A change in one control is
' copied to its partner, scaled by 1, 2 or 10 where the slider holds whole steps of halves or
' tenths. Every handler acts only while the form-wide flag AllEvntEnb is True. Loops stop because
' setting TrackBar.Value does not raise Scroll, and NumericUpDown raises ValueChanged only when
' its value actually changes.
Imports System.Management
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form
#Region "Settings Tab"

    ''' <summary>
    ''' One handler serves all four generator frequency-limit sliders. It finds which slider moved,
    ''' writes its value in tenths to the matching up-down, and then calls GensFrqLimLblSet with a
    ''' fixed index for that limit.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLFrqWrn.Scroll, TrckBr_Cnfg_GnLFrqShd.Scroll, TrckBr_Cnfg_GnHFrqWrn.Scroll, TrckBr_Cnfg_GnHFrqShd.Scroll
        ' While AllEvntEnb is False nothing is copied. Values set from code at that time stay only
        ' in the control they were written to, and no label refresh happens.
        If AllEvntEnb Then
            ' The cast holds because only TrackBar controls are listed in the Handles clause.
            ' Wiring another control type to this handler would throw InvalidCastException here.
            Dim TrckBarPnt = CType(sender, System.Windows.Forms.TrackBar)
            Dim TrcBrVal As Double = TrckBarPnt.Value
            Dim ctrlName As String = TrckBarPnt.Name

            ' The branch is chosen by comparing the control's Name string. If a slider is renamed
            ' in the designer, no branch matches and the scroll silently does nothing.
            If ctrlName = "TrckBr_Cnfg_GnLFrqShd" Then
                ' The slider holds tenths. A value of 475 becomes 47.5 in the up-down. The Double
                ' quotient is converted to Decimal, and the up-down throws
                ' ArgumentOutOfRangeException if the result lies outside its Minimum to Maximum
                ' range.
                NumUpDwn_Cnfg_GnLFrqShd.Value = TrcBrVal / 10
                ' The indices 0 to 3 follow the order GnLFrqShd, GnLFrqWrn, GnHFrqWrn, GnHFrqShd.
                ' The call comes after the up-down is set, so GensFrqLimLblSet runs with the new
                ' value already in place.
                GensFrqLimLblSet(0)
            ElseIf ctrlName = "TrckBr_Cnfg_GnLFrqWrn" Then
                NumUpDwn_Cnfg_GnLFrqWrn.Value = TrcBrVal / 10
                GensFrqLimLblSet(1)
            ElseIf ctrlName = "TrckBr_Cnfg_GnHFrqWrn" Then
                NumUpDwn_Cnfg_GnHFrqWrn.Value = TrcBrVal / 10
                GensFrqLimLblSet(2)
            ElseIf ctrlName = "TrckBr_Cnfg_GnHFrqShd" Then
                NumUpDwn_Cnfg_GnHFrqShd.Value = TrcBrVal / 10
                GensFrqLimLblSet(3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This setting has three controls: this up-down, its slider, and NumUpDwn_Cnfg_GnFrqFl_Tmr.
    ''' The handler of that mirror writes back into this up-down, so a user edit in either up-down
    ''' reaches all of them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFlTmr.ValueChanged
        If AllEvntEnb Then
            ' Assigning TrackBar.Value from code does not raise Scroll, so the slider does not
            ' echo the value back. The slider's Minimum to Maximum must cover every value the
            ' up-down allows, or the assignment throws.
            TrckBr_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFlTmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires only on user input from the mouse or keyboard.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnFrqFlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFlTmr.Scroll
        If AllEvntEnb Then
            ' This assignment raises the up-down's ValueChanged, which sets the slider to the
            ' value it already has and also updates the mirror. The mirror line below then writes
            ' the same number again, which has no effect.
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFlTmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one pair with no mirror and no scaling. The Decimal value is
    ''' converted to Integer for the slider, so any fractional part is rounded to the nearest whole
    ''' number, with ties going to the even one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCTPrm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTPrm.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCTPrm.Value = NumUpDwn_Cnfg_GnCTPrm.Value
    End Sub

    ''' <summary>
    ''' This is the reverse direction of the same pair. The Integer slider value widens to Decimal
    ''' without loss.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnCTPrm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCTPrm.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCTPrm.Value = TrckBr_Cnfg_GnCTPrm.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCTSec_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCTSec.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCTSec.Value = NumUpDwn_Cnfg_GnCTSec.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnCTSec_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCTSec.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCTSec.Value = TrckBr_Cnfg_GnCTSec.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur1.Value = NumUpDwn_Cnfg_GnOvrCur1.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur1.Value = TrckBr_Cnfg_GnOvrCur1.Value
    End Sub


    Private Sub NumUpDwn_Cnfg_GnOvrCur2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCur2.Value = NumUpDwn_Cnfg_GnOvrCur2.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCur2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCur2.Value = TrckBr_Cnfg_GnOvrCur2.Value
    End Sub

    ''' <summary>
    ''' This uses the same one-to-one copy as the other plain pairs, so both controls must share the
    ''' same range and whole-number steps.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrCurMul_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCurMul.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrCurMul.Value = NumUpDwn_Cnfg_GnOvrCurMul.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrCurMul_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCurMul.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrCurMul.Value = TrckBr_Cnfg_GnOvrCurMul.Value
    End Sub

    ''' <summary>
    ''' The slider stores tenths of the up-down value. For example, 3.7 becomes 37. A value with
    ''' more than one decimal place is rounded when converted to the Integer slider value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnBlCur_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnUnBlCur.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnUnBlCur.Value = NumUpDwn_Cnfg_GnUnBlCur.Value * 10
    End Sub

    ''' <summary>
    ''' Dividing by the Decimal literal 10D performs exact Decimal division, so 37 becomes exactly
    ''' 3.7 with no binary rounding error.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnUnBlCur_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnUnBlCur.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnBlCur.Value = TrckBr_Cnfg_GnUnBlCur.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwWrn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwWrn.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnRvPwWrn.Value = NumUpDwn_Cnfg_GnRvPwWrn.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwWrn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwWrn.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwWrn.Value = TrckBr_Cnfg_GnRvPwWrn.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnRvPwLdDmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwLdDmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnRvPwLdDmp.Value = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwLdDmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwLdDmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnRvPwLdDmp.Value = TrckBr_Cnfg_GnRvPwLdDmp.Value
    End Sub

    ''' <summary>
    ''' This mirrors NumUpDwn_Cnfg_GnRevPow_Tmr. That control's handler writes back into this
    ''' up-down, so both keep the same number whichever one the user edits.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRvPwTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRvPwTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRvPwTmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRvPwTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRvPwTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRvPwTmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' The plain pair means this slider and up-down must have matching Minimum and Maximum values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdLDmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdLDmp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdLDmp.Value = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdLDmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdLDmp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdLDmp.Value = TrckBr_Cnfg_GnOvrLdLDmp.Value
    End Sub


    ''' <summary>
    ''' This is paired both ways with NumUpDwn_Cnfg_GnOvrLd_Tmr. An edit in either one bounces once
    ''' and then stops, because the returned value equals the current one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLdTmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLdTmr.Value
            '=====================================================================================================
        End If
    End Sub
    ''' <summary>
    ''' This is another unscaled pair. Assigning a value outside the slider's range throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOverCurTmr_ValueChanged(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnOverCurTmr.Value = NumUpDwn_Cnfg_GnOverCurTmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOverCurTmr_Scroll(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOverCurTmr.Value = TrckBr_Cnfg_GnOverCurTmr.Value
    End Sub


    ''' <summary>
    ''' The value is copied one-to-one, with the up-down's Decimal rounded to the slider's Integer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnUnbCurTmr_ValueChanged(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb Then TrckBr_Cnfg_GnUnbCurTmr.Value = NumUpDwn_Cnfg_GnUnbCurTmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnUnbCurTmr_Scroll(sender As System.Object, e As System.EventArgs)
        If AllEvntEnb Then NumUpDwn_Cnfg_GnUnbCurTmr.Value = TrckBr_Cnfg_GnUnbCurTmr.Value
    End Sub
    ''' <summary>
    ''' The warning limit is a plain unscaled pair with no mirror and no extra refresh.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLdWarnLimit_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLdWarnLimit.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnOvrLdWarnLimit.Value = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLdWarnLimit_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLdWarnLimit.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value = TrckBr_Cnfg_GnOvrLdWarnLimit.Value
    End Sub

    ''' <summary>
    ''' The low and high limits below are synchronised independently. Nothing here checks their
    ''' order against each other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShLLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShLLim.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLdShLLim.Value = NumUpDwn_Cnfg_GnLdShLLim.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShLLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShLLim.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShLLim.Value = TrckBr_Cnfg_GnLdShLLim.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShHLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShHLim.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLdShHLim.Value = NumUpDwn_Cnfg_GnLdShHLim.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShHLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShHLim.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShHLim.Value = TrckBr_Cnfg_GnLdShHLim.Value
    End Sub

    ''' <summary>
    ''' This is paired both ways with NumUpDwn_Cnfg_GnLdAd_Dly, whose handlers copy back into this
    ''' up-down and its own slider. One edit therefore updates four controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdDly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdShAdDly.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdDly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdDly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdShAdDly.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the up-down, its value is passed to ClmpValue with the bounds 0.5 and 1,
    ''' and the result is written back. If the result differs, ValueChanged fires and updates the
    ''' slider and the mirror as well.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.Leave
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLdShAdSbDly.Value = ClmpValue(NumUpDwn_Cnfg_GnLdShAdSbDly.Value, 0.5D, 1)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnLdShAdSbDly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdShAdSbDly.ValueChanged
        If AllEvntEnb Then
            ' The slider counts half steps. For example, 0.5 becomes 1 and 1.5 becomes 3. A value
            ' that is not a multiple of 0.5 is rounded when converted to the Integer slider value.
            TrckBr_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2

            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdShAdSbDly.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdShAdSbDly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdShAdSbDly.Scroll
        If AllEvntEnb Then
            ' Dividing by 2D gives an exact Decimal result, so a slider value of 3 becomes 1.5.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D

            '=====================================================================================================
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdShAdSbDly.Value / 2D
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' This copies to NumUpDwn_Cnfg_MnVltFl in one direction only. Nothing in this handler reads
    ''' that control back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnVltFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            ' The slider and the up-down use the same units here, with no scale factor.
            TrckBr_Cnfg_MnVltFl_Tmr.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_MnVltFl.Value = NumUpDwn_Cnfg_MnVltFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnVltFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnVltFl_Tmr.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_MnVltFl.Value = TrckBr_Cnfg_MnVltFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' Edits are forwarded to NumUpDwn_Cnfg_FrqFlTmr, which is a differently named control that
    ''' holds the same mains frequency timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MnFrqFl_Tmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_FrqFlTmr.Value = NumUpDwn_Cnfg_MnFrqFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MnFrqFl_Tmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_FrqFlTmr.Value = TrckBr_Cnfg_MnFrqFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub
    ''' <summary>
    ''' This contactor timer is stored in tenths on the slider. For example, 0.3 becomes 3 and 12.5
    ''' becomes 125.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcTrns_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcTrns_Tmr2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_CntcTrns_Tmr2.Value = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcTrns_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcTrns_Tmr2.Scroll
        ' The 10D divisor keeps the result a Decimal, so 125 becomes exactly 12.5.
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcTrns_Tmr2.Value = TrckBr_Cnfg_CntcTrns_Tmr2.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcClsPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcClsPls_Tmr2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_CntcClsPls_Tmr2.Value = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcClsPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcClsPls_Tmr2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value = TrckBr_Cnfg_CntcClsPls_Tmr2.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcOpnPls_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnPls_Tmr2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_CntcOpnPls_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnPls_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnPls_Tmr2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value = TrckBr_Cnfg_CntcOpnPls_Tmr2.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_CntcUVCoil_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcUVCoil_Tmr2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_CntcUVCoil_Tmr2.Value = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_CntcUVCoil_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcUVCoil_Tmr2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value = TrckBr_Cnfg_CntcUVCoil_Tmr2.Value / 10D
    End Sub

    ''' <summary>
    ''' The fail timer uses half steps, unlike the tenth-step contactor timers around it. For
    ''' example, 2.5 becomes 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2
    End Sub

    Private Sub TrckBr_Cnfg_CntcOpnClsFl_Tmr2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Scroll
        ' A slider value of 5 gives exactly 2.5 through Decimal division.
        If AllEvntEnb Then NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value = TrckBr_Cnfg_CntcOpnClsFl_Tmr2.Value / 2D
    End Sub
    ''' <summary>
    ''' After the pair agrees, RfrshDisplydVal is called, so the refresh happens whether the edit
    ''' came from the up-down or from the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltHys_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltHys.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltHys.Value = NumUpDwn_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Setting the up-down here also raises its ValueChanged. That sets the slider to its existing
    ''' value and calls RfrshDisplydVal a second time for the same scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltHys_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltHys.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltHys.Value = TrckBr_Cnfg_GnVltHys.Value
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' This forwards to NumUpDwn_Cnfg_GnVltFlTmr. That control is written here but is not read
    ''' anywhere in this handler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltFl_Tmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnVltFlTmr.Value = NumUpDwn_Cnfg_GnVltFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltFl_Tmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnVltFlTmr.Value = TrckBr_Cnfg_GnVltFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' This is the other side of the GnFrqFlTmr pair. Writing NumUpDwn_Cnfg_GnFrqFlTmr runs its
    ''' handler, which sets its slider and writes the unchanged value back here, and that ends the
    ''' exchange.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnFrqFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnFrqFl_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnFrqFl_Tmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = NumUpDwn_Cnfg_GnFrqFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnFrqFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnFrqFl_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnFrqFl_Tmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnFrqFlTmr.Value = TrckBr_Cnfg_GnFrqFl_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' This generator contactor timer uses the same tenth-step scaling as the contactor timers in
    ''' the earlier block.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcTrns_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcTrns_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCntcTrns_Tmr.Value = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcTrns_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcTrns_Tmr.Scroll
        ' The Decimal division is exact, so a slider value of 7 becomes 0.7.
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value = TrckBr_Cnfg_GnCntcTrns_Tmr.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcClPls_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcClPls_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCntcClPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcClPls_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcClPls_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value = TrckBr_Cnfg_GnCntcClPls_Tmr.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcOpPls_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpPls_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCntcOpPls_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpPls_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpPls_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value = TrckBr_Cnfg_GnCntcOpPls_Tmr.Value / 10D
    End Sub

    Private Sub NumUpDwn_Cnfg_GnCntcUVCoil_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcUVCoil_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcUVCoil_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value = TrckBr_Cnfg_GnCntcUVCoil_Tmr.Value / 10D
    End Sub

    ''' <summary>
    ''' The slider holds half steps. For example, 4.5 becomes 9.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnCntcOpClFl_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2
    End Sub

    Private Sub TrckBr_Cnfg_GnCntcOpClFl_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnCntcOpClFl_Tmr.Scroll
        ' Multiplying by 0.5D gives exactly the same Decimal result as dividing by 2D. A slider
        ' value of 9 becomes 4.5.
        If AllEvntEnb Then NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value = TrckBr_Cnfg_GnCntcOpClFl_Tmr.Value * 0.5D
    End Sub

    ''' <summary>
    ''' This is the reverse side of the GnRvPwTmr pair. Writing NumUpDwn_Cnfg_GnRvPwTmr updates its
    ''' slider and sends the same value back, so the exchange stops after one round.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnRevPow_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnRevPow_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnRevPow_Tmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnRvPwTmr.Value = NumUpDwn_Cnfg_GnRevPow_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnRevPow_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnRevPow_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnRevPow_Tmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnRvPwTmr.Value = TrckBr_Cnfg_GnRevPow_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse side of the GnOvrLdTmr pair. Both up-downs must accept the same range,
    ''' because each one assigns its value directly to the other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnOvrLd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrLd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnOvrLd_Tmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = NumUpDwn_Cnfg_GnOvrLd_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnOvrLd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrLd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnOvrLd_Tmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnOvrLdTmr.Value = TrckBr_Cnfg_GnOvrLd_Tmr.Value
            '=====================================================================================================
        End If
    End Sub

    ''' <summary>
    ''' This is an unscaled pair with no mirror control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLnWait_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLnWait_Tmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_GnLnWait_Tmr.Value = NumUpDwn_Cnfg_GnLnWait_Tmr.Value
    End Sub

    Private Sub TrckBr_Cnfg_GnLnWait_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLnWait_Tmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnLnWait_Tmr.Value = TrckBr_Cnfg_GnLnWait_Tmr.Value
    End Sub

    ''' <summary>
    ''' This is the reverse side of the GnLdShAdDly pair. The value is copied unscaled, so both
    ''' up-downs must share the same units and range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAd_Dly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
            '=====================================================================================================
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            ' Setting the up-down raises its ValueChanged, which sets this slider to its current
            ' value and writes the mirror. The mirror line below then repeats the same value,
            ' which has no effect.
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            'so also make armour settings configured change to the Unbound control also 
            '=====================================================================================================
            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
            '=====================================================================================================
        End If
    End Sub

#End Region

End Class
End Namespace
