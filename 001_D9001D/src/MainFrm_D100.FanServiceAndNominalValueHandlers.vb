' Keeps each configuration NumericUpDown and its paired TrackBar showing the same setting, and
' keeps related settings consistent with each other. Every handler does nothing while the shared
' AllEvntEnb flag is false, so other code can load values without starting these chains. A Scroll
' handler writes into the spin box, and that spin box's ValueChanged writes back into the
' TrackBar; assigning TrackBar.Value in code raises no Scroll, so the round trip ends there.
' Fractional settings store tenths in the TrackBar. Nominal voltages exchange values with a
' phase-to-phase pair and refresh labels and display. Sensor checkboxes enable the controls for
' each limit.
Imports System.Math
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Security.AccessControl
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

    ''' <summary>
    ''' Handles both the FnTOn and FnTOf Cnpy spin boxes and keeps On strictly above Off by pushing
    ''' the other control one step away. Example: Off is 40 and the user sets On to 40. On's
    ''' TrackBar becomes 40, and since 40 &lt;= 40, Off is set to 39. That raises this handler again
    ''' for Off, which moves its TrackBar to 39 and stops because 39 is below On.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged
        Dim WrkNuD As NumericUpDown
        Dim WrkVal As Double
        Dim WrkName As String

        If AllEvntEnb Then
            WrkNuD = CType(sender, NumericUpDown)
            WrkVal = Convert.ToDouble(WrkNuD.Value)
            WrkName = WrkNuD.Name
            ' The branch is chosen by comparing Name with string literals, so renaming either
            ' control in the designer makes the handler silently skip its work until these strings
            ' are updated.
            If WrkName = "NumUpDwn_Cnfg_FnTOn_Cnpy" Then
                ' CType from Double to Integer rounds to the nearest integer with ties to even, so
                ' a fractional value such as 12.5 lands on 12. The TrackBar's range must contain
                ' the value or the assignment throws.
                TrckBr_Cnfg_FnTOn_Cnpy.Value = CType(WrkVal, Integer)
                If WrkVal <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Cnpy.Value) Then
                    ' WrkVal - 1 must lie within the Off control's Minimum and Maximum, because
                    ' NumericUpDown rejects an out-of-range Value with an exception rather than
                    ' clamping it.
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CType(WrkVal - 1, Decimal)
                End If
            ElseIf WrkName = "NumUpDwn_Cnfg_FnTOf_Cnpy" Then
                ' Mirror of the On branch: raising Off to or past On drags On to Off + 1. For
                ' example, Off 55 with On 50 gives On 56.
                TrckBr_Cnfg_FnTOf_Cnpy.Value = CType(WrkVal, Integer)
                If WrkVal >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Cnpy.Value) Then
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CType(WrkVal + 1, Decimal)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only copies the TrackBar into the matching spin box. The On/Off ordering rule is applied by
    ''' the ValueChanged handler that this assignment raises, which also writes the value back into
    ''' the TrackBar without raising Scroll again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOf_Cnpy.Scroll, TrckBr_Cnfg_FnTOn_Cnpy.Scroll
        Dim WrkTB As TrackBar
        Dim WrkVal As Double
        Dim WrkName As String

        If AllEvntEnb Then
            WrkTB = CType(sender, TrackBar)
            WrkVal = WrkTB.Value
            WrkName = WrkTB.Name
            If WrkName = "TrckBr_Cnfg_FnTOn_Cnpy" Then
                NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CType(WrkVal, Decimal)
            ElseIf WrkName = "TrckBr_Cnfg_FnTOf_Cnpy" Then
                NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CType(WrkVal, Decimal)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same On-above-Off rule as the Cnpy pair to the Amb controls. The two pairs share
    ''' no state, so a value in one pair never limits the other.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged
        Dim WrkNuD As NumericUpDown
        Dim WrkVal As Double
        Dim WrkName As String

        If AllEvntEnb Then
            WrkNuD = CType(sender, NumericUpDown)
            WrkVal = Convert.ToDouble(WrkNuD.Value)
            WrkName = WrkNuD.Name
            ' Uses a literal name check as in the Cnpy handler, so keep it in step with the
            ' designer name.
            If WrkName = "NumUpDwn_Cnfg_FnTOn_Amb" Then
                TrckBr_Cnfg_FnTOn_Amb.Value = CType(WrkVal, Integer)
                If WrkVal <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Amb.Value) Then
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = CType(WrkVal - 1, Decimal)
                End If
            ElseIf WrkName = "NumUpDwn_Cnfg_FnTOf_Amb" Then
                TrckBr_Cnfg_FnTOf_Amb.Value = CType(WrkVal, Integer)
                If WrkVal >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Amb.Value) Then
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = CType(WrkVal + 1, Decimal)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards the Amb TrackBar position to its spin box and relies on that spin box's
    ''' ValueChanged handler for the On/Off ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOf_Amb.Scroll, TrckBr_Cnfg_FnTOn_Amb.Scroll
        Dim WrkTB As TrackBar
        Dim WrkVal As Double
        Dim WrkName As String

        If AllEvntEnb Then
            WrkTB = CType(sender, TrackBar)
            WrkVal = WrkTB.Value
            WrkName = WrkTB.Name
            If WrkName = "TrckBr_Cnfg_FnTOn_Amb" Then
                NumUpDwn_Cnfg_FnTOn_Amb.Value = CType(WrkVal, Decimal)
            ElseIf WrkName = "TrckBr_Cnfg_FnTOf_Amb" Then
                NumUpDwn_Cnfg_FnTOf_Amb.Value = CType(WrkVal, Decimal)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing with no scaling and no cross-checks: the TrackBar holds the same whole
    ''' number the spin box shows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged

        If AllEvntEnb Then
            ' Convert.ToInt32 on a Decimal rounds to nearest with ties to even, so 2.5 becomes 2
            ' and 3.5 becomes 4 if the spin box allows fractions.
            TrckBr_Cnfg_HrTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc1.Value)
        End If

    End Sub

    ''' <summary>
    ''' Writing the spin box raises its ValueChanged when the number differs, which writes the same
    ''' number back into this TrackBar. That assignment does not raise Scroll, so the pair settles
    ''' after one pass.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = CType(TrckBr_Cnfg_HrTSrvc1.Value, Decimal)
        End If

    End Sub

    ''' <summary>
    ''' Same plain two-way copy as the HrTSrvc1 controls, applied to the MtTSrvc1 pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc1.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = CType(TrckBr_Cnfg_MtTSrvc1.Value, Decimal)
        End If

    End Sub

    ''' <summary>
    ''' The HrTSrvc2, MtTSrvc2, HrTSrvc3 and MtTSrvc3 pairs repeat the same unscaled two-way copy,
    ''' and each pair is independent of the others.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc2.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = CType(TrckBr_Cnfg_HrTSrvc2.Value, Decimal)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc2.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = CType(TrckBr_Cnfg_MtTSrvc2.Value, Decimal)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc3.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = CType(TrckBr_Cnfg_HrTSrvc3.Value, Decimal)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc3.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = CType(TrckBr_Cnfg_MtTSrvc3.Value, Decimal)
        End If

    End Sub

    ''' <summary>
    ''' Scaled pairing: the TrackBar holds ten times the spin box value so it can step in units of
    ''' 0.1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged

        If AllEvntEnb Then
            ' Example: spin box 1.5 gives TrackBar 15. A value with more decimals, such as 1.25,
            ' becomes 12.5 and rounds to 12, so the TrackBar can sit a fraction of a step away
            ' from the spin box.
            TrckBr_Cnfg_SpdAdj_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll

        If AllEvntEnb Then
            ' Reverses the scaling: TrackBar 15 is divided by 10 in Decimal arithmetic to give
            ' exactly 1.5, so the spin box receives no binary rounding error.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = CType(TrckBr_Cnfg_SpdAdj_J1939.Value, Decimal) / 10
        End If

    End Sub

    ''' <summary>
    ''' Unscaled whole-number pair, unlike the SpdAdj and LCol pairs around it, which use tenths.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = CType(TrckBr_Cnfg_HAirWrn_J1939.Value, Decimal)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirShd_J1939.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = CType(TrckBr_Cnfg_HAirShd_J1939.Value, Decimal)
        End If

    End Sub

    ''' <summary>
    ''' Tenths pairing like SpdAdj: spin box 3.2 maps to TrackBar 32 and back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = CType(TrckBr_Cnfg_LColWrn_J1939.Value, Decimal) / 10
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged

        If AllEvntEnb Then
            ' The TrackBar here is named with a double underscore while its spin box is not. The
            ' Handles clauses bind the controls by these exact names, so both must be kept as they
            ' are when editing.
            TrckBr_Cnfg__LColShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
        End If

    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = CType(TrckBr_Cnfg__LColShd_J1939.Value, Decimal) / 10
        End If

    End Sub

    ''' <summary>
    ''' Changing this nominal value updates four things in order: its own TrackBar in tenths, the
    ''' phase-to-phase spin box via CoefPhNTPhPh, the limit labels through the two LimLblSet calls
    ''' with 255, and the displayed values through RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            ' Assigning the phase-to-phase value raises its ValueChanged, which divides by 1.732
            ' and writes the result back here. That nested write re-enters this handler only if
            ' the quotient differs from the current value, so the exchange stops once both agree.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CType(Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh, Decimal)
            ' The label and display refresh run after the phase-to-phase update so they see the
            ' settled values of both controls.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' The assignment runs the spin box's ValueChanged when the value changes, which already
    ''' refreshes the TrackBar, phase-to-phase value, labels and display. The calls after it repeat
    ''' the label and display refresh from this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll

        If AllEvntEnb Then
            ' The TrackBar position holds tenths, matching the x10 scaling in the spin box
            ' handler: position 2300 gives 230.0.
            NumUpDwn_Cnfg_GnNomVlt1.Value = CType(TrckBr_Cnfg_GnNomVlt1.Value, Decimal) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' Inverse conversion: the phase-to-phase value is divided by the constant 1.732 and clamped
    ''' into the first spin box's range before being written there.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10)
            ' Example: 400.0 / 1.732 gives about 230.94, which replaces the nominal value if it
            ' lies within that control's range. The TrackBar above stores 4000.
            Dim WrkDecVal As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' Clamping is needed because assigning a NumericUpDown a Value outside
            ' Minimum..Maximum throws instead of limiting it. A very small or very large
            ' phase-to-phase entry therefore sets the nominal control to its nearest boundary.
            If WrkDecVal < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                WrkDecVal = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If WrkDecVal > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                WrkDecVal = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt1.Value = WrkDecVal
        End If

    End Sub

    ''' <summary>
    ''' Only forwards the TrackBar. The conversion back to the nominal value happens in the
    ''' ValueChanged handler that this assignment raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CType(TrckBr_Cnfg_GnNomVltPhPh1.Value, Decimal) / 10
        End If

    End Sub

    ''' <summary>
    ''' Pairs the frequency values in tenths, so 50.0 maps to TrackBar 500. Only the frequency limit
    ''' labels are refreshed here, not the voltage labels or the displayed values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll

        If AllEvntEnb Then
            ' The spin box's ValueChanged also calls both FrqLimLblSet routines, so they run twice
            ' per scroll.
            NumUpDwn_Cnfg_GnNomFrq1.Value = CType(TrckBr_Cnfg_GnNomFrq1.Value, Decimal) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' Second nominal set: the same voltage chain as set 1, wired to the controls ending in 2.
    ''' Changes here never touch set 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            ' Same two-way exchange with the PhPh2 control as in set 1, and it settles the same
            ' way once the values agree.
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CType(Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh, Decimal)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CType(TrckBr_Cnfg_GnNomVlt2.Value, Decimal) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' Applies the same divide-by-1.732 and clamp as PhPh1, targeting the set 2 nominal control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)
            Dim WrkDecVal As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            ' Clamps to set 2's own Minimum and Maximum, so set 1's limits do not apply here.
            If WrkDecVal < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                WrkDecVal = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If WrkDecVal > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                WrkDecVal = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = WrkDecVal
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CType(TrckBr_Cnfg_GnNomVltPhPh2.Value, Decimal) / 10
        End If

    End Sub

    ''' <summary>
    ''' Frequency for set 2, also in tenths, refreshing only the frequency limit labels.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CType(TrckBr_Cnfg_GnNomFrq2.Value, Decimal) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' Tenths pairing whose change also refreshes the voltage limit labels and displayed values, as
    ''' a nominal voltage change does.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' As in the nominal voltage scroll handlers, the label and display refresh run both in the
    ''' spin box's handler and again here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CType(TrckBr_Cnfg_GnVltTrns.Value, Decimal) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the limit-entry controls for sensor 1's four limit checkboxes. Each
    ''' level's TrackBar, spin box and value label follow their own checkbox. The low warning and
    ''' low alarm share MskdTxtBx_LowAlrm_Snd1, and the high pair share MskdTxtBx_HighAlrm_Snd1, so
    ''' a shared box is disabled only when both checkboxes of its pair are clear.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        Dim WrkState As Boolean
        Dim WrkCB As CheckBox
        Dim WrkName As String

        If AllEvntEnb Then
            WrkCB = CType(sender, CheckBox)
            WrkName = WrkCB.Name
            ' Branching compares against each control's Name property rather than a literal, so
            ' designer renames stay matched.
            If WrkName = ChckBx_LowAlrmEnb_Snd1.Name Then
                WrkState = ChckBx_LowAlrmEnb_Snd1.Checked
                If WrkState Then
                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False
                    ' Example: LowAlrm is unchecked while LowWarn is still checked. The alarm's
                    ' TrackBar, spin box and label are disabled, but the shared masked text box
                    ' stays enabled for the warning.
                    If Not ChckBx_LowWarnEnb_Snd1.Checked Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf WrkName = ChckBx_LowWarnEnb_Snd1.Name Then
                WrkState = ChckBx_LowWarnEnb_Snd1.Checked
                If WrkState Then
                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' A checked warning enables the alarm-named masked text box because that box
                    ' is the one shared by both low limits.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd1.Checked Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf WrkName = ChckBx_HighWarnEnb_Snd1.Name Then
                WrkState = ChckBx_HighWarnEnb_Snd1.Checked
                If WrkState Then
                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    ' The high side shares the same way: the HighAlrm masked text box serves both
                    ' the high warning and the high alarm.
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False
                    If Not ChckBx_HighAlrmEnb_Snd1.Checked Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf WrkName = ChckBx_HighAlrmEnb_Snd1.Name Then
                WrkState = ChckBx_HighAlrmEnb_Snd1.Checked
                If WrkState Then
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
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as sensor 1 to sensor 2's checkboxes. The Handles list is in a
    ''' different order, but each branch is picked by Name, so that order has no effect.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_LowAlrmEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged, ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_HighAlrmEnb_Snd2.CheckedChanged

        Dim WrkState As Boolean
        Dim WrkCB As CheckBox
        Dim WrkName As String

        If AllEvntEnb Then
            WrkCB = CType(sender, CheckBox)
            WrkName = WrkCB.Name
            If WrkName = ChckBx_LowAlrmEnb_Snd2.Name Then
                WrkState = ChckBx_LowAlrmEnb_Snd2.Checked
                If WrkState Then
                    TrckBr_LowAlrm_Snd2.Enabled = True
                    NumUpDwn_LowAlrm_Snd2.Enabled = True
                    Lbl_Val_LowAlrm_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd2.Enabled = False
                    NumUpDwn_LowAlrm_Snd2.Enabled = False
                    Lbl_Val_LowAlrm_Snd2.Enabled = False
                    ' Keeps the shared low masked text box enabled while sensor 2's low warning is
                    ' still checked.
                    If Not ChckBx_LowWarnEnb_Snd2.Checked Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf WrkName = ChckBx_LowWarnEnb_Snd2.Name Then
                WrkState = ChckBx_LowWarnEnb_Snd2.Checked
                If WrkState Then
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
            ElseIf WrkName = ChckBx_HighWarnEnb_Snd2.Name Then
                WrkState = ChckBx_HighWarnEnb_Snd2.Checked
                If WrkState Then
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
            ElseIf WrkName = ChckBx_HighAlrmEnb_Snd2.Name Then
                WrkState = ChckBx_HighAlrmEnb_Snd2.Checked
                If WrkState Then
                    TrckBr_HighAlrm_Snd2.Enabled = True
                    NumUpDwn_HighAlrm_Snd2.Enabled = True
                    Lbl_Val_HighAlrm_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd2.Enabled = False
                    NumUpDwn_HighAlrm_Snd2.Enabled = False
                    Lbl_Val_HighAlrm_Snd2.Enabled = False
                    ' Disables the shared high masked text box only when both of sensor 2's high
                    ' checkboxes are clear.
                    If Not ChckBx_HighWarnEnb_Snd2.Checked Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
