' Handlers for the configuration form's weekly schedule, module time and data log period controls.
' Each day's All On and All Off buttons check or clear that day's 24 list items. The time source
' radio buttons switch the date and time pickers on or off. The time adjust button queues request
' type 9 by raising flags. The time zone and log period numeric boxes are kept in step with their
' track bars. Every handler except the two radio button handlers acts only while
' MBVariable.AllEvntEnb is true; while it is false, control changes are not propagated or queued.
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Value type with seven Integer fields; as a Structure, assigning it copies every field rather
    ''' than sharing one instance.
    ''' </summary>
    Private Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

    ''' <summary>
    ''' Value type with nine Integer fields, copied whole on assignment like any Structure.
    ''' </summary>
    Private Structure SndTypDataPars
        Public SndTyp As Integer
        Public UnUsed As Integer
        Public AlarmLvl As Integer
        Public AlarmHnd As Integer
        Public AlarmOpn As Integer
        Public LoAlrm As Integer
        Public LoWarn As Integer
        Public HiAlrm As Integer
        Public HiWarn As Integer
    End Structure

    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click
        If MBVariable.AllEvntEnb Then
            ' Indices 0 through 23 cover 24 items. SetItemChecked throws
            ' ArgumentOutOfRangeException if the list holds fewer items.
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(P, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other day buttons, with only the target list box and the checked value
    ''' changing.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(P, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(P, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(P, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(P, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(P, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(P, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Setting items one at a time raises the list box's ItemCheck event once per item whose state
    ''' changes.
    ''' </summary>
    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(P, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(P, False)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(P, True)
            Next
        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click
        If MBVariable.AllEvntEnb Then
            For P As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(P, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button is checked and when it is unchecked. Only the
    ''' checked case acts, and re-enabling the pickers is left to the user time button's handler.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub

    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If MBVariable.AllEvntEnb = True Then
            ' RequestType is assigned before RequestPending becomes true, so the pending request
            ' already carries its type when the flag is seen. FastRqstRspns is set as well.
            RequestType = 9
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged

        If MBVariable.AllEvntEnb = True Then
            ' The track bar uses the same scale shifted by 12, so a zone of -12 maps to position 0
            ' and +5 to 17. The result must fall within the track bar's Minimum and Maximum or the
            ' assignment throws. Convert.ToInt32 rounds a fractional Decimal to the nearest even
            ' integer.
            TrckBr_Cnfg_LclTmZn.Value = Convert.ToInt32(NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll

        If MBVariable.AllEvntEnb = True Then
            ' Reverse mapping: position 17 gives a zone of 5. This assignment raises ValueChanged,
            ' which writes the same position back. Scroll comes only from user movement, so the
            ' pair does not loop.
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged

        If MBVariable.AllEvntEnb = True Then
            ' No offset here: the numeric box and track bar share one scale, so a period of 30
            ' puts the track bar at 30.
            TrckBr_Cnfg_DtLogPeriod.Value = Convert.ToInt32(NumUpDwn_Cnfg_DtLogPeriod.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll

        If MBVariable.AllEvntEnb = True Then
            ' The track bar value must also fit the numeric box's Minimum and Maximum, or setting
            ' Value throws ArgumentOutOfRangeException.
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
        End If
    End Sub
End Class
End Namespace
