' Keeps paired numeric boxes and trackbars on the configuration page in step, so editing either
' control of a pair updates the other. Every handler acts only while the shared flag AllEvntEnb is
' True, so code that clears the flag can write these controls without setting off the cascades
' below. Several pairs store tenths on the trackbar: the box holds the real value and the trackbar
' holds ten times it. The fan on/off handlers keep the on threshold above the off threshold. The
' nominal voltage and frequency handlers also refresh limit labels and displayed values, and the
' sender checkbox handlers enable or disable each threshold row.
Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "Config"

    ''' <summary>
    ''' One trackbar feeds two numeric boxes, so NumUpDwn_Cnfg_OvrRnTmr_Fan and
    ''' NumUpDwn_Cnfg_ColFnOvrRn_Tmr hold the same value after every scroll. Both boxes need a
    ''' Minimum and Maximum that cover the trackbar's whole range, because NumericUpDown.Value
    ''' throws ArgumentOutOfRangeException for a value outside them.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' Shared by the canopy on and off boxes, which are told apart by the sender's Name. It mirrors
    ''' the changed box onto its trackbar and then keeps the on value strictly above the off value
    ''' by pushing the other box one step away. The Name strings in the Case lines must match the
    ''' designer names exactly, or the edit falls through with no sync at all.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDn As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' Value is read as Double, so the assignments to TrackBar.Value below rely on VB's
            ' implicit narrowing to Integer, which rounds any fraction.
            Dim Val = Convert.ToDouble(NumUpDn.Value)
            Select Case NumUpDn.Name
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = Val
                    ' Worked example: on is set to 40 while off is 45; 40 <= 45, so off becomes
                    ' 39. That write fires this handler again for the off box, which moves its
                    ' trackbar to 39 and finds 39 < 40, so the cascade stops after one extra pass.
                    ' If on minus one falls below the off box's Minimum, the write throws.
                    If (Val <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Cnpy.Value)) Then
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Val - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = Val
                    ' Mirror rule for the off box: an off value of 50 against an on value of 45
                    ' lifts on to 51. The re-entered pass for the on box then sees 51 > 50 and
                    ' stops.
                    If (Val >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Cnpy.Value)) Then
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Val + 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scrolling only writes the matching box. That box's ValueChanged then copies the value back
    ''' to the trackbar and applies the on-above-off rule, which can move the other trackbar too.
    ''' Setting TrackBar.Value in code does not raise Scroll, so the round trip does not loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        If AllEvntEnb Then
            Dim TrcBr As TrackBar = DirectCast(sender, TrackBar)
            Dim Val = TrcBr.Value
            Select Case TrcBr.Name
                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Val
                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Val
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the canopy pair, applied to the ambient on and off boxes. The on value is
    ''' kept at least one above the off value, and a violating edit pushes the other box by one,
    ''' re-entering once to sync its trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim Val = Convert.ToDouble(NumUpDn.Value)
            Select Case NumUpDn.Name
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = Val
                    If (Val <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Amb.Value)) Then
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = Val - 1
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = Val
                    If (Val >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Amb.Value)) Then
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = Val + 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ambient trackbars only write their boxes; ordering is enforced in the ambient ValueChanged
    ''' handler, which that write reaches.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll
        If AllEvntEnb Then
            Dim TrcBr As TrackBar = DirectCast(sender, TrackBar)
            Dim Val = TrcBr.Value
            Select Case TrcBr.Name
                Case "TrckBr_Cnfg_FnTOn_Amb"
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = Val
                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = Val
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The three hour and three minute service pairs below are plain one-to-one mirrors: the box
    ''' writes its trackbar and the trackbar's Scroll writes the box. The Decimal box value is
    ''' narrowed to the Integer TrackBar.Value, so both controls need matching whole-number ranges,
    ''' or the write rounds or throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
    End Sub

    ''' <summary>
    ''' No loop arises here. The box write fires ValueChanged, whose trackbar write carries the same
    ''' value and raises no Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
    End Sub

    ''' <summary>
    ''' Tenths scale: the trackbar stores ten times the box value as an integer, so a box value of
    ''' 1.5 gives trackbar 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
    End Sub

    ''' <summary>
    ''' CDec makes the division Decimal, so a trackbar value of 15 returns exactly 1.5 to the box
    ''' rather than passing through Double.
    ''' </summary>
    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
    End Sub

    ''' <summary>
    ''' The high air warning and shutdown pairs below use a one-to-one scale, unlike the tenths
    ''' scale of the speed adjust and low coolant pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
    End Sub

    ''' <summary>
    ''' Low coolant warning and shutdown use the tenths scale: a box value of 2.3 sets the trackbar
    ''' to 23, and a trackbar value of 23 returns 2.3.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
    End Sub

    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
    End Sub

    ''' <summary>
    ''' Phase-to-neutral nominal voltage for set 1: the trackbar takes the tenths scale, and the
    ''' phase-to-phase box is derived by multiplying by CoefPhNTPhPh. That write fires the
    ''' phase-to-phase handler, which divides back by 1.732 and writes this box. This handler runs
    ''' again only if the back-converted value differs, since NumericUpDown raises ValueChanged only
    ''' on a real change.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            ' The voltage limit labels and the displayed values are refreshed only after both
            ' boxes are synced. Here and in every other nominal-value handler, 255 is passed to
            ' both label setters.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The box write below already runs the ValueChanged handler with its own refreshes, so a
    ''' scroll that changes the value refreshes the labels and display twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Phase-to-phase nominal voltage: besides setting its own trackbar at tenths scale, it
    ''' back-computes the phase-to-neutral value by dividing by 1.732 and writes it to the set 1
    ''' nominal box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            ' Example: 400 / 1.732 gives about 230.95. The result is clamped to the nominal box's
            ' Minimum and Maximum so the write below cannot throw; the trackbar write above has no
            ' such clamp.
            Dim Res As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            If (Res < NumUpDwn_Cnfg_GnNomVlt1.Minimum) Then
                Res = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If (Res > NumUpDwn_Cnfg_GnNomVlt1.Maximum) Then
                Res = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt1.Value = Res
        End If
    End Sub

    ''' <summary>
    ''' Scroll only writes the box at tenths scale; the box's ValueChanged then back-computes and
    ''' updates the phase-to-neutral pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
    End Sub

    ''' <summary>
    ''' Frequency changes refresh only the frequency limit labels, not the displayed values, and
    ''' have no derived partner box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' A trackbar value of 500 returns 50.0 to the box, whose ValueChanged writes the same 500 back
    ''' and repeats the label refresh.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Set 2 copy of the set 1 nominal voltage logic, wired to the ...2 controls and sharing
    ''' CoefPhNTPhPh. The same round trip through the phase-to-phase box applies.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Set 2 phase-to-phase handler: it back-computes with 1.732 and clamps the result to the set 2
    ''' nominal box's range before writing it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10
            Dim Res As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            If (Res < NumUpDwn_Cnfg_GnNomVlt2.Minimum) Then
                Res = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If (Res > NumUpDwn_Cnfg_GnNomVlt2.Maximum) Then
                Res = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = Res
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
    End Sub

    ''' <summary>
    ''' Set 2 frequency mirrors the set 1 handler and refreshes the same frequency limit labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' The voltage transformer value uses the tenths scale and, like the nominal voltages,
    ''' refreshes both voltage limit labels and the displayed values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Sender 1 enable logic: each of the four checkboxes enables or disables its own trackbar, box
    ''' and value label. The low alarm and low warning rows share MskdTxtBx_LowAlrm_Snd1, and the
    ''' high pair share MskdTxtBx_HighAlrm_Snd1. A shared masked box is enabled when either of its
    ''' checkboxes is checked and disabled only when both are clear.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        If AllEvntEnb Then
            Dim ChckBx As CheckBox = DirectCast(sender, CheckBox)
            ' The Cases compare against each control's current Name property rather than string
            ' literals, so the match survives a designer rename.
            Select Case ChckBx.Name
                Case ChckBx_LowAlrmEnb_Snd1.Name
                    If ChckBx_LowAlrmEnb_Snd1.Checked Then
                        TrckBr_LowAlrm_Snd1.Enabled = True
                        NumUpDwn_LowAlrm_Snd1.Enabled = True
                        Lbl_Val_LowAlrm_Snd1.Enabled = True
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd1.Enabled = False
                        NumUpDwn_LowAlrm_Snd1.Enabled = False
                        Lbl_Val_LowAlrm_Snd1.Enabled = False
                        ' Example: with low warning checked, clearing low alarm disables the alarm
                        ' row but leaves the shared masked box enabled for the warning.
                        If Not ChckBx_LowWarnEnb_Snd1.Checked Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' Checking the warning enables the low-alarm masked box, since that box
                        ' serves both low rows.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd1.Checked Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked Then
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False
                        ' The high pair follows the same rule: MskdTxtBx_HighAlrm_Snd1 is disabled
                        ' only when the high alarm checkbox is also unchecked.
                        If Not ChckBx_HighAlrmEnb_Snd1.Checked Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd1.Name
                    If ChckBx_HighAlrmEnb_Snd1.Checked Then
                        TrckBr_HighAlrm_Snd1.Enabled = True
                        NumUpDwn_HighAlrm_Snd1.Enabled = True
                        Lbl_Val_HighAlrm_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd1.Enabled = False
                        NumUpDwn_HighAlrm_Snd1.Enabled = False
                        Lbl_Val_HighAlrm_Snd1.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd1.Checked Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 2 copy of the sender 1 logic, using the ...Snd2 controls with the same shared masked
    ''' box rule for each low and high pair.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged
        If AllEvntEnb Then
            Dim ChckBx As CheckBox = DirectCast(sender, CheckBox)
            Select Case ChckBx.Name
                Case ChckBx_LowAlrmEnb_Snd2.Name
                    If ChckBx_LowAlrmEnb_Snd2.Checked Then
                        TrckBr_LowAlrm_Snd2.Enabled = True
                        NumUpDwn_LowAlrm_Snd2.Enabled = True
                        Lbl_Val_LowAlrm_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd2.Enabled = False
                        NumUpDwn_LowAlrm_Snd2.Enabled = False
                        Lbl_Val_LowAlrm_Snd2.Enabled = False
                        If Not ChckBx_LowWarnEnb_Snd2.Checked Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_LowWarnEnb_Snd2.Name
                    If ChckBx_LowWarnEnb_Snd2.Checked Then
                        TrckBr_LowWarn_Snd2.Enabled = True
                        NumUpDwn_LowWarn_Snd2.Enabled = True
                        Lbl_Val_LowWarn_Snd2.Enabled = True
                        MskdTxtBx_LowAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd2.Enabled = False
                        NumUpDwn_LowWarn_Snd2.Enabled = False
                        Lbl_Val_LowWarn_Snd2.Enabled = False
                        If Not ChckBx_LowAlrmEnb_Snd2.Checked Then
                            MskdTxtBx_LowAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_HighWarnEnb_Snd2.Name
                    If ChckBx_HighWarnEnb_Snd2.Checked Then
                        TrckBr_HighWarn_Snd2.Enabled = True
                        NumUpDwn_HighWarn_Snd2.Enabled = True
                        Lbl_Val_HighWarn_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd2.Enabled = False
                        NumUpDwn_HighWarn_Snd2.Enabled = False
                        Lbl_Val_HighWarn_Snd2.Enabled = False
                        If Not ChckBx_HighAlrmEnb_Snd2.Checked Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
                Case ChckBx_HighAlrmEnb_Snd2.Name
                    If ChckBx_HighAlrmEnb_Snd2.Checked Then
                        TrckBr_HighAlrm_Snd2.Enabled = True
                        NumUpDwn_HighAlrm_Snd2.Enabled = True
                        Lbl_Val_HighAlrm_Snd2.Enabled = True
                        MskdTxtBx_HighAlrm_Snd2.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd2.Enabled = False
                        NumUpDwn_HighAlrm_Snd2.Enabled = False
                        Lbl_Val_HighAlrm_Snd2.Enabled = False
                        If Not ChckBx_HighWarnEnb_Snd2.Checked Then
                            MskdTxtBx_HighAlrm_Snd2.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

#End Region

End Class
End Namespace
