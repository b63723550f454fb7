' Keeps each configuration setting's numeric box and its track bar showing the same value, so
' either control can edit it, and enables or disables the SND 1 and SND 2 threshold controls from
' their checkboxes. Every handler does nothing unless the shared form flag AllEvntEnb is True.
' Most handlers write into another control, which raises that control's own handler. Setting
' TrackBar.Value in code does not raise Scroll, and NumericUpDown raises ValueChanged only when
' its value actually changes, so these chains end quickly. Several settings hold tenths on the
' track bar: the box value is multiplied by 10 one way and divided by 10 the other. Nominal
' voltage, frequency and transformer-ratio edits also call GensVoltLimLblSet, MainsVoltLimLblSet,
' GensFrqLimLblSet or RfrshDisplydVal once the pair is synced.
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports System.Security
Imports System.Security.Cryptography

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "=========== Heater Pre Post Time ============"
    ''' <summary>
    ''' One handler serves both heater track bars, and the sender's name picks which box gets the
    ''' value. Only the track-bar-to-box direction is handled here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_TOf_Htr.Scroll, TrckBr_Cnfg_TOn_Htr.Scroll

        ' While AllEvntEnb is False the handler is inert, so values written to the controls while
        ' it is cleared are not copied across.
        If AllEvntEnb Then
            Dim SrcTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim Val As Double = SrcTrckBr.Value
            Dim Nm As String = SrcTrckBr.Name
            ' Matches on the designer Name string literal, so the literal must be kept equal to
            ' the control's Name for the copy to happen.
            If Nm = "TrckBr_Cnfg_TOn_Htr" Then
                ' The integer slider position is converted to the box's Decimal. A value outside
                ' the box's Minimum..Maximum raises ArgumentOutOfRangeException.
                NumUpDwn_Cnfg_TOn_Htr.Value = Val
            ElseIf Nm = "TrckBr_Cnfg_TOf_Htr" Then
                NumUpDwn_Cnfg_TOf_Htr.Value = Val
            End If
        End If
    End Sub
#End Region

#Region "=========== Fan Override Timer ============"
    ''' <summary>
    ''' The override timer box drives its track bar and also the box NumUpDwn_Cnfg_ColFnOvrRn_Tmr,
    ''' so edits here keep both boxes equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged
        If AllEvntEnb Then
            ' Convert.ToInt32 rounds a fractional Decimal to the nearest integer, with halves
            ' going to even, so 2.5 becomes 2.
            TrckBr_Cnfg_OvrRnTmr_Fan.Value = Convert.ToInt32(NumUpDwn_Cnfg_OvrRnTmr_Fan.Value)
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub
    ''' <summary>
    ''' Writing the box here raises its ValueChanged. That handler writes the same integer back to
    ''' the track bar and the mirror box, which changes nothing further.
    ''' </summary>
    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
        End If
    End Sub
#End Region

