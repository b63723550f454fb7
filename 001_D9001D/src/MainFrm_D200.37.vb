' Backs part of the configuration form: buttons that check or uncheck all 24 entries of one day's
' weekly-schedule list, radio buttons that enable or disable the date and time pickers, a button
' that sets up a request, and two control pairs kept in step. Most handlers act only while the
' shared AllEvntEnb flag is True; while it is False, clicks and value changes leave the other
' controls untouched. The time zone and the log period each have a numeric box and a track bar,
' and each one's handler writes the other, so the user can adjust either control.
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the day boxes and paired controls raise events to handlers declared with
    ''' Handles; each day box is filled by an All On / All Off button pair below.
    ''' </summary>
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sun As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sat As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Fri As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Thu As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Wed As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Tue As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' Paired with NumUpDwn_Cnfg_LclTmZn through a fixed offset of 12 so that signed zone values
    ''' map onto track bar positions.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Paired with NumUpDwn_Cnfg_DtLogPeriod one to one, with no offset.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_DtLogPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_DtLogPeriod As System.Windows.Forms.NumericUpDown


#Region "Package Variables"

#End Region

#Region "Package Types"


    ''' <summary>
    ''' Groups nine Integer values as one value type; assigning a variable of it copies every field.
    ''' </summary>
    Private Structure SndTypDataPars
        Dim SndTyp As Integer
        Dim UnUsed As Integer
        Dim AlarmLvl As Integer
        Dim AlarmHnd As Integer
        Dim AlarmOpn As Integer
        Dim LoAlrm As Integer
        Dim LoWarn As Integer
        Dim HiAlrm As Integer
        Dim HiWarn As Integer
    End Structure

    ''' <summary>
    ''' Groups seven Integer values as one value type, copied whole on assignment like
    ''' SndTypDataPars.
    ''' </summary>
    Private Structure INDataPars
        Dim InpFunc As Integer
        Dim LatchTyp As Integer
        Dim AlarmTyp As Integer
        Dim SmplTyp As Integer
        Dim ContcTyp As Integer
        Dim SwtchTyp As Integer
        Dim InpDly As Integer
    End Structure

#End Region

    ''' <summary>
    ''' Like the other day buttons, does nothing while AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click

        'tuesday events set to false (unchecked)
        If AllEvntEnb = True Then

            Dim i As Integer
            ' Indexes 0 to 23 are fixed, so the list must already hold at least 24 items, or
            ' SetItemChecked throws ArgumentOutOfRangeException; each call also raises the box's
            ' ItemCheck event.
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, False)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the Tuesday handler, checking instead of clearing; the remaining day
    ''' handlers differ only in day and state.
    ''' </summary>
    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click
        'wednesday events set to true (checked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, True)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click

        'wednesday events set to false (unchecked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, False)
            Next

        End If

    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click
        'thursday events set to true (checked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, True)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click

        'thursday events set to false (unchecked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, False)
            Next

        End If

    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click
        'friday events set to true (checked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, True)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click

        'friday events set to false (unchecked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
            Next

        End If

    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click
        'saturday events set to true (checked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click

        'saturday events set to false (unchecked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
            Next

        End If

    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click
        'sunday events set to true (checked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
            Next

        End If
    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click

        'sunday events set to false (unchecked)
        If AllEvntEnb = True Then

            Dim i As Integer
            For i = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Acts only when this button becomes checked; turning it off changes nothing, and the partner
    ''' handler for RdBtn_Cnfg_MdUsrTm re-enables the pickers. Unlike most handlers here, it ignores
    ''' AllEvntEnb.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RdBtn_Cnfg_MdPcTm.Checked = True Then

            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Mirror of the handler above: enables both pickers when this button becomes checked and
    ''' leaves them alone when it is unchecked.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If RdBtn_Cnfg_MdUsrTm.Checked = True Then

            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Sends nothing directly; it only sets three form fields, and does so only while AllEvntEnb is
    ''' True.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        ''Sends Time Adjust Packet to Modem
        If AllEvntEnb = True Then

            ' The request type is written before RequestPending is raised, so the type is already
            ' in place once the pending flag reads True.
            RequestType = &H9I
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If AllEvntEnb = True Then

            ' Shifts the signed zone value by 12, e.g. -5 gives position 7 and +3 gives 15; a
            ' result outside the track bar's Minimum to Maximum range throws
            ' ArgumentOutOfRangeException.
            TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12

        End If

    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If AllEvntEnb = True Then

            ' Reverses the offset, e.g. position 0 gives -12; setting Value raises ValueChanged,
            ' whose handler writes the same position back, which stops the exchange.
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If AllEvntEnb = True Then

            ' Copies the value across unchanged; the Decimal converts to the track bar's Integer,
            ' and a value out of the bar's range throws.
            TrckBr_Cnfg_DtLogPeriod.Value = NumUpDwn_Cnfg_DtLogPeriod.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If AllEvntEnb = True Then

            ' Scroll fires only on user movement, so programmatic writes to the track bar do not
            ' re-enter this handler.
            NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value

        End If

    End Sub

End Class
End Namespace
