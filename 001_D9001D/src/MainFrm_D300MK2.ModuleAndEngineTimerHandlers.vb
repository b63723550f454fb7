' Keeps each numeric box on the configuration screen in step with its track bar, and reads the
' whole device configuration into the form. Each pair of handlers copies one control's value to
' its partner, scaling it where the two count in different units. They act only while AllEvntEnb
' is true, so code can fill the controls with the flag off and the handlers stay silent. A few
' handlers also copy the value into a second box elsewhere on the form, or call EngRpmLimLblSet.
' GetDeviceCnfgAll unlocks the device, reads the holding registers into MBRdRegBuf, and then has
' the InitSetCnfg parsers split that buffer into blocks; InitSetCnfgCalibPrm shows how one block
' is laid out.
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies a change in the box onto the matching track bar. ValueChanged also fires when code
    ''' sets the box, and AllEvntEnb is what keeps that from spreading while values are being
    ''' loaded. CInt rounds the Decimal half to even. The assignment throws if the result lies
    ''' outside the bar's Minimum..Maximum, so the box and the bar need matching ranges.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LcdCntrst.Value = CInt(NumUpDwn_Cnfg_LcdCntrst.Value)
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user moves the bar, not when the box handler above sets it,
    ''' so this pair cannot echo. The box's own ValueChanged still runs and writes the bar back to
    ''' the position it already holds, which changes nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LcdCntrst.Value = CDec(TrckBr_Cnfg_LcdCntrst.Value)
        End If
    End Sub
    ''' <summary>
    ''' Same one-to-one mirroring as the contrast pair, with no scaling between the box and the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = CInt(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = CDec(TrckBr_Cnfg_ScrnScrlTmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BckLghOffTmr.Value = CInt(NumUpDwn_Cnfg_BckLghOffTmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = CDec(TrckBr_Cnfg_BckLghOffTmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' The coefficient box maps straight to bar positions, so any fraction typed into it is lost on
    ''' the bar side only.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RtcCoef.Value = CInt(NumUpDwn_Cnfg_RtcCoef.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RtcCoef.Value = CDec(TrckBr_Cnfg_RtcCoef.Value)
        End If
    End Sub
    ''' <summary>
    ''' The box-to-bar step here matches the plain pairs. The bar side below is wired differently.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FltHldOf.Value = CInt(NumUpDwn_Cnfg_FltHldOf.Value)
        End If
    End Sub

    ''' <summary>
    ''' This bar's handler is wired to ValueChanged rather than Scroll, so it also runs when the box
    ''' handler above sets the bar. For a whole-number box it writes back the same value.
    ''' NumericUpDown raises no event for an unchanged value, so the exchange stops after one round.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FltHldOf.Value = CDec(TrckBr_Cnfg_FltHldOf.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_AlrmRly.Value = CInt(NumUpDwn_Cnfg_AlrmRly.Value)
        End If
    End Sub

    ''' <summary>
    ''' Wired to ValueChanged like the FltHldOf bar, so changes from the keyboard, the mouse or code
    ''' all reach the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_AlrmRly.Value = CDec(TrckBr_Cnfg_AlrmRly.Value)
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves the box, its value is replaced by what ClmpValue returns for the arguments
    ''' 5 and 0. The ValueChanged handler below then moves the bar to match.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub
    ''' <summary>
    ''' The bar counts in steps of 5, so a box value of 25 puts the bar at 5. A value that is not a
    ''' multiple of 5 is rounded by CInt, half to even: 12 / 5 = 2.4 gives position 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlshRlyOn.Value = CInt(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
        End If
    End Sub

    ''' <summary>
    ''' Because this runs on ValueChanged, a box change comes back through here. Typing 12 moves the
    ''' bar to 2 if it was elsewhere, and this handler then writes 2 × 5 = 10 into the box. If the
    ''' bar was already at 2, no event fires and the box keeps 12 until Leave.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = CDec(TrckBr_Cnfg_FlshRlyOn.Value * 5)
        End If
    End Sub
    ''' <summary>
    ''' Same Leave step as the on-time box, applied to the off time.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then
            ' Same scaling by 5. A box value of 7.5 gives 1.5, which rounds half to even to
            ' position 2, and the bar handler below then sets the box to 10 if the position
            ' changed.
            TrckBr_Cnfg_FlshRlyOff.Value = CInt(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
        End If
    End Sub

    ''' <summary>
    ''' Multiplies the position by 5 to get the box value, so position 4 writes 20.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = CDec(TrckBr_Cnfg_FlshRlyOff.Value * 5)
        End If
    End Sub
    ''' <summary>
    ''' Each change to any of the three Rpm pairs, from the box or the bar, calls
    ''' EngRpmLimLblSet(255) after the partner control is updated, so that call sees both controls
    ''' already holding the new value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = CInt(NumUpDwn_Cnfg_Rpm1.Value)
            Call EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Same Rpm update as the box side. The bar position is whole, so the box receives no fraction.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = CDec(TrckBr_Cnfg_Rpm1.Value)
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = CInt(NumUpDwn_Cnfg_Rpm2.Value)
            Call EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = CDec(TrckBr_Cnfg_Rpm2.Value)
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = CInt(NumUpDwn_Cnfg_Rpm3.Value)
            Call EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = CDec(TrckBr_Cnfg_Rpm3.Value)
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Plain one-to-one pair with no extra update.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HtTemp.Value = CInt(NumUpDwn_Cnfg_HtTemp.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HtTemp.Value = CDec(TrckBr_Cnfg_HtTemp.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StrtNum.Value = CInt(NumUpDwn_Cnfg_StrtNum.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtNum.Value = CDec(TrckBr_Cnfg_StrtNum.Value)
        End If
    End Sub
    ''' <summary>
    ''' Besides the bar, the value is copied into NumUpDwn_Cnfg_VFlTmr_Bat, a second box on the form
    ''' for the same timer. The copy is taken from this box, so it keeps any fraction that the bar
    ''' rounded away.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = CInt(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' From the bar side both boxes receive the bar's whole-number position, so they end up holding
    ''' the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Same three-way copy for the Rpm fail timer, into NumUpDwn_Cnfg_FlTmr_Rpm.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = CInt(NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlWait_Tmr.Value = CInt(NumUpDwn_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = CDec(TrckBr_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Prht_Tmr.Value = CInt(NumUpDwn_Cnfg_Prht_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = CDec(TrckBr_Cnfg_Prht_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Crank timer changes are also copied into NumUpDwn_Cnfg_Tmr_Crnk.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Crnk_Tmr.Value = CInt(NumUpDwn_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Also copied into NumUpDwn_Cnfg_RestTmr_Crnk, so both boxes show one value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = CInt(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_EngHt_Tmr.Value = CInt(NumUpDwn_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = CDec(TrckBr_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = CDec(TrckBr_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = CDec(TrckBr_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Chk_Tmr.Value = CInt(NumUpDwn_Cnfg_Chk_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = CDec(TrckBr_Cnfg_Chk_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = CDec(TrckBr_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = CDec(TrckBr_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = CDec(TrckBr_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' Fan overrun timer changes are mirrored into NumUpDwn_Cnfg_OvrRnTmr_Fan as well as the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = CDec(TrckBr_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = CDec(TrckBr_Cnfg_ColFnOvrRn_Tmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' The bar position is the time zone shifted up by 12, so the bar never needs a negative
    ''' position: a zone of -3 sits at position 9.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LclTmZn.Value = CInt(NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If
    End Sub

    ''' <summary>
    ''' Undoes the shift: position 0 reads back as -12 and position 24 as 12.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LclTmZn.Value = CDec(TrckBr_Cnfg_LclTmZn.Value - 12)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = CInt(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = CDec(TrckBr_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MsgDly_J1939.Value = CInt(NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = CDec(TrckBr_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = CInt(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = CDec(TrckBr_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub
    ''' <summary>
    ''' The bar holds the pressure times 10, which keeps one decimal place in an integer position:
    ''' 2.5 becomes 25. CInt rounds half to even, so 2.55 gives 25.5 and then 26.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = CInt(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Integer / 10 yields a Double in VB, so position 37 becomes 3.7 before CDec turns it into the
    ''' Decimal the box needs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = CDec(TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10)
        End If
    End Sub
    ''' <summary>
    ''' Mask pairs use the same unscaled mapping as the timers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SPNMask_J1939.Value = CInt(NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = CDec(TrckBr_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FMIMask_J1939.Value = CInt(NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = CDec(TrckBr_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub
    ''' <summary>
    ''' Reads the full device configuration. Returns 1 only when the unlock, the register read and
    ''' every block parse all succeed. If the unlock result is not 1, that value is returned
    ''' unchanged. Any other failure gives 0. ReadSequenceSuccesfullyDone ends up true only on full
    ''' success, and the write buttons are enabled only then.
    ''' </summary>
    Function GetDeviceCnfgAll() As Byte
        Try
            Dim RetVal As Byte = 0
            Dim ItmIx As Integer = 0
            ' Copies the first three device type entries into PrmTypInfo before the read. The
            ' transfer-failure branch below clears them again.
            For ix As Integer = 0 To 2
                PrmTypInfo(ix) = DevTypInfo(ix)
            Next
            ' The read-password unlock must return 1 before any register is requested.
            RetVal = UnLockDevCnfgRdPassWord()
            If RetVal = 1 Then
                ' isGSMOverScada picks which pair of values goes to both SetMBVars and
                ' SetPrgrssBrVal: MBPollTimeMin and HarmChnIxMax, or 64 and 30. This keeps the
                ' progress bar range tied to the read being made.
                If (isGSMOverScada) Then

                    ' Clearing the buffer first means no block from an earlier read survives. A
                    ' zeroed block fails marker checks such as the &HAAAA test in
                    ' InitSetCnfgCalibPrm.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(&H80, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' Held false for the whole read, so anything checking it during the transfer
                    ' sees the read as not done.
                    ReadSequenceSuccesfullyDone = False
                    RetVal = Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(&H80, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RetVal = Glb_ReadHoldingRegister()
                End If


                ' A result of 1 from Glb_ReadHoldingRegister lets parsing start. Any other value
                ' goes to the transfer-failure branch.
                If RetVal = 1 Then
                    ' Each of these calls parses its own block of MBRdRegBuf. The write buttons
                    ' are enabled only when all of them have found their blocks.
                    ItmIx += InitSetCnfgPrgPrm()
                    ItmIx += InitSetCnfgElcPrm()
                    ItmIx += InitSetCnfgEngPrm()
                    ItmIx += InitSetCnfgExtrPrm()
                    ItmIx += InitSetCnfgIOPrm()
                    ItmIx += InitSetCnfgSnd01Prm()
                    ItmIx += InitSetCnfgSnd23Prm()
                    ItmIx += InitSetCnfgSnd45Prm()
                    ItmIx += InitSetCnfgSnd67Prm()
                    ItmIx += InitSetCnfgCommPrm()
                    ItmIx += InitSetCnfgSynPrm()
                    ItmIx += InitSetCnfgInStr1Prm()
                    ItmIx += InitSetCnfgInStr2Prm()
                    ItmIx += InitSetCnfgInStr3Prm()
                    ItmIx += InitSetCnfgInStr4Prm()
                    ItmIx += InitGSMPinNumber()
                    ' 16 is the number of calls above, so this test passes when every one of them
                    ' adds 1. A single block that returns 0 leaves the sum short.
                    If ItmIx = 16 Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' RetVal is forced to 0 so the caller sees a failure even though the
                        ' register read itself returned 1.
                        RetVal = 0
                    End If
                Else
                    ' The register read failed: writing is blocked and the type info copied at the
                    ' start is dropped.
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                ' Unlock failed: only the progress bar, the status text and the done flag change
                ' here. The write buttons keep their current state.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If
            Return RetVal
        Catch ex As Exception
            ' DummyPrint is false, so the message box never shows. Any exception ends as a
            ' ReadFail with result 0.
            Dim DummyPrint As Boolean = False
            If (DummyPrint) Then MsgBox("GetDeviceCnfgAll() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Parses a calibration block starting at ArrIx, which is 0 here. Word 0 is the marker and word
    ''' 1 the checksum. Words 2..17 hold eight 32-bit values, words 18..119 hold 102 single
    ''' registers, and words 120..127 hold eight bit words, 128 registers in all. Returns 1 when the
    ''' block is parsed and 0 otherwise.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Try
            Dim retVal As Byte = 0
            Dim ArrIx As Integer = 0
            Dim i As Integer
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(0 + ArrIx)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(1 + ArrIx)

            ' Returns 0 when the marker is not &HAAAA. By then BlockInitMark and BlockChckSum have
            ' already been overwritten, but the parameter arrays keep their old contents.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                Return retVal
            End If

            ' Each value spans two registers with the high word first. Multiplying by &H10000UI
            ' shifts the first register into the upper 16 bits: &H0001 and &H86A0 give &H186A0,
            ' which is 100000.
            For i = 0 To 7
                CnfgCalibPrm.DRegParam(i) = (MBRdRegBuf(ArrIx + 2 + i * 2) * &H10000UI) + MBRdRegBuf(ArrIx + 2 + i * 2 + 1)
            Next

            ' These start at 2 + 8 × 2 = 18 and run to 18 + 101 = 119, leaving the next free index
            ' at 120.
            For i = 0 To 101
                CnfgCalibPrm.SRegParam(i) = MBRdRegBuf(ArrIx + 18 + i)
            Next
            ' The last bit word sits at 120 + 7 = 127, the end of the 128-register block.
            For i = 0 To 7
                CnfgCalibPrm.BitParam(i) = MBRdRegBuf(ArrIx + 120 + i)
            Next
            retVal = 1
            Return retVal
        Catch ex As Exception
            ' An exception, such as a buffer shorter than the block, returns 0 with no message,
            ' and the fields may be only partly filled.
            Dim DummyPrint As Boolean = False
            If (DummyPrint) Then MsgBox("InitSetCnfgCalibPrm()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
End Class
End Namespace
