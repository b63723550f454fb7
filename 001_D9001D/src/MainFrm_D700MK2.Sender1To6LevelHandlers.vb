' Keeps the four threshold spin boxes of each of six senders in strict order: low alarm below low
' warning, below high warning, below high alarm. Every accepted value is also mirrored to a label
' and a track bar. Each sender has one handler wired to its four NumericUpDown controls. The
' handler dispatches on the control's Name, updates the display, then nudges any neighbour that
' would break the order by 0.1 steps. Those nudges set Value, which raises ValueChanged again, so
' the same handler re-enters for the nudged control and the correction cascades outward, all gated
' on the shared AllEvntEnb flag.
Option Strict Off
Option Explicit On
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Control Events, For Level Setting Tab"

#Region "SND 1"
    ''' <summary>
    ''' Handles all four sender 1 thresholds; sender 1 formats its labels with entry 0 of
    ''' objSenderChart_Glb.SndTypIx. Each branch writes its own label and track bar before touching
    ''' any neighbour, so the display is already current when a nudge re-enters this handler.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged
        ' When AllEvntEnb is False the whole body is skipped: values set then are neither mirrored
        ' to the label and track bar nor reordered, and nothing cascades.
        If AllEvntEnb Then ' Check if all events are enabled
            ' Option Strict Off lets the Object sender convert implicitly to NumericUpDown and the
            ' Decimal Value widen into a Double; later arithmetic is Double and is converted back
            ' to Decimal or Integer on each assignment.
            Dim tmpUpDwn As NumericUpDown = sender
            Dim tmpVal As Double = tmpUpDwn.Value

            ' Dispatch is by the control's Name string, so a control renamed in the designer
            ' without updating its Case string falls through and is silently ignored.
            Select Case tmpUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd1"
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(0))
                    ' The track bar holds tenths as integers, so 5.1 becomes 51. The implicit
                    ' Double-to-Integer conversion rounds to nearest, which absorbs binary error
                    ' such as 5.1 * 10 landing just under 51.
                    TrckBr_LowAlrm_Snd1.Value = tmpVal * 10

                    ' Low alarm is the lowest threshold, so it only pushes the three above it
                    ' upward. Trace with low warning 4, high warning 6, high alarm 8 and low alarm
                    ' raised to 7: low warning becomes 7.1, and that re-enters this handler, which
                    ' pushes high warning to 7.2. Back here, 7 is below 7.2 and 8, so the result
                    ' is 7, 7.1, 7.2, 8.
                    If tmpVal >= NumUpDwn_LowWarn_Snd1.Value Then NumUpDwn_LowWarn_Snd1.Value = tmpVal + 0.1
                    ' The re-entered handler finishes before this line runs, so this check reads
                    ' whatever the cascade above already left and often finds nothing to do.
                    If tmpVal >= NumUpDwn_HighWarn_Snd1.Value Then NumUpDwn_HighWarn_Snd1.Value = tmpVal + 0.2
                    ' Pushed values must stay inside the target control's Minimum and Maximum, and
                    ' ten times the value inside the track bar's range, or the library Value
                    ' setter throws ArgumentOutOfRangeException.
                    If tmpVal >= NumUpDwn_HighAlrm_Snd1.Value Then NumUpDwn_HighAlrm_Snd1.Value = tmpVal + 0.3

                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = tmpVal * 10

                    ' Low warning sits second, so it pushes the two thresholds above it upward and
                    ' then the one below it downward.
                    If tmpVal >= NumUpDwn_HighWarn_Snd1.Value Then NumUpDwn_HighWarn_Snd1.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighAlrm_Snd1.Value Then NumUpDwn_HighAlrm_Snd1.Value = tmpVal + 0.2

                    ' Ties count as clashes because every test uses >= or <=. With low alarm at 3
                    ' and low warning dropped to 3, low alarm becomes 2.9.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd1.Value Then NumUpDwn_LowAlrm_Snd1.Value = tmpVal - 0.1

                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = tmpVal * 10

                    ' High warning sits third: one threshold above it, two below.
                    If tmpVal >= NumUpDwn_HighAlrm_Snd1.Value Then NumUpDwn_HighAlrm_Snd1.Value = tmpVal + 0.1

                    ' Trace with low alarm 3, low warning 4.5 and high warning lowered to 4: low
                    ' warning becomes 3.9. The re-entered call finds 3.9 still above low alarm 3,
                    ' and the next line here also leaves 3 alone, giving 3, 3.9, 4.
                    If tmpVal <= NumUpDwn_LowWarn_Snd1.Value Then NumUpDwn_LowWarn_Snd1.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowAlrm_Snd1.Value Then NumUpDwn_LowAlrm_Snd1.Value = tmpVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = tmpVal * 10

                    ' High alarm is the top, so it only pushes the three below it downward. Trace
                    ' from 3, 4, 6, 8 with high alarm dropped to 2: high warning becomes 1.9. That
                    ' re-entry drops low warning to 1.8, and a further re-entry drops low alarm to
                    ' 1.7. The two checks after this line then find nothing, giving 1.7, 1.8, 1.9,
                    ' 2.
                    If tmpVal <= NumUpDwn_HighWarn_Snd1.Value Then NumUpDwn_HighWarn_Snd1.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowWarn_Snd1.Value Then NumUpDwn_LowWarn_Snd1.Value = tmpVal - 0.2
                    If tmpVal <= NumUpDwn_LowAlrm_Snd1.Value Then NumUpDwn_LowAlrm_Snd1.Value = tmpVal - 0.3
            End Select
        End If
    End Sub
