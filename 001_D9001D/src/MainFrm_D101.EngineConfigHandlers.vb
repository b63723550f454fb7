' Keeps each configuration setting's NumericUpDown box and TrackBar showing the same value as the
' user edits either one, and keeps related limits in a fixed order. Every handler first checks the
' shared AllEvntEnb flag and does nothing when it is False, so code that fills these controls can
' clear it and load values without setting off the syncing below. A Scroll handler writes into its
' box, and the box's ValueChanged handler then writes back into the bar. Because setting
' TrackBar.Value in code raises no Scroll event, the round trip stops there. Settings with one
' decimal place are held on the bar as tenths, and a few timer settings are also copied into a
' second box.
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits Form

#Region " **************************** Configuration Event Handlers **************************** "

#Region " ------------------------ Engine Configuration Event Handlers ------------------------ "

    ''' <summary>
    ''' Dragging this bar writes the same whole number into its box and into
    ''' NumUpDwn_Cnfg_RpmFail_Tmr, so both boxes end up equal to the bar; bar 8 gives 8 in each.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlTmr_Rpm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlTmr_Rpm.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_FlTmr_Rpm.Value
        End If
    End Sub

    ''' <summary>
    ''' The bar holds tenths because TrackBar only takes integers, so 3.5 in the box becomes 35 on
    ''' the bar. The Decimal product is converted to Integer by rounding to nearest with ties to
    ''' even, so a box value such as 3.45 lands on 34. The bar's Minimum and Maximum must be ten
    ''' times the box's, or the assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Reverses the conversion above, so bar 35 becomes 3.5. Setting the box raises its
    ''' ValueChanged, which writes 35 back to the bar and goes no further.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrSpdOvrSht_Rpm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Scroll
        If AllEvntEnb = True Then
            ' CDec makes the division Decimal. In Visual Basic, Integer / Integer yields a Double,
            ' while Decimal holds a tenth such as 0.1 exactly.
            NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value = CDec(TrckBr_Cnfg_OvrSpdOvrSht_Rpm.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
        End If
    End Sub

    Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb = True Then
        End If
    End Sub

#End Region

#Region " ------------------------ Battery Configuration Event Handlers ------------------------ "

    ''' <summary>
    ''' One handler serves the four battery limits and picks its branch by the sender's Name, so a
    ''' renamed control no longer matches any branch. The branches keep the order ShtDwnLV &lt;
    ''' WrnLV &lt; WrnHV &lt; ShtDwnHV by pushing any neighbour the new value has reached or passed,
    ''' with a gap of 0.1 per step in that order. Each push changes another box, which re-enters
    ''' this handler for that box before the current branch continues, so later checks see values
    ''' that have already moved.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged
        If AllEvntEnb = True Then
            ' When raised through the Handles list, sender is one of the four boxes, so the
            ' implicit cast holds. nudv is a Double, so the offsets below are Double sums that are
            ' converted back to Decimal on assignment.
            Dim nud As NumericUpDown = sender
            Dim nudv As Double = nud.Value
            Dim nudn As String = nud.Name

            ' Take limits of 10.0, 11.0, 14.0 and 15.0, and raise ShtDwnLV to 14.0. WrnLV becomes
            ' 14.1, and its own pass pushes WrnHV to 14.2. Back here WrnHV is already 14.2 and
            ' ShtDwnHV is 15.0, so neither later test fires, giving 14.0, 14.1, 14.2, 15.0. Each
            ' pushed value must lie inside that box's Minimum and Maximum.
            If nudn = "NumUpDwn_Cnfg_ShtDwnLVLim_Bat" Then
                TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = nudv * 10
                If nudv >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = nudv + 0.1
                If nudv >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = nudv + 0.2
                If nudv >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = nudv + 0.3
            ElseIf nudn = "NumUpDwn_Cnfg_WrnLVLim_Bat" Then
                ' WrnLV is second in the order, so it pushes the two high limits up and the low
                ' shutdown limit down. With 10.0, 11.0, 14.0, 15.0, lowering WrnLV to 9.9 moves
                ' ShtDwnLV to 9.8.
                TrckBr_Cnfg_WrnLVLim_Bat.Value = nudv * 10
                If nudv >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = nudv + 0.1
                If nudv >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = nudv + 0.2
                If nudv <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = nudv - 0.1
            ElseIf nudn = "NumUpDwn_Cnfg_WrnHVLim_Bat" Then
                ' WrnHV is third in the order. It pushes ShtDwnHV up by 0.1 and the two low limits
                ' down by 0.1 and 0.2, so they stay below it.
                TrckBr_Cnfg_WrnHVLim_Bat.Value = nudv * 10
                If nudv >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = nudv + 0.1
                If nudv <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = nudv - 0.1
                If nudv <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = nudv - 0.2
            ElseIf nudn = "NumUpDwn_Cnfg_ShtDwnHVLim_Bat" Then
                ' ShtDwnHV is the top of the order, so it only pushes downward. The offsets 0.1,
                ' 0.2 and 0.3 match each limit's place below it.
                TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = nudv * 10
                If nudv <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = nudv - 0.1
                If nudv <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = nudv - 0.2
                If nudv <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = nudv - 0.3
            End If
        End If
    End Sub

    ''' <summary>
    ''' The bars carry tenths of each limit, so 125 becomes 12.5. A bar writes only its own box, and
    ''' that box's ValueChanged handler then reorders the other limits, so dragging a bar reorders
    ''' neighbours the same way typing does.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll, TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll
        If AllEvntEnb = True Then
            Dim trkb As TrackBar = sender
            Dim trkbv As Double = trkb.Value
            Dim trkbn As String = trkb.Name

            If trkbn = "TrckBr_Cnfg_ShtDwnLVLim_Bat" Then
                NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = trkbv / 10
            ElseIf trkbn = "TrckBr_Cnfg_WrnLVLim_Bat" Then
                NumUpDwn_Cnfg_WrnLVLim_Bat.Value = trkbv / 10
            ElseIf trkbn = "TrckBr_Cnfg_WrnHVLim_Bat" Then
                NumUpDwn_Cnfg_WrnHVLim_Bat.Value = trkbv / 10
            ElseIf trkbn = "TrckBr_Cnfg_ShtDwnHVLim_Bat" Then
                NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = trkbv / 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the box into its bar unscaled and into NumUpDwn_Cnfg_BatVltFail_Tmr, so the two boxes
    ''' hold one value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

    ''' <summary>
    ''' Setting the box here raises its ValueChanged, which already copies into
    ''' NumUpDwn_Cnfg_BatVltFail_Tmr. The next line writes that same value, so either path leaves
    ''' all three controls equal.
    ''' </summary>
    Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
        End If
    End Sub