#Region "=================== ON/OFF Fan Cnpy *C =================="
    ''' <summary>
    ''' Keeps the canopy fan-on threshold strictly above the fan-off threshold. Whenever an edit
    ''' would make the two meet or cross, the other box is pushed one unit away.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged, NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb Then
            Dim SrcNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim Val As Double = Convert.ToDouble(SrcNumUpDwn.Value)
            Dim Nm As String = SrcNumUpDwn.Name
            If Nm = "NumUpDwn_Cnfg_FnTOn_Cnpy" Then
                ' Math.Round on a Double rounds halves to even, so 22.5 shows as 22 on the track
                ' bar.
                TrckBr_Cnfg_FnTOn_Cnpy.Value = Round(Val)
                ' Example: On is set to 40 while Off is 45. Since 40 <= 45, Off becomes 39. Off's
                ' own ValueChanged then sets its track bar to 39, finds 39 >= 40 false, and stops.
                If Val <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Cnpy.Value) Then
                    ' If Val - 1 falls below Off's Minimum, NumericUpDown raises
                    ' ArgumentOutOfRangeException rather than clamping.
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Val - 1
                End If
            ElseIf Nm = "NumUpDwn_Cnfg_FnTOf_Cnpy" Then
                TrckBr_Cnfg_FnTOf_Cnpy.Value = Round(Val)
                ' Mirror rule for the Off box: Off at 50 with On at 48 makes On 51. On's handler
                ' then finds 51 <= 50 false and stops.
                If Val >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Cnpy.Value) Then
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Val + 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slider movement is routed through the matching box, so the on-above-off rule in the
    ''' ValueChanged handler also applies to slider edits.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll, TrckBr_Cnfg_FnTOf_Cnpy.Scroll

        If AllEvntEnb Then
            Dim SrcTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim Val As Double = SrcTrckBr.Value
            Dim Nm As String = SrcTrckBr.Name
            If Nm = "TrckBr_Cnfg_FnTOn_Cnpy" Then
                NumUpDwn_Cnfg_FnTOn_Cnpy.Value = Val
            ElseIf Nm = "TrckBr_Cnfg_FnTOf_Cnpy" Then
                NumUpDwn_Cnfg_FnTOf_Cnpy.Value = Val
            End If
        End If
    End Sub

#End Region

#Region "=================== ON/OFF Fan Amb *C ================="
    ''' <summary>
    ''' Applies the same rule to the ambient fan thresholds: on must stay at least one unit above
    ''' off, enforced by nudging the other box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged, NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged
        If AllEvntEnb Then
            Dim SrcNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim Val As Double = Convert.ToDouble(SrcNumUpDwn.Value)
            Dim Nm As String = SrcNumUpDwn.Name
            If Nm = "NumUpDwn_Cnfg_FnTOn_Amb" Then
                TrckBr_Cnfg_FnTOn_Amb.Value = Round(Val)
                ' Equal values count as a conflict: On 30 with Off 30 sets Off to 29.
                If Val <= Convert.ToDouble(NumUpDwn_Cnfg_FnTOf_Amb.Value) Then
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = Val - 1
                End If
            ElseIf Nm = "NumUpDwn_Cnfg_FnTOf_Amb" Then
                TrckBr_Cnfg_FnTOf_Amb.Value = Round(Val)
                If Val >= Convert.ToDouble(NumUpDwn_Cnfg_FnTOn_Amb.Value) Then
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = Val + 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slider edits go through the ambient boxes, so their ValueChanged handler applies the
    ''' ordering rule.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_FnTOn_Amb.Scroll, TrckBr_Cnfg_FnTOf_Amb.Scroll

        If AllEvntEnb Then
            Dim SrcTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim Val As Double = SrcTrckBr.Value
            Dim Nm As String = SrcTrckBr.Name
            If Nm = "TrckBr_Cnfg_FnTOn_Amb" Then
                NumUpDwn_Cnfg_FnTOn_Amb.Value = Val
            ElseIf Nm = "TrckBr_Cnfg_FnTOf_Amb" Then
                NumUpDwn_Cnfg_FnTOf_Amb.Value = Val
            End If
        End If
    End Sub

#End Region

#Region "=================== Théorique service 1 ==================="
    ''' <summary>
    ''' The hours and minutes of service 1 are two independent box/track-bar pairs. Nothing carries
    ''' minutes over into hours.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc1.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub
    ''' <summary>
    ''' Minutes pair for service 1, synced the same way as the hours.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc1.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc1.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub
#End Region

#Region "=================== Théorique service 2 ==================="
    ''' <summary>
    ''' Service 2 repeats the hour/minute pairing of service 1 against its own controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc2.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc2.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc2.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub
#End Region

#Region "=================== Théorique service 3 ==================="
    ''' <summary>
    ''' Service 3 repeats the same pairing.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HrTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_HrTSrvc3.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MtTSrvc3.Value = Convert.ToInt32(NumUpDwn_Cnfg_MtTSrvc3.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub
#End Region

#Region "======================= Speed Adjustment J1939 ====================="
    ''' <summary>
    ''' The track bar counts tenths: 1.5 in the box is 15 on the track bar, and position 15 comes
    ''' back as 1.5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb Then
            ' Multiplying before Convert.ToInt32 keeps one decimal place. A second decimal is
            ' rounded half-to-even, so 1.25 gives 12.5 and then 12.
            TrckBr_Cnfg_SpdAdj_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb Then
            ' CDec before dividing keeps the arithmetic in Decimal, so 15 / 10 is exactly 1.5.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
        End If
    End Sub