#End Region

#Region "SND 2"
    ''' <summary>
    ''' Same ordering and mirroring rules as the sender 1 handler, applied only to the Snd2 controls
    ''' and formatting labels with entry 1 of SndTypIx. Nudges set only Snd2 controls, so a cascade
    ''' never crosses into another sender's handler.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged
        If AllEvntEnb Then ' Check if all events are enabled
            Dim tmpUpDwn As NumericUpDown = sender
            Dim tmpVal As Double = tmpUpDwn.Value

            Select Case tmpUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(1))
                    ' The track bar receives the value in tenths, so its Minimum and Maximum must
                    ' be ten times the spin box limits.
                    TrckBr_LowAlrm_Snd2.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_LowWarn_Snd2.Value Then NumUpDwn_LowWarn_Snd2.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighWarn_Snd2.Value Then NumUpDwn_HighWarn_Snd2.Value = tmpVal + 0.2
                    ' Offsets grow by 0.1 per rank above low alarm (0.1, 0.2, 0.3), so the pushed
                    ' values stay strictly ordered even when all three started at or below the new
                    ' value.
                    If tmpVal >= NumUpDwn_HighAlrm_Snd2.Value Then NumUpDwn_HighAlrm_Snd2.Value = tmpVal + 0.3

                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighWarn_Snd2.Value Then NumUpDwn_HighWarn_Snd2.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighAlrm_Snd2.Value Then NumUpDwn_HighAlrm_Snd2.Value = tmpVal + 0.2

                    ' Downward pushes go below the new value by the same 0.1 steps, so a tie at 5
                    ' leaves low alarm at 4.9.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd2.Value Then NumUpDwn_LowAlrm_Snd2.Value = tmpVal - 0.1

                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighAlrm_Snd2.Value Then NumUpDwn_HighAlrm_Snd2.Value = tmpVal + 0.1

                    If tmpVal <= NumUpDwn_LowWarn_Snd2.Value Then NumUpDwn_LowWarn_Snd2.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowAlrm_Snd2.Value Then NumUpDwn_LowAlrm_Snd2.Value = tmpVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = tmpVal * 10

                    If tmpVal <= NumUpDwn_HighWarn_Snd2.Value Then NumUpDwn_HighWarn_Snd2.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowWarn_Snd2.Value Then NumUpDwn_LowWarn_Snd2.Value = tmpVal - 0.2
                    ' Each nudge changes Value and so raises ValueChanged at most once per control
                    ' per pass. A cascade ends when a re-entered branch finds every neighbour
                    ' already in order.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd2.Value Then NumUpDwn_LowAlrm_Snd2.Value = tmpVal - 0.3
            End Select
        End If
    End Sub
#End Region

