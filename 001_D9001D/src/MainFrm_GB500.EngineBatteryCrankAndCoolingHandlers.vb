' Keeps pairs of configuration inputs in step, each a NumericUpDown and a TrackBar showing the
' same setting, and keeps grouped limits in order. Each ValueChanged handler copies the field into
' its slider, multiplied by ten for settings kept in tenths. Where a field belongs to a limit
' group, the handler also pushes any neighbour that now sits on the wrong side. Each Scroll
' handler writes the slider back into its field, and that field's ValueChanged then does the same
' work. Setting a neighbour's Value raises that neighbour's ValueChanged, so one edit can ripple
' through a group before the first handler resumes. The shared AllEvntEnb flag gates everything,
' and four timers are also copied into a second field.
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Keeps the four battery limits in strictly rising order: shutdown-low, warning-low,
    ''' warning-high, shutdown-high. Whichever field changed, any neighbour on the wrong side moves
    ''' just beyond it, 0.1 further for each position away. Each pushed field re-enters this
    ''' handler, so the checks after a push read values that the nested call may already have
    ''' corrected.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        ' When AllEvntEnb is False, the field changes alone: the slider is not updated and no
        ' neighbour is corrected, so values written in that state are not checked for order.
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            ' Dispatch uses the control's Name string, so a renamed control matches no Case and
            ' its change is ignored.
            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    ' The slider holds tenths as an integer, so 12.5 becomes 125. The Double is
                    ' converted to Integer on assignment and must lie within the slider's Minimum
                    ' and Maximum.
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = Nm * 10
                    ' Worked cascade with limits 12.0, 13.0, 14.0 and 14.4, when shutdown-low is
                    ' raised to 14.5. Warning-low becomes 14.6, and its nested call pushes
                    ' warning-high to 14.7, whose nested call pushes shutdown-high to 14.8. Back
                    ' here, the last two checks find 14.5 below both and change nothing.
                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = Nm + 0.1
                    End If
                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        ' The +0.2 and +0.3 offsets set the higher limits 0.2 and 0.3 above the
                        ' new value when the nested pushes have not already moved them.
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = Nm + 0.2
                    End If
                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = Nm + 0.3
                    End If
                ' Warning-low is second in the order, so it pushes the two higher limits up and
                ' shutdown-low down. For example, setting it to 11.0 while shutdown-low is 11.2
                ' makes shutdown-low 10.9.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = Nm * 10

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = Nm + 0.1
                    End If
                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = Nm + 0.2
                    End If
                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = Nm - 0.1
                    End If
                ' Warning-high pushes shutdown-high up by 0.1 and pushes the two lower limits down
                ' by 0.1 and 0.2.
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = Nm * 10

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = Nm + 0.1
                    End If
                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = Nm - 0.1
                    End If
                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = Nm - 0.2
                    End If
                ' Shutdown-high is the top of the order, so it only pushes the others down, to
                ' 0.1, 0.2 and 0.3 below it.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = Nm * 10

                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = Nm - 0.1
                    End If
                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = Nm - 0.2
                    End If
                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = Nm - 0.3
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised by user moves of the slider, not when code sets TrackBar.Value, so the
    ''' ValueChanged handlers can write sliders without coming back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    ' Dividing by 10 turns the slider's tenths back into the field's units, so 125
                    ' becomes 12.5. Assigning the field raises its ValueChanged, which rewrites
                    ' this slider with the same value and applies the ordering pushes.
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = Nm / 10
                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = Nm / 10
                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = Nm / 10
                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = Nm / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This timer uses whole units with no scaling. The same value is copied into
    ''' NumUpDwn_Cnfg_BatVltFail_Tmr, so the two fields stay equal after edits from this pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlTmr_Bat.Value)
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            ' The assignment above has already raised ValueChanged, which copied the value into
            ' the second field while the flag is on, so this line writes the same value again.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    ''' <summary>
    ''' The same rule as the battery limits, for two fields: the shutdown level stays below the
    ''' warning level, 0.1 apart after a push, and the slider holds tenths.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = Nm * 10

                    ' For example, raising shutdown to 11.0 while warning is 10.8 makes warning
                    ' 11.1. Warning's nested call then finds shutdown already below it and stops.
                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) Then
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = Nm + 0.1
                    End If
                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = Nm * 10

                    ' In the reverse case, lowering warning to shutdown or below drops shutdown to
                    ' 0.1 under warning.
                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) Then
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = Nm - 0.1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' No ordering is applied here; it happens in the field's ValueChanged, which runs because of
    ''' this assignment.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = Nm / 10
                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = Nm / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This is a plain pair with no scaling. Convert.ToInt32 rounds any fraction in the Decimal to
    ''' the nearest whole number, taking halves to the even one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlDly_Chrg.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub

    ''' <summary>
    ''' RfrshDisplydVal is called after the slider is synced, and only while AllEvntEnb is True.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            ' The field's ValueChanged has already called RfrshDisplydVal by this point, so a
            ' slider move runs it twice.
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' This is the same whole-number pairing, with no limits checked against other fields.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Frq_CrnkCt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider keeps this setting in tenths: 8.5 is multiplied in Decimal to 85.0, and
    ''' Convert.ToInt32 rounds any remaining fraction, taking halves to the even number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            ' CDec makes the division Decimal, so 85 / 10 gives exactly 8.5 with no binary
            ' floating-point step on the way back.
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' The crank timer is also copied into NumUpDwn_Cnfg_Crnk_Tmr, which keeps the two fields equal
    ''' after edits from this pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Tmr_Crnk.Value)
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' The rest timer is mirrored the same way, into NumUpDwn_Cnfg_WtSqCrnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_RestTmr_Crnk.Value)
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain whole-number pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = Convert.ToInt32(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    ''' <summary>
    ''' The pump limits are whole numbers with no scaling. Low stays strictly below high, and a push
    ''' leaves them exactly 1 apart: setting low to 60 while high is 55 makes high 61.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    ' Nm is a Double, and it is converted to the slider's Integer on assignment,
                    ' which rounds any fraction.
                    TrckBr_Cnfg_LLim_Pmp.Value = Nm

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_HLim_Pmp.Value) Then
                        NumUpDwn_Cnfg_HLim_Pmp.Value = Nm + 1
                    End If
                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = Nm

                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_LLim_Pmp.Value) Then
                        ' Lowering high to low or below pulls low to one under high. The push
                        ' re-enters this handler for the low field, which finds the order already
                        ' held.
                        NumUpDwn_Cnfg_LLim_Pmp.Value = Nm - 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Slider moves reach the ordering rule only through the field's ValueChanged, which this
    ''' assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_HLim_Pmp.Scroll, TrckBr_Cnfg_LLim_Pmp.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = Nm
                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = Nm
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This is a plain whole-number pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlm_Tnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlm_Tnk.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub

    ''' <summary>
    ''' This value is kept in tenths, in the same way as the crank charge setting, so 2.5 becomes 25
    ''' on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Hrly_Cnsmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' In this pair, on stays above off. Lowering on to off or below drops off to on minus 1, and
    ''' raising off lifts on to off plus 1. For example, with on at 40 and off at 35, setting on to
    ''' 35 makes off 34.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = Nm

                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_TOf_Colr.Value) Then
                        NumUpDwn_Cnfg_TOf_Colr.Value = Nm - 1
                    End If
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = Nm

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_TOn_Colr.Value) Then
                        NumUpDwn_Cnfg_TOn_Colr.Value = Nm + 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll only copies the value; the pushes above run when the field's ValueChanged fires.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = Nm
                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = Nm
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This pair runs the other way: on stays below off. For example, with on at 10 and off at 15,
    ''' setting on to 15 makes off 16, and lowering off to on or below pulls on to off minus 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = Nm

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_TOf_Htr.Value) Then
                        NumUpDwn_Cnfg_TOf_Htr.Value = Nm + 1
                    End If
                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = Nm

                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_TOn_Htr.Value) Then
                        NumUpDwn_Cnfg_TOn_Htr.Value = Nm - 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = Nm
                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = Nm
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The overrun timer is also copied into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so both fields hold the
    ''' same value after edits from this pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' This uses the same ordering as the cooling pair: on stays above off, 1 apart after a push.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = Nm

                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Cnpy.Value) Then
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Nm - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = Nm

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Cnpy.Value) Then
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Nm + 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The new value reaches the ordering checks only through the field's ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Nm
                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Nm
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This applies the same ordering as the canopy pair to the second set of fan thresholds.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        If AllEvntEnb = True Then
            Dim Buffer As NumericUpDown = sender
            Dim Nm As Double = Convert.ToDouble(Buffer.Value)

            Select Case Buffer.Name
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = Nm

                    If Nm <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Amb.Value) Then
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = Nm - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = Nm

                    If Nm >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Amb.Value) Then
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = Nm + 1
                    End If
            End Select
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll
        If AllEvntEnb = True Then
            Dim Buffer As TrackBar = sender
            Dim Nm As Double = Buffer.Value

            Select Case Buffer.Name
                Case "TrckBr_Cnfg_FnTOn_Amb"
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = Nm
                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = Nm
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The service-interval fields from here on are plain whole-number pairs with no checks between
    ''' them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc1.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc1.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc2.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    ''' <summary>
    ''' As with the other service fields, Convert.ToInt32 rounds the Decimal to a whole slider
    ''' position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc2.Value)
        End If
    End Sub

#End Region

End Class
End Namespace
