' Event handlers for a configuration form. The weekly-schedule buttons switch all 24 hourly
' entries of one day's checked list on or off. The two time-mode radio buttons enable or disable
' the date and time pickers. The time-adjust button does no adjustment itself; it only sets the
' request fields RequestType, RequestPending and MBVariable.FastRqstRspns. The time-zone and
' log-period controls each keep a trackbar and a numeric up-down in step. Every handler except the
' radio buttons first checks MBVariable.AllEvntEnb and returns without acting when it is False.
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The trackbar holds the zone shifted by +12, so it has no negative positions; the numeric
    ''' up-down holds the signed zone.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Unlike the time-zone pair, this trackbar and its up-down share the same values with no
    ''' offset.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_DtLogPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_DtLogPeriod As System.Windows.Forms.NumericUpDown

    Private Structure INDataPars
        Dim InpFunc As Int32
        Dim LatchTyp As Int32
        Dim AlarmTyp As Int32
        Dim SmplTyp As Int32
        Dim ContcTyp As Int32
        Dim SwtchTyp As Int32
        Dim InpDly As Int32
    End Structure
    Private Structure SndTypDataPars
        Dim SndTyp As Int32
        Dim UnUsed As Int32
        Dim AlarmLvl As Int32
        Dim AlarmHnd As Int32
        Dim AlarmOpn As Int32
        Dim LoAlrm As Int32
        Dim LoWarn As Int32
        Dim HiAlrm As Int32
        Dim HiWarn As Int32
    End Structure

    ''' <summary>
    ''' Clears all 24 hourly entries for Tuesday. The loop assumes the list has at least 24 items,
    ''' because SetItemChecked throws ArgumentOutOfRangeException for a missing index. The handlers
    ''' below repeat this pattern for each other day, with True for "all on".
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Tues
            ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Wednes
            ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Wednes
            ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Thurs
            ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Thu
            ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Fris
            ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Fri
            ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Sats
            ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Sat
            ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Suns
            ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        For i = 0 To 23 'Sun
            ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Only the newly checked button acts, because CheckedChanged also fires on the button being
    ''' unchecked. There is no AllEvntEnb check, so the pickers follow the mode even while that flag
    ''' is False.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If RdBtn_Cnfg_MdPcTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: user-time mode unlocks the date and time pickers so a value can
    ''' be entered.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Marks request type 9 as pending and sets the fast-response flag. All three assignments are
    ''' needed together for the request to be complete.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        RequestType = 9
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' Maps the signed zone onto the trackbar; for example -5 becomes position 7. Setting Value
        ' from code does not raise Scroll, so this does not loop back. A result outside the
        ' trackbar's Minimum and Maximum throws.
        TrckBr_Cnfg_LclTmZn.Value = CInt(NumUpDwn_Cnfg_LclTmZn.Value + 12)
    End Sub
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' Reverse mapping; for example position 17 becomes +5. Assigning Value raises
        ' ValueChanged, which writes 17 back to the trackbar, leaving it unchanged.
        NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
    End Sub
    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' CInt rounds any fractional up-down value to the nearest integer, with halves going to
        ' the even integer, before it reaches the trackbar.
        TrckBr_Cnfg_DtLogPeriod.Value = CInt(NumUpDwn_Cnfg_DtLogPeriod.Value)
    End Sub
    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' Assigning Value raises ValueChanged, which sets the trackbar to the same number, so the
        ' pair settles after one round.
        NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
    End Sub

End Class
End Namespace
