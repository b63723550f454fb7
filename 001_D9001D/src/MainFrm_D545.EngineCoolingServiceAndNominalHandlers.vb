' Keeps each configuration value's NumericUpDown and TrackBar showing the same number, and
' enforces a few rules that tie controls together. Covered values are hourly consumption, cooler
' and heater on/off thresholds, the fan overrun timer, canopy and ambient fan thresholds, three
' service times, J1939 limits, nominal voltage and frequency for two sets, the transformer ratio,
' and the sound 1 alarm and warning enable checkboxes. Every handler does nothing unless the
' shared AllEvntEnb flag is True. Inside a handler, assigning another control's Value raises that
' control's own event, so one edit can run through several handlers in turn. Nominal voltage,
' frequency and transformer changes also rebuild limit labels and refresh the displayed values.
Imports System.Threading
Imports System.Resources

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

#Region "Controles de Configuração"
    'Hourly Consumption
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged
        ' Every handler in this file checks AllEvntEnb first. While it is False, code can set
        ' values, for example when loading a configuration, without touching the paired control or
        ' starting a cascade.
        If AllEvntEnb Then
            ' The track bar holds integers, so this one-decimal value is scaled by 10: 12.3 in the
            ' box becomes 123 on the bar. The product is converted implicitly to the bar's Integer
            ' Value and must fall within the bar's Minimum and Maximum.
            TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll
        If AllEvntEnb Then
            ' Reverse scaling: bar position 57 gives 5.7 in the box. That write raises the box's
            ' ValueChanged, which puts the same 57 back on the bar.
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = TrckBr_Cnfg_Hrly_Cnsmp.Value / 10
        End If
    End Sub
    'ColFanOvrRn_Tmr
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged,
                                                                                          NumUpDwn_Cnfg_TOf_Colr.ValueChanged
        ' One handler serves both cooler thresholds. The sender's Name string picks the branch, so
        ' a control whose Name differs from these literals falls through and nothing happens.
        Dim NumCtrl As NumericUpDown
        Dim Val As Double
        If AllEvntEnb Then
            NumCtrl = CType(sender, NumericUpDown)
            Val = CType(NumCtrl.Value, Double)
            Select Case NumCtrl.Name
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    ' Bar and box share the same unscaled units for these thresholds.
                    TrckBr_Cnfg_TOn_Colr.Value = Val
                    ' Keeps the on value strictly above the off value. Example: off is 45 and on
                    ' is lowered to 40, so off is set to 39. That write re-enters this handler
                    ' through the off branch, which moves the off bar to 39 and stops because 39
                    ' is below 40.
                    If Val <= NumUpDwn_Cnfg_TOf_Colr.Value Then
                        NumUpDwn_Cnfg_TOf_Colr.Value = Val - 1 '1 segundo de histerese
                    End If
                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = Val
                    ' The same rule seen from the off side. Raising off to 50 while on is 48
                    ' pushes on to 51. The re-entered on branch then finds 51 above 50 and stops.
                    If Val >= NumUpDwn_Cnfg_TOn_Colr.Value Then
                        NumUpDwn_Cnfg_TOn_Colr.Value = Val + 1 '1 segundo de histerese
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The bars only forward their position to the boxes. The box handler above then applies the
    ''' hysteresis rule and, when it moves the partner box, also moves the partner bar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll,
                                                                                      TrckBr_Cnfg_TOf_Colr.Scroll
        Dim TrkCtrl As TrackBar
        Dim Val As Double
        If AllEvntEnb Then
            TrkCtrl = CType(sender, TrackBar)
            Val = CType(TrkCtrl.Value, Double)
            Select Case TrkCtrl.Name
                Case "TrckBr_Cnfg_TOn_Colr"
                    NumUpDwn_Cnfg_TOn_Colr.Value = Val
                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = Val
            End Select
        End If
    End Sub
    'HtrOvrRn_Tmr
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged,
                                                                                          NumUpDwn_Cnfg_TOf_Htr.ValueChanged
        ' The heater pair uses the opposite ordering to the cooler: on must stay below off.
        Dim NumCtrl As NumericUpDown
        Dim Val As Double
        If AllEvntEnb Then
            NumCtrl = CType(sender, NumericUpDown)
            Val = CType(NumCtrl.Value, Double)
            Select Case NumCtrl.Name
                Case "NumUpDwn_Cnfg_TOn_Htr"
                    TrckBr_Cnfg_TOn_Htr.Value = Val
                    ' Example: on is raised to 60 while off is 60, so off becomes 61. The
                    ' re-entered off branch sees 61 above 60 and stops.
                    If Val >= NumUpDwn_Cnfg_TOf_Htr.Value Then
                        NumUpDwn_Cnfg_TOf_Htr.Value = Val + 1 '1 segundo de histerese
                    End If
                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = Val
                    ' Lowering off to 30 while on is 35 sets on to 29, which keeps a one-unit gap
                    ' below off.
                    If Val <= NumUpDwn_Cnfg_TOn_Htr.Value Then
                        NumUpDwn_Cnfg_TOn_Htr.Value = Val - 1 '1 segundo de histerese
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' As with the cooler, dragging a bar only sets its box, and the box handler above enforces the
    ''' ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll,
                                                                                      TrckBr_Cnfg_TOf_Htr.Scroll
        Dim TrkCtrl As TrackBar
        Dim Val As Double
        If AllEvntEnb Then
            TrkCtrl = CType(sender, TrackBar)
            Val = CType(TrkCtrl.Value, Double)
            Select Case TrkCtrl.Name
                Case "TrckBr_Cnfg_TOn_Htr"
                    NumUpDwn_Cnfg_TOn_Htr.Value = Val
                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = Val
            End Select
        End If
    End Sub
    'OvrRn Timer Fan
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        ' The bar follows the box one to one.
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            ' The value is also copied into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so both boxes agree
            ' whenever this timer is changed here.
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb Then
            ' The box is written first, and its own handler repeats both writes with the same
            ' value before the mirror write below.
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub
    'Fan Temperature Variables
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged,
                                                                                                  NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        ' Canopy fan thresholds follow the cooler rule: on stays above off.
        Dim NumCtrl As NumericUpDown
        Dim Val As Double
        If AllEvntEnb Then
            NumCtrl = CType(sender, NumericUpDown)
            Val = CType(NumCtrl.Value, Double)
            Select Case NumCtrl.Name
                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = Val
                    ' Example: with on at 70 and off at 65, setting on to 64 pushes off to 63.
                    If Val <= NumUpDwn_Cnfg_FnTOf_Cnpy.Value Then
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Val - 1 '1 segundo de histerese
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = Val
                    ' Raising off to or past on lifts on to one above off. For example, off 72
                    ' against on 70 gives on 73.
                    If Val >= NumUpDwn_Cnfg_FnTOn_Cnpy.Value Then
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Val + 1 '1 segundo de histerese
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The bars only forward to the boxes. The ordering rule lives in the box handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll,
                                                                                          TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        Dim TrkCtrl As TrackBar
        Dim Val As Double
        If AllEvntEnb Then
            TrkCtrl = CType(sender, TrackBar)
            Val = CType(TrkCtrl.Value, Double)
            Select Case TrkCtrl.Name
                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Val
                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Val
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Ambient fan thresholds use the same on-above-off rule as the canopy pair, with their own
    ''' controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged,
                                                                                                NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        Dim NumCtrl As NumericUpDown
        Dim Val As Double
        If AllEvntEnb Then
            NumCtrl = CType(sender, NumericUpDown)
            Val = CType(NumCtrl.Value, Double)
            Select Case NumCtrl.Name
                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    TrckBr_Cnfg_FnTOn_Amb.Value = Val
                    ' Example: with off at 30, setting on to 30 moves off to 29.
                    If Val <= NumUpDwn_Cnfg_FnTOf_Amb.Value Then
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = Val - 1 '1 segundo de histerese
                    End If
                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = Val
                    If Val >= NumUpDwn_Cnfg_FnTOn_Amb.Value Then
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = Val + 1 '1 segundo de histerese
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The ambient bars forward their position to the boxes without scaling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll,
                                                                                        TrckBr_Cnfg_FnTOf_Amb.Scroll
        Dim TrkCtrl As TrackBar
        Dim Val As Double
        If AllEvntEnb Then
            TrkCtrl = CType(sender, TrackBar)
            Val = CType(TrkCtrl.Value, Double)
            Select Case TrkCtrl.Name
                Case "TrckBr_Cnfg_FnTOn_Amb"
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = Val
                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = Val
            End Select
        End If
    End Sub
    'Service Time
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        ' Each service time is split into an hours pair and a minutes pair, both in one-to-one
        ' units. Services 2 and 3 below repeat the same handlers.
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb Then
            ' Writing the box raises its ValueChanged, which sets the bar back to the same
            ' position.
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub
    'Cfgs J1939 (TS e DM)
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        ' Speed adjustment carries one decimal, so it uses the same factor of 10 as hourly
        ' consumption.
        If AllEvntEnb Then
            TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then
            ' Bar 15 becomes 1.5 in the box.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = TrckBr_Cnfg_SpdAdj_J1939.Value / 10
        End If
    End Sub
    ''' <summary>
    ''' The air warning and shutdown values are whole numbers, so box and bar match one to one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub
    ''' <summary>
    ''' Coolant warning is a one-decimal value and is scaled by 10 on the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = TrckBr_Cnfg_LColWrn_J1939.Value / 10
        End If
    End Sub
    ''' <summary>
    ''' The shutdown bar here is TrckBr_Cnfg__LColShd_J1939, with a double underscore, while its box
    ''' has a single one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = TrckBr_Cnfg__LColShd_J1939.Value / 10
        End If
    End Sub
    'Nominais
    'NomVlt
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        ' The bar gets the value scaled by 10.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
            ' The phase-to-phase box is derived from this phase-to-neutral value by multiplying by
            ' CoefPhNTPhPh.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh
            ' Generator and mains voltage limit labels are rebuilt after the nominal value
            ' changes, then RfrshDisplydVal redraws the shown values. Every call of these label
            ' routines in this file passes 255.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            ' Setting the box fires its ValueChanged, which already rebuilds the labels and
            ' refreshes the display. When the value actually changed, the calls below therefore
            ' run that work a second time.
            NumUpDwn_Cnfg_GnNomVlt1.Value = TrckBr_Cnfg_GnNomVlt1.Value / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    ''' <summary>
    ''' Converts a phase-to-phase entry back to phase-to-neutral.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As EventArgs)
        Dim VltPhN As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10
            ' Dividing by 1.732 in Decimal gives, for example, 380.0 / 1.732 ≈ 219.4.
            VltPhN = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D
            ' The result is clamped into GnNomVlt1's Minimum to Maximum range, so the assignment
            ' below always stays in range.
            If VltPhN < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then VltPhN = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            If VltPhN > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then VltPhN = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            ' This write re-enters the phase-to-neutral handler. That handler recomputes the
            ' phase-to-phase box from the clamped value through CoefPhNTPhPh, so an entry that had
            ' to be clamped is replaced by the value matching the limit.
            NumUpDwn_Cnfg_GnNomVlt1.Value = VltPhN
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' Same divide-by-10 scaling as the phase-to-neutral bar.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = TrckBr_Cnfg_GnNomVltPhPh1.Value / 10
        End If
    End Sub
    ' NumUpDwn_Cnfg_GnNomVlt2 
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        ' The second set runs the same chain as set 1: bar, derived phase-to-phase box, limit
        ' labels, display refresh.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = TrckBr_Cnfg_GnNomVlt2.Value / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As EventArgs)
        Dim VltPhN As Decimal
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10
            ' Same 1.732 division and clamp as set 1, against GnNomVlt2's range.
            VltPhN = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D
            If VltPhN < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then VltPhN = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            If VltPhN > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then VltPhN = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            NumUpDwn_Cnfg_GnNomVlt2.Value = VltPhN
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = TrckBr_Cnfg_GnNomVltPhPh2.Value / 10
        End If
    End Sub

    'NomFrq 
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        ' Frequency has one decimal, so 60.0 maps to bar 600. Only the frequency limit labels are
        ' rebuilt; there is no display refresh here.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            ' Bar 500 becomes 50.0. The box handler also rebuilds the frequency labels, so they
            ' are rebuilt twice when the value changes.
            NumUpDwn_Cnfg_GnNomFrq1.Value = TrckBr_Cnfg_GnNomFrq1.Value / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' The second set mirrors set 1's frequency handling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = TrckBr_Cnfg_GnNomFrq2.Value / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    'Transform
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        ' The transformer value has one decimal and is scaled by 10. A change rebuilds the voltage
        ' limit labels and refreshes the display, the same as a nominal voltage change.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            ' Bar 125 gives 12.5 in the box.
            NumUpDwn_Cnfg_GnVltTrns.Value = TrckBr_Cnfg_GnVltTrns.Value / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "Setups Gerais - Configurações"
    'Sound Setups
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged,
                                                                                     ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged
        ' One handler serves four sound 1 checkboxes. Each checkbox enables or disables its own
        ' bar, box and value label.
        Dim ChkCtrl As CheckBox
        Dim CtrlName As String
        If AllEvntEnb Then
            ChkCtrl = CType(sender, CheckBox)
            CtrlName = ChkCtrl.Name
            ' The sender is matched by comparing its Name with each checkbox's Name, in order.
            If CtrlName = ChckBx_LowAlrmEnb_Snd1.Name Then
                If ChckBx_LowAlrmEnb_Snd1.Checked Then
                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False
                    ' MskdTxtBx_LowAlrm_Snd1 is shared by the low alarm and low warning. It is
                    ' disabled only when the other of the two is also unchecked.
                    If Not ChckBx_LowWarnEnb_Snd1.Checked Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
                End If
            ElseIf CtrlName = ChckBx_LowWarnEnb_Snd1.Name Then
                If ChckBx_LowWarnEnb_Snd1.Checked Then
                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' Checking low warning also enables the shared low masked text box.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False
                    ' The shared low box stays enabled while low alarm is still checked.
                    If Not ChckBx_LowAlrmEnb_Snd1.Checked Then MskdTxtBx_LowAlrm_Snd1.Enabled = False
                End If
            ElseIf CtrlName = ChckBx_HighWarnEnb_Snd1.Name Then
                If ChckBx_HighWarnEnb_Snd1.Checked Then
                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    ' The high side shares MskdTxtBx_HighAlrm_Snd1 between high warning and high
                    ' alarm in the same way.
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False
                    ' The shared high box stays enabled while high alarm is still checked.
                    If Not ChckBx_HighAlrmEnb_Snd1.Checked Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
                End If
            ElseIf CtrlName = ChckBx_HighAlrmEnb_Snd1.Name Then
                If ChckBx_HighAlrmEnb_Snd1.Checked Then
                    TrckBr_HighAlrm_Snd1.Enabled = True
                    NumUpDwn_HighAlrm_Snd1.Enabled = True
                    Lbl_Val_HighAlrm_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd1.Enabled = False
                    NumUpDwn_HighAlrm_Snd1.Enabled = False
                    Lbl_Val_HighAlrm_Snd1.Enabled = False
                    ' The shared high box is disabled only when both high checkboxes are off.
                    If Not ChckBx_HighWarnEnb_Snd1.Checked Then MskdTxtBx_HighAlrm_Snd1.Enabled = False
                End If
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
