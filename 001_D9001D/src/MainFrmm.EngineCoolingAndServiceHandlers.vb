' Keeps pairs of configuration inputs in step on the main form: each NumericUpDown is mirrored to
' a TrackBar and back, either one to one or with the bar holding ten times the value so it can
' step in tenths. Every handler does nothing unless AllEvntEnb is True, so code that fills the
' controls with that flag off sets each control alone, without cascading. A bar's Scroll writes
' its numeric box, and the box's ValueChanged handler then writes the bar back and applies any
' extra rule, so the rules live in the ValueChanged handlers. Those rules keep on/off temperature
' pairs at least one apart, link phase-neutral and phase-phase nominal voltages, refresh voltage
' and frequency limit labels after nominal changes, and enable the sensor 1 threshold controls
' from their check boxes.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO.Ports

Imports Microsoft.Win32


Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Menu Configuration"

#Region "Configuration"

#Region "Control Configuration"

#Region "Sampling"

#Region "Hourly Consumption"

    ''' <summary>
    ''' The bar holds ten times the box value so it can step in tenths: 2.5 becomes 25. CInt rounds
    ''' any finer digit to even, so 2.45 gives 24.5 and lands on 24. The bar's Maximum has to be ten
    ''' times the box's Maximum, because TrackBar.Value throws outside its range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged

        ' Writing TrackBar.Value from code does not raise Scroll, so this write does not bounce
        ' into the Scroll handler below.
        If AllEvntEnb Then
            TrckBr_Cnfg_Hrly_Cnsmp.Value = CInt(NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10)
        End If

    End Sub

    ''' <summary>
    ''' Scroll fires only when the user moves the bar. Decimal division turns 25 back into exactly
    ''' 2.5, and the assignment raises the ValueChanged handler above, which writes the same 25 back
    ''' to the bar.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = (CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10)
        End If

    End Sub

#End Region

#End Region

#Region "Color Temperature Control"

    ''' <summary>
    ''' One handler serves both boxes of the pair and tells them apart by the literal control names
    ''' in the Case lines. If either control is renamed, the strings have to change too, or the
    ''' handler quietly does nothing.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged, NumUpDwn_Cnfg_TOf_Colr.ValueChanged

        Dim Frm As NumericUpDown
        Dim FrmNme As String

        Dim Vl As Double

        If AllEvntEnb Then

            Frm = DirectCast(sender, NumericUpDown)
            Vl = CDbl(Frm.Value)
            FrmNme = Frm.Name

            Select Case FrmNme
                Case "NumUpDwn_Cnfg_TOn_Colr"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    TrckBr_Cnfg_TOn_Colr.Value = CInt(Vl)

                    ' Keeps the on setpoint strictly above the off setpoint: with off at 80,
                    ' setting on to 80 pushes off to 79. That write re-enters this handler for the
                    ' off box, where 79 >= 80 is false, so the chain stops after one step. On
                    ' minus one has to lie inside the off box range, since an out-of-range Value
                    ' throws.
                    If Vl <= CDbl(NumUpDwn_Cnfg_TOf_Colr.Value) Then
                        NumUpDwn_Cnfg_TOf_Colr.Value = CDec(Vl - 1)
                    End If

                Case "NumUpDwn_Cnfg_TOf_Colr"
                    TrckBr_Cnfg_TOf_Colr.Value = CInt(Vl)

                    ' Same rule seen from the off side: off raised to 90 while on is 90 lifts on
                    ' to 91, and the re-entered on case finds 91 <= 90 false.
                    If Vl >= CDbl(NumUpDwn_Cnfg_TOn_Colr.Value) Then
                        NumUpDwn_Cnfg_TOn_Colr.Value = CDec(Vl + 1)
                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Only copies the bar to its box. The ordering rule is applied by the ValueChanged handler
    ''' that this copy raises, so dragging one bar past its partner still moves the partner.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll, TrckBr_Cnfg_TOf_Colr.Scroll

        Dim Frm As System.Windows.Forms.TrackBar
        Dim FrmNme As String

        Dim Vl As Double


        If AllEvntEnb Then

            Frm = DirectCast(sender, System.Windows.Forms.TrackBar)
            ' TrackBar.Value is an Integer and widens to Double with no conversion call.
            Vl = Frm.Value
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "TrckBr_Cnfg_TOn_Colr"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    NumUpDwn_Cnfg_TOn_Colr.Value = CDec(Vl)

                Case "TrckBr_Cnfg_TOf_Colr"
                    NumUpDwn_Cnfg_TOf_Colr.Value = CDec(Vl)

            End Select

        End If

    End Sub

#End Region

#Region "Heater"

    'Temperature On/Off
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged, NumUpDwn_Cnfg_TOf_Htr.ValueChanged

        Dim Frm As NumericUpDown
        Dim FrmNme As String

        Dim Vl As Double


        ' The heater pair uses the opposite order from the other on/off pairs in this file: here
        ' on must stay strictly below off.
        If AllEvntEnb Then

            Frm = DirectCast(sender, NumericUpDown)
            Vl = CDbl(Frm.Value)
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "NumUpDwn_Cnfg_TOn_Htr"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    TrckBr_Cnfg_TOn_Htr.Value = CInt(Vl)

                    ' On 20 with off at 20 lifts off to 21. The re-entered off case checks 21 <=
                    ' 20, which is false, and stops. On plus one must fit inside the off box
                    ' range.
                    If Vl >= CDbl(NumUpDwn_Cnfg_TOf_Htr.Value) Then
                        NumUpDwn_Cnfg_TOf_Htr.Value = CDec(Vl + 1)
                    End If

                Case "NumUpDwn_Cnfg_TOf_Htr"
                    TrckBr_Cnfg_TOf_Htr.Value = CInt(Vl)

                    ' From the off side: dropping off to 15 while on is 15 moves on down to 14.
                    If Vl <= CDbl(NumUpDwn_Cnfg_TOn_Htr.Value) Then
                        NumUpDwn_Cnfg_TOn_Htr.Value = CDec(Vl - 1)
                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' As with the cooling pair, this only copies the bar value; ordering is enforced by the
    ''' ValueChanged handler that the copy raises.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll, TrckBr_Cnfg_TOf_Htr.Scroll

        Dim Frm As System.Windows.Forms.TrackBar
        Dim FrmNme As String

        Dim Vl As Double


        If AllEvntEnb Then

            Frm = DirectCast(sender, System.Windows.Forms.TrackBar)
            Vl = Frm.Value
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "TrckBr_Cnfg_TOn_Htr"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    NumUpDwn_Cnfg_TOn_Htr.Value = CDec(Vl)

                Case "TrckBr_Cnfg_TOf_Htr"
                    NumUpDwn_Cnfg_TOf_Htr.Value = CDec(Vl)

            End Select

        End If

    End Sub

