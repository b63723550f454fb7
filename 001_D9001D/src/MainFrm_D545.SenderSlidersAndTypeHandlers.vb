' Keeps each sender's four alarm thresholds (LowAlrm, LowWarn, HighWarn, HighAlrm) in step across
' numeric boxes, trackbars and value labels, and sets up a sender's panel when its type combo box
' changes. A numeric box change writes its label through CnvrtUnitToUnitStr and its trackbar at
' ten steps per unit. It then pushes any neighbouring threshold it has crossed, so the order
' LowAlrm < LowWarn < HighWarn < HighAlrm comes back; each push raises ValueChanged again and can
' cascade. A trackbar scroll only divides by ten and writes the numeric box, leaving the rest to
' the ValueChanged path. A type change picks one of three input-type lists and stores 0, 1 or 2 in
' objSenderChart_Glb.SndTypIx, the array the label formatting reads. Every handler here does
' nothing while the shared AllEvntEnb flag is False.
Option Strict Off
Option Explicit On

Imports System.Windows
Imports System.Xml.Serialization
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Event Functions"

    ''' <summary>
    ''' Serves all four threshold boxes of sender 7 and tells them apart by control Name.
    ''' SndTypIx(6) is sender 7's slot, because the array is zero-based (sender 1 uses slot 0). A
    ''' box assigned inside a case is one of the four this handler serves, so the handler runs again
    ''' for that box before the outer case goes on to its next check.
    ''' </summary>
    Private Sub NumUpDwn_Snd7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd7.ValueChanged, NumUpDwn_LowWarn_Snd7.ValueChanged, NumUpDwn_HighWarn_Snd7.ValueChanged, NumUpDwn_HighAlrm_Snd7.ValueChanged
        ' When the flag is False the handler leaves every control alone, so code can set these
        ' boxes without the sync and push logic reacting.
        If AllEvntEnb = True Then
            ' Option Strict Off allows this implicit cast from Object. It holds because only
            ' NumericUpDown controls appear in the Handles list.
            Dim SndrNumUpDwn As NumericUpDown = sender
            ' The Decimal value becomes Double here. Under Option Strict Off, the Double sums
            ' assigned below turn back into Decimal without an explicit conversion.
            Dim SndrVal = Convert.ToDouble(SndrNumUpDwn.Value)
            Dim SenderName = SndrNumUpDwn.Name
            ' The case strings must match the designer names exactly. A box whose Name matches no
            ' case has its change ignored.
            Select Case SenderName
                Case "NumUpDwn_LowAlrm_Snd7"
                    ' The unit text depends on sender 7's entry in SndTypIx, which the type combo
                    ' handlers write. A type change therefore needs a label refresh to show the
                    ' new unit.
                    Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(6))
                    ' Ten trackbar steps per unit: 12.3 gives 123. CInt rounds to nearest, with
                    ' ties to even. A product outside the trackbar's Minimum..Maximum makes the
                    ' setter throw ArgumentOutOfRangeException. Setting Value in code does not
                    ' raise Scroll, so this never loops back into TrckBr_Snd7_Scroll.
                    TrckBr_LowAlrm_Snd7.Value = CInt(SndrVal * 10)   ' ตั้งค่า Tracbar ให้ตรงกัน
                    ' Example: LowWarn 4, HighWarn 6, HighAlrm 8, and LowAlrm raised to 7.0.
                    ' LowWarn becomes 7.1. The nested LowWarn run then lifts HighWarn to 7.2. Back
                    ' here, the next two checks read the current values (7.2 and 8), so no further
                    ' push happens. The result is 7.0, 7.1, 7.2, 8.
                    If SndrVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then    ' ตั้งค่า LowWarn Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        ' This assignment re-enters the handler for LowWarn, which updates that
                        ' label and trackbar and pushes its own neighbours. A value beyond the
                        ' box's Minimum or Maximum throws ArgumentOutOfRangeException.
                        NumUpDwn_LowWarn_Snd7.Value = SndrVal + 0.1
                    End If
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then      ' ตั้งค่า HighWarn Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        ' The 0.2 offset leaves room for LowWarn at +0.1 between them. It is
                        ' applied only if the LowWarn cascade has not already moved HighWarn above
                        ' the new value.
                        NumUpDwn_HighWarn_Snd7.Value = SndrVal + 0.2
                    End If
                    ' The 0.3 offset keeps HighAlrm above both warnings when all three must move,
                    ' for example 5.0 giving 5.1, 5.2 and 5.3.
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then    ' ตั้งค่า HighAlrm Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighAlrm_Snd7.Value = SndrVal + 0.3
                    End If

                ' LowWarn sits in the middle of the chain, so it can push up (HighWarn, HighAlrm)
                ' and down (LowAlrm).
                Case "NumUpDwn_LowWarn_Snd7"
                    Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_LowWarn_Snd7.Value = CInt(SndrVal * 10)
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then    ' ตั้งค่า HighWarn Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighWarn_Snd7.Value = SndrVal + 0.1
                    End If
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then    ' ตั้งค่า HighAlrm Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighAlrm_Snd7.Value = SndrVal + 0.2
                    End If
                    ' The test uses <= because LowAlrm must stay strictly below. LowWarn 3.0 with
                    ' LowAlrm 3.0 moves LowAlrm to 2.9.
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then    ' ตั้งค่า LowAlrm Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowAlrm_Snd7.Value = SndrVal - 0.1
                    End If

                ' Mirrors the LowWarn case: one box to push up, two to push down, with offsets
                ' that grow with distance in the chain.
                Case "NumUpDwn_HighWarn_Snd7"
                    Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighWarn_Snd7.Value = CInt(SndrVal * 10)
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then    ' ตั้งค่า HighAlrm Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighAlrm_Snd7.Value = SndrVal + 0.1
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then    ' ตั้งค่า LowWarn Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowWarn_Snd7.Value = SndrVal - 0.1
                    End If
                    ' The offset is 0.2 because LowWarn may already have been pushed to 0.1 below,
                    ' keeping the two lows apart.
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then    ' ตั้งค่า LowAlrm Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowAlrm_Snd7.Value = SndrVal - 0.2
                    End If

                ' HighAlrm is the top of the chain, so it only pushes the other three down, by
                ' 0.1, 0.2 and 0.3. For example, 5.0 pushes them to 4.9, 4.8 and 4.7 if they were
                ' above.
                Case "NumUpDwn_HighAlrm_Snd7"
                    Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighAlrm_Snd7.Value = CInt(SndrVal * 10)
                    If SndrVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then    ' ตั้งค่า HighWarn Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_HighWarn_Snd7.Value = SndrVal - 0.1
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then    ' ตั้งค่า LowWarn Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowWarn_Snd7.Value = SndrVal - 0.2
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then    ' ตั้งค่า LowAlrm Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowAlrm_Snd7.Value = SndrVal - 0.3
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 8 copy of the handler above. It uses SndTypIx(7), the eighth slot, for unit text, and
    ''' the same push offsets and cascade order.
    ''' </summary>
    Private Sub NumUpDwn_Snd8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd8.ValueChanged, NumUpDwn_LowWarn_Snd8.ValueChanged, NumUpDwn_HighWarn_Snd8.ValueChanged, NumUpDwn_HighAlrm_Snd8.ValueChanged
        If AllEvntEnb = True Then
            Dim SndrNumUpDwn As NumericUpDown = sender
            Dim SndrVal = Convert.ToDouble(SndrNumUpDwn.Value)
            Dim SenderName = SndrNumUpDwn.Name
            Select Case SenderName
                Case "NumUpDwn_LowAlrm_Snd8"
                    Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(7))
                    ' For example, 4.5 gives trackbar 45. The same range rule applies: the
                    ' trackbar setter throws outside its Minimum..Maximum.
                    TrckBr_LowAlrm_Snd8.Value = CInt(SndrVal * 10)   ' ตั้งค่า Tracbar ให้ตรงกัน
                    If SndrVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then    ' ตั้งค่า LowWarn Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_LowWarn_Snd8.Value = SndrVal + 0.1
                    End If
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then      ' ตั้งค่า HighWarn Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighWarn_Snd8.Value = SndrVal + 0.2
                    End If
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then    ' ตั้งค่า HighAlrm Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighAlrm_Snd8.Value = SndrVal + 0.3
                    End If

                ' Any push made here re-enters this same handler for the pushed box, so sender 8's
                ' labels and trackbars follow every cascaded change.
                Case "NumUpDwn_LowWarn_Snd8"
                    Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_LowWarn_Snd8.Value = CInt(SndrVal * 10)
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then    ' ตั้งค่า HighWarn Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighWarn_Snd8.Value = SndrVal + 0.1
                    End If
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then    ' ตั้งค่า HighAlrm Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighAlrm_Snd8.Value = SndrVal + 0.2
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then    ' ตั้งค่า LowAlrm Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowAlrm_Snd8.Value = SndrVal - 0.1
                    End If

                Case "NumUpDwn_HighWarn_Snd8"
                    Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_HighWarn_Snd8.Value = CInt(SndrVal * 10)
                    If SndrVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then    ' ตั้งค่า HighAlrm Value NumUpdwn และ Trackbar ต้องสูงกว่า
                        NumUpDwn_HighAlrm_Snd8.Value = SndrVal + 0.1
                    End If
                    ' Downward pushes subtract from the new value, so they can take a box below
                    ' its Minimum. The NumericUpDown setter rejects that with an exception.
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then    ' ตั้งค่า LowWarn Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowWarn_Snd8.Value = SndrVal - 0.1
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then    ' ตั้งค่า LowAlrm Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowAlrm_Snd8.Value = SndrVal - 0.2
                    End If

                Case "NumUpDwn_HighAlrm_Snd8"
                    Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(SndrVal, objSenderChart_Glb.SndTypIx(7))
                    ' A trackbar write from here does not raise Scroll, so the pair cannot
                    ' ping-pong.
                    TrckBr_HighAlrm_Snd8.Value = CInt(SndrVal * 10)
                    If SndrVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then    ' ตั้งค่า HighWarn Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_HighWarn_Snd8.Value = SndrVal - 0.1
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then    ' ตั้งค่า LowWarn Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowWarn_Snd8.Value = SndrVal - 0.2
                    End If
                    If SndrVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then    ' ตั้งค่า LowAlrm Value NumUpdwn และ Trackbar ต้องต่ำกว่า
                        NumUpDwn_LowAlrm_Snd8.Value = SndrVal - 0.3
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only by mouse or keyboard moves, not by setting Value in code. Only user
    ''' drags reach here. The numeric box write raises that box's ValueChanged, where label,
    ''' trackbar and neighbour pushes are handled.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_LowAlrm_Snd1.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            ' In VB, / is always floating-point division, so trackbar 57 becomes 5.7, not 5.
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd1"
                    ' Throws ArgumentOutOfRangeException if the trackbar range divided by ten
                    ' reaches outside the box's Minimum..Maximum.
                    NumUpDwn_LowAlrm_Snd1.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 2 copy. Each case writes only the box matching the scrolled bar, and the other
    ''' thresholds move only through that box's ValueChanged handling.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, TrckBr_LowAlrm_Snd2.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 3 copy. The Select Case on Name matters because all four bars share this one handler.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_LowAlrm_Snd3.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 4 copy of the divide-by-ten mapping.
    ''' </summary>
    Private Sub TrckBr_Snd4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd4.Scroll, TrckBr_HighWarn_Snd4.Scroll, TrckBr_LowWarn_Snd4.Scroll, TrckBr_LowAlrm_Snd4.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd4"
                    NumUpDwn_LowAlrm_Snd4.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd4"
                    NumUpDwn_LowWarn_Snd4.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd4"
                    NumUpDwn_HighWarn_Snd4.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd4"
                    NumUpDwn_HighAlrm_Snd4.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 5 copy of the divide-by-ten mapping.
    ''' </summary>
    Private Sub TrckBr_Snd5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd5.Scroll, TrckBr_HighWarn_Snd5.Scroll, TrckBr_LowWarn_Snd5.Scroll, TrckBr_LowAlrm_Snd5.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd5"
                    NumUpDwn_LowAlrm_Snd5.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd5"
                    NumUpDwn_LowWarn_Snd5.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd5"
                    NumUpDwn_HighWarn_Snd5.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd5"
                    NumUpDwn_HighAlrm_Snd5.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 6 copy of the divide-by-ten mapping.
    ''' </summary>
    Private Sub TrckBr_Snd6_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd6.Scroll, TrckBr_HighWarn_Snd6.Scroll, TrckBr_LowWarn_Snd6.Scroll, TrckBr_LowAlrm_Snd6.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd6"
                    NumUpDwn_LowAlrm_Snd6.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd6"
                    NumUpDwn_LowWarn_Snd6.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd6"
                    NumUpDwn_HighWarn_Snd6.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd6"
                    NumUpDwn_HighAlrm_Snd6.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' For sender 7 the box write lands in NumUpDwn_Snd7_ValueChanged. That writes CInt(value*10)
    ''' back to this same bar (57 to 5.7 to 57), so the round trip keeps the bar where the user left
    ''' it. Dragging LowAlrm past LowWarn moves LowWarn's box and bar too.
    ''' </summary>
    Private Sub TrckBr_Snd7_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd7.Scroll, TrckBr_HighWarn_Snd7.Scroll, TrckBr_LowWarn_Snd7.Scroll, TrckBr_LowAlrm_Snd7.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd7"
                    NumUpDwn_LowAlrm_Snd7.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd7"
                    NumUpDwn_LowWarn_Snd7.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd7"
                    NumUpDwn_HighWarn_Snd7.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd7"
                    NumUpDwn_HighAlrm_Snd7.Value = SndrVal / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sender 8 copy. The box write lands in NumUpDwn_Snd8_ValueChanged, which does the pushes and
    ''' resets the bars of any moved neighbours.
    ''' </summary>
    Private Sub TrckBr_Snd8_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd8.Scroll, TrckBr_HighWarn_Snd8.Scroll, TrckBr_LowWarn_Snd8.Scroll, TrckBr_LowAlrm_Snd8.Scroll
        If AllEvntEnb = True Then
            Dim SndrTrkBr As TrackBar = sender
            Dim SndrVal As Double = SndrTrkBr.Value
            Dim SenderName = SndrTrkBr.Name
            Select Case SenderName
                Case "TrckBr_LowAlrm_Snd8"
                    NumUpDwn_LowAlrm_Snd8.Value = SndrVal / 10
                Case "TrckBr_LowWarn_Snd8"
                    NumUpDwn_LowWarn_Snd8.Value = SndrVal / 10
                Case "TrckBr_HighWarn_Snd8"
                    NumUpDwn_HighWarn_Snd8.Value = SndrVal / 10
                Case "TrckBr_HighAlrm_Snd8"
                    NumUpDwn_HighAlrm_Snd8.Value = SndrVal / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sets up sender 1's panel from the type index. Index 0 turns the panel off; any other index
    ''' turns it on, fills the input-type list and records the unit group in SndTypIx.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' Sender 1's zero-based slot in objSenderChart_Glb.SndTypIx.
            Dim i = 0
            ' Despite its name, this holds the Integer SelectedIndex, not text. With no selection
            ' it is -1, which is not 0, so it takes the enabled path and the first list.
            Dim SndTypStr = CmbBx_SndTyp_Snd1.SelectedIndex

            ' Index 0 disables every input for the sender and empties the input-type list.
            ' SndTypIx is not written on this path and keeps its last value.
            If SndTypStr = 0 Then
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
                ' The name box is editable only for index 13 and above. Lower indexes lock it.
                If SndTypStr >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True    ' if all equipment signal 
                Else

                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                ' Unit groups by index: 1, 2 and 13 use SndPresTypeStrXML (group 0). 3, 4, 7 to 12
                ' and 14 use SndTempTypeStrXML (group 1). 5, 6 and 15 use SndPercTypeStrXML (group
                ' 2). An index above 15 matches no branch and leaves both the list and SndTypIx as
                ' they were.
                If SndTypStr < 3 Or SndTypStr = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' The list is cleared and refilled first, so index 0 is the first entry of the
                    ' new list. An empty source list makes this assignment throw
                    ' ArgumentOutOfRangeException.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 0
                ElseIf SndTypStr < 5 And SndTypStr > 2 Or SndTypStr > 6 And SndTypStr < 13 Or SndTypStr = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 1
                ElseIf SndTypStr < 7 And SndTypStr > 4 Or SndTypStr = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 2
                End If
                ' Runs after SndTypIx has been written, so the values are relabelled with the unit
                ' group just chosen.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 2 copy of the type handler. The rules are the same; only the controls and the
    ''' SndTypIx slot differ.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' Slot 1 of SndTypIx is sender 2's. This must match the SndTypIx index used when
            ' sender 2's labels are formatted.
            Dim i = 1
            Dim SndTypStr = CmbBx_SndTyp_Snd2.SelectedIndex

            If SndTypStr = 0 Then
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
                If SndTypStr >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True    ' if all equipment signal 
                Else

                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                ' Index 13 shares group 0 with 1 and 2, so SndTypIx(1) becomes 0 for it as well.
                If SndTypStr < 3 Or SndTypStr = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 0
                ElseIf SndTypStr < 5 And SndTypStr > 2 Or SndTypStr > 6 And SndTypStr < 13 Or SndTypStr = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 1
                ElseIf SndTypStr < 7 And SndTypStr > 4 Or SndTypStr = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 2
                End If

                ' Called only when the type index is not 0. Disabling a sender leaves its labels
                ' as they were.
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 3 copy of the type handler, writing slot 2 of SndTypIx.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim i = 2
            Dim SndTypStr = CmbBx_SndTyp_Snd3.SelectedIndex

            If SndTypStr = 0 Then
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
                ' Indexes 13, 14 and 15 all unlock the name box, although they fall into three
                ' different unit groups.
                If SndTypStr >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True    ' if all equipment signal 
                Else

                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If SndTypStr < 3 Or SndTypStr = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 0
                ElseIf SndTypStr < 5 And SndTypStr > 2 Or SndTypStr > 6 And SndTypStr < 13 Or SndTypStr = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 1
                ElseIf SndTypStr < 7 And SndTypStr > 4 Or SndTypStr = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 2
                End If

                ' Refreshes sender 3's value labels once the new unit group is stored.
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 4 copy of the type handler, writing slot 3 of SndTypIx. Index 0 disables the panel
    ''' and clears its input-type list as for the other senders.
    ''' </summary>
    Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd4.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim i = 3
            Dim SndTypStr = CmbBx_SndTyp_Snd4.SelectedIndex

            If SndTypStr = 0 Then
                GrpBx_Alrm_Snd4.Enabled = False
                GrpBx_Str_Snd4.Enabled = False
                GrpBx_AlrmLvl_Snd4.Enabled = False
                MskdTxtBx_SndName_Snd4.Enabled = False
                Btn_GrphEdit_Snd4.Enabled = False
                CmbBx_InpTyp_Snd4.Enabled = False
                CmbBx_InpTyp_Snd4.Items.Clear()
            Else
                GrpBx_Alrm_Snd4.Enabled = True
                GrpBx_Str_Snd4.Enabled = True
                GrpBx_AlrmLvl_Snd4.Enabled = True
                ' Same rule as the other senders: the name box is editable only when the index is
                ' 13 or more.
                If SndTypStr >= 13 Then
                    MskdTxtBx_SndName_Snd4.Enabled = True    ' if all equipment signal 
                Else

                    MskdTxtBx_SndName_Snd4.Enabled = False
                End If
                Btn_GrphEdit_Snd4.Enabled = True
                CmbBx_InpTyp_Snd4.Enabled = True
                If SndTypStr < 3 Or SndTypStr = 13 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 0
                ElseIf SndTypStr < 5 And SndTypStr > 2 Or SndTypStr > 6 And SndTypStr < 13 Or SndTypStr = 14 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 1
                ElseIf SndTypStr < 7 And SndTypStr > 4 Or SndTypStr = 15 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(i) = 2
                End If
                ' Refreshes sender 4's value labels after SndTypIx(3) has been written for the new
                ' type.
                Rfrsh_Snd4_ValLbl()
            End If
        End If
    End Sub


#End Region

End Class
End Namespace
