' Keeps each numeric box on the configuration page in step with its track bar, and holds related
' settings consistent with one another. Every handler does nothing unless AllEvntEnb is True. Each
' on/off threshold pair keeps a one-unit gap, and the box that changed pushes the other one when
' the two meet or cross. Fractional settings are stored on their bars in tenths (×10 going to the
' bar, ÷10 coming back). Each nominal phase-neutral voltage and its phase-to-phase voltage are
' derived from one another, and voltage and frequency changes refresh the limit labels through the
' shared setters, each called with 255. The sensor 1 checkboxes enable or disable the controls of
' each threshold.
Imports System
Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.ComponentModel.Design
Imports System.Net.Mime.MediaTypeNames

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Configuration Page"


    ''' <summary>
    ''' Keeps the cooler switch-on and switch-off boxes in step with their track bars, and keeps
    ''' switch-off at least one unit below switch-on. Example: with on 40 and off 38, lowering on to
    ''' 37 pushes off to 36; raising off to 41 pushes on to 42.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        Dim TmpNumUpDwn As NumericUpDown
        Dim TmpValue As Double
        Dim TmpNamNumUpDwn As String

        ' When AllEvntEnb is False the handler does nothing, so values written while it is cleared
        ' are neither mirrored to the bar nor corrected against the partner box.
        If AllEvntEnb = True Then

            TmpNumUpDwn = CType(sender, NumericUpDown)
            TmpValue = CDbl(TmpNumUpDwn.Value)
            TmpNamNumUpDwn = TmpNumUpDwn.Name

            ' Both boxes share this handler, and the sender's Name picks which side changed.
            Select Case TmpNamNumUpDwn
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    ' The track bar holds integers, so CInt rounds to the nearest whole number,
                    ' with halves going to even. The value must also lie within the bar's
                    ' Minimum..Maximum or the assignment throws.
                    TrckBr_Cnfg_TOn_Colr.Value = CInt(TmpValue)
                    ' Writing the partner box raises its ValueChanged, which re-enters this
                    ' handler in the other case. There the gap already holds, so the chain stops
                    ' after one step.
                    If TmpValue <= CDbl(NumUpDwn_Cnfg_TOf_Colr.Value) Then NumUpDwn_Cnfg_TOf_Colr.Value = CDec(TmpValue - 1)

                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = CInt(TmpValue)
                    If TmpValue >= CDbl(NumUpDwn_Cnfg_TOn_Colr.Value) Then NumUpDwn_Cnfg_TOn_Colr.Value = CDec(TmpValue + 1)

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Scroll is raised only by user action on a bar, not when code sets TrackBar.Value. Copying
    ''' the bar into the box here therefore cannot bounce back into another Scroll. The box's
    ''' ValueChanged then writes the same value to the bar and applies the gap rule.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll
        Dim TmpTrckBr As TrackBar
        Dim TmpValue As Double
        Dim TmpNamTrckBr As String

        If AllEvntEnb = True Then
            TmpTrckBr = CType(sender, TrackBar)
            TmpValue = TmpTrckBr.Value
            TmpNamTrckBr = TmpTrckBr.Name

            Select Case TmpNamTrckBr
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = CDec(TmpValue)

                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = CDec(TmpValue)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Does the same syncing as the cooler pair, but the order is reversed: heater switch-off is
    ''' kept at least one unit above switch-on. Example: with on 20 and off 22, raising on to 22
    ''' makes off 23, and lowering off to 19 makes on 18.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        Dim TmpNumUpDwn As NumericUpDown
        Dim TmpValue As Double
        Dim TmpNamNumUpDwn As String

        If AllEvntEnb = True Then

            TmpNumUpDwn = CType(sender, NumericUpDown)
            TmpValue = CDbl(TmpNumUpDwn.Value)
            TmpNamNumUpDwn = TmpNumUpDwn.Name

            Select Case TmpNamNumUpDwn
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = CInt(TmpValue)
                    If TmpValue >= CDbl(NumUpDwn_Cnfg_TOf_Htr.Value) Then NumUpDwn_Cnfg_TOf_Htr.Value = CDec(TmpValue + 1)

                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = CInt(TmpValue)
                    If TmpValue <= CDbl(NumUpDwn_Cnfg_TOn_Htr.Value) Then NumUpDwn_Cnfg_TOn_Htr.Value = CDec(TmpValue - 1)

            End Select

        End If
    End Sub


    ''' <summary>
    ''' Copies the heater bar into its box; the box handler above then applies the gap rule.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll
        Dim TmpTrckBr As TrackBar
        Dim TmpValue As Double
        Dim TmpNamTrckBr As String

        If AllEvntEnb = True Then
            TmpTrckBr = CType(sender, TrackBar)
            TmpValue = TmpTrckBr.Value
            TmpNamTrckBr = TmpTrckBr.Name

            Select Case TmpNamTrckBr
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = CDec(TmpValue)

                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = CDec(TmpValue)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the fan over-run value into its bar and also into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so
    ''' both boxes show the same setting after any change here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = CInt(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If

    End Sub

    ''' <summary>
    ''' Writes both boxes straight from the bar. The first write also raises the handler above,
    ''' which copies the same value into the second box again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub

    ''' <summary>
    ''' Canopy fan thresholds follow the cooler rule: switch-off stays at least one unit below
    ''' switch-on, and each box pushes the other when they meet or cross.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        Dim TmpNumUpDwn As NumericUpDown
        Dim TmpValue As Double
        Dim TmpNamNumUpDwn As String

        If AllEvntEnb = True Then

            TmpNumUpDwn = CType(sender, NumericUpDown)
            TmpValue = CDbl(TmpNumUpDwn.Value)
            TmpNamNumUpDwn = TmpNumUpDwn.Name

            Select Case TmpNamNumUpDwn
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = CInt(TmpValue)
                    If TmpValue <= CDbl(NumUpDwn_Cnfg_FnTOf_Cnpy.Value) Then NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(TmpValue - 1)

                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = CInt(TmpValue)
                    If TmpValue >= CDbl(NumUpDwn_Cnfg_FnTOn_Cnpy.Value) Then NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(TmpValue + 1)

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Bar to box only; the canopy box handler re-syncs the bar and enforces the gap.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        Dim TmpTrckBr As TrackBar
        Dim TmpValue As Double
        Dim TmpNamTrckBr As String

        If AllEvntEnb = True Then
            TmpTrckBr = CType(sender, TrackBar)
            TmpValue = TmpTrckBr.Value
            TmpNamTrckBr = TmpTrckBr.Name

            Select Case TmpNamTrckBr
                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(TmpValue)

                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(TmpValue)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Ambient fan thresholds use the same rule as the canopy pair: off is kept below on by at
    ''' least one unit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        Dim TmpNumUpDwn As NumericUpDown
        Dim TmpValue As Double
        Dim TmpNamNumUpDwn As String

        If AllEvntEnb = True Then

            TmpNumUpDwn = CType(sender, NumericUpDown)
            TmpValue = CDbl(TmpNumUpDwn.Value)
            TmpNamNumUpDwn = TmpNumUpDwn.Name

            Select Case TmpNamNumUpDwn
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = CInt(TmpValue)
                    If TmpValue <= CDbl(NumUpDwn_Cnfg_FnTOf_Amb.Value) Then NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(TmpValue - 1)

                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = CInt(TmpValue)
                    If TmpValue >= CDbl(NumUpDwn_Cnfg_FnTOn_Amb.Value) Then NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(TmpValue + 1)

            End Select

        End If
    End Sub
    ''' <summary>
    ''' Bar to box only; the ambient box handler applies the gap rule afterwards.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll
        Dim TmpTrckBr As TrackBar
        Dim TmpValue As Double
        Dim TmpNamTrckBr As String

        If AllEvntEnb = True Then
            TmpTrckBr = CType(sender, TrackBar)
            TmpValue = TmpTrckBr.Value
            TmpNamTrckBr = TmpTrckBr.Name

            Select Case TmpNamTrckBr
                Case "TrckBr_Cnfg_FnTOn_Amb"
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(TmpValue)

                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(TmpValue)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Each service hour and minute setting is a plain one-to-one mirror between box and bar, with
    ''' no checks against other settings.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc1.Value = CInt(NumUpDwn_Cnfg_HrTSrvc1.Value)
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc1.Value = CInt(TrckBr_Cnfg_HrTSrvc1.Value)
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc1.Value = CInt(NumUpDwn_Cnfg_MtTSrvc1.Value)
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc1.Value = CInt(TrckBr_Cnfg_MtTSrvc1.Value)
    End Sub
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc2.Value = CInt(NumUpDwn_Cnfg_HrTSrvc2.Value)
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc2.Value = CInt(TrckBr_Cnfg_HrTSrvc2.Value)
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc2.Value = CInt(NumUpDwn_Cnfg_MtTSrvc2.Value)
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc2.Value = CInt(TrckBr_Cnfg_MtTSrvc2.Value)
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HrTSrvc3.Value = CInt(NumUpDwn_Cnfg_HrTSrvc3.Value)
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HrTSrvc3.Value = CInt(TrckBr_Cnfg_HrTSrvc3.Value)
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_MtTSrvc3.Value = CInt(NumUpDwn_Cnfg_MtTSrvc3.Value)
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_MtTSrvc3.Value = CInt(TrckBr_Cnfg_MtTSrvc3.Value)
    End Sub

    ''' <summary>
    ''' The speed adjustment is held in tenths on the bar: box 1.5 maps to bar 15, and bar 15 maps
    ''' back to 1.5. A finer fraction is rounded by CInt, so 1.55 becomes 15.5 and then 16.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_SpdAdj_J1939.Value = CInt(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10)
    End Sub
    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        ' Dividing a Decimal by 10 is exact, so the round trip through the box's ValueChanged
        ' writes back the same bar value.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
    End Sub
    ''' <summary>
    ''' HAirWrn and HAirShd use whole units on both controls, so no scaling is applied.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HAirWrn_J1939.Value = CInt(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
    End Sub
    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_HAirShd_J1939.Value = CInt(NumUpDwn_Cnfg_HAirShd_J1939.Value)
    End Sub
    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
    End Sub
    ''' <summary>
    ''' LColWrn uses the same tenths scaling as the speed adjustment.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg_LColWrn_J1939.Value = CInt(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
    End Sub
    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
    End Sub

    ''' <summary>
    ''' LColShd is scaled in tenths as well; its bar is TrckBr_Cnfg__LColShd_J1939.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb = True Then TrckBr_Cnfg__LColShd_J1939.Value = CInt(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
    End Sub
    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
    End Sub

    ''' <summary>
    ''' Handles the set 1 phase-neutral nominal voltage. It updates the tenths bar, derives the
    ''' phase-to-phase box through CoefPhNTPhPh, and then refreshes the generator and mains voltage
    ''' limit labels and the displayed values. Writing the phase-to-phase box re-enters its handler
    ''' below, which divides back and writes this box. NumericUpDown raises no ValueChanged when the
    ''' value is unchanged, so the exchange ends once the two boxes agree.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnNomVlt1.Value = CInt(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            ' The product is computed in Double and converted back to Decimal. It must fall within
            ' the phase-to-phase box's range for the assignment to succeed.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(CDbl(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(255) : MainsVoltLimLblSet(255)
            RfrshDisplydVal()

        End If
    End Sub
    ''' <summary>
    ''' The box write below runs the handler above, which already updates the phase-to-phase box,
    ''' the labels and the display. The calls here run the label and display refresh once more after
    ''' that.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb = True Then

            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255) : MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Handles the set 1 phase-to-phase nominal voltage. It syncs the tenths bar, then derives the
    ''' phase-neutral value by dividing by 1.732. Example: 400.0 gives about 230.95.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb = True Then
            Dim tmpVal As Decimal

            TrckBr_Cnfg_GnNomVltPhPh1.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10)

            tmpVal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D

            ' Clamping keeps the derived value inside the phase-neutral box's Minimum..Maximum.
            ' NumericUpDown rejects an out-of-range Value with an exception.
            If tmpVal < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then tmpVal = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            If tmpVal > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then tmpVal = NumUpDwn_Cnfg_GnNomVlt1.Maximum

            ' If this changes the phase-neutral box, its handler recomputes this box from
            ' CoefPhNTPhPh. After clamping, this box can therefore be pulled back to the value
            ' that matches the clamped phase-neutral voltage.
            NumUpDwn_Cnfg_GnNomVlt1.Value = tmpVal

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        ' Only the box is written here. The limit labels and the display are refreshed through the
        ' phase-neutral handler, and only when the derived value actually changes.
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
    End Sub

    ''' <summary>
    ''' Nominal frequency is held in tenths on the bar; for example, 50.0 maps to 500. A change
    ''' refreshes the generator and mains frequency limit labels but not the displayed values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq1.Value = CInt(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            GensFrqLimLblSet(255) : MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255) : MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Set 2 repeats the set 1 voltage logic with its own controls, and calls the same shared label
    ''' setters and RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_GnNomVlt2.Value = CInt(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(CDbl(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(255) : MainsVoltLimLblSet(255)
            RfrshDisplydVal()

        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb = True Then

            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255) : MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same division by 1.732 and the same clamping as set 1, checked against the range of
    ''' the set 2 phase-neutral box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb = True Then
            Dim tmpVal As Decimal

            TrckBr_Cnfg_GnNomVltPhPh2.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)

            tmpVal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D

            If tmpVal < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then tmpVal = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            If tmpVal > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then tmpVal = NumUpDwn_Cnfg_GnNomVlt2.Maximum

            NumUpDwn_Cnfg_GnNomVlt2.Value = tmpVal
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb = True Then NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
    End Sub

    ''' <summary>
    ''' Set 2 frequency uses the same tenths scaling and label refresh as set 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq2.Value = CInt(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            GensFrqLimLblSet(255) : MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255) : MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' The voltage transformer setting is held in tenths. A change refreshes the same voltage limit
    ''' labels and displayed values as a nominal voltage change does.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltTrns.Value = CInt(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            GensVoltLimLblSet(255) : MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255) : MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub


    ''' <summary>
    ''' Enables or disables the controls of each sensor 1 threshold from its checkbox. Low alarm and
    ''' low warning share MskdTxtBx_LowAlrm_Snd1, and high warning and high alarm share
    ''' MskdTxtBx_HighAlrm_Snd1. A shared box is enabled when either of its checkboxes is checked,
    ''' and disabled only when both are cleared.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, _
                                                                                                        ChckBx_HighWarnEnb_Snd1.CheckedChanged, _
                                                                                                        ChckBx_LowAlrmEnb_Snd1.CheckedChanged, _
                                                                                                        ChckBx_LowWarnEnb_Snd1.CheckedChanged
        Dim tmpSender As CheckBox
        Dim tmpName As String

        ' Checkbox changes made while AllEvntEnb is False leave every enable state as it was.
        If AllEvntEnb = True Then
            tmpSender = CType(sender, CheckBox)
            tmpName = tmpSender.Name

            ' Each case compares against the checkbox's own Name property rather than a literal,
            ' so each case follows the control it refers to.
            Select Case tmpName
                Case ChckBx_LowAlrmEnb_Snd1.Name
                    If ChckBx_LowAlrmEnb_Snd1.Checked = True Then  '-------------------------------------- Low Alarm
                        TrckBr_LowAlrm_Snd1.Enabled = True
                        NumUpDwn_LowAlrm_Snd1.Enabled = True
                        Lbl_Val_LowAlrm_Snd1.Enabled = True
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True

                    Else
                        TrckBr_LowAlrm_Snd1.Enabled = False
                        NumUpDwn_LowAlrm_Snd1.Enabled = False
                        Lbl_Val_LowAlrm_Snd1.Enabled = False
                        ' Unchecking low alarm leaves the shared low box enabled while low warning
                        ' is still checked.
                        If ChckBx_LowWarnEnb_Snd1.Checked = False Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If

                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked = True Then  '-------------------------------------- Low Warning
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' Checking low warning enables the low box, which it shares with low
                        ' alarm.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True

                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False
                        ' The shared low box is turned off only when low alarm is also unchecked.
                        If ChckBx_LowAlrmEnb_Snd1.Checked = False Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If

                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked = True Then  '-------------------------------------- High Warning
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True
                        ' Checking high warning enables MskdTxtBx_HighAlrm_Snd1, the box it shares
                        ' with high alarm.
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True

                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False
                        ' The shared high box stays enabled while high alarm is still checked.
                        If ChckBx_HighAlrmEnb_Snd1.Checked = False Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If

                Case ChckBx_HighAlrmEnb_Snd1.Name
                    If ChckBx_HighAlrmEnb_Snd1.Checked = True Then  '-------------------------------------- High Alarm
                        TrckBr_HighAlrm_Snd1.Enabled = True
                        NumUpDwn_HighAlrm_Snd1.Enabled = True
                        Lbl_Val_HighAlrm_Snd1.Enabled = True
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True

                    Else
                        TrckBr_HighAlrm_Snd1.Enabled = False
                        NumUpDwn_HighAlrm_Snd1.Enabled = False
                        Lbl_Val_HighAlrm_Snd1.Enabled = False
                        ' The shared high box is disabled only once both high checkboxes are
                        ' cleared.
                        If ChckBx_HighWarnEnb_Snd1.Checked = False Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If

            End Select
        End If
    End Sub

#End Region

End Class
End Namespace
