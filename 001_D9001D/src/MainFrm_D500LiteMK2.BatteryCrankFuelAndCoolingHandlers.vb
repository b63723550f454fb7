' Keeps each numeric spinner and its trackbar showing the same configuration value for battery,
' charger, cranking, pump, tank, cooler, heater, fan and service-hour settings. Editing either
' control copies the value to the other, but only while AllEvntEnb is True. Trackbars are
' integer-only, so settings with one decimal place are stored on them in tenths. Handlers for
' paired or grouped limits also push neighbouring spinners so the limits stay in order, and each
' push re-enters the matching handler, so corrections cascade. Some handlers also copy a timer
' into a second spinner, and one calls RfrshDisplydVal.
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.PowerPacks
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
   Inherits System.Windows.Forms.Form

#Region " NumUpDwn & TrckBr Change Events "

   ''' <summary>
   ''' Copies the spinner value onto the trackbar one-to-one, so the trackbar range must cover the
   ''' spinner range, because TrackBar.Value throws ArgumentOutOfRangeException outside
   ''' Minimum..Maximum. Setting TrackBar.Value in code does not raise Scroll, so the update stops
   ''' here.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_LosSgnlDly_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LosSgnlDly_Mpu.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_LosSgnlDly_Mpu.Value = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value
   End Sub

   ''' <summary>
   ''' Scroll fires only on user interaction. Writing the spinner raises its ValueChanged, which
   ''' writes the same number back to the trackbar and ends there. When AllEvntEnb is False, neither
   ''' control updates the other.
   ''' </summary>
   Private Sub TrckBr_Cnfg_LosSgnlDly_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LosSgnlDly_Mpu.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value = TrckBr_Cnfg_LosSgnlDly_Mpu.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_CrnkThtCnt_Mpu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_CrnkThtCnt_Mpu.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_CrnkThtCnt_Mpu.Value = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
   End Sub

   Private Sub TrckBr_Cnfg_CrnkThtCnt_Mpu_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_CrnkThtCnt_Mpu.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value = TrckBr_Cnfg_CrnkThtCnt_Mpu.Value
   End Sub

   ''' <summary>
   ''' Keeps the four battery voltage limits strictly ascending: shutdown-low &lt; warning-low &lt;
   ''' warning-high &lt; shutdown-high. Each branch first mirrors the spinner onto its trackbar in
   ''' tenths, then moves any limit that is on the wrong side. Each move sets another spinner's
   ''' Value, which re-enters this handler for that spinner, so the correction cascades before the
   ''' remaining checks here run against the updated values.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_BatLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WrnHVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_WrnLVLim_Bat.ValueChanged, NumUpDwn_Cnfg_ShtDwnHVLim_Bat.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            ' The Decimal spinner value is widened to Double for the comparisons and the 0.1
            ' offsets, and converted back to Decimal when assigned to Value.
            Dim _NumVal As Double = .Value
            ' Branches are chosen by the control's Name string, so a renamed control no longer
            ' matches any Case and its trackbar stops following it.
            Select Case .Name
               Case "NumUpDwn_Cnfg_ShtDwnLVLim_Bat"
                  ' The trackbar holds tenths of a volt as an integer: a spinner value of 10.5
                  ' becomes 105.
                  TrckBr_Cnfg_ShtDwnLVLim_Bat.Value = _NumVal * 10
                  ' Example: with warning-low at 11.5, raising shutdown-low to 11.8 sets
                  ' warning-low to 11.9. That nested call then checks warning-low against the two
                  ' high limits itself. The offsets 0.1, 0.2 and 0.3 leave room for the limits in
                  ' between.
                  If _NumVal >= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _NumVal + .1
                  If _NumVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _NumVal + .2
                  If _NumVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = _NumVal + .3
               Case "NumUpDwn_Cnfg_WrnLVLim_Bat"
                  TrckBr_Cnfg_WrnLVLim_Bat.Value = _NumVal * 10
                  If _NumVal >= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _NumVal + .1
                  If _NumVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = _NumVal + .2
                  ' A warning-low lowered to or below shutdown-low drags shutdown-low to 0.1 under
                  ' it. For example, warning-low 10.0 with shutdown-low 10.5 sets shutdown-low to
                  ' 9.9.
                  If _NumVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = _NumVal - .1
               ' Warning-high moves the single limit above it up by 0.1, and the two limits below
               ' it down by 0.1 and 0.2.
               Case "NumUpDwn_Cnfg_WrnHVLim_Bat"
                  TrckBr_Cnfg_WrnHVLim_Bat.Value = _NumVal * 10
                  If _NumVal >= NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = _NumVal + .1
                  If _NumVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _NumVal - .1
                  If _NumVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = _NumVal - .2
               ' The highest limit only pushes downward, with larger offsets for limits further
               ' down the order. For example, shutdown-high set to 12.0 with warning-high at 12.5
               ' gives warning-high 11.9.
               Case "NumUpDwn_Cnfg_ShtDwnHVLim_Bat"
                  TrckBr_Cnfg_ShtDwnHVLim_Bat.Value = _NumVal * 10
                  If _NumVal <= NumUpDwn_Cnfg_WrnHVLim_Bat.Value Then NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _NumVal - .1
                  If _NumVal <= NumUpDwn_Cnfg_WrnLVLim_Bat.Value Then NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _NumVal - .2
                  If _NumVal <= NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value Then NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = _NumVal - .3
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' Converts the integer tenths back to volts, e.g. 123 becomes 12.3. The spinner assignment
   ''' raises ValueChanged, so the ordering rules in the spinner handler also apply when the user
   ''' drags a trackbar.
   ''' </summary>
   Private Sub TrckBr_Cnfg_BatLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WrnHVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnLVLim_Bat.Scroll, TrckBr_Cnfg_WrnLVLim_Bat.Scroll, TrckBr_Cnfg_ShtDwnHVLim_Bat.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_ShtDwnLVLim_Bat"
                  ' The spinner's DecimalPlaces and range decide whether a tenth-volt value is
                  ' accepted as is. A value outside Minimum..Maximum throws.
                  NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value = _TrckBrVal / 10
               Case "TrckBr_Cnfg_WrnLVLim_Bat"
                  NumUpDwn_Cnfg_WrnLVLim_Bat.Value = _TrckBrVal / 10
               Case "TrckBr_Cnfg_WrnHVLim_Bat"
                  NumUpDwn_Cnfg_WrnHVLim_Bat.Value = _TrckBrVal / 10
               Case "TrckBr_Cnfg_ShtDwnHVLim_Bat"
                  NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value = _TrckBrVal / 10
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' Besides the trackbar, the timer is copied into NumUpDwn_Cnfg_BatVltFail_Tmr, so a second
   ''' spinner shows the same value. Nothing is scaled, so all three controls need ranges that
   ''' accept the same numbers.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_VFlTmr_Bat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlTmr_Bat.ValueChanged
      If AllEvntEnb Then
         TrckBr_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
         NumUpDwn_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_VFlTmr_Bat.Value
      End If
   End Sub

   ''' <summary>
   ''' Dragging the trackbar updates both spinners directly. The first spinner's ValueChanged then
   ''' also writes the second spinner, with the same value.
   ''' </summary>
   Private Sub TrckBr_Cnfg_VFlTmr_Bat_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlTmr_Bat.Scroll
      If AllEvntEnb Then
         NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
         NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_VFlTmr_Bat.Value
      End If
   End Sub

   ''' <summary>
   ''' Applies the battery ordering rule to two charger limits. The shutdown limit must stay below
   ''' the warning limit, at least 0.1 apart, and both trackbars work in tenths.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_ChrgFl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlWrn_Chrg.ValueChanged, NumUpDwn_Cnfg_VFlShtDwn_Chrg.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            Dim _NumVal As Double = .Value
            Select Case .Name
               Case "NumUpDwn_Cnfg_VFlShtDwn_Chrg"
                  TrckBr_Cnfg_VFlShtDwn_Chrg.Value = _NumVal * 10
                  ' For example, shutdown raised to 12.4 while warning is 12.2 sets warning to
                  ' 12.5. Warning's own handler then finds shutdown already below it and stops.
                  If _NumVal >= NumUpDwn_Cnfg_VFlWrn_Chrg.Value Then NumUpDwn_Cnfg_VFlWrn_Chrg.Value = _NumVal + .1
               Case "NumUpDwn_Cnfg_VFlWrn_Chrg"
                  TrckBr_Cnfg_VFlWrn_Chrg.Value = _NumVal * 10
                  ' For example, warning lowered to 12.0 while shutdown is 12.3 sets shutdown to
                  ' 11.9.
                  If _NumVal <= NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value Then NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = _NumVal - .1
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' Divides tenths back to volts. The spinner's ValueChanged then applies the ordering check
   ''' between the two charger limits.
   ''' </summary>
   Private Sub TrckBr_Cnfg_ChrgFl_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlWrn_Chrg.Scroll, TrckBr_Cnfg_VFlShtDwn_Chrg.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_VFlShtDwn_Chrg"
                  NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value = _TrckBrVal / 10
               Case "TrckBr_Cnfg_VFlWrn_Chrg"
                  NumUpDwn_Cnfg_VFlWrn_Chrg.Value = _TrckBrVal / 10
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' A one-to-one delay with no scaling, so both controls share the same numeric range.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_VFlDly_Chrg_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_VFlDly_Chrg.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_VFlDly_Chrg.Value = NumUpDwn_Cnfg_VFlDly_Chrg.Value
   End Sub

   Private Sub TrckBr_Cnfg_VFlDly_Chrg_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_VFlDly_Chrg.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_VFlDly_Chrg.Value = TrckBr_Cnfg_VFlDly_Chrg.Value
   End Sub

   ''' <summary>
   ''' After both controls agree, RfrshDisplydVal is called; within this file it is the only setting
   ''' that calls it.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_Vlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlt_CrnkCt.ValueChanged
      If AllEvntEnb Then
         TrckBr_Cnfg_Vlt_CrnkCt.Value = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
         RfrshDisplydVal()
      End If
   End Sub

   ''' <summary>
   ''' A trackbar drag calls RfrshDisplydVal twice when the value changes: once from the spinner's
   ''' ValueChanged, triggered by the assignment below, and once here.
   ''' </summary>
   Private Sub TrckBr_Cnfg_Vlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlt_CrnkCt.Scroll
      If AllEvntEnb Then
         NumUpDwn_Cnfg_Vlt_CrnkCt.Value = TrckBr_Cnfg_Vlt_CrnkCt.Value
         RfrshDisplydVal()
      End If
   End Sub

   ''' <summary>
   ''' A one-to-one pair with no ordering or scaling.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_Frq_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Frq_CrnkCt.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_Frq_CrnkCt.Value = NumUpDwn_Cnfg_Frq_CrnkCt.Value
   End Sub

   Private Sub TrckBr_Cnfg_Frq_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Frq_CrnkCt.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_Frq_CrnkCt.Value = TrckBr_Cnfg_Frq_CrnkCt.Value
   End Sub

   ''' <summary>
   ''' A one-to-one pair with no ordering or scaling.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_Rpm_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm_CrnkCt.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_Rpm_CrnkCt.Value = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
   End Sub

   Private Sub TrckBr_Cnfg_Rpm_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm_CrnkCt.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_Rpm_CrnkCt.Value = TrckBr_Cnfg_Rpm_CrnkCt.Value
   End Sub

   ''' <summary>
   ''' Tenths again: 13.5 on the spinner becomes 135 on the trackbar.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_ChrgVlt_CrnkCt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ChrgVlt_CrnkCt.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_ChrgVlt_CrnkCt.Value = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
   End Sub

   Private Sub TrckBr_Cnfg_ChrgVlt_CrnkCt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ChrgVlt_CrnkCt.Scroll
      ' CDec makes the division Decimal, so 135 / 10 gives exactly 13.5 without passing through
      ' Double, unlike the Double-based trackbar handlers above.
      If AllEvntEnb Then NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value = CDec(TrckBr_Cnfg_ChrgVlt_CrnkCt.Value) / 10
   End Sub

   ''' <summary>
   ''' Also copies the crank timer into NumUpDwn_Cnfg_Crnk_Tmr, so the second spinner always follows
   ''' this one.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_Tmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Tmr_Crnk.ValueChanged
      If AllEvntEnb Then
         TrckBr_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
         NumUpDwn_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Tmr_Crnk.Value
      End If
   End Sub

   Private Sub TrckBr_Cnfg_Tmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Tmr_Crnk.Scroll
      If AllEvntEnb Then
         NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Tmr_Crnk.Value
         NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Tmr_Crnk.Value
      End If
   End Sub

   ''' <summary>
   ''' Also copies the rest timer into NumUpDwn_Cnfg_WtSqCrnk_Tmr. As with the other mirrored
   ''' timers, both spinners must accept the same range.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_RestTmr_Crnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RestTmr_Crnk.ValueChanged
      If AllEvntEnb Then
         TrckBr_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
         NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_RestTmr_Crnk.Value
      End If
   End Sub

   Private Sub TrckBr_Cnfg_RestTmr_Crnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RestTmr_Crnk.Scroll
      If AllEvntEnb Then
         NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
         NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_RestTmr_Crnk.Value
      End If
   End Sub

   ''' <summary>
   ''' A one-to-one pair with no ordering or scaling.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_DlyOilPrs_CrnkC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_DlyOilPrs_CrnkC.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_DlyOilPrs_CrnkC.Value = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
   End Sub

   Private Sub TrckBr_Cnfg_DlyOilPrs_CrnkC_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_DlyOilPrs_CrnkC.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value = TrckBr_Cnfg_DlyOilPrs_CrnkC.Value
   End Sub

   ''' <summary>
   ''' Pump limits are whole numbers with no scaling. The low limit must stay below the high limit,
   ''' at least 1 apart. For example, raising low to 80 while high is 80 sets high to 81.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_PmpLim_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HLim_Pmp.ValueChanged, NumUpDwn_Cnfg_LLim_Pmp.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            Dim _NumVal As Double = .Value
            Select Case .Name
               Case "NumUpDwn_Cnfg_LLim_Pmp"
                  TrckBr_Cnfg_LLim_Pmp.Value = _NumVal
                  If _NumVal >= NumUpDwn_Cnfg_HLim_Pmp.Value Then NumUpDwn_Cnfg_HLim_Pmp.Value = _NumVal + 1
               Case "NumUpDwn_Cnfg_HLim_Pmp"
                  TrckBr_Cnfg_HLim_Pmp.Value = _NumVal
                  ' For example, lowering high to 20 while low is 25 sets low to 19. Low's own
                  ' handler then sees high above it and stops.
                  If _NumVal <= NumUpDwn_Cnfg_LLim_Pmp.Value Then NumUpDwn_Cnfg_LLim_Pmp.Value = _NumVal - 1
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' Trackbar and spinner share units here. The spinner's ValueChanged enforces the low/high
   ''' order.
   ''' </summary>
   Private Sub TrckBr_Cnfg_PmpLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HLim_Pmp.Scroll, TrckBr_Cnfg_LLim_Pmp.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_LLim_Pmp"
                  NumUpDwn_Cnfg_LLim_Pmp.Value = _TrckBrVal
               Case "TrckBr_Cnfg_HLim_Pmp"
                  NumUpDwn_Cnfg_HLim_Pmp.Value = _TrckBrVal
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' A one-to-one pair with no ordering or scaling.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value
   End Sub

   Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value
   End Sub

   ''' <summary>
   ''' Hourly consumption has one decimal place, stored as tenths on the trackbar: 2.5 becomes 25.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
   End Sub

   Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
      ' Decimal division as in the crank-cut charge voltage pair, so 25 gives exactly 2.5.
      If AllEvntEnb Then NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10
   End Sub


   ''' <summary>
   ''' Here the on threshold must stay above the off threshold, at least 1 apart. For example,
   ''' setting on to 40 while off is 45 sets off to 39, and setting off to 50 while on is 48 sets on
   ''' to 51.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            Dim _NumVal As Double = .Value
            Select Case .Name
               Case "NumUpDwn_Cnfg_TOn_Colr"
                  TrckBr_Cnfg_TOn_Colr.Value = _NumVal
                  If _NumVal <= NumUpDwn_Cnfg_TOf_Colr.Value Then NumUpDwn_Cnfg_TOf_Colr.Value = _NumVal - 1
               Case "NumUpDwn_Cnfg_TOf_Colr"
                  TrckBr_Cnfg_TOf_Colr.Value = _NumVal
                  If _NumVal >= NumUpDwn_Cnfg_TOn_Colr.Value Then NumUpDwn_Cnfg_TOn_Colr.Value = _NumVal + 1
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' No scaling. Each assignment raises the spinner's ValueChanged, which enforces the on/off
   ''' order.
   ''' </summary>
   Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_TOn_Colr"
                  NumUpDwn_Cnfg_TOn_Colr.Value = _TrckBrVal
               Case "TrckBr_Cnfg_TOf_Colr"
                  NumUpDwn_Cnfg_TOf_Colr.Value = _TrckBrVal
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' This ordering is the reverse of the pair above: the on threshold must stay below the off
   ''' threshold. For example, on set to 30 while off is 28 sets off to 31, and off set to 20 while
   ''' on is 22 sets on to 19.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            Dim _NumVal As Double = .Value
            Select Case .Name
               Case "NumUpDwn_Cnfg_TOn_Htr"
                  TrckBr_Cnfg_TOn_Htr.Value = _NumVal
                  If _NumVal >= NumUpDwn_Cnfg_TOf_Htr.Value Then NumUpDwn_Cnfg_TOf_Htr.Value = _NumVal + 1
               Case "NumUpDwn_Cnfg_TOf_Htr"
                  TrckBr_Cnfg_TOf_Htr.Value = _NumVal
                  If _NumVal <= NumUpDwn_Cnfg_TOn_Htr.Value Then NumUpDwn_Cnfg_TOn_Htr.Value = _NumVal - 1
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' No scaling. The spinner handler above keeps on below off after each drag.
   ''' </summary>
   Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_TOn_Htr"
                  NumUpDwn_Cnfg_TOn_Htr.Value = _TrckBrVal
               Case "TrckBr_Cnfg_TOf_Htr"
                  NumUpDwn_Cnfg_TOf_Htr.Value = _TrckBrVal
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' Also copies the overrun timer into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so the second spinner always
   ''' follows this setting.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
      If AllEvntEnb Then
         TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
         NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
      End If
   End Sub

   Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
      If AllEvntEnb Then
         NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
         NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
      End If
   End Sub

   ''' <summary>
   ''' Uses the same rule as the first on/off pair: on stays above off, 1 apart. For example, off
   ''' set to 35 while on is 33 sets on to 36.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            Dim _NumVal As Double = .Value
            Select Case .Name
               Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                  TrckBr_Cnfg_FnTOn_Cnpy.Value = _NumVal
                  If _NumVal <= NumUpDwn_Cnfg_FnTOf_Cnpy.Value Then NumUpDwn_Cnfg_FnTOf_Cnpy.Value = _NumVal - 1
               Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                  TrckBr_Cnfg_FnTOf_Cnpy.Value = _NumVal
                  If _NumVal >= NumUpDwn_Cnfg_FnTOn_Cnpy.Value Then NumUpDwn_Cnfg_FnTOn_Cnpy.Value = _NumVal + 1
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' No scaling. The spinner's ValueChanged keeps on above off.
   ''' </summary>
   Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_FnTOn_Cnpy"
                  NumUpDwn_Cnfg_FnTOn_Cnpy.Value = _TrckBrVal
               Case "TrckBr_Cnfg_FnTOf_Cnpy"
                  NumUpDwn_Cnfg_FnTOf_Cnpy.Value = _TrckBrVal
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' Same on-above-off rule, applied to the second fan pair. For example, on lowered to 25 while
   ''' off is 27 sets off to 24.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
      If AllEvntEnb Then
         With DirectCast(sender, NumericUpDown)
            Dim _NumVal As Double = .Value
            Select Case .Name
               Case "NumUpDwn_Cnfg_FnTOn_Amb"
                  TrckBr_Cnfg_FnTOn_Amb.Value = _NumVal
                  If _NumVal <= NumUpDwn_Cnfg_FnTOf_Amb.Value Then NumUpDwn_Cnfg_FnTOf_Amb.Value = _NumVal - 1
               Case "NumUpDwn_Cnfg_FnTOf_Amb"
                  TrckBr_Cnfg_FnTOf_Amb.Value = _NumVal
                  If _NumVal >= NumUpDwn_Cnfg_FnTOn_Amb.Value Then NumUpDwn_Cnfg_FnTOn_Amb.Value = _NumVal + 1
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' No scaling. The spinner handler above keeps the order.
   ''' </summary>
   Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll
      If AllEvntEnb Then
         With DirectCast(sender, TrackBar)
            Dim _TrckBrVal As Double = .Value
            Select Case .Name
               Case "TrckBr_Cnfg_FnTOn_Amb"
                  NumUpDwn_Cnfg_FnTOn_Amb.Value = _TrckBrVal
               Case "TrckBr_Cnfg_FnTOf_Amb"
                  NumUpDwn_Cnfg_FnTOf_Amb.Value = _TrckBrVal
            End Select
         End With
      End If
   End Sub

   ''' <summary>
   ''' A one-to-one pair with no ordering or scaling, gated by AllEvntEnb like the others.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
      If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
   End Sub

   Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
      If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
   End Sub

#End Region

End Class
End Namespace