#End Region

#Region "=================== High Air Precaaler Temp J1939 ==================="
    ''' <summary>
    ''' Whole-unit setting: box and track bar use the same scale, with no factor of 10.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirWrn_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub
#End Region

#Region "=================== High Air Shutdown Temp J1939 ==================="
    ''' <summary>
    ''' Another whole-unit pair with the same scale on both controls.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HAirShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_HAirShd_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub
#End Region

#Region "=================== (Low Coolant Temp) or (Low Oil Pressure) Warning J1939 ==================="
    ''' <summary>
    ''' Uses the same tenths scale as the speed adjustment: 2.4 in the box is 24 on the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LColWrn_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColWrn_J1939.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
        End If
    End Sub
#End Region

#Region "=================== (Low Coolant Temp) or (Low Oil Pressure) ShutDown J1939 ==================="
    ''' <summary>
    ''' Same tenths scale. The track bar's name has a double underscore
    ''' (TrckBr_Cnfg__LColShd_J1939), while the box's name has a single one.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__LColShd_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_LColShd_J1939.Value * 10)
        End If
    End Sub
    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
        End If
    End Sub
#End Region

#Region "=================== Nominal Voltage (Phase-Neutral) 1 ==================="
    ''' <summary>
    ''' Editing phase-neutral voltage 1 updates its tenths track bar and derives the phase-phase box
    ''' by multiplying by CoefPhNTPhPh. It then calls the voltage label methods with 255 and
    ''' refreshes the displayed values.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            ' The Double product is converted to Decimal on assignment and throws if it falls
            ' outside the phase-phase box's range. The write raises the phase-phase ValueChanged,
            ' which divides back and writes this box again. The exchange ends once a write leaves
            ' a box's value unchanged.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = (Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt1.Value) * CoefPhNTPhPh)
            ' Runs only after both the phase-neutral and phase-phase boxes hold their new values.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb Then
            ' When this write changes the box, its ValueChanged also runs the same three calls, so
            ' they follow a first run made from that handler.
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "=================== Nominal Voltage (Phase-Phase) 1 ==================="
    ''' <summary>
    ''' Derives phase-neutral from phase-phase by dividing by 1.732, about the square root of three,
    ''' the three-phase line-to-phase ratio.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10)
            ' Example: 400 / 1.732 is about 230.95, which is written as is when it lies within the
            ' phase-neutral box's range.
            Dim TmpDiv As Decimal = (NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D)
            ' Clamping to the target box's Minimum and Maximum keeps the assignment from raising
            ' ArgumentOutOfRangeException when the phase-phase entry is extreme.
            If TmpDiv < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then TmpDiv = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            If TmpDiv > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then TmpDiv = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            ' This write raises the phase-neutral ValueChanged, which recomputes phase-phase with
            ' CoefPhNTPhPh and refreshes the voltage labels, so a phase-phase edit also reaches
            ' the labels.
            NumUpDwn_Cnfg_GnNomVlt1.Value = TmpDiv
        End If
    End Sub
    ''' <summary>
    ''' Slider to box in tenths. The box's handler then does the phase-neutral derivation.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
        End If
    End Sub
#End Region

