' Keeps the four alarm thresholds of each of six senders in order and shows them on screen. Each
' handler serves one sender's four NumericUpDown controls. When one of them changes, it refreshes
' that threshold's label and its TrackBar, which is scaled in tenths. It then moves any neighbour
' that now crosses it, so that low alarm < low warning < high warning < high alarm holds, 0.1
' apart per step. Writing a neighbour's Value raises that control's ValueChanged event, so the
' same handler re-enters and the correction cascades along the chain. The handlers act only while
' the shared flag AllEvntEnb is True, and the six differ only in control suffix and in the
' SndTypIx index passed to CnvrtUnitToUnitStr.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Alarm - NumericUpDown ValueChanged Event"

    ''' <summary>
    ''' Handles every change to sender 1's four threshold controls and passes SndTypIx(0). Each Case
    ''' first updates its own display, then tests the other three thresholds, nearest first. It uses
    ''' &gt;= or &lt;=, so a tie also counts as a crossing and is pushed apart. Each assignment
    ''' re-enters this handler for the moved control, so that control's label and TrackBar are
    ''' refreshed by its own Case, not by the Case that moved it.
    ''' </summary>
    Private Sub NumUpDwn_Snd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd1.ValueChanged, NumUpDwn_HighAlrm_Snd1.ValueChanged, NumUpDwn_LowWarn_Snd1.ValueChanged, NumUpDwn_HighWarn_Snd1.ValueChanged
        ' While AllEvntEnb is False the handler does nothing, so values written then are neither
        ' displayed nor reordered. While it is True, every Value write below re-enters this
        ' method.
        If AllEvntEnb Then
            ' The Handles clause wires only the four NumericUpDown controls of this sender. The
            ' assignment relies on implicit conversion from Object.
            Dim ThisNumUpDwn As NumericUpDown = sender
            ' Value is Decimal and is read once into a Double. Later checks therefore compare
            ' against the value the user set, even after the cascade has moved other controls.
            Dim Set_Val As Double = Convert.ToDouble(ThisNumUpDwn.Value)

            ' Dispatch uses the control's Name string. If a control is renamed without updating
            ' the matching Case, its changes fall through with no display update and no
            ' correction.
            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd1"
                    ' The label shows whatever CnvrtUnitToUnitStr returns for this value and for
                    ' sender 1's SndTypIx entry, index 0.
                    Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(0))
                    ' The TrackBar holds the threshold in tenths, so 2.5 becomes 25. Its Minimum
                    ' and Maximum must cover ten times the NumericUpDown range, because assigning
                    ' outside them throws ArgumentOutOfRangeException.
                    TrckBr_LowAlrm_Snd1.Value = CInt(Set_Val * 10)
                    ' Example with thresholds 1.0, 2.0, 3.0, 4.0: setting low alarm to 2.5 meets
                    ' 2.5 >= 2.0, so low warning becomes 2.6. That re-enters through the LowWarn
                    ' Case, which finds 2.6 below 3.0 and 4.0 and above 2.5, and stops. The result
                    ' is 2.5, 2.6, 3.0, 4.0.
                    If Set_Val >= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = Set_Val + 0.1
                    ' This check and the next read live Values, and the cascade from the line
                    ' above has usually moved them already. Setting low alarm to 5.0 from 1.0,
                    ' 2.0, 3.0, 4.0 gives low warning 5.1, which pushes high warning to 5.2, which
                    ' pushes high alarm to 5.3. By then 5.0 is below both, so these offsets act
                    ' only when the order was already broken before the change.
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = Set_Val + 0.2
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = Set_Val + 0.3
                Case "NumUpDwn_LowWarn_Snd1"
                    Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_LowWarn_Snd1.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = Set_Val + 0.2
                    ' Moving low warning to or below low alarm pushes low alarm 0.1 under it. With
                    ' low alarm 1.0, setting low warning to 0.8 gives 0.7. Low alarm's Case then
                    ' checks only upward neighbours, which are all above 0.7, so the cascade ends.
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = Set_Val - 0.1
                Case "NumUpDwn_HighWarn_Snd1"
                    Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighWarn_Snd1.Value = CInt(Set_Val * 10)
                    ' High warning sits mid-chain, so it checks one neighbour above and two below.
                    ' Raising it to 4.0 when high alarm is 4.0 pushes high alarm to 4.1, because
                    ' the test is >=.
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value) Then NumUpDwn_HighAlrm_Snd1.Value = Set_Val + 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = Set_Val - 0.2
                Case "NumUpDwn_HighAlrm_Snd1"
                    Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(0))
                    TrckBr_HighAlrm_Snd1.Value = CInt(Set_Val * 10)
                    ' Example from 1.0, 2.0, 3.0, 4.0 with high alarm lowered to 1.5: high warning
                    ' becomes 1.4. Its re-entered Case pushes low warning to 1.3, which stops
                    ' above 1.0. Back here, 1.5 is no longer <= 1.3 or <= 1.0, so the −0.2 and
                    ' −0.3 lines do nothing. The result is 1.0, 1.3, 1.4, 1.5.
                    If Set_Val <= Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value) Then NumUpDwn_HighWarn_Snd1.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value) Then NumUpDwn_LowWarn_Snd1.Value = Set_Val - 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value) Then NumUpDwn_LowAlrm_Snd1.Value = Set_Val - 0.3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same ordering and display logic as sender 1, applied to the _Snd2 controls with SndTypIx(1).
    ''' The six handlers match line for line apart from suffix and index, so a change to one Case
    ''' applies to all six.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged
        If AllEvntEnb Then
            Dim ThisNumUpDwn As NumericUpDown = sender
            Dim Set_Val As Double = Convert.ToDouble(ThisNumUpDwn.Value)

            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' The SndTypIx index is zero-based, one below the sender number, so sender 2
                    ' uses entry 1.
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowAlrm_Snd2.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = Set_Val + 0.2
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = Set_Val + 0.3
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = Set_Val + 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = Set_Val - 0.1
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = Set_Val + 0.1

                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = Set_Val - 0.2
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CInt(Set_Val * 10)

                    If Set_Val <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = Set_Val - 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = Set_Val - 0.3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 3's handler, reading SndTypIx(2) for every label.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim ThisNumUpDwn As NumericUpDown = sender
            Dim Set_Val As Double = Convert.ToDouble(ThisNumUpDwn.Value)

            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = Set_Val + 0.2
                    ' Every pushed value must lie within the target control's Minimum and Maximum,
                    ' because the NumericUpDown Value setter throws ArgumentOutOfRangeException
                    ' outside them. Raising low alarm near the top of the range relies on room for
                    ' its neighbours above it.
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = Set_Val + 0.3
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = Set_Val + 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = Set_Val - 0.1
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = Set_Val + 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = Set_Val - 0.2
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = CInt(Set_Val * 10)
                    If Set_Val <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = Set_Val - 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = Set_Val - 0.3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 4's handler, reading SndTypIx(3) for every label.
    ''' </summary>
    Private Sub NumUpDwn_Snd4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd4.ValueChanged, NumUpDwn_HighAlrm_Snd4.ValueChanged, NumUpDwn_LowWarn_Snd4.ValueChanged, NumUpDwn_HighWarn_Snd4.ValueChanged
        If AllEvntEnb Then
            Dim ThisNumUpDwn As NumericUpDown = sender
            Dim Set_Val As Double = Convert.ToDouble(ThisNumUpDwn.Value)

            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd4"
                    Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowAlrm_Snd4.Value = CInt(Set_Val * 10)
                    ' Set_Val + 0.1 is computed as a Double and converted implicitly when stored
                    ' in the Decimal Value property.
                    If Set_Val >= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then NumUpDwn_LowWarn_Snd4.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then NumUpDwn_HighWarn_Snd4.Value = Set_Val + 0.2
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then NumUpDwn_HighAlrm_Snd4.Value = Set_Val + 0.3
                Case "NumUpDwn_LowWarn_Snd4"
                    Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_LowWarn_Snd4.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then NumUpDwn_HighWarn_Snd4.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then NumUpDwn_HighAlrm_Snd4.Value = Set_Val + 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then NumUpDwn_LowAlrm_Snd4.Value = Set_Val - 0.1
                Case "NumUpDwn_HighWarn_Snd4"
                    Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighWarn_Snd4.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd4.Value) Then NumUpDwn_HighAlrm_Snd4.Value = Set_Val + 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then NumUpDwn_LowWarn_Snd4.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then NumUpDwn_LowAlrm_Snd4.Value = Set_Val - 0.2
                Case "NumUpDwn_HighAlrm_Snd4"
                    Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(3))
                    TrckBr_HighAlrm_Snd4.Value = CInt(Set_Val * 10)
                    If Set_Val <= Convert.ToDouble(NumUpDwn_HighWarn_Snd4.Value) Then NumUpDwn_HighWarn_Snd4.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd4.Value) Then NumUpDwn_LowWarn_Snd4.Value = Set_Val - 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd4.Value) Then NumUpDwn_LowAlrm_Snd4.Value = Set_Val - 0.3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 5's handler, reading SndTypIx(4) for every label.
    ''' </summary>
    Private Sub NumUpDwn_Snd5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd5.ValueChanged, NumUpDwn_HighAlrm_Snd5.ValueChanged, NumUpDwn_LowWarn_Snd5.ValueChanged, NumUpDwn_HighWarn_Snd5.ValueChanged
        If AllEvntEnb Then
            Dim ThisNumUpDwn As NumericUpDown = sender
            Dim Set_Val As Double = Convert.ToDouble(ThisNumUpDwn.Value)

            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd5"
                    Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowAlrm_Snd5.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then NumUpDwn_LowWarn_Snd5.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then NumUpDwn_HighWarn_Snd5.Value = Set_Val + 0.2
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then NumUpDwn_HighAlrm_Snd5.Value = Set_Val + 0.3
                Case "NumUpDwn_LowWarn_Snd5"
                    Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_LowWarn_Snd5.Value = CInt(Set_Val * 10)
                    ' A tie also triggers the push. Setting low warning to exactly 3.0 when high
                    ' warning is 3.0 moves high warning to 3.1, so adjacent thresholds do not stay
                    ' equal after this Case.
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then NumUpDwn_HighWarn_Snd5.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then NumUpDwn_HighAlrm_Snd5.Value = Set_Val + 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then NumUpDwn_LowAlrm_Snd5.Value = Set_Val - 0.1
                Case "NumUpDwn_HighWarn_Snd5"
                    Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighWarn_Snd5.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd5.Value) Then NumUpDwn_HighAlrm_Snd5.Value = Set_Val + 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then NumUpDwn_LowWarn_Snd5.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then NumUpDwn_LowAlrm_Snd5.Value = Set_Val - 0.2
                Case "NumUpDwn_HighAlrm_Snd5"
                    Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(4))
                    TrckBr_HighAlrm_Snd5.Value = CInt(Set_Val * 10)
                    If Set_Val <= Convert.ToDouble(NumUpDwn_HighWarn_Snd5.Value) Then NumUpDwn_HighWarn_Snd5.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd5.Value) Then NumUpDwn_LowWarn_Snd5.Value = Set_Val - 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd5.Value) Then NumUpDwn_LowAlrm_Snd5.Value = Set_Val - 0.3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 6's handler, reading SndTypIx(5), the last of the six indexes used here.
    ''' </summary>
    Private Sub NumUpDwn_Snd6_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_LowAlrm_Snd6.ValueChanged, NumUpDwn_HighAlrm_Snd6.ValueChanged, NumUpDwn_LowWarn_Snd6.ValueChanged, NumUpDwn_HighWarn_Snd6.ValueChanged
        If AllEvntEnb Then
            Dim ThisNumUpDwn As NumericUpDown = sender
            Dim Set_Val As Double = Convert.ToDouble(ThisNumUpDwn.Value)

            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd6"
                    Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowAlrm_Snd6.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then NumUpDwn_LowWarn_Snd6.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then NumUpDwn_HighWarn_Snd6.Value = Set_Val + 0.2
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then NumUpDwn_HighAlrm_Snd6.Value = Set_Val + 0.3
                Case "NumUpDwn_LowWarn_Snd6"
                    Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_LowWarn_Snd6.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then NumUpDwn_HighWarn_Snd6.Value = Set_Val + 0.1
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then NumUpDwn_HighAlrm_Snd6.Value = Set_Val + 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then NumUpDwn_LowAlrm_Snd6.Value = Set_Val - 0.1
                Case "NumUpDwn_HighWarn_Snd6"
                    Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighWarn_Snd6.Value = CInt(Set_Val * 10)
                    If Set_Val >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd6.Value) Then NumUpDwn_HighAlrm_Snd6.Value = Set_Val + 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then NumUpDwn_LowWarn_Snd6.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then NumUpDwn_LowAlrm_Snd6.Value = Set_Val - 0.2
                Case "NumUpDwn_HighAlrm_Snd6"
                    Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(Set_Val, objSenderChart_Glb.SndTypIx(5))
                    TrckBr_HighAlrm_Snd6.Value = CInt(Set_Val * 10)
                    ' Each moved neighbour gets its TrackBar updated through re-entry. If high
                    ' alarm drops to 4.0 with high warning at 5.0, high warning becomes 3.9, and
                    ' its own Case sets its TrackBar to 39.
                    If Set_Val <= Convert.ToDouble(NumUpDwn_HighWarn_Snd6.Value) Then NumUpDwn_HighWarn_Snd6.Value = Set_Val - 0.1
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowWarn_Snd6.Value) Then NumUpDwn_LowWarn_Snd6.Value = Set_Val - 0.2
                    If Set_Val <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd6.Value) Then NumUpDwn_LowAlrm_Snd6.Value = Set_Val - 0.3
            End Select
        End If
    End Sub

#End Region

End Class
End Namespace
