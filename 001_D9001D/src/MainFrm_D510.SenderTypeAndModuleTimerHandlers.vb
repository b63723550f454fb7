' Keeps the main form's sender and configuration controls in step with one another. For senders 4
' to 7, the alarm and warning limit trackbars divide their position by ten and write it into the
' matching numeric boxes. The sender-type combo boxes enable or disable a sender's controls,
' refill its input-type combo from one of three string lists and store a category code of 0, 1 or
' 2 in objSenderChart_Glb.SndTypIx for that sender's zero-based slot. The input-type combos then
' pass the chosen text to FindIndexSetSenderTable and SetMaxValSndCntrl, and the remaining
' handlers mirror configuration numeric boxes and trackbars in both directions. All of these
' handlers act only while the shared flag AllEvntEnb is True, so code that loads values can clear
' it to stop these cross-updates.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    'Sender TrackBar
    Private Sub TrckBr_Snd4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd4.Scroll, TrckBr_HighWarn_Snd4.Scroll, TrckBr_LowWarn_Snd4.Scroll, TrckBr_LowAlrm_Snd4.Scroll
        ' Shared by the four limit trackbars of sender 4. The sender trackbar is identified by
        ' comparing its Name with string literals, so renaming a control in the designer makes it
        ' match no branch, and its scroll is then silently ignored.
        If AllEvntEnb Then
            'TrackBar Value
            Dim Tmp As TrackBar = sender
            ' The trackbar holds ten times the limit as an integer, and the division below turns a
            ' position of 235 into 23.5. The Double is narrowed into the Decimal
            ' NumericUpDown.Value, which throws ArgumentOutOfRangeException if the result is
            ' outside that box's Minimum to Maximum. Each box's range must therefore cover the
            ' trackbar range divided by ten.
            Dim value As Double = Tmp.Value
            Dim lbl As String = Tmp.Name
            'For Different TrackBar
            Dim NameLowAlrm As String = "TrckBr_LowAlrm_Snd4"
            Dim NameLowWarn As String = "TrckBr_LowWarn_Snd4"
            Dim NameHighWarn As String = "TrckBr_HighWarn_Snd4"
            Dim NameHighAlrm As String = "TrckBr_HighAlrm_Snd4"
            ' Only one branch can match because the four names differ. Setting a numeric box's
            ' Value raises that box's ValueChanged, so any handler attached to it runs as part of
            ' this scroll.
            If lbl = NameLowAlrm Then
                'Low Alarm Limit
                NumUpDwn_LowAlrm_Snd4.Value = value / 10
            ElseIf lbl = NameLowWarn Then
                'Low Warning Limit
                NumUpDwn_LowWarn_Snd4.Value = value / 10
            ElseIf lbl = NameHighWarn Then
                'High Warning Limit
                NumUpDwn_HighWarn_Snd4.Value = value / 10
            ElseIf lbl = NameHighAlrm Then
                'High Alarm Limit
                NumUpDwn_HighAlrm_Snd4.Value = value / 10
            End If
        End If
    End Sub
    Private Sub TrckBr_Snd5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd5.Scroll, TrckBr_HighWarn_Snd5.Scroll, TrckBr_LowWarn_Snd5.Scroll, TrckBr_LowAlrm_Snd5.Scroll
        ' Same name-based dispatch as the sender 4 handler, applied to the NumUpDwn_*_Snd5 boxes
        ' with the same divide-by-ten scaling and the same range requirement.
        If AllEvntEnb Then
            'TrackBar Value
            Dim Tmp As TrackBar = sender
            Dim value As Double = Tmp.Value
            Dim lbl As String = Tmp.Name
            'For Different TrackBar
            Dim NameLowAlrm As String = "TrckBr_LowAlrm_Snd5"
            Dim NameLowWarn As String = "TrckBr_LowWarn_Snd5"
            Dim NameHighWarn As String = "TrckBr_HighWarn_Snd5"
            Dim NameHighAlrm As String = "TrckBr_HighAlrm_Snd5"
            If lbl = NameLowAlrm Then
                'Low Alarm Limit
                NumUpDwn_LowAlrm_Snd5.Value = value / 10
            ElseIf lbl = NameLowWarn Then
                'Low Warning Limit
                NumUpDwn_LowWarn_Snd5.Value = value / 10
            ElseIf lbl = NameHighWarn Then
                'High Warning Limit
                NumUpDwn_HighWarn_Snd5.Value = value / 10
            ElseIf lbl = NameHighAlrm Then
                'High Alarm Limit
                NumUpDwn_HighAlrm_Snd5.Value = value / 10
            End If
        End If
    End Sub
    Private Sub TrckBr_Snd6_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd6.Scroll, TrckBr_HighWarn_Snd6.Scroll, TrckBr_LowWarn_Snd6.Scroll, TrckBr_LowAlrm_Snd6.Scroll
        ' Same name-based dispatch for sender 6. A trackbar position of 40 becomes a limit of 4.0
        ' in the matching NumUpDwn_*_Snd6 box.
        If AllEvntEnb Then
            'TrackBar Value
            Dim Tmp As TrackBar = sender
            Dim value As Double = Tmp.Value
            Dim lbl As String = Tmp.Name
            'For Different TrackBar
            Dim NameLowAlrm As String = "TrckBr_LowAlrm_Snd6"
            Dim NameLowWarn As String = "TrckBr_LowWarn_Snd6"
            Dim NameHighWarn As String = "TrckBr_HighWarn_Snd6"
            Dim NameHighAlrm As String = "TrckBr_HighAlrm_Snd6"
            If lbl = NameLowAlrm Then
                'Low Alarm Limit
                NumUpDwn_LowAlrm_Snd6.Value = value / 10
            ElseIf lbl = NameLowWarn Then
                'Low Warning Limit
                NumUpDwn_LowWarn_Snd6.Value = value / 10
            ElseIf lbl = NameHighWarn Then
                'High Warning Limit
                NumUpDwn_HighWarn_Snd6.Value = value / 10
            ElseIf lbl = NameHighAlrm Then
                'High Alarm Limit
                NumUpDwn_HighAlrm_Snd6.Value = value / 10
            End If
        End If
    End Sub
    Private Sub TrckBr_Snd7_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_HighAlrm_Snd7.Scroll, TrckBr_HighWarn_Snd7.Scroll, TrckBr_LowWarn_Snd7.Scroll, TrckBr_LowAlrm_Snd7.Scroll
        ' Same name-based dispatch for sender 7, writing position divided by ten into the
        ' NumUpDwn_*_Snd7 boxes.
        If AllEvntEnb Then
            'TrackBar Value
            Dim Tmp As TrackBar = sender
            Dim value As Double = Tmp.Value
            Dim lbl As String = Tmp.Name
            'For Different TrackBar
            Dim NameLowAlrm As String = "TrckBr_LowAlrm_Snd7"
            Dim NameLowWarn As String = "TrckBr_LowWarn_Snd7"
            Dim NameHighWarn As String = "TrckBr_HighWarn_Snd7"
            Dim NameHighAlrm As String = "TrckBr_HighAlrm_Snd7"
            If lbl = NameLowAlrm Then
                'Low Alarm Limit
                NumUpDwn_LowAlrm_Snd7.Value = value / 10
            ElseIf lbl = NameLowWarn Then
                'Low Warning Limit
                NumUpDwn_LowWarn_Snd7.Value = value / 10
            ElseIf lbl = NameHighWarn Then
                'High Warning Limit
                NumUpDwn_HighWarn_Snd7.Value = value / 10
            ElseIf lbl = NameHighAlrm Then
                'High Alarm Limit
                NumUpDwn_HighAlrm_Snd7.Value = value / 10
            End If
        End If
    End Sub
    'ComboBox1
    Private Sub CmbBx_Snd1_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd1.SelectedIndexChanged
        ' x is the sender's zero-based slot in objSenderChart_Glb.SndTypIx, so sender 1 uses slot
        ' 0 and the other type handlers use 1 to 6.
        If AllEvntEnb Then
            Dim x As Integer = 0
            Dim inx As Integer = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Index 0 is the '---' entry. It disables the sender's groups, name box, graph-edit
            ' button and input-type combo and empties the input-type list, but it leaves SndTypIx
            ' and the value label as they were. A SelectedIndex of -1 (no selection) is not 0, so
            ' it takes the enabled path and the first list below.
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd1.Enabled = False
                GrpBx_Str_Snd1.Enabled = False
                GrpBx_AlrmLvl_Snd1.Enabled = False
                MskdTxtBx_SndName_Snd1.Enabled = False
                Btn_GrphEdit_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Enabled = False
                CmbBx_InpTyp_Snd1.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd1.Enabled = True
                GrpBx_Str_Snd1.Enabled = True
                GrpBx_AlrmLvl_Snd1.Enabled = True
                ' Only type indexes 13 and above allow a user-entered sender name; indexes 1 to 12
                ' keep the name box disabled.
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd1.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd1.Enabled = False
                End If
                Btn_GrphEdit_Snd1.Enabled = True
                CmbBx_InpTyp_Snd1.Enabled = True
                ' The type index picks the input-type list and the category code. Indexes 1–2 and
                ' 13 give SndPresTypeStrXML and code 0. Indexes 3–4, 7–12 and 14 give
                ' SndTempTypeStrXML and code 1. Indexes 5–6 and 15 give SndPercTypeStrXML and code
                ' 2. For example, index 9 falls in 7–12 and stores 1. An index above 15 matches no
                ' branch, so the previous input-type items and SndTypIx stay unchanged.
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Clear leaves SelectedIndex at -1, so setting it to 0 raises the input-type
                    ' combo's SelectedIndexChanged. Through the Handles clause this runs
                    ' CmbBx_Snd1_InpTyp_SelectedIndexChanged before SndTypIx is written on the
                    ' next line.
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd1.Items.Clear()
                    CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd1.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                ' The value label is refreshed only on the enabled path, and only after SndTypIx
                ' has been updated for this slot.
                Rfrsh_Snd1_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd2_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd2.SelectedIndexChanged
        ' Same type logic for sender 2 in slot 1. Its input-type reset triggers
        ' CmbBx_Snd2_InpTyp_SelectedIndexChanged before SndTypIx(1) is set.
        If AllEvntEnb Then
            Dim x As Integer = 1
            Dim inx As Integer = CmbBx_SndTyp_Snd2.SelectedIndex
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd2.Enabled = False
                GrpBx_Str_Snd2.Enabled = False
                GrpBx_AlrmLvl_Snd2.Enabled = False
                MskdTxtBx_SndName_Snd2.Enabled = False
                Btn_GrphEdit_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Enabled = False
                CmbBx_InpTyp_Snd2.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd2.Enabled = True
                GrpBx_Str_Snd2.Enabled = True
                GrpBx_AlrmLvl_Snd2.Enabled = True
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd2.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd2.Enabled = False
                End If
                Btn_GrphEdit_Snd2.Enabled = True
                CmbBx_InpTyp_Snd2.Enabled = True
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd2.Items.Clear()
                    CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd2.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                Rfrsh_Snd2_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd3_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd3.SelectedIndexChanged
        ' Same type logic for sender 3 in slot 2, using the same index-to-list mapping and the
        ' same 13-and-above rule for the name box.
        If AllEvntEnb Then
            Dim x As Integer = 2
            Dim inx As Integer = CmbBx_SndTyp_Snd3.SelectedIndex
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd3.Enabled = False
                GrpBx_Str_Snd3.Enabled = False
                GrpBx_AlrmLvl_Snd3.Enabled = False
                MskdTxtBx_SndName_Snd3.Enabled = False
                Btn_GrphEdit_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Enabled = False
                CmbBx_InpTyp_Snd3.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd3.Enabled = True
                GrpBx_Str_Snd3.Enabled = True
                GrpBx_AlrmLvl_Snd3.Enabled = True
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd3.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd3.Enabled = False
                End If
                Btn_GrphEdit_Snd3.Enabled = True
                CmbBx_InpTyp_Snd3.Enabled = True
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd3.Items.Clear()
                    CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd3.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                Rfrsh_Snd3_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd4_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd4.SelectedIndexChanged
        ' Same type logic for sender 4 in slot 3. For example, index 15 loads SndPercTypeStrXML
        ' and stores 2.
        If AllEvntEnb Then
            Dim x As Integer = 3
            Dim inx As Integer = CmbBx_SndTyp_Snd4.SelectedIndex
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd4.Enabled = False
                GrpBx_Str_Snd4.Enabled = False
                GrpBx_AlrmLvl_Snd4.Enabled = False
                MskdTxtBx_SndName_Snd4.Enabled = False
                Btn_GrphEdit_Snd4.Enabled = False
                CmbBx_InpTyp_Snd4.Enabled = False
                CmbBx_InpTyp_Snd4.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd4.Enabled = True
                GrpBx_Str_Snd4.Enabled = True
                GrpBx_AlrmLvl_Snd4.Enabled = True
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd4.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd4.Enabled = False
                End If
                Btn_GrphEdit_Snd4.Enabled = True
                CmbBx_InpTyp_Snd4.Enabled = True
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd4.Items.Clear()
                    CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd4.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                Rfrsh_Snd4_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd5_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd5.SelectedIndexChanged
        ' Same type logic for sender 5 in slot 4. For example, index 4 loads SndTempTypeStrXML and
        ' stores 1.
        If AllEvntEnb Then
            Dim x As Integer = 4
            Dim inx As Integer = CmbBx_SndTyp_Snd5.SelectedIndex
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd5.Enabled = False
                GrpBx_Str_Snd5.Enabled = False
                GrpBx_AlrmLvl_Snd5.Enabled = False
                MskdTxtBx_SndName_Snd5.Enabled = False
                Btn_GrphEdit_Snd5.Enabled = False
                CmbBx_InpTyp_Snd5.Enabled = False
                CmbBx_InpTyp_Snd5.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd5.Enabled = True
                GrpBx_Str_Snd5.Enabled = True
                GrpBx_AlrmLvl_Snd5.Enabled = True
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd5.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd5.Enabled = False
                End If
                Btn_GrphEdit_Snd5.Enabled = True
                CmbBx_InpTyp_Snd5.Enabled = True
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                Rfrsh_Snd5_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd6_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd6.SelectedIndexChanged
        ' Same type logic for sender 6 in slot 5. For example, index 13 enables the name box,
        ' loads SndPresTypeStrXML and stores 0.
        If AllEvntEnb Then
            Dim x As Integer = 5
            Dim inx As Integer = CmbBx_SndTyp_Snd6.SelectedIndex
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd6.Enabled = False
                GrpBx_Str_Snd6.Enabled = False
                GrpBx_AlrmLvl_Snd6.Enabled = False
                MskdTxtBx_SndName_Snd6.Enabled = False
                Btn_GrphEdit_Snd6.Enabled = False
                CmbBx_InpTyp_Snd6.Enabled = False
                CmbBx_InpTyp_Snd6.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd6.Enabled = True
                GrpBx_Str_Snd6.Enabled = True
                GrpBx_AlrmLvl_Snd6.Enabled = True
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd6.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd6.Enabled = False
                End If
                Btn_GrphEdit_Snd6.Enabled = True
                CmbBx_InpTyp_Snd6.Enabled = True
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                Rfrsh_Snd6_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd7_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same type logic for sender 7 in slot 6. This method has no Handles clause, so it runs
        ' only if attached to an event with AddHandler or called directly.
        If AllEvntEnb Then
            Dim x As Integer = 6
            Dim inx As Integer = CmbBx_SndTyp_Snd7.SelectedIndex
            If inx = 0 Then
                'If you select Type = ---
                GrpBx_Alrm_Snd7.Enabled = False
                GrpBx_Str_Snd7.Enabled = False
                GrpBx_AlrmLvl_Snd7.Enabled = False
                MskdTxtBx_SndName_Snd7.Enabled = False
                Btn_GrphEdit_Snd7.Enabled = False
                CmbBx_InpTyp_Snd7.Enabled = False
                CmbBx_InpTyp_Snd7.Items.Clear()
            Else
                'If you select Type Is Not ---
                GrpBx_Alrm_Snd7.Enabled = True
                GrpBx_Str_Snd7.Enabled = True
                GrpBx_AlrmLvl_Snd7.Enabled = True
                If inx >= 13 Then
                    MskdTxtBx_SndName_Snd7.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd7.Enabled = False
                End If
                Btn_GrphEdit_Snd7.Enabled = True
                CmbBx_InpTyp_Snd7.Enabled = True
                If inx < 3 Or inx = 13 Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 0
                ElseIf (inx < 5 And inx > 2) Or (inx > 6 And inx < 13) Or inx = 14 Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 1
                ElseIf (inx < 7 And inx > 4) Or inx = 15 Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(x) = 2
                End If
                Rfrsh_Snd7_ValLbl()
            End If
        End If
    End Sub
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        ' inx starts as the sender's zero-based slot. The '---' placeholder skips the lookup, but
        ' SetMaxValSndCntrl is still called with the slot. Otherwise FindIndexSetSenderTable
        ' receives the selected text and inx, and SetMaxValSndCntrl then gets inx as it stands
        ' after that call.
        If AllEvntEnb Then
            Dim inx As Integer = 0
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        ' Same as the sender 1 input-type handler, with inx starting at slot 1.
        If AllEvntEnb Then
            Dim inx As Integer = 1
            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        ' Same as the sender 1 input-type handler, with inx starting at slot 2.
        If AllEvntEnb Then
            Dim inx As Integer = 2
            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub
    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged
        ' Same as the sender 1 input-type handler, with inx starting at slot 3.
        If AllEvntEnb Then
            Dim inx As Integer = 3
            If CmbBx_InpTyp_Snd4.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub
    Private Sub CmbBx_Snd5_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd5.SelectedIndexChanged
        ' Same as the sender 1 input-type handler, with inx starting at slot 4.
        If AllEvntEnb Then
            Dim inx As Integer = 4
            If CmbBx_InpTyp_Snd5.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd5.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub
    Private Sub CmbBx_Snd6_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd6.SelectedIndexChanged
        ' Same as the sender 1 input-type handler, with inx starting at slot 5.
        If AllEvntEnb Then
            Dim inx As Integer = 5
            If CmbBx_InpTyp_Snd6.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd6.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub
    Private Sub CmbBx_Snd7_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same as the sender 1 input-type handler, with inx starting at slot 6. Like the sender 7
        ' type handler, it has no Handles clause and runs only if attached with AddHandler or
        ' called directly.
        If AllEvntEnb Then
            Dim inx As Integer = 6
            If CmbBx_InpTyp_Snd7.SelectedItem.ToString <> "---" Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd7.SelectedItem.ToString, inx)
            End If
            SetMaxValSndCntrl(inx)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        ' The box's Decimal is narrowed to the trackbar's Integer using Visual Basic's
        ' round-half-to-even rule, so 12.5 gives 12 and 13.5 gives 14. A value outside the
        ' trackbar's Minimum to Maximum throws ArgumentOutOfRangeException. Setting TrackBar.Value
        ' from code does not raise Scroll, so the reverse handler below does not fire and no loop
        ' forms.
        If AllEvntEnb Then
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        ' Scroll is raised only when the user moves the slider. The integer position is copied
        ' into the box, whose ValueChanged then writes the same number back to the trackbar.
        ' Because that value is unchanged, nothing further is raised.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        ' Same two-way mirror for the ScrnScrlTmr pair, with the same rounding and range rules as
        ' the LcdCntrst pair.
        If AllEvntEnb Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        ' User slider movement on ScrnScrlTmr copies the integer position into its box. The echo
        ' back to the trackbar changes nothing.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        ' Same two-way mirror for the BckLghOffTmr pair. A box value of 7.5 becomes 8 on the
        ' trackbar, since halves round to the even integer.
        If AllEvntEnb Then
            TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        ' User slider movement on BckLghOffTmr copies the position into the box without scaling.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        ' Same two-way mirror for the RtcCoef pair. The trackbar's range limits which box values
        ' can be written without an exception.
        If AllEvntEnb Then
            TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        ' User slider movement on RtcCoef copies the integer position into its box.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        ' Same box-to-trackbar copy for FltHldOf, but the reverse handler here listens to
        ' ValueChanged, so this copy feeds straight back into the box.
        If AllEvntEnb Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        ' This handler is attached to the trackbar's ValueChanged rather than Scroll, so it also
        ' runs when the box sets the trackbar from code. The round trip snaps the box to a whole
        ' number. A box value of 2.5 sets the trackbar to 2, this handler writes 2 back to the
        ' box, and the box's ValueChanged sets the trackbar to 2 again. Since nothing changes at
        ' that point, the chain stops.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        ' Same box-to-trackbar copy for AlrmRly. Because the handler below listens to
        ' ValueChanged, the rounded trackbar value is written back into the box.
        If AllEvntEnb Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        ' Like the FltHldOf pair, this runs on ValueChanged, so code-driven changes also flow
        ' back. A box value of 3.5 becomes 4 on the trackbar and then 4 in the box, after which
        ' the repeated write changes nothing and no further events follow.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub
End Class
End Namespace
