' Handles the controls of three sender panels (indices 0, 1 and 2) on the main form. Checkboxes
' enable the threshold inputs. Four numeric thresholds per sender are kept in ascending order and
' mirrored to track bars and labels. Combo boxes pick the sender type and the input type. Every
' handler does nothing unless AllEvntEnb is True. The sender-type handlers store a type index in
' objSenderChart_Glb.SndTypIx, which the threshold handlers pass to CnvrtUnitToUnitStr. They also
' reload the input-type list, and its selection change calls FindIndexSetSenderTable and
' SetMaxValSndCntrl.
Imports System.IO.Ports
Imports System.Management
Imports System.Deployment.Application
Imports AxWMPLib
Imports DT_Logo
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables or disables the track bar, numeric box and value label of one Snd3 threshold from
    ''' its checkbox. The low pair shares MskdTxtBx_LowAlrm_Snd3 and the high pair shares
    ''' MskdTxtBx_HighAlrm_Snd3, so a shared box is disabled only when both checkboxes of its pair
    ''' are clear. For example, unchecking low alarm while low warning is checked leaves
    ''' MskdTxtBx_LowAlrm_Snd3 enabled.
    ''' </summary>
    Private Sub ChckBx_Snd3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_HighAlrmEnb_Snd3.CheckedChanged, ChckBx_HighWarnEnb_Snd3.CheckedChanged, ChckBx_LowAlrmEnb_Snd3.CheckedChanged, ChckBx_LowWarnEnb_Snd3.CheckedChanged

        Dim MyChkBx As CheckBox
        Dim MyChkBxName As String

        ' While AllEvntEnb is False the change is ignored, so code can set these checkboxes
        ' without the dependent controls following.
        If AllEvntEnb Then
            MyChkBx = DirectCast(sender, CheckBox)
            MyChkBxName = MyChkBx.Name

            ' Compares against the controls' Name properties rather than literal strings, so the
            ' match keeps working if the designer names change.
            If MyChkBxName = ChckBx_LowAlrmEnb_Snd3.Name Then
                If ChckBx_LowAlrmEnb_Snd3.Checked Then
                    TrckBr_LowAlrm_Snd3.Enabled = True
                    NumUpDwn_LowAlrm_Snd3.Enabled = True
                    Lbl_Val_LowAlrm_Snd3.Enabled = True
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowAlrm_Snd3.Enabled = False
                    NumUpDwn_LowAlrm_Snd3.Enabled = False
                    Lbl_Val_LowAlrm_Snd3.Enabled = False
                    ' The shared low text box stays enabled while the low warning checkbox is
                    ' still checked.
                    If Not ChckBx_LowWarnEnb_Snd3.Checked Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If

                End If
            ElseIf MyChkBxName = ChckBx_LowWarnEnb_Snd3.Name Then
                If ChckBx_LowWarnEnb_Snd3.Checked Then
                    TrckBr_LowWarn_Snd3.Enabled = True
                    NumUpDwn_LowWarn_Snd3.Enabled = True
                    Lbl_Val_LowWarn_Snd3.Enabled = True
                    ' Checking low warning enables the same shared low text box that the low alarm
                    ' checkbox controls.
                    MskdTxtBx_LowAlrm_Snd3.Enabled = True
                Else
                    TrckBr_LowWarn_Snd3.Enabled = False
                    NumUpDwn_LowWarn_Snd3.Enabled = False
                    Lbl_Val_LowWarn_Snd3.Enabled = False
                    If Not ChckBx_LowAlrmEnb_Snd3.Checked Then
                        MskdTxtBx_LowAlrm_Snd3.Enabled = False
                    End If

                End If
            ElseIf MyChkBxName = ChckBx_HighWarnEnb_Snd3.Name Then
                If ChckBx_HighWarnEnb_Snd3.Checked Then
                    TrckBr_HighWarn_Snd3.Enabled = True
                    NumUpDwn_HighWarn_Snd3.Enabled = True
                    Lbl_Val_HighWarn_Snd3.Enabled = True
                    ' High warning likewise enables the text box shared with high alarm.
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighWarn_Snd3.Enabled = False
                    NumUpDwn_HighWarn_Snd3.Enabled = False
                    Lbl_Val_HighWarn_Snd3.Enabled = False
                    If Not ChckBx_HighAlrmEnb_Snd3.Checked Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If

                End If
            ElseIf MyChkBxName = ChckBx_HighAlrmEnb_Snd3.Name Then
                If ChckBx_HighAlrmEnb_Snd3.Checked Then
                    TrckBr_HighAlrm_Snd3.Enabled = True
                    NumUpDwn_HighAlrm_Snd3.Enabled = True
                    Lbl_Val_HighAlrm_Snd3.Enabled = True
                    MskdTxtBx_HighAlrm_Snd3.Enabled = True
                Else
                    TrckBr_HighAlrm_Snd3.Enabled = False
                    NumUpDwn_HighAlrm_Snd3.Enabled = False
                    Lbl_Val_HighAlrm_Snd3.Enabled = False
                    ' The shared high text box is disabled only if high warning is also unchecked.
                    If Not ChckBx_HighWarnEnb_Snd3.Checked Then
                        MskdTxtBx_HighAlrm_Snd3.Enabled = False
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reacts to any of the four Snd1 threshold boxes. It shows the value through
    ''' CnvrtUnitToUnitStr with sender 0's type index and moves the matching track bar. It then
    ''' pushes the other thresholds so that low alarm &lt; low warning &lt; high warning &lt; high
    ''' alarm, one tenth apart per step. Each push sets another box's Value, which raises
    ''' ValueChanged and re-enters this handler for that box before the current call continues.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged

        Dim MyNumUp As NumericUpDown
        Dim MyNumUpVal As Double
        Dim MyNumUpName As String

        If AllEvntEnb Then
            MyNumUp = DirectCast(sender, NumericUpDown)
            ' The Decimal Value is widened to Double here, and the Double results below are
            ' assigned back to Decimal Value properties by implicit conversion.
            MyNumUpVal = MyNumUp.Value
            MyNumUpName = MyNumUp.Name

            ' Branches match literal control names, so a box renamed in the designer would fall
            ' through every branch and do nothing.
            If MyNumUpName = "NumUpDwn_LowAlrm_Snd1" Then

                Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(0))
                ' Track bars hold tenths as integers, so 12.3 becomes 123. The product must lie
                ' within the track bar's Minimum..Maximum, or the TrackBar.Value setter throws
                ' ArgumentOutOfRangeException.
                TrckBr_LowAlrm_Snd1.Value = CInt(MyNumUpVal * 10)

                ' Worked cascade: low alarm is set to 5.0 with low warning 4.0, high warning 4.5
                ' and high alarm 9.0. Low warning becomes 5.1, and its nested call raises high
                ' warning to 5.2 because 5.1 ≥ 4.5. Back here, 5.0 is below the updated 5.2 and
                ' below 9.0, so the result is 5.0, 5.1, 5.2, 9.0.
                If MyNumUpVal >= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = MyNumUpVal + 0.1
                End If

                ' Reads the current high warning value, which the nested call from the previous
                ' step may already have raised.
                If MyNumUpVal >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = MyNumUpVal + 0.2
                End If

                ' Offsets of 0.1, 0.2 and 0.3 leave one tenth for each threshold in between.
                ' Results must fit the box's Minimum..Maximum, or the NumericUpDown.Value setter
                ' throws.
                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = MyNumUpVal + 0.3
                End If

            ElseIf MyNumUpName = "NumUpDwn_LowWarn_Snd1" Then

                ' Low warning sits second in the order: higher thresholds at or below it move up,
                ' and low alarm at or above it moves down.
                Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(0))
                TrckBr_LowWarn_Snd1.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = MyNumUpVal + 0.2
                End If

                ' Equality counts as a clash: if low alarm and low warning are both 3.0, low alarm
                ' is set to 2.9.
                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = MyNumUpVal - 0.1
                End If

            ElseIf MyNumUpName = "NumUpDwn_HighWarn_Snd1" Then

                ' High warning raises high alarm by 0.1 and lowers the two low thresholds to 0.1
                ' and 0.2 below itself when they reach or pass it.
                Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighWarn_Snd1.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd1.Value) Then
                    NumUpDwn_HighAlrm_Snd1.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = MyNumUpVal - 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = MyNumUpVal - 0.2
                End If

            ElseIf MyNumUpName = "NumUpDwn_HighAlrm_Snd1" Then

                ' High alarm is the top threshold, so every check pushes downward. Example: high
                ' alarm 2.0 with high warning 2.5, low warning 2.2 and low alarm 1.0 gives high
                ' warning 1.9. Its nested call lowers low warning to 1.8, so the result is 1.0,
                ' 1.8, 1.9, 2.0.
                Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighAlrm_Snd1.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal <= CDbl(NumUpDwn_HighWarn_Snd1.Value) Then
                    NumUpDwn_HighWarn_Snd1.Value = MyNumUpVal - 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowWarn_Snd1.Value) Then
                    NumUpDwn_LowWarn_Snd1.Value = MyNumUpVal - 0.2
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd1.Value) Then
                    NumUpDwn_LowAlrm_Snd1.Value = MyNumUpVal - 0.3
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same scheme for the Snd2 boxes, using index 1 of SndTypIx for the label text. The ordering
    ''' pushes re-enter this handler, not the Snd1 one.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged

        Dim MyNumUp As NumericUpDown
        Dim MyNumUpVal As Double
        Dim MyNumUpName As String

        If AllEvntEnb Then
            MyNumUp = DirectCast(sender, NumericUpDown)
            MyNumUpVal = MyNumUp.Value
            MyNumUpName = MyNumUp.Name

            If MyNumUpName = "NumUpDwn_LowAlrm_Snd2" Then

                Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(1))
                ' Same tenths scaling: 0.5 gives track bar value 5.
                TrckBr_LowAlrm_Snd2.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_LowWarn_Snd2.Value) Then
                    NumUpDwn_LowWarn_Snd2.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighWarn_Snd2.Value) Then
                    NumUpDwn_HighWarn_Snd2.Value = MyNumUpVal + 0.2
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd2.Value) Then
                    NumUpDwn_HighAlrm_Snd2.Value = MyNumUpVal + 0.3
                End If

            ElseIf MyNumUpName = "NumUpDwn_LowWarn_Snd2" Then

                Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(1))
                TrckBr_LowWarn_Snd2.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_HighWarn_Snd2.Value) Then
                    NumUpDwn_HighWarn_Snd2.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd2.Value) Then
                    NumUpDwn_HighAlrm_Snd2.Value = MyNumUpVal + 0.2
                End If

                ' Pushing low alarm below low warning can make it negative, e.g. low warning 0.0
                ' gives -0.1, which the box's Minimum must permit.
                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd2.Value) Then
                    NumUpDwn_LowAlrm_Snd2.Value = MyNumUpVal - 0.1
                End If

            ElseIf MyNumUpName = "NumUpDwn_HighWarn_Snd2" Then

                Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(1))
                TrckBr_HighWarn_Snd2.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd2.Value) Then
                    NumUpDwn_HighAlrm_Snd2.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowWarn_Snd2.Value) Then
                    NumUpDwn_LowWarn_Snd2.Value = MyNumUpVal - 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd2.Value) Then
                    NumUpDwn_LowAlrm_Snd2.Value = MyNumUpVal - 0.2
                End If

            ElseIf MyNumUpName = "NumUpDwn_HighAlrm_Snd2" Then

                Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(1))
                TrckBr_HighAlrm_Snd2.Value = CInt(MyNumUpVal * 10)

                ' Each downward push re-enters the handler for the changed box, which checks its
                ' own lower neighbours before this call reaches the next comparison.
                If MyNumUpVal <= CDbl(NumUpDwn_HighWarn_Snd2.Value) Then
                    NumUpDwn_HighWarn_Snd2.Value = MyNumUpVal - 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowWarn_Snd2.Value) Then
                    NumUpDwn_LowWarn_Snd2.Value = MyNumUpVal - 0.2
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd2.Value) Then
                    NumUpDwn_LowAlrm_Snd2.Value = MyNumUpVal - 0.3
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Snd3 version, using index 2 of SndTypIx. Its boxes are the ones the Snd3 checkbox handler
    ''' enables and disables. Setting Value from code still moves a disabled box, so the pushes
    ''' reach it anyway.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged

        Dim MyNumUp As NumericUpDown
        Dim MyNumUpVal As Double
        Dim MyNumUpName As String

        If AllEvntEnb Then
            MyNumUp = DirectCast(sender, NumericUpDown)
            MyNumUpVal = MyNumUp.Value
            MyNumUpName = MyNumUp.Name

            If MyNumUpName = "NumUpDwn_LowAlrm_Snd3" Then

                Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(2))
                ' A value of 7.25 gives CInt(72.5) = 72, because CInt rounds halves to the even
                ' integer.
                TrckBr_LowAlrm_Snd3.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_LowWarn_Snd3.Value) Then
                    NumUpDwn_LowWarn_Snd3.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighWarn_Snd3.Value) Then
                    NumUpDwn_HighWarn_Snd3.Value = MyNumUpVal + 0.2
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd3.Value) Then
                    NumUpDwn_HighAlrm_Snd3.Value = MyNumUpVal + 0.3
                End If

            ElseIf MyNumUpName = "NumUpDwn_LowWarn_Snd3" Then

                Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(2))
                TrckBr_LowWarn_Snd3.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_HighWarn_Snd3.Value) Then
                    NumUpDwn_HighWarn_Snd3.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd3.Value) Then
                    NumUpDwn_HighAlrm_Snd3.Value = MyNumUpVal + 0.2
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd3.Value) Then
                    NumUpDwn_LowAlrm_Snd3.Value = MyNumUpVal - 0.1
                End If

            ElseIf MyNumUpName = "NumUpDwn_HighWarn_Snd3" Then

                Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(2))
                TrckBr_HighWarn_Snd3.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal >= CDbl(NumUpDwn_HighAlrm_Snd3.Value) Then
                    NumUpDwn_HighAlrm_Snd3.Value = MyNumUpVal + 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowWarn_Snd3.Value) Then
                    NumUpDwn_LowWarn_Snd3.Value = MyNumUpVal - 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd3.Value) Then
                    NumUpDwn_LowAlrm_Snd3.Value = MyNumUpVal - 0.2
                End If

            ElseIf MyNumUpName = "NumUpDwn_HighAlrm_Snd3" Then

                Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(MyNumUpVal, objSenderChart_Glb.SndTypIx(2))
                TrckBr_HighAlrm_Snd3.Value = CInt(MyNumUpVal * 10)

                If MyNumUpVal <= CDbl(NumUpDwn_HighWarn_Snd3.Value) Then
                    NumUpDwn_HighWarn_Snd3.Value = MyNumUpVal - 0.1
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowWarn_Snd3.Value) Then
                    NumUpDwn_LowWarn_Snd3.Value = MyNumUpVal - 0.2
                End If

                If MyNumUpVal <= CDbl(NumUpDwn_LowAlrm_Snd3.Value) Then
                    NumUpDwn_LowAlrm_Snd3.Value = MyNumUpVal - 0.3
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Converts a dragged Snd1 track bar position back into a threshold by dividing by 10, so 123
    ''' becomes 12.3. The matching box's ValueChanged handler then updates the label, writes 123
    ''' back and applies the ordering pushes. Scroll is raised by mouse or keyboard movement, not by
    ''' code setting Value, so the write-back does not loop.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll

        Dim MyTrackBar As TrackBar
        Dim MyTrackBarVal As Double
        Dim MyTrackBarName As String

        If AllEvntEnb Then

            MyTrackBar = DirectCast(sender, TrackBar)
            MyTrackBarVal = MyTrackBar.Value
            MyTrackBarName = MyTrackBar.Name

            If MyTrackBarName = "TrckBr_LowAlrm_Snd1" Then
                ' The quotient must lie within the box's Minimum..Maximum, or the
                ' NumericUpDown.Value setter throws ArgumentOutOfRangeException.
                NumUpDwn_LowAlrm_Snd1.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_LowWarn_Snd1" Then
                NumUpDwn_LowWarn_Snd1.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_HighWarn_Snd1" Then
                NumUpDwn_HighWarn_Snd1.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_HighAlrm_Snd1" Then
                NumUpDwn_HighAlrm_Snd1.Value = MyTrackBarVal / 10
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same conversion for the Snd2 track bars. An ordering push can move a different track bar
    ''' than the one being dragged.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll

        Dim MyTrackBar As TrackBar
        Dim MyTrackBarVal As Double
        Dim MyTrackBarName As String

        If AllEvntEnb Then

            MyTrackBar = DirectCast(sender, TrackBar)
            MyTrackBarVal = MyTrackBar.Value
            MyTrackBarName = MyTrackBar.Name

            If MyTrackBarName = "TrckBr_LowAlrm_Snd2" Then
                NumUpDwn_LowAlrm_Snd2.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_LowWarn_Snd2" Then
                NumUpDwn_LowWarn_Snd2.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_HighWarn_Snd2" Then
                NumUpDwn_HighWarn_Snd2.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_HighAlrm_Snd2" Then
                NumUpDwn_HighAlrm_Snd2.Value = MyTrackBarVal / 10
            End If
        End If

    End Sub

    ''' <summary>
    ''' Snd3 track bars are converted and routed the same way, matched by literal names.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll

        Dim MyTrackBar As TrackBar
        Dim MyTrackBarVal As Double
        Dim MyTrackBarName As String

        If AllEvntEnb Then

            MyTrackBar = DirectCast(sender, TrackBar)
            MyTrackBarVal = MyTrackBar.Value
            MyTrackBarName = MyTrackBar.Name

            If MyTrackBarName = "TrckBr_LowAlrm_Snd3" Then
                NumUpDwn_LowAlrm_Snd3.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_LowWarn_Snd3" Then
                NumUpDwn_LowWarn_Snd3.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_HighWarn_Snd3" Then
                NumUpDwn_HighWarn_Snd3.Value = MyTrackBarVal / 10
            ElseIf MyTrackBarName = "TrckBr_HighAlrm_Snd3" Then
                NumUpDwn_HighAlrm_Snd3.Value = MyTrackBarVal / 10
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies a new sender type to panel 0. Index 0 disables the panel's groups, name box, edit
    ''' button and input-type list, and empties that list; SndTypIx is left unchanged. Any other
    ''' index enables them, allows the name box only from index 13 up, reloads the input-type list
    ''' from one of three string lists and stores that list's number in SndTypIx(0).
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged

        Dim SelIx, SenderIx As Integer

        If AllEvntEnb Then


            SenderIx = 0
            SelIx = CmbBx_SndTyp_Snd1.SelectedIndex

            If SelIx = 0 Then

                GrpBx_Alrm_Snd1.Enabled = False
                GrpBx_Str_Snd1.Enabled = False
                GrpBx_AlrmLvl_Snd1.Enabled = False
                MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Items.Clear()

            Else

                GrpBx_Alrm_Snd1.Enabled = True
                GrpBx_Str_Snd1.Enabled = True
                GrpBx_AlrmLvl_Snd1.Enabled = True
                If SelIx >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If

                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True

                ' Mapping: indices 1, 2 and 13 load SndPresTypeStrXML (type 0); 3, 4, 7 to 12 and
                ' 14 load SndTempTypeStrXML (type 1); 5, 6 and 15 load SndPercTypeStrXML (type 2).
                ' An index above 15 matches no branch, so the list and SndTypIx keep their
                ' previous contents.
                If SelIx < 3 Or SelIx = 13 Then

                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Clear leaves the selection at -1, so selecting item 0 raises
                    ' SelectedIndexChanged and runs the input-type handler at once. That happens
                    ' before the next line stores the new type, so the handler still sees the old
                    ' SndTypIx(0).
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0

                ElseIf (SelIx < 5 And SelIx > 2) Or (SelIx > 6 And SelIx < 13) Or SelIx = 14 Then

                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1

                ElseIf (SelIx < 7 And SelIx > 4) Or SelIx = 15 Then

                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2

                End If

                ' Runs after SndTypIx(0) is set, so the refresh sees the new type index.
                Rfrsh_Snd1_ValLbl()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Panel 1 counterpart with SenderIx = 1. For example, index 14 enables the name box, loads
    ''' SndTempTypeStrXML and stores 1 in SndTypIx(1).
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged

        Dim SelIx, SenderIx As Integer

        If AllEvntEnb Then

            SenderIx = 1
            SelIx = CmbBx_SndTyp_Snd2.SelectedIndex

            If SelIx = 0 Then

                GrpBx_Alrm_Snd2.Enabled = False
                GrpBx_Str_Snd2.Enabled = False
                GrpBx_AlrmLvl_Snd2.Enabled = False
                MskdTxtBx_SndName_Snd2.Enabled = False
                Btn_GrphEdit_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Items.Clear()

            Else

                GrpBx_Alrm_Snd2.Enabled = True
                GrpBx_Str_Snd2.Enabled = True
                GrpBx_AlrmLvl_Snd2.Enabled = True
                ' The name box is editable only for indices 13 and above; 1 through 12 disable it.
                If SelIx >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If

                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True

                If SelIx < 3 Or SelIx = 13 Then

                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    ' Stored after the nested input-type handler has already run from the
                    ' SelectedIndex assignment above.
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0

                ElseIf (SelIx < 5 And SelIx > 2) Or (SelIx > 6 And SelIx < 13) Or SelIx = 14 Then

                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1

                ElseIf (SelIx < 7 And SelIx > 4) Or SelIx = 15 Then

                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2

                End If

                Rfrsh_Snd2_ValLbl()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Panel 2 counterpart. Index 5, for example, loads SndPercTypeStrXML, selects its first item
    ''' and sets SndTypIx(2) to 2 before Rfrsh_Snd3_ValLbl runs.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged

        Dim SelIx, SenderIx As Integer

        If AllEvntEnb Then

            SenderIx = 2
            SelIx = CmbBx_SndTyp_Snd3.SelectedIndex

            ' This disabling path empties the input list but keeps SndTypIx(2), so the Snd3
            ' threshold labels keep formatting with the last chosen type.
            If SelIx = 0 Then

                GrpBx_Alrm_Snd3.Enabled = False
                GrpBx_Str_Snd3.Enabled = False
                GrpBx_AlrmLvl_Snd3.Enabled = False
                MskdTxtBx_SndName_Snd3.Enabled = False
                Btn_GrphEdit_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Items.Clear()


            Else

                GrpBx_Alrm_Snd3.Enabled = True
                GrpBx_Str_Snd3.Enabled = True
                GrpBx_AlrmLvl_Snd3.Enabled = True
                If SelIx >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True

                If SelIx < 3 Or SelIx = 13 Then

                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 0

                ElseIf (SelIx < 5 And SelIx > 2) Or (SelIx > 6 And SelIx < 13) Or SelIx = 14 Then

                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 1

                ElseIf (SelIx < 7 And SelIx > 4) Or SelIx = 15 Then

                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderIx) = 2

                End If

                Rfrsh_Snd3_ValLbl()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Reacts to a new input type for sender 0, including the automatic selection made by the
    ''' sender-type handler. The text "---" skips FindIndexSetSenderTable, but SetMaxValSndCntrl(0)
    ''' runs for every change while AllEvntEnb is True. SelectedItem is dereferenced directly, so
    ''' this path needs an item to be selected.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged

        Dim SenderIx As Integer

        If AllEvntEnb Then

            SenderIx = 0

            If Not CmbBx_InpTyp_Snd1.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, SenderIx)
            End If

            'Set Maximum Value Sender Control
            SetMaxValSndCntrl(SenderIx)

        End If

    End Sub

    ''' <summary>
    ''' Sender 1 counterpart: passes the selected text and index 1 to FindIndexSetSenderTable unless
    ''' the text is "---", then calls SetMaxValSndCntrl(1).
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged

        Dim SenderIx As Integer

        If AllEvntEnb Then

            SenderIx = 1

            If Not CmbBx_InpTyp_Snd2.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, SenderIx)
            End If

            'Set Maximum Value Sender Control
            SetMaxValSndCntrl(SenderIx)

        End If

    End Sub

    ''' <summary>
    ''' Sender 2 counterpart. It runs on each reload of CmbBx_InpTyp_Snd3 by the sender-type
    ''' handler, before SndTypIx(2) receives its new value.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged

        Dim SenderIx As Integer

        If AllEvntEnb Then

            SenderIx = 2

            ' Only the exact text "---" bypasses the table lookup; any other item text is passed
            ' on as it stands.
            If Not CmbBx_InpTyp_Snd3.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, SenderIx)
            End If

            'Set Maximum Value Sender Control
            SetMaxValSndCntrl(SenderIx)

        End If

    End Sub


End Class
End Namespace
