' Keeps each pair of numeric box and track bar on the configuration form showing the same setting,
' copying a change on either side to the other. Some pairs scale or offset the value on the way,
' and some also copy it into a second numeric box or rerun EngRpmLimLblSet. Every handler does
' nothing while MBVariable.AllEvntEnb is false, so code that loads values into the controls can
' clear that flag to stop the echo. GetDeviceCnfgAll unlocks the device with a read password,
' reads holding registers into the shared MBVariable.MBRdRegBuf, and then runs a fixed series of
' InitSetCnfg routines. InitSetCnfgCalibPrm unpacks a calibration block from the start of that
' same buffer.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based sender index 3 belongs to the fourth sender's input-type box. When the selected
    ''' item is the placeholder "---", FindIndexSetSenderTable is skipped, but SetMaxValSndCntrl
    ''' still runs for that index.
    ''' </summary>
    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged
        Dim _SndIx As Integer
        ' The same gate wraps every handler in this file. With AllEvntEnb false, a control can be
        ' set from code without its partner being touched.
        If MBVariable.AllEvntEnb Then
            _SndIx = 3
            If CmbBx_InpTyp_Snd4.SelectedItem.ToString() <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString(), _SndIx)
            SetMaxValSndCntrl(_SndIx)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        ' CInt rounds the decimal to the nearest integer, with halves going to the even neighbour,
        ' because a track bar holds only whole numbers. Both controls need matching Minimum and
        ' Maximum, since assigning a Value outside that range throws.
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_LcdCntrst.Value = CInt(NumUpDwn_Cnfg_LcdCntrst.Value)
    End Sub

    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        ' TrackBar.Scroll fires only for user movement, so setting the numeric box here does not
        ' loop back. The numeric box's ValueChanged then sets the track bar to the value it
        ' already has, and no further event is raised.
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_ScrnScrlTmr.Value = CInt(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_BckLghOffTmr.Value = CInt(NumUpDwn_Cnfg_BckLghOffTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        ' The RTC coefficient pair copies the value one to one, like the other plain pairs in this
        ' file.
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_RtcCoef.Value = CInt(NumUpDwn_Cnfg_RtcCoef.Value)
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_FltHldOf.Value = CInt(NumUpDwn_Cnfg_FltHldOf.Value)
    End Sub

    ''' <summary>
    ''' This handler is bound to ValueChanged rather than Scroll, so changes to the track bar made
    ''' from code are also copied back. The round trip with the numeric handler above stops once
    ''' both hold equal values, because neither control raises ValueChanged for an unchanged value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_AlrmRly.Value = CInt(NumUpDwn_Cnfg_AlrmRly.Value)
    End Sub

    ''' <summary>
    ''' Bound to ValueChanged like the hold-off pair above, so the alarm relay pair echoes both ways
    ''' until the two values agree.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        ' Runs when focus leaves the box rather than on each change, so the typed value is passed
        ' through ClmpValue with the arguments 5 and 0 only once editing ends, and the result is
        ' written back.
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5D, 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' The track bar holds the value divided by 5, rounded. For example, 12 gives CInt(2.4) = 2
        ' and 13 gives CInt(2.6) = 3.
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_FlshRlyOn.Value = CInt(NumUpDwn_Cnfg_FlshRlyOn.Value / 5D)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' Because this handler listens to ValueChanged, the step above feeds straight back here. A
        ' typed 12 becomes track value 2, and then the numeric box becomes 2 * 5 = 10, so the box
        ' settles on a multiple of 5.
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5D, 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        ' Same divide-by-5 mapping as the relay-on pair. A value of 23 becomes track value
        ' CInt(4.6) = 5 and is then echoed back as 25.
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_FlshRlyOff.Value = CInt(NumUpDwn_Cnfg_FlshRlyOff.Value / 5D)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        ' Multiplies back by 5. The numeric box's range must cover five times the track bar's
        ' Maximum, or the assignment throws.
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = CInt(NumUpDwn_Cnfg_Rpm1.Value)
            ' Each of the three RPM pairs calls EngRpmLimLblSet with the same argument 255 after
            ' copying the value, so that routine reruns whichever control changed.
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            ' The track bar path makes the same call. Setting the numeric box first also raises
            ' its ValueChanged, so EngRpmLimLblSet may run twice for one scroll.
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = CInt(NumUpDwn_Cnfg_Rpm2.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = CInt(NumUpDwn_Cnfg_Rpm3.Value)
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_HtTemp.Value = CInt(NumUpDwn_Cnfg_HtTemp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_StrtNum.Value = CInt(NumUpDwn_Cnfg_StrtNum.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = CInt(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            ' The value is also mirrored into NumUpDwn_Cnfg_VFlTmr_Bat, a second box for the same
            ' timer, so both views stay equal whichever one the user edits here. The copy comes
            ' from the numeric value, not the rounded track value.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            ' On the scroll path both boxes take the track bar's integer value.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = CInt(NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            ' The RPM fail timer is mirrored into NumUpDwn_Cnfg_FlTmr_Rpm in the same way as the
            ' battery-voltage timer.
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_FlWait_Tmr.Value = CInt(NumUpDwn_Cnfg_FlWait_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_Prht_Tmr.Value = CInt(NumUpDwn_Cnfg_Prht_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_Crnk_Tmr.Value = CInt(NumUpDwn_Cnfg_Crnk_Tmr.Value)
            ' The crank timer is mirrored into NumUpDwn_Cnfg_Tmr_Crnk.
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = CInt(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            ' The wait-between-crank timer is mirrored into NumUpDwn_Cnfg_RestTmr_Crnk.
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_EngHt_Tmr.Value = CInt(NumUpDwn_Cnfg_EngHt_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_ColDwn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_StpSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_Chk_Tmr.Value = CInt(NumUpDwn_Cnfg_Chk_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_IdlSpd_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_IdlHldOf_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg__GsSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            ' The fan overrun timer is mirrored into NumUpDwn_Cnfg_OvrRnTmr_Fan.
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_SNTP_RfrshRt.Value = CInt(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        ' Time-zone hours are shifted by +12 because a track bar position is kept non-negative
        ' here. For example, -12 maps to position 0, 0 maps to 12 and +3 maps to 15.
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_LclTmZn.Value = CInt(NumUpDwn_Cnfg_LclTmZn.Value + 12D)
    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        ' The reverse shift: position 15 becomes +3 and position 0 becomes -12.
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = CInt(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_MsgDly_J1939.Value = CInt(NumUpDwn_Cnfg_MsgDly_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_SpeedAbs_J1939.Value = CInt(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        ' The pressure is stored on the track bar in tenths. For example, 2.5 becomes 25.
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = CInt(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10D)
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        ' VB's / operator returns a Double, and CDec converts it back to Decimal. Position 25
        ' therefore becomes 2.5.
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = CDec(TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10)
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_SPNMask_J1939.Value = CInt(NumUpDwn_Cnfg_SPNMask_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then TrckBr_Cnfg_FMIMask_J1939.Value = CInt(NumUpDwn_Cnfg_FMIMask_J1939.Value)
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If MBVariable.AllEvntEnb Then NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
    End Sub

    ''' <summary>
    ''' Reads the whole configuration from the device. It returns 1 only when both the password
    ''' unlock and the register read return 1. Otherwise it returns the failing step's result, or 0
    ''' after an exception. ReadSequenceSuccesfullyDone and the write buttons report the outcome to
    ''' the rest of the form.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte

        Try
            Dim _RetVal As Byte = 0
            Dim _Res As Integer = 0

            ' The three device-type entries are copied into PrmTypInfo before reading. A failed
            ' read clears PrmTypInfo again further down.
            MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)
            MBVariable.PrmTypInfo(1) = MBVariable.DevTypInfo(1)
            MBVariable.PrmTypInfo(2) = MBVariable.DevTypInfo(2)

            ' -----------------------------------------------------------------
            _RetVal = UnLockDevCnfgRdPassWord()

            ' The read goes ahead only when the unlock returns exactly 1. Any other value takes
            ' the PasswordFail branch and is returned unchanged.
            If _RetVal = 1 Then

                '-----------------------------------------------------------
                If isGSMOverScada Then
                    ' The shared read buffer is zeroed first, so nothing left from an earlier read
                    ' can be parsed as new data.
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    ' Over the GSM link, the second and third arguments come from MBPollTimeMin
                    ' and HarmChnIxMax instead of the fixed &H40 and &H1E used on the direct path.
                    ' The progress bar is started with the same pair.
                    MBVariable.SetMBVars(&H80, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)

                    TlStrp_ReadState.Text = languageDict("ReadStarted")

                    ' Cleared before the read starts, so the flag stays false on every path except
                    ' full success.
                    ReadSequenceSuccesfullyDone = False

                    _RetVal = MBVariable.Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    MBVariable.SetMBVars(&H80, &H40, &H1E)
                    SetPrgrssBrVal(True, &H40, &H1E, 1, 0)

                    TlStrp_ReadState.Text = languageDict("ReadStarted")

                    ReadSequenceSuccesfullyDone = False

                    _RetVal = MBVariable.Glb_ReadHoldingRegister()
                End If
                '-----------------------------------------------------------

                If _RetVal = 1 Then

                    ' Each initializer's Byte result is added into _Res. The order of the calls is
                    ' kept as listed.
                    _Res += InitSetCnfgPrgPrm()
                    _Res += InitSetCnfgElcPrm()
                    _Res += InitSetCnfgEngPrm()
                    _Res += InitSetCnfgExtrPrm()
                    _Res += InitSetCnfgIOPrm()
                    _Res += InitSetCnfgSnd01Prm()
                    _Res += InitSetCnfgSnd23Prm()
                    _Res += InitSetCnfgSnd45Prm()
                    _Res += InitSetCnfgSnd67Prm()
                    _Res += InitSetCnfgCommPrm()
                    _Res += InitSetCnfgSynPrm()
                    _Res += InitSetCnfgInStr1Prm()
                    _Res += InitSetCnfgInStr2Prm()
                    _Res += InitSetCnfgInStr3Prm()
                    _Res += InitSetCnfgInStr4Prm()

                    'Cnfg Comm Prm  Part-3 (GSM Pin Number, 1 Reg Conv to 4 Dgt Pin Number)
                    _Res += InitGSMPinNumber()

                    ' ---------- All Parameters Read done ----------
                    Btn_WrToDev.Enabled = True
                    ' Writing back to the device or to a file is enabled only after a complete
                    ' read. On a failed read both buttons are disabled.
                    Btn_WrToFile.Enabled = True
                    TlStrp_ReadState.Text = languageDict("ReadDone")
                    ' The progress bar is stopped with the arguments &H40 and &H20 on every exit
                    ' path, including the password and exception branches.
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                    ReadSequenceSuccesfullyDone = True
                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    ' Clears the type information copied at the start, so a failed read does not
                    ' leave it looking valid.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If

            Else
                ' The password-fail branch does not touch the write buttons, so they keep whatever
                ' state an earlier read left.
                SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If

            ' Returns the read result on the unlocked path, or the unlock result when the password
            ' step failed.
            Return _RetVal

        Catch ex As Exception
            If (IsEnDbgLog) Then
                ' The exception message is shown only when IsEnDbgLog is set. Otherwise the
                ' failure appears only as the ReadFail status text and a return value of 0.
                MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, &H40, &H20, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks a calibration block from register 0 of MBRdRegBuf. Register 0 is the marker and
    ''' register 1 the checksum. Registers 2 to 17 hold eight 32-bit values as high/low pairs, 18 to
    ''' 119 hold 102 single registers, and 120 to 127 hold eight bit parameters, so 128 registers
    ''' are used. Returns 1 when unpacked and 0 otherwise.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Try
            Dim _RetVal As Byte = 0
            ' _I is the block's base offset in the buffer. Every index below is relative to it, so
            ' changing _I moves the whole block.
            Dim _J As Integer, _I As Integer = 0

            ' ---------- CnfgCalib BlockInitMark & BlockChckSum  ----------
            _RetVal = 0

            CnfgCalibPrm.BlockInitMark = MBVariable.MBRdRegBuf(_I + 0)
            CnfgCalibPrm.BlockChckSum = MBVariable.MBRdRegBuf(_I + 1)

            ' Without the &HAAAA marker, only BlockInitMark and BlockChckSum are updated and 0 is
            ' returned. The other arrays keep their previous contents.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                Return _RetVal
            End If

            For _J = 0 To 7 Step 1
                ' Each 32-bit value is the high register times 65536 plus the next register. For
                ' example, registers 1 and 34464 give 65536 + 34464 = 100000.
                CnfgCalibPrm.DRegParam(_J) = MBVariable.MBRdRegBuf(_I + 2 + (_J * 2)) * 65536UI + MBVariable.MBRdRegBuf(_I + 3 + (_J * 2))
            Next _J

            For _J = 0 To 101 Step 1
                ' Offset 18 follows the marker, the checksum and the 16 registers of the eight
                ' paired values (2 + 16).
                CnfgCalibPrm.SRegParam(_J) = MBVariable.MBRdRegBuf(_I + 18 + _J)
            Next _J

            For _J = 0 To 7 Step 1
                ' Offset 120 follows the 102 single registers that start at 18 (18 + 102).
                CnfgCalibPrm.BitParam(_J) = MBVariable.MBRdRegBuf(_I + 120 + _J)
            Next _J

            ' ---------- InitCnfgCalibPrm  ----------
            _RetVal = 1


            Return _RetVal
        Catch ex As Exception
            ' Any exception, such as a buffer shorter than the 128 registers read above, returns
            ' 0. The message is shown only when debug logging is on.
            If (IsEnDbgLog) Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

End Class
End Namespace
