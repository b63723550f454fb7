' Keeps the alarm-limit editors of three sender groups (Snd1, Snd2, Snd3) in step with each other
' and with the shared objSenderChart_Glb settings. Each handler does nothing unless AllEvntEnb is
' true. Changing a trackbar writes value / 10 into its NumericUpDown. That raises the
' NumericUpDown's ValueChanged handler, which sets the label text and trackbar back and pushes the
' group's other limits so that low alarm < low warning < high warning < high alarm. Picking a
' sender type fills the input-type list and stores a category index in
' objSenderChart_Glb.SndTypIx. Picking an input type then calls FindIndexSetSenderTable and
' SetMaxValSndCntrl for that group.
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits Form

#Region "Sender Events"

    'Disable/Enable event for setting alarm limits for selected sender group
    Private Sub ChckBx_Snd3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, _
                                                                                                    ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged
        ' AllEvntEnb acts as a gate for every handler here, so code that fills controls
        ' programmatically can set it False to stop these cascades from running.
        If AllEvntEnb Then
            ' One handler serves all four checkboxes of group 3, so the sender is cast back and
            ' dispatched by control name.
            Dim chkbx253 As CheckBox = DirectCast(sender, CheckBox)
            ' Only Snd3 has this enable/disable handler in this partial class; groups 1 and 2 are
            ' not wired to any checkbox handler here.
            Select Case chkbx253.Name

                ' Each branch toggles the trackbar, up-down and value label belonging to its own
                ' limit.
                Case ChckBx_LowAlrmEnb_Snd3.Name
                    If ChckBx_LowAlrmEnb_Snd3.Checked Then
                        TrckBr_LowAlrm_Snd3.Enabled = True
                        NumUpDwn_LowAlrm_Snd3.Enabled = True
                        Lbl_Val_LowAlrm_Snd3.Enabled = True
                        ' MskdTxtBx_LowAlrm_Snd3 is shared by both low checkboxes, so either one
                        ' being checked enables it.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd3.Enabled = False
                        NumUpDwn_LowAlrm_Snd3.Enabled = False
                        Lbl_Val_LowAlrm_Snd3.Enabled = False
                        ' The shared low text box is disabled only when the low warning checkbox
                        ' is also unchecked; otherwise it would switch off while the other low
                        ' limit still uses it.
                        If Not ChckBx_LowWarnEnb_Snd3.Checked Then MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                ' Mirrors the low alarm branch, but it enables and disables the low warning
                ' controls while sharing the same low alarm text box.
                Case ChckBx_LowWarnEnb_Snd3.Name
                    If ChckBx_LowWarnEnb_Snd3.Checked Then
                        TrckBr_LowWarn_Snd3.Enabled = True
                        NumUpDwn_LowWarn_Snd3.Enabled = True
                        Lbl_Val_LowWarn_Snd3.Enabled = True
                        ' Checking low warning also enables the shared low alarm text box.
                        MskdTxtBx_LowAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd3.Enabled = False
                        NumUpDwn_LowWarn_Snd3.Enabled = False
                        Lbl_Val_LowWarn_Snd3.Enabled = False
                        ' Same rule from the other side: the shared box goes off only when both
                        ' low checkboxes are clear.
                        If Not ChckBx_LowAlrmEnb_Snd3.Checked Then MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If
                ' The high pair works like the low pair, with MskdTxtBx_HighAlrm_Snd3 shared
                ' between high warning and high alarm.
                Case ChckBx_HighWarnEnb_Snd3.Name
                    If ChckBx_HighWarnEnb_Snd3.Checked Then
                        TrckBr_HighWarn_Snd3.Enabled = True
                        NumUpDwn_HighWarn_Snd3.Enabled = True
                        Lbl_Val_HighWarn_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd3.Enabled = False
                        NumUpDwn_HighWarn_Snd3.Enabled = False
                        Lbl_Val_HighWarn_Snd3.Enabled = False
                        ' The shared high text box stays enabled while high alarm is still
                        ' checked.
                        If Not ChckBx_HighAlrmEnb_Snd3.Checked Then MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
                Case ChckBx_HighAlrmEnb_Snd3.Name
                    If ChckBx_HighAlrmEnb_Snd3.Checked Then
                        TrckBr_HighAlrm_Snd3.Enabled = True
                        NumUpDwn_HighAlrm_Snd3.Enabled = True
                        Lbl_Val_HighAlrm_Snd3.Enabled = True
                        MskdTxtBx_HighAlrm_Snd3.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd3.Enabled = False
                        NumUpDwn_HighAlrm_Snd3.Enabled = False
                        Lbl_Val_HighAlrm_Snd3.Enabled = False
                        ' Disables the shared high box only when high warning is unchecked as
                        ' well.
                        If Not ChckBx_HighWarnEnb_Snd3.Checked Then MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If
            End Select
        End If
    End Sub

    'Value change event for setting alarm limits for selected sender group. Updates label accordingly
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged,
                                                                                                            NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_LowAlrm_Snd1.ValueChanged
        ' Setting another NumericUpDown's Value inside this handler raises this same handler again
        ' for that control whenever the value actually changes. Corrections therefore cascade
        ' through the group until no comparison fires.
        If AllEvntEnb Then
            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' NumericUpDown.Value is Decimal; it is converted to Double so it can be compared and
            ' offset with Double literals below.
            Dim NumVal As Double = Convert.ToDouble(NumUpDwn.Value)

            ' The four up-downs of group 1 are told apart by their Name string, so renaming a
            ' control in the designer silently drops it out of this Select.
            Select Case NumUpDwn.Name


                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label text comes from CnvrtUnitToUnitStr, which is given the value and
                    ' the group's category index, so group 1 always reads SndTypIx(0).
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(0))
                    ' The trackbar works in tenths, so 25.3 becomes 253. Assigning the Double to
                    ' the Integer Value rounds it, and TrackBar rejects a result outside its
                    ' Minimum..Maximum.
                    TrckBr_LowAlrm_Snd1.Value = NumVal * 10

                    'Increment warning/alarm values to ensure low alarm limit is lower
                    If NumVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then _
                        NumUpDwn_LowWarn_Snd1.Value = NumVal + 0.1

                    ' The offsets grow by 0.1 per step (0.1, 0.2, 0.3) so the pushed limits stay
                    ' strictly ordered among themselves as well as above the new low alarm.
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then _
                        NumUpDwn_HighWarn_Snd1.Value = NumVal + 0.2

                    ' Each comparison reads the live value, which an earlier nested handler may
                    ' already have moved. Example: LowAlrm 5.0 against LowWarn 4.0, HighWarn 4.5
                    ' and HighAlrm 6.0. LowWarn becomes 5.1, its handler lifts HighWarn to 5.2,
                    ' and here 5.0 < 6.0 leaves HighAlrm alone.
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then _
                        NumUpDwn_HighAlrm_Snd1.Value = NumVal + 0.3


                ' Low warning must sit above low alarm and below both high limits, so it pushes in
                ' both directions.
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(0))
                    ' Same tenths scaling as the other trackbars.
                    TrckBr_LowWarn_Snd1.Value = NumVal * 10

                    'Increment warning/decerement alarm values to ensure low warning limit is lower than high warning limits
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then _
                        NumUpDwn_HighWarn_Snd1.Value = NumVal + 0.1

                    ' High alarm is pushed 0.2 above, one step above high warning's 0.1, so the
                    ' two high limits keep their order.
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then _
                         NumUpDwn_HighAlrm_Snd1.Value = NumVal + 0.2

                    ' Low alarm is pulled 0.1 below when the new low warning meets or undercuts
                    ' it. Like every pushed value, the result must lie within that NumericUpDown's
                    ' Minimum..Maximum or the assignment throws.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then _
                        NumUpDwn_LowAlrm_Snd1.Value = NumVal - 0.1

                ' High warning pushes high alarm upward and both low limits downward.
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = NumVal * 10

                    'Increment alarm/decerement warning values to ensure high warning limit is higher than low limits
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then _
                        NumUpDwn_HighAlrm_Snd1.Value = NumVal + 0.1

                    ' Example: HighWarn set to 2.0 with LowWarn 2.0 and LowAlrm 1.5 gives LowWarn
                    ' 1.9, and the nested handler leaves LowAlrm at 1.5 because 1.9 > 1.5.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then _
                        NumUpDwn_LowWarn_Snd1.Value = NumVal - 0.1

                    ' The 0.2 offset keeps low alarm below the 0.1-lowered low warning when both
                    ' must move.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then _
                        NumUpDwn_LowAlrm_Snd1.Value = NumVal - 0.2

                ' High alarm is the top limit, so every correction here lowers the others.
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = NumVal * 10

                    'Decrement warning/alarm values to ensure high alarm limit is higher than the other limits
                    If NumVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then _
                        NumUpDwn_HighWarn_Snd1.Value = NumVal - 0.1

                    ' Example: HighAlrm 1.0 against HighWarn 3.5, LowWarn 2.0 and LowAlrm 0.5.
                    ' HighWarn becomes 0.9, and its handler lowers LowWarn to 0.8. This test then
                    ' finds 1.0 > 0.8 and leaves it, giving 0.5, 0.8, 0.9, 1.0.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then _
                         NumUpDwn_LowWarn_Snd1.Value = NumVal - 0.2

                    ' Low alarm is lowered last, by 0.3, only if it still reaches the new high
                    ' alarm after the nested corrections.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then _
                        NumUpDwn_LowAlrm_Snd1.Value = NumVal - 0.3
            End Select
        End If
    End Sub

    'Value change event for setting alarm limits for selected sender group. Updates label accordingly
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged,
                                                                                                                    NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged
        ' Same cascade as group 1, applied to the Snd2 controls.
        If AllEvntEnb Then
            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NumVal As Double = Convert.ToDouble(NumUpDwn.Value)

            Select Case NumUpDwn.Name

                Case "NumUpDwn_LowAlrm_Snd2"
                    ' Group 2 formats its labels with category SndTypIx(1).
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = NumVal * 10

                    'Increment warning/alarm values to ensure low alarm limit is lower
                    If NumVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then _
                        NumUpDwn_LowWarn_Snd2.Value = NumVal + 0.1

                    If NumVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then _
                        NumUpDwn_HighWarn_Snd2.Value = NumVal + 0.2

                    ' As in group 1, the offsets step by 0.1 so that pushed limits do not collide.
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then _
                        NumUpDwn_HighAlrm_Snd2.Value = NumVal + 0.3

                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = NumVal * 10

                    'Increment warning/decerement alarm values to ensure low warning limit is lower than high warning limits
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then _
                        NumUpDwn_HighWarn_Snd2.Value = NumVal + 0.1

                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then _
                         NumUpDwn_HighAlrm_Snd2.Value = NumVal + 0.2

                    ' Pulls low alarm below the new low warning, the same as the group 1 rule.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then _
                        NumUpDwn_LowAlrm_Snd2.Value = NumVal - 0.1

                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = NumVal * 10

                    'Increment alarm/decerement warning values to ensure high warning limit is higher than low limits
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then _
                        NumUpDwn_HighAlrm_Snd2.Value = NumVal + 0.1

                    If NumVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then _
                        NumUpDwn_LowWarn_Snd2.Value = NumVal - 0.1

                    ' The 0.2 step keeps low alarm under the already lowered low warning.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then _
                        NumUpDwn_LowAlrm_Snd2.Value = NumVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = NumVal * 10

                    'Decrement warning/alarm values to ensure high alarm limit is higher than the other limits
                    If NumVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then _
                        NumUpDwn_HighWarn_Snd2.Value = NumVal - 0.1

                    If NumVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then _
                         NumUpDwn_LowWarn_Snd2.Value = NumVal - 0.2

                    ' Lowest correction of the high-alarm case for group 2.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then _
                        NumUpDwn_LowAlrm_Snd2.Value = NumVal - 0.3
            End Select
        End If
    End Sub

    'Value change event for setting alarm limits for selected sender group. Updates label accordingly
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged,
                                                                                                        NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged

        ' Same cascade as groups 1 and 2, applied to the Snd3 controls.
        If AllEvntEnb Then
            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim NumVal As Double = Convert.ToDouble(NumUpDwn.Value)

            Select Case NumUpDwn.Name

                Case "NumUpDwn_LowAlrm_Snd3"
                    ' Group 3 formats its labels with category SndTypIx(2).
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = NumVal * 10

                    'Increment warning/alarm values to ensure low alarm limit is lower
                    If NumVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then _
                        NumUpDwn_LowWarn_Snd3.Value = NumVal + 0.1

                    If NumVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then _
                        NumUpDwn_HighWarn_Snd3.Value = NumVal + 0.2

                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then _
                        NumUpDwn_HighAlrm_Snd3.Value = NumVal + 0.3


                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = NumVal * 10

                    'Increment warning/decerement alarm values to ensure low warning limit is lower than high warning limits
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then _
                        NumUpDwn_HighWarn_Snd3.Value = NumVal + 0.1

                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then _
                         NumUpDwn_HighAlrm_Snd3.Value = NumVal + 0.2

                    ' Low alarm drops 0.1 below a low warning that reaches it.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then _
                        NumUpDwn_LowAlrm_Snd3.Value = NumVal - 0.1

                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = NumVal * 10

                    'Increment alarm/decerement warning values to ensure high warning limit is higher than low limits
                    If NumVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then _
                        NumUpDwn_HighAlrm_Snd3.Value = NumVal + 0.1

                    If NumVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then _
                        NumUpDwn_LowWarn_Snd3.Value = NumVal - 0.1

                    ' Keeps low alarm under low warning after a high warning change.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then _
                        NumUpDwn_LowAlrm_Snd3.Value = NumVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = NumVal * 10

                    'Decrement warning/alarm values to ensure high alarm limit is higher than the other limits
                    If NumVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then _
                        NumUpDwn_HighWarn_Snd3.Value = NumVal - 0.1

                    If NumVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then _
                         NumUpDwn_LowWarn_Snd3.Value = NumVal - 0.2

                    ' Final downward push when high alarm is set at or below low alarm.
                    If NumVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then _
                        NumUpDwn_LowAlrm_Snd3.Value = NumVal - 0.3
            End Select
        End If
    End Sub

    'Scroll event for setting alarm limits for selected sender group. Updates numupdwn accordingly
    Private Sub TrckBr_Snd1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        ' Scroll fires only for user moves of the thumb, so programmatic TrackBar.Value changes
        ' made in the ValueChanged handlers do not loop back here.
        If AllEvntEnb Then
            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            ' The integer trackbar position is divided by 10 to get the up-down value; for example
            ' 253 gives 25.3.
            Dim ValTrckBr As Double = TrckBr.Value

            Select Case TrckBr.Name

                Case "TrckBr_LowAlrm_Snd1"
                    ' Setting the up-down raises its ValueChanged handler, which applies the
                    ' ordering corrections and writes the same tenths value back to this trackbar.
                    NumUpDwn_LowAlrm_Snd1.Value = ValTrckBr / 10
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = ValTrckBr / 10
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = ValTrckBr / 10
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = ValTrckBr / 10

            End Select
        End If
    End Sub

    'Scroll event for setting alarm limits for selected sender group. Updates numupdwn accordingly
    Private Sub TrckBr_Snd2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll
        ' Identical trackbar-to-up-down mapping for group 2.
        If AllEvntEnb Then
            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim ValTrckBr As Double = TrckBr.Value

            Select Case TrckBr.Name

                Case "TrckBr_LowAlrm_Snd2"
                    ' Value flows on into NumUpDwn_Snd2_ValueChanged for the ordering corrections.
                    NumUpDwn_LowAlrm_Snd2.Value = ValTrckBr / 10
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = ValTrckBr / 10
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = ValTrckBr / 10
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = ValTrckBr / 10

            End Select
        End If
    End Sub

    'Scroll event for setting alarm limits for selected sender group. Updates numupdwn accordingly
    Private Sub TrckBr_Snd3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        ' Identical trackbar-to-up-down mapping for group 3.
        If AllEvntEnb Then
            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim ValTrckBr As Double = TrckBr.Value

            Select Case TrckBr.Name

                Case "TrckBr_LowAlrm_Snd3"
                    ' Value flows on into NumUpDwn_Snd3_ValueChanged for the ordering corrections.
                    NumUpDwn_LowAlrm_Snd3.Value = ValTrckBr / 10
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = ValTrckBr / 10
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = ValTrckBr / 10
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = ValTrckBr / 10

            End Select
        End If
    End Sub

    'Index change event for input sender group selection. Updates presence of GUI elements 
    'accordingly
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            ' SndIx selects this group's slot in objSenderChart_Glb.SndTypIx.
            Dim SndIx As Integer = 0
            Dim SndTypIx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            Select Case SndTypIx
                ' Index 0 switches the group's editors off and empties the input-type list; it
                ' leaves SndTypIx unchanged.
                Case 0
                    GrpBx_Alrm_Snd1.Enabled = False
                    GrpBx_Str_Snd1.Enabled = False
                    GrpBx_AlrmLvl_Snd1.Enabled = False
                    MskdTxtBx_SndName_Snd1.Enabled = False
                    Btn_GrphEdit_Snd1.Enabled = False
                    CmbBx_InpTyp_Snd1.Enabled = False
                    ' With the list cleared there is no SelectedItem, so the input-type handler
                    ' must not run until a new list is loaded.
                    CmbBx_InpTyp_Snd1.Items.Clear()
                ' Every other index, including -1 when nothing is selected, enables the group. An
                ' index of -1 then falls into the first list branch because -1 < 3.
                Case Else
                    GrpBx_Alrm_Snd1.Enabled = True
                    GrpBx_Str_Snd1.Enabled = True
                    GrpBx_AlrmLvl_Snd1.Enabled = True
                    ' The name text box is enabled only for sender type indexes 13 and above.
                    If SndTypIx >= 13 Then
                        MskdTxtBx_SndName_Snd1.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd1.Enabled = False
                    End If
                    Btn_GrphEdit_Snd1.Enabled = True
                    CmbBx_InpTyp_Snd1.Enabled = True
                    ' Indexes 1, 2 and 13 load SndPresTypeStrXML and store category 0.
                    If SndTypIx < 3 Or SndTypIx = 13 Then
                        CmbBx_InpTyp_Snd1.Items.Clear()
                        CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray())
                        ' Selecting item 0 of the fresh list raises
                        ' CmbBx_Snd1_InpTyp_SelectedIndexChanged before the category on the next
                        ' line is stored.
                        CmbBx_InpTyp_Snd1.SelectedIndex = 0
                        ' This category value is what CnvrtUnitToUnitStr later receives for group
                        ' 1's labels.
                        objSenderChart_Glb.SndTypIx(SndIx) = 0
                    ElseIf (SndTypIx < 5 And SndTypIx > 2) Or (SndTypIx > 6 And SndTypIx < 13) Or SndTypIx = 14 Then
                        CmbBx_InpTyp_Snd1.Items.Clear()
                        CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd1.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 1
                    ElseIf (SndTypIx < 7 And SndTypIx > 4) Or SndTypIx = 15 Then
                        CmbBx_InpTyp_Snd1.Items.Clear()
                        CmbBx_InpTyp_Snd1.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd1.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 2
                    End If
                    ' Runs after the category has been written, so it sees the new SndTypIx(0).
                    Rfrsh_Snd1_ValLbl()
            End Select
        End If
    End Sub

    'Index change event for input sender group selection. Updates presence of GUI elements 
    'accordingly
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            ' Group 2 writes SndTypIx(1); the index-to-list mapping is the same as for group 1.
            Dim SndIx As Integer = 1
            Dim SndTypIx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            Select Case SndTypIx
                Case 0
                    GrpBx_Alrm_Snd2.Enabled = False
                    GrpBx_Str_Snd2.Enabled = False
                    GrpBx_AlrmLvl_Snd2.Enabled = False
                    MskdTxtBx_SndName_Snd2.Enabled = False
                    Btn_GrphEdit_Snd2.Enabled = False
                    CmbBx_InpTyp_Snd2.Enabled = False
                    CmbBx_InpTyp_Snd2.Items.Clear()
                Case Else
                    GrpBx_Alrm_Snd2.Enabled = True
                    GrpBx_Str_Snd2.Enabled = True
                    GrpBx_AlrmLvl_Snd2.Enabled = True
                    If SndTypIx >= 13 Then
                        MskdTxtBx_SndName_Snd2.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd2.Enabled = False
                    End If
                    Btn_GrphEdit_Snd2.Enabled = True
                    CmbBx_InpTyp_Snd2.Enabled = True
                    ' Category 0 for indexes 1, 2 and 13, as in group 1.
                    If SndTypIx < 3 Or SndTypIx = 13 Then
                        CmbBx_InpTyp_Snd2.Items.Clear()
                        CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray())
                        ' Raises the group 2 input-type handler before SndTypIx(1) is updated.
                        CmbBx_InpTyp_Snd2.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 0
                    ElseIf (SndTypIx < 5 And SndTypIx > 2) Or (SndTypIx > 6 And SndTypIx < 13) Or SndTypIx = 14 Then
                        CmbBx_InpTyp_Snd2.Items.Clear()
                        CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd2.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 1
                    ElseIf (SndTypIx < 7 And SndTypIx > 4) Or SndTypIx = 15 Then
                        CmbBx_InpTyp_Snd2.Items.Clear()
                        CmbBx_InpTyp_Snd2.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd2.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 2
                    End If
                    ' Called once the new category for group 2 has been stored.
                    Rfrsh_Snd2_ValLbl()
            End Select
        End If
    End Sub

    'Index change event for input sender group selection. Updates presence of GUI elements 
    'accordingly
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            ' Group 3 writes SndTypIx(2); the mapping is the same as for the other groups.
            Dim SndIx As Integer = 2
            Dim SndTypIx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            Select Case SndTypIx
                Case 0
                    GrpBx_Alrm_Snd3.Enabled = False
                    GrpBx_Str_Snd3.Enabled = False
                    GrpBx_AlrmLvl_Snd3.Enabled = False
                    MskdTxtBx_SndName_Snd3.Enabled = False
                    Btn_GrphEdit_Snd3.Enabled = False
                    CmbBx_InpTyp_Snd3.Enabled = False
                    CmbBx_InpTyp_Snd3.Items.Clear()
                Case Else
                    GrpBx_Alrm_Snd3.Enabled = True
                    GrpBx_Str_Snd3.Enabled = True
                    GrpBx_AlrmLvl_Snd3.Enabled = True
                    If SndTypIx >= 13 Then
                        MskdTxtBx_SndName_Snd3.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd3.Enabled = False
                    End If
                    Btn_GrphEdit_Snd3.Enabled = True
                    CmbBx_InpTyp_Snd3.Enabled = True
                    ' Category 0 for indexes 1, 2 and 13.
                    If SndTypIx < 3 Or SndTypIx = 13 Then
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray())
                        ' Raises the group 3 input-type handler before SndTypIx(2) is updated.
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 0
                    ElseIf (SndTypIx < 5 And SndTypIx > 2) Or (SndTypIx > 6 And SndTypIx < 13) Or SndTypIx = 14 Then
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 1
                    ElseIf (SndTypIx < 7 And SndTypIx > 4) Or SndTypIx = 15 Then
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIx) = 2
                    End If
                    ' Called once the new category for group 3 has been stored.
                    Rfrsh_Snd3_ValLbl()
            End Select
        End If
    End Sub

    'Event triggers when an input type is selected from the input type combo box. Sets the sender table 
    'and the maximum values of the sender controls accordingly
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            ' Group 1 uses slot 0 in the sender table calls.
            Dim SndIx As Integer = 0
            ' The "---" entry is not looked up; any other item text is passed with the group index
            ' to FindIndexSetSenderTable. SelectedItem must be non-null here because ToString is
            ' called on it directly.
            If Not CmbBx_InpTyp_Snd1.SelectedItem.ToString() = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, SndIx)
            End If
            ' Runs whether or not a table was looked up, so choosing "---" still updates the
            ' control maximums for this group.
            SetMaxValSndCntrl(SndIx)
        End If
    End Sub

    'Event triggers when an input type is selected from the input type combo box. Sets the sender table 
    'and the maximum values of the sender controls accordingly
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            ' Group 2 uses slot 1 and follows the same "---" rule.
            Dim SndIx As Integer = 1
            If Not CmbBx_InpTyp_Snd2.SelectedItem.ToString() = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, SndIx)
            End If
            ' Called for every selection, including "---".
            SetMaxValSndCntrl(SndIx)
        End If
    End Sub

    'Event triggers when an input type is selected from the input type combo box. Sets the sender table 
    'and the maximum values of the sender controls accordingly
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            ' Group 3 uses slot 2 and follows the same "---" rule.
            Dim SndIx As Integer = 2
            If Not CmbBx_InpTyp_Snd3.SelectedItem.ToString() = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, SndIx)
            End If
            ' Called for every selection, including "---".
            SetMaxValSndCntrl(SndIx)
        End If
    End Sub

#End Region

End Class
End Namespace
