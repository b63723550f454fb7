' Keeps paired NumericUpDown boxes and TrackBar sliders on the configuration screen in step, and
' enables or disables the limit controls behind the Snd1 and Snd2 check boxes. Each pair has a
' ValueChanged handler that copies the box into the slider, and a Scroll handler that copies the
' slider back into the box. Some sliders hold tenths, so those values are scaled by 10. Scroll is
' raised only when the user moves a slider, so the programmatic slider writes do not bounce back.
' Every handler does nothing unless AllEvntEnb is True. The nominal voltage, frequency and
' GnVltTrns handlers also call the limit-label routines with 255.
Imports DialogTypeName2

Imports System.Xml.XPath
Imports System.IO.Ports
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D200
   Inherits System.Windows.Forms.Form

#Region "Limits"

#Region "Cnfg"
   ''' <summary>
   ''' Mirrors the changed Cnpy box into its slider, then keeps FnTOn strictly above FnTOf by
   ''' pushing the other box one step away. Example: with FnTOf at 40, entering 38 in FnTOn sets
   ''' FnTOf to 37. That write re-enters this handler for FnTOf, which moves its slider to 37 and
   ''' stops, because 37 is below 38.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
      ' When AllEvntEnb is not True, no control is touched, so values written while the flag is
      ' cleared are neither mirrored nor cross-checked.
      If AllEvntEnb = True Then
         Dim NumericUpDown As NumericUpDown
         Dim Value As Double

         NumericUpDown = CType(sender, NumericUpDown)
         ' Converted to Double only for the comparisons. CInt rounds halves to even, so a box
         ' value of 12.5 would reach the slider as 12.
         Value = Convert.ToDouble(NumericUpDown.Value)
         '   There is no need to add thread synchronization logic figure as the Binded event handler is executed as a part of System Thread. 
         Select Case NumericUpDown.Name
            Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
               ' TrackBar.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so
               ' the slider's range must cover every value the box can hold.
               TrckBr_Cnfg_FnTOn_Cnpy.Value = CInt(Value)
               If Value <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Cnpy.Value) Then
                  ' Value - 1 must lie within FnTOf's Minimum..Maximum, because the
                  ' NumericUpDown.Value setter throws outside that range. Nothing clamps it here,
                  ' unlike the PhPh handlers.
                  NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(Value - 1)
               End If
            Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
               TrckBr_Cnfg_FnTOf_Cnpy.Value = CInt(Value)
               ' Equal values also trigger the push. Setting FnTOn to Value + 1 re-enters for
               ' FnTOn, where Value + 1 <= FnTOf (now Value) is false, so the chain ends after one
               ' step.
               If Value >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Cnpy.Value) Then
                  NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(Value + 1)
               End If
         End Select
      End If
   End Sub
   ''' <summary>
   ''' The write to the box raises its ValueChanged only when the number differs. The handler above
   ''' then mirrors the value back to the slider and applies the FnTOn/FnTOf cross-check, so
   ''' dragging one slider past the other moves the other pair too.
   ''' </summary>
   Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll
      If AllEvntEnb = True Then
         Dim TrackBar As TrackBar
         Dim Value As Double

         TrackBar = CType(sender, TrackBar)
         Value = TrackBar.Value
         '   There is no need to add thread synchronization logic figure as the Binded event handler is executed as a part of System Thread. 
         Select Case TrackBar.Name
            Case "TrckBr_Cnfg_FnTOn_Cnpy"
               NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(Value)
            Case "TrckBr_Cnfg_FnTOf_Cnpy"
               NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(Value)
         End Select
      End If
   End Sub

   ''' <summary>
   ''' Same rule as the Cnpy pair, applied to the Amb controls: FnTOn stays above FnTOf by at least
   ''' one, and each push ends after one nested step. The two handlers are separate copies.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
      If AllEvntEnb = True Then
         Dim NumericUpDown As NumericUpDown
         Dim Value As Double

         NumericUpDown = CType(sender, NumericUpDown)
         Value = Convert.ToDouble(NumericUpDown.Value)
         '   There is no need to add thread synchronization logic figure as the Binded event handler is executed as a part of System Thread. 
         Select Case NumericUpDown.Name
            Case "NumUpDwn_Cnfg_FnTOn_Amb"
               TrckBr_Cnfg_FnTOn_Amb.Value = CInt(Value)
               If Value <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Amb.Value) Then
                  ' Same range precondition as the Cnpy case: Value - 1 must be a legal FnTOf
                  ' value, or the setter throws.
                  NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(Value - 1)
               End If
            Case "NumUpDwn_Cnfg_FnTOf_Amb"
               TrckBr_Cnfg_FnTOf_Amb.Value = CInt(Value)
               If Value >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Amb.Value) Then
                  ' Re-enters for FnTOn with Value + 1, which is above the new FnTOf, so the
                  ' nested call changes only the slider.
                  NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(Value + 1)
               End If
         End Select
      End If
   End Sub
   ''' <summary>
   ''' Scroll writes the box, and its ValueChanged handler above does the slider mirror and the Amb
   ''' cross-check.
   ''' </summary>
   Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll
      If AllEvntEnb = True Then
         Dim TrackBar As TrackBar
         Dim Value As Double

         TrackBar = CType(sender, TrackBar)
         Value = TrackBar.Value
         '   There is no need to add thread synchronization logic figure as the Binded event handler is executed as a part of System Thread. 
         Select Case TrackBar.Name
            Case "TrckBr_Cnfg_FnTOn_Amb"
               NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(Value)
            Case "TrckBr_Cnfg_FnTOf_Amb"
               NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(Value)
         End Select
      End If
   End Sub

   ''' <summary>
   ''' Unscaled pair: box and slider hold the same integer. A fractional box value is rounded by
   ''' CInt, with halves going to even.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc1.Value = CInt(NumUpDwn_Cnfg_HrTSrvc1.Value)
   End Sub
   Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
      ' The Integer widens to Decimal without loss. The slider's range must fit inside the box's
      ' range, or the setter throws.
      If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc1.Value = CInt(NumUpDwn_Cnfg_MtTSrvc1.Value)
   End Sub
   Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
      ' Same unscaled mirroring as the HrTSrvc1 pair.
      If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc2.Value = CInt(NumUpDwn_Cnfg_HrTSrvc2.Value)
   End Sub
   Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
      ' Each Srvc pair (1 to 3, Hr and Mt) is independent; no handler reads another pair's value.
      If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc2.Value = CInt(NumUpDwn_Cnfg_MtTSrvc2.Value)
   End Sub
   Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc3.Value = CInt(NumUpDwn_Cnfg_HrTSrvc3.Value)
   End Sub
   Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc3.Value = CInt(NumUpDwn_Cnfg_MtTSrvc3.Value)
   End Sub
   Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
   End Sub

   ''' <summary>
   ''' The slider holds tenths. Example: 2.3 in the box gives 23 on the slider, and scrolling to 23
   ''' gives 2.3. A box value of 2.35 gives 23.5, which CInt rounds to 24.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_SpdAdj_J1939.Value = CInt(CDec(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10))
   End Sub
   Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
      ' Decimal division by 10 keeps exact tenths, so the box receives 2.3 and not a binary
      ' approximation.
      If AllEvntEnb = True Then NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
   End Sub

   Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
      ' HAirWrn and HAirShd are unscaled, unlike the LCol pairs that follow.
      If AllEvntEnb = True Then TrckBr_Cnfg_HAirWrn_J1939.Value = CInt(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
   End Sub
   Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
   End Sub

   Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_HAirShd_J1939.Value = CInt(NumUpDwn_Cnfg_HAirShd_J1939.Value)
   End Sub
   Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
   End Sub

   ''' <summary>
   ''' The handler names carry a double underscore but the controls do not. The Handles clause
   ''' decides the wiring, so renaming a method does not unhook it.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg_LColWrn_J1939.Value = CInt(CDec(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10))
   End Sub
   Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
   End Sub

   ''' <summary>
   ''' For LColShd, the slider's name is the one with the double underscore
   ''' (TrckBr_Cnfg__LColShd_J1939), while its box's name has a single one.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
      If AllEvntEnb = True Then TrckBr_Cnfg__LColShd_J1939.Value = CInt(CDec(NumUpDwn_Cnfg_LColShd_J1939.Value * 10))
   End Sub
   Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
   End Sub

   ''' <summary>
   ''' The order matters. The PhPh write on the next line runs that box's handler to completion,
   ''' including its write back into GnNomVlt1, before the label routines and RfrshDisplydVal see
   ''' the new nominal value.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
      If AllEvntEnb = True Then
         TrckBr_Cnfg_GnNomVlt1.Value = CInt(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
         ' Writing PhPh raises its ValueChanged. That handler divides by 1.732D, clamps the result
         ' to GnNomVlt1's range and writes it back here. The write re-enters this handler only
         ' when the quotient differs from the current GnNomVlt1 value.
         NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
         ' GensVoltLimLblSet and MainsVoltLimLblSet are both called with 255 on every nominal
         ' change, then RfrshDisplydVal runs.
         Call GensVoltLimLblSet(255)
         Call MainsVoltLimLblSet(255)
         Call RfrshDisplydVal()
      End If
   End Sub
   ''' <summary>
   ''' When the number changes, the write to the box raises its ValueChanged, which has already set
   ''' PhPh and made these three calls, so they run a second time here. When the number is
   ''' unchanged, these are the only calls.
   ''' </summary>
   Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
      If AllEvntEnb = True Then
         NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
         Call GensVoltLimLblSet(255)
         Call MainsVoltLimLblSet(255)
         Call RfrshDisplydVal()
      End If
   End Sub

   ''' <summary>
   ''' This is the reverse path, and it makes no label calls of its own. They come from GnNomVlt1's
   ''' ValueChanged when the value written back differs. Example: PhPh 400 gives 400 / 1.732 ≈
   ''' 230.95 for GnNomVlt1, provided that lies in its range.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
      If AllEvntEnb = True Then
         Dim NewVal As Decimal
         ' Tenths scaling, as for the other scaled pairs: 400.5 becomes 4005 on the slider.
         TrckBr_Cnfg_GnNomVltPhPh1.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10)
         ' The forward path multiplies by CoefPhNTPhPh, while this path divides by the literal
         ' 1.732D. The quotient is assigned without rounding in this code.
         NewVal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
         ' Clamping to GnNomVlt1's limits keeps the Value setter from throwing. A quotient below
         ' Minimum is written as Minimum, and one above Maximum as Maximum.
         If NewVal < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then NewVal = NumUpDwn_Cnfg_GnNomVlt1.Minimum
         If NewVal > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then NewVal = NumUpDwn_Cnfg_GnNomVlt1.Maximum
         NumUpDwn_Cnfg_GnNomVlt1.Value = NewVal
      End If
   End Sub
   Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
      ' Scroll writes the box, whose ValueChanged performs the reverse conversion into GnNomVlt1.
      If AllEvntEnb = True Then NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
   End Sub

   ''' <summary>
   ''' Tenths scaling, then GensFrqLimLblSet and MainsFrqLimLblSet with 255. There is no derived
   ''' control and no RfrshDisplydVal call, unlike the voltage handlers.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
      If AllEvntEnb = True Then
         TrckBr_Cnfg_GnNomFrq1.Value = CInt(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
         Call GensFrqLimLblSet(255)
         Call MainsFrqLimLblSet(255)
      End If
   End Sub
   ''' <summary>
   ''' The nested ValueChanged already makes both frequency calls when the value changes, so they
   ''' repeat here.
   ''' </summary>
   Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
      If AllEvntEnb = True Then
         NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
         Call GensFrqLimLblSet(255)
         Call MainsFrqLimLblSet(255)
      End If
   End Sub

   ''' <summary>
   ''' Set 2 follows set 1 step for step. Both sets call the same label routines with the same
   ''' argument 255, so a change in either set refreshes the same labels.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
      If AllEvntEnb = True Then
         TrckBr_Cnfg_GnNomVlt2.Value = CInt(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
         ' The same round trip as set 1: the PhPh2 handler writes a clamped quotient back into
         ' GnNomVlt2.
         NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
         Call GensVoltLimLblSet(255)
         Call MainsVoltLimLblSet(255)
         Call RfrshDisplydVal()
      End If
   End Sub
   Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
      If AllEvntEnb = True Then
         NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
         Call GensVoltLimLblSet(255)
         Call MainsVoltLimLblSet(255)
         Call RfrshDisplydVal()
      End If
   End Sub

   ''' <summary>
   ''' Reverse path for set 2. It divides by 1.732D and clamps to GnNomVlt2's Minimum and Maximum
   ''' before writing back.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
      If AllEvntEnb = True Then
         Dim NewVal As Decimal
         TrckBr_Cnfg_GnNomVltPhPh2.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)
         NewVal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
         If NewVal < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then NewVal = NumUpDwn_Cnfg_GnNomVlt2.Minimum
         If NewVal > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then NewVal = NumUpDwn_Cnfg_GnNomVlt2.Maximum
         NumUpDwn_Cnfg_GnNomVlt2.Value = NewVal
      End If
   End Sub
   Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
      If AllEvntEnb = True Then NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
   End Sub

   ''' <summary>
   ''' Frequency for set 2, with the same tenths scaling and the same two label calls as set 1.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
      If AllEvntEnb = True Then
         TrckBr_Cnfg_GnNomFrq2.Value = CInt(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
         Call GensFrqLimLblSet(255)
         Call MainsFrqLimLblSet(255)
      End If
   End Sub
   Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
      If AllEvntEnb = True Then
         NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
         Call GensFrqLimLblSet(255)
         Call MainsFrqLimLblSet(255)
      End If
   End Sub

   ''' <summary>
   ''' Tenths scaling plus the same three voltage refresh calls as the nominal voltage handlers, but
   ''' with no phase-to-phase derivation.
   ''' </summary>
   Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
      If AllEvntEnb = True Then
         TrckBr_Cnfg_GnVltTrns.Value = CInt(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
         Call GensVoltLimLblSet(255)
         Call MainsVoltLimLblSet(255)
         Call RfrshDisplydVal()
      End If
   End Sub
   ''' <summary>
   ''' The nested ValueChanged makes the three calls when the value changes, so they run twice after
   ''' a drag.
   ''' </summary>
   Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
      If AllEvntEnb = True Then
         NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
         Call GensVoltLimLblSet(255)
         Call MainsVoltLimLblSet(255)
         Call RfrshDisplydVal()
      End If
   End Sub
#End Region

#Region "Tmr_Controls"
   ''' <summary>
   ''' Each check box enables or disables its own slider, box and value label. The masked text boxes
   ''' are shared: LowAlrm and LowWarn both drive MskdTxtBx_LowAlrm_Snd1, and HighWarn and HighAlrm
   ''' both drive MskdTxtBx_HighAlrm_Snd1. Checking either one enables the shared box, which stays
   ''' enabled while at least one of its pair is checked.
   ''' </summary>
   Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged
      ' When AllEvntEnb is cleared, changing Checked leaves every Enabled state as it was, so the
      ' two can disagree until the next handled change.
      If AllEvntEnb = True Then
         Dim ChckBx As CheckBox
         ChckBx = CType(sender, CheckBox)
         ' Matching is by the Name property, not by reference, so the four check boxes need
         ' distinct names.
         Select Case ChckBx.Name
            Case ChckBx_LowAlrmEnb_Snd1.Name
               If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                  TrckBr_LowAlrm_Snd1.Enabled = True
                  NumUpDwn_LowAlrm_Snd1.Enabled = True
                  Lbl_Val_LowAlrm_Snd1.Enabled = True
                  MskdTxtBx_LowAlrm_Snd1.Enabled = True
               Else
                  TrckBr_LowAlrm_Snd1.Enabled = False
                  NumUpDwn_LowAlrm_Snd1.Enabled = False
                  Lbl_Val_LowAlrm_Snd1.Enabled = False
                  ' The shared masked box is disabled only when the partner LowWarn box is also
                  ' unchecked.
                  If ChckBx_LowWarnEnb_Snd1.Checked = False Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
               End If
            Case ChckBx_LowWarnEnb_Snd1.Name
               If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                  TrckBr_LowWarn_Snd1.Enabled = True
                  NumUpDwn_LowWarn_Snd1.Enabled = True
                  Lbl_Val_LowWarn_Snd1.Enabled = True
                  MskdTxtBx_LowAlrm_Snd1.Enabled = True
               Else
                  TrckBr_LowWarn_Snd1.Enabled = False
                  NumUpDwn_LowWarn_Snd1.Enabled = False
                  Lbl_Val_LowWarn_Snd1.Enabled = False
                  ' Mirror of the check above: the shared box is disabled only when LowAlrm is
                  ' also off.
                  If ChckBx_LowAlrmEnb_Snd1.Checked = False Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
               End If
            Case ChckBx_HighWarnEnb_Snd1.Name
               If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                  TrckBr_HighWarn_Snd1.Enabled = True
                  NumUpDwn_HighWarn_Snd1.Enabled = True
                  Lbl_Val_HighWarn_Snd1.Enabled = True
                  MskdTxtBx_HighAlrm_Snd1.Enabled = True
               Else
                  TrckBr_HighWarn_Snd1.Enabled = False
                  NumUpDwn_HighWarn_Snd1.Enabled = False
                  Lbl_Val_HighWarn_Snd1.Enabled = False
                  ' The High pair shares MskdTxtBx_HighAlrm_Snd1 under the same both-off rule.
                  If ChckBx_HighAlrmEnb_Snd1.Checked = False Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
               End If
            Case ChckBx_HighAlrmEnb_Snd1.Name
               If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                  TrckBr_HighAlrm_Snd1.Enabled = True
                  NumUpDwn_HighAlrm_Snd1.Enabled = True
                  Lbl_Val_HighAlrm_Snd1.Enabled = True
                  MskdTxtBx_HighAlrm_Snd1.Enabled = True
               Else
                  TrckBr_HighAlrm_Snd1.Enabled = False
                  NumUpDwn_HighAlrm_Snd1.Enabled = False
                  Lbl_Val_HighAlrm_Snd1.Enabled = False
                  If ChckBx_HighWarnEnb_Snd1.Checked = False Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
               End If
         End Select
      End If
   End Sub

   ''' <summary>
   ''' The Snd2 copy of the Snd1 handler, with the same shared masked boxes and the same
   ''' both-unchecked rule for disabling them.
   ''' </summary>
   Private Sub ChckBx_Snd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged
      If AllEvntEnb = True Then
         Dim ChckBx As CheckBox
         ChckBx = CType(sender, CheckBox)
         Select Case ChckBx.Name
            Case ChckBx_LowAlrmEnb_Snd2.Name
               If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                  TrckBr_LowAlrm_Snd2.Enabled = True
                  NumUpDwn_LowAlrm_Snd2.Enabled = True
                  Lbl_Val_LowAlrm_Snd2.Enabled = True
                  MskdTxtBx_LowAlrm_Snd2.Enabled = True

               Else
                  TrckBr_LowAlrm_Snd2.Enabled = False
                  NumUpDwn_LowAlrm_Snd2.Enabled = False
                  Lbl_Val_LowAlrm_Snd2.Enabled = False
                  ' The shared Snd2 low box stays enabled while LowWarn is still checked.
                  If ChckBx_LowWarnEnb_Snd2.Checked = False Then MskdTxtBx_LowAlrm_Snd2.Enabled = False
               End If
            Case ChckBx_LowWarnEnb_Snd2.Name
               If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                  TrckBr_LowWarn_Snd2.Enabled = True
                  NumUpDwn_LowWarn_Snd2.Enabled = True
                  Lbl_Val_LowWarn_Snd2.Enabled = True
                  MskdTxtBx_LowAlrm_Snd2.Enabled = True
               Else
                  TrckBr_LowWarn_Snd2.Enabled = False
                  NumUpDwn_LowWarn_Snd2.Enabled = False
                  Lbl_Val_LowWarn_Snd2.Enabled = False
                  If ChckBx_LowAlrmEnb_Snd2.Checked = False Then MskdTxtBx_LowAlrm_Snd2.Enabled = False
               End If
            Case ChckBx_HighWarnEnb_Snd2.Name
               If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                  TrckBr_HighWarn_Snd2.Enabled = True
                  NumUpDwn_HighWarn_Snd2.Enabled = True
                  Lbl_Val_HighWarn_Snd2.Enabled = True
                  MskdTxtBx_HighAlrm_Snd2.Enabled = True
               Else
                  TrckBr_HighWarn_Snd2.Enabled = False
                  NumUpDwn_HighWarn_Snd2.Enabled = False
                  Lbl_Val_HighWarn_Snd2.Enabled = False
                  If ChckBx_HighAlrmEnb_Snd2.Checked = False Then MskdTxtBx_HighAlrm_Snd2.Enabled = False
               End If
            Case ChckBx_HighAlrmEnb_Snd2.Name
               If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                  TrckBr_HighAlrm_Snd2.Enabled = True
                  NumUpDwn_HighAlrm_Snd2.Enabled = True
                  Lbl_Val_HighAlrm_Snd2.Enabled = True
                  MskdTxtBx_HighAlrm_Snd2.Enabled = True
               Else
                  TrckBr_HighAlrm_Snd2.Enabled = False
                  NumUpDwn_HighAlrm_Snd2.Enabled = False
                  Lbl_Val_HighAlrm_Snd2.Enabled = False
                  ' The shared Snd2 high box is disabled only when HighWarn is also off.
                  If ChckBx_HighWarnEnb_Snd2.Checked = False Then MskdTxtBx_HighAlrm_Snd2.Enabled = False
               End If
         End Select
      End If
   End Sub
#End Region

#End Region

End Class
End Namespace