#Region "SND 3"
    ''' <summary>
    ''' Sender 3 counterpart, formatting labels with entry 2 of SndTypIx. The six handlers share no
    ''' code, so a change to the ordering rule has to be repeated in each of them.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged
        If AllEvntEnb Then ' Check if all events are enabled
            Dim tmpUpDwn As NumericUpDown = sender
            Dim tmpVal As Double = tmpUpDwn.Value

            Select Case tmpUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(2))
                    ' Tenths mapping as in sender 1: 2.3 here becomes 23 on the track bar.
                    TrckBr_LowAlrm_Snd3.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_LowWarn_Snd3.Value Then NumUpDwn_LowWarn_Snd3.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighWarn_Snd3.Value Then NumUpDwn_HighWarn_Snd3.Value = tmpVal + 0.2
                    If tmpVal >= NumUpDwn_HighAlrm_Snd3.Value Then NumUpDwn_HighAlrm_Snd3.Value = tmpVal + 0.3

                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighWarn_Snd3.Value Then NumUpDwn_HighWarn_Snd3.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighAlrm_Snd3.Value Then NumUpDwn_HighAlrm_Snd3.Value = tmpVal + 0.2

                    ' Lowering low warning to or below low alarm drags low alarm down to just
                    ' under it.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd3.Value Then NumUpDwn_LowAlrm_Snd3.Value = tmpVal - 0.1

                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighAlrm_Snd3.Value Then NumUpDwn_HighAlrm_Snd3.Value = tmpVal + 0.1

                    If tmpVal <= NumUpDwn_LowWarn_Snd3.Value Then NumUpDwn_LowWarn_Snd3.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowAlrm_Snd3.Value Then NumUpDwn_LowAlrm_Snd3.Value = tmpVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = tmpVal * 10

                    If tmpVal <= NumUpDwn_HighWarn_Snd3.Value Then NumUpDwn_HighWarn_Snd3.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowWarn_Snd3.Value Then NumUpDwn_LowWarn_Snd3.Value = tmpVal - 0.2
                    ' Last of the downward pushes for sender 3; low alarm ends 0.3 below the new
                    ' high alarm when every lower threshold clashed.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd3.Value Then NumUpDwn_LowAlrm_Snd3.Value = tmpVal - 0.3
            End Select
        End If
    End Sub
#End Region

#Region "SND 4"
    ''' <summary>
    ''' Sender 4 counterpart, formatting labels with entry 3 of SndTypIx; the branch structure and
    ''' offsets are identical to sender 1.
    ''' </summary>
    Private Sub NumUpDwn_Snd4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd4.ValueChanged, NumUpDwn_HighAlrm_Snd4.ValueChanged, NumUpDwn_LowWarn_Snd4.ValueChanged, NumUpDwn_HighWarn_Snd4.ValueChanged
        If AllEvntEnb Then ' Check if all events are enabled
            Dim tmpUpDwn As NumericUpDown = sender
            Dim tmpVal As Double = tmpUpDwn.Value

            Select Case tmpUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd4"
                    Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowAlrm_Snd4.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_LowWarn_Snd4.Value Then NumUpDwn_LowWarn_Snd4.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighWarn_Snd4.Value Then NumUpDwn_HighWarn_Snd4.Value = tmpVal + 0.2
                    If tmpVal >= NumUpDwn_HighAlrm_Snd4.Value Then NumUpDwn_HighAlrm_Snd4.Value = tmpVal + 0.3

                Case "NumUpDwn_LowWarn_Snd4"
                    Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowWarn_Snd4.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighWarn_Snd4.Value Then NumUpDwn_HighWarn_Snd4.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighAlrm_Snd4.Value Then NumUpDwn_HighAlrm_Snd4.Value = tmpVal + 0.2

                    ' Upward checks run before this downward one, so any cascade from raising the
                    ' higher thresholds has already finished when this line runs.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd4.Value Then NumUpDwn_LowAlrm_Snd4.Value = tmpVal - 0.1

                Case "NumUpDwn_HighWarn_Snd4"
                    Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighWarn_Snd4.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighAlrm_Snd4.Value Then NumUpDwn_HighAlrm_Snd4.Value = tmpVal + 0.1

                    If tmpVal <= NumUpDwn_LowWarn_Snd4.Value Then NumUpDwn_LowWarn_Snd4.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowAlrm_Snd4.Value Then NumUpDwn_LowAlrm_Snd4.Value = tmpVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd4"
                    Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighAlrm_Snd4.Value = tmpVal * 10

                    If tmpVal <= NumUpDwn_HighWarn_Snd4.Value Then NumUpDwn_HighWarn_Snd4.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowWarn_Snd4.Value Then NumUpDwn_LowWarn_Snd4.Value = tmpVal - 0.2
                    ' When these pushes cascade, each re-entry sees the values set so far, as in
                    ' the sender 1 trace.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd4.Value Then NumUpDwn_LowAlrm_Snd4.Value = tmpVal - 0.3
            End Select
        End If
    End Sub
#End Region

#Region "SND 5"
    ''' <summary>
    ''' Sender 5 counterpart, formatting labels with entry 4 of SndTypIx.
    ''' </summary>
    Private Sub NumUpDwn_Snd5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd5.ValueChanged, NumUpDwn_HighAlrm_Snd5.ValueChanged, NumUpDwn_LowWarn_Snd5.ValueChanged, NumUpDwn_HighWarn_Snd5.ValueChanged
        If AllEvntEnb Then ' Check if all events are enabled
            Dim tmpUpDwn As NumericUpDown = sender
            Dim tmpVal As Double = tmpUpDwn.Value

            Select Case tmpUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd5"
                    Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowAlrm_Snd5.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_LowWarn_Snd5.Value Then NumUpDwn_LowWarn_Snd5.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighWarn_Snd5.Value Then NumUpDwn_HighWarn_Snd5.Value = tmpVal + 0.2
                    If tmpVal >= NumUpDwn_HighAlrm_Snd5.Value Then NumUpDwn_HighAlrm_Snd5.Value = tmpVal + 0.3

                Case "NumUpDwn_LowWarn_Snd5"
                    Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowWarn_Snd5.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighWarn_Snd5.Value Then NumUpDwn_HighWarn_Snd5.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighAlrm_Snd5.Value Then NumUpDwn_HighAlrm_Snd5.Value = tmpVal + 0.2

                    ' With low alarm at 2.5 and low warning set to 2.5, low alarm becomes 2.4;
                    ' that re-entry then finds nothing above 2.4 to push.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd5.Value Then NumUpDwn_LowAlrm_Snd5.Value = tmpVal - 0.1

                Case "NumUpDwn_HighWarn_Snd5"
                    Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighWarn_Snd5.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighAlrm_Snd5.Value Then NumUpDwn_HighAlrm_Snd5.Value = tmpVal + 0.1

                    If tmpVal <= NumUpDwn_LowWarn_Snd5.Value Then NumUpDwn_LowWarn_Snd5.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowAlrm_Snd5.Value Then NumUpDwn_LowAlrm_Snd5.Value = tmpVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd5"
                    Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighAlrm_Snd5.Value = tmpVal * 10

                    If tmpVal <= NumUpDwn_HighWarn_Snd5.Value Then NumUpDwn_HighWarn_Snd5.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowWarn_Snd5.Value Then NumUpDwn_LowWarn_Snd5.Value = tmpVal - 0.2
                    ' Ends the sender 5 high alarm branch; the values shown on the labels are
                    ' those written before any nudging.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd5.Value Then NumUpDwn_LowAlrm_Snd5.Value = tmpVal - 0.3
            End Select
        End If
    End Sub