#Region "=================== Nominal Frequency 1 ==================="
    ''' <summary>
    ''' Frequency also uses tenths: 50.0 in the box is 500 on the track bar. Only the two frequency
    ''' label methods are called; RfrshDisplydVal is not.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq1.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb Then
            ' When the box value changes, its ValueChanged makes the same two label calls before
            ' these run.
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
#End Region

#Region "=================== Nominal Voltage (Phase-Neutral) 2 ==================="
    ''' <summary>
    ''' Set 2 repeats set 1's phase-neutral logic against the second group of controls, with the
    ''' same 255 arguments and display refresh.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVlt2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = (Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt2.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "=================== Nominal Voltage (Phase-Phase) 2 ==================="
    ''' <summary>
    ''' Set 2's phase-phase entry divides by 1.732 and clamps the result into
    ''' NumUpDwn_Cnfg_GnNomVlt2's range before writing it back.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10)
            Dim TmpDiv As Decimal = (NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D)
            If TmpDiv < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then TmpDiv = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            If TmpDiv > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then TmpDiv = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            NumUpDwn_Cnfg_GnNomVlt2.Value = TmpDiv
        End If
    End Sub
    ''' <summary>
    ''' Slider to box in tenths for phase-phase 2. The box's handler performs the derivation.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
        End If
    End Sub
#End Region

#Region "=================== Nominal Frequency 2 ==================="
    ''' <summary>
    ''' Frequency 2 uses the same tenths scale and the same two label calls as frequency 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnNomFrq2.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub
#End Region

#Region "=================== Generator Voltage Transformer Ratio 1 & 2 ==================="
    ''' <summary>
    ''' Transformer ratio in tenths. Changing it reruns the same voltage label calls and display
    ''' refresh as a nominal voltage edit.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_GnVltTrns.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb Then
            ' When the box value changes, its ValueChanged performs the same three calls as well.
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub
#End Region

#Region "=================== High & Low Alarm & Warning *C SND 1 & 2 ====================="

    ''' <summary>
    ''' One handler serves the four SND 1 enable checkboxes. Each checkbox enables or disables its
    ''' own track bar, box and value label. The low alarm and low warning share
    ''' MskdTxtBx_LowAlrm_Snd1, and the high pair shares MskdTxtBx_HighAlrm_Snd1.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ChckBx_HighAlrmEnb_Snd1.CheckedChanged, ChckBx_LowAlrmEnb_Snd1.CheckedChanged, _
                    ChckBx_HighWarnEnb_Snd1.CheckedChanged, ChckBx_LowWarnEnb_Snd1.CheckedChanged

        If AllEvntEnb Then
            Dim SrcCbx As CheckBox = DirectCast(sender, CheckBox)
            Dim Nm As String = SrcCbx.Name
            ' Compares against the control's Name property rather than a literal, so the match
            ' follows the control if it is renamed.
            If Nm = ChckBx_LowAlrmEnb_Snd1.Name Then
                If ChckBx_LowAlrmEnb_Snd1.Checked Then
                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False
                    ' The shared low masked box is disabled only when neither low checkbox is
                    ' checked. Unchecking low alarm while low warning stays checked leaves it
                    ' enabled.
                    If ChckBx_LowWarnEnb_Snd1.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf Nm = ChckBx_LowWarnEnb_Snd1.Name Then
                If ChckBx_LowWarnEnb_Snd1.Checked Then
                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' Low warning enables the masked box it shares with low alarm, which is the
                    ' one named after the alarm.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else
                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False
                    ' Same rule from the warning side: the shared box stays enabled while low
                    ' alarm is still checked.
                    If ChckBx_LowAlrmEnb_Snd1.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf Nm = ChckBx_HighWarnEnb_Snd1.Name Then
                If ChckBx_HighWarnEnb_Snd1.Checked Then
                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    ' The high warning turns on the high alarm's masked box, which the high pair
                    ' shares.
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False
                    ' The high masked box is turned off only when both high checkboxes are
                    ' cleared.
                    If ChckBx_HighAlrmEnb_Snd1.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            ElseIf Nm = ChckBx_HighAlrmEnb_Snd1.Name Then
                If ChckBx_HighAlrmEnb_Snd1.Checked Then
                    TrckBr_HighAlrm_Snd1.Enabled = True
                    NumUpDwn_HighAlrm_Snd1.Enabled = True
                    Lbl_Val_HighAlrm_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd1.Enabled = False
                    NumUpDwn_HighAlrm_Snd1.Enabled = False
                    Lbl_Val_HighAlrm_Snd1.Enabled = False
                    ' The high alarm side checks the high warning before disabling the shared box.
                    If ChckBx_HighWarnEnb_Snd1.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' SND 2 uses the same layout and the same shared-masked-box rules as SND 1, applied to the
    ''' Snd2 controls.
    ''' </summary>
    Private Sub ChckBx_Snd2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ChckBx_HighAlrmEnb_Snd2.CheckedChanged, ChckBx_LowAlrmEnb_Snd2.CheckedChanged, _
                    ChckBx_HighWarnEnb_Snd2.CheckedChanged, ChckBx_LowWarnEnb_Snd2.CheckedChanged

        If AllEvntEnb Then
            Dim SrcCbx As CheckBox = DirectCast(sender, CheckBox)
            Dim Nm As String = SrcCbx.Name
            If Nm = ChckBx_LowAlrmEnb_Snd2.Name Then
                If ChckBx_LowAlrmEnb_Snd2.Checked Then
                    TrckBr_LowAlrm_Snd2.Enabled = True
                    NumUpDwn_LowAlrm_Snd2.Enabled = True
                    Lbl_Val_LowAlrm_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd2.Enabled = False
                    NumUpDwn_LowAlrm_Snd2.Enabled = False
                    Lbl_Val_LowAlrm_Snd2.Enabled = False
                    ' Low pair on SND 2: the shared box is disabled only when both low checkboxes
                    ' are off.
                    If ChckBx_LowWarnEnb_Snd2.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf Nm = ChckBx_LowWarnEnb_Snd2.Name Then
                If ChckBx_LowWarnEnb_Snd2.Checked Then
                    TrckBr_LowWarn_Snd2.Enabled = True
                    NumUpDwn_LowWarn_Snd2.Enabled = True
                    Lbl_Val_LowWarn_Snd2.Enabled = True
                    MskdTxtBx_LowAlrm_Snd2.Enabled = True
                Else
                    TrckBr_LowWarn_Snd2.Enabled = False
                    NumUpDwn_LowWarn_Snd2.Enabled = False
                    Lbl_Val_LowWarn_Snd2.Enabled = False
                    If ChckBx_LowAlrmEnb_Snd2.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf Nm = ChckBx_HighWarnEnb_Snd2.Name Then
                If ChckBx_HighWarnEnb_Snd2.Checked Then
                    TrckBr_HighWarn_Snd2.Enabled = True
                    NumUpDwn_HighWarn_Snd2.Enabled = True
                    Lbl_Val_HighWarn_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighWarn_Snd2.Enabled = False
                    NumUpDwn_HighWarn_Snd2.Enabled = False
                    Lbl_Val_HighWarn_Snd2.Enabled = False
                    ' High pair on SND 2: the shared box stays on while the other high checkbox is
                    ' checked.
                    If ChckBx_HighAlrmEnb_Snd2.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            ElseIf Nm = ChckBx_HighAlrmEnb_Snd2.Name Then
                If ChckBx_HighAlrmEnb_Snd2.Checked Then
                    TrckBr_HighAlrm_Snd2.Enabled = True
                    NumUpDwn_HighAlrm_Snd2.Enabled = True
                    Lbl_Val_HighAlrm_Snd2.Enabled = True
                    MskdTxtBx_HighAlrm_Snd2.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd2.Enabled = False
                    NumUpDwn_HighAlrm_Snd2.Enabled = False
                    Lbl_Val_HighAlrm_Snd2.Enabled = False
                    If ChckBx_HighWarnEnb_Snd2.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd2.Enabled = False
                    End If
                End If
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
