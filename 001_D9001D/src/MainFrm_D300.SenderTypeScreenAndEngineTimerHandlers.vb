' Keeps the configuration form's paired controls in step and adapts each sender's panel to the
' chosen sender type. Moving a track bar writes its value into the matching numeric up-down, and
' changing an up-down writes the value back into the track bar. Some pairs also copy the value
' into a second up-down elsewhere on the form. Sender type combo boxes enable or disable a
' sender's groups, refill its input type list and store a type code in
' objSenderChart_Glb.SndTypIx, using slots 0 to 2 for senders 1 to 3. Every handler first checks
' AllEvntEnb, so code that loads values in bulk can clear it to stop these cascades.
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    '/////////////////////////////////////////////////////////////////////////
    '                 SENDERS In-Menu Methods
    '\________________________________________________________________________\
    'Sender 2
    Private Sub TrckBr_Snd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
              Handles TrckBr_HighWarn_Snd2.Scroll, TrckBr_HighAlrm_Snd2.Scroll, _
                      TrckBr_LowWarn_Snd2.Scroll, TrckBr_LowAlrm_Snd2.Scroll
        ' One handler serves all four limit track bars of sender 2. It picks the target up-down
        ' from the sender's Name, and the track bar positions count tenths of the up-down value.
        If AllEvntEnb = True Then
            ' Relies on every handled event coming from a TrackBar. The Object-to-TrackBar
            ' assignment compiles only with Option Strict off.
            Dim TrckBrLoc As TrackBar = sender
            ' Held as a Double so the division below keeps the fraction: position 235 becomes
            ' 23.5. The up-down's Minimum and Maximum must admit the result, otherwise setting
            ' Value throws ArgumentOutOfRangeException.
            Dim NumUpDwnVal As Double = TrckBrLoc.Value()
            ' Case strings must match the designer names exactly. A renamed control falls through
            ' the Select and updates nothing.
            Select Case TrckBrLoc.Name
                Case "TrckBr_LowAlrm_Snd2"
                    Me.NumUpDwn_LowAlrm_Snd2.Value = NumUpDwnVal / 10
                Case "TrckBr_LowWarn_Snd2"
                    Me.NumUpDwn_LowWarn_Snd2.Value = NumUpDwnVal / 10
                Case "TrckBr_HighWarn_Snd2"
                    Me.NumUpDwn_HighWarn_Snd2.Value = NumUpDwnVal / 10
                Case "TrckBr_HighAlrm_Snd2"
                    Me.NumUpDwn_HighAlrm_Snd2.Value = NumUpDwnVal / 10
            End Select
        End If
    End Sub

    ' Sender 3
    Private Sub TrckBr_Snd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
               Handles TrckBr_HighWarn_Snd3.Scroll, TrckBr_HighAlrm_Snd3.Scroll, _
                       TrckBr_LowWarn_Snd3.Scroll, TrckBr_LowAlrm_Snd3.Scroll
        ' Same tenths scaling as for sender 2, applied to sender 3's four limit track bars. The
        ' case strings carry the Snd3 suffix.
        If AllEvntEnb = True Then
            Dim TrckBrLoc As TrackBar = sender
            Dim NumUpDwnVal As Double = TrckBrLoc.Value()
            ' Position 50 sets the matching up-down to 5.0.
            Select Case TrckBrLoc.Name
                Case "TrckBr_LowAlrm_Snd3"
                    Me.NumUpDwn_LowAlrm_Snd3.Value = NumUpDwnVal / 10
                Case "TrckBr_LowWarn_Snd3"
                    Me.NumUpDwn_LowWarn_Snd3.Value = NumUpDwnVal / 10
                Case "TrckBr_HighWarn_Snd3"
                    Me.NumUpDwn_HighWarn_Snd3.Value = NumUpDwnVal / 10
                Case "TrckBr_HighAlrm_Snd3"
                    Me.NumUpDwn_HighAlrm_Snd3.Value = NumUpDwnVal / 10
            End Select
        End If
    End Sub

    ' Sender 1
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        ' Sender 1 owns slot 0 of SndTypIx. The handlers for senders 2 and 3 repeat this logic
        ' with slots 1 and 2 and their own controls.
        If AllEvntEnb = True Then
            Dim Snd_InCol As Integer = 0
            Dim SndIndx As Integer = Me.CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 means no sender. All of the sender's controls are disabled and its input
            ' type list is emptied, while SndTypIx and the value label keep their previous state.
            If SndIndx = 0 Then
                'Disable GroupBoxes and its controls -----------------------------
                Me.GrpBx_Alrm_Snd1.Enabled = False
                Me.GrpBx_Str_Snd1.Enabled = False
                Me.GrpBx_AlrmLvl_Snd1.Enabled = False
                Me.MskdTxtBx_SndName_Snd1.Enabled = False
                Me.Btn_GrphEdit_Snd1.Enabled = False
                ' Modify ComBoBox Strings
                Me.CmbBx_InpTyp_Snd1.Enabled = False
                ' The list is emptied but its SelectedIndexChanged handler needs a selected item,
                ' so any code that fires that handler afterwards must refill the list first.
                Me.CmbBx_InpTyp_Snd1.Items.Clear()
            Else
                'Enable GroupBoxes and its controls ------------------------------
                Me.GrpBx_Alrm_Snd1.Enabled = True
                Me.GrpBx_Str_Snd1.Enabled = True
                Me.GrpBx_AlrmLvl_Snd1.Enabled = True
                ' Only indexes 13 and above enable the name box. The built-in types below 13 keep
                ' it disabled.
                If SndIndx >= 13 Then ' When User Type Source
                    Me.MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    Me.MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Me.Btn_GrphEdit_Snd1.Enabled = True
                ' Modify ComBoBox Strings
                Me.CmbBx_InpTyp_Snd1.Enabled = True
                ' Three type codes are assigned: indexes 1, 2 and 13 give pressure (code 0); 3, 4,
                ' 7 to 12 and 14 give temperature (code 1); 5, 6 and 15 give level percentage
                ' (code 2). For example, index 9 fails the first test, passes 6 < 9 < 13 and loads
                ' the temperature strings. An index above 15 matches no branch, so the list and
                ' SndTypIx keep their earlier contents.
                If SndIndx < 3 Or SndIndx = 13 Then 'Pressure Sender
                    ' Clearing first stops strings of the previous type from remaining ahead of
                    ' the new ones.
                    Me.CmbBx_InpTyp_Snd1.Items.Clear()
                    Me.CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' After Clear the selection is -1, so selecting item 0 changes it and raises
                    ' CmbBx_InpTyp_Snd1.SelectedIndexChanged. That handler runs
                    ' FindIndexSetSenderTable and SetMaxValSndCntrl before SndTypIx is assigned on
                    ' the next line. The string list must not be empty, or this assignment throws
                    ' ArgumentOutOfRangeException.
                    Me.CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    ' Snd_InCol selects this sender's slot in the shared chart object; 0 here
                    ' means sender 1.
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 0
                ElseIf (SndIndx < 5 And SndIndx > 2) Or _
                       (SndIndx > 6 And SndIndx < 13) Or _
                       SndIndx = 14 Then ' Temperature
                    Me.CmbBx_InpTyp_Snd1.Items.Clear()
                    Me.CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    Me.CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    ' Code 1 marks the temperature family for sender 1.
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 1
                ElseIf (SndIndx < 7 And SndIndx > 4) Or SndIndx = 15 Then ' Level Percentage
                    Me.CmbBx_InpTyp_Snd1.Items.Clear()
                    Me.CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    Me.CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    ' Code 2 marks the level percentage family for sender 1.
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 2
                End If
                ' Runs only in the enabled branch, after the type code is stored, so the label
                ' sees the new SndTypIx.
                Call Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub

    'Sender 2
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        ' Sender 2 version: same index mapping, with its results stored in slot 1 of SndTypIx.
        If AllEvntEnb = True Then
            Dim Snd_InCol As Integer = 1
            Dim SndIndx As Integer = Me.CmbBx_SndTyp_Snd2.SelectedIndex
            ' Index 0 disables sender 2's controls and leaves SndTypIx(1) unchanged.
            If SndIndx = 0 Then
                'Disable GroupBoxes and its controls -----------------------------
                Me.GrpBx_Alrm_Snd2.Enabled = False
                Me.GrpBx_Str_Snd2.Enabled = False
                Me.GrpBx_AlrmLvl_Snd2.Enabled = False
                Me.MskdTxtBx_SndName_Snd2.Enabled = False
                Me.Btn_GrphEdit_Snd2.Enabled = False
                ' Modify ComBoBox Strings
                Me.CmbBx_InpTyp_Snd2.Enabled = False
                Me.CmbBx_InpTyp_Snd2.Items.Clear()
            Else
                'Enable GroupBoxes and its controls ------------------------------
                Me.GrpBx_Alrm_Snd2.Enabled = True
                Me.GrpBx_Str_Snd2.Enabled = True
                Me.GrpBx_AlrmLvl_Snd2.Enabled = True
                ' From index 13 upward, sender 2 accepts a user-entered name.
                If SndIndx >= 13 Then ' When User Type Source
                    Me.MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    Me.MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Me.Btn_GrphEdit_Snd2.Enabled = True
                ' Modify ComBoBox Strings
                Me.CmbBx_InpTyp_Snd2.Enabled = True
                If SndIndx < 3 Or SndIndx = 13 Then 'Pressure Sender
                    Me.CmbBx_InpTyp_Snd2.Items.Clear()
                    Me.CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Raises the input type handler for sender 2 before SndTypIx(1) is updated
                    ' below.
                    Me.CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 0
                ElseIf (SndIndx < 5 And SndIndx > 2) Or _
                      (SndIndx > 6 And SndIndx < 13) Or _
                      SndIndx = 14 Then ' Temperature
                    Me.CmbBx_InpTyp_Snd2.Items.Clear()
                    Me.CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    Me.CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 1
                ElseIf (SndIndx < 7 And SndIndx > 4) Or SndIndx = 15 Then ' Level Percentage
                    Me.CmbBx_InpTyp_Snd2.Items.Clear()
                    Me.CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    Me.CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 2
                End If
                ' Refreshes sender 2's value label once the type code is stored.
                Call Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub

    'Sender 3
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        ' Sender 3 version: same index mapping, with its results stored in slot 2 of SndTypIx.
        If AllEvntEnb = True Then
            Dim Snd_InCol As Integer = 2
            Dim SndIndx As Integer = Me.CmbBx_SndTyp_Snd3.SelectedIndex
            ' Index 0 disables sender 3's controls and leaves SndTypIx(2) unchanged.
            If SndIndx = 0 Then
                'Disable GroupBoxes and its controls -----------------------------
                Me.GrpBx_Alrm_Snd3.Enabled = False
                Me.GrpBx_Str_Snd3.Enabled = False
                Me.GrpBx_AlrmLvl_Snd3.Enabled = False
                Me.MskdTxtBx_SndName_Snd3.Enabled = False
                Me.Btn_GrphEdit_Snd3.Enabled = False
                ' Modify ComBoBox Strings
                Me.CmbBx_InpTyp_Snd3.Enabled = False
                Me.CmbBx_InpTyp_Snd3.Items.Clear()
            Else
                'Enable GroupBoxes and its controls -----------------------------
                Me.GrpBx_Alrm_Snd3.Enabled = True
                Me.GrpBx_Str_Snd3.Enabled = True
                Me.GrpBx_AlrmLvl_Snd3.Enabled = True
                If SndIndx >= 13 Then ' When User Type Source
                    Me.MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    Me.MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Me.Btn_GrphEdit_Snd3.Enabled = True
                ' Modify ComBoBox Strings
                Me.CmbBx_InpTyp_Snd3.Enabled = True
                If SndIndx < 3 Or SndIndx = 13 Then 'Pressure Sender
                    Me.CmbBx_InpTyp_Snd3.Items.Clear()
                    Me.CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Raises the input type handler for sender 3 before SndTypIx(2) is updated
                    ' below.
                    Me.CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 0
                ElseIf (SndIndx < 5 And SndIndx > 2) Or _
                    (SndIndx > 6 And SndIndx < 13) Or _
                      SndIndx = 14 Then ' Temperature
                    Me.CmbBx_InpTyp_Snd3.Items.Clear()
                    Me.CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    Me.CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 1
                ElseIf (SndIndx < 7 And SndIndx > 4) Or SndIndx = 15 Then ' Level Percentage
                    Me.CmbBx_InpTyp_Snd3.Items.Clear()
                    Me.CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    Me.CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(Snd_InCol) = 2
                End If
                ' Refreshes sender 3's value label once the type code is stored.
                Call Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub

    'Sender 1
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        ' Passes the chosen input type text and the zero-based sender number to
        ' FindIndexSetSenderTable. It then calls SetMaxValSndCntrl for the same sender.
        If AllEvntEnb = True Then
            Dim Snd_In As Integer = 0
            ' The "---" entry skips the table lookup, but SetMaxValSndCntrl still runs.
            ' SelectedItem must not be Nothing here, because calling ToString on it would throw
            ' NullReferenceException.
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, Snd_In)
            End If
            ' Runs for every input type change, including the "---" entry.
            SetMaxValSndCntrl(Snd_In)
        End If
    End Sub

    'Sender 2
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        ' Sender 2 input type: same flow with sender number 1.
        If AllEvntEnb = True Then
            Dim Snd_In As Integer = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, Snd_In)
            End If
            SetMaxValSndCntrl(Snd_In)
        End If
    End Sub

    ' Sender 3
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        ' Sender 3 input type: same flow with sender number 2.
        If AllEvntEnb = True Then
            Dim Snd_In As Integer = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, Snd_In)
            End If
            SetMaxValSndCntrl(Snd_In)
        End If
    End Sub

    ' GeN CoNFiG
    '                TRACK BAR control
    'LCD Contrast
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        ' Convert.ToInt32 on a Decimal rounds half to even, so 2.5 gives position 2 and 3.5 gives
        ' 4. The track bar's Minimum and Maximum must cover the up-down range, or the assignment
        ' throws ArgumentOutOfRangeException.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_LcdCntrst.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_LcdCntrst.Value)
        End If
    End Sub
    ''' <summary>
    ''' Scroll fires only when the user moves the bar, not when the handler above sets Value. The
    ''' up-down assignment here raises its ValueChanged, which writes the same position back without
    ''' looping.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_LcdCntrst.Value = Me.TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub

    'Screen Scroll Timer
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        ' Plain pair: the up-down value becomes the track bar position, with half-to-even
        ' rounding.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_ScrnScrlTmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_ScrnScrlTmr.Value)
        End If
    End Sub
    ''' <summary>
    ''' The user's scroll position goes straight into the up-down, whose range must include it.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_ScrnScrlTmr.Value = Me.TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    'BckLgh Off Timer
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        ' Plain pair for the backlight-off timer, with the same rounding and range rules as the
        ' LCD contrast pair.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_BckLghOffTmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_BckLghOffTmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_BckLghOffTmr.Value = Me.TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    'RTC Coeff
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        ' Plain pair for the RTC coefficient. If the up-down allows negatives, the track bar
        ' Minimum must also go below zero.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_RtcCoef.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_RtcCoef.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_RtcCoef.Value = Me.TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub

    'Max Vol / Rpm Fail Hold-Off Timer
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        ' Up-down to track bar. This sets off the round trip handled below, because that track bar
        ' handler listens to ValueChanged.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_FltHldOf.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_FltHldOf.Value)
        End If
    End Sub
    ''' <summary>
    ''' Wired to ValueChanged rather than Scroll, so the up-down handler's assignment also lands
    ''' here and writes back. The trip ends because setting an unchanged Value raises no further
    ''' event. Example: up-down 2.5 gives position 2 (half to even), and the up-down then becomes 2.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_FltHldOf.Value = Me.TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub

    'Relay output On Alarm Pulse Timer
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_AlrmRly.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_AlrmRly.Value)
        End If
    End Sub
    ''' <summary>
    ''' Also wired to ValueChanged, so any position change, whether from the user or from the
    ''' up-down, is copied back into the up-down.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_AlrmRly.Value = Me.TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub

    'Flash Relay Output On
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        ' On leaving the box, the value is passed to ClmpValue with the arguments 5 and 0 and
        ' written back. If the value changes, the ValueChanged handler below runs.
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(Me.NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb = True Then
            ' Track bar positions are steps of five: 20 sets position 4, and 13 gives 2.6, which
            ' rounds to 3.
            Me.TrckBr_Cnfg_FlshRlyOn.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
        End If
    End Sub

    ''' <summary>
    ''' Because this handler reacts to ValueChanged, a new position flows back as position times
    ''' five. Up-down 13 gives position 3 and then up-down 15, after which the position stays 3 and
    ''' the loop stops. A change that leaves the position unchanged, such as 10 to 12, never reaches
    ''' this handler, so 12 is kept.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb = True Then
            ' Position 4 writes 20. The up-down Maximum must be at least five times the track bar
            ' Maximum.
            Me.NumUpDwn_Cnfg_FlshRlyOn.Value = Me.TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub

    'Flash Relay Output OFF
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        ' Same ClmpValue pass as the ON timer, applied to the OFF timer when focus leaves.
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(Me.NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then
            ' Same step-of-five scaling: 35 gives position 7, and 12.5 gives 2.5, which rounds
            ' half to even to 2.
            Me.TrckBr_Cnfg_FlshRlyOff.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then
            ' Writes position times five back. Up-down 12.5 therefore settles at 10 after one
            ' round trip.
            Me.NumUpDwn_Cnfg_FlshRlyOff.Value = Me.TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub


    '                ENG LIMITS
    'RPM Limit1
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        ' After syncing the bar, EngRpmLimLblSet restyles the limit labels. All six RPM handlers
        ' pass it the same argument, so either control of any limit refreshes them.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_Rpm1.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Rpm1.Value)
            'Change RPM Limit Label Appereance based on value
            EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' The up-down assignment raises NumUpDwn_Cnfg_Rpm1_ValueChanged, which also calls
    ''' EngRpmLimLblSet. A scroll that changes the value therefore runs the label update twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_Rpm1.Value = Me.TrckBr_Cnfg_Rpm1.Value
            'Change RPM Limit Label Appereance based on value
            EngRpmLimLblSet(255)
        End If
    End Sub

    'RPM Limit2
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        ' Limit 2 follows the same pattern as limit 1, with label restyling after each change.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_Rpm2.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Rpm2.Value)
            'Change RPM Limit Label Appereance based on value
            EngRpmLimLblSet(255)
        End If
    End Sub
    ''' <summary>
    ''' Scrolling limit 2 likewise reaches EngRpmLimLblSet both here and through the up-down
    ''' handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_Rpm2.Value = Me.TrckBr_Cnfg_Rpm2.Value
            'Change RPM Limit Label Appereance based on value
            EngRpmLimLblSet(255)
        End If
    End Sub

    'RPM Limit3
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        ' Limit 3 follows the same pattern as limits 1 and 2.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_Rpm3.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Rpm3.Value)
            'Change RPM Limit Label Appereance based on value
            EngRpmLimLblSet(255)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_Rpm3.Value = Me.TrckBr_Cnfg_Rpm3.Value
            'Change RPM Limit Label Appereance based on value
            EngRpmLimLblSet(255)
        End If
    End Sub

    'High Temp Limit
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        ' Plain pair for the high temperature limit, with no label restyling.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_HtTemp.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_HtTemp.Value)
        End If
    End Sub
    ''' <summary>
    ''' Copies the scrolled position into the up-down for the high temperature limit.
    ''' </summary>
    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_HtTemp.Value = Me.TrckBr_Cnfg_HtTemp.Value
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////////////
    '                   STARTER In-Menu Methods
    '\________________________________________________________________________\
    'Number of Attempt Till Fail
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        ' Plain pair for the start attempt count, with half-to-even rounding on the way to the
        ' bar.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_StrtNum.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_StrtNum.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_StrtNum.Value = Me.TrckBr_Cnfg_StrtNum.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides the bar, the battery fail timer is mirrored into NumUpDwn_Cnfg_VFlTmr_Bat, whose
    ''' range must accept the value. Setting the mirror raises that control's own ValueChanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_BatVltFail_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            ' To Vol Fail Timer
            Me.NumUpDwn_Cnfg_VFlTmr_Bat.Value = Me.NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' The up-down assignment re-enters the handler above, so the mirror is written twice with the
    ''' same value on each scroll.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_BatVltFail_Tmr.Value = Me.TrckBr_Cnfg_BatVltFail_Tmr.Value
            ' To Vol Fail Timer
            Me.NumUpDwn_Cnfg_VFlTmr_Bat.Value = Me.TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The RPM fail timer is mirrored into NumUpDwn_Cnfg_FlTmr_Rpm, which must share this range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_RpmFail_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            ' To RPM Fail Timer
            Me.NumUpDwn_Cnfg_FlTmr_Rpm.Value = Me.NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Scrolling writes the mirror both here and, through the up-down's ValueChanged, in the
    ''' handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_RpmFail_Tmr.Value = Me.TrckBr_Cnfg_RpmFail_Tmr.Value
            ' To RPM Fail Timer
            Me.NumUpDwn_Cnfg_FlTmr_Rpm.Value = Me.TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the fail wait timer, with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_FlWait_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_FlWait_Tmr.Value = Me.TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the preheat timer, with no mirror.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_Prht_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Prht_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_Prht_Tmr.Value = Me.TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The crank timer is mirrored into NumUpDwn_Cnfg_Tmr_Crnk so both places hold the same value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_Crnk_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Crnk_Tmr.Value)
            ' To Crank Timer
            Me.NumUpDwn_Cnfg_Tmr_Crnk.Value = Me.NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Scrolling updates both the paired up-down and the crank mirror.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_Crnk_Tmr.Value = Me.TrckBr_Cnfg_Crnk_Tmr.Value
            ' To Crank Timer
            Me.NumUpDwn_Cnfg_Tmr_Crnk.Value = Me.TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The crank wait timer is mirrored into NumUpDwn_Cnfg_RestTmr_Crnk.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_WtSqCrnk_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            ' To REST Timer
            Me.NumUpDwn_Cnfg_RestTmr_Crnk.Value = Me.NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Scrolling updates both the paired up-down and the rest timer mirror.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = Me.TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            ' To REST Timer
            Me.NumUpDwn_Cnfg_RestTmr_Crnk.Value = Me.TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the engine heat timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_EngHt_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_EngHt_Tmr.Value = Me.TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the cool-down timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_ColDwn_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_ColDwn_Tmr.Value = Me.TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the stop solenoid timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_StpSlnd_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_StpSlnd_Tmr.Value = Me.TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair for the check timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_Chk_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_Chk_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_Chk_Tmr.Value = Me.TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////////////
    '                        TIMER In-Menu Methods
    '\________________________________________________________________________\
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        ' Plain pair: the up-down is rounded into the track bar.
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_IdlSpd_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_IdlSpd_Tmr.Value = Me.TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair: same rounding and range rules as the other timers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_IdlHldOf_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = Me.TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain pair. The control names carry a double underscore, and the Handles clauses must match
    ''' them exactly.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg__GsSlnd_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg__GsSlnd_Tmr.Value = Me.TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides the bar, the fan overrun timer is mirrored into NumUpDwn_Cnfg_OvrRnTmr_Fan, which
    ''' must accept the same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb = True Then
            Me.TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = Convert.ToInt32(Me.NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            Me.NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = Me.NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Scrolling writes the fan mirror here and again through the up-down handler above, both times
    ''' with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb = True Then
            Me.NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = Me.TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            Me.NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = Me.TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

End Class
End Namespace
