' Keeps paired numeric entry boxes and track bars on the main form in step, and reconfigures each
' of three sender slots when its sender type or input type changes. Every handler does nothing
' unless the form-level AllEvntEnb flag is True, so while it is False, values set in code start no
' chain of updates from here. Sender alarm thresholds sit on the track bars in tenths: the scroll
' handlers divide by ten and the third sender's value handler multiplies back. Choosing a sender
' type loads a list of input types and stores the type in objSenderChart_Glb.SndTypIx for that
' slot. The input-type selection that follows then drives FindIndexSetSenderTable and
' SetMaxValSndCntrl. The configuration handlers copy one control of a pair into its partner; some
' also copy into a second box or refresh the RPM labels.
Imports System.Linq
Imports System.Xml '<<-------------------------------- XML IO
Imports System.Xml.Linq '<<----------------------------- XML LINQ
Imports System.ComponentModel '<<----------------------- Backgroundworker  

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

#Region "Sender_Traking_Bars"
#Region "UpDwn_Sender"
    ''' <summary>
    ''' Serves all four threshold boxes of the third sender and keeps them strictly ordered: LowAlrm
    ''' &lt; LowWarn &lt; HighWarn &lt; HighAlrm. When a box reaches a neighbour, that neighbour is
    ''' pushed 0.1 away for each step of distance. The push raises the neighbour's own ValueChanged
    ''' at once, so the cascade finishes before the next If here is tested. Example: LowWarn 4,
    ''' HighWarn 6 and HighAlrm 8, with LowAlrm set to 7. LowWarn moves to 7.1, its handler moves
    ''' HighWarn to 7.2, and HighAlrm stays, giving 7, 7.1, 7.2, 8.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim localNumUpDwn As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' Value is Decimal; the Double copy is passed to CnvrtUnitToUnitStr and scaled for the
            ' track bar, and it is implicitly converted again when compared with the other boxes.
            Dim localValue As Double = Convert.ToDouble(localNumUpDwn.Value)
            Select Case localNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    ' The label text is built from the new value and the sender type stored for
                    ' slot index 2, which CmbBx_Snd3_SndTyp_SelectedIndexChanged writes.
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(localValue, objSenderChart_Glb.SndTypIx(2))
                    ' The track bar counts tenths, so 5.3 becomes position 53. Setting Value in
                    ' code does not raise Scroll, so this does not come back through
                    ' TrckBr_Snd3_Scroll.
                    TrckBr_LowAlrm_Snd3.Value = localValue * 10
                    ' The offsets 0.1, 0.2 and 0.3 leave one tenth between each pushed neighbour,
                    ' which matches the track bar's resolution.
                    If localValue >= NumUpDwn_LowWarn_Snd3.Value Then NumUpDwn_LowWarn_Snd3.Value = localValue + 0.1
                    If localValue >= NumUpDwn_HighWarn_Snd3.Value Then NumUpDwn_HighWarn_Snd3.Value = localValue + 0.2
                    If localValue >= NumUpDwn_HighAlrm_Snd3.Value Then NumUpDwn_HighAlrm_Snd3.Value = localValue + 0.3

                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(localValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = localValue * 10
                    If localValue >= NumUpDwn_HighWarn_Snd3.Value Then NumUpDwn_HighWarn_Snd3.Value = localValue + 0.1
                    If localValue >= NumUpDwn_HighAlrm_Snd3.Value Then NumUpDwn_HighAlrm_Snd3.Value = localValue + 0.2
                    ' On the lower side, a LowWarn at or below LowAlrm drags LowAlrm down to one
                    ' tenth under it.
                    If localValue <= NumUpDwn_LowAlrm_Snd3.Value Then NumUpDwn_LowAlrm_Snd3.Value = localValue - 0.1

                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(localValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = localValue * 10
                    If localValue >= NumUpDwn_HighAlrm_Snd3.Value Then NumUpDwn_HighAlrm_Snd3.Value = localValue + 0.1
                    ' Pushes the two lower boxes down by 0.1 and 0.2 when HighWarn drops onto or
                    ' below them.
                    If localValue <= NumUpDwn_LowWarn_Snd3.Value Then NumUpDwn_LowWarn_Snd3.Value = localValue - 0.1
                    If localValue <= NumUpDwn_LowAlrm_Snd3.Value Then NumUpDwn_LowAlrm_Snd3.Value = localValue - 0.2

                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(localValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = localValue * 10
                    ' HighAlrm only pushes downward, since no box sits above it.
                    If localValue <= NumUpDwn_HighWarn_Snd3.Value Then NumUpDwn_HighWarn_Snd3.Value = localValue - 0.1
                    If localValue <= NumUpDwn_LowWarn_Snd3.Value Then NumUpDwn_LowWarn_Snd3.Value = localValue - 0.2
                    If localValue <= NumUpDwn_LowAlrm_Snd3.Value Then NumUpDwn_LowAlrm_Snd3.Value = localValue - 0.3

            End Select


        End If
    End Sub
#End Region
#Region "Tracking_Bars"
    ''' <summary>
    ''' Converts a first-sender track bar position that the user moved into whole units for the
    ''' matching box: position 53 gives 5.3. The assignment then raises that box's ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb Then
            Dim localTrckBr As TrackBar = DirectCast(sender, TrackBar)
            ' Scroll comes only from mouse or keyboard movement, so this handler is never
            ' re-entered by the box writing its position back.
            Dim localValue As Double = localTrckBr.Value
            Select Case localTrckBr.Name
                Case "TrckBr_LowAlrm_Snd1"
                    NumUpDwn_LowAlrm_Snd1.Value = localValue / 10
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = localValue / 10
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = localValue / 10
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = localValue / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same tenths mapping for the second sender; the sender's control name selects which box
    ''' receives the value.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll
        If AllEvntEnb Then
            Dim localTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim LocalValue As Double = localTrckBr.Value
            Select Case localTrckBr.Name
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = LocalValue / 10
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = LocalValue / 10
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = LocalValue / 10
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = LocalValue / 10
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The new value lands in NumUpDwn_Snd3_ValueChanged. That handler rewrites the label,
    ''' reapplies the position and enforces the ordering, so dragging one bar can move the other
    ''' three boxes and bars.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb Then
            Dim localTrckBr As TrackBar = DirectCast(sender, TrackBar)
            Dim localValue As Double = localTrckBr.Value
            Select Case localTrckBr.Name
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = localValue / 10
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = localValue / 10
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = localValue / 10
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = localValue / 10
            End Select
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Sets up slot 0 from the chosen sender type. Index 0 disables every related control and
    ''' empties the input-type list. Otherwise, indices 13 and above enable the name box. Indices 1,
    ''' 2 and 13 load pressure input types; 3, 4, 7 to 12 and 14 load temperature types; 5, 6 and 15
    ''' load percentage types. Index 16 or higher matches no branch, so the list and SndTypIx stay
    ''' as they were.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            ' Zero-based slot index into objSenderChart_Glb.SndTypIx; the second and third sender
            ' handlers use 1 and 2.
            Dim SndIndx As Integer = 0
            Dim SelectedIndx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            If SelectedIndx = 0 Then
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
                If SelectedIndx >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                If SelectedIndx < 3 Or SelectedIndx = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                    ' Setting SelectedIndex immediately raises
                    ' CmbBx_Snd1_InpTyp_SelectedIndexChanged. The sender table lookup and
                    ' SetMaxValSndCntrl therefore run before SndTypIx is written on the next line.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Press
                ElseIf SelectedIndx < 5 And SelectedIndx > 2 Or SelectedIndx > 6 And SelectedIndx < 13 Or SelectedIndx = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Temp
                ElseIf SelectedIndx < 7 And SelectedIndx > 4 Or SelectedIndx = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Precent
                End If
                ' Runs after SndTypIx(0) is written, and also for indices that matched no branch.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same index rules as the first sender, using slot 1 and the second set of
    ''' controls.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SndIndx As Integer = 1
            Dim SelectedIndx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If SelectedIndx = 0 Then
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
                If SelectedIndx >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                If SelectedIndx < 3 Or SelectedIndx = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Press
                ElseIf SelectedIndx < 5 And SelectedIndx > 2 Or SelectedIndx > 6 And SelectedIndx < 13 Or SelectedIndx = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Temp
                ElseIf SelectedIndx < 7 And SelectedIndx > 4 Or SelectedIndx = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Precent

                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules for slot 2, except that index 5 loads the percentage list and selects
    ''' entry 6 instead of entry 0; indices 6 and 15 still select entry 0.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SndIndx As Integer = 2
            Dim SelectedIndx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If SelectedIndx = 0 Then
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
                If SelectedIndx >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If SelectedIndx < 3 Or SelectedIndx = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Press
                ElseIf SelectedIndx < 5 And SelectedIndx > 2 Or SelectedIndx > 6 And SelectedIndx < 13 Or SelectedIndx = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Temp
                Else
                    ' Index 5 is tested first so it gets entry 6; the ElseIf below still catches 6
                    ' and 15.
                    If SelectedIndx = 5 Then
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                        ' The percentage list must contain at least seven items for this index to
                        ' be accepted. The assignment raises
                        ' CmbBx_Snd3_InpTyp_SelectedIndexChanged with that entry.
                        CmbBx_InpTyp_Snd3.SelectedIndex = 6
                        objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Precent
                    ElseIf SelectedIndx < 7 And SelectedIndx > 4 Or SelectedIndx = 15 Then
                        CmbBx_InpTyp_Snd3.Items.Clear()
                        CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                        CmbBx_InpTyp_Snd3.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(SndIndx) = TypEnum.Precent
                    End If
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Responds to a new input type for slot 0 by passing the item's text to
    ''' FindIndexSetSenderTable as the lookup key. The "---" entry skips that lookup, but
    ''' SetMaxValSndCntrl still runs for the slot in both cases.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            ' Slot 0, matching SndIndx in the first sender's type handler.
            Dim SndNmbr As Integer = 0
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, SndNmbr)
            End If
            SetMaxValSndCntrl(SndNmbr)
        End If
    End Sub
    ''' <summary>
    ''' Same as the first sender, for slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SndNmbr As Integer = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, SndNmbr)
            SetMaxValSndCntrl(SndNmbr)
        End If
    End Sub
    ''' <summary>
    ''' Same as the first sender, for slot 2. This also runs when the type handler selects entry 6
    ''' for index 5.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SndNmbr As Integer = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, SndNmbr)
            SetMaxValSndCntrl(SndNmbr)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Copies the LCD contrast box into its bar; the Decimal is rounded to Integer on assignment.
    ''' Setting the bar in code raises no Scroll, so the pair does not bounce back and forth.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb Then
            ' Copies the bar position back into the box. The box's ValueChanged then sets the bar
            ' to the same position, which changes nothing.
            NumUpDwn_Cnfg_LcdCntrst.Value = CDec(TrckBr_Cnfg_LcdCntrst.Value)
        End If
    End Sub
    ''' <summary>
    ''' Same two-way pairing, applied to the screen scroll timer box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the backlight-off timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the RTC coefficient.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub
    ''' <summary>
    ''' The bar partner listens to ValueChanged, so this assignment also starts the handler below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If
    End Sub
    ''' <summary>
    ''' Handles the bar's ValueChanged rather than Scroll, so assignments in code reach it too. The
    ''' exchange still ends, because the box raises ValueChanged only when its value really changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If
    End Sub
    ''' <summary>
    ''' Also bound to ValueChanged, like the fault hold-off pair, so the box's write into the bar
    ''' lands here and is copied back, which stops once both agree.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves the box, its value is passed through ClmpValue with 5 and 0 and written
    ''' back. If the value changes, ValueChanged then moves the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb Then
            ' The bar counts steps of five, so box 15 gives position 3. If the position changes,
            ' the bar's ValueChanged writes position times 5 back, which snaps the box. For
            ' example, moving from 15 to 12 rounds 2.4 down to position 2, and the box then
            ' becomes 10.
            TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb Then
            ' Turns the position back into the box value: position 4 gives 20.
            NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub
    ''' <summary>
    ''' Applies the same leave-time ClmpValue pass, with 5 and 0, to the relay-off box.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then
            ' Same divide-by-five mapping and snapping as the relay-on pair.
            TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub
    ''' <summary>
    ''' Besides syncing the bar, calls EngRpmLimLblSet with 255 on every change of any of the three
    ''' RPM values, whether it comes from a box or a bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' The label refresh here runs as well as the one inside the box handler, because this write
    ''' raises NumUpDwn_Cnfg_Rpm1_ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Second RPM value, following the same pattern.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Third RPM value, following the same pattern.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the heat temperature.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the start count.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
        End If
    End Sub
    ''' <summary>
    ''' Also copies the value into NumUpDwn_Cnfg_VFlTmr_Bat, so both boxes for this timer show the
    ''' same number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Writes both boxes from the bar. The first write also runs the handler above, which repeats
    ''' the second copy with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Also mirrors the value into NumUpDwn_Cnfg_FlTmr_Rpm, like the battery voltage timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Writes both RPM failure boxes from the bar position.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the fail wait timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the preheat timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Also copies the value into NumUpDwn_Cnfg_Tmr_Crnk, so both crank timer boxes hold the same
    ''' number.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Writes both crank boxes from the bar; the first write also runs the handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

End Class
End Namespace