#End Region

#Region " ------------------------ Charge Alternator Configuration Event Handlers ------------------------ "

    ''' <summary>
    ''' Uses the same scheme as the battery limits for the two charge-failure limits, keeping
    ''' VFlShtDwn at least 0.1 below VFlWrn. With 8.0 and 9.0, raising VFlShtDwn to 9.0 pushes
    ''' VFlWrn to 9.1. Lowering VFlWrn to 7.5 pushes VFlShtDwn to 7.4.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
        If AllEvntEnb = True Then
            Dim nud As NumericUpDown = sender
            Dim nudv As Double = nud.Value
            Dim nudn As String = nud.Name

            If nudn = "NumUpDwn_Cnfg_VFlShtDwn_Chrg" Then
                TrckBr_Cnfg_VFlShtDwn_Chrg.Value = nudv * 10
                If nudv >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = nudv + 0.1
            ElseIf nudn = "NumUpDwn_Cnfg_VFlWrn_Chrg" Then
                TrckBr_Cnfg_VFlWrn_Chrg.Value = nudv * 10
                If nudv <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = nudv - 0.1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the bar's value in tenths to the matching box, and the ordering check runs afterwards
    ''' in that box's ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
        If AllEvntEnb = True Then
            Dim trkb As TrackBar = sender
            Dim trkbv As Double = trkb.Value
            Dim trkbn As String = trkb.Name

            If trkbn = "TrckBr_Cnfg_VFlShtDwn_Chrg" Then
                NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = trkbv / 10
            ElseIf trkbn = "TrckBr_Cnfg_VFlWrn_Chrg" Then
                NumUpDwn_Cnfg_VFlWrn_Chrg.Value = trkbv / 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' This pair is unscaled, so the bar and the box must share the same integer range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
        End If
    End Sub

#End Region

#Region " ****************************** Crank Cycles Configuration Event Handlers ****************************** "

    ''' <summary>
    ''' Syncs the bar and then calls RfrshDisplydVal. Of the crank-cycle handlers in this file, only
    ''' this pair makes that call, so changing any other crank setting here does not run it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value

            Call RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
            ' When the value has changed, the box assignment above has already run RfrshDisplydVal
            ' through its ValueChanged handler, and this call runs it again.
            Call RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The frequency, rpm and oil-pressure-delay crank pairs are plain one-to-one copies that do
    ''' not call RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
        End If
    End Sub

    ''' <summary>
    ''' Uses tenths scaling like the over-speed pair, so 13.8 becomes 138 on the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Decimal division turns 138 on the bar back into 13.8.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the crank timer into NumUpDwn_Cnfg_Crnk_Tmr as well as into its bar, and the Scroll
    ''' handler below makes the same copy.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the rest timer into NumUpDwn_Cnfg_WtSqCrnk_Tmr. The Scroll handler below repeats the
    ''' copy after its box assignment, so both paths leave the three controls equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
        End If
    End Sub

#End Region

#Region " ****************************** Transfer Pump Configuration Event Handlers ****************************** "

    ''' <summary>
    ''' Keeps LLim below HLim with a step of 1, not 0.1, and both bars are unscaled. Starting from
    ''' 20 and 80, raising LLim to 80 pushes HLim to 81. Starting from 20 and 80, lowering HLim to
    ''' 15 pushes LLim to 14.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
        If AllEvntEnb = True Then
            Dim nud As NumericUpDown = sender
            Dim nudv As Double = nud.Value
            Dim nudn As String = nud.Name

            If nudn = "NumUpDwn_Cnfg_LLim_Pmp" Then
                TrckBr_Cnfg_LLim_Pmp.Value = nudv
                If nudv >= NumUpDwn_Cnfg_HLim_Pmp.Value Then NumUpDwn_Cnfg_HLim_Pmp.Value = nudv + 1
            ElseIf nudn = "NumUpDwn_Cnfg_HLim_Pmp" Then
                TrckBr_Cnfg_HLim_Pmp.Value = nudv
                If nudv <= NumUpDwn_Cnfg_LLim_Pmp.Value Then NumUpDwn_Cnfg_LLim_Pmp.Value = nudv - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the bar's integer straight into its box, and the order check runs in that box's
    ''' ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HLim_Pmp.Scroll, TrckBr_Cnfg_LLim_Pmp.Scroll
        If AllEvntEnb = True Then
            Dim trkb As TrackBar = sender
            Dim trkbv As Double = trkb.Value
            Dim trkbn As String = trkb.Name

            If trkbn = "TrckBr_Cnfg_LLim_Pmp" Then
                NumUpDwn_Cnfg_LLim_Pmp.Value = trkbv
            ElseIf trkbn = "TrckBr_Cnfg_HLim_Pmp" Then
                NumUpDwn_Cnfg_HLim_Pmp.Value = trkbv
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tank volume pair is unscaled, so the bar's range must cover the box's.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
        End If
    End Sub

    ''' <summary>
    ''' Hourly consumption is held in tenths on the bar, so 2.5 in the box is 25 on the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
        End If
    End Sub

    ''' <summary>
    ''' Decimal division keeps the tenth, so 25 becomes 2.5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
        End If
    End Sub


