' Keeps each sender's alarm and warning thresholds, slider positions and sensor-type settings
' consistent on the settings form. Sliders hold thresholds in tenths, and a drag copies the value
' divided by 10 into the matching numeric box. For sender 8, the numeric box handler then sets the
' slider, updates the value label and pushes neighbouring thresholds apart. Choosing a sender type
' enables or disables that sender's controls, refills its input-type list and records a type index
' in objSenderChart_Glb.SndTypIx, which the label formatting reads later. Every handler does
' nothing while AllEvntEnb is False, so other code can set these controls without starting these
' chains.
Imports System.Management
Imports DK_MultiControls
Imports AquaGauge
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Kompressorer Tab"

#Region "Kompressor - Kompressor 2"

#End Region

#Region "Kompressor - Kompressor 3"

#End Region

#End Region

#Region "Ventilation Tab"

#End Region

#Region "Vakuum Tab"

#End Region

#Region "Måleside - Ventilation Tab"

#End Region

#Region "Måleside - Vakuum Tab"
#End Region

#Region "Måleside - All Tab"

#Region "Trackbar - Måleside"

#End Region

#Region "Triggered Events"

    ''' <summary>
    ''' Handles all four threshold boxes of sender 8 and keeps them strictly ordered LowAlrm &lt;
    ''' LowWarn &lt; HighWarn &lt; HighAlrm by moving any box that the new value reaches or passes,
    ''' in steps of 0.1. Each move assigns a Value, which raises ValueChanged and re-enters this
    ''' handler for that box, so the push ripples outward. Example: setting LowAlrm to 5.0 when
    ''' LowWarn is 4.0, HighWarn 4.5 and HighAlrm 4.8 gives LowWarn 5.1. LowWarn's own pass lifts
    ''' HighWarn to 5.2, which lifts HighAlrm to 5.3, and the remaining checks then find nothing to
    ''' change.
    ''' </summary>
    Private Sub NumUpDwn_Snd8_ValueChanged(sender As Object, e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd8.ValueChanged, NumUpDwn_HighWarn_Snd8.ValueChanged, NumUpDwn_LowWarn_Snd8.ValueChanged, NumUpDwn_LowAlrm_Snd8.ValueChanged
        ' When the shared flag is False, the box keeps its new value but its label, slider and
        ' neighbours are left untouched.
        If AllEvntEnb = True Then
            ' The cast expects only NumericUpDown controls to be wired here, and the case is
            ' chosen by the control's Name string, so a renamed control would match no case and be
            ' ignored.
            Dim tmpNum As NumericUpDown = sender
            Dim tmpValue As Double = Convert.ToDouble(tmpNum.Value)
            Select Case tmpNum.Name
                Case "NumUpDwn_LowAlrm_Snd8"
                    ' Sender 8 uses slot 7 of SndTypIx, the type index stored when its type is
                    ' chosen, so the label is formatted for that type.
                    Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(tmpValue, objSenderChart_Glb.SndTypIx(7))
                    ' The slider holds tenths, so 2.5 becomes 25, with CInt rounding to the
                    ' nearest integer. The slider's Minimum and Maximum must cover ten times the
                    ' box range, or the TrackBar.Value assignment throws.
                    TrckBr_LowAlrm_Snd8.Value = CInt(tmpValue * 10)
                    ' The check uses >= so that an equal value also counts as a collision and is
                    ' moved, which keeps the order strict.
                    If tmpValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then
                        ' The offsets grow with distance (0.1, 0.2, 0.3), so each higher threshold
                        ' lands above the one below it even before its own pass runs. The Double
                        ' result is converted to Decimal on assignment and must stay within the
                        ' box's Minimum and Maximum.
                        NumUpDwn_LowWarn_Snd8.Value = tmpValue + 0.1
                    End If
                    ' This reads the box again, so it sees any value already raised by the cascade
                    ' from the LowWarn assignment above and often finds nothing left to do.
                    If tmpValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then
                        NumUpDwn_HighWarn_Snd8.Value = tmpValue + 0.2
                    End If
                    If tmpValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then
                        NumUpDwn_HighAlrm_Snd8.Value = tmpValue + 0.3
                    End If
                ' A warning level in the middle pushes both ways: the higher thresholds go up and
                ' the low alarm goes down below it.
                Case "NumUpDwn_LowWarn_Snd8"
                    Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(tmpValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_LowWarn_Snd8.Value = CInt(tmpValue * 10)
                    If tmpValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then
                        NumUpDwn_HighWarn_Snd8.Value = tmpValue + 0.1
                    End If
                    If tmpValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then
                        NumUpDwn_HighAlrm_Snd8.Value = tmpValue + 0.2
                    End If
                    ' Uses <= because LowAlrm sits beneath this value. An equal value is pushed
                    ' down by 0.1, so LowWarn 3.0 against LowAlrm 3.0 gives LowAlrm 2.9.
                    If tmpValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then
                        NumUpDwn_LowAlrm_Snd8.Value = tmpValue - 0.1
                    End If
                ' Mirrors the LowWarn case: the high alarm is lifted above the new value and both
                ' low thresholds are lowered beneath it.
                Case "NumUpDwn_HighWarn_Snd8"
                    Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(tmpValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_HighWarn_Snd8.Value = CInt(tmpValue * 10)
                    If tmpValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd8.Value) Then
                        NumUpDwn_HighAlrm_Snd8.Value = tmpValue + 0.1
                    End If
                    ' Both low thresholds are pushed down, LowWarn by 0.1 and LowAlrm by 0.2, so
                    ' LowAlrm ends below LowWarn even before LowWarn's own pass.
                    If tmpValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then
                        NumUpDwn_LowWarn_Snd8.Value = tmpValue - 0.1
                    End If
                    If tmpValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then
                        NumUpDwn_LowAlrm_Snd8.Value = tmpValue - 0.2
                    End If
                ' The top threshold only pushes downward. Example: lowering HighAlrm to 4.0 when
                ' HighWarn is 4.5, LowWarn 4.2 and LowAlrm 3.0 sets HighWarn to 3.9. HighWarn's
                ' pass then sets LowWarn to 3.8, and LowAlrm is already below, so the result is
                ' 3.0, 3.8, 3.9, 4.0.
                Case "NumUpDwn_HighAlrm_Snd8"
                    Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(tmpValue, objSenderChart_Glb.SndTypIx(7))
                    TrckBr_HighAlrm_Snd8.Value = CInt(tmpValue * 10)
                    If tmpValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd8.Value) Then
                        NumUpDwn_HighWarn_Snd8.Value = tmpValue - 0.1
                    End If
                    If tmpValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd8.Value) Then
                        NumUpDwn_LowWarn_Snd8.Value = tmpValue - 0.2
                    End If
                    If tmpValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd8.Value) Then
                        NumUpDwn_LowAlrm_Snd8.Value = tmpValue - 0.3
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Copies a dragged slider of sender 1 into its numeric box, turning tenths back into units, so
    ''' 37 becomes 3.7. Scroll is raised only by mouse or keyboard movement, not by code assigning
    ''' TrackBar.Value, so a box handler that sets the slider does not bounce back here.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd1"
                    ' Assigning Value raises the box's ValueChanged event. The quotient must lie
                    ' within the box's Minimum and Maximum, or the assignment throws.
                    NumUpDwn_LowAlrm_Snd1.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same tenths-to-units copy as for sender 1, applied to sender 2's four sliders.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same tenths-to-units copy, for sender 3; each case writes only the box with the matching
    ''' threshold name.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same tenths-to-units copy, for sender 4's four sliders.
    ''' </summary>
    Private Sub TrckBr_Snd4_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd4.Scroll, TrckBr_LowWarn_Snd4.Scroll, TrckBr_HighWarn_Snd4.Scroll, TrckBr_HighAlrm_Snd4.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd4"
                    NumUpDwn_LowAlrm_Snd4.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd4"
                    NumUpDwn_LowWarn_Snd4.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd4"
                    NumUpDwn_HighWarn_Snd4.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd4"
                    NumUpDwn_HighAlrm_Snd4.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same tenths-to-units copy, for sender 5's four sliders.
    ''' </summary>
    Private Sub TrckBr_Snd5_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd5.Scroll, TrckBr_LowWarn_Snd5.Scroll, TrckBr_HighWarn_Snd5.Scroll, TrckBr_HighAlrm_Snd5.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd5"
                    NumUpDwn_LowAlrm_Snd5.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd5"
                    NumUpDwn_LowWarn_Snd5.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd5"
                    NumUpDwn_HighWarn_Snd5.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd5"
                    NumUpDwn_HighAlrm_Snd5.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same tenths-to-units copy, for sender 6's four sliders.
    ''' </summary>
    Private Sub TrckBr_Snd6_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd6.Scroll, TrckBr_LowWarn_Snd6.Scroll, TrckBr_HighWarn_Snd6.Scroll, TrckBr_HighAlrm_Snd6.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd6"
                    NumUpDwn_LowAlrm_Snd6.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd6"
                    NumUpDwn_LowWarn_Snd6.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd6"
                    NumUpDwn_HighWarn_Snd6.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd6"
                    NumUpDwn_HighAlrm_Snd6.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same tenths-to-units copy, for sender 7's four sliders.
    ''' </summary>
    Private Sub TrckBr_Snd7_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd7.Scroll, TrckBr_LowWarn_Snd7.Scroll, TrckBr_HighWarn_Snd7.Scroll, TrckBr_HighAlrm_Snd7.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd7"
                    NumUpDwn_LowAlrm_Snd7.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd7"
                    NumUpDwn_LowWarn_Snd7.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd7"
                    NumUpDwn_HighWarn_Snd7.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd7"
                    NumUpDwn_HighAlrm_Snd7.Value = tmpValue / 10
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A drag on one of sender 8's sliders reaches NumUpDwn_Snd8_ValueChanged through the box's
    ''' ValueChanged event. That handler may then move other boxes and, through their TrckBr
    ''' assignments, the other three sliders.
    ''' </summary>
    Private Sub TrckBr_Snd8_Scroll(sender As Object, e As System.EventArgs) Handles TrckBr_LowAlrm_Snd8.Scroll, TrckBr_LowWarn_Snd8.Scroll, TrckBr_HighWarn_Snd8.Scroll, TrckBr_HighAlrm_Snd8.Scroll
        If AllEvntEnb = True Then
            Dim tmpTrckBar As TrackBar = sender
            Dim tmpValue As Double = tmpTrckBar.Value
            Select Case tmpTrckBar.Name
                Case "TrckBr_LowAlrm_Snd8"
                    ' Sliders moved by that cascade are set in code, which does not raise Scroll,
                    ' so this handler runs once per drag step.
                    NumUpDwn_LowAlrm_Snd8.Value = tmpValue / 10
                Case "TrckBr_LowWarn_Snd8"
                    NumUpDwn_LowWarn_Snd8.Value = tmpValue / 10
                Case "TrckBr_HighWarn_Snd8"
                    NumUpDwn_HighWarn_Snd8.Value = tmpValue / 10
                Case "TrckBr_HighAlrm_Snd8"
                    NumUpDwn_HighAlrm_Snd8.Value = tmpValue / 10
            End Select
        End If
    End Sub

#End Region

#Region "Sender SndTyp Events"

    ''' <summary>
    ''' Reacts to a new type choice for sender 1. Index 0 disables the sender's group boxes, name
    ''' box, graph-edit button and input-type list. Any other index enables them and maps the choice
    ''' to one of three input-type lists, with a matching type index 0, 1 or 2 stored in slot 0 of
    ''' objSenderChart_Glb.SndTypIx.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb = True Then
            ' The slot in SndTypIx for this sender is the sender number minus one.
            Dim SndTypIx As Integer = 0
            Dim SelTypIx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 leaves SndTypIx and the value labels as they were; only the controls are
            ' disabled and the input list is emptied.
            If SelTypIx = 0 Then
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
                ' The name box can be edited only for type indices 13 and above.
                If SelTypIx >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                ' Indices 1, 2 and 13 use the SndPresTypeStrXML list and type index 0. Items are
                ' cleared before AddRange so that a repeated choice does not duplicate entries,
                ' and SelectedIndex 0 is set afterwards because clearing leaves no selection.
                If SelTypIx < 3 Or SelTypIx = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 0
                ElseIf (SelTypIx < 5 And SelTypIx > 2) Or (SelTypIx > 6 And SelTypIx < 13) Or SelTypIx = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 1
                ElseIf (SelTypIx < 7 And SelTypIx > 4) Or SelTypIx = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 2
                End If
                ' This is called only after the type index is stored, so the label refresh runs
                ' with the new value.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic as sender 1's handler, but it writes slot 1 of SndTypIx and refreshes sender 2's
    ''' labels.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim SndTypIx As Integer = 1
            Dim SelTypIx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If SelTypIx = 0 Then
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
                If SelTypIx >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                If SelTypIx < 3 Or SelTypIx = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 0
                ElseIf (SelTypIx < 5 And SelTypIx > 2) Or (SelTypIx > 6 And SelTypIx < 13) Or SelTypIx = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 1
                ElseIf (SelTypIx < 7 And SelTypIx > 4) Or SelTypIx = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 2
                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic as sender 1's handler, but it writes slot 2 of SndTypIx and refreshes sender 3's
    ''' labels.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim SndTypIx As Integer = 2
            Dim SelTypIx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If SelTypIx = 0 Then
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
                If SelTypIx >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If SelTypIx < 3 Or SelTypIx = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 0
                ElseIf (SelTypIx < 5 And SelTypIx > 2) Or (SelTypIx > 6 And SelTypIx < 13) Or SelTypIx = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 1
                ElseIf (SelTypIx < 7 And SelTypIx > 4) Or SelTypIx = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same logic as sender 1's handler, but it writes slot 3 of SndTypIx and refreshes sender 4's
    ''' labels.
    ''' </summary>
    Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd4.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim SndTypIx As Integer = 3
            Dim SelTypIx As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            If SelTypIx = 0 Then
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
                If SelTypIx >= 13 Then
                    MskdTxtBx_SndName_Snd4.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd4.Enabled = False
                End If
                Btn_GrphEdit_Snd4.Enabled = True
                CmbBx_InpTyp_Snd4.Enabled = True
                If SelTypIx < 3 Or SelTypIx = 13 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 0
                ElseIf (SelTypIx < 5 And SelTypIx > 2) Or (SelTypIx > 6 And SelTypIx < 13) Or SelTypIx = 14 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 1
                ElseIf (SelTypIx < 7 And SelTypIx > 4) Or SelTypIx = 15 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 2
                End If
                Rfrsh_Snd4_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic as sender 1's handler, but it writes slot 4 of SndTypIx and refreshes sender 5's
    ''' labels.
    ''' </summary>
    Private Sub CmbBx_Snd5_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd5.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim SndTypIx As Integer = 4
            Dim SelTypIx As Integer = CmbBx_SndTyp_Snd5.SelectedIndex
            If SelTypIx = 0 Then
                GrpBx_Alrm_Snd5.Enabled = False
                GrpBx_Str_Snd5.Enabled = False
                GrpBx_AlrmLvl_Snd5.Enabled = False
                MskdTxtBx_SndName_Snd5.Enabled = False
                Btn_GrphEdit_Snd5.Enabled = False
                CmbBx_InpTyp_Snd5.Enabled = False
                CmbBx_InpTyp_Snd5.Items.Clear()
            Else
                GrpBx_Alrm_Snd5.Enabled = True
                GrpBx_Str_Snd5.Enabled = True
                GrpBx_AlrmLvl_Snd5.Enabled = True
                If SelTypIx >= 13 Then
                    MskdTxtBx_SndName_Snd5.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd5.Enabled = False
                End If
                Btn_GrphEdit_Snd5.Enabled = True
                CmbBx_InpTyp_Snd5.Enabled = True
                If SelTypIx < 3 Or SelTypIx = 13 Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 0
                ElseIf (SelTypIx < 5 And SelTypIx > 2) Or (SelTypIx > 6 And SelTypIx < 13) Or SelTypIx = 14 Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 1
                ElseIf (SelTypIx < 7 And SelTypIx > 4) Or SelTypIx = 15 Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 2
                End If
                Rfrsh_Snd5_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic as sender 1's handler, but it writes slot 5 of SndTypIx and refreshes sender 6's
    ''' labels.
    ''' </summary>
    Private Sub CmbBx_Snd6_SndTyp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd6.SelectedIndexChanged
        If AllEvntEnb = True Then
            Dim SndTypIx As Integer = 5
            Dim SelTypIx As Integer = CmbBx_SndTyp_Snd6.SelectedIndex
            If SelTypIx = 0 Then
                GrpBx_Alrm_Snd6.Enabled = False
                GrpBx_Str_Snd6.Enabled = False
                GrpBx_AlrmLvl_Snd6.Enabled = False
                MskdTxtBx_SndName_Snd6.Enabled = False
                Btn_GrphEdit_Snd6.Enabled = False
                CmbBx_InpTyp_Snd6.Enabled = False
                CmbBx_InpTyp_Snd6.Items.Clear()
            Else
                GrpBx_Alrm_Snd6.Enabled = True
                GrpBx_Str_Snd6.Enabled = True
                GrpBx_AlrmLvl_Snd6.Enabled = True
                If SelTypIx >= 13 Then
                    MskdTxtBx_SndName_Snd6.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd6.Enabled = False
                End If
                Btn_GrphEdit_Snd6.Enabled = True
                CmbBx_InpTyp_Snd6.Enabled = True
                If SelTypIx < 3 Or SelTypIx = 13 Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 0
                ElseIf (SelTypIx < 5 And SelTypIx > 2) Or (SelTypIx > 6 And SelTypIx < 13) Or SelTypIx = 14 Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 1
                ElseIf (SelTypIx < 7 And SelTypIx > 4) Or SelTypIx = 15 Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SndTypIx) = 2
                End If
                Rfrsh_Snd6_ValLbl()
            End If
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
