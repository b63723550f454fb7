' Keeps the configuration screen's paired NumericUpDown and TrackBar controls in step, and reads
' the device's whole configuration into the form. Every pair mirrors its value in both directions,
' but only while AllEvntEnb is True, so code that loads many values at once can turn the mirroring
' off. A few pairs also scale the value, copy it to a second up-down, or refresh the RPM limit
' labels. GetDeviceCnfgAll unlocks reading, fills MBRdRegBuf with one holding-register read, then
' runs sixteen parsing routines over that buffer, and it enables the write buttons only if their
' results add up to 16. The calibration pair unpacks the 128-register calibration block from
' MBRdRegBuf into CnfgCalibPrm, and packs it back into MBWrRegBuf with a byte-sum checksum.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting TrackBar.Value from code raises no Scroll event, so this handler cannot bounce back
    ''' through TrckBr_Cnfg_LcdCntrst_Scroll. The bar's Minimum and Maximum must cover the up-down's
    ''' range, or the assignment throws ArgumentOutOfRangeException, and this handler has no Try
    ''' block.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_LcdCntrst.Value() = NumUpDwn_Cnfg_LcdCntrst.Value()

        End If

    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user drags the bar or moves it with the keyboard, so this is
    ''' the user-driven side of the pair. The up-down's own ValueChanged then writes the same value
    ''' back to the bar, which changes nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_LcdCntrst.Value() = TrckBr_Cnfg_LcdCntrst.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_ScrnScrlTmr.Value() = NumUpDwn_Cnfg_ScrnScrlTmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_ScrnScrlTmr.Value() = TrckBr_Cnfg_ScrnScrlTmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_BckLghOffTmr.Value() = NumUpDwn_Cnfg_BckLghOffTmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_BckLghOffTmr.Value() = TrckBr_Cnfg_BckLghOffTmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_RtcCoef.Value() = NumUpDwn_Cnfg_RtcCoef.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_RtcCoef.Value() = TrckBr_Cnfg_RtcCoef.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_FltHldOf.Value() = NumUpDwn_Cnfg_FltHldOf.Value()

        End If

    End Sub

    ''' <summary>
    ''' This bar is wired to ValueChanged rather than Scroll, as is the AlrmRly bar below, so the
    ''' handler also runs when the up-down side sets the bar from code. It writes back the value the
    ''' up-down already holds, and NumericUpDown raises ValueChanged only on a real change, so the
    ''' exchange stops there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_FltHldOf.Value() = TrckBr_Cnfg_FltHldOf.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_AlrmRly.Value() = NumUpDwn_Cnfg_AlrmRly.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_AlrmRly.Value() = TrckBr_Cnfg_AlrmRly.Value()

        End If

    End Sub

    ''' <summary>
    ''' When focus leaves the up-down, its value is passed through ClmpValue with 5 and 0 and
    ''' written back. Any change then flows through the ValueChanged handler below to the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_FlshRlyOn.Value() = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value(), 5, 0)

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged

        If (AllEvntEnb = True) Then

            ' The bar counts steps of five, so an up-down value of 25 gives bar position 5. Other
            ' values do not divide evenly, and the implicit conversion to the bar's Integer rounds
            ' them: 23 gives 4.6, which becomes position 5. If that moves the bar, its
            ' ValueChanged handler writes 25 back, snapping the up-down to a multiple of five. If
            ' the bar already sat at 5, nothing fires and 23 stays.
            TrckBr_Cnfg_FlshRlyOn.Value() = NumUpDwn_Cnfg_FlshRlyOn.Value() / 5

        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged

        If (AllEvntEnb = True) Then

            ' This is the inverse of the scaling above: position 7 sets the up-down to 35. The
            ' up-down's maximum must be at least five times the bar's maximum, or the setter
            ' throws.
            NumUpDwn_Cnfg_FlshRlyOn.Value() = TrckBr_Cnfg_FlshRlyOn.Value() * 5

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave

        If (AllEvntEnb = True) Then

            ' This is the same focus-leave treatment as FlshRlyOn, and the Off pair below uses the
            ' same five-to-one scaling in both directions.
            NumUpDwn_Cnfg_FlshRlyOff.Value() = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value(), 5, 0)

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_FlshRlyOff.Value() = NumUpDwn_Cnfg_FlshRlyOff.Value() / 5

        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_FlshRlyOff.Value() = TrckBr_Cnfg_FlshRlyOff.Value() * 5

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_Rpm1.Value() = NumUpDwn_Cnfg_Rpm1.Value()
            ' After the Rpm1 value moves, EngRpmLimLblSet is called with 255 so the RPM limit
            ' labels follow the new setting. All three Rpm pairs make this same call from both
            ' sides.
            EngRpmLimLblSet(255)

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_Rpm1.Value() = TrckBr_Cnfg_Rpm1.Value()
            EngRpmLimLblSet(255)

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_Rpm2.Value() = NumUpDwn_Cnfg_Rpm2.Value()
            EngRpmLimLblSet(255)

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_Rpm2.Value() = TrckBr_Cnfg_Rpm2.Value()
            EngRpmLimLblSet(255)

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_Rpm3.Value() = NumUpDwn_Cnfg_Rpm3.Value()
            EngRpmLimLblSet(255)

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_Rpm3.Value() = TrckBr_Cnfg_Rpm3.Value()
            EngRpmLimLblSet(255)

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_HtTemp.Value() = NumUpDwn_Cnfg_HtTemp.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_HtTemp.Value() = TrckBr_Cnfg_HtTemp.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_StrtNum.Value() = NumUpDwn_Cnfg_StrtNum.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_StrtNum.Value() = TrckBr_Cnfg_StrtNum.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_BatVltFail_Tmr.Value() = NumUpDwn_Cnfg_BatVltFail_Tmr.Value()
            ' The value is also copied into NumUpDwn_Cnfg_VFlTmr_Bat so both up-downs show one
            ' setting. That assignment raises the other control's ValueChanged when the value
            ' differs, and that control's range must accept the value.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value() = NumUpDwn_Cnfg_BatVltFail_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_BatVltFail_Tmr.Value() = TrckBr_Cnfg_BatVltFail_Tmr.Value()
            NumUpDwn_Cnfg_VFlTmr_Bat.Value() = TrckBr_Cnfg_BatVltFail_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_RpmFail_Tmr.Value() = NumUpDwn_Cnfg_RpmFail_Tmr.Value()
            ' As with the battery timer, a second up-down, NumUpDwn_Cnfg_FlTmr_Rpm, receives the
            ' same value from either side of this pair.
            NumUpDwn_Cnfg_FlTmr_Rpm.Value() = NumUpDwn_Cnfg_RpmFail_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_RpmFail_Tmr.Value() = TrckBr_Cnfg_RpmFail_Tmr.Value()
            NumUpDwn_Cnfg_FlTmr_Rpm.Value() = TrckBr_Cnfg_RpmFail_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_FlWait_Tmr.Value() = NumUpDwn_Cnfg_FlWait_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_FlWait_Tmr.Value() = TrckBr_Cnfg_FlWait_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_Prht_Tmr.Value() = NumUpDwn_Cnfg_Prht_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_Prht_Tmr.Value() = TrckBr_Cnfg_Prht_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_Crnk_Tmr.Value() = NumUpDwn_Cnfg_Crnk_Tmr.Value()
            ' The crank timer is copied to NumUpDwn_Cnfg_Tmr_Crnk. The WtSqCrnk and ColFnOvrRn
            ' pairs below copy to NumUpDwn_Cnfg_RestTmr_Crnk and NumUpDwn_Cnfg_OvrRnTmr_Fan in the
            ' same way.
            NumUpDwn_Cnfg_Tmr_Crnk.Value() = NumUpDwn_Cnfg_Crnk_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_Crnk_Tmr.Value() = TrckBr_Cnfg_Crnk_Tmr.Value()
            NumUpDwn_Cnfg_Tmr_Crnk.Value() = TrckBr_Cnfg_Crnk_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_WtSqCrnk_Tmr.Value() = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value()
            NumUpDwn_Cnfg_RestTmr_Crnk.Value() = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value() = TrckBr_Cnfg_WtSqCrnk_Tmr.Value()
            NumUpDwn_Cnfg_RestTmr_Crnk.Value() = TrckBr_Cnfg_WtSqCrnk_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_EngHt_Tmr.Value() = NumUpDwn_Cnfg_EngHt_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_EngHt_Tmr.Value() = TrckBr_Cnfg_EngHt_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_ColDwn_Tmr.Value() = NumUpDwn_Cnfg_ColDwn_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_ColDwn_Tmr.Value() = TrckBr_Cnfg_ColDwn_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_StpSlnd_Tmr.Value() = NumUpDwn_Cnfg_StpSlnd_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_StpSlnd_Tmr.Value() = TrckBr_Cnfg_StpSlnd_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_Chk_Tmr.Value() = NumUpDwn_Cnfg_Chk_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_Chk_Tmr.Value() = TrckBr_Cnfg_Chk_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_IdlSpd_Tmr.Value() = NumUpDwn_Cnfg_IdlSpd_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_IdlSpd_Tmr.Value() = TrckBr_Cnfg_IdlSpd_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_IdlHldOf_Tmr.Value() = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value() = TrckBr_Cnfg_IdlHldOf_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg__GsSlnd_Tmr.Value() = NumUpDwn_Cnfg__GsSlnd_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg__GsSlnd_Tmr.Value() = TrckBr_Cnfg__GsSlnd_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value() = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value()
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value() = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value() = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value()
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value() = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value() = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value() = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_MsgDly_J1939.Value() = NumUpDwn_Cnfg_MsgDly_J1939.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_MsgDly_J1939.Value() = TrckBr_Cnfg_MsgDly_J1939.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_SpeedAbs_J1939.Value() = NumUpDwn_Cnfg_SpeedAbs_J1939.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_SpeedAbs_J1939.Value() = TrckBr_Cnfg_SpeedAbs_J1939.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged

        If (AllEvntEnb = True) Then

            ' The bar works in tenths of the up-down's unit, so 2.5 on the up-down sets position
            ' 25.
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value() = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value() * 10

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll

        If (AllEvntEnb = True) Then

            ' Position 37 gives 3.7 on the up-down. The division yields a Double, which is
            ' converted to the Decimal Value.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value() = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value() / 10

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_SPNMask_J1939.Value() = NumUpDwn_Cnfg_SPNMask_J1939.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_SPNMask_J1939.Value() = TrckBr_Cnfg_SPNMask_J1939.Value()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged

        If (AllEvntEnb = True) Then

            TrckBr_Cnfg_FMIMask_J1939.Value() = NumUpDwn_Cnfg_FMIMask_J1939.Value()

        End If

    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll

        If (AllEvntEnb = True) Then

            NumUpDwn_Cnfg_FMIMask_J1939.Value() = TrckBr_Cnfg_FMIMask_J1939.Value()

        End If

    End Sub

    ''' <summary>
    ''' Returns 1 only when the password unlock, the register read and the sixteen parsers all
    ''' succeed. Otherwise it returns the unlock or read result that was not 1, 0 when parsing falls
    ''' short, or 0 after an exception.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Try

            Dim RetVal As Byte = 0
            Dim ErrCntr As Integer = 0

            ' The first three device type entries are copied into PrmTypInfo before reading, and
            ' only a failed register read clears them again.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            ' Nothing is read unless the unlock returns exactly 1. Any other value is reported as
            ' a password failure and returned unchanged.
            RetVal = UnLockDevCnfgRdPassWord()

            If RetVal = 1 Then

                If isGSMOverScada Then

                    ' The receive buffer is cleared so that registers the read does not fill
                    ' cannot keep data from an earlier read. On the GSM-over-SCADA link, SetMBVars
                    ' and the progress bar take MBPollTimeMin and HarmChnIxMax where the direct
                    ' link passes 64 and 30.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The flag is cleared before the read, so a failed read or a failed parse
                    ' leaves it False.
                    ReadSequenceSuccesfullyDone = False
                    RetVal = Glb_ReadHoldingRegister()

                Else

                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RetVal = Glb_ReadHoldingRegister()

                End If

                If RetVal = 1 Then
                    ' ErrCntr adds up the parsers' return values, so it counts successes. The
                    ' sixteen calls must total exactly 16, so each is expected to return 1 on
                    ' success and 0 on failure, as InitSetCnfgCalibPrm does. InitSetCnfgCalibPrm
                    ' itself is not part of this sequence.
                    ErrCntr += InitSetCnfgPrgPrm()
                    ErrCntr += InitSetCnfgElcPrm()
                    ErrCntr += InitSetCnfgEngPrm()
                    ErrCntr += InitSetCnfgExtrPrm()
                    ErrCntr += InitSetCnfgIOPrm()

                    ErrCntr += InitSetCnfgSnd01Prm()
                    ErrCntr += InitSetCnfgSnd23Prm()
                    ErrCntr += InitSetCnfgSnd45Prm()
                    ErrCntr += InitSetCnfgSnd67Prm()

                    ErrCntr += InitSetCnfgCommPrm()
                    ErrCntr += InitSetCnfgSynPrm()

                    ErrCntr += InitSetCnfgInStr1Prm()
                    ErrCntr += InitSetCnfgInStr2Prm()
                    ErrCntr += InitSetCnfgInStr3Prm()
                    ErrCntr += InitSetCnfgInStr4Prm()
                    ErrCntr += InitGSMPinNumber()

                    ' Anything other than 16, for example 15 when one block's parser returns 0,
                    ' keeps both write buttons disabled and reports a read failure.
                    If ErrCntr = 16 Then

                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True

                        TlStrp_ReadState.Text = MainControlModule.languageDict("ReadDone")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True

                    Else

                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = MainControlModule.languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' RetVal still holds 1 from the read at this point, so it is set to 0 to
                        ' report the parse failure to the caller.
                        RetVal = 0

                    End If

                Else

                    ' On a failed read, the device type copy made at the start is also cleared.
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = MainControlModule.languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False

                End If

            Else

                ' On a password failure the write buttons keep whatever state they had before this
                ' call.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = MainControlModule.languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False

            End If

            Return RetVal


        Catch ex As Exception

            ' The exception text appears only when DbgMsgOnOff is True. The buttons and
            ' ReadSequenceSuccesfullyDone keep whatever state the interrupted code had left.
            If DbgMsgOnOff = True Then
                MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")

            Return 0

        End Try
    End Function

    ''' <summary>
    ''' Transfers to object data from read byte bufer  : 
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        ' The calibration block spans 128 registers from index 0. Register 0 is the init mark and
        ' register 1 the checksum. Registers 2 to 17 hold eight 32-bit values as high and low word
        ' pairs, 18 to 119 hold 102 single-register values, and 120 to 127 hold eight
        ' bit-parameter registers. The method returns 1 once all are copied, and 0 on a bad mark
        ' or any exception.
        Try

            Dim ValIx As Integer
            Dim ActRegIx As Integer = 0
            Dim RetVal As Byte = 0

            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(ActRegIx + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(ActRegIx + 1)

            ' The mark and checksum are stored before this check. On a mark other than &HAAAA, the
            ' method returns 0 with only those two fields changed.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then Return RetVal

            For ValIx = 0 To 7 Step 1

                ' The high word comes first, so registers holding 1 and 2 give 1 * 65536 + 2 =
                ' 65538.
                CnfgCalibPrm.DRegParam(ValIx) = (MBRdRegBuf(ActRegIx + 2 + (ValIx * 2)) * 65536UI) + MBRdRegBuf(ActRegIx + 3 + (ValIx * 2))

            Next

            For ValIx = 0 To 101 Step 1

                CnfgCalibPrm.SRegParam(ValIx) = MBRdRegBuf(ActRegIx + 18 + ValIx)

            Next

            For ValIx = 0 To 7 Step 1

                ' Bit parameters are copied a whole register at a time, and no individual bits are
                ' extracted here.
                CnfgCalibPrm.BitParam(ValIx) = MBRdRegBuf(ActRegIx + 120 + ValIx)

            Next

            RetVal = 1
            Return RetVal

        Catch ex As Exception

            If DbgMsgOnOff = True Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return 0

        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgCalibPrm into MBWrRegBuf using the same layout that InitSetCnfgCalibPrm reads, so
    ''' a block that is read and packed again yields the same registers 2 to 127. It returns 1 on
    ''' success, and 0 on a bad mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Try

            Dim ValIx As Integer
            Dim ActRegIx As Integer = 0

            Dim RetVal As Byte = 0

            Dim ByteVal As UShort

            MBWrRegBuf(ActRegIx + 0) = CnfgCalibPrm.BlockInitMark
            ' Register 1 is written as 0, and the computed checksum goes to ChckSumBuf(0) rather
            ' than into the write buffer.
            MBWrRegBuf(ActRegIx + 1) = 0

            ' The mark is written before it is checked, so an invalid mark still reaches register
            ' 0 while the rest of the block is skipped.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAAI) Then Return RetVal

            For ValIx = 0 To 7

                ' The split undoes the join done on read: 65538 shifted right by 16 gives high
                ' word 1, and 65538 And 65535 gives low word 2.
                MBWrRegBuf(ActRegIx + 2 + (ValIx * 2)) = ((CnfgCalibPrm.DRegParam(ValIx) >> 16) And 65535UI)
                MBWrRegBuf(ActRegIx + 3 + (ValIx * 2)) = (CnfgCalibPrm.DRegParam(ValIx) And 65535UI)

            Next

            For ValIx = 0 To 101

                MBWrRegBuf(ActRegIx + 18 + ValIx) = CnfgCalibPrm.SRegParam(ValIx)

            Next

            For ValIx = 0 To 7

                MBWrRegBuf(ActRegIx + 120 + ValIx) = CnfgCalibPrm.BitParam(ValIx)

            Next

            ' The checksum adds the low and high byte of every register from 2 to 127, skipping
            ' the mark and checksum registers. A register holding &H1234 adds &H34 + &H12 = 70.
            ' The total is at most 126 registers times 510, which is 64260, so the UShort sum
            ' cannot overflow.
            ByteVal = 0
            For ValIx = 2 To 127

                ByteVal += (CType(MBWrRegBuf(ActRegIx + ValIx), UShort) And 255) + (CType(MBWrRegBuf(ActRegIx + ValIx), UShort) >> 8)

            Next

            ChckSumBuf(0) = ByteVal

            RetVal = 1
            Return RetVal

        Catch ex As Exception

            If DbgMsgOnOff = True Then
                MsgBox("InitGetCnfgCalibPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return 0

        End Try
    End Function

End Class
End Namespace
