' Keeps the four limit spinners (LowAlrm, LowWarn, HighWarn, HighAlrm) of each of six senders in
' rising order, and mirrors every limit into a label and a trackbar. Each sender has one
' ValueChanged handler shared by its four NumericUpDown controls. The handler picks a branch by
' the control's Name, rewrites that limit's label and trackbar, then moves any neighbouring limit
' the new value has reached or passed. Moving a neighbour sets its Value, which raises
' ValueChanged again and re-enters the same handler for that control, so one edit can cascade
' along the chain. All of this runs only while the shared flag AllEvntEnb is True.
Imports System.IO.Ports
Imports System.Drawing.Printing
Namespace D9001D
Partial Public Class MainFrmm

    ''' <summary>
    ''' Handles the four limit spinners of sender 1 and keeps LowAlrm &lt; LowWarn &lt; HighWarn
    ''' &lt; HighAlrm, at least 0.1 apart. A new value pushes the limits above it up when it reaches
    ''' or passes them, and the limits below it down likewise. Every pushed spinner raises its own
    ''' nested ValueChanged before this call goes on, and that nested call checks its own neighbours
    ''' against their current values.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(sender As Object, e As EventArgs) _
           Handles _
           NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, _
           NumUpDwn_HighWarn_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged

        ' When AllEvntEnb is False the whole body is skipped. Code that loads these spinners while
        ' the flag is off leaves the labels, trackbars and other limits as they were.
        If AllEvntEnb Then
            Dim objSelNumUpDwn As NumericUpDown, varValue As Double, varSelNam As String
            ' sender is one of the controls in the Handles clause. DirectCast throws
            ' InvalidCastException if it is not a NumericUpDown.
            objSelNumUpDwn = DirectCast(sender, NumericUpDown)
            ' NumericUpDown.Value is a Decimal. It is held as Double, so the offsets and scaling
            ' below use Double arithmetic. The results are converted back implicitly when assigned
            ' to the Decimal spinner values and the Integer trackbar values.
            varValue = Convert.ToDouble(objSelNumUpDwn.Value)
            varSelNam = objSelNumUpDwn.Name

            ' Branches are chosen by comparing Name with literal strings, so these must match the
            ' designer names exactly. A name that matches none of them changes nothing.
            If varSelNam = "NumUpDwn_LowAlrm_Snd1" Then

                ' The label shows the text CnvrtUnitToUnitStr returns for this value and the
                ' sender's SndTypIx entry. Index 0 belongs to sender 1, and each later handler
                ' uses the next index.
                Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(0))
                ' The trackbar holds the limit in tenths as an Integer: 12.3 becomes 123. The
                ' Double product is rounded to the nearest integer on assignment. The trackbar's
                ' Minimum and Maximum must cover ten times the spinner's range, because
                ' TrackBar.Value throws ArgumentOutOfRangeException outside them.
                TrckBr_LowAlrm_Snd1.Value = (varValue * 10)
                ' Low alarm is the bottom of the chain, so only upward pushes are checked.
                ' Example: with 4.0/6.0/8.0 above, setting 5.0 moves LowWarn to 5.1 and leaves the
                ' rest. The nested LowWarn event then finds 5.1 below 6.0 and above 5.0, and
                ' changes nothing more.
                If varValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then _
                   NumUpDwn_LowWarn_Snd1.Value = varValue + 0.1
                ' Offsets grow with distance (0.1, 0.2, 0.3), so each pushed limit stays 0.1 above
                ' the one below it even when this branch moves several.
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then _
                   NumUpDwn_HighWarn_Snd1.Value = varValue + 0.2
                ' Each test reads the spinner afresh, so a limit already moved by a nested event
                ' is left alone. From 4.0/6.0/8.0, setting LowAlrm to 9.0 ends as 9.0/9.1/9.2/9.3.
                ' HighWarn and HighAlrm are set inside the nested LowWarn and HighWarn events, and
                ' both tests here then fail.
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then _
                   NumUpDwn_HighAlrm_Snd1.Value = varValue + 0.3

            ElseIf varSelNam = "NumUpDwn_LowWarn_Snd1" Then

                ' Low warning sits second, so it checks both ways. Values at or above the high
                ' limits push them up by 0.1 and 0.2, and a value at or below LowAlrm pushes that
                ' down.
                Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(0))
                TrckBr_LowWarn_Snd1.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then _
                   NumUpDwn_HighWarn_Snd1.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then _
                   NumUpDwn_HighAlrm_Snd1.Value = varValue + 0.2
                ' Uses <= so that an equal LowAlrm is also moved. Example: a new LowWarn of 3.0
                ' against LowAlrm 3.5 drops LowAlrm to 2.9, and the nested LowAlrm event finds 2.9
                ' below 3.0 and stops.
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then _
                   NumUpDwn_LowAlrm_Snd1.Value = varValue - 0.1

            ElseIf varSelNam = "NumUpDwn_HighWarn_Snd1" Then

                ' High warning mirrors the low-warning branch. HighAlrm goes up by 0.1 when
                ' reached, while LowWarn and LowAlrm go down by 0.1 and 0.2 when reached from
                ' above.
                Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighWarn_Snd1.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then _
                   NumUpDwn_HighAlrm_Snd1.Value = varValue + 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then _
                   NumUpDwn_LowWarn_Snd1.Value = varValue - 0.1
                ' LowAlrm is tested after LowWarn, so a LowAlrm already lowered by the nested
                ' LowWarn event usually fails this test and keeps its nested value.
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then _
                   NumUpDwn_LowAlrm_Snd1.Value = varValue - 0.2

            ElseIf varSelNam = "NumUpDwn_HighAlrm_Snd1" Then

                ' High alarm is the top of the chain, so only downward pushes are checked.
                ' Example: with 2.0/4.0/6.0 below, setting 3.0 moves HighWarn to 2.9, and that
                ' nested event moves LowWarn to 2.8. Back here LowWarn is already under 3.0 and
                ' LowAlrm 2.0 is untouched, giving 2.0/2.8/2.9/3.0.
                Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(0))
                TrckBr_HighAlrm_Snd1.Value = (varValue * 10)
                If varValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then _
                   NumUpDwn_HighWarn_Snd1.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then _
                   NumUpDwn_LowWarn_Snd1.Value = varValue - 0.2
                ' The 0.3 offset leaves LowAlrm 0.1 under a LowWarn set to value minus 0.2 on the
                ' line above.
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then _
                   NumUpDwn_LowAlrm_Snd1.Value = varValue - 0.3
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rules and offsets as the sender 1 handler, applied to sender 2's four spinners, labels
    ''' and trackbars. This handler sets only sender 2's controls, and it takes the label text from
    ''' SndTypIx(1).
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As Object, e As EventArgs) _
           Handles _
           NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, _
           NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged

        If AllEvntEnb Then
            Dim objSelNumUpDwn As NumericUpDown, varValue As Double, varSelNam As String
            objSelNumUpDwn = DirectCast(sender, NumericUpDown)
            varValue = Convert.ToDouble(objSelNumUpDwn.Value)
            varSelNam = objSelNumUpDwn.Name

            If varSelNam = "NumUpDwn_LowAlrm_Snd2" Then

                ' SndTypIx(1) is the entry for sender 2. Every label in this handler uses this
                ' index, so all four limits are shown the same way.
                Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(1))
                ' Tenths again: a limit of 0.5 is stored as 5. The trackbar's range must fit ten
                ' times the spinner's range.
                TrckBr_LowAlrm_Snd2.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then _
                   NumUpDwn_LowWarn_Snd2.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then _
                   NumUpDwn_HighWarn_Snd2.Value = varValue + 0.2
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then _
                   NumUpDwn_HighAlrm_Snd2.Value = varValue + 0.3

            ElseIf varSelNam = "NumUpDwn_LowWarn_Snd2" Then

                Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_LowWarn_Snd2.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then _
                   NumUpDwn_HighWarn_Snd2.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then _
                   NumUpDwn_HighAlrm_Snd2.Value = varValue + 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then _
                   NumUpDwn_LowAlrm_Snd2.Value = varValue - 0.1

            ElseIf varSelNam = "NumUpDwn_HighWarn_Snd2" Then

                Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_HighWarn_Snd2.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then _
                   NumUpDwn_HighAlrm_Snd2.Value = varValue + 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then _
                   NumUpDwn_LowWarn_Snd2.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then _
                   NumUpDwn_LowAlrm_Snd2.Value = varValue - 0.2

            ElseIf varSelNam = "NumUpDwn_HighAlrm_Snd2" Then

                Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(1))
                TrckBr_HighAlrm_Snd2.Value = (varValue * 10)
                If varValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then _
                   NumUpDwn_HighWarn_Snd2.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then _
                   NumUpDwn_LowWarn_Snd2.Value = varValue - 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then _
                   NumUpDwn_LowAlrm_Snd2.Value = varValue - 0.3
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 3 copy of the same logic, using SndTypIx(2). A change here re-enters only this
    ''' handler through the sender 3 spinners it sets.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As Object, e As EventArgs) _
           Handles _
           NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, _
           NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged

        If AllEvntEnb Then
            Dim objSelNumUpDwn As NumericUpDown, varValue As Double, varSelNam As String
            objSelNumUpDwn = DirectCast(sender, NumericUpDown)
            varValue = Convert.ToDouble(objSelNumUpDwn.Value)
            varSelNam = objSelNumUpDwn.Name

            If varSelNam = "NumUpDwn_LowAlrm_Snd3" Then

                ' The label is written before any neighbour is pushed, so nested events for other
                ' limits never overwrite this label.
                Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_LowAlrm_Snd3.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then _
                   NumUpDwn_LowWarn_Snd3.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then _
                   NumUpDwn_HighWarn_Snd3.Value = varValue + 0.2
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then _
                   NumUpDwn_HighAlrm_Snd3.Value = varValue + 0.3

            ElseIf varSelNam = "NumUpDwn_LowWarn_Snd3" Then

                Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_LowWarn_Snd3.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then _
                   NumUpDwn_HighWarn_Snd3.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then _
                   NumUpDwn_HighAlrm_Snd3.Value = varValue + 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then _
                   NumUpDwn_LowAlrm_Snd3.Value = varValue - 0.1

            ElseIf varSelNam = "NumUpDwn_HighWarn_Snd3" Then

                Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_HighWarn_Snd3.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then _
                   NumUpDwn_HighAlrm_Snd3.Value = varValue + 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then _
                   NumUpDwn_LowWarn_Snd3.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then _
                   NumUpDwn_LowAlrm_Snd3.Value = varValue - 0.2

            ElseIf varSelNam = "NumUpDwn_HighAlrm_Snd3" Then

                Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(2))
                TrckBr_HighAlrm_Snd3.Value = (varValue * 10)
                If varValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then _
                   NumUpDwn_HighWarn_Snd3.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then _
                   NumUpDwn_LowWarn_Snd3.Value = varValue - 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then _
                   NumUpDwn_LowAlrm_Snd3.Value = varValue - 0.3
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 4 copy of the same logic, using SndTypIx(3). The branch order and offsets match
    ''' sender 1, so the worked examples there apply unchanged.
    ''' </summary>
    Private Sub NumUpDwn_Snd4_ValueChanged(sender As Object, e As EventArgs) _
           Handles _
           NumUpDwn_LowAlrm_Snd4.ValueChanged, NumUpDwn_LowWarn_Snd4.ValueChanged, _
           NumUpDwn_HighWarn_Snd4.ValueChanged, NumUpDwn_HighAlrm_Snd4.ValueChanged

        ' With AllEvntEnb off, neither this label/trackbar update nor the neighbour pushes happen
        ' for sender 4.
        If AllEvntEnb Then
            Dim objSelNumUpDwn As NumericUpDown, varValue As Double, varSelNam As String
            objSelNumUpDwn = DirectCast(sender, NumericUpDown)
            varValue = Convert.ToDouble(objSelNumUpDwn.Value)
            varSelNam = objSelNumUpDwn.Name

            If varSelNam = "NumUpDwn_LowAlrm_Snd4" Then

                Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(3))
                TrckBr_LowAlrm_Snd4.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then _
                   NumUpDwn_LowWarn_Snd4.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then _
                   NumUpDwn_HighWarn_Snd4.Value = varValue + 0.2
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then _
                   NumUpDwn_HighAlrm_Snd4.Value = varValue + 0.3

            ElseIf varSelNam = "NumUpDwn_LowWarn_Snd4" Then

                Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(3))
                TrckBr_LowWarn_Snd4.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then _
                   NumUpDwn_HighWarn_Snd4.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then _
                   NumUpDwn_HighAlrm_Snd4.Value = varValue + 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then _
                   NumUpDwn_LowAlrm_Snd4.Value = varValue - 0.1

            ElseIf varSelNam = "NumUpDwn_HighWarn_Snd4" Then

                Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(3))
                TrckBr_HighWarn_Snd4.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then _
                   NumUpDwn_HighAlrm_Snd4.Value = varValue + 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then _
                   NumUpDwn_LowWarn_Snd4.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then _
                   NumUpDwn_LowAlrm_Snd4.Value = varValue - 0.2

            ElseIf varSelNam = "NumUpDwn_HighAlrm_Snd4" Then

                Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(3))
                TrckBr_HighAlrm_Snd4.Value = (varValue * 10)
                If varValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then _
                   NumUpDwn_HighWarn_Snd4.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then _
                   NumUpDwn_LowWarn_Snd4.Value = varValue - 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then _
                   NumUpDwn_LowAlrm_Snd4.Value = varValue - 0.3
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 5 copy of the same logic, using SndTypIx(4) for all four labels.
    ''' </summary>
    Private Sub NumUpDwn_Snd5_ValueChanged(sender As Object, e As EventArgs) _
           Handles _
           NumUpDwn_LowAlrm_Snd5.ValueChanged, NumUpDwn_LowWarn_Snd5.ValueChanged, _
           NumUpDwn_HighWarn_Snd5.ValueChanged, NumUpDwn_HighAlrm_Snd5.ValueChanged

        If AllEvntEnb Then
            Dim objSelNumUpDwn As NumericUpDown, varValue As Double, varSelNam As String
            objSelNumUpDwn = DirectCast(sender, NumericUpDown)
            varValue = Convert.ToDouble(objSelNumUpDwn.Value)
            varSelNam = objSelNumUpDwn.Name

            If varSelNam = "NumUpDwn_LowAlrm_Snd5" Then

                Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(4))
                TrckBr_LowAlrm_Snd5.Value = (varValue * 10)
                ' Equal values count as crossing: a LowAlrm of 5.0 against a LowWarn of 5.0 moves
                ' LowWarn to 5.1.
                If varValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then _
                   NumUpDwn_LowWarn_Snd5.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then _
                   NumUpDwn_HighWarn_Snd5.Value = varValue + 0.2
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then _
                   NumUpDwn_HighAlrm_Snd5.Value = varValue + 0.3

            ElseIf varSelNam = "NumUpDwn_LowWarn_Snd5" Then

                Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(4))
                TrckBr_LowWarn_Snd5.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then _
                   NumUpDwn_HighWarn_Snd5.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then _
                   NumUpDwn_HighAlrm_Snd5.Value = varValue + 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then _
                   NumUpDwn_LowAlrm_Snd5.Value = varValue - 0.1

            ElseIf varSelNam = "NumUpDwn_HighWarn_Snd5" Then

                Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(4))
                TrckBr_HighWarn_Snd5.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then _
                   NumUpDwn_HighAlrm_Snd5.Value = varValue + 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then _
                   NumUpDwn_LowWarn_Snd5.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then _
                   NumUpDwn_LowAlrm_Snd5.Value = varValue - 0.2

            ElseIf varSelNam = "NumUpDwn_HighAlrm_Snd5" Then

                Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(4))
                TrckBr_HighAlrm_Snd5.Value = (varValue * 10)
                If varValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then _
                   NumUpDwn_HighWarn_Snd5.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then _
                   NumUpDwn_LowWarn_Snd5.Value = varValue - 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then _
                   NumUpDwn_LowAlrm_Snd5.Value = varValue - 0.3
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sender 6 copy of the same logic, using SndTypIx(5), the highest index these handlers read.
    ''' SndTypIx must therefore hold at least six entries before any of these events run with
    ''' AllEvntEnb on.
    ''' </summary>
    Private Sub NumUpDwn_Snd6_ValueChanged(sender As Object, e As EventArgs) _
           Handles _
           NumUpDwn_LowAlrm_Snd6.ValueChanged, NumUpDwn_LowWarn_Snd6.ValueChanged, _
           NumUpDwn_HighWarn_Snd6.ValueChanged, NumUpDwn_HighAlrm_Snd6.ValueChanged

        If AllEvntEnb Then
            Dim objSelNumUpDwn As NumericUpDown, varValue As Double, varSelNam As String
            objSelNumUpDwn = DirectCast(sender, NumericUpDown)
            varValue = Convert.ToDouble(objSelNumUpDwn.Value)
            varSelNam = objSelNumUpDwn.Name

            If varSelNam = "NumUpDwn_LowAlrm_Snd6" Then

                Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(5))
                ' Trackbar and spinner are kept equal at a scale of ten, e.g. 7.4 here shows as 74
                ' on the trackbar.
                TrckBr_LowAlrm_Snd6.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then _
                   NumUpDwn_LowWarn_Snd6.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then _
                   NumUpDwn_HighWarn_Snd6.Value = varValue + 0.2
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then _
                   NumUpDwn_HighAlrm_Snd6.Value = varValue + 0.3

            ElseIf varSelNam = "NumUpDwn_LowWarn_Snd6" Then

                Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(5))
                TrckBr_LowWarn_Snd6.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then _
                   NumUpDwn_HighWarn_Snd6.Value = varValue + 0.1
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then _
                   NumUpDwn_HighAlrm_Snd6.Value = varValue + 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then _
                   NumUpDwn_LowAlrm_Snd6.Value = varValue - 0.1

            ElseIf varSelNam = "NumUpDwn_HighWarn_Snd6" Then

                Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(5))
                TrckBr_HighWarn_Snd6.Value = (varValue * 10)
                If varValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then _
                   NumUpDwn_HighAlrm_Snd6.Value = varValue + 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then _
                   NumUpDwn_LowWarn_Snd6.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then _
                   NumUpDwn_LowAlrm_Snd6.Value = varValue - 0.2

            ElseIf varSelNam = "NumUpDwn_HighAlrm_Snd6" Then

                Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(varValue, objSenderChart_Glb.SndTypIx(5))
                TrckBr_HighAlrm_Snd6.Value = (varValue * 10)
                ' The downward pushes for the top limit run from nearest to farthest. Each nested
                ' event sees the limits above it already lowered before the next test here reads
                ' them.
                If varValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then _
                   NumUpDwn_HighWarn_Snd6.Value = varValue - 0.1
                If varValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then _
                   NumUpDwn_LowWarn_Snd6.Value = varValue - 0.2
                If varValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then _
                   NumUpDwn_LowAlrm_Snd6.Value = varValue - 0.3
            End If
        End If
    End Sub
End Class
End Namespace