#End Region

#Region " ****************************** Cooler Fan Configuration Event Handlers ****************************** "

    ''' <summary>
    ''' Keeps the cooler's TOn above TOf by at least 1. With TOn 85 and TOf 80, lowering TOn to 80
    ''' moves TOf to 79. From the same start, raising TOf to 85 moves TOn to 86.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        If AllEvntEnb = True Then
            Dim nud As NumericUpDown = sender
            Dim nudv As Double = nud.Value
            Dim nudn As String = nud.Name

            If nudn = "NumUpDwn_Cnfg_TOn_Colr" Then
                TrckBr_Cnfg_TOn_Colr.Value = nudv
                If nudv <= NumUpDwn_Cnfg_TOf_Colr.Value Then NumUpDwn_Cnfg_TOf_Colr.Value = nudv - 1
            ElseIf nudn = "NumUpDwn_Cnfg_TOf_Colr" Then
                TrckBr_Cnfg_TOf_Colr.Value = nudv
                If nudv >= NumUpDwn_Cnfg_TOn_Colr.Value Then NumUpDwn_Cnfg_TOn_Colr.Value = nudv + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each bar writes only its own box, and the on/off ordering is then enforced by the
    ''' ValueChanged handler above once the box changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
        If AllEvntEnb = True Then
            Dim trkb As TrackBar = sender
            Dim trkbv As Double = trkb.Value
            Dim trkbn As String = trkb.Name

            If trkbn = "TrckBr_Cnfg_TOn_Colr" Then
                NumUpDwn_Cnfg_TOn_Colr.Value = trkbv
            ElseIf trkbn = "TrckBr_Cnfg_TOf_Colr" Then
                NumUpDwn_Cnfg_TOf_Colr.Value = trkbv
            End If
        End If
    End Sub

