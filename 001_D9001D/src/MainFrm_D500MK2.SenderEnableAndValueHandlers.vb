' Keeps the alarm and warning threshold controls of several senders consistent on the form. One
' handler switches the track bar, numeric box and value label of each of sender 8's four threshold
' rows on or off from that row's checkbox. The other handlers, one for each of senders 1 to 6,
' copy a changed numeric box into its label and track bar. They then push neighbouring thresholds
' so that low alarm, low warning, high warning and high alarm stay in ascending order. Every
' handler does nothing unless the form-level flag AllEvntEnb is True. Pushing a neighbour assigns
' its Value, so that control's ValueChanged fires and re-enters the same handler, and one edit can
' ripple through the whole chain.
Imports System.IO.Ports
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Threading.Thread
Imports System.ServiceProcess
Imports AquaGauge
Imports Microsoft.VisualBasic.PowerPacks
Imports DKNumericUpDown
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles all four enable checkboxes of sender 8 in one method and picks the threshold row to
    ''' switch from the sender's Name. Checking a box enables that row's track bar, numeric box and
    ''' value label. The two low rows share the LowAlrm masked text box and the two high rows share
    ''' the HighAlrm one. That box is enabled when either checkbox of its pair is checked and
    ''' disabled only when both are clear.
    ''' </summary>
    Private Sub ChckBx_Snd8_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_LowAlrmEnb_Snd8.CheckedChanged, ChckBx_LowWarnEnb_Snd8.CheckedChanged, ChckBx_HighWarnEnb_Snd8.CheckedChanged, ChckBx_HighAlrmEnb_Snd8.CheckedChanged

        ' When AllEvntEnb is not True the toggle is ignored, so a checkbox changed while the flag
        ' is off leaves its row's enabled state as it was.
        If AllEvntEnb = True Then

            ' The Handles list holds only CheckBox events, so the implicit cast of sender always
            ' receives a CheckBox here.
            Dim SndrSelChckBx As CheckBox = sender

            ' The cases compare against each control's Name property rather than literal strings,
            ' so they stay correct if a checkbox is renamed in the designer.
            Select Case SndrSelChckBx.Name

                Case ChckBx_LowAlrmEnb_Snd8.Name
                    If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
                        TrckBr_LowAlrm_Snd8.Enabled = True
                        NumUpDwn_LowAlrm_Snd8.Enabled = True
                        Lbl_Val_LowAlrm_Snd8.Enabled = True
                        MskdTxtBx_LowAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_LowAlrm_Snd8.Enabled = False
                        NumUpDwn_LowAlrm_Snd8.Enabled = False
                        Lbl_Val_LowAlrm_Snd8.Enabled = False
                        ' Unchecking low alarm leaves the shared LowAlrm masked box enabled while
                        ' low warning is still checked, because that row uses the same box.
                        If ChckBx_LowWarnEnb_Snd8.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd8.Enabled = False
                        End If
                    End If

                Case ChckBx_LowWarnEnb_Snd8.Name

                    If ChckBx_LowWarnEnb_Snd8.Checked = True Then
                        TrckBr_LowWarn_Snd8.Enabled = True
                        NumUpDwn_LowWarn_Snd8.Enabled = True
                        Lbl_Val_LowWarn_Snd8.Enabled = True
                        ' Low warning turns on the LowAlrm masked box, the same box the low alarm
                        ' row uses, not a box of its own.
                        MskdTxtBx_LowAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_LowWarn_Snd8.Enabled = False
                        NumUpDwn_LowWarn_Snd8.Enabled = False
                        Lbl_Val_LowWarn_Snd8.Enabled = False
                        ' This mirrors the rule in the low alarm case: the shared box goes off
                        ' only if low alarm is also unchecked.
                        If ChckBx_LowAlrmEnb_Snd8.Checked = False Then
                            MskdTxtBx_LowAlrm_Snd8.Enabled = False
                        End If
                    End If

                Case ChckBx_HighWarnEnb_Snd8.Name

                    If ChckBx_HighWarnEnb_Snd8.Checked = True Then
                        TrckBr_HighWarn_Snd8.Enabled = True
                        NumUpDwn_HighWarn_Snd8.Enabled = True
                        Lbl_Val_HighWarn_Snd8.Enabled = True
                        ' The high rows follow the same pattern, with high warning and high alarm
                        ' sharing the HighAlrm masked box.
                        MskdTxtBx_HighAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_HighWarn_Snd8.Enabled = False
                        NumUpDwn_HighWarn_Snd8.Enabled = False
                        Lbl_Val_HighWarn_Snd8.Enabled = False
                        If ChckBx_HighAlrmEnb_Snd8.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd8.Enabled = False
                        End If
                    End If

                Case ChckBx_HighAlrmEnb_Snd8.Name

                    If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
                        TrckBr_HighAlrm_Snd8.Enabled = True
                        NumUpDwn_HighAlrm_Snd8.Enabled = True
                        Lbl_Val_HighAlrm_Snd8.Enabled = True
                        MskdTxtBx_HighAlrm_Snd8.Enabled = True
                    Else
                        TrckBr_HighAlrm_Snd8.Enabled = False
                        NumUpDwn_HighAlrm_Snd8.Enabled = False
                        Lbl_Val_HighAlrm_Snd8.Enabled = False
                        ' As in the other three rows, the shared box stays enabled while the
                        ' partner checkbox, here high warning, remains checked.
                        If ChckBx_HighWarnEnb_Snd8.Checked = False Then
                            MskdTxtBx_HighAlrm_Snd8.Enabled = False
                        End If
                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Keeps sender 1's thresholds in the order LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm.
    ''' It formats the new value into the changed control's label with CnvrtUnitToUnitStr and
    ''' element 0 of SndTypIx, then scales the value into the matching track bar. Any threshold now
    ''' on the wrong side is moved just beyond the new value, 0.1 per position in the order. Each
    ''' such move raises ValueChanged on the moved control and re-enters this method, which repeats
    ''' the checks from that control's point of view.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_LowAlrm_Snd1.ValueChanged

        ' When AllEvntEnb is not True nothing is updated, not even the changed control's own label
        ' and track bar, so those keep their old values until a later event arrives with the flag
        ' set.
        If AllEvntEnb = True Then
            Dim SndrSelNumUpDwn As NumericUpDown = sender
            ' Value is a Decimal. It is converted to Double once, so every comparison and offset
            ' below uses this copy, taken before any neighbour moves.
            Dim SndrSelNumUpDwnVal As Double = Convert.ToDouble(SndrSelNumUpDwn.Value)

            ' The cases match literal control names, so a numeric box renamed in the designer
            ' would fall through every case and its changes would have no effect.
            Select Case SndrSelNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd1"

                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(0))
                    ' The track bar works in tenths, so a value of 2.5 sets the bar to 25. The
                    ' product is converted implicitly to Integer, and the assignment throws if the
                    ' result is outside the bar's Minimum to Maximum.
                    TrckBr_LowAlrm_Snd1.Value = SndrSelNumUpDwnVal * 10
                    ' Ties also push, because the test is >=. Example, starting from 1.0, 2.0,
                    ' 3.0, 4.0 with low alarm changed to 3.5. Low warning becomes 3.6. Its nested
                    ' call sees 3.6 >= 3.0 and sets high warning to 3.7, and that nested call
                    ' finds 3.7 below 4.0 and stops. The result is 3.5, 3.6, 3.7, 4.0.
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = SndrSelNumUpDwnVal + 0.1
                    ' This compares against high warning's current Value, which the nested call
                    ' from the line above may already have raised. It fires only if high warning
                    ' is still at or below the new value, and then puts it two 0.1 steps above.
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = SndrSelNumUpDwnVal + 0.2
                    ' High alarm, if still at or below the new value, is put three steps above it.
                    ' Each of these assignments throws if the pushed value exceeds that numeric
                    ' box's Maximum, so the top of the range limits how high low alarm can be set.
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = SndrSelNumUpDwnVal + 0.3

                ' Low warning is second in the order, so it can push the two higher thresholds up
                ' and low alarm down.
                Case "NumUpDwn_LowWarn_Snd1"

                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = SndrSelNumUpDwnVal + 0.2
                    ' Downward pushes mirror upward ones. With low alarm at 2.0 and low warning
                    ' set to 2.0, low alarm becomes 1.9 and its track bar 19. Its nested call then
                    ' finds every other threshold above 1.9 and changes nothing more.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = SndrSelNumUpDwnVal - 0.1

                ' High warning is third in the order, so it can push one threshold up and two
                ' down.
                Case "NumUpDwn_HighWarn_Snd1"

                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = SndrSelNumUpDwnVal - 0.1
                    ' Low alarm goes two steps below, but only if the nested call from the
                    ' previous line has not already left it below this value.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = SndrSelNumUpDwnVal - 0.2

                ' High alarm is at the top of the order, so it only ever pushes the other three
                ' down, to 0.1, 0.2 and 0.3 below itself.
                Case "NumUpDwn_HighAlrm_Snd1"

                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = SndrSelNumUpDwnVal - 0.2
                    ' A downward push below a numeric box's Minimum throws. For example, pushing
                    ' low alarm to -0.1 works only if its Minimum is -0.1 or lower.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = SndrSelNumUpDwnVal - 0.3

            End Select

        End If


    End Sub


    ''' <summary>
    ''' Applies the same ordering rules as the sender 1 handler to sender 2's controls. These
    ''' per-sender handlers share no code, so any change to the ordering logic has to be made in
    ''' each of them alike.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged

        If AllEvntEnb = True Then
            Dim SndrSelNumUpDwn As NumericUpDown = sender
            Dim SndrSelNumUpDwnVal As Double = Convert.ToDouble(SndrSelNumUpDwn.Value)

            Select Case SndrSelNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd2"

                    ' Element 1 of SndTypIx supplies the unit type for sender 2. In each of these
                    ' handlers the index is the sender number minus one.
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = SndrSelNumUpDwnVal + 0.2
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = SndrSelNumUpDwnVal + 0.3

                Case "NumUpDwn_LowWarn_Snd2"

                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = SndrSelNumUpDwnVal + 0.2
                    ' Example: low alarm is 1.4 and low warning is lowered to 1.2. Since 1.2 <=
                    ' 1.4, low alarm is set to 1.1 and its track bar to 11.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = SndrSelNumUpDwnVal - 0.1

                Case "NumUpDwn_HighWarn_Snd2"

                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = SndrSelNumUpDwnVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd2"

                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = SndrSelNumUpDwnVal - 0.2
                    ' By this line the nested calls from the two pushes above may already have
                    ' moved low alarm, so the test reads its current Value and may find nothing
                    ' left to do.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = SndrSelNumUpDwnVal - 0.3

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Same ordering rules for sender 3, with element 2 of SndTypIx used for label formatting.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged

        If AllEvntEnb = True Then
            Dim SndrSelNumUpDwn As NumericUpDown = sender
            Dim SndrSelNumUpDwnVal As Double = Convert.ToDouble(SndrSelNumUpDwn.Value)

            Select Case SndrSelNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd3"

                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = SndrSelNumUpDwnVal + 0.2
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = SndrSelNumUpDwnVal + 0.3

                Case "NumUpDwn_LowWarn_Snd3"

                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(2))
                    ' Only one decimal place survives on the track bar. A value of 0.05 gives 0.5,
                    ' which the implicit Integer conversion rounds to the even value 0.
                    TrckBr_LowWarn_Snd3.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = SndrSelNumUpDwnVal + 0.2
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = SndrSelNumUpDwnVal - 0.1

                Case "NumUpDwn_HighWarn_Snd3"

                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = SndrSelNumUpDwnVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd3"

                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = SndrSelNumUpDwnVal - 0.2
                    ' The three downward offsets keep the gaps at one 0.1 step per position, so
                    ' high warning, low warning and low alarm end up 0.1, 0.2 and 0.3 below
                    ' wherever a push is needed.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = SndrSelNumUpDwnVal - 0.3

            End Select

        End If


    End Sub


    ''' <summary>
    ''' Same ordering rules for sender 4, with element 3 of SndTypIx used for label formatting.
    ''' </summary>
    Private Sub NumUpDwn_Snd4_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd4.ValueChanged, NumUpDwn_HighWarn_Snd4.ValueChanged, NumUpDwn_LowWarn_Snd4.ValueChanged, NumUpDwn_LowAlrm_Snd4.ValueChanged

        If AllEvntEnb = True Then
            Dim SndrSelNumUpDwn As NumericUpDown = sender
            Dim SndrSelNumUpDwnVal As Double = Convert.ToDouble(SndrSelNumUpDwn.Value)

            Select Case SndrSelNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd4"

                    Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowAlrm_Snd4.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then NumUpDwn_LowWarn_Snd4.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then NumUpDwn_HighWarn_Snd4.Value = SndrSelNumUpDwnVal + 0.2
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then NumUpDwn_HighAlrm_Snd4.Value = SndrSelNumUpDwnVal + 0.3

                Case "NumUpDwn_LowWarn_Snd4"

                    Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowWarn_Snd4.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then NumUpDwn_HighWarn_Snd4.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then NumUpDwn_HighAlrm_Snd4.Value = SndrSelNumUpDwnVal + 0.2
                    ' As with every downward push here, the new low alarm sits exactly 0.1 below
                    ' the changed value, however far above it the old value was.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then NumUpDwn_LowAlrm_Snd4.Value = SndrSelNumUpDwnVal - 0.1

                Case "NumUpDwn_HighWarn_Snd4"

                    Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighWarn_Snd4.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then NumUpDwn_HighAlrm_Snd4.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then NumUpDwn_LowWarn_Snd4.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then NumUpDwn_LowAlrm_Snd4.Value = SndrSelNumUpDwnVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd4"

                    Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighAlrm_Snd4.Value = SndrSelNumUpDwnVal * 10
                    ' A push occurs only when a lower threshold is at or above the new high alarm.
                    ' Thresholds already below it keep their values, so gaps wider than 0.1 are
                    ' left unchanged.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then NumUpDwn_HighWarn_Snd4.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then NumUpDwn_LowWarn_Snd4.Value = SndrSelNumUpDwnVal - 0.2
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then NumUpDwn_LowAlrm_Snd4.Value = SndrSelNumUpDwnVal - 0.3

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Same ordering rules for sender 5, with element 4 of SndTypIx used for label formatting.
    ''' </summary>
    Private Sub NumUpDwn_Snd5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd5.ValueChanged, NumUpDwn_HighWarn_Snd5.ValueChanged, NumUpDwn_LowWarn_Snd5.ValueChanged, NumUpDwn_LowAlrm_Snd5.ValueChanged

        If AllEvntEnb = True Then
            Dim SndrSelNumUpDwn As NumericUpDown = sender
            Dim SndrSelNumUpDwnVal As Double = Convert.ToDouble(SndrSelNumUpDwn.Value)

            Select Case SndrSelNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd5"

                    Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowAlrm_Snd5.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then NumUpDwn_LowWarn_Snd5.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then NumUpDwn_HighWarn_Snd5.Value = SndrSelNumUpDwnVal + 0.2
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then NumUpDwn_HighAlrm_Snd5.Value = SndrSelNumUpDwnVal + 0.3

                Case "NumUpDwn_LowWarn_Snd5"

                    Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowWarn_Snd5.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then NumUpDwn_HighWarn_Snd5.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then NumUpDwn_HighAlrm_Snd5.Value = SndrSelNumUpDwnVal + 0.2
                    ' Example: low alarm is 5.0 and low warning is set to 4.9. Low alarm becomes
                    ' 4.8, and its nested call updates its label and moves its track bar to 48.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then NumUpDwn_LowAlrm_Snd5.Value = SndrSelNumUpDwnVal - 0.1

                Case "NumUpDwn_HighWarn_Snd5"

                    Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighWarn_Snd5.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then NumUpDwn_HighAlrm_Snd5.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then NumUpDwn_LowWarn_Snd5.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then NumUpDwn_LowAlrm_Snd5.Value = SndrSelNumUpDwnVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd5"

                    Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighAlrm_Snd5.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then NumUpDwn_HighWarn_Snd5.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then NumUpDwn_LowWarn_Snd5.Value = SndrSelNumUpDwnVal - 0.2
                    ' Each push, like the others in these handlers, re-enters this method through
                    ' ValueChanged before the next line runs, so the three checks run in order
                    ' against values that may have just changed.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then NumUpDwn_LowAlrm_Snd5.Value = SndrSelNumUpDwnVal - 0.3

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Same ordering rules for sender 6, with element 5 of SndTypIx used for label formatting.
    ''' </summary>
    Private Sub NumUpDwn_Snd6_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd6.ValueChanged, NumUpDwn_HighWarn_Snd6.ValueChanged, NumUpDwn_LowWarn_Snd6.ValueChanged, NumUpDwn_LowAlrm_Snd6.ValueChanged

        If AllEvntEnb = True Then
            Dim SndrSelNumUpDwn As NumericUpDown = sender
            Dim SndrSelNumUpDwnVal As Double = Convert.ToDouble(SndrSelNumUpDwn.Value)

            Select Case SndrSelNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd6"

                    Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowAlrm_Snd6.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then NumUpDwn_LowWarn_Snd6.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then NumUpDwn_HighWarn_Snd6.Value = SndrSelNumUpDwnVal + 0.2
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then NumUpDwn_HighAlrm_Snd6.Value = SndrSelNumUpDwnVal + 0.3

                Case "NumUpDwn_LowWarn_Snd6"

                    Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowWarn_Snd6.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then NumUpDwn_HighWarn_Snd6.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then NumUpDwn_HighAlrm_Snd6.Value = SndrSelNumUpDwnVal + 0.2
                    ' The upward pushes above can lift high warning and high alarm but never lower
                    ' them, so raising low warning can only widen the gap to thresholds already
                    ' above it.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then NumUpDwn_LowAlrm_Snd6.Value = SndrSelNumUpDwnVal - 0.1

                Case "NumUpDwn_HighWarn_Snd6"

                    Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighWarn_Snd6.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then NumUpDwn_HighAlrm_Snd6.Value = SndrSelNumUpDwnVal + 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then NumUpDwn_LowWarn_Snd6.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then NumUpDwn_LowAlrm_Snd6.Value = SndrSelNumUpDwnVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd6"

                    Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(SndrSelNumUpDwnVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighAlrm_Snd6.Value = SndrSelNumUpDwnVal * 10
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then NumUpDwn_HighWarn_Snd6.Value = SndrSelNumUpDwnVal - 0.1
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then NumUpDwn_LowWarn_Snd6.Value = SndrSelNumUpDwnVal - 0.2
                    ' After this line the four sender 6 thresholds are in ascending order,
                    ' provided no push went outside a numeric box's Minimum to Maximum range.
                    If SndrSelNumUpDwnVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then NumUpDwn_LowAlrm_Snd6.Value = SndrSelNumUpDwnVal - 0.3

            End Select

        End If

    End Sub


End Class
End Namespace
