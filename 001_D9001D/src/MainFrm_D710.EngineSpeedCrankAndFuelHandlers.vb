' Keeps each engine-speed, cranking, battery, charge, pump, tank and on/off setting on the
' configuration screen shown in two linked controls: a NumericUpDown that holds the real value and
' a TrackBar that holds it as an integer scaled by 1, 2 or 10, so halves or tenths fit. Each
' ValueChanged handler writes the scaled value into its TrackBar, and each Scroll handler writes
' the unscaled value back. That write raises ValueChanged again, and the loop stops there because
' setting TrackBar.Value from code raises no Scroll. Every handler does nothing while the shared
' flag AllEvntEnb is False. Some handlers also copy the value to a second NumericUpDown, call
' EngRpmLimLblSet or RfrshDisplydVal, or push a neighboring limit so that low and high limits keep
' their order.
Imports System.Math
Imports System.IO.Ports
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors the delay into its slider one to one and into NumUpDwn_Cnfg_GnLdShAdDly, so both
    ''' up-downs show the same figure after an edit here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAd_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_Cnfg_GnLdAd_Dly.ValueChanged
        ' AllEvntEnb is read by every handler in this class; while it is False, a value set on
        ' either control is neither mirrored nor pushed to neighbors.
        If AllEvntEnb Then
            ' Convert.ToInt32 rounds any fraction to the nearest integer, with halves going to the
            ' even neighbor.
            TrckBr_Cnfg_GnLdAd_Dly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdAd_Dly.Value)

            NumUpDwn_Cnfg_GnLdShAdDly.Value = NumUpDwn_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' Assigning the up-down raises its ValueChanged, which sets this slider again and copies into
    ''' NumUpDwn_Cnfg_GnLdShAdDly, so the second up-down receives the same value twice per drag
    ''' step.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAd_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles TrckBr_Cnfg_GnLdAd_Dly.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnLdAd_Dly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value

            NumUpDwn_Cnfg_GnLdShAdDly.Value = TrckBr_Cnfg_GnLdAd_Dly.Value
        End If
    End Sub

    ''' <summary>
    ''' This slider counts half steps, so the up-down value is doubled: 2.5 becomes position 5 and 3
    ''' becomes 6. The value is also copied to NumUpDwn_Cnfg_GnLdShAdSbDly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnLdAdSb_Dly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_Cnfg_GnLdAdSb_Dly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnLdAdSb_Dly.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnLdAdSb_Dly.Value * 2)

            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = NumUpDwn_Cnfg_GnLdAdSb_Dly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll
        If AllEvntEnb Then
            ' Halves the position back, e.g. position 7 gives 3.5; CDec makes the division a
            ' Decimal one, matching the up-down's type.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2

            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = CDec(TrckBr_Cnfg_GnLdAdSb_Dly.Value) / 2
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four engine-speed limit up-downs and picks the slider by the sender's
    ''' Name. A control renamed in the designer without updating these strings would match no Case
    ''' and change nothing. These sliders hold tenths, so 150.5 becomes position 1505.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, _
                NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, _
                NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, _
                NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged
        If AllEvntEnb Then
            Dim s As NumericUpDown = CType(sender, NumericUpDown)
            Dim v As Double = Convert.ToDouble(s.Value)

            Select Case s.Name

                ' The index passed to EngRpmLimLblSet follows the order low shutdown 0, low
                ' warning 1, high warning 2, high shutdown 3. These handlers themselves push no
                ' neighboring limit, unlike the battery ones.
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    ' CInt rounds v * 10 to the nearest integer with halves to even, so the slider
                    ' matches the up-down exactly only while the up-down carries at most one
                    ' decimal place.
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = CInt(v * 10)
                    EngRpmLimLblSet(0)

                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = CInt(v * 10)
                    EngRpmLimLblSet(1)

                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = CInt(v * 10)
                    EngRpmLimLblSet(2)

                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = CInt(v * 10)
                    EngRpmLimLblSet(3)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Divides the position by 10 into the matching up-down, e.g. 1505 gives 150.5. When that
    ''' changes the value, the up-down's ValueChanged runs, sets the slider again and calls
    ''' EngRpmLimLblSet a second time with the same index.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, _
                TrckBr_Cnfg_WrnHLim_Rpm.Scroll, _
                TrckBr_Cnfg_WrnLLim_Rpm.Scroll, _
                TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll

        If AllEvntEnb Then

            Dim s As TrackBar = CType(sender, TrackBar)
            ' v is a Double, so v / 10 is a Double that is converted implicitly to Decimal when
            ' assigned to Value.
            Dim v As Double = s.Value

            Select Case s.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = v / 10
                    EngRpmLimLblSet(0)

                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = v / 10
                    EngRpmLimLblSet(1)

                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = v / 10
                    EngRpmLimLblSet(2)

                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = v / 10
                    EngRpmLimLblSet(3)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Copies the timer to its slider one to one and to NumUpDwn_Cnfg_RpmFail_Tmr, keeping both
    ''' up-downs equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlTmr_Rpm.Value)

            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the same position into both up-downs; the first assignment also raises ValueChanged,
    ''' which repeats the second copy.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value

            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value

        End If
    End Sub

    ''' <summary>
    ''' This slider holds tenths: 2.5 in the up-down becomes position 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb Then
            ' Position 25 gives 2.5; CDec keeps the division in Decimal.
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one pairing with no effect beyond the slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = Convert.ToInt32(NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value

        End If
    End Sub

    ''' <summary>
    ''' Same one-to-one pairing, with no copy to another control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = Convert.ToInt32(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value

        End If
    End Sub

    ''' <summary>
    ''' Keeps the four battery limits in the order low shutdown &lt; low warning &lt; high warning
    ''' &lt; high shutdown. When the edited value reaches or passes a neighbor, that neighbor moves
    ''' to v plus or minus 0.1 for each rung between them, so the spacing stays 0.1 per rung. Each
    ''' pushed up-down raises this handler again for itself, which updates its slider and may push
    ''' further limits.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, _
                NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, _
                NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, _
                NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged

        If AllEvntEnb Then
            Dim s As NumericUpDown = CType(sender, NumericUpDown)
            Dim v As Double = Convert.ToDouble(s.Value)

            Select Case s.Name

                ' Example: setting low shutdown to 12.0 while low warning is 11.5, high warning
                ' 14.0 and high shutdown 15.0 moves low warning to 12.1. Its own pass then finds
                ' 12.1 below 14.0 and 15.0 and above 12.0, so nothing more moves, and the next two
                ' checks here leave 14.0 and 15.0 alone.
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = CInt(v * 10)
                    ' Each check reads the neighbor's current value, so it sees any change an
                    ' earlier push has already cascaded into it. The pushed value must lie within
                    ' the neighbor's Minimum and Maximum, because NumericUpDown throws
                    ' ArgumentOutOfRangeException otherwise.
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CType(v + 0.1, Decimal)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CType(v + 0.2, Decimal)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CType(v + 0.3, Decimal)

                ' The low warning is pushed from both sides: the two high limits move up to v +
                ' 0.1 and v + 0.2, and low shutdown moves down to v - 0.1.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = CInt(v * 10)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CType(v + 0.1, Decimal)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CType(v + 0.2, Decimal)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CType(v - 0.1, Decimal)

                ' Mirror image of the low warning case: high shutdown goes to v + 0.1, and the two
                ' low limits go to v - 0.1 and v - 0.2.
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = CInt(v * 10)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = CType(v + 0.1, Decimal)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CType(v - 0.1, Decimal)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CType(v - 0.2, Decimal)

                ' High shutdown is the top rung, so it only pushes downward: setting it to 14.0
                ' while high warning is 14.2 moves high warning to 13.9.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = CInt(v * 10)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = CType(v - 0.1, Decimal)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = CType(v - 0.2, Decimal)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = CType(v - 0.3, Decimal)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Only writes the up-down; the slider update and the ordering pushes then happen in the
    ''' ValueChanged handler above, so a slider drag obeys the same limit rules as typing. Position
    ''' 123 gives 12.3.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, _
                TrckBr_Cnfg_WrnHVLim_Bat.Scroll, _
                TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, _
                TrckBr_Cnfg_WrnLVLim_Bat.Scroll

        If AllEvntEnb Then

            Dim s As TrackBar = CType(sender, TrackBar)
            Dim v As Double = s.Value

            Select Case s.Name

                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = v / 10

                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = v / 10

                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = v / 10

                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = v / 10

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Same pairing, with the timer also copied to NumUpDwn_Cnfg_BatVltFail_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlTmr_Bat.Value)

            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value

            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value

        End If
    End Sub

    ''' <summary>
    ''' Keeps shutdown strictly below warning by pushing the other one 0.1 away: setting shutdown to
    ''' 11.0 while warning is 10.8 moves warning to 11.1. Both sliders hold tenths.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb Then
            Dim s As NumericUpDown = CType(sender, NumericUpDown)
            Dim v As Double = Convert.ToDouble(s.Value)

            Select Case s.Name

                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = CInt(v * 10)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_VFlWrn_Chrg.Value) Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = CType(v + 0.1, Decimal)

                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = CInt(v * 10)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value) Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = CType(v - 0.1, Decimal)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Routes slider moves through the up-downs, so the ordering rule above also applies to them.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll, _
                TrckBr_Cnfg_VFlWrn_Chrg.Scroll

        If AllEvntEnb Then

            Dim s As TrackBar = CType(sender, TrackBar)
            Dim v As Double = s.Value

            Select Case s.Name

                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = v / 10

                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = v / 10

            End Select

        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = Convert.ToInt32(NumUpDwn_Cnfg_VFlDly_Chrg.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value

        End If
    End Sub

    ''' <summary>
    ''' Unlike most pairs here, this one also calls RfrshDisplydVal after the slider is updated.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlt_CrnkCt.Value)

            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' A drag calls RfrshDisplydVal twice: once through the up-down's ValueChanged raised by the
    ''' assignment, and once directly below.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value

            RfrshDisplydVal()

        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Frq_CrnkCt.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value

        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm_CrnkCt.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value

        End If
    End Sub

    ''' <summary>
    ''' Slider in tenths like the voltage limits: 13.5 becomes position 135.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = Convert.ToInt32(NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Also copies the timer to NumUpDwn_Cnfg_Crnk_Tmr, so both up-downs stay equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Tmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Tmr_Crnk.Value)

            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value

            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value

        End If
    End Sub

    ''' <summary>
    ''' Also copies the timer to NumUpDwn_Cnfg_WtSqCrnk_Tmr.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_RestTmr_Crnk.Value)

            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value

            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value

        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = Convert.ToInt32(NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value

        End If
    End Sub

    ''' <summary>
    ''' Integer-scaled limits with a minimum gap of 1, where low must stay below high. Setting low
    ''' to 80 while high is 75 moves high to 81, and setting high to 40 while low is 45 moves low to
    ''' 39.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
        If AllEvntEnb Then
            Dim s As NumericUpDown = CType(sender, NumericUpDown)
            Dim v As Double = Convert.ToDouble(s.Value)

            Select Case s.Name

                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = CInt(v)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_HLim_Pmp.Value) Then NumUpDwn_Cnfg_HLim_Pmp.Value = CType(v + 1, Decimal)

                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = CInt(v)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_LLim_Pmp.Value) Then NumUpDwn_Cnfg_LLim_Pmp.Value = CType(v - 1, Decimal)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' At scale 1 the position is written unchanged; ordering is enforced by the ValueChanged
    ''' handler that the assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, TrckBr_Cnfg_HLim_Pmp.Scroll
        If AllEvntEnb Then

            Dim s As TrackBar = CType(sender, TrackBar)
            Dim v As Double = s.Value

            Select Case s.Name

                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = v

                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = v

            End Select

        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing with no side effects.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Vlm_Tnk.Value = Convert.ToInt32(NumUpDwn_Cnfg_Vlm_Tnk.Value)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value

        End If
    End Sub

    ''' <summary>
    ''' This slider holds tenths: 12.5 becomes position 125.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Hrly_Cnsmp.Value = Convert.ToInt32(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)

        End If
    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10

        End If
    End Sub

    ''' <summary>
    ''' Here on must stay above off. Raising off to 30 while on is 28 moves on to 31, and lowering
    ''' on to 20 while off is 25 moves off to 19.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        If AllEvntEnb Then
            Dim s As NumericUpDown = CType(sender, NumericUpDown)
            Dim v As Double = Convert.ToDouble(s.Value)

            Select Case s.Name

                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = CInt(v)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_TOf_Colr.Value) Then NumUpDwn_Cnfg_TOf_Colr.Value = CType(v - 1, Decimal)

                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = CInt(v)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_TOn_Colr.Value) Then NumUpDwn_Cnfg_TOn_Colr.Value = CType(v + 1, Decimal)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Positions are written unchanged; the ValueChanged handler above then applies the
    ''' on-above-off rule.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb Then

            Dim s As TrackBar = CType(sender, TrackBar)
            Dim v As Double = s.Value

            Select Case s.Name

                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = v

                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = v

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Opposite order to the pair above: on must stay below off. Setting on to 60 while off is 55
    ''' moves off to 61, and setting off to 40 while on is 45 moves on to 39.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb Then
            Dim s As NumericUpDown = CType(sender, NumericUpDown)
            Dim v As Double = Convert.ToDouble(s.Value)

            Select Case s.Name

                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = CInt(v)
                    If v >= Convert.ToDouble(NumUpDwn_Cnfg_TOf_Htr.Value) Then NumUpDwn_Cnfg_TOf_Htr.Value = CType(v + 1, Decimal)

                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = CInt(v)
                    If v <= Convert.ToDouble(NumUpDwn_Cnfg_TOn_Htr.Value) Then NumUpDwn_Cnfg_TOn_Htr.Value = CType(v - 1, Decimal)

            End Select

        End If
    End Sub

End Class
End Namespace
