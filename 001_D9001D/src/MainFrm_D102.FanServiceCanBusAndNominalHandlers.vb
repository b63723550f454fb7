' Keeps each configuration value's NumericUpDown and TrackBar showing the same number, and chains
' related values so they stay consistent. Every handler does nothing unless the form-wide
' AllEvntEnb flag is True, so code elsewhere can fill the controls without starting these chains.
' Values with one decimal place are stored on the TrackBar times 10. Fan on/off thresholds are
' pushed apart so the On value stays above the Off value. Nominal voltage and frequency changes
' refresh the limit labels through GensVoltLimLblSet, MainsVoltLimLblSet, GensFrqLimLblSet and
' RfrshDisplydVal. Check boxes for the two sender channels enable or disable their alarm and
' warning threshold controls.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

#Region "EVENTS__________________________________________________________________________________________________"

#Region "CONFIGURATION COMMANDS EVENTS___________________________________________________________________________"
    '______________________________________________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        ' Copies the NumericUpDown value to its TrackBar and to NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so
        ' both up/down controls show the same overrun time. Setting TrackBar.Value in code does
        ' not raise Scroll, so the two handlers do not call each other in a loop.
        If (AllEvntEnb = True) Then
            ' Convert.ToInt32 rounds a decimal to the nearest integer, with halves going to the
            ' even number. The value must lie within the TrackBar's Minimum and Maximum, or the
            ' setter throws.
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        ' Scroll is raised only by user action on the TrackBar. Assigning the NumericUpDown value
        ' here raises its ValueChanged, which writes the same integer back to the TrackBar and to
        ' the mirror control. That write-back changes nothing.
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub 'TrckBr_Cnfg_OvrRnTmr_Fan_Scroll()
    '______________________________________________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                        NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, _
                        NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        ' One handler serves both canopy fan thresholds. It tells them apart by the control's Name
        ' string, so renaming either control in the designer silently stops this logic.
        Dim NuDwon As NumericUpDown
        Dim Val As Double
        Dim ControlName As String
        ' AllEvntEnb must be True. Otherwise neither the TrackBar sync nor the threshold
        ' separation below happens.
        If AllEvntEnb = True Then
            NuDwon = CType(sender, NumericUpDown)
            Val = Convert.ToDouble(NuDwon.Value)
            ControlName = NuDwon.Name
            If ControlName = "NumUpDwn_Cnfg_FnTOn_Cnpy" Then
                TrckBr_Cnfg_FnTOn_Cnpy.Value = CInt(Val)
                ' Keeps On strictly above Off. Example: Off is 32 and On is set to 30, so Off
                ' becomes 29. Setting Off raises this handler again for the Off control, which
                ' moves its TrackBar to 29 and checks 29 >= 30. That is False, so the chain stops.
                If (Val <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)) Then
                    ' NumericUpDown.Value throws ArgumentOutOfRangeException when the result lies
                    ' outside the Off control's Minimum and Maximum.
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(Val - 1)
                End If
            ElseIf ControlName = "NumUpDwn_Cnfg_FnTOf_Cnpy" Then
                TrckBr_Cnfg_FnTOf_Cnpy.Value = CInt(Val)
                ' This is the mirror rule for the Off control. Example: On is 25 and Off is set to
                ' 25, so On becomes 26. The On branch then runs, sets its TrackBar to 26, and
                ' leaves Off alone because 26 <= 25 is False.
                If (Val >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)) Then
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(Val + 1)
                End If
            End If
        End If
    End Sub 'NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    TrckBr_Cnfg_FnTOn_Cnpy.Scroll, _
    TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        Dim TrackBr As TrackBar
        Dim Val As Double
        Dim ControlName As String

        ' Only the NumericUpDown is written here. Its ValueChanged handler then enforces the
        ' On-above-Off rule, so a TrackBar drag can still move the other threshold and its
        ' TrackBar.
        If AllEvntEnb = True Then
            TrackBr = CType(sender, TrackBar)
            ' TrackBar.Value is an Integer, so the Double and the CDec conversion keep the number
            ' exactly.
            Val = TrackBr.Value
            ControlName = TrackBr.Name
            If ControlName = "TrckBr_Cnfg_FnTOn_Cnpy" Then
                NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(Val)
            ElseIf ControlName = "TrckBr_Cnfg_FnTOf_Cnpy" Then
                NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(Val)
            End If
        End If
    End Sub 'TrckBr_Cnfg_FnOnOff_Cnpy_Scroll()
    '______________________________________________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                        NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, _
                        NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        Dim NuDwon As NumericUpDown
        Dim Val As Double
        Dim ControlName As String
        ' This is the ambient-temperature copy of the canopy logic. Its On and Off thresholds are
        ' also kept at least 1 apart, and the controls are matched by their Name strings.
        If AllEvntEnb = True Then
            NuDwon = CType(sender, NumericUpDown)
            Val = Convert.ToDouble(NuDwon.Value)
            ControlName = NuDwon.Name
            If ControlName = "NumUpDwn_Cnfg_FnTOn_Amb" Then
                TrckBr_Cnfg_FnTOn_Amb.Value = CInt(Val)
                ' Example: Off is 40 and On is set to 40, so Off becomes 39. The re-entered Off
                ' branch finds 39 >= 40 is False and stops.
                If (Val <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Amb.Value)) Then
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(Val - 1)
                End If
            ElseIf ControlName = "NumUpDwn_Cnfg_FnTOf_Amb" Then
                TrckBr_Cnfg_FnTOf_Amb.Value = CInt(Val)
                If (Val >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Amb.Value)) Then
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(Val + 1)
                End If
            End If
        End If
    End Sub 'NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                        TrckBr_Cnfg_FnTOn_Amb.Scroll, _
                        TrckBr_Cnfg_FnTOf_Amb.Scroll
        Dim TrackBr As TrackBar
        Dim Val As Double
        Dim ControlName As String

        ' The ambient TrackBars write only their NumericUpDown. The ValueChanged handler above
        ' then applies the separation rule.
        If AllEvntEnb = True Then
            TrackBr = CType(sender, TrackBar)
            Val = TrackBr.Value
            ControlName = TrackBr.Name
            If ControlName = "TrckBr_Cnfg_FnTOn_Amb" Then
                NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(Val)
            ElseIf ControlName = "TrckBr_Cnfg_FnTOf_Amb" Then
                NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(Val)
            End If
        End If
    End Sub 'TrckBr_Cnfg_FnOnOff_Amb_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        ' The service-time hour and minute pairs for slots 1 to 3 follow this plain integer sync.
        ' The NumericUpDown rounds into the TrackBar, and the TrackBar's Scroll copies back
        ' unchanged.
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc1.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_HrTSrvc1_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        ' Assigning an Integer to the Decimal Value widens it implicitly. The follow-up
        ' ValueChanged then writes the same number back to the TrackBar.
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub 'TrckBr_Cnfg_HrTSrvc1_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc1.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_MtTSrvc1_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub 'TrckBr_Cnfg_MtTSrvc1_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc2.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_HrTSrvc2_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub 'TrckBr_Cnfg_HrTSrvc2_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc2.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_MtTSrvc2_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub 'TrckBr_Cnfg_MtTSrvc2_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc3.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_HrTSrvc3_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub 'TrckBr_Cnfg_HrTSrvc3_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc3.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_MtTSrvc3_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub 'TrckBr_Cnfg_MtTSrvc3_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        ' This value has one decimal place, so the TrackBar holds tenths. Example: 2.5 in the
        ' NumericUpDown becomes 25 on the TrackBar.
        If AllEvntEnb = True Then
            ' The multiplication is done in Decimal before rounding. A value such as 2.55 gives
            ' 25.5, and Convert.ToInt32 rounds that to 26 because halves go to the even number.
            TrckBr_Cnfg_SpdAdj_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10)
        End If
    End Sub 'NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb = True Then
            ' CDec before the division keeps the tenths. Example: TrackBar 25 becomes 25 / 10 =
            ' 2.5. With integer division it would be 2.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
        End If
    End Sub 'TrckBr_Cnfg_SpdAdj_J1939_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            ' The high-air warning and shutdown pairs use whole units, so no scaling is applied.
            TrckBr_Cnfg_HAirWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub 'TrckBr_Cnfg_HAirWrn_J1939_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HAirShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirShd_J1939.Value)
        End If
    End Sub 'NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub 'TrckBr_Cnfg_HAirShd_J1939_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            ' The low-coolant warning and shutdown pairs are scaled by 10 like the speed
            ' adjustment. For example, 1.5 maps to 15 on the TrackBar.
            TrckBr_Cnfg_LColWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
        End If
    End Sub 'NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
        End If
    End Sub 'TrckBr_Cnfg__LColWrn_J1939_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb = True Then
            ' The shutdown TrackBar's name has a double underscore (TrckBr_Cnfg__LColShd_J1939),
            ' while its NumericUpDown's name does not. Both names are used exactly as declared.
            TrckBr_Cnfg__LColShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
        End If
    End Sub 'NumUpDwn_Cnfg__LColShd_J1939_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
        End If
    End Sub 'TrckBr_Cnfg__LColShd_J1939_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb = True Then
            ' The generator 1 phase-neutral nominal voltage is held in tenths on its TrackBar.
            ' Example: 230.0 becomes 2300.
            TrckBr_Cnfg_GnNomVlt1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            ' The phase-phase control is derived from the phase-neutral value times CoefPhNTPhPh,
            ' converted through Double. Setting it raises the phase-phase ValueChanged handler,
            ' which moves that TrackBar and converts the value back into this control.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh)
            ' The limit labels depend on the nominal voltage, so they are rebuilt after every
            ' change. The argument 255 is passed as is.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            ' RfrshDisplydVal runs after both limit label updates, so it works from the new
            ' nominal value.
            RfrshDisplydVal()
        End If
    End Sub 'NumUpDwn_Cnfg_GnNomVlt1_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb = True Then
            ' Writing the NumericUpDown raises its ValueChanged, which updates the phase-phase
            ' pair and runs the label refresh. The calls below then run the refresh again.
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub 'TrckBr_Cnfg_GnNomVlt1_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        Dim Val As Decimal
        If AllEvntEnb = True Then
            ' The phase-phase nominal voltage is also held in tenths. Example: 400.0 becomes 4000
            ' on the TrackBar.
            TrckBr_Cnfg_GnNomVltPhPh1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10)
            ' Converts back to phase-neutral by dividing by the literal 1.732D in Decimal
            ' arithmetic. Example: 400 / 1.732 is about 230.95.
            Val = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' The result is clamped into the phase-neutral control's range first, because
            ' NumericUpDown.Value throws on out-of-range input. A phase-phase value too large or
            ' too small for the phase-neutral range is forced to the nearest limit.
            If Val < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                Val = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If Val > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                Val = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            ' If Val differs from the current phase-neutral value, that control's ValueChanged
            ' runs. It recomputes phase-phase, refreshes the limit labels and calls
            ' RfrshDisplydVal. If Val is equal, no event is raised and nothing further happens.
            NumUpDwn_Cnfg_GnNomVlt1.Value = Val
        End If
    End Sub 'NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb = True Then
            ' This goes through the phase-phase ValueChanged handler, so a TrackBar drag also
            ' updates the phase-neutral pair.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
        End If
    End Sub 'TrckBr_Cnfg_GnNomVltPhPh1_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb = True Then
            ' Generator 1 nominal frequency is held in tenths. Example: 50.0 becomes 500. Only the
            ' frequency limit labels depend on it, so RfrshDisplydVal is not called.
            TrckBr_Cnfg_GnNomFrq1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub 'NumUpDwn_Cnfg_GnNomFrq1_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb = True Then
            ' The ValueChanged handler raised by this assignment already refreshes the frequency
            ' labels. The two calls that follow refresh them again after the TrackBar move.
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub 'TrckBr_Cnfg_GnNomFrq1_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb = True Then
            ' This is the generator 2 copy of the nominal voltage chain. It uses the same tenths
            ' scaling and the same CoefPhNTPhPh conversion into the generator 2 phase-phase
            ' control.
            TrckBr_Cnfg_GnNomVlt2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub 'NumUpDwn_Cnfg_GnNomVlt2_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub 'TrckBr_Cnfg_GnNomVlt2_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        Dim Val As Decimal
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)
            ' Same back-conversion as generator 1. The result is divided by 1.732D and clamped to
            ' the generator 2 phase-neutral Minimum and Maximum before it is assigned.
            Val = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            If Val < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                Val = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If Val > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                Val = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            ' A changed value here re-enters the generator 2 phase-neutral handler, which
            ' refreshes the voltage labels and displayed values.
            NumUpDwn_Cnfg_GnNomVlt2.Value = Val
        End If
    End Sub 'NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
        End If
    End Sub 'TrckBr_Cnfg_GnNomVltPhPh2_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb = True Then
            ' Generator 2 nominal frequency is held in tenths on its TrackBar and refreshes only
            ' the frequency limit labels.
            TrckBr_Cnfg_GnNomFrq2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub 'NumUpDwn_Cnfg_GnNomFrq2_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub 'TrckBr_Cnfg_GnNomFrq2_Scroll()
    '______________________________________________________________________________
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb = True Then
            ' The voltage transformer setting is held in tenths, for example 1.5 becomes 15. It
            ' feeds the same voltage limit labels and displayed values as the nominal voltages, so
            ' all three refreshes follow.
            TrckBr_Cnfg_GnVltTrns.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub 'NumUpDwn_Cnfg_GnVltTrns_ValueChanged()
    '______________________________________________________________________________
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb = True Then
            ' As with the nominal voltage, the ValueChanged raised by this assignment already runs
            ' the three refreshes, and they run once more here.
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub 'TrckBr_Cnfg_GnVltTrns_Scroll()
    '______________________________________________________________________________
    Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                ChckBx_LowAlrmEnb_Snd1.CheckedChanged, _
                ChckBx_LowWarnEnb_Snd1.CheckedChanged, _
                ChckBx_HighWarnEnb_Snd1.CheckedChanged, _
                ChckBx_HighAlrmEnb_Snd1.CheckedChanged
        Dim ControlName As String
        Dim ChckBx As CheckBox
        ' One handler serves all four sender 1 check boxes and tells them apart by comparing
        ' Names. Each box enables or disables its own TrackBar, NumericUpDown and value label. The
        ' low pair shares MskdTxtBx_LowAlrm_Snd1, and the high pair shares
        ' MskdTxtBx_HighAlrm_Snd1.
        If (AllEvntEnb = True) Then
            ChckBx = CType(sender, CheckBox)
            ControlName = ChckBx.Name
            ' Checking either the low alarm or the low warning box always enables the shared low
            ' masked text box.
            If (ControlName = ChckBx_LowAlrmEnb_Snd1.Name) Then
                If (ChckBx_LowAlrmEnb_Snd1.Checked = True) Then
                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False
                    ' The shared text box is disabled only when the other low box is also
                    ' unchecked. Example: with low warning still checked, unchecking low alarm
                    ' greys out the alarm TrackBar, up/down and label but leaves the text box
                    ' usable.
                    If (ChckBx_LowWarnEnb_Snd1.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf (ControlName = ChckBx_LowWarnEnb_Snd1.Name) Then
                If (ChckBx_LowWarnEnb_Snd1.Checked = True) Then
                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' The low warning box enables the alarm-named text box, because that one text
                    ' box serves both low thresholds.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False
                    ' This is the same rule from the warning side. The text box is turned off only
                    ' if low alarm is unchecked too.
                    If (ChckBx_LowAlrmEnb_Snd1.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf (ControlName = ChckBx_HighWarnEnb_Snd1.Name) Then
                If (ChckBx_HighWarnEnb_Snd1.Checked = True) Then
                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    ' The high warning and high alarm boxes share MskdTxtBx_HighAlrm_Snd1 in the
                    ' same way as the low pair.
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False
                    ' The shared high text box stays enabled while high alarm is still checked.
                    If (ChckBx_HighAlrmEnb_Snd1.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf (ControlName = ChckBx_HighAlrmEnb_Snd1.Name) Then
                If (ChckBx_HighAlrmEnb_Snd1.Checked = True) Then
                    TrckBr_HighAlrm_Snd1.Enabled = True
                    NumUpDwn_HighAlrm_Snd1.Enabled = True
                    Lbl_Val_HighAlrm_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd1.Enabled = False
                    NumUpDwn_HighAlrm_Snd1.Enabled = False
                    Lbl_Val_HighAlrm_Snd1.Enabled = False
                    ' Unchecking high alarm disables the shared high text box only when high
                    ' warning is unchecked as well.
                    If (ChckBx_HighWarnEnb_Snd1.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub 'ChckBx_Snd1_CheckedChanged()
    '______________________________________________________________________________
    Private Sub ChckBx_Snd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
                ChckBx_LowWarnEnb_Snd2.CheckedChanged, _
                ChckBx_HighWarnEnb_Snd2.CheckedChanged, _
                ChckBx_HighAlrmEnb_Snd2.CheckedChanged
        Dim ControlName As String
        Dim ChckBx As CheckBox
        ' Sender 2 uses the same enabling rules as sender 1, applied to its own controls. The low
        ' and high masked text boxes each stay enabled while either of their two check boxes is
        ' checked.
        If (AllEvntEnb = True) Then
            ChckBx = CType(sender, CheckBox)
            ControlName = ChckBx.Name
            If (ControlName = ChckBx_LowAlrmEnb_Snd2.Name) Then
                If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                    TrckBr_LowAlrm_Snd2.Enabled = True
                    NumUpDwn_LowAlrm_Snd2.Enabled = True
                    Lbl_Val_LowAlrm_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd2.Enabled = False
                    NumUpDwn_LowAlrm_Snd2.Enabled = False
                    Lbl_Val_LowAlrm_Snd2.Enabled = False
                    ' With low warning still checked, the shared low text box for sender 2 stays
                    ' enabled after low alarm is turned off.
                    If (ChckBx_LowWarnEnb_Snd2.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf (ControlName = ChckBx_LowWarnEnb_Snd2.Name) Then
                If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                    TrckBr_LowWarn_Snd2.Enabled = True
                    NumUpDwn_LowWarn_Snd2.Enabled = True
                    Lbl_Val_LowWarn_Snd2.Enabled = True
                    ' The sender 2 low warning box enables the shared text box named for the low
                    ' alarm.
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowWarn_Snd2.Enabled = False
                    NumUpDwn_LowWarn_Snd2.Enabled = False
                    Lbl_Val_LowWarn_Snd2.Enabled = False
                    If (ChckBx_LowAlrmEnb_Snd2.Checked = False) Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf (ControlName = ChckBx_HighWarnEnb_Snd2.Name) Then
                If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                    TrckBr_HighWarn_Snd2.Enabled = True
                    NumUpDwn_HighWarn_Snd2.Enabled = True
                    Lbl_Val_HighWarn_Snd2.Enabled = True
                    ' The sender 2 high warning box enables the shared high alarm text box.
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighWarn_Snd2.Enabled = False
                    NumUpDwn_HighWarn_Snd2.Enabled = False
                    Lbl_Val_HighWarn_Snd2.Enabled = False
                    If (ChckBx_HighAlrmEnb_Snd2.Checked = False) Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf (ControlName = ChckBx_HighAlrmEnb_Snd2.Name) Then
                If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                    TrckBr_HighAlrm_Snd2.Enabled = True
                    NumUpDwn_HighAlrm_Snd2.Enabled = True
                    Lbl_Val_HighAlrm_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd2.Enabled = False
                    NumUpDwn_HighAlrm_Snd2.Enabled = False
                    Lbl_Val_HighAlrm_Snd2.Enabled = False
                    If (ChckBx_HighWarnEnb_Snd2.Checked = False) Then
                        ' The sender 2 high text box is disabled only once both high warning and
                        ' high alarm are unchecked.
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub 'ChckBx_Snd2_CheckedChanged()
    '______________________________________________________________________________________________________________
#End Region

#End Region 'EVENTS

End Class
End Namespace