#End Region

#Region " ****************************** Heater On Off Configuration Event Handlers ****************************** "

    ''' <summary>
    ''' Uses the opposite order to the cooler, keeping TOn below TOf by at least 1. With TOn 10 and
    ''' TOf 15, raising TOn to 15 pushes TOf to 16. From the same start, lowering TOf to 10 pushes
    ''' TOn to 9.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        If AllEvntEnb = True Then
            Dim nud As NumericUpDown = sender
            Dim nudv As Double = nud.Value
            Dim nudn As String = nud.Name

            If nudn = "NumUpDwn_Cnfg_TOn_Htr" Then
                TrckBr_Cnfg_TOn_Htr.Value = nudv
                If nudv >= NumUpDwn_Cnfg_TOf_Htr.Value Then NumUpDwn_Cnfg_TOf_Htr.Value = nudv + 1
            ElseIf nudn = "NumUpDwn_Cnfg_TOf_Htr" Then
                TrckBr_Cnfg_TOf_Htr.Value = nudv
                If nudv <= NumUpDwn_Cnfg_TOn_Htr.Value Then NumUpDwn_Cnfg_TOn_Htr.Value = nudv - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The bars write their boxes directly, so the heater ordering runs only through the box
    ''' handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll
        If AllEvntEnb = True Then
            Dim trkb As TrackBar = sender
            Dim trkbv As Double = trkb.Value
            Dim trkbn As String = trkb.Name

            If trkbn = "TrckBr_Cnfg_TOn_Htr" Then
                NumUpDwn_Cnfg_TOn_Htr.Value = trkbv
            ElseIf trkbn = "TrckBr_Cnfg_TOf_Htr" Then
                NumUpDwn_Cnfg_TOf_Htr.Value = trkbv
            End If
        End If
    End Sub

#End Region

#Region " ****************************** Cooler Fan Configuration Event Handlers ****************************** "

    ''' <summary>
    ''' Mirrors the over-run timer into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, and both handlers make the
    ''' copy, so the two boxes stay equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

#End Region

#Region " ****************************** Timers Configuration Setup Event Handlers ****************************** "

    ''' <summary>
    ''' The six service-timer pairs below copy unscaled values between box and bar, one pair per
    ''' setting, so each bar's range must match its box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub

#End Region

#Region " ****************************** J1939 and MTU Configuration Setup Event Handlers ****************************** "

    ''' <summary>
    ''' Speed adjust is held in tenths on the bar, so 1.5 in the box becomes 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb = True Then
            ' Decimal division converts back, so 15 becomes 1.5.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' The bar takes the box value directly and unscaled, so its range must cover the box's range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
