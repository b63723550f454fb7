' Keeps each sender's four threshold settings (low alarm, low warning, high warning, high alarm)
' in step across their numeric up-downs, track bars and value labels, and reconfigures a sender's
' controls when its type is chosen. A track bar Scroll writes its integer position divided by 10
' into the matching up-down. That raises the up-down's ValueChanged handler, which formats the
' label, moves the track bar to value × 10 and pushes the other three thresholds so they stay
' strictly ordered. The type combo handlers store a per-sender unit index in
' objSenderChart_Glb.SndTypIx, and the value handlers read it back when formatting labels. Every
' handler does nothing unless the AllEvntEnb flag is set.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Sub-Routines"

#Region "Other Sub-Routines"

#Region "Value Changed Events for Num. Updowns"

    ''' <summary>
    ''' One handler serves all four threshold up-downs of sender 7 and branches on the control's
    ''' Name. Nudging a neighbour's Value from inside the handler raises ValueChanged again for that
    ''' neighbour, so a single edit can cascade. For example, with LowAlrm=5.0 entered while
    ''' LowWarn=4.0, HighWarn=6.0 and HighAlrm=8.0: LowWarn becomes 5.1, its nested call checks 5.1
    ''' against 6.0, 8.0 and 5.0 and changes nothing, and control returns here to compare 5.0
    ''' against HighWarn and HighAlrm.
    ''' </summary>
    Private Sub NumUpDwn_Snd7_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
           NumUpDwn_HighAlrm_Snd7.ValueChanged, _
           NumUpDwn_HighWarn_Snd7.ValueChanged, _
           NumUpDwn_LowAlrm_Snd7.ValueChanged, _
           NumUpDwn_LowWarn_Snd7.ValueChanged

        ' While the flag is off, values can be loaded programmatically without the label, track
        ' bar and ordering updates below, and without the cascade.
        If AllEvntEnb = True Then
            Dim objNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' The Decimal Value is widened to Double, so the neighbour assignments below convert
            ' Double sums such as 5.0 + 0.1 back to Decimal.
            Dim dblNumValue As Double = objNumUpDwn.Value
            Dim strName As String = objNumUpDwn.Name
            ' Names are matched as exact strings, so renaming a control in the designer silently
            ' sends it to Case Else.
            Select Case strName
                Case "NumUpDwn_LowAlrm_Snd7"
                    ' Index 6 is sender 7's zero-based slot in SndTypIx, written by the type combo
                    ' handlers. The label therefore uses whatever unit index was last stored for
                    ' this sender.
                    Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(6))
                    ' The track bar works in tenths, so 4.5 becomes position 45. The track bar's
                    ' Minimum and Maximum must be ten times the up-down's range, or this
                    ' assignment throws. Setting Value in code does not raise Scroll, so this does
                    ' not loop back into the track bar handler.
                    TrckBr_LowAlrm_Snd7.Value = CInt(dblNumValue * 10)
                    ' Low alarm is the bottom of the order, so it can only push upward. Each
                    ' higher threshold is lifted by a larger step (+0.1, +0.2, +0.3) to keep a 0.1
                    ' gap between neighbours. The lifted value must still be within the target
                    ' up-down's Maximum, or the assignment throws.
                    If dblNumValue >= NumUpDwn_LowWarn_Snd7.Value Then
                        NumUpDwn_LowWarn_Snd7.Value = dblNumValue + 0.1
                    End If
                    ' This comparison reads HighWarn after any nested handler run triggered by the
                    ' LowWarn change above. A push that already happened there is therefore seen
                    ' here and not repeated.
                    If dblNumValue >= NumUpDwn_HighWarn_Snd7.Value Then
                        NumUpDwn_HighWarn_Snd7.Value = dblNumValue + 0.2
                    End If
                    If dblNumValue >= NumUpDwn_HighAlrm_Snd7.Value Then
                        NumUpDwn_HighAlrm_Snd7.Value = dblNumValue + 0.3
                    End If

                ' Low warning sits second in the order, so it pushes the two higher thresholds up
                ' and the low alarm down by 0.1 steps.
                Case "NumUpDwn_LowWarn_Snd7"
                    Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_LowWarn_Snd7.Value = CInt(dblNumValue * 10)
                    If dblNumValue >= NumUpDwn_HighWarn_Snd7.Value Then
                        NumUpDwn_HighWarn_Snd7.Value = dblNumValue + 0.1
                    End If
                    If dblNumValue >= NumUpDwn_HighAlrm_Snd7.Value Then
                        NumUpDwn_HighAlrm_Snd7.Value = dblNumValue + 0.2
                    End If
                    ' Equality also counts as a clash, so LowWarn=3.0 with LowAlrm=3.0 drops
                    ' LowAlrm to 2.9, and the nested LowAlrm handler then checks upward again.
                    If dblNumValue <= NumUpDwn_LowAlrm_Snd7.Value Then
                        NumUpDwn_LowAlrm_Snd7.Value = dblNumValue - 0.1
                    End If

                ' High warning pushes high alarm up by 0.1, and pushes the two low thresholds down
                ' by 0.1 and 0.2 so they keep their spacing below it.
                Case "NumUpDwn_HighWarn_Snd7"
                    Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighWarn_Snd7.Value = CInt(dblNumValue * 10)
                    If dblNumValue >= NumUpDwn_HighAlrm_Snd7.Value Then
                        NumUpDwn_HighAlrm_Snd7.Value = dblNumValue + 0.1
                    End If
                    ' The pushed value must not fall below the up-down's Minimum, or the
                    ' assignment throws.
                    If dblNumValue <= NumUpDwn_LowWarn_Snd7.Value Then
                        NumUpDwn_LowWarn_Snd7.Value = dblNumValue - 0.1
                    End If
                    If dblNumValue <= NumUpDwn_LowAlrm_Snd7.Value Then
                        NumUpDwn_LowAlrm_Snd7.Value = dblNumValue - 0.2
                    End If

                ' High alarm is the top of the order, so it can only push downward. The three
                ' lower thresholds end at least 0.1, 0.2 and 0.3 below it.
                Case "NumUpDwn_HighAlrm_Snd7"
                    Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(6))
                    TrckBr_HighAlrm_Snd7.Value = CInt(dblNumValue * 10)
                    ' For example, HighAlrm lowered to 3.0 with HighWarn 3.5 sets HighWarn to 2.9.
                    ' The nested HighWarn handler then lowers LowWarn or LowAlrm as needed before
                    ' the next comparison here reads them.
                    If dblNumValue <= NumUpDwn_HighWarn_Snd7.Value Then
                        NumUpDwn_HighWarn_Snd7.Value = dblNumValue - 0.1
                    End If
                    If dblNumValue <= NumUpDwn_LowWarn_Snd7.Value Then
                        NumUpDwn_LowWarn_Snd7.Value = dblNumValue - 0.2
                    End If
                    If dblNumValue <= NumUpDwn_LowAlrm_Snd7.Value Then
                        NumUpDwn_LowAlrm_Snd7.Value = dblNumValue - 0.3
                    End If
                ' Only the four handled controls are wired to this method, so this branch is
                ' reached only if a control's Name stops matching its case string.
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the sender 7 handler, using sender 8's controls and SndTypIx slot 7. Each
    ''' change updates the label and track bar, then nudges neighbours so that low alarm &lt; low
    ''' warning &lt; high warning &lt; high alarm, with cascading nested ValueChanged calls.
    ''' </summary>
    Private Sub NumUpDwn_Snd8_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
           NumUpDwn_HighAlrm_Snd8.ValueChanged, _
           NumUpDwn_HighWarn_Snd8.ValueChanged, _
           NumUpDwn_LowAlrm_Snd8.ValueChanged, _
           NumUpDwn_LowWarn_Snd8.ValueChanged

        If AllEvntEnb = True Then
            Dim objNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim dblNumValue As Double = objNumUpDwn.Value
            Dim strName As String = objNumUpDwn.Name
            Select Case strName
                Case "NumUpDwn_LowAlrm_Snd8"
                    ' Slot 7 is sender 8's zero-based position in the unit index array.
                    Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_LowAlrm_Snd8.Value = CInt(dblNumValue * 10)
                    ' Same upward pushes with the same 0.1-step spacing as for sender 7. Each
                    ' pushed value must stay inside the target up-down's range.
                    If dblNumValue >= NumUpDwn_LowWarn_Snd8.Value Then
                        NumUpDwn_LowWarn_Snd8.Value = dblNumValue + 0.1
                    End If
                    If dblNumValue >= NumUpDwn_HighWarn_Snd8.Value Then
                        NumUpDwn_HighWarn_Snd8.Value = dblNumValue + 0.2
                    End If
                    If dblNumValue >= NumUpDwn_HighAlrm_Snd8.Value Then
                        NumUpDwn_HighAlrm_Snd8.Value = dblNumValue + 0.3
                    End If

                Case "NumUpDwn_LowWarn_Snd8"
                    Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_LowWarn_Snd8.Value = CInt(dblNumValue * 10)
                    If dblNumValue >= NumUpDwn_HighWarn_Snd8.Value Then
                        NumUpDwn_HighWarn_Snd8.Value = dblNumValue + 0.1
                    End If
                    If dblNumValue >= NumUpDwn_HighAlrm_Snd8.Value Then
                        NumUpDwn_HighAlrm_Snd8.Value = dblNumValue + 0.2
                    End If
                    ' Downward push of the low alarm when the new low warning reaches or passes
                    ' it.
                    If dblNumValue <= NumUpDwn_LowAlrm_Snd8.Value Then
                        NumUpDwn_LowAlrm_Snd8.Value = dblNumValue - 0.1
                    End If

                Case "NumUpDwn_HighWarn_Snd8"
                    Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_HighWarn_Snd8.Value = CInt(dblNumValue * 10)
                    If dblNumValue >= NumUpDwn_HighAlrm_Snd8.Value Then
                        NumUpDwn_HighAlrm_Snd8.Value = dblNumValue + 0.1
                    End If
                    If dblNumValue <= NumUpDwn_LowWarn_Snd8.Value Then
                        NumUpDwn_LowWarn_Snd8.Value = dblNumValue - 0.1
                    End If
                    If dblNumValue <= NumUpDwn_LowAlrm_Snd8.Value Then
                        NumUpDwn_LowAlrm_Snd8.Value = dblNumValue - 0.2
                    End If

                ' High alarm for sender 8 pushes all three lower thresholds down to keep them
                ' beneath it.
                Case "NumUpDwn_HighAlrm_Snd8"
                    Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(dblNumValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_HighAlrm_Snd8.Value = CInt(dblNumValue * 10)
                    If dblNumValue <= NumUpDwn_HighWarn_Snd8.Value Then
                        NumUpDwn_HighWarn_Snd8.Value = dblNumValue - 0.1
                    End If
                    If dblNumValue <= NumUpDwn_LowWarn_Snd8.Value Then
                        NumUpDwn_LowWarn_Snd8.Value = dblNumValue - 0.2
                    End If
                    If dblNumValue <= NumUpDwn_LowAlrm_Snd8.Value Then
                        NumUpDwn_LowAlrm_Snd8.Value = dblNumValue - 0.3
                    End If
                Case Else

            End Select
        End If
    End Sub

#End Region

#Region "Scroll Events for trckBars"

    ''' <summary>
    ''' The track bar side of the two-way link for sender 1. The integer position is divided by 10
    ''' and written to the matching up-down, for example position 37 gives 3.7. That write raises
    ''' the up-down's ValueChanged, where labels, ordering and the track bar position itself are
    ''' handled.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_HighAlrm_Snd1.Scroll, _
        TrckBr_HighWarn_Snd1.Scroll, _
        TrckBr_LowWarn_Snd1.Scroll, _
        TrckBr_LowAlrm_Snd1.Scroll
        ' The same event-enable flag as the up-down handlers. With it off, dragging a bar leaves
        ' the up-down unchanged.
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            ' TrackBar.Value is an Integer. Widening it to Double before dividing keeps the tenth,
            ' because Integer / Integer in VB already yields Double.
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd1"
                    ' The track bar range divided by 10 must fit within the up-down's Minimum and
                    ' Maximum, or this assignment throws.
                    NumUpDwn_LowAlrm_Snd1.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 2: the position divided by 10 is written to the matching up-down,
    ''' and the rest happens in its ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_HighAlrm_Snd2.Scroll, _
        TrckBr_HighWarn_Snd2.Scroll, _
        TrckBr_LowWarn_Snd2.Scroll, _
        TrckBr_LowAlrm_Snd2.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 3's four track bars.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_HighAlrm_Snd3.Scroll, _
        TrckBr_HighWarn_Snd3.Scroll, _
        TrckBr_LowWarn_Snd3.Scroll, _
        TrckBr_LowAlrm_Snd3.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 4's four track bars.
    ''' </summary>
    Private Sub TrckBr_Snd4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            TrckBr_HighAlrm_Snd4.Scroll, _
            TrckBr_HighWarn_Snd4.Scroll, _
            TrckBr_LowWarn_Snd4.Scroll, _
            TrckBr_LowAlrm_Snd4.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd4"
                    NumUpDwn_LowAlrm_Snd4.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd4"
                    NumUpDwn_LowWarn_Snd4.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd4"
                    NumUpDwn_HighWarn_Snd4.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd4"
                    NumUpDwn_HighAlrm_Snd4.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 5's four track bars.
    ''' </summary>
    Private Sub TrckBr_Snd5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            TrckBr_HighAlrm_Snd5.Scroll, _
            TrckBr_HighWarn_Snd5.Scroll, _
            TrckBr_LowWarn_Snd5.Scroll, _
            TrckBr_LowAlrm_Snd5.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd5"
                    NumUpDwn_LowAlrm_Snd5.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd5"
                    NumUpDwn_LowWarn_Snd5.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd5"
                    NumUpDwn_HighWarn_Snd5.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd5"
                    NumUpDwn_HighAlrm_Snd5.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 6's four track bars.
    ''' </summary>
    Private Sub TrckBr_Snd6_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            TrckBr_HighAlrm_Snd6.Scroll, _
            TrckBr_HighWarn_Snd6.Scroll, _
            TrckBr_LowWarn_Snd6.Scroll, _
            TrckBr_LowAlrm_Snd6.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd6"
                    NumUpDwn_LowAlrm_Snd6.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd6"
                    NumUpDwn_LowWarn_Snd6.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd6"
                    NumUpDwn_HighWarn_Snd6.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd6"
                    NumUpDwn_HighAlrm_Snd6.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 7. Here the up-down's ValueChanged handler in this file then
    ''' enforces threshold ordering and moves this bar to value × 10.
    ''' </summary>
    Private Sub TrckBr_Snd7_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            TrckBr_HighAlrm_Snd7.Scroll, _
            TrckBr_HighWarn_Snd7.Scroll, _
            TrckBr_LowWarn_Snd7.Scroll, _
            TrckBr_LowAlrm_Snd7.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd7"
                    NumUpDwn_LowAlrm_Snd7.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd7"
                    NumUpDwn_LowWarn_Snd7.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd7"
                    NumUpDwn_HighWarn_Snd7.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd7"
                    NumUpDwn_HighAlrm_Snd7.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for sender 8, feeding the sender 8 ValueChanged handler above.
    ''' </summary>
    Private Sub TrckBr_Snd8_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            TrckBr_HighAlrm_Snd8.Scroll, _
            TrckBr_HighWarn_Snd8.Scroll, _
            TrckBr_LowWarn_Snd8.Scroll, _
            TrckBr_LowAlrm_Snd8.Scroll
        If AllEvntEnb = True Then
            Dim objTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim dblTrckBrValue As Double = objTrckBr.Value
            Dim strName As String = objTrckBr.Name
            Select Case strName
                Case "TrckBr_LowAlrm_Snd8"
                    NumUpDwn_LowAlrm_Snd8.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_LowWarn_Snd8"
                    NumUpDwn_LowWarn_Snd8.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighWarn_Snd8"
                    NumUpDwn_HighWarn_Snd8.Value = CDec(dblTrckBrValue / 10)
                Case "TrckBr_HighAlrm_Snd8"
                    NumUpDwn_HighAlrm_Snd8.Value = CDec(dblTrckBrValue / 10)
                Case Else

            End Select
        End If
    End Sub

#End Region

#Region "Selected Index changed for Combo box for Sensor type"


#Region "New method"


    ''' <summary>
    ''' Reconfigures sender 1 when its type is chosen. Index 0 disables the sender's editing
    ''' controls. Any other index enables them and picks one of three input-type lists and a
    ''' matching unit index. Mapping: 1, 2 and 13 give SndPresTypeStrXML with unit 0; 3, 4, 7–12 and
    ''' 14 give SndTempTypeStrXML with unit 1; 5, 6 and 15 give SndPercTypeStrXML with unit 2.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _
        CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            ' Zero-based position of this sender in objSenderChart_Glb.SndTypIx, so sender 1 uses
            ' slot 0.
            Dim intSnd As Integer = 0
            Dim intSelIx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 turns the sender off. The input-type list is emptied but SndTypIx is left as
            ' it was, and the value labels are not refreshed.
            If intSelIx = 0 Then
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
                ' The name box is editable only for indices 13 and above. Lower indices keep it
                ' disabled even though the rest of the sender is enabled.
                If intSelIx >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                ' The list is cleared before AddRange so items from a previous type are not
                ' appended to. Selecting item 0 gives the input-type combo a defined selection
                ' after the swap.
                If intSelIx < 3 Or intSelIx = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 0
                ElseIf (intSelIx < 5 And intSelIx > 2) Or (intSelIx > 6 And intSelIx < 13) Or intSelIx = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 1
                ElseIf (intSelIx < 7 And intSelIx > 4) Or intSelIx = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 2
                End If
                ' Called after SndTypIx has been updated, so anything it reads from that array
                ' sees the new unit for this sender.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same configuration as sender 1, applied to sender 2's controls and SndTypIx slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _
        CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            ' Sender 2 maps to zero-based slot 1.
            Dim intSnd As Integer = 1
            Dim intSelIx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If intSelIx = 0 Then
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
                If intSelIx >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                If intSelIx < 3 Or intSelIx = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 0
                ElseIf (intSelIx < 5 And intSelIx > 2) Or (intSelIx > 6 And intSelIx < 13) Or intSelIx = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 1
                ElseIf (intSelIx < 7 And intSelIx > 4) Or intSelIx = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 2
                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same configuration as sender 1, applied to sender 3's controls and SndTypIx slot 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _
        CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim intSnd As Integer = 2
            Dim intSelIx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If intSelIx = 0 Then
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
                If intSelIx >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If intSelIx < 3 Or intSelIx = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 0
                ElseIf (intSelIx < 5 And intSelIx > 2) Or (intSelIx > 6 And intSelIx < 13) Or intSelIx = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 1
                ElseIf (intSelIx < 7 And intSelIx > 4) Or intSelIx = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same configuration as sender 1, applied to sender 4's controls and SndTypIx slot 3.
    ''' </summary>
    Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _
        CmbBx_SndTyp_Snd4.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Dim intSnd As Integer = 3
            Dim intSelIx As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            If intSelIx = 0 Then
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
                If intSelIx >= 13 Then
                    MskdTxtBx_SndName_Snd4.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd4.Enabled = False
                End If
                Btn_GrphEdit_Snd4.Enabled = True
                CmbBx_InpTyp_Snd4.Enabled = True
                If intSelIx < 3 Or intSelIx = 13 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 0
                ElseIf (intSelIx < 5 And intSelIx > 2) Or (intSelIx > 6 And intSelIx < 13) Or intSelIx = 14 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 1
                ElseIf (intSelIx < 7 And intSelIx > 4) Or intSelIx = 15 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(intSnd) = 2
                End If
                ' Runs only on the enabled path, after the input-type list and unit index have
                ' been set for sender 4.
                Rfrsh_Snd4_ValLbl()
            End If
        End If

    End Sub

#End Region

#End Region

#End Region


#End Region

End Class
End Namespace
