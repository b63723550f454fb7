' Keeps the four threshold settings of each sender (low alarm, low warning, high warning and high
' alarm) consistent across three controls apiece: a NumericUpDown holding the value, a label
' showing it through CnvrtUnitToUnitStr, and a TrackBar holding the value times ten. Each up-down
' handler mirrors the changed value into its label and track bar, then pushes any other threshold
' that breaks the strict order LowAlrm < LowWarn < HighWarn < HighAlrm to 0.1 per level away.
' Those pushes assign up-down values, which raise ValueChanged again and re-enter the same handler
' synchronously, so one edit can ripple through all four thresholds. Track bar Scroll handlers run
' the opposite way, dividing by ten into the up-down. Every handler does nothing unless the shared
' flag AllEvntEnb is True.
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D510
    ''' <summary>
    ''' One handler serves all four sender 2 up-downs and tells them apart by the control's Name
    ''' string, so a renamed control no longer matches any case and its changes are ignored. Labels
    ''' use SndTypIx(1), the zero-based slot that matches sender 2 here.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged _
                (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged _
                        , NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged

        Dim sender1 As NumericUpDown
        Dim selValue As Double
        Dim sPanNm As String

        ' AllEvntEnb is a gate shared by every handler in the class: while it is not True, a value
        ' change leaves the label, the track bar and the other thresholds untouched, so code can
        ' write several values without setting off ordering pushes.
        If AllEvntEnb = True Then
            sender1 = CType(sender, NumericUpDown)
            ' Decimal is taken to Double so the comparisons and offset sums below run in Double,
            ' and each result goes back to Decimal through CType.
            selValue = Convert.ToDouble(sender1.Value)
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' The label text comes from CnvrtUnitToUnitStr, given the raw value and this
                    ' sender's SndTypIx entry.
                    Lbl_Val_LowAlrm_Snd2.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(1))
                    ' The track bar works in tenths, so 12.3 becomes 123; CInt rounds halves to
                    ' even, so 12.25 gives 122. The result must lie inside the track bar's
                    ' Minimum..Maximum, or the setter throws ArgumentOutOfRangeException. Setting
                    ' Value from code does not raise Scroll, so this does not loop back through
                    ' TrckBr_Snd2_Scroll.
                    TrckBr_LowAlrm_Snd2.Value = CInt(selValue * 10)

                    ' A low alarm that reaches or passes a higher threshold pushes that threshold
                    ' just above it: 0.1, 0.2 and 0.3 above for the three higher levels. Because
                    ' the test is >=, an equal value also counts as a clash.
                    If selValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
                        ' This assignment raises ValueChanged for LowWarn, which re-enters this
                        ' handler before the next check runs. Example: starting from 3.0, 4.0,
                        ' 4.5, 4.8 and setting LowAlrm to 5.0, the nested calls give LowWarn 5.1,
                        ' HighWarn 5.2 and HighAlrm 5.3. The two checks below then find nothing
                        ' left to change.
                        NumUpDwn_LowWarn_Snd2.Value = CType(selValue + 0.1, Decimal)
                    End If
                    ' This check changes something only if the nested LowWarn call has not already
                    ' moved HighWarn above selValue.
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
                        NumUpDwn_HighWarn_Snd2.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
                        NumUpDwn_HighAlrm_Snd2.Value = CType(selValue + 0.3, Decimal)
                    End If
                ' Low warning has neighbours on both sides: it pushes the two higher thresholds up
                ' and pulls the low alarm down.
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
                        NumUpDwn_HighWarn_Snd2.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
                        NumUpDwn_HighAlrm_Snd2.Value = CType(selValue + 0.2, Decimal)
                    End If
                    ' Example: with LowAlrm at 2.0, lowering LowWarn to 2.0 meets the <= test and
                    ' sets LowAlrm to 1.9. The nested LowAlrm call then finds 1.9 below every
                    ' other threshold and stops.
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
                        NumUpDwn_LowAlrm_Snd2.Value = CType(selValue - 0.1, Decimal)
                    End If
                ' The high warning case mirrors the low warning one: the single threshold above
                ' moves up by 0.1, and the two below move down by 0.1 and 0.2.
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then
                        NumUpDwn_HighAlrm_Snd2.Value = CType(selValue + 0.1, Decimal)
                    End If
                    ' Example: with LowAlrm 3.0 and LowWarn 4.0, dropping HighWarn to 3.9 sets
                    ' LowWarn to 3.8. The nested call changes nothing, and the next check (3.9 <=
                    ' 3.0) is false, so the result is 3.0, 3.8, 3.9.
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
                        NumUpDwn_LowWarn_Snd2.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
                        NumUpDwn_LowAlrm_Snd2.Value = CType(selValue - 0.2, Decimal)
                    End If
                ' Lowering the high alarm drags down every lower threshold that meets or exceeds
                ' it, to 0.1, 0.2 and 0.3 below.
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CInt(selValue * 10)

                    ' Example: with 1.0, 1.5, 2.5 and HighAlrm set to 2.0, HighWarn becomes 1.9.
                    ' The nested call finds 1.9 above both low thresholds, so the final order is
                    ' 1.0, 1.5, 1.9, 2.0.
                    If selValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then
                        NumUpDwn_HighWarn_Snd2.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then
                        NumUpDwn_LowWarn_Snd2.Value = CType(selValue - 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then
                        ' If selValue is close to the up-down's Minimum, subtracting 0.3 can fall
                        ' below it, and NumericUpDown.Value then throws
                        ' ArgumentOutOfRangeException. The upward pushes behave the same way near
                        ' Maximum.
                        NumUpDwn_LowAlrm_Snd2.Value = CType(selValue - 0.3, Decimal)
                    End If
            End Select
        End If
    End Sub ' NumUpDwn_Snd2_ValueChanged
    ''' <summary>
    ''' The sender 3 handler repeats the sender 2 logic and takes its label text through
    ''' SndTypIx(2). A change to the ordering offsets has to be repeated in each of these per-sender
    ''' handlers to keep them alike.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged _
            (ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged _
                    , NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged

        Dim sender1 As NumericUpDown
        Dim selValue As Double
        Dim sPanNm As String

        ' When AllEvntEnb is not True nothing below runs, not even the label refresh, so the label
        ' and track bar can drift from the up-down until the next gated change.
        If AllEvntEnb = True Then
            sender1 = CType(sender, NumericUpDown)
            selValue = Convert.ToDouble(sender1.Value)
            sPanNm = sender1.Name

            ' Matching is on the designer Name, so only the four sender 3 up-downs listed in
            ' Handles reach a case.
            Select Case sPanNm
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = CInt(selValue * 10)

                    ' Pushes above the low alarm use offsets of 0.1, 0.2 and 0.3, one track bar
                    ' step (a tenth) per level, so the pushed values stay on the grid the track
                    ' bars can show.
                    If selValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
                        NumUpDwn_LowWarn_Snd3.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
                        NumUpDwn_HighWarn_Snd3.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
                        NumUpDwn_HighAlrm_Snd3.Value = CType(selValue + 0.3, Decimal)
                    End If
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(2))

                    ' CInt(selValue * 10) turns 4.7 into 47; a value with more than one decimal
                    ' place is rounded for the track bar only, while the up-down keeps the exact
                    ' Decimal.
                    TrckBr_LowWarn_Snd3.Value = CInt(selValue * 10)
                    ' Re-entrant path: the HighWarn assignment runs this handler again for
                    ' HighWarn, which may move HighAlrm before the check just below reads it.
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
                        NumUpDwn_HighWarn_Snd3.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
                        NumUpDwn_HighAlrm_Snd3.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
                        NumUpDwn_LowAlrm_Snd3.Value = CType(selValue - 0.1, Decimal)
                    End If
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = CInt(selValue * 10)

                    ' Example: with HighAlrm at 7.0, raising HighWarn to 7.0 meets the >= test and
                    ' sets HighAlrm to 7.1; the nested HighAlrm call sees every lower threshold
                    ' below 7.1 and stops.
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then
                        NumUpDwn_HighAlrm_Snd3.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
                        NumUpDwn_LowWarn_Snd3.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
                        NumUpDwn_LowAlrm_Snd3.Value = CType(selValue - 0.2, Decimal)
                    End If
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = CInt(selValue * 10)

                    ' A high alarm dropped to or below the high warning pulls it to 0.1 under;
                    ' each nested call then enforces the order among the thresholds it can see.
                    If selValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then
                        NumUpDwn_HighWarn_Snd3.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then
                        NumUpDwn_LowWarn_Snd3.Value = CType(selValue - 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then
                        NumUpDwn_LowAlrm_Snd3.Value = CType(selValue - 0.3, Decimal)
                    End If
            End Select
        End If
    End Sub ' NumUpDwn_Snd3_ValueChanged
    ''' <summary>
    ''' The sender 4 handler follows the same pattern as the sender 2 and 3 ones, reading
    ''' SndTypIx(3) for the label conversion.
    ''' </summary>
    Private Sub NumUpDwn_Snd4_ValueChanged _
            (ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_LowAlrm_Snd4.ValueChanged, NumUpDwn_LowWarn_Snd4.ValueChanged _
                    , NumUpDwn_HighWarn_Snd4.ValueChanged, NumUpDwn_HighAlrm_Snd4.ValueChanged

        Dim sender1 As NumericUpDown
        Dim selValue As Double
        Dim sPanNm As String

        ' Same gate as the other senders, so one flag stops updates for every sender at once.
        If AllEvntEnb = True Then
            sender1 = CType(sender, NumericUpDown)
            selValue = Convert.ToDouble(sender1.Value)
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "NumUpDwn_LowAlrm_Snd4"
                    Lbl_Val_LowAlrm_Snd4.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(3))
                    ' The track bar position is the up-down value in tenths, for example 0.5 to 5.
                    TrckBr_LowAlrm_Snd4.Value = CInt(selValue * 10)

                    ' Each threshold above is tested separately, and a nested ValueChanged can
                    ' settle later tests before they run, so often only the first assignment
                    ' fires.
                    If selValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then
                        NumUpDwn_LowWarn_Snd4.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then
                        NumUpDwn_HighWarn_Snd4.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then
                        NumUpDwn_HighAlrm_Snd4.Value = CType(selValue + 0.3, Decimal)
                    End If
                Case "NumUpDwn_LowWarn_Snd4"
                    Lbl_Val_LowWarn_Snd4.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowWarn_Snd4.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then
                        NumUpDwn_HighWarn_Snd4.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then
                        NumUpDwn_HighAlrm_Snd4.Value = CType(selValue + 0.2, Decimal)
                    End If
                    ' Lowering LowWarn to meet LowAlrm pulls the alarm to 0.1 below; with LowWarn
                    ' at 1.0, LowAlrm becomes 0.9.
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then
                        NumUpDwn_LowAlrm_Snd4.Value = CType(selValue - 0.1, Decimal)
                    End If
                Case "NumUpDwn_HighWarn_Snd4"
                    Lbl_Val_HighWarn_Snd4.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighWarn_Snd4.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then
                        NumUpDwn_HighAlrm_Snd4.Value = CType(selValue + 0.1, Decimal)
                    End If
                    ' HighWarn moving down onto LowWarn pulls LowWarn to 0.1 below, and its nested
                    ' call may in turn pull LowAlrm further down.
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then
                        NumUpDwn_LowWarn_Snd4.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then
                        NumUpDwn_LowAlrm_Snd4.Value = CType(selValue - 0.2, Decimal)
                    End If
                Case "NumUpDwn_HighAlrm_Snd4"
                    Lbl_Val_HighAlrm_Snd4.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighAlrm_Snd4.Value = CInt(selValue * 10)

                    ' The downward pushes run from the nearest level outward, so the nested call
                    ' for HighWarn can already fix LowWarn and LowAlrm before their own checks
                    ' here.
                    If selValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then
                        NumUpDwn_HighWarn_Snd4.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then
                        NumUpDwn_LowWarn_Snd4.Value = CType(selValue - 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then
                        NumUpDwn_LowAlrm_Snd4.Value = CType(selValue - 0.3, Decimal)
                    End If
            End Select
        End If
    End Sub ' NumUpDwn_Snd4_ValueChanged
    ''' <summary>
    ''' The sender 5 handler uses the same logic with SndTypIx(4); its label calls pass the
    ''' arguments on a single line but compute the same thing.
    ''' </summary>
    Private Sub NumUpDwn_Snd5_ValueChanged _
            (ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_LowAlrm_Snd5.ValueChanged, NumUpDwn_LowWarn_Snd5.ValueChanged _
                    , NumUpDwn_HighWarn_Snd5.ValueChanged, NumUpDwn_HighAlrm_Snd5.ValueChanged

        Dim sender1 As NumericUpDown
        Dim selValue As Double
        Dim sPanNm As String

        ' Nothing runs unless AllEvntEnb is True.
        If AllEvntEnb = True Then
            sender1 = CType(sender, NumericUpDown)
            selValue = Convert.ToDouble(sender1.Value)
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "NumUpDwn_LowAlrm_Snd5"
                    Lbl_Val_LowAlrm_Snd5.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(4))
                    ' Same tenths scaling as the other senders; 3.3 becomes 33.
                    TrckBr_LowAlrm_Snd5.Value = CInt(selValue * 10)

                    ' Example: LowAlrm 6.0 against LowWarn 6.0 counts as a clash because the test
                    ' is >=, so LowWarn becomes 6.1.
                    If selValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then
                        NumUpDwn_LowWarn_Snd5.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then
                        NumUpDwn_HighWarn_Snd5.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then
                        NumUpDwn_HighAlrm_Snd5.Value = CType(selValue + 0.3, Decimal)
                    End If
                Case "NumUpDwn_LowWarn_Snd5"
                    Lbl_Val_LowWarn_Snd5.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowWarn_Snd5.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then
                        NumUpDwn_HighWarn_Snd5.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then
                        NumUpDwn_HighAlrm_Snd5.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then
                        NumUpDwn_LowAlrm_Snd5.Value = CType(selValue - 0.1, Decimal)
                    End If
                Case "NumUpDwn_HighWarn_Snd5"
                    Lbl_Val_HighWarn_Snd5.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(4))
                    ' The high warning track bar follows the up-down value times ten, rounded by
                    ' CInt.
                    TrckBr_HighWarn_Snd5.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then
                        NumUpDwn_HighAlrm_Snd5.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then
                        NumUpDwn_LowWarn_Snd5.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then
                        NumUpDwn_LowAlrm_Snd5.Value = CType(selValue - 0.2, Decimal)
                    End If
                Case "NumUpDwn_HighAlrm_Snd5"
                    Lbl_Val_HighAlrm_Snd5.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighAlrm_Snd5.Value = CInt(selValue * 10)

                    ' Example: HighAlrm 4.0 against HighWarn 4.0 is a clash under <=, so HighWarn
                    ' becomes 3.9.
                    If selValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then
                        NumUpDwn_HighWarn_Snd5.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then
                        NumUpDwn_LowWarn_Snd5.Value = CType(selValue - 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then
                        NumUpDwn_LowAlrm_Snd5.Value = CType(selValue - 0.3, Decimal)
                    End If
            End Select
        End If
    End Sub ' NumUpDwn_Snd5_ValueChanged
    ''' <summary>
    ''' The sender 6 handler applies the same ordering rules with SndTypIx(5) as the unit index for
    ''' its labels.
    ''' </summary>
    Private Sub NumUpDwn_Snd6_ValueChanged _
            (ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_LowAlrm_Snd6.ValueChanged, NumUpDwn_LowWarn_Snd6.ValueChanged _
                    , NumUpDwn_HighWarn_Snd6.ValueChanged, NumUpDwn_HighAlrm_Snd6.ValueChanged

        Dim sender1 As NumericUpDown
        Dim selValue As Double
        Dim sPanNm As String

        ' Gate shared with every other handler; clearing AllEvntEnb disables them all together.
        If AllEvntEnb = True Then
            sender1 = CType(sender, NumericUpDown)
            selValue = Convert.ToDouble(sender1.Value)
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "NumUpDwn_LowAlrm_Snd6"
                    Lbl_Val_LowAlrm_Snd6.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowAlrm_Snd6.Value = CInt(selValue * 10)

                    ' After a low alarm push the spacing is at least 0.1 between neighbours, but a
                    ' gap of more than 0.1 is never closed, only an overlap.
                    If selValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then
                        NumUpDwn_LowWarn_Snd6.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then
                        NumUpDwn_HighWarn_Snd6.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then
                        NumUpDwn_HighAlrm_Snd6.Value = CType(selValue + 0.3, Decimal)
                    End If
                Case "NumUpDwn_LowWarn_Snd6"
                    Lbl_Val_LowWarn_Snd6.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowWarn_Snd6.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then
                        NumUpDwn_HighWarn_Snd6.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then
                        NumUpDwn_HighAlrm_Snd6.Value = CType(selValue + 0.2, Decimal)
                    End If
                    ' LowWarn at or below LowAlrm pulls the alarm to 0.1 under, for example 2.4
                    ' gives 2.3.
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then
                        NumUpDwn_LowAlrm_Snd6.Value = CType(selValue - 0.1, Decimal)
                    End If
                Case "NumUpDwn_HighWarn_Snd6"
                    Lbl_Val_HighWarn_Snd6.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighWarn_Snd6.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then
                        NumUpDwn_HighAlrm_Snd6.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then
                        NumUpDwn_LowWarn_Snd6.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then
                        NumUpDwn_LowAlrm_Snd6.Value = CType(selValue - 0.2, Decimal)
                    End If
                Case "NumUpDwn_HighAlrm_Snd6"
                    Lbl_Val_HighAlrm_Snd6.Text = _
                        CnvrtUnitToUnitStr(selValue, _
                                           objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighAlrm_Snd6.Value = CInt(selValue * 10)

                    ' The three downward pushes keep the 0.1 spacing per level below the new high
                    ' alarm.
                    If selValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then
                        NumUpDwn_HighWarn_Snd6.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then
                        NumUpDwn_LowWarn_Snd6.Value = CType(selValue - 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then
                        NumUpDwn_LowAlrm_Snd6.Value = CType(selValue - 0.3, Decimal)
                    End If
            End Select
        End If
    End Sub ' NumUpDwn_Snd6_ValueChanged
    ''' <summary>
    ''' The sender 7 handler has the same structure and passes SndTypIx(6), the last slot used in
    ''' these handlers, to the label conversion.
    ''' </summary>
    Private Sub NumUpDwn_Snd7_ValueChanged _
            (ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles NumUpDwn_LowAlrm_Snd7.ValueChanged, NumUpDwn_LowWarn_Snd7.ValueChanged _
                    , NumUpDwn_HighWarn_Snd7.ValueChanged, NumUpDwn_HighAlrm_Snd7.ValueChanged

        Dim sender1 As NumericUpDown
        Dim selValue As Double
        Dim sPanNm As String

        ' Skips everything while AllEvntEnb is not True.
        If AllEvntEnb = True Then
            sender1 = CType(sender, NumericUpDown)
            selValue = Convert.ToDouble(sender1.Value)
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "NumUpDwn_LowAlrm_Snd7"
                    Lbl_Val_LowAlrm_Snd7.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(6))
                    ' The track bar value is the up-down value times ten.
                    TrckBr_LowAlrm_Snd7.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then
                        NumUpDwn_LowWarn_Snd7.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then
                        NumUpDwn_HighWarn_Snd7.Value = CType(selValue + 0.2, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then
                        NumUpDwn_HighAlrm_Snd7.Value = CType(selValue + 0.3, Decimal)
                    End If
                Case "NumUpDwn_LowWarn_Snd7"
                    Lbl_Val_LowWarn_Snd7.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_LowWarn_Snd7.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then
                        NumUpDwn_HighWarn_Snd7.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then
                        NumUpDwn_HighAlrm_Snd7.Value = CType(selValue + 0.2, Decimal)
                    End If
                    ' Example: lowering LowWarn to 1.2 with LowAlrm 1.5 sets LowAlrm to 1.1.
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then
                        NumUpDwn_LowAlrm_Snd7.Value = CType(selValue - 0.1, Decimal)
                    End If
                Case "NumUpDwn_HighWarn_Snd7"
                    Lbl_Val_HighWarn_Snd7.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighWarn_Snd7.Value = CInt(selValue * 10)

                    If selValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd7.Value) Then
                        NumUpDwn_HighAlrm_Snd7.Value = CType(selValue + 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then
                        NumUpDwn_LowWarn_Snd7.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then
                        NumUpDwn_LowAlrm_Snd7.Value = CType(selValue - 0.2, Decimal)
                    End If
                Case "NumUpDwn_HighAlrm_Snd7"
                    Lbl_Val_HighAlrm_Snd7.Text = _
                        CnvrtUnitToUnitStr(selValue, objSenderChart_Glb.SndTypIx(6))
                    ' The high alarm track bar follows its up-down in tenths, like the others.
                    TrckBr_HighAlrm_Snd7.Value = CInt(selValue * 10)

                    If selValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd7.Value) Then
                        NumUpDwn_HighWarn_Snd7.Value = CType(selValue - 0.1, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd7.Value) Then
                        NumUpDwn_LowWarn_Snd7.Value = CType(selValue - 0.2, Decimal)
                    End If
                    If selValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd7.Value) Then
                        NumUpDwn_LowAlrm_Snd7.Value = CType(selValue - 0.3, Decimal)
                    End If
            End Select
        End If
    End Sub ' NumUpDwn_Snd7_ValueChanged
    ''' <summary>
    ''' This handler is the reverse path for sender 1. Scroll is raised when the user moves the
    ''' slider by mouse or keyboard, not when code sets Value, so the track bar writes from the
    ''' up-down handlers never come back here.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll _
                , TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll

        Dim sender1 As TrackBar
        Dim selValue As Double
        Dim sPanNm As String

        If AllEvntEnb = True Then
            sender1 = CType(sender, TrackBar)
            ' The Integer position is widened to Double, and dividing by 10.0 gives the tenths
            ' value: position 57 becomes 5.7.
            selValue = sender1.Value
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "TrckBr_LowAlrm_Snd1"
                    ' Assigning the up-down raises its ValueChanged only when the value really
                    ' changes, and that event carries the rest of the update chain. The value must
                    ' lie inside the up-down's Minimum..Maximum, or the setter throws.
                    NumUpDwn_LowAlrm_Snd1.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = CType(selValue / 10.0, Decimal)
            End Select
        End If
    End Sub ' TrckBr_Snd1_Scroll
    ''' <summary>
    ''' Moving a sender 2 track bar sets the up-down, whose ValueChanged runs
    ''' NumUpDwn_Snd2_ValueChanged. That handler writes CInt(value * 10) back to the same track bar,
    ''' which leaves the same position, and may move other thresholds, whose track bars follow
    ''' through their own nested calls.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll _
                , TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll

        Dim sender1 As TrackBar
        Dim selValue As Double
        Dim sPanNm As String

        ' With AllEvntEnb not True, the slider moves but its up-down is left unchanged.
        If AllEvntEnb = True Then
            sender1 = CType(sender, TrackBar)
            selValue = sender1.Value
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "TrckBr_LowAlrm_Snd2"
                    ' Example: position 123 gives 12.3. If LowWarn is 12.3 or lower, the up-down
                    ' handler pushes it to 12.4 and its track bar to 124.
                    NumUpDwn_LowAlrm_Snd2.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_HighAlrm_Snd2"
                    ' Dragging the high alarm down past lower thresholds makes them follow the
                    ' slider, 0.1 per level below it.
                    NumUpDwn_HighAlrm_Snd2.Value = CType(selValue / 10.0, Decimal)
            End Select
        End If
    End Sub ' TrckBr_Snd2_Scroll
    ''' <summary>
    ''' Moving a sender 3 track bar sets the sender 3 up-down, which sends the value through
    ''' NumUpDwn_Snd3_ValueChanged for the label, the track bar echo and the ordering pushes.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll _
                , TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll

        Dim sender1 As TrackBar
        Dim selValue As Double
        Dim sPanNm As String

        If AllEvntEnb = True Then
            sender1 = CType(sender, TrackBar)
            ' The position is in tenths, the same scale NumUpDwn_Snd3_ValueChanged writes back
            ' with CInt(selValue * 10).
            selValue = sender1.Value
            sPanNm = sender1.Name

            Select Case sPanNm
                Case "TrckBr_LowAlrm_Snd3"
                    ' Position 30 becomes 3.0. An up-down already at 3.0 raises no ValueChanged,
                    ' so nothing further runs.
                    NumUpDwn_LowAlrm_Snd3.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = CType(selValue / 10.0, Decimal)
                Case "TrckBr_HighAlrm_Snd3"
                    ' Like the other cases, the value passes through Double before CType to
                    ' Decimal; a whole-number position divided by ten gives at most one decimal
                    ' place.
                    NumUpDwn_HighAlrm_Snd3.Value = CType(selValue / 10.0, Decimal)
            End Select
        End If
    End Sub ' TrckBr_Snd3_Scroll
End Class
End Namespace
