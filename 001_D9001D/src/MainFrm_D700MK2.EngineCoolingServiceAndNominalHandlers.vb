' Keeps each configuration NumericUpDown and its matching TrackBar showing the same setting, and
' updates dependent controls when one changes. Every handler first checks the form-level
' AllEvntEnb flag and does nothing while it is False, so other code can set these controls without
' any cross-updates. A slider move writes the numeric box, and that box's ValueChanged handler
' writes the slider back and applies any extra rule, so most of the logic sits in the ValueChanged
' handlers. Some pairs store tenths on the slider, the TOn/TOf pairs keep their two thresholds at
' least one apart, nominal voltage and frequency changes refresh limit labels, and the Snd1
' checkboxes enable or disable their limit editors.
Imports System

Imports System.IO.Ports
Imports System.Timers
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports System.Threading.Thread
Imports System.Net.Mail
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the LLim and HLim Pmp sliders; the sender's Name, compared with a literal string,
    ''' picks which numeric box to update.
    ''' </summary>
    Private Sub TrckBr_Cnfg_PmpLim_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LLim_Pmp.Scroll, _
                                                                                    TrckBr_Cnfg_HLim_Pmp.Scroll

        ' While AllEvntEnb is False the handler returns without touching any control; every
        ' handler in this class uses the same gate.
        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            ' TrackBar.Value is an Integer, so widening it to Double and then converting it to the
            ' box's Decimal loses nothing for these whole-number pairs.
            Dim value As Double = TrckBr.Value
            Dim name As String = TrckBr.Name

            If (name = "TrckBr_Cnfg_LLim_Pmp") Then

                ' Assigning Value from code raises the box's ValueChanged event too, so any
                ' handler on that box runs before this method returns.
                NumUpDwn_Cnfg_LLim_Pmp.Value = value

            ElseIf (name = "TrckBr_Cnfg_HLim_Pmp") Then

                NumUpDwn_Cnfg_HLim_Pmp.Value = value

            End If

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Vlm_Tnk.ValueChanged

        If AllEvntEnb = True Then

            ' Setting TrackBar.Value from code does not raise Scroll, which fires only on user
            ' interaction, so this write does not bounce back into TrckBr_Cnfg_Vlm_Tnk_Scroll.
            TrckBr_Cnfg_Vlm_Tnk.Value = NumUpDwn_Cnfg_Vlm_Tnk.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Vlm_Tnk_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Vlm_Tnk.Scroll

        If AllEvntEnb = True Then

            ' This write triggers NumUpDwn_Cnfg_Vlm_Tnk_ValueChanged, which sets the slider to the
            ' position it already has, and the round trip ends there.
            NumUpDwn_Cnfg_Vlm_Tnk.Value = TrckBr_Cnfg_Vlm_Tnk.Value

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Hrly_Cnsmp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Hrly_Cnsmp.ValueChanged

        If AllEvntEnb = True Then

            ' The slider holds tenths as whole steps, so 12.5 in the box becomes position 125. The
            ' slider's Minimum and Maximum must be ten times the box's limits, because
            ' TrackBar.Value throws ArgumentOutOfRangeException for anything outside its range.
            TrckBr_Cnfg_Hrly_Cnsmp.Value = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10

        End If

    End Sub

    Private Sub TrckBr_Cnfg_Hrly_Cnsmp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Hrly_Cnsmp.Scroll

        If AllEvntEnb = True Then

            ' CDec makes the division Decimal, so position 125 yields exactly 12.5 for the Decimal
            ' Value property.
            NumUpDwn_Cnfg_Hrly_Cnsmp.Value = CDec(TrckBr_Cnfg_Hrly_Cnsmp.Value) / 10

        End If

    End Sub

    ''' <summary>
    ''' For the Colr pair, keeps TOn strictly above TOf. Lowering TOn to or below TOf drags TOf down
    ''' to TOn - 1, and raising TOf to or above TOn pushes TOn up to TOf + 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Colr.ValueChanged,
                                                                                               NumUpDwn_Cnfg_TOf_Colr.ValueChanged

        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim value As Double = NumUpDwn.Value
            Dim name As String = NumUpDwn.Name

            If (name = "NumUpDwn_Cnfg_TOn_Colr") Then

                TrckBr_Cnfg_TOn_Colr.Value = value

                ' Example: with TOf at 85, setting TOn to 80 finds 80 <= 85, so TOf becomes 79.
                ' That assignment re-enters this handler for TOf, where 79 >= 80 is false, so the
                ' chain stops after one correction and both sliders follow their boxes.
                If value <= NumUpDwn_Cnfg_TOf_Colr.Value Then
                    NumUpDwn_Cnfg_TOf_Colr.Value = value - 1
                End If


            ElseIf (name = "NumUpDwn_Cnfg_TOf_Colr") Then

                TrckBr_Cnfg_TOf_Colr.Value = value

                If value >= NumUpDwn_Cnfg_TOn_Colr.Value Then
                    NumUpDwn_Cnfg_TOn_Colr.Value = value + 1
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Slider moves only update the numeric box. The TOn/TOf ordering rule is applied by the
    ''' ValueChanged handler this assignment triggers, and that handler may also move the other
    ''' threshold and its slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColrOnOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Colr.Scroll,
                                                                                      TrckBr_Cnfg_TOf_Colr.Scroll

        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim value As Double = TrckBr.Value
            Dim name As String = TrckBr.Name

            If (name = "TrckBr_Cnfg_TOn_Colr") Then

                NumUpDwn_Cnfg_TOn_Colr.Value = value

            ElseIf (name = "TrckBr_Cnfg_TOf_Colr") Then

                NumUpDwn_Cnfg_TOf_Colr.Value = value

            End If

        End If

    End Sub

    ''' <summary>
    ''' For the Htr pair the ordering is reversed: TOn must stay strictly below TOf. Raising TOn to
    ''' or above TOf pushes TOf to TOn + 1, and lowering TOf to or below TOn pulls TOn to TOf - 1.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtrOnOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TOn_Htr.ValueChanged,
                                                                                              NumUpDwn_Cnfg_TOf_Htr.ValueChanged

        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim value As Double = NumUpDwn.Value
            Dim name As String = NumUpDwn.Name

            If (name = "NumUpDwn_Cnfg_TOn_Htr") Then

                TrckBr_Cnfg_TOn_Htr.Value = value

                ' Example: with TOf at 60, setting TOn to 65 finds 65 >= 60, so TOf becomes 66.
                ' Re-entering for TOf then checks 66 <= 65, which is false, so nothing more
                ' changes.
                If value >= NumUpDwn_Cnfg_TOf_Htr.Value Then
                    NumUpDwn_Cnfg_TOf_Htr.Value = value + 1
                End If


            ElseIf (name = "NumUpDwn_Cnfg_TOf_Htr") Then

                TrckBr_Cnfg_TOf_Htr.Value = value

                If value <= NumUpDwn_Cnfg_TOn_Htr.Value Then
                    NumUpDwn_Cnfg_TOn_Htr.Value = value - 1
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Like the Colr slider handler, this only forwards the position. The Htr ordering correction
    ''' happens in NumUpDwn_Cnfg_HtrOnOff_ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtrOnOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TOn_Htr.Scroll,
                                                                                      TrckBr_Cnfg_TOf_Htr.Scroll

        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim value As Double = TrckBr.Value
            Dim name As String = TrckBr.Name

            If (name = "TrckBr_Cnfg_TOn_Htr") Then

                NumUpDwn_Cnfg_TOn_Htr.Value = value

            ElseIf (name = "TrckBr_Cnfg_TOf_Htr") Then

                NumUpDwn_Cnfg_TOf_Htr.Value = value

            End If

        End If

    End Sub

    ''' <summary>
    ''' Besides syncing its slider, copies the value into NumUpDwn_Cnfg_ColFnOvrRn_Tmr, so that
    ''' second box follows every change to this setting that passes the gate.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_OvrRnTmr_Fan.ValueChanged

        If AllEvntEnb = True Then

            TrckBr_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value

        End If

    End Sub

    Private Sub TrckBr_Cnfg_OvrRnTmr_Fan_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_OvrRnTmr_Fan.Scroll

        If AllEvntEnb = True Then

            ' This write re-enters NumUpDwn_Cnfg_OvrRnTmr_Fan_ValueChanged, which already copies
            ' the value to NumUpDwn_Cnfg_ColFnOvrRn_Tmr. The next line then assigns the value that
            ' box already holds, which raises no further ValueChanged.
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_OvrRnTmr_Fan.Value

        End If

    End Sub

    ''' <summary>
    ''' The Cnpy fan thresholds follow the same rule as the Colr pair: TOn is kept strictly above
    ''' TOf, and whichever side moves drags the other one step past it.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Cnpy_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Cnpy.ValueChanged,
                                                                                                  NumUpDwn_Cnfg_FnTOf_Cnpy.ValueChanged
        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim value As Double = NumUpDwn.Value
            Dim name As String = NumUpDwn.Name

            If (name = "NumUpDwn_Cnfg_FnTOn_Cnpy") Then

                TrckBr_Cnfg_FnTOn_Cnpy.Value = value

                ' Example: with TOf at 30, setting TOn to 28 gives 28 <= 30, so TOf drops to 27.
                ' The re-entered TOf branch then sees 27 >= 28 as false and stops.
                If value <= NumUpDwn_Cnfg_FnTOf_Cnpy.Value Then
                    NumUpDwn_Cnfg_FnTOf_Cnpy.Value = value - 1
                End If


            ElseIf (name = "NumUpDwn_Cnfg_FnTOf_Cnpy") Then

                TrckBr_Cnfg_FnTOf_Cnpy.Value = value

                If value >= NumUpDwn_Cnfg_FnTOn_Cnpy.Value Then
                    NumUpDwn_Cnfg_FnTOn_Cnpy.Value = value + 1
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Forwards the slider position only; the Cnpy ordering is enforced once the numeric box's
    ''' ValueChanged handler runs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Cnpy_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Cnpy.Scroll,
                                                                                          TrckBr_Cnfg_FnTOf_Cnpy.Scroll
        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim value As Double = TrckBr.Value
            Dim name As String = TrckBr.Name

            If (name = "TrckBr_Cnfg_FnTOn_Cnpy") Then

                NumUpDwn_Cnfg_FnTOn_Cnpy.Value = value

            ElseIf (name = "TrckBr_Cnfg_FnTOf_Cnpy") Then

                NumUpDwn_Cnfg_FnTOf_Cnpy.Value = value

            End If

        End If
    End Sub

    ''' <summary>
    ''' The Amb fan thresholds use the same direction as Cnpy and Colr, with TOn strictly above TOf.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FnTOn_Amb.ValueChanged,
                                                                                                 NumUpDwn_Cnfg_FnTOf_Amb.ValueChanged

        If AllEvntEnb = True Then

            Dim NumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim value As Double = NumUpDwn.Value
            Dim name As String = NumUpDwn.Name

            If (name = "NumUpDwn_Cnfg_FnTOn_Amb") Then

                TrckBr_Cnfg_FnTOn_Amb.Value = value

                If value <= NumUpDwn_Cnfg_FnTOf_Amb.Value Then
                    NumUpDwn_Cnfg_FnTOf_Amb.Value = value - 1
                End If


            ElseIf (name = "NumUpDwn_Cnfg_FnTOf_Amb") Then

                TrckBr_Cnfg_FnTOf_Amb.Value = value

                ' Example: with TOn at 40, setting TOf to 42 gives 42 >= 40, so TOn rises to 43.
                ' Re-entering for TOn then checks 43 <= 42, which is false, so the chain ends.
                If value >= NumUpDwn_Cnfg_FnTOn_Amb.Value Then
                    NumUpDwn_Cnfg_FnTOn_Amb.Value = value + 1
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Forwards the slider position only; NumUpDwn_Cnfg_FnOnOff_Amb_ValueChanged applies the
    ''' ordering.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FnOnOff_Amb_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FnTOn_Amb.Scroll,
                                                                                          TrckBr_Cnfg_FnTOf_Amb.Scroll
        If AllEvntEnb = True Then

            Dim TrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim value As Double = TrckBr.Value
            Dim name As String = TrckBr.Name

            If (name = "TrckBr_Cnfg_FnTOn_Amb") Then

                NumUpDwn_Cnfg_FnTOn_Amb.Value = value

            ElseIf (name = "TrckBr_Cnfg_FnTOf_Amb") Then

                NumUpDwn_Cnfg_FnTOf_Amb.Value = value

            End If

        End If
    End Sub

    ''' <summary>
    ''' The HrTSrvc and MtTSrvc pairs for sets 1 to 3 map one to one with no scaling. Each handler
    ''' writes only its own partner control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HrTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc1.Value = NumUpDwn_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    ''' <summary>
    ''' Box and slider share the same integer scale, so the slider position is copied unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HrTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc1.Value = TrckBr_Cnfg_HrTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc1.Value = NumUpDwn_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc1.Value = TrckBr_Cnfg_MtTSrvc1.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc2.Value = NumUpDwn_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc2.Value = TrckBr_Cnfg_HrTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc2.Value = NumUpDwn_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc2.Value = TrckBr_Cnfg_MtTSrvc2.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HrTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HrTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HrTSrvc3.Value = NumUpDwn_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HrTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HrTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HrTSrvc3.Value = TrckBr_Cnfg_HrTSrvc3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MtTSrvc3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MtTSrvc3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_MtTSrvc3.Value = NumUpDwn_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MtTSrvc3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MtTSrvc3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_MtTSrvc3.Value = TrckBr_Cnfg_MtTSrvc3.Value
        End If
    End Sub

    ''' <summary>
    ''' The speed adjust pair stores tenths on the slider: 1.5 in the box is position 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SpdAdj_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpdAdj_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SpdAdj_J1939.Value = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpdAdj_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpdAdj_J1939.Scroll
        If AllEvntEnb = True Then
            ' Decimal division turns position 15 back into exactly 1.5.
            NumUpDwn_Cnfg_SpdAdj_J1939.Value = CDec(TrckBr_Cnfg_SpdAdj_J1939.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' The HAir warning and shutdown pairs are unscaled, unlike the speed and LCol pairs around
    ''' them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HAirWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HAirWrn_J1939.Value = NumUpDwn_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirWrn_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HAirWrn_J1939.Value = TrckBr_Cnfg_HAirWrn_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HAirShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HAirShd_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HAirShd_J1939.Value = NumUpDwn_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HAirShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HAirShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HAirShd_J1939.Value = TrckBr_Cnfg_HAirShd_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The LCol warning pair stores tenths on the slider, so 2.5 in the box is position 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__LColWrn_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColWrn_J1939.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LColWrn_J1939.Value = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColWrn_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LColWrn_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColWrn_J1939.Value = CDec(TrckBr_Cnfg_LColWrn_J1939.Value) / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__LColShd_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LColShd_J1939.ValueChanged
        If AllEvntEnb = True Then
            ' The shutdown slider's name is TrckBr_Cnfg__LColShd_J1939, with a double underscore,
            ' while the warning slider's name has a single one. Keep the exact names when editing
            ' either pair.
            TrckBr_Cnfg__LColShd_J1939.Value = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg__LColShd_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__LColShd_J1939.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LColShd_J1939.Value = CDec(TrckBr_Cnfg__LColShd_J1939.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Besides syncing the slider in tenths, derives the Ph-Ph box as this value times
    ''' CoefPhNTPhPh. It then calls GensVoltLimLblSet(255) and MainsVoltLimLblSet(255), followed by
    ''' RfrshDisplydVal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVlt1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * 10

            ' This assignment raises NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged, which divides by
            ' 1.732 and writes back into this box. ValueChanged fires only when Value actually
            ' changes, so the exchange ends once a write leaves a box unchanged.
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVlt1.Value * CoefPhNTPhPh

            ' These calls run only after both voltage boxes have been given their new values.
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt1.Scroll
        If AllEvntEnb = True Then
            ' The numeric write re-enters NumUpDwn_Cnfg_GnNomVlt1_ValueChanged, which updates the
            ' Ph-Ph box and makes the same three calls. A slider move therefore runs the label and
            ' refresh calls twice.
            NumUpDwn_Cnfg_GnNomVlt1.Value = CDec(TrckBr_Cnfg_GnNomVlt1.Value) / 10

            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh1.Value = NumUpDwn_Cnfg_GnNomVltPhPh1.Value * 10

            ' Derives the other voltage box by dividing by the fixed 1.732D; for example, 400
            ' gives about 230.95. The division stays in Decimal.
            Dim val As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh1.Value / 1.732D

            ' The result is clamped to the box's Minimum and Maximum, because assigning a
            ' NumericUpDown Value outside that range throws ArgumentOutOfRangeException. For
            ' example, with a Maximum of 300, an entry of 600 gives about 346.4 and is stored as
            ' 300.
            If val < NumUpDwn_Cnfg_GnNomVlt1.Minimum Then
                val = NumUpDwn_Cnfg_GnNomVlt1.Minimum
            End If
            If val > NumUpDwn_Cnfg_GnNomVlt1.Maximum Then
                val = NumUpDwn_Cnfg_GnNomVlt1.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt1.Value = val

        End If
    End Sub

    ''' <summary>
    ''' This write reaches NumUpDwn_Cnfg_GnNomVltPhPh1_ValueChanged, which also updates the other
    ''' voltage box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh1.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh1.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Frequency changes refresh only the frequency-limit labels; RfrshDisplydVal is not called
    ''' here, unlike in the voltage handlers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq1.Value = NumUpDwn_Cnfg_GnNomFrq1.Value * 10

            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq1.Scroll
        If AllEvntEnb = True Then
            ' Position 500 becomes 50.0. The numeric write re-enters the ValueChanged handler, so
            ' both label calls also run there.
            NumUpDwn_Cnfg_GnNomFrq1.Value = CDec(TrckBr_Cnfg_GnNomFrq1.Value) / 10

            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the set-1 voltage handler, applied to the set-2 controls and the same
    ''' CoefPhNTPhPh factor.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVlt2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * 10

            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVlt2.Value * CoefPhNTPhPh

            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVlt2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVlt2.Value = CDec(TrckBr_Cnfg_GnNomVlt2.Value) / 10

            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomVltPhPh2.Value = NumUpDwn_Cnfg_GnNomVltPhPh2.Value * 10

            ' Same fixed 1.732D divisor and clamping as the set-1 handler, checked against
            ' NumUpDwn_Cnfg_GnNomVlt2's own limits.
            Dim val As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh2.Value / 1.732D

            If val < NumUpDwn_Cnfg_GnNomVlt2.Minimum Then
                val = NumUpDwn_Cnfg_GnNomVlt2.Minimum
            End If
            If val > NumUpDwn_Cnfg_GnNomVlt2.Maximum Then
                val = NumUpDwn_Cnfg_GnNomVlt2.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt2.Value = val
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomVltPhPh2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomVltPhPh2.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh2.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Set-2 frequency works like set 1: the slider holds tenths, and both frequency-limit label
    ''' methods run.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnNomFrq2.Value = NumUpDwn_Cnfg_GnNomFrq2.Value * 10

            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnNomFrq2.Value = CDec(TrckBr_Cnfg_GnNomFrq2.Value) / 10

            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' GnVltTrns is stored in tenths and refreshes the voltage labels and displayed values, but
    ''' unlike the nominal-voltage handlers it derives no Ph-Ph value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnVltTrns_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnVltTrns.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_GnVltTrns.Value = NumUpDwn_Cnfg_GnVltTrns.Value * 10

            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    Private Sub TrckBr_Cnfg_GnVltTrns_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnVltTrns.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_GnVltTrns.Value = CDec(TrckBr_Cnfg_GnVltTrns.Value) / 10

            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Handles all four Snd1 limit checkboxes. Each limit's slider, numeric box and value label are
    ''' enabled exactly when its checkbox is checked, but both low limits share
    ''' MskdTxtBx_LowAlrm_Snd1 and both high limits share MskdTxtBx_HighAlrm_Snd1.
    ''' </summary>
    Private Sub ChckBx_Snd1_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowAlrmEnb_Snd1.CheckedChanged,
                                                                                ChckBx_LowWarnEnb_Snd1.CheckedChanged,
                                                                                ChckBx_HighWarnEnb_Snd1.CheckedChanged,
                                                                                ChckBx_HighAlrmEnb_Snd1.CheckedChanged
        If AllEvntEnb = True Then
            Dim ChckBx As CheckBox = DirectCast(sender, CheckBox)
            Dim name As String = ChckBx.Name

            ' Unlike the literal-string checks in the earlier handlers, this compares against each
            ' checkbox's own Name property.
            If name = ChckBx_LowAlrmEnb_Snd1.Name Then

                If ChckBx_LowAlrmEnb_Snd1.Checked = True Then

                    TrckBr_LowAlrm_Snd1.Enabled = True
                    NumUpDwn_LowAlrm_Snd1.Enabled = True
                    Lbl_Val_LowAlrm_Snd1.Enabled = True
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else

                    TrckBr_LowAlrm_Snd1.Enabled = False
                    NumUpDwn_LowAlrm_Snd1.Enabled = False
                    Lbl_Val_LowAlrm_Snd1.Enabled = False

                    ' The shared low-side text box is disabled only when both low checkboxes are
                    ' clear. Example: unchecking LowAlrm while LowWarn is still checked leaves it
                    ' enabled.
                    If ChckBx_LowWarnEnb_Snd1.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If

                End If

            ElseIf name = ChckBx_LowWarnEnb_Snd1.Name Then

                If ChckBx_LowWarnEnb_Snd1.Checked = True Then

                    TrckBr_LowWarn_Snd1.Enabled = True
                    NumUpDwn_LowWarn_Snd1.Enabled = True
                    Lbl_Val_LowWarn_Snd1.Enabled = True
                    ' Checking LowWarn enables the box named for LowAlrm, because that one box
                    ' serves both low limits.
                    MskdTxtBx_LowAlrm_Snd1.Enabled = True
                Else

                    TrckBr_LowWarn_Snd1.Enabled = False
                    NumUpDwn_LowWarn_Snd1.Enabled = False
                    Lbl_Val_LowWarn_Snd1.Enabled = False

                    ' Mirror of the LowAlrm branch: the shared box goes disabled only if LowAlrm
                    ' is also unchecked.
                    If ChckBx_LowAlrmEnb_Snd1.Checked = False Then
                        MskdTxtBx_LowAlrm_Snd1.Enabled = False
                    End If

                End If

            ElseIf name = ChckBx_HighWarnEnb_Snd1.Name Then

                If ChckBx_HighWarnEnb_Snd1.Checked = True Then

                    TrckBr_HighWarn_Snd1.Enabled = True
                    NumUpDwn_HighWarn_Snd1.Enabled = True
                    Lbl_Val_HighWarn_Snd1.Enabled = True
                    ' Checking HighWarn enables the box named for HighAlrm, because the high
                    ' limits share it.
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else

                    TrckBr_HighWarn_Snd1.Enabled = False
                    NumUpDwn_HighWarn_Snd1.Enabled = False
                    Lbl_Val_HighWarn_Snd1.Enabled = False

                    ' The shared high-side box stays enabled while HighAlrm is still checked.
                    If ChckBx_HighAlrmEnb_Snd1.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If

                End If

            ElseIf name = ChckBx_HighAlrmEnb_Snd1.Name Then

                If ChckBx_HighAlrmEnb_Snd1.Checked = True Then

                    TrckBr_HighAlrm_Snd1.Enabled = True
                    NumUpDwn_HighAlrm_Snd1.Enabled = True
                    Lbl_Val_HighAlrm_Snd1.Enabled = True
                    MskdTxtBx_HighAlrm_Snd1.Enabled = True
                Else

                    TrckBr_HighAlrm_Snd1.Enabled = False
                    NumUpDwn_HighAlrm_Snd1.Enabled = False
                    Lbl_Val_HighAlrm_Snd1.Enabled = False

                    ' Unchecking HighAlrm disables the shared high-side box only when HighWarn is
                    ' clear as well.
                    If ChckBx_HighWarnEnb_Snd1.Checked = False Then
                        MskdTxtBx_HighAlrm_Snd1.Enabled = False
                    End If

                End If
            End If
        End If
    End Sub

End Class
End Namespace
