' Keeps each numeric box in step with its track bar: the four alarm thresholds of senders 2 and 3,
' the threshold track bars of senders 1 to 3, and the configuration settings. It also reacts when
' a sender type or input type changes. Every handler does its work only while AllEvntEnb is true.
' Setting a box from code raises its ValueChanged again, so one user edit can cascade through the
' other thresholds until LowAlrm < LowWarn < HighWarn < HighAlrm holds. A sender-type change
' stores a category code in objSenderChart_Glb.SndTypIx and refills the input-type list, which in
' turn runs the input-type handler.
Imports System.ComponentModel, System.IO, System.Xml, System.Xml.XPath, System.Threading
Imports System.Runtime.InteropServices, System.Text
Imports System.Security.Permissions
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Microsoft.VisualBasic.CallType
Imports D9001D.MainControlModule


Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the new threshold in a label and on the matching track bar, then pushes the other
    ''' three thresholds of sender 2 to keep their order. Each push re-enters this handler for the
    ''' pushed box. For example, with LowWarn 4.0, HighWarn 6.0 and HighAlrm 8.0, raising LowAlrm to
    ''' 5.0 sets LowWarn to 5.1. That nested call moves LowWarn's bar to 51 and leaves HighWarn and
    ''' HighAlrm alone, because 5.1 is below both.
    ''' </summary>
    Private Sub NumUpDwn_Snd2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles _
    NumUpDwn_LowAlrm_Snd2.ValueChanged, NumUpDwn_LowWarn_Snd2.ValueChanged, _
    NumUpDwn_HighWarn_Snd2.ValueChanged, NumUpDwn_HighAlrm_Snd2.ValueChanged
        ' Every handler in this class checks this flag first, so while it is False, setting a
        ' control from code changes only that control: no mirroring, no pushing and no
        ' relabelling.
        If AllEvntEnb Then
            Dim ThisNumUpDwn = DirectCast(sender, NumericUpDown)
            Dim EvntVal = CType(ThisNumUpDwn.Value, Double)
            ' Dispatch uses the control's Name string, so a control renamed in the designer no
            ' longer matches any Case and its changes are silently ignored.
            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd2"
                    ' Index 1 of SndTypIx belongs to the second sender, the slot the sender-2 type
                    ' handler writes. The label therefore follows whichever category (pressure,
                    ' temperature or percent) that handler last stored.
                    Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(1))
                    ' Track bars hold whole tenths: 12.3 becomes 123. CInt rounds to the nearest
                    ' integer rather than truncating, so a Double such as 12.2999999 still gives
                    ' 123.
                    TrckBr_LowAlrm_Snd2.Value = CInt(EvntVal * 10)
                    ' Higher thresholds are lifted to stay above the new value, each 0.1 above the
                    ' one below it: LowAlrm 5.0 gives LowWarn 5.1, HighWarn 5.2 and HighAlrm 5.3
                    ' when all were at or below those values.
                    If EvntVal >= CType(NumUpDwn_LowWarn_Snd2.Value, Double) Then NumUpDwn_LowWarn_Snd2.Value = CType(EvntVal + 0.1, Decimal)
                    ' Compared with >=, so an equal value also triggers the push and two
                    ' thresholds never stay equal.
                    If EvntVal >= CType(NumUpDwn_HighWarn_Snd2.Value, Double) Then NumUpDwn_HighWarn_Snd2.Value = CType(EvntVal + 0.2, Decimal)
                    If EvntVal >= CType(NumUpDwn_HighAlrm_Snd2.Value, Double) Then NumUpDwn_HighAlrm_Snd2.Value = CType(EvntVal + 0.3, Decimal)
                Case "NumUpDwn_LowWarn_Snd2"
                    ' LowWarn sits in the middle of the order, so a change here may push the two
                    ' high thresholds up and LowAlrm down.
                    Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_LowWarn_Snd2.Value = CInt(EvntVal * 10)
                    ' The +0.1 and +0.2 steps keep HighWarn and HighAlrm strictly above LowWarn
                    ' and one tenth apart.
                    If EvntVal >= CType(NumUpDwn_HighWarn_Snd2.Value, Double) Then NumUpDwn_HighWarn_Snd2.Value = CType(EvntVal + 0.1, Decimal)
                    If EvntVal >= CType(NumUpDwn_HighAlrm_Snd2.Value, Double) Then NumUpDwn_HighAlrm_Snd2.Value = CType(EvntVal + 0.2, Decimal)
                    ' SetMaxValSndCntrl staggers the four ranges by these same 0.1 steps, so no push
                    ' leaves the Minimum or Maximum of the box it sets.
                    If EvntVal <= CType(NumUpDwn_LowAlrm_Snd2.Value, Double) Then NumUpDwn_LowAlrm_Snd2.Value = CType(EvntVal - 0.1, Decimal)
                ' HighWarn can push HighAlrm up by 0.1, and LowWarn and LowAlrm down by 0.1 and
                ' 0.2.
                Case "NumUpDwn_HighWarn_Snd2"
                    Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighWarn_Snd2.Value = CInt(EvntVal * 10)
                    If EvntVal >= CType(NumUpDwn_HighAlrm_Snd2.Value, Double) Then NumUpDwn_HighAlrm_Snd2.Value = CType(EvntVal + 0.1, Decimal)
                    ' Lowering with <= mirrors the >= tests on the upper side, so equal neighbours
                    ' are always separated.
                    If EvntVal <= CType(NumUpDwn_LowWarn_Snd2.Value, Double) Then NumUpDwn_LowWarn_Snd2.Value = CType(EvntVal - 0.1, Decimal)
                    If EvntVal <= CType(NumUpDwn_LowAlrm_Snd2.Value, Double) Then NumUpDwn_LowAlrm_Snd2.Value = CType(EvntVal - 0.2, Decimal)
                ' The mirror image of the LowAlrm case: everything below is pulled down in 0.1
                ' steps, for example HighAlrm 3.0 gives HighWarn 2.9, LowWarn 2.8 and LowAlrm 2.7
                ' when needed.
                Case "NumUpDwn_HighAlrm_Snd2"
                    Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(1))
                    TrckBr_HighAlrm_Snd2.Value = CInt(EvntVal * 10)
                    If EvntVal <= CType(NumUpDwn_HighWarn_Snd2.Value, Double) Then NumUpDwn_HighWarn_Snd2.Value = CType(EvntVal - 0.1, Decimal)
                    If EvntVal <= CType(NumUpDwn_LowWarn_Snd2.Value, Double) Then NumUpDwn_LowWarn_Snd2.Value = CType(EvntVal - 0.2, Decimal)
                    ' This is the last push in the chain. Each nested call it starts only moves
                    ' values further down, so the cascade ends.
                    If EvntVal <= CType(NumUpDwn_LowAlrm_Snd2.Value, Double) Then NumUpDwn_LowAlrm_Snd2.Value = CType(EvntVal - 0.3, Decimal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same ordering and mirroring as the sender-2 handler, but for sender 3, whose category is
    ''' read from SndTypIx(2).
    ''' </summary>
    Private Sub NumUpDwn_Snd3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles _
    NumUpDwn_LowAlrm_Snd3.ValueChanged, NumUpDwn_LowWarn_Snd3.ValueChanged, _
    NumUpDwn_HighWarn_Snd3.ValueChanged, NumUpDwn_HighAlrm_Snd3.ValueChanged
        If AllEvntEnb Then
            Dim ThisNumUpDwn = DirectCast(sender, NumericUpDown)
            Dim EvntVal = CType(ThisNumUpDwn.Value, Double)
            Select Case ThisNumUpDwn.Name
                Case "NumUpDwn_LowAlrm_Snd3"
                    ' Slot 2 of SndTypIx is the one written by the sender-3 type handler.
                    Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowAlrm_Snd3.Value = CInt(EvntVal * 10)
                    If EvntVal >= CType(NumUpDwn_LowWarn_Snd3.Value, Double) Then NumUpDwn_LowWarn_Snd3.Value = CType(EvntVal + 0.1, Decimal)
                    If EvntVal >= CType(NumUpDwn_HighWarn_Snd3.Value, Double) Then NumUpDwn_HighWarn_Snd3.Value = CType(EvntVal + 0.2, Decimal)
                    ' Same +0.1/+0.2/+0.3 stagger as for sender 2. The nested ValueChanged calls
                    ' re-check order from each pushed box.
                    If EvntVal >= CType(NumUpDwn_HighAlrm_Snd3.Value, Double) Then NumUpDwn_HighAlrm_Snd3.Value = CType(EvntVal + 0.3, Decimal)
                Case "NumUpDwn_LowWarn_Snd3"
                    Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_LowWarn_Snd3.Value = CInt(EvntVal * 10)
                    If EvntVal >= CType(NumUpDwn_HighWarn_Snd3.Value, Double) Then NumUpDwn_HighWarn_Snd3.Value = CType(EvntVal + 0.1, Decimal)
                    If EvntVal >= CType(NumUpDwn_HighAlrm_Snd3.Value, Double) Then NumUpDwn_HighAlrm_Snd3.Value = CType(EvntVal + 0.2, Decimal)
                    If EvntVal <= CType(NumUpDwn_LowAlrm_Snd3.Value, Double) Then NumUpDwn_LowAlrm_Snd3.Value = CType(EvntVal - 0.1, Decimal)
                Case "NumUpDwn_HighWarn_Snd3"
                    Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighWarn_Snd3.Value = CInt(EvntVal * 10)
                    If EvntVal >= CType(NumUpDwn_HighAlrm_Snd3.Value, Double) Then NumUpDwn_HighAlrm_Snd3.Value = CType(EvntVal + 0.1, Decimal)
                    If EvntVal <= CType(NumUpDwn_LowWarn_Snd3.Value, Double) Then NumUpDwn_LowWarn_Snd3.Value = CType(EvntVal - 0.1, Decimal)
                    If EvntVal <= CType(NumUpDwn_LowAlrm_Snd3.Value, Double) Then NumUpDwn_LowAlrm_Snd3.Value = CType(EvntVal - 0.2, Decimal)
                Case "NumUpDwn_HighAlrm_Snd3"
                    Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(EvntVal, objSenderChart_Glb.SndTypIx(2))
                    TrckBr_HighAlrm_Snd3.Value = CInt(EvntVal * 10)
                    If EvntVal <= CType(NumUpDwn_HighWarn_Snd3.Value, Double) Then NumUpDwn_HighWarn_Snd3.Value = CType(EvntVal - 0.1, Decimal)
                    If EvntVal <= CType(NumUpDwn_LowWarn_Snd3.Value, Double) Then NumUpDwn_LowWarn_Snd3.Value = CType(EvntVal - 0.2, Decimal)
                    ' Pulling LowAlrm down last finishes the downward cascade started by the
                    ' HighAlrm edit.
                    If EvntVal <= CType(NumUpDwn_LowAlrm_Snd3.Value, Double) Then NumUpDwn_LowAlrm_Snd3.Value = CType(EvntVal - 0.3, Decimal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised by user dragging or keys, not by code setting Value, so the box-to-bar
    ''' writes elsewhere do not loop back here. The bar value in tenths is divided by 10 (123
    ''' becomes 12.3) and written to the box. The box's own ValueChanged then does the labelling and
    ''' ordering.
    ''' </summary>
    Private Sub TrckBr_Snd1_Scroll(sender As System.Object, e As System.EventArgs) Handles _
     TrckBr_LowAlrm_Snd1.Scroll, TrckBr_LowWarn_Snd1.Scroll, TrckBr_HighWarn_Snd1.Scroll, TrckBr_HighAlrm_Snd1.Scroll
        If AllEvntEnb Then
            Dim ThisNumUpDwn = DirectCast(sender, TrackBar)
            Dim EvntVal = CType(ThisNumUpDwn.Value, Double)
            Select Case ThisNumUpDwn.Name
                Case "TrckBr_LowAlrm_Snd1"
                    ' Dividing by 10 restores the single decimal place that the box handlers
                    ' removed by multiplying by 10.
                    NumUpDwn_LowAlrm_Snd1.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_LowWarn_Snd1"
                    NumUpDwn_LowWarn_Snd1.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_HighWarn_Snd1"
                    NumUpDwn_HighWarn_Snd1.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_HighAlrm_Snd1"
                    NumUpDwn_HighAlrm_Snd1.Value = CType(EvntVal / 10, Decimal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 2 version: the box set here enters NumUpDwn_Snd2_ValueChanged, which may push the
    ''' other three thresholds.
    ''' </summary>
    Private Sub TrckBr_Snd2_Scroll(sender As System.Object, e As System.EventArgs) Handles _
    TrckBr_LowAlrm_Snd2.Scroll, TrckBr_LowWarn_Snd2.Scroll, TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll
        If AllEvntEnb Then
            Dim ThisNumUpDwn = DirectCast(sender, TrackBar)
            Dim EvntVal = CType(ThisNumUpDwn.Value, Double)
            Select Case ThisNumUpDwn.Name
                Case "TrckBr_LowAlrm_Snd2"
                    NumUpDwn_LowAlrm_Snd2.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_LowWarn_Snd2"
                    NumUpDwn_LowWarn_Snd2.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_HighWarn_Snd2"
                    NumUpDwn_HighWarn_Snd2.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_HighAlrm_Snd2"
                    NumUpDwn_HighAlrm_Snd2.Value = CType(EvntVal / 10, Decimal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sender 3 version, with the same tenths conversion. Ordering is enforced by
    ''' NumUpDwn_Snd3_ValueChanged once the box changes.
    ''' </summary>
    Private Sub TrckBr_Snd3_Scroll(sender As System.Object, e As System.EventArgs) Handles _
    TrckBr_LowAlrm_Snd3.Scroll, TrckBr_LowWarn_Snd3.Scroll, TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll
        If AllEvntEnb Then
            Dim ThisNumUpDwn = DirectCast(sender, TrackBar)
            Dim EvntVal = CType(ThisNumUpDwn.Value, Double)
            Select Case ThisNumUpDwn.Name
                Case "TrckBr_LowAlrm_Snd3"
                    NumUpDwn_LowAlrm_Snd3.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_LowWarn_Snd3"
                    NumUpDwn_LowWarn_Snd3.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_HighWarn_Snd3"
                    NumUpDwn_HighWarn_Snd3.Value = CType(EvntVal / 10, Decimal)
                Case "TrckBr_HighAlrm_Snd3"
                    NumUpDwn_HighAlrm_Snd3.Value = CType(EvntVal / 10, Decimal)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Maps the sender-type list position to a category for sender 0 and enables or disables that
    ''' sender's controls. Position 0 means no sender. Positions 1–2 and 13 are pressure (code 0).
    ''' Positions 3–4, 7–12 and 14 are temperature (code 1). Positions 5–6 and 15 are percent (code
    ''' 2). A position above 15 matches no branch, so the input-type list and SndTypIx keep their
    ''' earlier contents.
    ''' </summary>
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ThisSndIx = 0
            Dim SelctdIx = CmbBx_SndTyp_Snd1.SelectedIndex
            ' With no sender, every editing group and the input-type list are disabled, and the
            ' list is emptied so no stale input type remains selectable.
            If SelctdIx = 0 Then
                'no sender selected
                GrpBx_Alrm_Snd1.Enabled = False
                GrpBx_Str_Snd1.Enabled = False
                GrpBx_AlrmLvl_Snd1.Enabled = False
                MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = False
                'sender types
                CmbBx_InpTyp_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Items.Clear()
            Else
                GrpBx_Alrm_Snd1.Enabled = True
                GrpBx_Str_Snd1.Enabled = True
                GrpBx_AlrmLvl_Snd1.Enabled = True
                ' Only positions 13 and above allow the sender name to be edited.
                If SelctdIx >= 13 Then : MskdTxtBx_SndName_Snd1.Enabled = True
                Else : MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                'sender types
                CmbBx_InpTyp_Snd1.Enabled = True
                ' Uses non-short-circuit Or and And. Every operand is a plain comparison, so
                ' evaluating all of them has no side effects.
                If SelctdIx < 3 Or SelctdIx = 13 Then
                    'pressure : from 1 to 2 and 13
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Raises CmbBx_Snd1_InpTyp_SelectedIndexChanged, which looks up the sender
                    ' table for the first input type and resets the box limits through
                    ' SetMaxValSndCntrl.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    ' The category code stored per sender slot (0, 1, 2). Other code reads it to
                    ' format values, as the threshold labels do through CnvrtUnitToUnitStr.
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 0
                ElseIf (SelctdIx < 5 And SelctdIx > 2) Or (SelctdIx > 6 And SelctdIx < 13) Or SelctdIx = 14 Then
                    'temps : from 3 to 4 and 7 to 12 and 14
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 1
                ElseIf (SelctdIx < 7 And SelctdIx > 4) Or SelctdIx = 15 Then
                    'percent : from 5 to 6 and 15
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 2
                End If
                ' Called only in the Else branch, after any SndTypIx update above, so it sees the
                ' category just stored.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sender-type handler for the second sender (slot 1), with the same position-to-category
    ''' mapping as the sender-1 handler.
    ''' </summary>
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ThisSndIx = 1
            Dim SelctdIx = CmbBx_SndTyp_Snd2.SelectedIndex
            If SelctdIx = 0 Then
                'no sender selected
                GrpBx_Alrm_Snd2.Enabled = False
                GrpBx_Str_Snd2.Enabled = False
                GrpBx_AlrmLvl_Snd2.Enabled = False
                MskdTxtBx_SndName_Snd2.Enabled = False
                Btn_GrphEdit_Snd2.Enabled = False
                'sender types
                CmbBx_InpTyp_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Items.Clear()
            Else
                GrpBx_Alrm_Snd2.Enabled = True
                GrpBx_Str_Snd2.Enabled = True
                GrpBx_AlrmLvl_Snd2.Enabled = True
                If SelctdIx >= 13 Then : MskdTxtBx_SndName_Snd2.Enabled = True
                Else : MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                'sender types
                CmbBx_InpTyp_Snd2.Enabled = True
                If SelctdIx < 3 Or SelctdIx = 13 Then
                    'pressure : from 1 to 2 and 13
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Fires CmbBx_Snd2_InpTyp_SelectedIndexChanged for the newly filled list.
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 0
                ElseIf (SelctdIx < 5 And SelctdIx > 2) Or (SelctdIx > 6 And SelctdIx < 13) Or SelctdIx = 14 Then
                    'temps : from 3 to 4 and 7 to 12 and 14
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 1
                ElseIf (SelctdIx < 7 And SelctdIx > 4) Or SelctdIx = 15 Then
                    'percent : from 5 to 6 and 15
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 2
                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sender-type handler for the third sender (slot 2), with the same mapping and enabling rules.
    ''' </summary>
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ThisSndIx = 2
            Dim SelctdIx = CmbBx_SndTyp_Snd3.SelectedIndex
            If SelctdIx = 0 Then
                'no sender selected
                GrpBx_Alrm_Snd3.Enabled = False
                GrpBx_Str_Snd3.Enabled = False
                GrpBx_AlrmLvl_Snd3.Enabled = False
                MskdTxtBx_SndName_Snd3.Enabled = False
                Btn_GrphEdit_Snd3.Enabled = False
                'sender types
                CmbBx_InpTyp_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Items.Clear()
            Else
                GrpBx_Alrm_Snd3.Enabled = True
                GrpBx_Str_Snd3.Enabled = True
                GrpBx_AlrmLvl_Snd3.Enabled = True
                If SelctdIx >= 13 Then : MskdTxtBx_SndName_Snd3.Enabled = True
                Else : MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                'sender types
                CmbBx_InpTyp_Snd3.Enabled = True
                If SelctdIx < 3 Or SelctdIx = 13 Then
                    'pressure : from 1 to 2 and 13
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Fires CmbBx_Snd3_InpTyp_SelectedIndexChanged for the newly filled list.
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 0
                ElseIf (SelctdIx < 5 And SelctdIx > 2) Or (SelctdIx > 6 And SelctdIx < 13) Or SelctdIx = 14 Then
                    'temps : from 3 to 4 and 7 to 12 and 14
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 1
                ElseIf (SelctdIx < 7 And SelctdIx > 4) Or SelctdIx = 15 Then
                    'percent : from 5 to 6 and 15
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(ThisSndIx) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs both on user selection and when a sender-type handler sets SelectedIndex to 0. An entry
    ''' reading "---" skips the sender-table lookup, but the control limits are still reset for that
    ''' sender slot.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ThisSndIx = 0
            ' SelectedItem is read without a Nothing check, so this handler expects a selected
            ' entry whenever AllEvntEnb is true.
            If Not CmbBx_InpTyp_Snd1.SelectedItem.ToString = "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, ThisSndIx)
            'set max value of the controls according to sender+type
            SetMaxValSndCntrl(ThisSndIx)
        End If
    End Sub

    ''' <summary>
    ''' Slot 1 version: the table lookup and limit reset apply to the second sender.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ThisSndIx = 1
            If Not CmbBx_InpTyp_Snd2.SelectedItem.ToString = "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, ThisSndIx)
            'set max value of the controls according to sender+type
            SetMaxValSndCntrl(ThisSndIx)
        End If
    End Sub

    ''' <summary>
    ''' Slot 2 version: the table lookup and limit reset apply to the third sender.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        If AllEvntEnb Then
            Dim ThisSndIx = 2
            If Not CmbBx_InpTyp_Snd3.SelectedItem.ToString = "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, ThisSndIx)
            'set max value of the controls according to sender+type
            SetMaxValSndCntrl(ThisSndIx)
        End If
    End Sub

    ''' <summary>
    ''' Configuration pairs copy values one to one between box and bar. CType to Integer rounds a
    ''' fractional box value to the nearest whole step.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_LcdCntrst.Value = CType(NumUpDwn_Cnfg_LcdCntrst.Value, Integer)
    End Sub

    ''' <summary>
    ''' Only a user Scroll reaches this, so the bar-to-box copy does not bounce back through the box
    ''' handler into another Scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_LcdCntrst.Value = CType(TrckBr_Cnfg_LcdCntrst.Value, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_ScrnScrlTmr.Value = CType(NumUpDwn_Cnfg_ScrnScrlTmr.Value, Integer)
    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_ScrnScrlTmr.Value = CType(TrckBr_Cnfg_ScrnScrlTmr.Value, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_BckLghOffTmr.Value = CType(NumUpDwn_Cnfg_BckLghOffTmr.Value, Integer)
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_BckLghOffTmr.Value = CType(TrckBr_Cnfg_BckLghOffTmr.Value, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_RtcCoef.Value = CType(NumUpDwn_Cnfg_RtcCoef.Value, Integer)
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_RtcCoef.Value = CType(TrckBr_Cnfg_RtcCoef.Value, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_FltHldOf.Value = CType(NumUpDwn_Cnfg_FltHldOf.Value, Integer)
    End Sub

    ''' <summary>
    ''' Wired to ValueChanged rather than Scroll, so a bar change made from code also reaches the
    ''' box. The loop stops because NumericUpDown raises ValueChanged only when the value actually
    ''' changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_FltHldOf.Value = CType(TrckBr_Cnfg_FltHldOf.Value, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_AlrmRly.Value = CType(NumUpDwn_Cnfg_AlrmRly.Value, Integer)
    End Sub

    ''' <summary>
    ''' Also wired to ValueChanged. Box and bar hold the same numbers, so the round trip ends after
    ''' one echo.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb Then NumUpDwn_Cnfg_AlrmRly.Value = CType(TrckBr_Cnfg_AlrmRly.Value, Decimal)
    End Sub

    ''' <summary>
    ''' When focus leaves the box, its value is passed through ClmpValue with 5 and 0 and written
    ''' back. The flash-relay bar works in units of 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, New Decimal(5L), 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        ' The bar counts fifths of the box value. CType to Integer rounds half to even, so 12.5
        ' gives 2.5, which becomes 2, and 17.5 gives 3.5, which becomes 4.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOn.Value = CType(NumUpDwn_Cnfg_FlshRlyOn.Value / 5, Integer)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        ' Because this fires on ValueChanged, a box edit that moves the bar snaps the box to a
        ' multiple of 5. For example, with the box at 20 (bar 4), typing 12 sets the bar to 2, and
        ' the bar writes back 10. If the bar position does not change, no snap happens.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOn.Value = CType(TrckBr_Cnfg_FlshRlyOn.Value * 5, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        ' Same Leave-time pass through ClmpValue as the relay-on box.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, New Decimal(5L), 0)
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        ' Same divide-by-5 mapping as the relay-on pair, with the same half-to-even rounding.
        If AllEvntEnb Then TrckBr_Cnfg_FlshRlyOff.Value = CType(NumUpDwn_Cnfg_FlshRlyOff.Value / 5, Integer)
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        ' Multiplying by 5 turns bar steps back into box units: bar 3 gives 15.
        If AllEvntEnb Then NumUpDwn_Cnfg_FlshRlyOff.Value = CType(TrckBr_Cnfg_FlshRlyOff.Value * 5, Decimal)
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm1.Value = CType(NumUpDwn_Cnfg_Rpm1.Value, Integer)
            ' The RPM label refresh runs after every box change.
            EngRpmLimLblSet(255%)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm1.Value = CType(TrckBr_Cnfg_Rpm1.Value, Decimal)
            ' Setting the box here also raises its ValueChanged, which calls EngRpmLimLblSet
            ' again. A user scroll therefore refreshes the label twice.
            EngRpmLimLblSet(255%)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm2.Value = CType(NumUpDwn_Cnfg_Rpm2.Value, Integer)
            ' Same bar mirroring and label refresh as Rpm1.
            EngRpmLimLblSet(255%)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm2.Value = CType(TrckBr_Cnfg_Rpm2.Value, Decimal)
            EngRpmLimLblSet(255%)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Rpm3.Value = CType(NumUpDwn_Cnfg_Rpm3.Value, Integer)
            ' Same bar mirroring and label refresh as Rpm1 and Rpm2.
            EngRpmLimLblSet(255%)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Rpm3.Value = CType(TrckBr_Cnfg_Rpm3.Value, Decimal)
            EngRpmLimLblSet(255%)
        End If
    End Sub

    ''' <summary>
    ''' One-to-one copy: box value rounded to an integer bar position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_HtTemp.Value = CType(NumUpDwn_Cnfg_HtTemp.Value, Integer)
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_HtTemp.Value = CType(TrckBr_Cnfg_HtTemp.Value, Decimal)
    End Sub

    ''' <summary>
    ''' One-to-one copy: box value rounded to an integer bar position.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_StrtNum.Value = CType(NumUpDwn_Cnfg_StrtNum.Value, Integer)
    End Sub

    ''' <summary>
    ''' User scrolling copies the bar position into the box unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_StrtNum_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb Then NumUpDwn_Cnfg_StrtNum.Value = CType(TrckBr_Cnfg_StrtNum.Value, Decimal)
    End Sub
End Class
End Namespace
