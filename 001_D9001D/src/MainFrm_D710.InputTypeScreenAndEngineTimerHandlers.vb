' Keeps the sender and configuration controls of the main form consistent as the user edits them.
' The sender-type handlers for senders 7 and 8 switch that sender's controls on or off and refill
' its input-type list from one of three string lists, recording which list in
' objSenderChart_Glb.SndTypIx at the 0-based sender slot. Refilling selects the first item, which
' in turn fires the input-type handler that calls FindIndexSetSenderTable and SetMaxValSndCntrl.
' The configuration handlers pair each NumericUpDown with a TrackBar so moving one moves the
' other, a few of them scaling by 5, offsetting by 12 or also copying into a second up-down. Every
' handler does nothing while AllEvntEnb is False, which lets code fill the controls without these
' cascades.
Imports System.Security.Cryptography
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the sender-type choice for the seventh sender (slot 6). Index 0 turns the sender's
    ''' alarm, start, alarm-level, name, graph-edit and input-type controls off and empties the
    ''' input-type list. Any other index turns them on and reloads the input-type list from one of
    ''' three lists, storing 0, 1 or 2 in objSenderChart_Glb.SndTypIx(6).
    ''' </summary>
    Private Sub CmbBx_Snd7_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd7.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        Dim ival As Integer

        If MBVariable.AllEvntEnb = True Then
            sndno = 6   '0 based
            ival = CmbBx_SndTyp_Snd7.SelectedIndex

            If ival = 0 Then
                GrpBx_Alrm_Snd7.Enabled = False
                GrpBx_Str_Snd7.Enabled = False
                GrpBx_AlrmLvl_Snd7.Enabled = False
                MskdTxtBx_SndName_Snd7.Enabled = False
                Btn_GrphEdit_Snd7.Enabled = False
                CmbBx_InpTyp_Snd7.Enabled = False
                ' Emptying the list leaves the input-type combo with no selection until a non-zero
                ' sender type refills it.
                CmbBx_InpTyp_Snd7.Items.Clear()
            Else
                GrpBx_Alrm_Snd7.Enabled = True
                GrpBx_Str_Snd7.Enabled = True
                GrpBx_AlrmLvl_Snd7.Enabled = True
                ' Only indices 13 and above make the name field editable. For example, index 14
                ' enables it, while index 12 keeps it disabled even though both load the second
                ' list.
                If ival >= 13 Then
                    MskdTxtBx_SndName_Snd7.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd7.Enabled = False
                End If
                Btn_GrphEdit_Snd7.Enabled = True
                CmbBx_InpTyp_Snd7.Enabled = True

                ' Index ranges map to lists as follows: 1, 2 and 13 give list 0; 3, 4, 7 to 12 and
                ' 14 give list 1; 5, 6 and 15 give list 2. An index above 15 matches no branch, so
                ' the list and SndTypIx keep their previous contents. A SelectedIndex of -1 also
                ' reaches this Else part and satisfies ival < 3, so it loads list 0. Or and And
                ' evaluate both sides, which changes nothing here because every operand is a plain
                ' comparison.
                If ival < 3 Or ival = 13 Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Moving the selection from -1 to 0 raises SelectedIndexChanged on the
                    ' input-type combo. Its handler therefore runs FindIndexSetSenderTable and
                    ' SetMaxValSndCntrl for this sender right here, before the next line stores
                    ' SndTypIx, so at that moment SndTypIx(sndno) still holds its previous value.
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(sndno) = 0
                ElseIf (ival < 5 And ival > 2) Or (ival > 6 And ival < 13) Or (ival = 14) Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(sndno) = 1
                ElseIf (ival < 7 And ival > 4) Or (ival = 15) Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(sndno) = 2
                End If
                ' The value label is refreshed after every non-zero selection, including one that
                ' matched no branch above.
                Rfrsh_Snd7_ValLbl()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repeats the seventh-sender logic for the eighth sender's controls and SndTypIx(7). The
    ''' index-to-list mapping is duplicated in both handlers, so they agree only if they are edited
    ''' together.
    ''' </summary>
    Private Sub CmbBx_Snd8_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd8.SelectedIndexChanged
        Dim sndno As Integer
        Dim ival As Integer
        If MBVariable.AllEvntEnb = True Then
            sndno = 7   '0 based
            ival = CmbBx_SndTyp_Snd8.SelectedIndex

            If ival = 0 Then
                GrpBx_Alrm_Snd8.Enabled = False
                GrpBx_Str_Snd8.Enabled = False
                GrpBx_AlrmLvl_Snd8.Enabled = False
                MskdTxtBx_SndName_Snd8.Enabled = False
                Btn_GrphEdit_Snd8.Enabled = False
                CmbBx_InpTyp_Snd8.Enabled = False
                CmbBx_InpTyp_Snd8.Items.Clear()
            Else
                GrpBx_Alrm_Snd8.Enabled = True
                GrpBx_Str_Snd8.Enabled = True
                GrpBx_AlrmLvl_Snd8.Enabled = True
                If ival >= 13 Then
                    MskdTxtBx_SndName_Snd8.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd8.Enabled = False
                End If
                Btn_GrphEdit_Snd8.Enabled = True
                CmbBx_InpTyp_Snd8.Enabled = True

                ' Worked case: index 9 fails the first test (9 is not below 3 and not 13), then
                ' passes ival > 6 And ival < 13, so the second list is loaded and SndTypIx(7)
                ' becomes 1.
                If ival < 3 Or ival = 13 Then
                    CmbBx_InpTyp_Snd8.Items.Clear()
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(sndno) = 0
                ElseIf (ival < 5 And ival > 2) Or (ival > 6 And ival < 13) Or (ival = 14) Then
                    CmbBx_InpTyp_Snd8.Items.Clear()
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(sndno) = 1
                ElseIf (ival < 7 And ival > 4) Or (ival = 15) Then
                    CmbBx_InpTyp_Snd8.Items.Clear()
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(sndno) = 2
                End If
                Rfrsh_Snd8_ValLbl()
            End If
        End If

    End Sub

    ''' <summary>
    ''' There is one input-type handler per sender 1 to 8, using slots 0 to 7. A real item passes
    ''' its text and the slot to FindIndexSetSenderTable, while the "---" placeholder skips that
    ''' call. SetMaxValSndCntrl(sndno) runs in both cases. The sender-type handlers trigger these
    ''' handlers by setting SelectedIndex to 0 after refilling the list.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 0   '0 based
            ' The test compares the item's text, so the placeholder is recognised only when it
            ' reads exactly "---".
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 1   '0 based
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 2   '0 based
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 3   '0 based
            If CmbBx_InpTyp_Snd4.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    Private Sub CmbBx_Snd5_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd5.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 4   '0 based
            If CmbBx_InpTyp_Snd5.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd5.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    Private Sub CmbBx_Snd6_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd6.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 5   '0 based
            If CmbBx_InpTyp_Snd6.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd6.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    Private Sub CmbBx_Snd7_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd7.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 6   '0 based
            If CmbBx_InpTyp_Snd7.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd7.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    ''' <summary>
    ''' Uses slot 7, the same slot the eighth sender's type handler writes in SndTypIx(7), so both
    ''' handlers address the same sender entry.
    ''' </summary>
    Private Sub CmbBx_Snd8_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd8.SelectedIndexChanged
        Dim sndno As Integer    '0 based
        If MBVariable.AllEvntEnb = True Then
            sndno = 7   '0 based
            If CmbBx_InpTyp_Snd8.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd8.SelectedItem.ToString(), sndno)
            SetMaxValSndCntrl(sndno)
        End If
    End Sub

    ''' <summary>
    ''' Each pair from here on joins a NumericUpDown and a TrackBar showing one setting, copying
    ''' whichever the user moved into the other. Most track bars are hooked to Scroll, which fires
    ''' on user interaction but not when Value is assigned in code, so copying from the up-down into
    ''' the track bar does not echo back. Assigning a value outside either control's Minimum to
    ''' Maximum throws ArgumentOutOfRangeException, so the controls of a pair need matching ranges,
    ''' after scaling or offset where one is applied.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb = True Then
            ' TrackBar.Value is an Integer, so a Decimal up-down value is converted implicitly
            ' with rounding. If the up-down allows fractions, the track bar lands on the nearest
            ' whole tick, with halves going to the even one.
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If
    End Sub

    ''' <summary>
    ''' Unlike most pairs, this track bar handler is wired to ValueChanged, which also fires when
    ''' the up-down handler assigns TrackBar.Value. The echo stops quickly: the write-back carries
    ''' the rounded whole value, and NumericUpDown raises ValueChanged only when its value actually
    ''' changes, so at most one more round trip occurs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If
    End Sub

    ''' <summary>
    ''' Also wired to ValueChanged, so the same short echo as the FltHldOf pair applies here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs only when focus leaves the up-down, so the ClmpValue result replaces the typed value
    ''' once editing ends rather than on each keystroke. If that result differs, the ValueChanged
    ''' handler below then moves the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5D, 0)
        End If
    End Sub

    ''' <summary>
    ''' The track bar counts in steps of 5. The up-down value is divided by 5 and rounded to an
    ''' Integer with banker's rounding: 13 gives 2.6 and tick 3, while 12.5 gives 2.5 and tick 2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5D
        End If
    End Sub

    ''' <summary>
    ''' Because this handler is wired to ValueChanged, a tick change caused by the up-down handler
    ''' writes tick × 5 back, so typing 13 ends as 15 once tick 3 is set. If the rounded tick equals
    ''' the current one, no ValueChanged fires and the typed value stays. For example, 12 with the
    ''' track bar already on 2 remains 12.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub

    ''' <summary>
    ''' Same focus-loss handling as the on-time field, applied to the off time.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5D, 0)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then
            ' Uses the same 5-to-1 scaling as the on-time pair: 22 gives 4.4 and tick 4, which is
            ' written back as 20 only when the tick actually changes.
            TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5D
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub

    ''' <summary>
    ''' Each RPM pair calls EngRpmLimLblSet(255) from both the up-down side and the track bar side,
    ''' so the call runs whichever control the user moves. Dragging the track bar also fires the
    ''' up-down's own ValueChanged handler, so the call is then made twice.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Rpm3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides its track bar, the battery-voltage failure timer also copies into
    ''' NumUpDwn_Cnfg_VFlTmr_Bat, so that second up-down mirrors this value. Its range must accept
    ''' every value this pair can hold, or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' From the track bar side, the second up-down is written twice with the same value: directly
    ''' here, and again through the first up-down's ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The RPM failure timer mirrors into NumUpDwn_Cnfg_FlTmr_Rpm in the same way, with the same
    ''' range requirement.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The crank timer mirrors into NumUpDwn_Cnfg_Tmr_Crnk whichever of the pair the user moves.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This pair mirrors into NumUpDwn_Cnfg_RestTmr_Crnk. Within these handlers the copy runs one
    ''' way only, from this pair to the second up-down.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_EngHt_Tmr.Value = NumUpDwn_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = NumUpDwn_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Chk_Tmr.Value = NumUpDwn_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The cooling-fan overrun pair mirrors into NumUpDwn_Cnfg_OvrRnTmr_Fan in the same one-way
    ''' fashion.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_TrndSmplInt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_TrndSmplInt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_TrndSmplInt.Value = NumUpDwn_Cnfg_TrndSmplInt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_TrndSmplInt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_TrndSmplInt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_TrndSmplInt.Value = TrckBr_Cnfg_TrndSmplInt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds the zone plus 12, so an up-down value of -5 puts it at 7 and +3 puts it
    ''' at 15. The track bar range must therefore be the up-down range shifted up by 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12
        End If
    End Sub

    ''' <summary>
    ''' The reverse shift: track bar position 0 gives -12 and position 17 gives 5.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Hooked to Scroll rather than ValueChanged, so setting this track bar from the up-down
    ''' handler above does not re-enter this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

End Class
End Namespace
