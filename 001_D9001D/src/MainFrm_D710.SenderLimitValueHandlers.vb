Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports System.Math
Imports AquaGauge
Imports System.Management
Imports System.Net.Mime.MediaTypeNames

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region " Numeric UpDown Sender / Receiver Events "


    ''' <summary>
    ''' One handler serves all four limit controls of sensor 2 and keeps them in the order LowAlrm
    ''' &lt; LowWarn &lt; HighWarn &lt; HighAlrm. Each neighbour Value set below raises ValueChanged
    ''' again and re-enters this method for that neighbour. That call updates the neighbour's own
    ''' label and slider and pushes its neighbours in turn, so one change can ripple through all
    ''' four limits.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged
        ' When AllEvntEnb is False nothing runs. The label, the slider and the other limits keep
        ' their old values, and values set while it is off are not checked for order.
        If (AllEvntEnb) Then
            ' Only the four controls listed in Handles raise this event, so the sender is always a
            ' NumericUpDown.
            Dim objThis = CType(sender, NumericUpDown)
            ' Read once and then fixed. The tests below compare it with neighbours that may change
            ' while the ripple runs.
            Dim sngNmVal = CDbl(objThis.Value)
            ' Matching is by control Name with no Case Else, so a control renamed in the designer
            ' is passed over without any update.
            Select Case objThis.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' The unit index is zero-based: sensor 2 uses SndTypIx(1), sensor 3 uses
                    ' SndTypIx(2), and so on up to sensor 7 with SndTypIx(6).
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(1))
                    ' The slider works in tenths, so 12.3 becomes 123. The result must lie within
                    ' the slider's Minimum and Maximum, or the TrackBar Value setter throws
                    ' ArgumentOutOfRangeException.
                    TrckBr_LowAlrm_Snd2.Value = CInt(sngNmVal * 10)
                    ' Worked example of the ripple: LowWarn, HighWarn and HighAlrm are 4.0, 4.5
                    ' and 6.0, and LowAlrm is set to 5.0. LowWarn becomes 5.1, and its re-entry
                    ' pushes HighWarn to 5.2. Back here HighWarn now reads 5.2, so the next test
                    ' fails. The result is 5.0, 5.1, 5.2, 6.0.
                    If (sngNmVal >= CDbl(NumUpDwn_LowWarn_Snd2.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd2.Value = CDec(sngNmVal + 0.1)
                    End If
                    ' The neighbour is read again after the ripple above has run. So this only
                    ' fires for a limit that the earlier set did not already move above sngNmVal.
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd2.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd2.Value = CDec(sngNmVal + 0.2)
                    End If
                    ' The offsets grow by 0.1 for each position away (0.1, 0.2, 0.3), so limits
                    ' pushed by a single change stay in order and at least 0.1 apart. Equal values
                    ' are pushed as well, because the test is >=. The pushed value must lie within
                    ' that control's Minimum and Maximum, or the NumericUpDown Value setter throws
                    ' ArgumentOutOfRangeException.
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd2.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd2.Value = CDec(sngNmVal + 0.3)
                    End If
                ' LowWarn pushes both upper limits up and pulls LowAlrm down. All moves use the
                ' same 0.1-per-position spacing, so the limit just changed stays between its
                ' neighbours.
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CInt(sngNmVal * 10)
                    ' HighWarn goes to sngNmVal + 0.1, and its re-entry may in turn push HighAlrm
                    ' to sngNmVal + 0.2.
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd2.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd2.Value = CDec(sngNmVal + 0.1)
                    End If
                    ' Reached after the HighWarn ripple, so HighAlrm is usually already above
                    ' sngNmVal when that ripple moved it.
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd2.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd2.Value = CDec(sngNmVal + 0.2)
                    End If
                    ' Pulling LowAlrm to sngNmVal - 0.1 re-enters for LowAlrm. Its upward tests
                    ' then fail because LowWarn is already above it, so the change does not bounce
                    ' back to this control.
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd2.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd2.Value = CDec(sngNmVal - 0.1)
                    End If
                ' HighWarn mirrors LowWarn. It pushes HighAlrm up and pulls the two lower limits
                ' down.
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd2.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd2.Value = CDec(sngNmVal + 0.1)
                    End If
                    ' LowWarn goes to sngNmVal - 0.1, and its re-entry may pull LowAlrm to
                    ' sngNmVal - 0.2 before the next test reads it.
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd2.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd2.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd2.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd2.Value = CDec(sngNmVal - 0.2)
                    End If
                ' HighAlrm only pulls limits down, nearest first, 0.1 per position. With LowAlrm,
                ' LowWarn and HighWarn at 2.0, 3.5 and 4.0, setting HighAlrm to 3.0 gives HighWarn
                ' 2.9. Its re-entry then gives LowWarn 2.8, and the later tests here find nothing
                ' left to move: 2.0, 2.8, 2.9, 3.0.
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CInt(sngNmVal * 10)
                    ' Starting with the nearest limit lets its re-entry move the rest. The two
                    ' tests after this one then only act on limits that the ripple left at or
                    ' above sngNmVal.
                    If (sngNmVal <= CDbl(NumUpDwn_HighWarn_Snd2.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd2.Value = CDec(sngNmVal - 0.1)
                    End If
                    ' Compared with the live value, which the HighWarn ripple may already have
                    ' lowered below sngNmVal.
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd2.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd2.Value = CDec(sngNmVal - 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd2.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd2.Value = CDec(sngNmVal - 0.3)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules and ripple as the sensor 2 handler, applied to sensor 3, with unit index
    ''' SndTypIx(2).
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged
        If (AllEvntEnb) Then
            Dim objThis = CType(sender, NumericUpDown)
            Dim sngNmVal = CDbl(objThis.Value)
            Select Case objThis.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(2))
                    ' Tenths again: the slider must be able to hold ten times every value this
                    ' control allows.
                    TrckBr_LowAlrm_Snd3.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_LowWarn_Snd3.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd3.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd3.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd3.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd3.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd3.Value = CDec(sngNmVal + 0.3)
                    End If
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd3.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd3.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd3.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd3.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd3.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd3.Value = CDec(sngNmVal - 0.1)
                    End If
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd3.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd3.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd3.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd3.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd3.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd3.Value = CDec(sngNmVal - 0.2)
                    End If
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = CInt(sngNmVal * 10)
                    If (sngNmVal <= CDbl(NumUpDwn_HighWarn_Snd3.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd3.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd3.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd3.Value = CDec(sngNmVal - 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd3.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd3.Value = CDec(sngNmVal - 0.3)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules and ripple as the sensor 2 handler, applied to sensor 4, with unit index
    ''' SndTypIx(3).
    ''' </summary>
    Private Sub NumUpDwn_Snd4_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd4.ValueChanged, NumUpDwn_HighWarn_Snd4.ValueChanged, NumUpDwn_LowWarn_Snd4.ValueChanged, NumUpDwn_LowAlrm_Snd4.ValueChanged
        If (AllEvntEnb) Then
            Dim objThis = CType(sender, NumericUpDown)
            Dim sngNmVal = CDbl(objThis.Value)
            Select Case objThis.Name
                Case "NumUpDwn_LowAlrm_Snd4"
                    Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowAlrm_Snd4.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_LowWarn_Snd4.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd4.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd4.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd4.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd4.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd4.Value = CDec(sngNmVal + 0.3)
                    End If
                Case "NumUpDwn_LowWarn_Snd4"
                    Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowWarn_Snd4.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd4.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd4.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd4.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd4.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd4.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd4.Value = CDec(sngNmVal - 0.1)
                    End If
                Case "NumUpDwn_HighWarn_Snd4"
                    Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighWarn_Snd4.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd4.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd4.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd4.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd4.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd4.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd4.Value = CDec(sngNmVal - 0.2)
                    End If
                Case "NumUpDwn_HighAlrm_Snd4"
                    Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighAlrm_Snd4.Value = CInt(sngNmVal * 10)
                    If (sngNmVal <= CDbl(NumUpDwn_HighWarn_Snd4.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd4.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd4.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd4.Value = CDec(sngNmVal - 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd4.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd4.Value = CDec(sngNmVal - 0.3)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules and ripple as the sensor 2 handler, applied to sensor 5, with unit index
    ''' SndTypIx(4).
    ''' </summary>
    Private Sub NumUpDwn_Snd5_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd5.ValueChanged, NumUpDwn_HighWarn_Snd5.ValueChanged, NumUpDwn_LowWarn_Snd5.ValueChanged, NumUpDwn_LowAlrm_Snd5.ValueChanged
        If (AllEvntEnb) Then
            Dim objThis = CType(sender, NumericUpDown)
            Dim sngNmVal = CDbl(objThis.Value)
            Select Case objThis.Name
                Case "NumUpDwn_LowAlrm_Snd5"
                    Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowAlrm_Snd5.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_LowWarn_Snd5.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd5.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd5.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd5.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd5.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd5.Value = CDec(sngNmVal + 0.3)
                    End If
                Case "NumUpDwn_LowWarn_Snd5"
                    Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowWarn_Snd5.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd5.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd5.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd5.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd5.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd5.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd5.Value = CDec(sngNmVal - 0.1)
                    End If
                Case "NumUpDwn_HighWarn_Snd5"
                    Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighWarn_Snd5.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd5.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd5.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd5.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd5.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd5.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd5.Value = CDec(sngNmVal - 0.2)
                    End If
                Case "NumUpDwn_HighAlrm_Snd5"
                    Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighAlrm_Snd5.Value = CInt(sngNmVal * 10)
                    If (sngNmVal <= CDbl(NumUpDwn_HighWarn_Snd5.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd5.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd5.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd5.Value = CDec(sngNmVal - 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd5.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd5.Value = CDec(sngNmVal - 0.3)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules and ripple as the sensor 2 handler, applied to sensor 6, with unit index
    ''' SndTypIx(5).
    ''' </summary>
    Private Sub NumUpDwn_Snd6_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd6.ValueChanged, NumUpDwn_HighWarn_Snd6.ValueChanged, NumUpDwn_LowWarn_Snd6.ValueChanged, NumUpDwn_LowAlrm_Snd6.ValueChanged
        If (AllEvntEnb) Then
            Dim objThis = CType(sender, NumericUpDown)
            Dim sngNmVal = CDbl(objThis.Value)
            Select Case objThis.Name
                Case "NumUpDwn_LowAlrm_Snd6"
                    Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowAlrm_Snd6.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_LowWarn_Snd6.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd6.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd6.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd6.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd6.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd6.Value = CDec(sngNmVal + 0.3)
                    End If
                Case "NumUpDwn_LowWarn_Snd6"
                    Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowWarn_Snd6.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd6.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd6.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd6.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd6.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd6.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd6.Value = CDec(sngNmVal - 0.1)
                    End If
                Case "NumUpDwn_HighWarn_Snd6"
                    Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighWarn_Snd6.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd6.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd6.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd6.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd6.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd6.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd6.Value = CDec(sngNmVal - 0.2)
                    End If
                Case "NumUpDwn_HighAlrm_Snd6"
                    Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighAlrm_Snd6.Value = CInt(sngNmVal * 10)
                    If (sngNmVal <= CDbl(NumUpDwn_HighWarn_Snd6.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd6.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd6.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd6.Value = CDec(sngNmVal - 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd6.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd6.Value = CDec(sngNmVal - 0.3)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules and ripple as the sensor 2 handler, applied to sensor 7, with unit index
    ''' SndTypIx(6).
    ''' </summary>
    Private Sub NumUpDwn_Snd7_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_HighAlrm_Snd7.ValueChanged, NumUpDwn_HighWarn_Snd7.ValueChanged, NumUpDwn_LowWarn_Snd7.ValueChanged, NumUpDwn_LowAlrm_Snd7.ValueChanged
        If (AllEvntEnb) Then
            Dim objThis = CType(sender, NumericUpDown)
            Dim sngNmVal = CDbl(objThis.Value)
            Select Case objThis.Name
                Case "NumUpDwn_LowAlrm_Snd7"
                    Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_LowAlrm_Snd7.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_LowWarn_Snd7.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd7.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd7.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd7.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd7.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd7.Value = CDec(sngNmVal + 0.3)
                    End If
                Case "NumUpDwn_LowWarn_Snd7"
                    Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_LowWarn_Snd7.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighWarn_Snd7.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd7.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd7.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd7.Value = CDec(sngNmVal + 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd7.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd7.Value = CDec(sngNmVal - 0.1)
                    End If
                Case "NumUpDwn_HighWarn_Snd7"
                    Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighWarn_Snd7.Value = CInt(sngNmVal * 10)
                    If (sngNmVal >= CDbl(NumUpDwn_HighAlrm_Snd7.Value)) Then
                        ' Value of this NumericUpDown is Greater than other ones: so change other & move on
                        NumUpDwn_HighAlrm_Snd7.Value = CDec(sngNmVal + 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd7.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd7.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd7.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd7.Value = CDec(sngNmVal - 0.2)
                    End If
                Case "NumUpDwn_HighAlrm_Snd7"
                    Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(sngNmVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighAlrm_Snd7.Value = CInt(sngNmVal * 10)
                    If (sngNmVal <= CDbl(NumUpDwn_HighWarn_Snd7.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_HighWarn_Snd7.Value = CDec(sngNmVal - 0.1)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowWarn_Snd7.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowWarn_Snd7.Value = CDec(sngNmVal - 0.2)
                    End If
                    If (sngNmVal <= CDbl(NumUpDwn_LowAlrm_Snd7.Value)) Then
                        ' Value of this NumericUpDown is ||less||ser than other ones: so change other & move on
                        NumUpDwn_LowAlrm_Snd7.Value = CDec(sngNmVal - 0.3)
                    End If
            End Select
        End If
    End Sub

#End Region

End Class
End Namespace
