' Keeps each configuration setting's numeric box and its slider in step: when one changes, its
' handler writes the matching value into the other. Where the slider holds tenths or halves, the
' value is scaled by a fixed factor on the way. Every handler does nothing unless the form-wide
' flag AllEvntEnb is True, so code that loads values in bulk can clear it to stop the pairs from
' echoing. Some handlers also copy the value into a second box, call EngRpmLimLblSet or
' RfrshDisplydVal, or push neighbouring limits so that low/high pairs stay ordered. Setting a
' box's Value from code raises its ValueChanged event, so one user edit can run through several
' sibling handlers before returning.
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------
    'Events for Configuration	Menu
    '-----------------------------------------------------------
#Region "ENGINE/MODBUS Configuration Event Handlers"
    ''' <summary>
    ''' The slider works in half-steps, so the box value is doubled for it (2.5 becomes 5).
    ''' Assigning outside either control's Minimum–Maximum raises ArgumentOutOfRangeException, so
    ''' the slider range must be twice the box range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2
            ' Keeps NumUpDwn_Cnfg_GnLdShAdSbDly equal to this delay, so the two boxes always show
            ' the same setting.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub
    ''' <summary>
    ''' Scroll fires only for user movement of the slider, not when Value is set from code, so the
    ''' box handler above cannot loop back into this one.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb = True Then
            ' Halves the slider position back to the box scale, so 7 becomes 3.5. This assignment
            ' also raises the box's ValueChanged, which writes the slider again.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            ' Sets the mirrored box directly from the slider; the cascade through the box handler
            ' leaves it with the same value.
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all four RPM limit boxes. The ordered limits are indexed 0 to 3 for
    ''' EngRpmLimLblSet: shutdown-low, warning-low, warning-high, shutdown-high.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged,
        NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged,
        NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged,
        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged
        If AllEvntEnb = True Then
            ' The branch is chosen by the control's Name string, with no Case Else. Renaming a
            ' control in the designer therefore leaves its slider unsynced without any error.
            With DirectCast(sender, System.Windows.Forms.NumericUpDown)
                ' Widens the Decimal box value to Double before scaling, which also makes the
                ' product convert implicitly to the slider's Integer Value.
                Dim NUvalue As Double = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                        ' The slider stores tenths, so 150.5 becomes 1505. A box value with more
                        ' than one decimal place is rounded when it converts to Integer.
                        TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = NUvalue * 10
                        ' Runs after the slider is updated, so EngRpmLimLblSet sees both controls
                        ' already in step for index 0.
                        EngRpmLimLblSet(0)
                    Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                        TrckBr_Cnfg_WrnLLim_Rpm.Value = NUvalue * 10
                        EngRpmLimLblSet(1)
                    Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                        TrckBr_Cnfg_WrnHLim_Rpm.Value = NUvalue * 10
                        EngRpmLimLblSet(2)
                    Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                        TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = NUvalue * 10
                        EngRpmLimLblSet(3)
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the box handler above, for user drags on the four RPM limit sliders.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll,
        TrckBr_Cnfg_WrnLLim_Rpm.Scroll,
        TrckBr_Cnfg_WrnHLim_Rpm.Scroll,
        TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll
        If AllEvntEnb = True Then
            With DirectCast(sender, TrackBar)
                ' Slider Value is an Integer; it is widened to Double so that dividing by 10 keeps
                ' the tenth.
                Dim TBvalue As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                        ' Converts 1505 back to 150.5. This raises the box's ValueChanged, which
                        ' rewrites the slider and calls EngRpmLimLblSet(0) again before the call
                        ' below runs.
                        NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = TBvalue / 10
                        EngRpmLimLblSet(0)
                    Case "TrckBr_Cnfg_WrnLLim_Rpm"
                        NumUpDwn_Cnfg_WrnLLim_Rpm.Value = TBvalue / 10
                        EngRpmLimLblSet(1)
                    Case "TrckBr_Cnfg_WrnHLim_Rpm"
                        NumUpDwn_Cnfg_WrnHLim_Rpm.Value = TBvalue / 10
                        EngRpmLimLblSet(2)
                    Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                        NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = TBvalue / 10
                        EngRpmLimLblSet(3)
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair: box and slider share units. The value is also copied into
    ''' NumUpDwn_Cnfg_RpmFail_Tmr, so both timer boxes stay equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    ''' <summary>
    ''' The box update raises its ValueChanged, which repeats the copy to NumUpDwn_Cnfg_RpmFail_Tmr
    ''' with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    ''' <summary>
    ''' Tenths scaling, as for the RPM limits: 5.5 becomes 55 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = (NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)
        End If
    End Sub
    ''' <summary>
    ''' The 10D literal makes the division Decimal, so 55 becomes exactly 5.5 for the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = (TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D)
        End If
    End Sub
    ''' <summary>
    ''' Plain one-to-one pairs follow; both controls need the same Minimum and Maximum, or the
    ''' assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the four battery limits ordered: ShtDwnLV &lt; WrnLV &lt; WrnHV &lt; ShtDwnHV. When
    ''' the edited value reaches or passes a neighbour, that neighbour is pushed past it by 0.1 per
    ''' step of distance in the chain.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged,
        NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged,
        NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged,
        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged
        If AllEvntEnb = True Then
            With DirectCast(sender, NumericUpDown)
                ' The comparisons below are made between this Double and the other boxes' Decimal
                ' values.
                Dim NUvalue As Double = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                        TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = (NUvalue * 10)
                        ' Each push raises the pushed box's ValueChanged, which enforces its own
                        ' neighbours before control returns here. Example: limits 11.5/14/15 and
                        ' shutdown-low set to 14.5. WrnLV becomes 14.6, its handler pushes WrnHV
                        ' to 14.7, and the checks at the next two ifs then find nothing to change,
                        ' leaving 14.5/14.6/14.7/15.
                        If NUvalue >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                            NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NUvalue + 0.1
                        End If
                        ' Compares against WrnHV as it stands after any cascade from the line
                        ' above, so it only fires when that cascade did not already clear it.
                        If NUvalue >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                            NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NUvalue + 0.2
                        End If
                        ' Here the offset is 0.3 because ShtDwnHV sits three steps above. The
                        ' pushed value must still fit under that box's Maximum.
                        If NUvalue >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                            NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NUvalue + 0.3
                        End If
                    ' The second limit in the chain has neighbours on both sides: the upper two
                    ' are pushed up and the shutdown-low limit is pushed down.
                    Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                        TrckBr_Cnfg_WrnLVLim_Bat.Value = (NUvalue * 10)
                        If NUvalue >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                            NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NUvalue + 0.1
                        End If
                        If NUvalue >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                            NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NUvalue + 0.2
                        End If
                        ' Uses <= so that equality also pushes, keeping the values strictly
                        ' ordered. Example: WrnLV set to 10.0 with ShtDwnLV 10.2 makes ShtDwnLV
                        ' 9.9.
                        If NUvalue <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                            NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NUvalue - 0.1
                        End If
                    ' The third limit in the chain: ShtDwnHV is pushed up by 0.1, and the two
                    ' lower limits are pushed down by 0.1 and 0.2.
                    Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                        TrckBr_Cnfg_WrnHVLim_Bat.Value = (NUvalue * 10)
                        If NUvalue >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then
                            NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = NUvalue + 0.1
                        End If
                        If NUvalue <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                            NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NUvalue - 0.1
                        End If
                        If NUvalue <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                            NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NUvalue - 0.2
                        End If
                    ' The top of the chain, so every check pushes downward. Example: limits
                    ' 11/11.5/14 and ShtDwnHV set to 13 give WrnHV 12.9, and the lower two stay
                    ' unchanged.
                    Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                        TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = (NUvalue * 10)
                        If NUvalue <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then
                            NumUpDwn_Cnfg_WrnHVLim_Bat.Value = NUvalue - 0.1
                        End If
                        If NUvalue <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then
                            NumUpDwn_Cnfg_WrnLVLim_Bat.Value = NUvalue - 0.2
                        End If
                        If NUvalue <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then
                            NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = NUvalue - 0.3
                        End If

                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Carries no ordering logic of its own. Writing the box runs the box handler above, which
    ''' enforces the order and moves any pushed neighbour's slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll,
        TrckBr_Cnfg_WrnLVLim_Bat.Scroll,
        TrckBr_Cnfg_WrnHVLim_Bat.Scroll,
        TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.TrackBar)
                ' TBvalue / 10 is a Double division; 125 becomes 12.5 before it is converted to
                ' the box's Decimal.
                Dim TBvalue As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = (TBvalue / 10)
                    Case "TrckBr_Cnfg_WrnLVLim_Bat"
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = (TBvalue / 10)
                    Case "TrckBr_Cnfg_WrnHVLim_Bat"
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = (TBvalue / 10)
                    Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = (TBvalue / 10)
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also copies into NumUpDwn_Cnfg_BatVltFail_Tmr, keeping both timer boxes
    ''' equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
    ''' <summary>
    ''' Keeps the shutdown level strictly below the warning level, with a 0.1 gap. Example:
    ''' VFlShtDwn set to 9.0 while VFlWrn is 8.5 makes VFlWrn 9.1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged,
        NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb = True Then
            With DirectCast(sender, NumericUpDown)
                Dim NUvalue As Double = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                        TrckBr_Cnfg_VFlShtDwn_Chrg.Value = (NUvalue * 10)
                        If NUvalue >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then
                            NumUpDwn_Cnfg_VFlWrn_Chrg.Value = NUvalue + 0.1
                        End If
                    Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                        TrckBr_Cnfg_VFlWrn_Chrg.Value = (NUvalue * 10)
                        ' Reverse case: VFlWrn set to 7.0 while VFlShtDwn is 7.2 makes VFlShtDwn
                        ' 6.9.
                        If NUvalue <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then
                            NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = NUvalue - 0.1
                        End If
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Ordering is left to the box handler, which runs when the box Value is written below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll,
        TrckBr_Cnfg_VFlWrn_Chrg.Scroll
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.TrackBar)
                Dim TBvalue As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = (TBvalue / 10)
                    Case "TrckBr_Cnfg_VFlWrn_Chrg"
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = (TBvalue / 10)
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Unscaled one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub
    ''' <summary>
    ''' After syncing, RfrshDisplydVal is called so that anything derived from this value is
    ''' redrawn.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' The box assignment raises the box handler, so RfrshDisplydVal runs twice for one slider
    ''' drag.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Unscaled one-to-one pairs for the next two settings.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub
    ''' <summary>
    ''' Tenths scaling: 13.5 in the box is 135 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = TrckBr_Cnfg_ChrgVlt_CrnkCt.Value / 10D
        End If
    End Sub
    ''' <summary>
    ''' Unscaled pair that also copies into NumUpDwn_Cnfg_Crnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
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
    ''' Unscaled pair that also copies into NumUpDwn_Cnfg_WtSqCrnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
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
    ''' Unscaled one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub
    ''' <summary>
    ''' Keeps LLim_Pmp strictly below HLim_Pmp, with a gap of 1. Example: LLim set to 50 while HLim
    ''' is 40 makes HLim 51.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LLim_Pmp.ValueChanged,
        NumUpDwn_Cnfg_HLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.NumericUpDown)
                Dim NUvalue As Double = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_LLim_Pmp"
                        TrckBr_Cnfg_LLim_Pmp.Value = NUvalue
                        If NUvalue >= NumUpDwn_Cnfg_HLim_Pmp.Value Then
                            NumUpDwn_Cnfg_HLim_Pmp.Value = NUvalue + 1
                        End If
                    Case "NumUpDwn_Cnfg_HLim_Pmp"
                        TrckBr_Cnfg_HLim_Pmp.Value = NUvalue
                        ' Reverse case: HLim set to 20 while LLim is 25 makes LLim 19. The result
                        ' must not fall below that box's Minimum.
                        If NUvalue <= NumUpDwn_Cnfg_LLim_Pmp.Value Then
                            NumUpDwn_Cnfg_LLim_Pmp.Value = NUvalue - 1
                        End If
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Ordering is left to the box handler, which runs when the box Value is written below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll,
        TrckBr_Cnfg_HLim_Pmp.Scroll
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.TrackBar)
                Dim TBvalue As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_LLim_Pmp"
                        NumUpDwn_Cnfg_LLim_Pmp.Value = TBvalue
                    Case "TrckBr_Cnfg_HLim_Pmp"
                        NumUpDwn_Cnfg_HLim_Pmp.Value = TBvalue
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Unscaled one-to-one pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub
    ''' <summary>
    ''' Tenths scaling: 2.5 in the box is 25 on the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = TrckBr_Cnfg_Hrly_Cnsmp.Value / 10D
        End If
    End Sub
    ''' <summary>
    ''' For the _Colr pair, TOn must stay above TOf with a gap of 1. Example: TOn set to 30 while
    ''' TOf is 35 makes TOf 29.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged,
        NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.NumericUpDown)
                Dim NUvalue As Double = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_TOn_Colr"
                        TrckBr_Cnfg_TOn_Colr.Value = NUvalue
                        If NUvalue <= NumUpDwn_Cnfg_TOf_Colr.Value Then
                            NumUpDwn_Cnfg_TOf_Colr.Value = NUvalue - 1
                        End If
                    Case "NumUpDwn_Cnfg_TOf_Colr"
                        TrckBr_Cnfg_TOf_Colr.Value = NUvalue
                        ' Reverse case: TOf set to 40 while TOn is 38 makes TOn 41.
                        If NUvalue >= NumUpDwn_Cnfg_TOn_Colr.Value Then
                            NumUpDwn_Cnfg_TOn_Colr.Value = NUvalue + 1
                        End If
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Ordering is left to the box handler, which runs when the box Value is written below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll,
        TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.TrackBar)
                Dim TBvalue As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_TOn_Colr"
                        NumUpDwn_Cnfg_TOn_Colr.Value = TBvalue
                    Case "TrckBr_Cnfg_TOf_Colr"
                        NumUpDwn_Cnfg_TOf_Colr.Value = TBvalue
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' For the _Htr pair the order is the opposite of _Colr: TOn must stay below TOf. Example: TOn
    ''' set to 10 while TOf is 8 makes TOf 11.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged,
        NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.NumericUpDown)
                Dim NUvalue As Double = .Value
                Select Case .Name
                    Case "NumUpDwn_Cnfg_TOn_Htr"
                        TrckBr_Cnfg_TOn_Htr.Value = NUvalue
                        If NUvalue >= NumUpDwn_Cnfg_TOf_Htr.Value Then
                            NumUpDwn_Cnfg_TOf_Htr.Value = NUvalue + 1
                        End If
                    Case "NumUpDwn_Cnfg_TOf_Htr"
                        TrckBr_Cnfg_TOf_Htr.Value = NUvalue
                        ' Reverse case: TOf set to 5 while TOn is 7 makes TOn 4.
                        If NUvalue <= NumUpDwn_Cnfg_TOn_Htr.Value Then
                            NumUpDwn_Cnfg_TOn_Htr.Value = NUvalue - 1
                        End If
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Ordering is left to the box handler, which runs when the box Value is written below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll,
        TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb = True Then
            With DirectCast(sender, System.Windows.Forms.TrackBar)
                Dim TBvalue As Double = .Value
                Select Case .Name
                    Case "TrckBr_Cnfg_TOn_Htr"
                        NumUpDwn_Cnfg_TOn_Htr.Value = TBvalue
                    Case "TrckBr_Cnfg_TOf_Htr"
                        NumUpDwn_Cnfg_TOf_Htr.Value = TBvalue
                End Select
            End With
        End If
    End Sub

#End Region


End Class
End Namespace
