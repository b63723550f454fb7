' Keeps each configuration NumericUpDown and its TrackBar showing the same setting, and reads the
' device configuration into the form. Each handler copies its control's value to the partner only
' while AllEvntEnb is True. Some pairs scale by 5 or 10 between the two controls, some also copy
' into a second numeric field, and the Rpm pairs call EngRpmLimLblSet after each change.
' GetDeviceCnfgAll unlocks the device, reads holding registers into MBRdRegBuf and runs sixteen
' InitSet decoders, enabling the write buttons only when their results add up to 16. The
' calibration routines map a 128-register block between CnfgCalibPrm and the read and write
' buffers, and the write side also builds a byte-sum checksum in ChckSumBuf(0).
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

#Region "D1.02 Arayuz kisminda tetiklenen olaylar burada tanimlanmistir."

    ''' <summary>
    ''' Every handler in this file tests AllEvntEnb first, so code that fills the controls while the
    ''' flag is False loads values without the partner being rewritten. Assigning a value outside
    ''' the partner's Minimum..Maximum throws (ArgumentOutOfRangeException on a NumericUpDown,
    ''' ArgumentException on a TrackBar), so both controls of a pair need ranges that agree, after
    ''' any scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user moves the track bar, not when code sets Value, so the
    ''' assignment in the handler above does not come back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If
    End Sub

    ''' <summary>
    ''' Bound to ValueChanged rather than Scroll, so this handler also runs when the handler above
    ''' writes the track bar. The echo stops because the NumericUpDown then receives its own value
    ''' again and raises no further ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb Then
            ' Runs only on Leave, so a typed value stays as entered until focus moves away. The
            ' result of ClmpValue for that value with the arguments 5 and 0 is then written back,
            ' which passes through the ValueChanged handler below.
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb Then
            ' The track bar holds the field value divided by 5. The Decimal quotient is converted
            ' to the Integer Value with VB rounding, which sends halves to the even number: 15
            ' gives 3, 12 gives 2 (2.4), 12.5 gives 2 (2.5) and 17.5 gives 4 (3.5).
            TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
        End If
    End Sub

    ''' <summary>
    ''' Bound to ValueChanged, so the write from the handler above re-enters here and writes back 5
    ''' times the track value. If typing 12 moves the track bar from 3 to 2, the field is rewritten
    ''' as 10. If the track bar was already at 2, no event fires and the field keeps 12 until the
    ''' Leave handler runs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub

    ''' <summary>
    ''' The FlshRlyOff controls repeat the FlshRlyOn arrangement exactly: adjustment through
    ''' ClmpValue on Leave, division by 5 toward the track bar, and multiplication by 5 back from
    ''' it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            ' EngRpmLimLblSet is called with &HFFS, a Short literal of 255, after any change on
            ' either control of the three Rpm pairs.
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub

    ''' <summary>
    ''' Setting the field here raises its ValueChanged handler above, which also calls
    ''' EngRpmLimLblSet. A single drag step therefore calls it twice: once from that handler and
    ''' once from the line below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            ' The same value is also copied into NumUpDwn_Cnfg_VFlTmr_Bat, so that field follows
            ' every change made through this pair. Its range must accept every value this pair can
            ' produce, or the assignment throws.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            ' Writing the field here triggers its ValueChanged handler above, which writes the
            ' same value to NumUpDwn_Cnfg_VFlTmr_Bat again. The repeated assignment raises no
            ' event because the value is unchanged.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            ' NumUpDwn_Cnfg_FlTmr_Rpm follows this pair the same way NumUpDwn_Cnfg_VFlTmr_Bat
            ' follows the battery pair, with the same range requirement.
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            ' NumUpDwn_Cnfg_Tmr_Crnk receives every change made through either control of this
            ' pair.
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
            ' NumUpDwn_Cnfg_RestTmr_Crnk is kept equal to this pair's value from either direction.
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_EngHt_Tmr.Value = NumUpDwn_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = NumUpDwn_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Chk_Tmr.Value = NumUpDwn_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
            ' NumUpDwn_Cnfg_OvrRnTmr_Fan is kept equal to this pair's value from either direction.
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MsgDly_J1939.Value = NumUpDwn_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If AllEvntEnb Then
            ' The track bar works in tenths of the field value, so 2.5 becomes 25. A field with
            ' more decimal places is rounded when converted to Integer: 2.56 gives 25.6, which
            ' becomes 26.
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If AllEvntEnb Then
            ' Dividing by 10 turns track position 37 into 3.7. The field's ValueChanged then sets
            ' the track bar back to 37, which is no change.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SPNMask_J1939.Value = NumUpDwn_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FMIMask_J1939.Value = NumUpDwn_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 only when the unlock, the register read and the decoding all succeed. Returns 0
    ''' when decoding falls short of 16 or an exception is thrown. Otherwise it returns the non-1
    ''' value from the unlock or from Glb_ReadHoldingRegister. ReadSequenceSuccesfullyDone is set
    ''' True only on the full-success path.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Dim MBRdStIx As Integer
        Dim RdRtn As Byte

        Try

            RdRtn = 0
            ' MBRdStIx accumulates the Byte results of the decoders below and starts at 0 for each
            ' call.
            MBRdStIx = 0

            ' The device type bytes are copied before the unlock, so PrmTypInfo is filled even
            ' when the password fails. Only a failed register read clears it again.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)


            ' Everything else depends on this returning 1. Any other value leads to the
            ' PasswordFail status and is returned unchanged.
            RdRtn = UnLockDevCnfgRdPassWord()

            If RdRtn = 1 Then
                ' Both branches clear MBRdRegBuf, call SetMBVars with 128 as the first argument
                ' and start the progress bar. They differ only in the second and third arguments:
                ' MBPollTimeMin and HarmChnIxMax here, 64 and 30 in the other branch.
                If isGSMOverScada Then
                    ' Clearing first means any register that the read does not write stays zero
                    ' rather than keeping data from an earlier read.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, MBPollTimeMin, HarmChnIxMax)

                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The flag is lowered before the read, so it becomes True only after this
                    ' run's decoding completes fully.
                    ReadSequenceSuccesfullyDone = False
                    RdRtn = Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)

                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RdRtn = Glb_ReadHoldingRegister()
                End If

                If RdRtn = 1 Then
                    ' Every decoder is called in turn even after an earlier one fails, and their
                    ' results are summed rather than checked one by one.
                    MBRdStIx += InitSetCnfgPrgPrm()
                    MBRdStIx += InitSetCnfgElcPrm()
                    MBRdStIx += InitSetCnfgEngPrm()
                    MBRdStIx += InitSetCnfgExtrPrm()
                    MBRdStIx += InitSetCnfgIOPrm()
                    MBRdStIx += InitSetCnfgSnd01Prm()
                    MBRdStIx += InitSetCnfgSnd23Prm()
                    MBRdStIx += InitSetCnfgSnd45Prm()
                    MBRdStIx += InitSetCnfgSnd67Prm()
                    MBRdStIx += InitSetCnfgCommPrm()
                    MBRdStIx += InitSetCnfgSynPrm()

                    MBRdStIx += InitSetCnfgInStr1Prm()
                    MBRdStIx += InitSetCnfgInStr2Prm()
                    MBRdStIx += InitSetCnfgInStr3Prm()
                    MBRdStIx += InitSetCnfgInStr4Prm()
                    MBRdStIx += InitGSMPinNumber()

                    ' Sixteen decoders are called above, so a total of 16 is required. A single
                    ' decoder returning 0 leaves 15 and takes the failure branch.
                    If MBRdStIx = 16 Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True

                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        ' The progress bar is stopped with 64 and 32 on every exit path, whichever
                        ' arguments started it.
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' RdRtn is forced to 0 here because the read itself returned 1. Without
                        ' this, the caller would see 1 even though decoding failed.
                        RdRtn = 0
                    End If
                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False

                    ' Only this branch clears PrmTypInfo. A decode failure leaves the copied type
                    ' bytes in place.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)

                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")

                ReadSequenceSuccesfullyDone = False
            End If

            Return RdRtn

        Catch ex As Exception
            ' An exception at any point returns 0 and resets the status text and progress bar. It
            ' leaves the write buttons and ReadSequenceSuccesfullyDone as they were when the
            ' exception was thrown.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes the calibration block from MBRdRegBuf, starting at offset n = 0. The block holds a
    ''' mark and a checksum register, eight two-register values, 102 single registers and eight bit
    ''' registers, ending at offset 127. Returns 1 when decoded and 0 when the mark is wrong or an
    ''' exception occurs.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte

        Dim i As Integer
        Dim n As Integer
        Dim SbRtn As Byte

        Try
            SbRtn = 0
            n = 0

            ' Parameter for calibration.
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(n + 0)
            ' The checksum register is stored as read. Nothing here compares it with the data.
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(n + 1)

            ' A block without the &HAAAA mark returns 0 after storing only the mark and checksum,
            ' leaving the rest of CnfgCalibPrm unchanged.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAA) Then
                Return SbRtn
            End If

            For i = 0 To 7
                ' Each value takes two registers, high word first. Value i sits at offsets 2 + 2i
                ' and 3 + 2i, so the last pair is at 16 and 17. Registers holding 1 and 2 give 1 *
                ' 65536 + 2 = 65538.
                CnfgCalibPrm.DRegParam(i) = MBRdRegBuf(n + 2 + (i * 2)) * 65536UI + MBRdRegBuf(n + 3 + (i * 2))
            Next

            For i = 0 To 101
                ' The single registers occupy offsets 18 to 119, directly after the last
                ' double-register pair.
                CnfgCalibPrm.SRegParam(i) = MBRdRegBuf(n + 18 + i)
            Next

            For i = 0 To 7
                ' Offsets 120 to 127 close the 128-register block.
                CnfgCalibPrm.BitParam(i) = MBRdRegBuf(n + 120 + i)
            Next

            SbRtn = 1
            Return SbRtn

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes CnfgCalibPrm into MBWrRegBuf using the same offsets that InitSetCnfgCalibPrm reads,
    ''' then sums the bytes of the data registers into ChckSumBuf(0). Returns 1 on success and 0
    ''' when the mark is wrong or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte

        Dim i As Integer
        Dim n As Integer
        Dim SbRtn As Byte
        Dim ChckSumTemp As UInt16

        Try

            SbRtn = 0
            n = 0

            MBWrRegBuf(n + 0) = CnfgCalibPrm.BlockInitMark
            ' The checksum slot in the write buffer is set to zero and is not filled in below. The
            ' computed sum goes to ChckSumBuf(0) instead.
            MBWrRegBuf(n + 1) = 0

            ' The mark and the zero are written before this check, so an unmarked block still
            ' leaves those two registers set in MBWrRegBuf.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAA) Then
                Return SbRtn
            End If

            ' Parameter for calibration.
            For i = 0 To 7
                ' Each 32-bit value is split back into high and low words. For example, 65538
                ' gives 1 at offset 2 + 2i and 2 at offset 3 + 2i, matching the read side.
                MBWrRegBuf(n + 2 + (i * 2)) = (CnfgCalibPrm.DRegParam(i) >> 16) And &HFFFFUI
                MBWrRegBuf(n + 3 + (i * 2)) = CnfgCalibPrm.DRegParam(i) And &HFFFFUI
            Next

            For i = 0 To 101
                MBWrRegBuf(n + 18 + i) = CnfgCalibPrm.SRegParam(i)
            Next

            For i = 0 To 7
                MBWrRegBuf(n + 120 + i) = CnfgCalibPrm.BitParam(i)
            Next

            ChckSumTemp = 0

            ' Sums both bytes of registers 2 to 127, skipping the mark and checksum slots. A
            ' register holding 0x1234 adds 0x34 + 0x12 = 52 + 18 = 70. For 16-bit register values
            ' the largest possible total is 126 * (255 + 255) = 64260, which fits the UInt16
            ' accumulator.
            For i = 2 To 127
                ChckSumTemp = ChckSumTemp + (MBWrRegBuf(n + i) And &HFF) + (MBWrRegBuf(n + i) >> 8)
            Next

            ' Only the sum is stored here. Offset 1 of the write buffer keeps the 0 written above.
            ChckSumBuf(0) = ChckSumTemp

            SbRtn = 1

            Return SbRtn

        Catch ex As Exception
            Return 0
        End Try

    End Function


#End Region


End Class
End Namespace
