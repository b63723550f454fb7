' Keeps each configuration setting's numeric box and track bar showing the same value, and loads
' or packs the device configuration held in Modbus-style register buffers. Every sync handler acts
' only while AllEvntEnb is True; while it is False, assigning a control's Value changes nothing
' else. GetDeviceCnfgAll unlocks the device and reads registers into MBRdRegBuf. It then runs
' sixteen block decoders over that buffer and enables the write buttons only when all of them
' report success. The calibration pair decodes a 128-register block from MBRdRegBuf into
' CnfgCalibPrm and packs it back into MBWrRegBuf with a byte checksum.
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting TrackBar.Value from code does not raise Scroll, so this copy does not come back into
    ''' the handler below. Both controls need matching ranges, because assigning an out-of-range
    ''' Value throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If
    End Sub
    ''' <summary>
    ''' Scroll fires only when the bar is moved by mouse or keyboard. The assignment below raises
    ''' the box's ValueChanged, which writes the same value back to the bar and so raises nothing
    ''' further.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub

    ''' <summary>
    ''' Same one-to-one pattern as the contrast pair: the box's ValueChanged drives the bar, and the
    ''' bar's Scroll drives the box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Box and bar copy values one to one, so their Minimum and Maximum must agree or the copy
    ''' throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If
    End Sub
    ''' <summary>
    ''' Unlike most bars here, this handler is wired to ValueChanged, so it also runs when the box
    ''' above sets the bar from code. The exchange stops because a control raises ValueChanged only
    ''' when the assigned value differs from its current one.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If
    End Sub
    ''' <summary>
    ''' Wired to ValueChanged like the pair above, so a change from either side triggers one extra
    ''' handler call that assigns an equal value and ends there.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub


    ''' <summary>
    ''' When focus leaves the box, its value is passed through ClmpValue with 5 and 0 and written
    ''' back. If the result differs, this raises ValueChanged and resyncs the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub
    ''' <summary>
    ''' The bar counts steps of 5, so a box value of 35 sets the bar to 7. The Decimal quotient is
    ''' rounded when converted to Integer: 12 gives 2.4 and then 2. If the bar's step changes, its
    ''' ValueChanged handler then writes 2 * 5 = 10 back into the box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
        End If
    End Sub
    ''' <summary>
    ''' Inverse of the scaling above: bar step 7 puts 35 in the box, so the box's Maximum must reach
    ''' five times the bar's.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub

    ''' <summary>
    ''' Same clamp-on-leave handling and step-of-5 scaling as the relay-on pair above.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub
    ''' <summary>
    ''' Bar value is the box value divided by 5, rounded to an integer step; for example, 20 maps to
    ''' step 4.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub

    ''' <summary>
    ''' After syncing, EngRpmLimLblSet is called with 255, so it runs with both controls already
    ''' holding the new value. All three Rpm pairs make the same call from both directions.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Same sync-then-EngRpmLimLblSet(255) sequence as the first Rpm pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
        End If
    End Sub


    ''' <summary>
    ''' Also copies the value into NumUpDwn_Cnfg_VFlTmr_Bat, so the same timer shown in two places
    ''' stays equal. That box's range must admit every value of this pair, or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' A bar move updates both the paired box and the mirrored battery-voltage timer box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub


    ''' <summary>
    ''' Mirrors into NumUpDwn_Cnfg_FlTmr_Rpm the same way the battery-voltage timer mirrors into its
    ''' second box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub


    ''' <summary>
    ''' Copies the value into NumUpDwn_Cnfg_Tmr_Crnk as well, keeping the second display of this
    ''' timer equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub


    ''' <summary>
    ''' Mirrors into NumUpDwn_Cnfg_RestTmr_Crnk as well as the paired bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_EngHt_Tmr.Value = NumUpDwn_Cnfg_EngHt_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = NumUpDwn_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Chk_Tmr.Value = NumUpDwn_Cnfg_Chk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub


    ''' <summary>
    ''' Mirrors into NumUpDwn_Cnfg_OvrRnTmr_Fan as well as the paired bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MsgDly_J1939.Value = NumUpDwn_Cnfg_MsgDly_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The bar holds tenths as integers, so a box value of 2.5 sets the bar to 25. The bar's range
    ''' must therefore be ten times the box's.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If (AllEvntEnb = True) Then
            ' Dividing by 10.0 turns bar 25 back into 2.5. The bar's Scroll does not fire on the
            ' assignment above, so these two handlers never call each other.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10.0
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SPNMask_J1939.Value = NumUpDwn_Cnfg_SPNMask_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FMIMask_J1939.Value = NumUpDwn_Cnfg_FMIMask_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub


    ''' <summary>
    ''' Returns 1 only when the unlock, the register read and all sixteen decoders succeed.
    ''' Otherwise it returns the unlock or read result that failed, 0 after a decode failure, or 0
    ''' from the False returned when an exception is caught.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Try
            Dim RetVal As Integer = 0
            Dim ReadCmdRetVal As Byte = 0

            ' Copies the three device type entries first, so PrmTypInfo describes the device even
            ' if decoding later fails; only a failed register read clears it again.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            ' Nothing is read unless the unlock returns exactly 1. Any other value goes to the
            ' password-failure branch and is returned unchanged.
            ReadCmdRetVal = UnLockDevCnfgRdPassWord()

            If (ReadCmdRetVal = 1) Then

                ' Both paths clear the read buffer first, so no values from an earlier read remain
                ' in it. They differ only in the poll arguments passed to SetMBVars and
                ' SetPrgrssBrVal; both pass 128 first.
                If (isGSMOverScada = True) Then
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' ReadSequenceSuccesfullyDone is cleared before the read and set True only
                    ' after every block decodes.
                    ReadSequenceSuccesfullyDone = False
                    ReadCmdRetVal = Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    ReadCmdRetVal = Glb_ReadHoldingRegister()
                End If

                ' Decoding starts only when the read returns exactly 1.
                If (ReadCmdRetVal = 1) Then

                    ' Sixteen decoder results are added into RetVal; the read counts as good only
                    ' when the total is 16, as it is when each returns 1.
                    RetVal += InitSetCnfgPrgPrm()

                    RetVal += InitSetCnfgElcPrm()

                    RetVal += InitSetCnfgEngPrm()

                    RetVal += InitSetCnfgExtrPrm()

                    RetVal += InitSetCnfgIOPrm()

                    RetVal += InitSetCnfgSnd01Prm()
                    RetVal += InitSetCnfgSnd23Prm()
                    RetVal += InitSetCnfgSnd45Prm()
                    RetVal += InitSetCnfgSnd67Prm()

                    RetVal += InitSetCnfgCommPrm()

                    RetVal += InitSetCnfgSynPrm()

                    RetVal += InitSetCnfgInStr1Prm()
                    RetVal += InitSetCnfgInStr2Prm()
                    RetVal += InitSetCnfgInStr3Prm()
                    RetVal += InitSetCnfgInStr4Prm()

                    RetVal += InitGSMPinNumber()

                    ' 16 equals the number of decoder calls above. One decoder returning 0 leaves
                    ' the total at 15 and sends control to the failure branch, so adding or
                    ' removing a call requires changing this number.
                    If RetVal = 16 Then

                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True

                    Else

                        ' Write buttons stay disabled so a partly decoded configuration cannot be
                        ' sent to the device or saved.
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Forced to 0 so the caller sees failure even though the register read
                        ' itself returned 1; PrmTypInfo is kept in this branch.
                        ReadCmdRetVal = 0

                    End If

                Else

                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    ' A failed register read also discards the device type copied at the start.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False

                End If

            Else

                ' The password branch leaves both write buttons in whatever state they already
                ' had.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If

            Return ReadCmdRetVal

        Catch ex As Exception
            ' DbgSw is a local set to False, so the message box is skipped; setting it True shows
            ' the exception text.
            Dim DbgSw As Boolean = False
            If (DbgSw = True) Then
                MsgBox("GetDeviceCnfgAll() : " & "---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            ' False converts to a Byte 0, so callers see the same failure code as a rejected read.
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Decodes the 128-register calibration block at the start of MBRdRegBuf into CnfgCalibPrm and
    ''' returns 1. If the first register is not the &amp;HAAAA init mark, it returns 0 at once and
    ''' leaves the other parameters untouched. The checksum register is stored but not compared
    ''' here.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Dim i, j As Integer
        Dim RtrnCode As Byte = 0
        Dim DbgSw As Boolean

        Try
            ' j is the block's offset in the buffer, and every index below is relative to it.
            j = 0

            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(j + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(j + 1)
            If (CnfgCalibPrm.BlockInitMark <> &HAAAA) Then
                Return RtrnCode
            End If

            For i = 0 To 7
                ' Registers 2 to 17 hold eight 32-bit values, high word first. If registers 2 and
                ' 3 hold 1 and 2, DRegParam(0) = 1 * 65536 + 2 = 65538; the UInteger suffix keeps
                ' the product unsigned.
                CnfgCalibPrm.DRegParam(i) = MBRdRegBuf(j + 2 + i * 2) * 65536UI + MBRdRegBuf(j + 3 + i * 2)
            Next
            ' Registers 18 to 119 carry 102 single-register values and 120 to 127 the eight
            ' BitParam entries, so the block ends exactly at register 127.
            For i = 0 To 101
                CnfgCalibPrm.SRegParam(i) = MBRdRegBuf(j + 18 + i)
            Next
            For i = 0 To 7
                CnfgCalibPrm.BitParam(i) = MBRdRegBuf(j + 120 + i)
            Next

            RtrnCode = 1
            Return RtrnCode


        Catch ex As Exception
            DbgSw = False
            If (DbgSw = True) Then
                MsgBox("InitSetCnfgCalibPrm()  : " & "---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An exception, for instance an index past an array's end, returns False, which
            ' converts to 0.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgCalibPrm into the first 128 registers of MBWrRegBuf, using the same layout that
    ''' InitSetCnfgCalibPrm reads, and stores a byte-sum checksum in ChckSumBuf(0). Returns 1 when
    ''' packed and 0 when the mark check fails or an exception is caught.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Dim i, j As Integer
        Dim ChckSum As UInt16
        Dim RtrnCode As Byte = 0
        Dim DbgSw As Boolean

        Try
            j = 0

            MBWrRegBuf(j + 0) = CnfgCalibPrm.BlockInitMark
            ' Register 1 is written as 0. The computed checksum goes to ChckSumBuf(0), not into
            ' this register.
            MBWrRegBuf(j + 1) = 0

            ' The mark and the zero are written before this check, so a block without &HAAAA still
            ' changes registers 0 and 1 but packs nothing else.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAA) Then
                Return RtrnCode
            End If

            For i = 0 To 7
                ' Splits each 32-bit value into high and low words, the reverse of the decode:
                ' 65538 gives 1 in register 2 and 2 in register 3.
                MBWrRegBuf(j + 2 + i * 2) = (CnfgCalibPrm.DRegParam(i) >> 16) And &HFFFF
                MBWrRegBuf(j + 3 + i * 2) = CnfgCalibPrm.DRegParam(i) And &HFFFF
            Next
            For i = 0 To 101
                MBWrRegBuf(j + 18 + i) = CnfgCalibPrm.SRegParam(i)
            Next
            For i = 0 To 7
                MBWrRegBuf(j + 120 + i) = CnfgCalibPrm.BitParam(i)
            Next

            ChckSum = 0
            ' Sums the low and high byte of registers 2 to 127, skipping the mark and checksum
            ' slots; a register of &H1234 adds &H12 + &H34 = 70. With 16-bit registers, each adds
            ' at most 510 and all 126 add at most 64260, which fits in UInt16.
            For i = 2 To 127
                ChckSum += (MBWrRegBuf(j + i) And &HFF) + (MBWrRegBuf(j + i) >> 8)
            Next i
            ChckSumBuf(0) = ChckSum

            RtrnCode = 1
            Return RtrnCode

        Catch ex As Exception
            DbgSw = False
            If (DbgSw = True) Then
                MsgBox("InitGetCnfgCalibPrm() : " & "---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return False
        End Try
    End Function


End Class
End Namespace
