' Keeps each configuration NumericUpDown and its TrackBar showing the same setting for engine
' speed, battery, charge, cranking, pump, tank, cooler, heater and fan values. Several sliders
' hold the value in tenths (×10), and one holds it in halves. Every handler does nothing unless
' AllEvntEnb is true, so other code can load values without these handlers firing. Setting an
' up-down's Value raises that control's ValueChanged, which in turn moves its slider, so a slider
' drag passes through both handlers of its pair. The limit groups also move neighbouring limits to
' keep them in order, and some timer handlers copy the value into a second up-down.
#Region " Imports "

Imports System
Imports System.IO.Ports
Imports System.Math
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel.Design
Imports System.Windows.Forms.VisualStyles
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary


#End Region

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The slider counts half-steps. A position of 7 becomes 3.5 in both delay up-downs, so the two
    ''' up-downs always receive the same value from a drag.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnLdAdSb_Dly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnLdAdSb_Dly.Scroll

        If AllEvntEnb Then
            ' Dividing by the Decimal literal 2D keeps the half exact. An odd position such as 7
            ' gives exactly 3.5, with no rounding through Double.
            NumUpDwn_Cnfg_GnLdAdSb_Dly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
            NumUpDwn_Cnfg_GnLdShAdSbDly.Value = TrckBr_Cnfg_GnLdAdSb_Dly.Value / 2D
        End If
    End Sub


    ''' <summary>
    ''' One handler serves all four speed limits and tells them apart by the sender's Name. The
    ''' up-down holds the limit and the slider holds it in tenths, so 150.0 gives a slider position
    ''' of 1500.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
NumUpDwn_Cnfg_ShtDwnHLim_Rpm.ValueChanged, NumUpDwn_Cnfg_WrnHLim_Rpm.ValueChanged, _
NumUpDwn_Cnfg_WrnLLim_Rpm.ValueChanged, NumUpDwn_Cnfg_ShtDwnLLim_Rpm.ValueChanged

        If AllEvntEnb Then
            Dim numUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            Dim tmpVal As Double = numUpDwn.Value

            ' Matching is on the designer Name string. A control whose name matches no case does
            ' nothing, so renaming one of these controls silently stops its slider from following.
            Select Case numUpDwn.Name
                Case "NumUpDwn_Cnfg_ShtDwnLLim_Rpm"
                    ' The Double product is converted to Integer when it is assigned. It must fall
                    ' within the slider's Minimum..Maximum, or the assignment throws.
                    TrckBr_Cnfg_ShtDwnLLim_Rpm.Value = tmpVal * 10
                    ' The index passed to EngRpmLimLblSet identifies the limit. It is 0 for
                    ' shutdown-low, 1 for warning-low, 2 for warning-high and 3 for shutdown-high,
                    ' the same numbering the scroll handler uses.
                    EngRpmLimLblSet(0)
                Case "NumUpDwn_Cnfg_WrnLLim_Rpm"
                    TrckBr_Cnfg_WrnLLim_Rpm.Value = tmpVal * 10
                    EngRpmLimLblSet(1)
                Case "NumUpDwn_Cnfg_WrnHLim_Rpm"
                    TrckBr_Cnfg_WrnHLim_Rpm.Value = tmpVal * 10
                    EngRpmLimLblSet(2)
                Case "NumUpDwn_Cnfg_ShtDwnHLim_Rpm"
                    TrckBr_Cnfg_ShtDwnHLim_Rpm.Value = tmpVal * 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This is the reverse path, from slider to up-down, dividing by 10 (a position of 1500 shows
    ''' 150.0). Setting the up-down raises its ValueChanged, so for a changed value EngRpmLimLblSet
    ''' runs twice: once from that nested handler and once here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
TrckBr_Cnfg_ShtDwnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnHLim_Rpm.Scroll, TrckBr_Cnfg_WrnLLim_Rpm.Scroll, _
TrckBr_Cnfg_ShtDwnLLim_Rpm.Scroll

        If AllEvntEnb Then
            Dim trckBr As TrackBar = CType(sender, TrackBar)

            Dim tmpVal As Double = trckBr.Value

            Select Case trckBr.Name
                Case "TrckBr_Cnfg_ShtDwnLLim_Rpm"
                    ' The Double quotient is converted to Decimal. It must lie within the
                    ' up-down's Minimum..Maximum, or the assignment throws.
                    NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value = tmpVal / 10
                    EngRpmLimLblSet(0)

                Case "TrckBr_Cnfg_WrnLLim_Rpm"
                    NumUpDwn_Cnfg_WrnLLim_Rpm.Value = tmpVal / 10
                    EngRpmLimLblSet(1)

                Case "TrckBr_Cnfg_WrnHLim_Rpm"
                    NumUpDwn_Cnfg_WrnHLim_Rpm.Value = tmpVal / 10
                    EngRpmLimLblSet(2)

                Case "TrckBr_Cnfg_ShtDwnHLim_Rpm"
                    NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value = tmpVal / 10
                    EngRpmLimLblSet(3)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' The fail timer is mirrored 1:1 into its slider. It is also copied into
    ''' NumUpDwn_Cnfg_RpmFail_Tmr, so that second up-down always shows the same number after an edit
    ''' here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlTmr_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlTmr_Rpm.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub
    ''' <summary>
    ''' Writing NumUpDwn_Cnfg_FlTmr_Rpm raises its ValueChanged, which already copies to
    ''' NumUpDwn_Cnfg_RpmFail_Tmr. The copy on the next line therefore writes the same value again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' The overshoot slider works in tenths, so an up-down value of 2.5 puts the slider at 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll

        If AllEvntEnb Then
            ' The 10D divisor keeps the result Decimal, so a position of 25 gives exactly 2.5.
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value / 10D
        End If
    End Sub


    ''' <summary>
    ''' This is a plain 1:1 mirror with no scaling. Both controls need matching ranges, because each
    ''' one's value is written straight into the other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
        End If
    End Sub

    ''' <summary>
    ''' This is an unscaled 1:1 mirror between the count up-down and its slider. Both controls must
    ''' accept the same whole-number range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
        End If
    End Sub


    ''' <summary>
    ''' The four battery voltage limits are kept in the order ShtDwnLV &lt; WrnLV &lt; WrnHV &lt;
    ''' ShtDwnHV. When one moves past a neighbour, that neighbour is pushed to tmpVal ± 0.1 for each
    ''' position it lies away, so the gaps become 0.1, 0.2 and 0.3. Each push raises the pushed
    ''' control's ValueChanged, which re-enters this handler, moves that slider and checks that
    ''' control's own neighbours.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, _
NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged

        If AllEvntEnb Then
            Dim numUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            Dim tmpVal As Double = numUpDwn.Value

            Select Case numUpDwn.Name

                ' Here is a worked case. Start with WrnLV 12, WrnHV 14 and ShtDwnHV 15, then set
                ' ShtDwnLV to 14.5. WrnLV is pushed to 14.6. Its nested run pushes WrnHV to 14.7,
                ' and that run finds ShtDwnHV 15 already above it. Back here, 14.5 is below both
                ' 14.7 and 15, so the result is 14.5 / 14.6 / 14.7 / 15.
                Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                    TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = tmpVal * 10

                    ' The nearest neighbour is checked first. Any later comparison in this case
                    ' then sees values already raised by the nested handlers, not the values that
                    ' existed before this call.
                    If (tmpVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = tmpVal + 0.1
                    End If
                    If (tmpVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = tmpVal + 0.2
                    End If
                    If (tmpVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = tmpVal + 0.3
                    End If

                ' The warning-low limit can push both upper limits up and the shutdown-low limit
                ' down. For example, setting 11.0 while ShtDwnLV is 11.2 lowers ShtDwnLV to 10.9.
                Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                    TrckBr_Cnfg_WrnLVLim_Bat.Value = tmpVal * 10

                    If (tmpVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = tmpVal + 0.1
                    End If
                    If (tmpVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = tmpVal + 0.2
                    End If

                    If (tmpVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        ' A pushed value must stay within the target up-down's Minimum..Maximum.
                        ' If it does not, assigning it throws.
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = tmpVal - 0.1
                    End If

                ' The warning-high limit pushes ShtDwnHV up by 0.1 and pushes the two low limits
                ' down by 0.1 and 0.2 when they are not already below it.
                Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                    TrckBr_Cnfg_WrnHVLim_Bat.Value = tmpVal * 10

                    If (tmpVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = tmpVal + 0.1
                    End If

                    If (tmpVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = tmpVal - 0.1
                    End If
                    If (tmpVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = tmpVal - 0.2
                    End If

                ' The top limit only pushes downward. Each lower limit that is not below it is set
                ' 0.1, 0.2 or 0.3 under it, matching its distance in the order.
                Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                    TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = tmpVal * 10

                    If (tmpVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnHVLim_Bat.Value = tmpVal - 0.1
                    End If
                    If (tmpVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_WrnLVLim_Bat.Value = tmpVal - 0.2
                    End If
                    If (tmpVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value) Then
                        NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = tmpVal - 0.3
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The slider only divides by 10 into its up-down. Limit ordering still applies to drags,
    ''' because the up-down's ValueChanged runs the ordering handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, _
TrckBr_Cnfg_WrnLVLim_Bat.Scroll

        If AllEvntEnb Then
            Dim trckBr As TrackBar = CType(sender, TrackBar)

            Dim tmpVal As Double = trckBr.Value

            Select Case trckBr.Name

                Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = tmpVal / 10

                Case "TrckBr_Cnfg_WrnLVLim_Bat"
                    NumUpDwn_Cnfg_WrnLVLim_Bat.Value = tmpVal / 10

                Case "TrckBr_Cnfg_WrnHVLim_Bat"
                    NumUpDwn_Cnfg_WrnHVLim_Bat.Value = tmpVal / 10

                Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                    NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = tmpVal / 10
            End Select
        End If
    End Sub


    ''' <summary>
    ''' The battery voltage fail timer is mirrored unscaled into its slider and copied into
    ''' NumUpDwn_Cnfg_BatVltFail_Tmr, so both up-downs hold the same number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub
    ''' <summary>
    ''' The copy into NumUpDwn_Cnfg_BatVltFail_Tmr happens both here and in the nested ValueChanged
    ''' triggered by the line before it.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub


    ''' <summary>
    ''' The charge-fail pair keeps the shutdown threshold at least 0.1 below the warning threshold.
    ''' For example, setting shutdown to 8.0 while warning is 7.5 raises warning to 8.1. The sliders
    ''' hold tenths.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged

        If AllEvntEnb Then

            Dim numUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            Dim tmpVal As Double = numUpDwn.Value

            Select Case numUpDwn.Name
                Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                    TrckBr_Cnfg_VFlShtDwn_Chrg.Value = tmpVal * 10

                    ' The comparison mixes a Double with a Decimal. The pushed value is converted
                    ' back to Decimal when it is assigned.
                    If tmpVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then
                        NumUpDwn_Cnfg_VFlWrn_Chrg.Value = tmpVal + 0.1
                    End If

                Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                    TrckBr_Cnfg_VFlWrn_Chrg.Value = tmpVal * 10

                    ' When warning drops to or below shutdown, shutdown is moved 0.1 under it. For
                    ' example, warning 7.0 against shutdown 7.2 gives shutdown 6.9.
                    If tmpVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then
                        NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = tmpVal - 0.1
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This is the slider side of the charge pair. Dividing by 10 and setting the up-down lets its
    ''' ValueChanged apply the ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll, TrckBr_Cnfg_VFlWrn_Chrg.Scroll

        If AllEvntEnb Then
            Dim trckBr As TrackBar = CType(sender, TrackBar)

            Dim tmpVal As Double = trckBr.Value

            Select Case trckBr.Name
                Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                    NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = tmpVal / 10

                Case "TrckBr_Cnfg_VFlWrn_Chrg"
                    NumUpDwn_Cnfg_VFlWrn_Chrg.Value = tmpVal / 10
            End Select
        End If
    End Sub


    ''' <summary>
    ''' This is a plain unscaled mirror for the charge-fail delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub


    ''' <summary>
    ''' After syncing the slider, RfrshDisplydVal is called so that other displayed values update.
    ''' On a drag it runs twice: once from the nested ValueChanged and once in the scroll handler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            RfrshDisplydVal()
        End If
    End Sub


    ''' <summary>
    ''' This is an unscaled 1:1 mirror. Both controls must share the same whole-number range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    ''' <summary>
    ''' This is an unscaled 1:1 mirror for the crank speed setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub


    ''' <summary>
    ''' The charge voltage slider holds tenths, so 9.5 puts the slider at 95.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll

        If AllEvntEnb Then
            ' 10D keeps the division in Decimal, so 95 gives exactly 9.5.
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = TrckBr_Cnfg_ChrgVlt_CrnkCt.Value / 10D
        End If
    End Sub


    ''' <summary>
    ''' The crank timer is mirrored into its slider and copied into NumUpDwn_Cnfg_Crnk_Tmr, so the
    ''' second up-down always shows this value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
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
    ''' The rest timer is mirrored into its slider and copied into NumUpDwn_Cnfg_WtSqCrnk_Tmr. A
    ''' drag writes that copy twice, here and in the nested ValueChanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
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
    ''' This is a plain unscaled mirror for the oil pressure delay.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub


    ''' <summary>
    ''' The pump limits are whole numbers with an unscaled slider, and low is kept at least 1 below
    ''' high. For example, setting low to 80 while high is 75 raises high to 81.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
NumUpDwn_Cnfg_LLim_Pmp.ValueChanged, NumUpDwn_Cnfg_HLim_Pmp.ValueChanged

        If AllEvntEnb Then
            Dim numUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            Dim tmpVal As Double = numUpDwn.Value

            Select Case numUpDwn.Name

                Case "NumUpDwn_Cnfg_LLim_Pmp"
                    TrckBr_Cnfg_LLim_Pmp.Value = tmpVal

                    If (tmpVal >= NumUpDwn_Cnfg_HLim_Pmp.Value) Then
                        NumUpDwn_Cnfg_HLim_Pmp.Value = tmpVal + 1
                    End If

                Case "NumUpDwn_Cnfg_HLim_Pmp"
                    TrckBr_Cnfg_HLim_Pmp.Value = tmpVal

                    ' Lowering high to or below low pushes low to high − 1. For example, high 40
                    ' against low 45 gives low 39.
                    If (tmpVal <= NumUpDwn_Cnfg_LLim_Pmp.Value) Then
                        NumUpDwn_Cnfg_LLim_Pmp.Value = tmpVal - 1
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The slider side writes the up-down unscaled. The ordering comes from the up-down's
    ''' ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
TrckBr_Cnfg_LLim_Pmp.Scroll, TrckBr_Cnfg_HLim_Pmp.Scroll

        If AllEvntEnb Then
            Dim trckBr As TrackBar = CType(sender, TrackBar)

            Dim tmpVal As Double = trckBr.Value

            Select Case trckBr.Name

                Case "TrckBr_Cnfg_LLim_Pmp"
                    NumUpDwn_Cnfg_LLim_Pmp.Value = tmpVal

                Case "TrckBr_Cnfg_HLim_Pmp"
                    NumUpDwn_Cnfg_HLim_Pmp.Value = tmpVal
            End Select
        End If
    End Sub


    ''' <summary>
    ''' This is an unscaled 1:1 mirror for tank volume.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub


    ''' <summary>
    ''' The consumption slider holds tenths, so 2.5 becomes 25. The reverse path divides by 10D.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = TrckBr_Cnfg_Hrly_Cnsmp.Value / 10D
        End If
    End Sub


    ''' <summary>
    ''' For the cooler, ON must stay above OFF by at least 1. For example, setting ON to 40 while
    ''' OFF is 45 lowers OFF to 39.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged

        If AllEvntEnb Then
            Dim numUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            Dim tmpVal As Double = numUpDwn.Value

            Select Case numUpDwn.Name
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    TrckBr_Cnfg_TOn_Colr.Value = tmpVal

                    If (tmpVal <= NumUpDwn_Cnfg_TOf_Colr.Value) Then 'ON le OFF
                        NumUpDwn_Cnfg_TOf_Colr.Value = tmpVal - 1
                    End If

                ' Raising OFF to or above ON pushes ON to OFF + 1. For example, OFF 50 against ON
                ' 48 gives ON 51.
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = tmpVal

                    If (tmpVal >= NumUpDwn_Cnfg_TOn_Colr.Value) Then    'OFF ge ON
                        NumUpDwn_Cnfg_TOn_Colr.Value = tmpVal + 1
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' This handler only copies the slider into the matching up-down. Its ValueChanged then
    ''' enforces the ON/OFF order.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll

        If AllEvntEnb Then
            Dim trckBr As TrackBar = CType(sender, TrackBar)

            Dim tmpVal As Double = trckBr.Value

            Select Case trckBr.Name
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = tmpVal

                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = tmpVal
            End Select
        End If
    End Sub


    ''' <summary>
    ''' For the heater the order is reversed: ON must stay below OFF by at least 1. For example,
    ''' setting ON to 60 while OFF is 55 raises OFF to 61.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged

        If AllEvntEnb Then
            Dim numUpDwn As NumericUpDown = CType(sender, NumericUpDown)

            Dim tmpVal As Double = numUpDwn.Value

            Select Case numUpDwn.Name
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = tmpVal

                    If (tmpVal >= NumUpDwn_Cnfg_TOf_Htr.Value) Then
                        NumUpDwn_Cnfg_TOf_Htr.Value = tmpVal + 1
                    End If

                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = tmpVal

                    ' Lowering OFF to or below ON pushes ON to OFF − 1.
                    If (tmpVal <= NumUpDwn_Cnfg_TOn_Htr.Value) Then
                        NumUpDwn_Cnfg_TOn_Htr.Value = tmpVal - 1
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The slider is copied into its up-down. The heater ON/OFF ordering then runs through that
    ''' up-down's ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll

        If AllEvntEnb Then
            Dim trckBr As TrackBar = CType(sender, TrackBar)

            Dim tmpVal As Double = trckBr.Value


            Select Case trckBr.Name
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = tmpVal

                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = tmpVal
            End Select
        End If
    End Sub


    ''' <summary>
    ''' The fan overrun timer is mirrored into its slider and copied into
    ''' NumUpDwn_Cnfg_ColFnOvrRn_Tmr, which keeps that up-down equal to this one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub


End Class
End Namespace