#End Region

#Region "Space Fan Overrun"

    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged

        ' The overrun time is one to one between box and bar, so their ranges must match exactly.
        If AllEvntEnb Then
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = CInt(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            ' The same value is also written into NumUpDwn_Cnfg_ColFnOvrRn_Tmr so both boxes show
            ' one setting. That write raises that box's own ValueChanged event whenever the value
            ' differs.
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll

        If AllEvntEnb Then
            ' Setting the box raises the ValueChanged handler above, which repeats both copies.
            ' The second box is also written directly on the next line, so it holds the new value
            ' either way.
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If

    End Sub

#End Region

#Region "Space Fan"

    'Temperature On/Off
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged

        Dim Frm As NumericUpDown
        Dim FrmNme As String

        Dim Vl As Double

        If AllEvntEnb Then

            Frm = DirectCast(sender, NumericUpDown)
            Vl = CDbl(Frm.Value)
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "NumUpDwn_Cnfg_FnTOn_Cnpy"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    TrckBr_Cnfg_FnTOn_Cnpy.Value = CInt(Vl)
                    ' Same on-above-off rule as the cooling pair: on set to 35 with off at 35
                    ' pushes off to 34, and the re-entered off case ends the chain.
                    If Vl <= CDbl(NumUpDwn_Cnfg_FnTOf_Cnpy.Value) Then
                        NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(Vl - 1)
                    End If

                Case "NumUpDwn_Cnfg_FnTOf_Cnpy"
                    TrckBr_Cnfg_FnTOf_Cnpy.Value = CInt(Vl)
                    ' From the off side: off raised to 30 while on is 30 lifts on to 31.
                    If Vl >= CDbl(NumUpDwn_Cnfg_FnTOn_Cnpy.Value) Then
                        NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(Vl + 1)
                    End If

            End Select

        End If

    End Sub

    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll

        Dim Frm As System.Windows.Forms.TrackBar
        Dim FrmNme As String

        Dim Vl As Double

        ' Only copies the bar value; the canopy ordering rule runs in the ValueChanged handler
        ' that this raises.
        If AllEvntEnb Then

            Frm = DirectCast(sender, System.Windows.Forms.TrackBar)
            Vl = Frm.Value
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "TrckBr_Cnfg_FnTOn_Cnpy"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = CDec(Vl)

                Case "TrckBr_Cnfg_FnTOf_Cnpy"
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = CDec(Vl)

            End Select

        End If

    End Sub

    'Temperature On/Off
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged

        Dim Frm As NumericUpDown
        Dim FrmNme As String

        Dim Vl As Double

        If AllEvntEnb Then

            Frm = DirectCast(sender, NumericUpDown)
            Vl = CDbl(Frm.Value)
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "NumUpDwn_Cnfg_FnTOn_Amb"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    TrckBr_Cnfg_FnTOn_Amb.Value = CInt(Vl)
                    ' The ambient pair follows the same rule as the canopy pair: on 40 with off 40
                    ' moves off to 39.
                    If Vl <= CDbl(NumUpDwn_Cnfg_FnTOf_Amb.Value) Then
                        NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(Vl - 1)
                    End If

                Case "NumUpDwn_Cnfg_FnTOf_Amb"
                    TrckBr_Cnfg_FnTOf_Amb.Value = CInt(Vl)
                    ' Off raised to 25 while on is 25 lifts on to 26, and 26 <= 25 then stops the
                    ' re-entered on case.
                    If Vl >= CDbl(NumUpDwn_Cnfg_FnTOn_Amb.Value) Then
                        NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(Vl + 1)
                    End If

            End Select

        End If

    End Sub


    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll

        Dim Frm As System.Windows.Forms.TrackBar
        Dim FrmNme As String

        Dim Vl As Double

        ' Copies the bar to its box; ordering is left to the ambient ValueChanged handler.
        If AllEvntEnb Then

            Frm = DirectCast(sender, System.Windows.Forms.TrackBar)
            Vl = Frm.Value
            FrmNme = Frm.Name

            Select Case FrmNme

                Case "TrckBr_Cnfg_FnTOn_Amb"
                    'Normal setpoint On/Off Temperature Temperature Hysteresis
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = CDec(Vl)

                Case "TrckBr_Cnfg_FnTOf_Amb"
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = CDec(Vl)

            End Select

        End If

    End Sub

#End Region

#End Region

#Region "Maintenance"

    ''' <summary>
    ''' The service interval pairs here and in the two regions below are one to one, so box and bar
    ''' ranges must match exactly, and any fractional box value is rounded by CInt before it reaches
    ''' the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc1.Value = CInt(NumUpDwn_Cnfg_HrTSrvc1.Value)
        End If
    End Sub

    ''' <summary>
    ''' No scaling on the way back. The box's handler then writes the same value to the bar, which
    ''' raises no Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same one-to-one mirror for the second field of the first service interval.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc1.Value = CInt(NumUpDwn_Cnfg_MtTSrvc1.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub

#End Region

#End Region

#Region "Generator Configuration"

#Region "Engine Maintenance"

    ''' <summary>
    ''' The second service interval repeats the pattern of the first, with its own controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc2.Value = CInt(NumUpDwn_Cnfg_HrTSrvc2.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc2.Value = CInt(NumUpDwn_Cnfg_MtTSrvc2.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

#End Region

#Region "Genset Maintenance"

    ''' <summary>
    ''' The third service interval repeats the pattern again.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = CInt(NumUpDwn_Cnfg_HrTSrvc3.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = CInt(NumUpDwn_Cnfg_MtTSrvc3.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub

#End Region

#End Region

#Region "J11939 Configuration"

#Region "Speed Adjust"

    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged

        ' Speed adjust is held in tenths: a box value of 1.5 puts 15 on the bar.
        If AllEvntEnb Then
            TrckBr_Cnfg_SpdAdj_J1939.Value = CInt((NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10))
        End If

    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll

        If AllEvntEnb Then
            ' Bar 15 comes back as 1.5 through Decimal division, with no rounding loss.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = (CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10)
        End If

    End Sub

#End Region

#Region "High Intake Air Temperature"

    ''' <summary>
    ''' The warning and shutdown thresholds below are mirrored one to one and are not checked
    ''' against each other here.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = CInt(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = CInt(NumUpDwn_Cnfg_HAirShd_J1939.Value)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If

    End Sub

#End Region

#Region "Low Coolant Temperature"

    ''' <summary>
    ''' Low coolant warning and shutdown both use the tenths scaling; a box value of 3.5 puts 35 on
    ''' the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = CInt((NumUpDwn_Cnfg_LColWrn_J1939.Value * 10))
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = (CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            ' The shutdown bar is the control named TrckBr_Cnfg__LColShd_J1939, with a double
            ' underscore, unlike its box.
            TrckBr_Cnfg__LColShd_J1939.Value = CInt((NumUpDwn_Cnfg_LColShd_J1939.Value * 10))
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = (CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10)
        End If
    End Sub

#End Region

#End Region

#Region "Generator Configuration"

#Region "Generator Nominal Value"

    ''' <summary>
    ''' A change to phase-neutral nominal voltage rescales the bar, derives phase-phase as this
    ''' value times CoefPhNTPhPh, then refreshes the generator and mains voltage limit labels and
    ''' the displayed values. The product is computed in Double and converted with CDec, so it must
    ''' fall inside the phase-phase box range or the Value setter throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = CInt((NumUpDwn_Cnfg_GnNomVlt1.Value * 10))
            ' Writing phase-phase raises its ValueChanged handler, which divides by 1.732D and
            ' writes back here. A write that leaves a box unchanged raises no event, which ends
            ' the exchange.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec((CDbl(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh))
            ' Called with 255 in every call in this file, after both nominal boxes hold their new
            ' values.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll

        If AllEvntEnb Then
            ' The label and display calls below run even when this assignment leaves the value
            ' unchanged and raises no ValueChanged. When the value does change, the handler above
            ' has already run them once.
            NumUpDwn_Cnfg_GnNomVlt1.Value = (CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged

        Dim TmpPhNtrlVlt As Decimal

        If AllEvntEnb Then

            ' The bar mirrors phase-phase in tenths, as for phase-neutral.
            TrckBr_Cnfg_GnNomVltPhPh1.Value = CInt((NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10))

            ' Phase-phase edits flow back into phase-neutral: 400 divided by 1.732D is about
            ' 230.95.
            TmpPhNtrlVlt = (NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D)

            ' The quotient is clamped to the phase-neutral box's Minimum and Maximum because
            ' assigning an out-of-range Value throws. If that box already sat at the limit, no
            ' ValueChanged follows and phase-phase keeps the typed value; otherwise the
            ' phase-neutral handler rewrites phase-phase from the limit.
            If (TmpPhNtrlVlt < NumUpDwn_Cnfg_GnNomVlt1.Minimum) Then
                TmpPhNtrlVlt = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If (TmpPhNtrlVlt > NumUpDwn_Cnfg_GnNomVlt1.Maximum) Then
                TmpPhNtrlVlt = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If

            ' This raises the phase-neutral handler only when the value differs. That handler then
            ' recomputes phase-phase and refreshes the labels and displayed values, which this
            ' handler does not do itself.
            NumUpDwn_Cnfg_GnNomVlt1.Value = TmpPhNtrlVlt

        End If

    End Sub

    ''' <summary>
    ''' Scroll goes through the phase-phase ValueChanged handler, so the phase-neutral box follows
    ''' the bar too.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = (CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged

        ' Frequency nominal is held in tenths on the bar, so 50 is stored as 500. It refreshes the
        ' generator and mains frequency limit labels but not the displayed values, unlike the
        ' voltage handlers.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = CInt((NumUpDwn_Cnfg_GnNomFrq1.Value * 10))
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            ' The label calls run even if the box value did not change; otherwise they run twice,
            ' once through ValueChanged and once here.
            NumUpDwn_Cnfg_GnNomFrq1.Value = (CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged

        ' The second nominal set matches the first: same tenths scaling, same CoefPhNTPhPh link to
        ' NumUpDwn_Cnfg_GnNomVltPhPh2, and the same label and display refresh.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = CInt((NumUpDwn_Cnfg_GnNomVlt2.Value * 10))
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec((CDbl(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh))
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll

        If AllEvntEnb Then
            ' As for set 1, the refresh calls below also run when this assignment raises no
            ' ValueChanged.
            NumUpDwn_Cnfg_GnNomVlt2.Value = (CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged

        Dim TmpPhNtrlVlt As Decimal

        If AllEvntEnb Then

            TrckBr_Cnfg_GnNomVltPhPh2.Value = CInt((NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10))

            ' Same reverse path as set 1: divide by 1.732D, then clamp to
            ' NumUpDwn_Cnfg_GnNomVlt2's range before writing. The clamp keeps the Value setter
            ' from throwing.
            TmpPhNtrlVlt = (NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D)

            If (TmpPhNtrlVlt < NumUpDwn_Cnfg_GnNomVlt2.Minimum) Then
                TmpPhNtrlVlt = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If (TmpPhNtrlVlt > NumUpDwn_Cnfg_GnNomVlt2.Maximum) Then
                TmpPhNtrlVlt = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If

            ' Raises the phase-neutral handler for set 2 only when the value differs, and that
            ' handler rewrites phase-phase.
            NumUpDwn_Cnfg_GnNomVlt2.Value = TmpPhNtrlVlt

        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = (CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged

        ' The second nominal frequency uses the same tenths scaling and frequency label refresh as
        ' the first.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = CInt((NumUpDwn_Cnfg_GnNomFrq2.Value * 10))
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = (CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged

        ' GnVltTrns has no phase-phase partner, but it triggers the same voltage limit label and
        ' displayed value refresh as the nominal voltages, after the bar is updated.
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = CInt((NumUpDwn_Cnfg_GnVltTrns.Value * 10))
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            ' Tenths scaling back from the bar, followed by the same refresh calls, which also run
            ' when the box value is unchanged.
            NumUpDwn_Cnfg_GnVltTrns.Value = (CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub


#End Region

#End Region

    ''' <summary>
    ''' Enables or disables the sensor 1 threshold controls from four check boxes. Each threshold's
    ''' bar, box and value label follow their own check box. The low pair shares
    ''' MskdTxtBx_LowAlrm_Snd1 and the high pair shares MskdTxtBx_HighAlrm_Snd1, so a shared text
    ''' box stays enabled while either check box of its pair is checked.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged

        Dim Frm As CheckBox
        Dim FrmNme As String

        ' With AllEvntEnb off, toggling a check box leaves every dependent control's Enabled state
        ' as it was.
        If AllEvntEnb Then

            Frm = DirectCast(sender, CheckBox)
            FrmNme = Frm.Name

            ' The cases compare against each control's current Name property, so this dispatch
            ' keeps working if a check box is renamed, unlike the string literals in the
            ' temperature handlers.
            Select Case FrmNme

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
                        ' With the low alarm cleared but the low warning still checked, the shared
                        ' low text box stays enabled; it turns off only when both low check boxes
                        ' are clear.
                        If Not ChckBx_LowWarnEnb_Snd1.Checked Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd1.Name
                    If ChckBx_LowWarnEnb_Snd1.Checked Then
                        TrckBr_LowWarn_Snd1.Enabled = True
                        NumUpDwn_LowWarn_Snd1.Enabled = True
                        Lbl_Val_LowWarn_Snd1.Enabled = True
                        ' Checking the warning also enables the text box named for the alarm,
                        ' because the two low thresholds share it.
                        MskdTxtBx_LowAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd1.Enabled = False
                        NumUpDwn_LowWarn_Snd1.Enabled = False
                        Lbl_Val_LowWarn_Snd1.Enabled = False
                        ' With the warning cleared but the low alarm still checked, the shared
                        ' text box stays enabled.
                        If Not ChckBx_LowAlrmEnb_Snd1.Checked Then
                            MskdTxtBx_LowAlrm_Snd1.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd1.Name
                    If ChckBx_HighWarnEnb_Snd1.Checked Then
                        TrckBr_HighWarn_Snd1.Enabled = True
                        NumUpDwn_HighWarn_Snd1.Enabled = True
                        Lbl_Val_HighWarn_Snd1.Enabled = True
                        ' The high warning likewise enables the shared high text box named for the
                        ' alarm.
                        MskdTxtBx_HighAlrm_Snd1.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd1.Enabled = False
                        NumUpDwn_HighWarn_Snd1.Enabled = False
                        Lbl_Val_HighWarn_Snd1.Enabled = False
                        ' The shared high text box is disabled only if the high alarm is also
                        ' unchecked.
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
                        ' Clearing the high alarm while the high warning is checked leaves the
                        ' shared high text box enabled.
                        If Not ChckBx_HighWarnEnb_Snd1.Checked Then
                            MskdTxtBx_HighAlrm_Snd1.Enabled = False
                        End If
                    End If

            End Select

        End If

    End Sub

#End Region

End Class
End Namespace
