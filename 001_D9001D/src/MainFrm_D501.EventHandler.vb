' Keeps paired NumericUpDown and TrackBar controls in step on the main form, for the alarm and
' warning thresholds of senders 1 to 3, the sender and input type combo boxes, and the
' configuration settings. Every handler does nothing unless AllEvntEnb is True, so other code can
' load values into the controls without these handlers reacting. For thresholds the numeric box is
' the master value, its TrackBar holds ten times that value, and a label shows it through
' CnvrtUnitToUnitStr using the sender's entry in objSenderChart_Glb.SndTypIx. The sender type
' combo chooses which input type list is offered and which category index goes into SndTypIx;
' choosing an input type then passes the item to FindIndexSetSenderTable and calls
' SetMaxValSndCntrl.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "EventHandler"

    ''' <summary>
    ''' Shared ValueChanged handler for the four threshold boxes of sender 2. It shows the new value
    ''' in the matching label, moves the matching TrackBar to ten times the value, then pushes the
    ''' other boxes so the order LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm holds, with steps
    ''' of 0.1 between neighbours. Each pushed box raises ValueChanged again and re-enters this
    ''' handler, so one change can ripple through all four boxes. The ripple stops because
    ''' NumericUpDown raises ValueChanged only when its value really changes. Pushed values must lie
    ''' inside each box's Minimum and Maximum, because NumericUpDown throws
    ''' ArgumentOutOfRangeException for values outside that range.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles _
                NumUpDwn_LowAlrm_Snd2.ValueChanged,
                NumUpDwn_LowWarn_Snd2.ValueChanged,
                NumUpDwn_HighWarn_Snd2.ValueChanged,
                NumUpDwn_HighAlrm_Snd2.ValueChanged
        ' The gate also covers the nested calls raised by the pushes below, so a load done with
        ' AllEvntEnb False leaves the values exactly as loaded.
        If AllEvntEnb Then
            Dim SenderNUD As NumericUpDown = DirectCast(sender, NumericUpDown)
            ' The Decimal value is turned into a Double for the label and the comparisons. Writing
            ' Double sums back into Value converts them back to Decimal implicitly.
            Dim SenderVal As Double = Convert.ToDouble(SenderNUD.Value)

            Select Case SenderNUD.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' SndTypIx(1) is the category that CmbBx_Snd2_SndTyp_SelectedIndexChanged
                    ' stores for sender 2 (0, 1 or 2). Index 1 here matches S_Num = 1 in that
                    ' handler.
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(1))
                    ' The TrackBar works in tenths, so 2.5 becomes 25. The Double result is
                    ' converted implicitly to the Integer Value and must fit the TrackBar's range.
                    TrckBr_LowAlrm_Snd2.Value = SenderVal * 10

                    ' Example with LowWarn 4.0, HighWarn 4.5 and HighAlrm 6.0, after LowAlrm is
                    ' set to 5.0. LowWarn becomes 5.1, and its nested call lifts HighWarn to 5.2.
                    ' Back here, the next two tests read those updated boxes, so 5.0 is below 5.2
                    ' and 6.0 and nothing more moves. The result is 5.0, 5.1, 5.2, 6.0.
                    If SenderVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = SenderVal + 0.1
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = SenderVal + 0.2
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = SenderVal + 0.3

                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = SenderVal * 10

                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = SenderVal + 0.1
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = SenderVal + 0.2
                    ' A LowWarn value at or below LowAlrm pulls LowAlrm down to 0.1 below it. The
                    ' boxes above are raised as in the LowAlrm case.
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = SenderVal - 0.1

                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = SenderVal * 10

                    ' HighWarn raises HighAlrm if needed and lowers both lower thresholds, with
                    ' offsets 0.1 and 0.2 so the lower pair stays strictly ordered.
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = SenderVal + 0.1
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = SenderVal - 0.1
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = SenderVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = SenderVal * 10

                    ' HighAlrm can only push downward. The offsets 0.1, 0.2 and 0.3 leave the
                    ' three lower boxes in order beneath it.
                    If SenderVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = SenderVal - 0.1
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = SenderVal - 0.2
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = SenderVal - 0.3

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same ordering and label logic as the sender 2 handler, applied to the sender 3 controls. It
    ''' uses SndTypIx(2), which CmbBx_Snd3_SndTyp_SelectedIndexChanged fills with S_Num = 2.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles _
        NumUpDwn_LowAlrm_Snd3.ValueChanged,
        NumUpDwn_LowWarn_Snd3.ValueChanged,
        NumUpDwn_HighWarn_Snd3.ValueChanged,
        NumUpDwn_HighAlrm_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim SenderNUD As NumericUpDown = DirectCast(sender, NumericUpDown)
            Dim SenderVal As Double = Convert.ToDouble(SenderNUD.Value)

            Select Case SenderNUD.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(2))
                    ' Tenths again: the box value is multiplied by 10 for the TrackBar position.
                    TrckBr_LowAlrm_Snd3.Value = SenderVal * 10

                    If SenderVal >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = SenderVal + 0.1
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = SenderVal + 0.2
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = SenderVal + 0.3

                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = SenderVal * 10

                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = SenderVal + 0.1
                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = SenderVal + 0.2
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = SenderVal - 0.1

                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = SenderVal * 10

                    If SenderVal >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = SenderVal + 0.1
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = SenderVal - 0.1
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = SenderVal - 0.2

                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(SenderVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = SenderVal * 10

                    If SenderVal <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = SenderVal - 0.1
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = SenderVal - 0.2
                    If SenderVal <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = SenderVal - 0.3

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll handler for the sender 1 threshold TrackBars. It divides the integer position by 10
    ''' and writes the result to the matching numeric box. A position of 37 becomes 3.7. The box
    ''' must accept one decimal place for the value to survive unchanged.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(sender As System.Object, e As System.EventArgs) Handles _
        TrckBr_LowAlrm_Snd1.Scroll, _
        TrckBr_LowWarn_Snd1.Scroll, _
        TrckBr_HighWarn_Snd1.Scroll, _
        TrckBr_HighAlrm_Snd1.Scroll

        If AllEvntEnb Then
            Dim SenderTBr As TrackBar = DirectCast(sender, TrackBar)
            Dim SenderVal As Double = SenderTBr.Value

            Select Case SenderTBr.Name
                Case "TrckBr_LowAlrm_Snd1"
                    NumUpDwn_LowAlrm_Snd1.Value = SenderVal / 10
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = SenderVal / 10
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = SenderVal / 10
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = SenderVal / 10
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Reverse path for sender 2. Setting the box raises NumUpDwn_Snd2_ValueChanged, which updates
    ''' the label, sets the TrackBar back to the same position and enforces the threshold order.
    ''' Because the binding is to Scroll, that programmatic TrackBar write does not come back here.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(sender As System.Object, e As System.EventArgs) Handles _
        TrckBr_LowAlrm_Snd2.Scroll,
        TrckBr_LowWarn_Snd2.Scroll,
        TrckBr_HighWarn_Snd2.Scroll,
        TrckBr_HighAlrm_Snd2.Scroll

        If AllEvntEnb Then
            Dim SenderTBr As TrackBar = DirectCast(sender, TrackBar)
            Dim SenderVal As Double = SenderTBr.Value

            Select Case SenderTBr.Name
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = SenderVal / 10
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = SenderVal / 10
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = SenderVal / 10
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = SenderVal / 10
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Reverse path for sender 3. It works like the sender 2 Scroll handler and hands off to
    ''' NumUpDwn_Snd3_ValueChanged, which applies the label and the ordering rules.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(sender As System.Object, e As System.EventArgs) Handles _
        TrckBr_LowAlrm_Snd3.Scroll,
        TrckBr_LowWarn_Snd3.Scroll,
        TrckBr_HighWarn_Snd3.Scroll,
        TrckBr_HighAlrm_Snd3.Scroll

        If AllEvntEnb Then
            Dim SenderTBr As TrackBar = DirectCast(sender, TrackBar)
            Dim SenderVal As Double = SenderTBr.Value

            Select Case SenderTBr.Name
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = SenderVal / 10
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = SenderVal / 10
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = SenderVal / 10
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = SenderVal / 10
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Reacts to a new sender type for sender 1. It enables or disables the sender's editing
    ''' controls and refills the input type list from one of three string lists. It records the
    ''' category in SndTypIx(0) and then refreshes the value labels, so they are formatted for the
    ''' new category.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim selIndx As Integer, S_Num As Integer = 0
            selIndx = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 disables everything for this sender and empties the input type list.
            ' SndTypIx and the labels are left as they were.
            If selIndx = 0 Then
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
                ' The name box is editable only for indices 13 and above.
                If selIndx >= 13 Then MskdTxtBx_SndName_Snd1.Enabled = True Else MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True

                ' Category mapping: indices 1, 2 and 13 use the pressure list (0). Indices 3, 4, 7
                ' to 12 and 14 use the temperature list (1). Indices 5, 6 and 15 use the
                ' percentage list (2). Any index above 15 matches no branch, so the list and
                ' SndTypIx keep their previous contents.
                If selIndx < 3 Or selIndx = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    ' Setting SelectedIndex to 0 raises the input type handler straight away, and
                    ' it runs before SndTypIx is updated on the next line. The list must not be
                    ' empty, or the index assignment fails.
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 0
                ElseIf (selIndx < 5 And selIndx > 2) Or (selIndx > 6 And selIndx < 13) Or selIndx = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 1
                ElseIf (selIndx < 7 And selIndx > 4) Or selIndx = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 2
                End If
                ' Runs after SndTypIx is set, so the labels use the new category's units.
                Rfrsh_Snd1_ValLbl()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same logic for sender 2, with S_Num = 1 as its SndTypIx slot.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim selIndx As Integer, S_Num As Integer = 1
            selIndx = CmbBx_SndTyp_Snd2.SelectedIndex
            If selIndx = 0 Then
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
                If selIndx >= 13 Then MskdTxtBx_SndName_Snd2.Enabled = True Else MskdTxtBx_SndName_Snd2.Enabled = False
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True

                If selIndx < 3 Or selIndx = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 0
                ElseIf (selIndx < 5 And selIndx > 2) Or (selIndx > 6 And selIndx < 13) Or selIndx = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 1
                ElseIf (selIndx < 7 And selIndx > 4) Or selIndx = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 2
                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic for sender 3, with S_Num = 2 as its SndTypIx slot.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim selIndx As Integer, S_Num As Integer = 2
            selIndx = CmbBx_SndTyp_Snd3.SelectedIndex
            If selIndx = 0 Then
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
                If selIndx >= 13 Then MskdTxtBx_SndName_Snd3.Enabled = True Else MskdTxtBx_SndName_Snd3.Enabled = False
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True

                If selIndx < 3 Or selIndx = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 0
                ElseIf (selIndx < 5 And selIndx > 2) Or (selIndx > 6 And selIndx < 13) Or selIndx = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 1
                ElseIf (selIndx < 7 And selIndx > 4) Or selIndx = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray()) : CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(S_Num) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the input type changes, the selected text and the sender number 0 are passed to
    ''' FindIndexSetSenderTable, and temInt then goes to SetMaxValSndCntrl. The item "---" skips the
    ''' lookup, so SetMaxValSndCntrl receives the plain sender number.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim temInt As Integer = 0
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, temInt)
            SetMaxValSndCntrl(temInt)
        End If
    End Sub

    ''' <summary>
    ''' Sender 2 variant, starting temInt at 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim temInt As Integer = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, temInt)
            SetMaxValSndCntrl(temInt)
        End If
    End Sub

    ''' <summary>
    ''' Sender 3 variant, starting temInt at 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim temInt As Integer = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, temInt)
            SetMaxValSndCntrl(temInt)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one pairing. The box value is rounded to an Integer for the TrackBar. Its TrackBar is
    ''' bound to Scroll, so this programmatic write does not trigger the reverse handler.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_LcdCntrst.Value = Convert.ToInt32(NumUpDwn_Cnfg_LcdCntrst.Value)

    End Sub

    ''' <summary>
    ''' Scroll only fires for user moves, so the two LCD contrast handlers never call each other in
    ''' a loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_ScrnScrlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_BckLghOffTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_BckLghOffTmr.Value)
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
    End Sub

    ''' <summary>
    ''' Same one-to-one pairing for the RtcCoef setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_RtcCoef.Value = Convert.ToInt32(NumUpDwn_Cnfg_RtcCoef.Value)
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_FltHldOf.Value = Convert.ToInt32(NumUpDwn_Cnfg_FltHldOf.Value)

    End Sub

    ''' <summary>
    ''' This handler is bound to ValueChanged, not Scroll. Every write from
    ''' NumUpDwn_Cnfg_FltHldOf_ValueChanged therefore comes back here and sets the box again. The
    ''' round trip ends because the value is already equal and ValueChanged does not fire a second
    ''' time.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value

    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_AlrmRly.Value = Convert.ToInt32(NumUpDwn_Cnfg_AlrmRly.Value)

    End Sub

    ''' <summary>
    ''' Also bound to ValueChanged, so the alarm relay box and TrackBar echo each other once per
    ''' change, as with FltHldOf.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value

    End Sub

    ''' <summary>
    ''' On leaving the box, its value is replaced by what ClmpValue returns for it with the
    ''' arguments 5 and 0. The 5 is the same factor the paired TrackBar uses.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' The TrackBar counts steps of 5. Because its handler is bound to ValueChanged, a typed
        ' value snaps to a multiple of 5. For example 13 / 5 = 2.6 rounds to 3, the TrackBar
        ' handler writes 15 back, and the next pass finds 3 unchanged and stops.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOn.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' The position is multiplied by 5 to give the box value, the inverse of the division
        ' above.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        ' Same step-of-5 round trip as the relay-on pair, so typed values settle on multiples of
        ' 5.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOff.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb Then
            ' Besides syncing the TrackBar, each RPM change calls EngRpmLimLblSet with 255. Both
            ' directions of all three RPM pairs make this same call, so the limit labels update
            ' whichever control is used.
            TrckBr_Cnfg_Rpm1.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm1.Value) : EngRpmLimLblSet(255)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_Rpm1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb Then
            ' The Scroll direction repeats the EngRpmLimLblSet call. Writing the box also raises
            ' its ValueChanged handler, so a drag runs the label update twice.
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value : EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm2.Value) : EngRpmLimLblSet(255)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value : EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm3.Value) : EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value : EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        ' Plain one-to-one pairing with a Scroll-bound TrackBar, like the LCD contrast pair.
        If AllEvntEnb Then TrckBr_Cnfg_HtTemp.Value = Convert.ToInt32(NumUpDwn_Cnfg_HtTemp.Value)
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        ' Plain one-to-one pairing for the StrtNum setting, with no extra label work.
        If AllEvntEnb Then TrckBr_Cnfg_StrtNum.Value = Convert.ToInt32(NumUpDwn_Cnfg_StrtNum.Value)
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
    End Sub


#End Region

End Class
End Namespace
