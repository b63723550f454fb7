' Event handlers for the configuration tab keep paired NumericUpDown and TrackBar controls in
' step, and keep the four alarm and warning thresholds of a sender in order. Every handler does
' nothing unless the shared flag AllEvntEnb is True, so values loaded from code while it is False
' start no syncing, reordering or list rebuilding. For the senders, a threshold's NumericUpDown is
' the master: track bars write only to it, and its ValueChanged handler updates the label, the
' track bar and the other thresholds. Choosing a sender type enables or disables that sender's
' controls, fills its input-type list and records a type group in objSenderChart_Glb.SndTypIx.
' That selection then starts the input-type handler, which sets the sender table and control
' maxima.
Imports System.Security.Permissions
Imports System

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region " Configuration"


    ''' <summary>
    ''' Handles all four thresholds of the second sender and keeps the order LowAlrm &lt; LowWarn
    ''' &lt; HighWarn &lt; HighAlrm. Each pushed control raises this same handler again before the
    ''' next If runs, so a push can cascade. Example: LowAlrm set to 5.0 with LowWarn 4.8, HighWarn
    ''' 5.0, HighAlrm 8.0 makes LowWarn 5.1. Its nested call then finds 5.1 &gt;= 5.0 and makes
    ''' HighWarn 5.2. HighAlrm stays at 8.0, and the outer call then sees HighWarn 5.2 and skips its
    ''' own push.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd2.ValueChanged, NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, NumUpDwn_LowAlrm_Snd2.ValueChanged

        ' AllEvntEnb stays True through the cascade, so the nested calls reach the ordering logic
        ' too.
        If AllEvntEnb Then
            Dim NumUpDwnTemp As NumericUpDown = CType(sender, NumericUpDown)
            ' NumericUpDown.Value is Decimal. It is converted to Double so the label formatter and
            ' the offsets below can use it.
            Dim ContrlValue As Double = Convert.ToDouble(NumUpDwnTemp.Value)

            Select Case NumUpDwnTemp.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' The text is formatted for the unit group stored for this sender, slot 1 of
                    ' SndTypIx, so the label follows the type group chosen in the sender-type
                    ' combo.
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(1))
                    ' The track bar holds whole tenths, so 2.3 becomes 23. The product must lie
                    ' within the track bar's Minimum and Maximum, or the setter throws.
                    TrckBr_LowAlrm_Snd2.Value = ContrlValue * 10

                    ' Values above the changed control are pushed up in steps of 0.1, 0.2 and 0.3,
                    ' one step per position in the order. Each new value must lie within that
                    ' control's Minimum and Maximum, or the Decimal setter throws.
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = ContrlValue + 0.1
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = ContrlValue + 0.2
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = ContrlValue + 0.3
                Case "NumUpDwn_LowWarn_Snd2"
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = ContrlValue * 10

                    ' A middle value pushes the values above it up and the one below it down, so
                    ' it keeps its place between them.
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = ContrlValue + 0.1
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = ContrlValue + 0.2
                    ' The test is <= rather than <, so equal values are also separated. Setting
                    ' LowWarn to 3.0 while LowAlrm is 3.0 makes LowAlrm 2.9.
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = ContrlValue - 0.1
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = ContrlValue * 10

                    ' HighWarn has one neighbour above it and two below, so the upward offset
                    ' starts at 0.1 and the downward offsets are 0.1 and 0.2.
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value) Then NumUpDwn_HighAlrm_Snd2.Value = ContrlValue + 0.1
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = ContrlValue - 0.1
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = ContrlValue - 0.2
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = ContrlValue * 10

                    ' Example: HighAlrm set to 3.0 with HighWarn 4.0, LowWarn 2.5 and LowAlrm 1.0
                    ' makes HighWarn 2.9. The nested call finds 2.9 above LowWarn 2.5, so only
                    ' HighWarn moves.
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value) Then NumUpDwn_HighWarn_Snd2.Value = ContrlValue - 0.1
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value) Then NumUpDwn_LowWarn_Snd2.Value = ContrlValue - 0.2
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value) Then NumUpDwn_LowAlrm_Snd2.Value = ContrlValue - 0.3
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Same logic as the second sender's handler, but for the third sender's controls, with the
    ''' unit group read from slot 2 of SndTypIx.
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_HighAlrm_Snd3.ValueChanged, NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, NumUpDwn_LowAlrm_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim NumUpDwnTemp As NumericUpDown = CType(sender, NumericUpDown)
            Dim ContrlValue As Double = Convert.ToDouble(NumUpDwnTemp.Value)

            Select Case NumUpDwnTemp.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = ContrlValue * 10

                    If ContrlValue >= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = ContrlValue + 0.1
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = ContrlValue + 0.2
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = ContrlValue + 0.3
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = ContrlValue * 10


                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = ContrlValue + 0.1
                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = ContrlValue + 0.2
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = ContrlValue - 0.1
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = ContrlValue * 10

                    If ContrlValue >= Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value) Then NumUpDwn_HighAlrm_Snd3.Value = ContrlValue + 0.1
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = ContrlValue - 0.1
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = ContrlValue - 0.2
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(ContrlValue, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = ContrlValue * 10

                    If ContrlValue <= Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value) Then NumUpDwn_HighWarn_Snd3.Value = ContrlValue - 0.1
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value) Then NumUpDwn_LowWarn_Snd3.Value = ContrlValue - 0.2
                    If ContrlValue <= Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value) Then NumUpDwn_LowAlrm_Snd3.Value = ContrlValue - 0.3
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The track bar stores tenths, so dividing by 10.0 gives the NumericUpDown value: 47 becomes
    ''' 4.7. Scroll is raised only by the user, so setting the track bar from code does not call
    ''' back here.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb Then
            Dim TrckBrTemp As TrackBar = CType(sender, TrackBar)
            Dim ContrlValue As Double = TrckBrTemp.Value
            Select Case TrckBrTemp.Name
                Case "TrckBr_LowAlrm_Snd1"
                    NumUpDwn_LowAlrm_Snd1.Value = ContrlValue / 10.0
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = ContrlValue / 10.0
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = ContrlValue / 10.0
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = ContrlValue / 10.0
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Only the NumericUpDown is written here. Its ValueChanged handler then refreshes the label,
    ''' writes the same tenths back to this track bar, which raises no new change, and reorders the
    ''' other thresholds.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll
        If AllEvntEnb Then
            Dim TrckBrTemp As TrackBar = CType(sender, TrackBar)
            Dim ContrlValue As Double = TrckBrTemp.Value
            Select Case TrckBrTemp.Name
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = ContrlValue / 10.0
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = ContrlValue / 10.0
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = ContrlValue / 10.0
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = ContrlValue / 10.0
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Third-sender version of the scroll mapping: the value in tenths is divided by 10 and passed
    ''' to the NumericUpDown, whose handler does the rest.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb Then
            Dim TrckBrTemp As TrackBar = CType(sender, TrackBar)
            Dim ContrlValue As Double = TrckBrTemp.Value
            Select Case TrckBrTemp.Name
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = ContrlValue / 10.0
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = ContrlValue / 10.0
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = ContrlValue / 10.0
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = ContrlValue / 10.0
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Index 0 turns the sender off; any other index turns it on and maps the index to one of three
    ''' type groups. Example: index 8 fails the first test, matches 6 &lt; 8 &lt; 13 and so gets the
    ''' SndTempTypeStrXML list and group 1. Indexes above 15 match no branch, so the input-type list
    ''' and SndTypIx keep their previous contents.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderNbrIxTemp As Integer = 0
            Dim SndTypIxTemp As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' This branch leaves SndTypIx unchanged and does not call the label refresh. It only
            ' disables the controls and empties the input-type list.
            If SndTypIxTemp = 0 Then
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
                ' The name field is editable only from index 13 upward; lower indexes keep it
                ' disabled.
                If SndTypIxTemp >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                ' Clearing the list sets its SelectedIndex to -1, so setting 0 next always raises
                ' the input-type handler. That handler runs before SndTypIx is written on the
                ' following line, so it sees the group stored before this change.
                If SndTypIxTemp < 3 Or SndTypIxTemp = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 0
                ElseIf (SndTypIxTemp < 5 And SndTypIxTemp > 2) Or (SndTypIxTemp > 6 And SndTypIxTemp < 13) Or SndTypIxTemp = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 1
                ElseIf (SndTypIxTemp < 7 And SndTypIxTemp > 4) Or SndTypIxTemp = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 2
                End If
                ' Runs after SndTypIx has been written, so the labels use the new group.
                Rfrsh_Snd1_ValLbl()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same steps as the first sender's type handler, for the second sender's controls and SndTypIx
    ''' slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderNbrIxTemp As Integer = 1
            Dim SndTypIxTemp As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If SndTypIxTemp = 0 Then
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
                If SndTypIxTemp >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                If SndTypIxTemp < 3 Or SndTypIxTemp = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 0
                ElseIf (SndTypIxTemp < 5 And SndTypIxTemp > 2) Or (SndTypIxTemp > 6 And SndTypIxTemp < 13) Or SndTypIxTemp = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 1
                ElseIf (SndTypIxTemp < 7 And SndTypIxTemp > 4) Or SndTypIxTemp = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 2
                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the first sender's type handler, for the third sender's controls and SndTypIx
    ''' slot 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderNbrIxTemp As Integer = 2
            Dim SndTypIxTemp As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If SndTypIxTemp = 0 Then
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
                If SndTypIxTemp >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If SndTypIxTemp < 3 Or SndTypIxTemp = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 0
                ElseIf (SndTypIxTemp < 5 And SndTypIxTemp > 2) Or (SndTypIxTemp > 6 And SndTypIxTemp < 13) Or SndTypIxTemp = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 1
                ElseIf (SndTypIxTemp < 7 And SndTypIxTemp > 4) Or SndTypIxTemp = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(SenderNbrIxTemp) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs when the sender-type handler repopulates the list and when the user picks an entry. A
    ''' SelectedIndex of -1 leaves SelectedItem as Nothing, and the ToString call would then throw.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderNbrIxTemp As Integer = 0
            ' The "---" entry skips the sender-table lookup, but the maxima below are set in both
            ' cases.
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, SenderNbrIxTemp)
            End If
            ' Passes only the sender's slot number; the selected item is not passed to this call.
            SetMaxValSndCntrl(SenderNbrIxTemp)
        End If
    End Sub
    ''' <summary>
    ''' Second-sender version: the same "---" test, with sender slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderNbrIxTemp As Integer = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, SenderNbrIxTemp)
            End If
            SetMaxValSndCntrl(SenderNbrIxTemp)
        End If
    End Sub
    ''' <summary>
    ''' Third-sender version: the same "---" test, with sender slot 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim SenderNbrIxTemp As Integer = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, SenderNbrIxTemp)
            End If
            SetMaxValSndCntrl(SenderNbrIxTemp)
        End If
    End Sub
    'LCD
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        ' Copies one way only. Scroll is not raised when code sets a track bar, and setting an
        ' equal value raises no ValueChanged, so the pair never bounces. The value must fit the
        ' track bar's range, or the setter throws.
        If AllEvntEnb Then TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
    End Sub
    ''' <summary>
    ''' Reverse direction of the contrast pair, run only on user scrolling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        ' Same two-way copy as the contrast pair, for the scroll timer.
        If AllEvntEnb Then TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
    End Sub
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        ' Same two-way copy, for the backlight-off timer.
        If AllEvntEnb Then TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
    End Sub
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
    End Sub
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        ' Same two-way copy, for the RTC coefficient pair.
        If AllEvntEnb Then TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
    End Sub
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
    End Sub

    'Sensor Filter
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        ' Copies the filter value to its track bar one to one.
        If AllEvntEnb Then TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
    End Sub
    ''' <summary>
    ''' Despite the name, this handles the track bar's ValueChanged event, so it also runs when the
    ''' line above sets the track bar. The echo stops because the NumericUpDown already holds that
    ''' value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
    End Sub
    'Power Off Delay
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        ' One-to-one copy for the relay delay pair.
        If AllEvntEnb Then TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
    End Sub
    ''' <summary>
    ''' Also tied to ValueChanged, so it runs after code-driven track bar updates as well, and ends
    ''' on the unchanged value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
    End Sub
    'Flash Rly on delay
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        ' Runs when focus leaves the box. The value is passed through ClmpValue with the arguments
        ' 5 and 0, and the result is written back. That write goes through the ValueChanged
        ' handler below.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' One track-bar step equals 5 units. The Decimal quotient is rounded to an Integer, so 20
        ' becomes 4.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' This runs on ValueChanged, so a typed value that is not a multiple of 5 is snapped.
        ' Example: 7 gives 7/5 = 1.4, the track bar rounds it to 1, and this line writes 1 * 5 = 5
        ' back.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
    End Sub
    'Flash Rly off delay
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        ' Same leave-time step as the on-delay box, with the arguments 5 and 0.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        ' Same five-unit step as the on-delay pair: 35 becomes 7.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
    End Sub
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        ' As with the on-delay pair, a ValueChanged on the track bar writes multiples of 5 back.
        ' This snaps values the user typed.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
    End Sub
    'Rpm
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        ' Each of the three RPM pairs copies one to one and then calls EngRpmLimLblSet(255). The
        ' call happens for changes from either control.
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            ' The argument 255 is the same in all six RPM handlers.
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        ' The user scroll path also ends with the same EngRpmLimLblSet(255) call.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            Call EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            Call EngRpmLimLblSet(255)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        ' Plain one-to-one copy, as for the LCD pairs.
        If AllEvntEnb Then TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
    End Sub
    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
    End Sub

    'Start delay.
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        ' Plain one-to-one copy. Scroll on the reverse path prevents any echo.
        If AllEvntEnb Then TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
    End Sub
    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
    End Sub

#End Region


End Class
End Namespace