#End Region

#Region "SND 6"
    ''' <summary>
    ''' Sender 6 counterpart and the last handler, formatting labels with entry 5 of SndTypIx.
    ''' </summary>
    Private Sub NumUpDwn_Snd6_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd6.ValueChanged, NumUpDwn_HighAlrm_Snd6.ValueChanged, NumUpDwn_LowWarn_Snd6.ValueChanged, NumUpDwn_HighWarn_Snd6.ValueChanged
        If AllEvntEnb Then ' Check if all events are enabled
            Dim tmpUpDwn As NumericUpDown = sender
            Dim tmpVal As Double = tmpUpDwn.Value

            Select Case tmpUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd6"
                    Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowAlrm_Snd6.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_LowWarn_Snd6.Value Then NumUpDwn_LowWarn_Snd6.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighWarn_Snd6.Value Then NumUpDwn_HighWarn_Snd6.Value = tmpVal + 0.2
                    If tmpVal >= NumUpDwn_HighAlrm_Snd6.Value Then NumUpDwn_HighAlrm_Snd6.Value = tmpVal + 0.3

                Case "NumUpDwn_LowWarn_Snd6"
                    Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowWarn_Snd6.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighWarn_Snd6.Value Then NumUpDwn_HighWarn_Snd6.Value = tmpVal + 0.1
                    If tmpVal >= NumUpDwn_HighAlrm_Snd6.Value Then NumUpDwn_HighAlrm_Snd6.Value = tmpVal + 0.2

                    ' Low warning only pushes low alarm here; the pushes above it were made first
                    ' and may already have re-entered this handler.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd6.Value Then NumUpDwn_LowAlrm_Snd6.Value = tmpVal - 0.1

                Case "NumUpDwn_HighWarn_Snd6"
                    Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighWarn_Snd6.Value = tmpVal * 10

                    If tmpVal >= NumUpDwn_HighAlrm_Snd6.Value Then NumUpDwn_HighAlrm_Snd6.Value = tmpVal + 0.1

                    If tmpVal <= NumUpDwn_LowWarn_Snd6.Value Then NumUpDwn_LowWarn_Snd6.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowAlrm_Snd6.Value Then NumUpDwn_LowAlrm_Snd6.Value = tmpVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd6"
                    Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(tmpVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighAlrm_Snd6.Value = tmpVal * 10

                    If tmpVal <= NumUpDwn_HighWarn_Snd6.Value Then NumUpDwn_HighWarn_Snd6.Value = tmpVal - 0.1
                    If tmpVal <= NumUpDwn_LowWarn_Snd6.Value Then NumUpDwn_LowWarn_Snd6.Value = tmpVal - 0.2
                    ' Last check of the cascade. After it the handler returns, and any outer
                    ' invocation resumes with its remaining checks against the values now in
                    ' place.
                    If tmpVal <= NumUpDwn_LowAlrm_Snd6.Value Then NumUpDwn_LowAlrm_Snd6.Value = tmpVal - 0.3
            End Select
        End If
    End Sub
#End Region
#End Region

End Class
End Namespace
