Option Strict On
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    'This Function Handles The Selection Of "Snd5 (Sender 5) Type" Events
    Private Sub CmbBx_Snd5_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd5.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd5_SndTyp_SelectedIndexChanged")
#End If
        Dim intCmbBx_SndTypIx As Integer
        Dim intSnd_Ix As Integer

        ' Skip all work while events are off, so loading the form does not rebuild the input lists
        ' or reset the curve family.
        If AllEvntEnb = False Then Exit Sub

        ' Senders are zero-based here: sender 5 is index 4 in the sender chart arrays.
        intSnd_Ix = 4

        intCmbBx_SndTypIx = CmbBx_SndTyp_Snd5.SelectedIndex

        ' Index 0 means no sender: every control for it is disabled and its input list emptied.
        ' SndTypIx keeps its previous value and the value labels are not refreshed.
        If intCmbBx_SndTypIx = 0 Then 'none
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

            ' Indices 13 and up allow a custom name; below 13 the name box is disabled.
            If intCmbBx_SndTypIx >= 13 Then 'Other
                MskdTxtBx_SndName_Snd5.Enabled = True
            Else
                MskdTxtBx_SndName_Snd5.Enabled = False 'Disable The Custom Sender Name Box Control
            End If

            Btn_GrphEdit_Snd5.Enabled = True
            CmbBx_InpTyp_Snd5.Enabled = True

            ' Type index to curve family: 1, 2 and 13 take the pressure list and family 0. Then 3,
            ' 4, 7 to 12 and 14 take the temperature list and family 1, and 5, 6 and 15 take the
            ' percent list and family 2. Index 13 is pressure even though it also enables the name
            ' box.
            If intCmbBx_SndTypIx < 3 Or intCmbBx_SndTypIx = 13 Then 'Pressure or Other
                CmbBx_InpTyp_Snd5.Items.Clear()
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Items.Clear leaves no selection, so setting index 0 changes the selection and at
                ' once runs the input-type handler for sender 5. That happens before SndTypIx
                ' below is written.
                CmbBx_InpTyp_Snd5.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 0

            ElseIf (intCmbBx_SndTypIx < 5 And intCmbBx_SndTypIx > 2) Or (intCmbBx_SndTypIx > 6 And intCmbBx_SndTypIx < 13) Or intCmbBx_SndTypIx = 14 Then
                CmbBx_InpTyp_Snd5.Items.Clear()
                CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 1

            ElseIf (intCmbBx_SndTypIx < 7 And intCmbBx_SndTypIx > 4) Or intCmbBx_SndTypIx = 15 Then
                CmbBx_InpTyp_Snd5.Items.Clear()
                CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd5.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 2

            End If

            ' Runs last, after the list, its selection and SndTypIx are all set.
            Rfrsh_Snd5_ValLbl() 'Refresh The Sender 5 Values

        End If

    End Sub

    'This Function Handles The Selection Of "Snd6 (Sender 6) Type" Events
    Private Sub CmbBx_Snd6_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd6.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd6_SndTyp_SelectedIndexChanged")
#End If
        Dim intCmbBx_SndTypIx As Integer
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 6 is index 5 in the sender chart arrays.
        intSnd_Ix = 5

        intCmbBx_SndTypIx = CmbBx_SndTyp_Snd6.SelectedIndex

        If intCmbBx_SndTypIx = 0 Then 'none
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

            If intCmbBx_SndTypIx >= 13 Then 'Other
                MskdTxtBx_SndName_Snd6.Enabled = True
            Else
                MskdTxtBx_SndName_Snd6.Enabled = False 'Disable The Custom Sender Name Box Control
            End If

            Btn_GrphEdit_Snd6.Enabled = True
            CmbBx_InpTyp_Snd6.Enabled = True

            ' Same index-to-family mapping as sender 5: 1, 2, 13 pressure; 3, 4, 7 to 12, 14
            ' temperature; 5, 6, 15 percent.
            If intCmbBx_SndTypIx < 3 Or intCmbBx_SndTypIx = 13 Then 'Pressure or Other
                CmbBx_InpTyp_Snd6.Items.Clear()
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Selecting index 0 of the refilled list runs the sender 6 input-type handler
                ' before SndTypIx is written.
                CmbBx_InpTyp_Snd6.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 0

            ElseIf (intCmbBx_SndTypIx < 5 And intCmbBx_SndTypIx > 2) Or (intCmbBx_SndTypIx > 6 And intCmbBx_SndTypIx < 13) Or intCmbBx_SndTypIx = 14 Then
                CmbBx_InpTyp_Snd6.Items.Clear()
                CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 1

            ElseIf (intCmbBx_SndTypIx < 7 And intCmbBx_SndTypIx > 4) Or intCmbBx_SndTypIx = 15 Then
                CmbBx_InpTyp_Snd6.Items.Clear()
                CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd6.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 2

            End If

            Rfrsh_Snd6_ValLbl() 'Refresh The Sender 6 Values

        End If

    End Sub

    'This Function Handles The Selection Of "Snd7 (Sender 7) Type" Events
    Private Sub CmbBx_Snd7_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd7.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd7_SndTyp_SelectedIndexChanged")
#End If
        Dim intCmbBx_SndTypIx As Integer
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 7 is index 6 in the sender chart arrays.
        intSnd_Ix = 6

        intCmbBx_SndTypIx = CmbBx_SndTyp_Snd7.SelectedIndex

        If intCmbBx_SndTypIx = 0 Then 'none
            GrpBx_Alrm_Snd7.Enabled = False
            GrpBx_Str_Snd7.Enabled = False
            GrpBx_AlrmLvl_Snd7.Enabled = False
            MskdTxtBx_SndName_Snd7.Enabled = False
            Btn_GrphEdit_Snd7.Enabled = False
            CmbBx_InpTyp_Snd7.Enabled = False
            CmbBx_InpTyp_Snd7.Items.Clear()
        Else
            GrpBx_Alrm_Snd7.Enabled = True
            GrpBx_Str_Snd7.Enabled = True
            GrpBx_AlrmLvl_Snd7.Enabled = True

            If intCmbBx_SndTypIx >= 13 Then 'Other
                MskdTxtBx_SndName_Snd7.Enabled = True
            Else
                MskdTxtBx_SndName_Snd7.Enabled = False 'Disable The Custom Sender Name Box Control
            End If

            Btn_GrphEdit_Snd7.Enabled = True
            CmbBx_InpTyp_Snd7.Enabled = True

            ' Same index-to-family mapping as sender 5.
            If intCmbBx_SndTypIx < 3 Or intCmbBx_SndTypIx = 13 Then 'Pressure or Other
                CmbBx_InpTyp_Snd7.Items.Clear()
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Selecting index 0 of the refilled list runs the sender 7 input-type handler
                ' before SndTypIx is written.
                CmbBx_InpTyp_Snd7.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 0

            ElseIf (intCmbBx_SndTypIx < 5 And intCmbBx_SndTypIx > 2) Or (intCmbBx_SndTypIx > 6 And intCmbBx_SndTypIx < 13) Or intCmbBx_SndTypIx = 14 Then
                CmbBx_InpTyp_Snd7.Items.Clear()
                CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 1

            ElseIf (intCmbBx_SndTypIx < 7 And intCmbBx_SndTypIx > 4) Or intCmbBx_SndTypIx = 15 Then
                CmbBx_InpTyp_Snd7.Items.Clear()
                CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd7.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 2

            End If

            Rfrsh_Snd7_ValLbl() 'Refresh The Sender 7 Values

        End If

    End Sub

    'This Function Handles The Selection Of "Snd8 (Sender 8) Type" Events
    Private Sub CmbBx_Snd8_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd8.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd8_SndTyp_SelectedIndexChanged")
#End If
        Dim intCmbBx_SndTypIx As Integer
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 8 is index 7 in the sender chart arrays.
        intSnd_Ix = 7

        intCmbBx_SndTypIx = CmbBx_SndTyp_Snd8.SelectedIndex

        If intCmbBx_SndTypIx = 0 Then 'none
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

            If intCmbBx_SndTypIx >= 13 Then 'Other
                MskdTxtBx_SndName_Snd8.Enabled = True
            Else
                MskdTxtBx_SndName_Snd8.Enabled = False 'Disable The Custom Sender Name Box Control
            End If

            Btn_GrphEdit_Snd8.Enabled = True
            CmbBx_InpTyp_Snd8.Enabled = True

            ' Same index-to-family mapping as sender 5.
            If intCmbBx_SndTypIx < 3 Or intCmbBx_SndTypIx = 13 Then 'Pressure or Other
                CmbBx_InpTyp_Snd8.Items.Clear()
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                ' Selecting index 0 of the refilled list runs the sender 8 input-type handler
                ' before SndTypIx is written.
                CmbBx_InpTyp_Snd8.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 0

            ElseIf (intCmbBx_SndTypIx < 5 And intCmbBx_SndTypIx > 2) Or (intCmbBx_SndTypIx > 6 And intCmbBx_SndTypIx < 13) Or intCmbBx_SndTypIx = 14 Then
                CmbBx_InpTyp_Snd8.Items.Clear()
                CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 1

            ElseIf (intCmbBx_SndTypIx < 7 And intCmbBx_SndTypIx > 4) Or intCmbBx_SndTypIx = 15 Then
                CmbBx_InpTyp_Snd8.Items.Clear()
                CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                CmbBx_InpTyp_Snd8.SelectedIndex = 0
                objSenderChart_Glb.SndTypIx(intSnd_Ix) = 2

            End If

            Rfrsh_Snd8_ValLbl() 'Refresh The Sender 8 Values

        End If

    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd1_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        ' Also stops the run that selecting index 0 in the sender type handlers would cause while
        ' events are off.
        If AllEvntEnb = False Then Exit Sub

        ' Zero-based: sender 1 is index 0, matching the sender type handlers.
        intSnd_Ix = 0

        ' An item must be selected here, since SelectedItem is read without a check for Nothing.
        ' The "---" entry picks no table, but the limits below are still reset.
        If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If

        ' Runs on every change, including the "---" entry, so the bar limits always follow the
        ' current selection.
        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type
    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd2_InpTyp_SelectedIndexChanged")
#End If

        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 2 is index 1.
        intSnd_Ix = 1

        If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If
        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type
    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd3_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 3 is index 2.
        intSnd_Ix = 2

        If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If

        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type
    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd4_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 4 is index 3.
        intSnd_Ix = 3

        If CmbBx_InpTyp_Snd4.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If

        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type
    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd5_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd5.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd5_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 5 is index 4, the same index its sender type handler writes to SndTypIx.
        intSnd_Ix = 4

        If CmbBx_InpTyp_Snd5.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd5.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If

        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type

    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd6_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd6.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd6_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 6 is index 5.
        intSnd_Ix = 5

        If CmbBx_InpTyp_Snd6.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd6.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If

        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type

    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd7_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd7.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd7_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 7 is index 6.
        intSnd_Ix = 6

        If CmbBx_InpTyp_Snd7.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd7.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If

        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type

    End Sub

    'This Function Handles The Selection Of "CmbBx_Snd#_InpTyp (Combo Box Input Sender Type" Events
    Private Sub CmbBx_Snd8_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd8.SelectedIndexChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: CmbBx_Snd8_InpTyp_SelectedIndexChanged")
#End If
        Dim intSnd_Ix As Integer

        If AllEvntEnb = False Then Exit Sub

        ' Sender 8 is index 7.
        intSnd_Ix = 7

        If CmbBx_InpTyp_Snd8.SelectedItem.ToString <> "---" Then 'If Not The First Item, Set New Sender Index Value
            FindIndexSetSenderTable(CmbBx_InpTyp_Snd8.SelectedItem.ToString, intSnd_Ix) 'Find The New Input Sender Index And Set It
        End If
        SetMaxValSndCntrl(intSnd_Ix) 'Set The Limit Of Each Sender ProBar Type
    End Sub


    'This Function Handles The Valued Changed Event For The Lcd Contrast NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_LcdCntrst_ValueChanged")
#End If
        ' While AllEvntEnb is False the box and bar are not kept in step, so code that fills the
        ' form in that state must set both itself.
        If AllEvntEnb = False Then Exit Sub

        ' TrackBar.Value throws if the number is outside the bar's Minimum to Maximum, so the box
        ' range must lie within the bar range. CInt rounds halves to even, so 2.5 gives 2.
        TrckBr_Cnfg_LcdCntrst.Value = CInt(NumUpDwn_Cnfg_LcdCntrst.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Lcd Contrast TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_LcdCntrst_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' Scroll fires only when the user moves the bar, not when the box handler sets Value. So
        ' these two handlers do not call each other in a loop.
        NumUpDwn_Cnfg_LcdCntrst.Value = CDec(TrckBr_Cnfg_LcdCntrst.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Screen Scroll Timer NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_ScrnScrlTmr.Value = CInt(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Screen Scroll Timer TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_ScrnScrlTmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_ScrnScrlTmr.Value = CDec(TrckBr_Cnfg_ScrnScrlTmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Backlight Off Timer NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_BckLghOffTmr.Value = CInt(NumUpDwn_Cnfg_BckLghOffTmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Backlight Off Timer TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_BckLghOffTmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_BckLghOffTmr.Value = CDec(TrckBr_Cnfg_BckLghOffTmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The RTC Coefficient NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_RtcCoef_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The bar holds whole numbers only, so any fraction in the box is rounded, halves to even.
        TrckBr_Cnfg_RtcCoef.Value = CInt(NumUpDwn_Cnfg_RtcCoef.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The RTC Coefficient TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_RtcCoef_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_RtcCoef.Value = CDec(TrckBr_Cnfg_RtcCoef.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Compass Tilt Angle Error NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_TiltAngErr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_TiltAngErr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_TiltAngErr.Value = CInt(NumUpDwn_Cnfg_TiltAngErr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Compass Tilt Angle Error TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_TiltAngErr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_TiltAngErr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_TiltAngErr.Value = CDec(TrckBr_Cnfg_TiltAngErr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Fault Hold Off NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_FltHldOf_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' Setting the bar here raises its ValueChanged, which writes back the same number and so
        ' stops there.
        TrckBr_Cnfg_FltHldOf.Value = CInt(NumUpDwn_Cnfg_FltHldOf.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Fault Hold Off TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
#If DEBUG Then
        ' This bar handles ValueChanged, not Scroll, so setting it from the box calls back here.
        ' The echo stops because writing the same Value to the box raises no further ValueChanged.
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_FltHldOf_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_FltHldOf.Value = CDec(TrckBr_Cnfg_FltHldOf.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Alarm Relay NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_AlrmRly_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' Setting the bar here raises its ValueChanged, which writes back the same number and so
        ' stops there.
        TrckBr_Cnfg_AlrmRly.Value = CInt(NumUpDwn_Cnfg_AlrmRly.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Alarm Relay TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
#If DEBUG Then
        ' This bar handles ValueChanged, so setting it from the box calls back here. The echo ends
        ' because the box already holds the same Value.
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_AlrmRly_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_AlrmRly.Value = CDec(TrckBr_Cnfg_AlrmRly.Value)
    End Sub


    'This Function Handles The Leave Event For The Flash Relay On NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_FlshRlyOn_Leave")
#End If
        If AllEvntEnb = False Then Exit Sub

        'Round The Value To The Nearest Increment Of The Scroll Bar
        NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
    End Sub

    'This Function Handles The Valued Changed Event For The Flash Relay On NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_FlshRlyOn_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The bar counts in steps of 5: a box value of 35 puts the bar at 7, and 38 gives 7.6,
        ' which CInt rounds to 8. CInt rounds halves to even, so a box value of 62.5 would give
        ' 12, not 13.
        TrckBr_Cnfg_FlshRlyOn.Value = CInt(NumUpDwn_Cnfg_FlshRlyOn.Value / 5)
    End Sub

    'This Function Handles The Scroll Changed Event For The Flash Relay On TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_FlshRlyOn_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' This bar handles ValueChanged, so a box value the bar cannot show is pulled back. Typing
        ' 38 moves the bar to 8 (7.6 rounded), and this then writes 40 to the box. If the bar step
        ' does not change, as from 35 to 37, no event comes back and the box keeps 37 until Leave.
        NumUpDwn_Cnfg_FlshRlyOn.Value = CDec(TrckBr_Cnfg_FlshRlyOn.Value * 5)
    End Sub


    'This Function Handles The Leave Event For The Flash Relay Off NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_FlshRlyOff_Leave")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' ClmpValue gets the same step of 5 that the bar scale uses.
        NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
    End Sub

    'This Function Handles The Valued Changed Event For The Flash Relay Off NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_FlshRlyOff_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' Same five-to-one scale as the Flash Relay On pair: a box value of 20 puts the bar at 4.
        TrckBr_Cnfg_FlshRlyOff.Value = CInt(NumUpDwn_Cnfg_FlshRlyOff.Value / 5)
    End Sub

    'This Function Handles The Scroll Changed Event For The Flash Relay Off TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_FlshRlyOff_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' Because this handles ValueChanged, a box value that is not a multiple of 5 can be
        ' overwritten here with the bar step times 5.
        NumUpDwn_Cnfg_FlshRlyOff.Value = CDec(TrckBr_Cnfg_FlshRlyOff.Value * 5)
    End Sub


    'This Function Handles The Valued Changed Event For The Rpm 1 NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_Rpm1_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The box and bar must share one range, as this copies the number across without any
        ' scaling.
        TrckBr_Cnfg_Rpm1.Value = CInt(NumUpDwn_Cnfg_Rpm1.Value)
        EngRpmLimLblSet(255) 'Set All The Rpm Limit Labels
    End Sub

    'This Function Handles The Scroll Changed Event For The Rpm 1 TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_Rpm1_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_Rpm1.Value = CDec(TrckBr_Cnfg_Rpm1.Value)
        ' Moving the bar runs this twice: setting the box above raises its ValueChanged, which
        ' also calls it.
        EngRpmLimLblSet(255) 'Set All The Rpm Limit Labels
    End Sub


    'This Function Handles The Valued Changed Event For The Rpm 2 NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_Rpm2_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The box and bar must share one range, as this copies the number across without any
        ' scaling.
        TrckBr_Cnfg_Rpm2.Value = CInt(NumUpDwn_Cnfg_Rpm2.Value)
        EngRpmLimLblSet(255) 'Set All The Rpm Limit Labels
    End Sub

    'This Function Handles The Scroll Changed Event For The Rpm 2 TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_Rpm2_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_Rpm2.Value = CDec(TrckBr_Cnfg_Rpm2.Value)
        ' Moving the bar runs this twice, once here and once through the box's ValueChanged.
        EngRpmLimLblSet(255) 'Set All The Rpm Limit Labels
    End Sub


    'This Function Handles The Valued Changed Event For The Rpm 3 NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_Rpm3_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The box and bar must share one range, as this copies the number across without any
        ' scaling.
        TrckBr_Cnfg_Rpm3.Value = CInt(NumUpDwn_Cnfg_Rpm3.Value)
        EngRpmLimLblSet(255) 'Set All The Rpm Limit Labels
    End Sub

    'This Function Handles The Scroll Changed Event For The Rpm 3 TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_Rpm3_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_Rpm3.Value = CDec(TrckBr_Cnfg_Rpm3.Value)
        ' Moving the bar runs this twice, once here and once through the box's ValueChanged.
        EngRpmLimLblSet(255) 'Set All The Rpm Limit Labels
    End Sub


    'This Function Handles The Valued Changed Event For The Heater Temp NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_HtTemp_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_HtTemp.Value = CInt(NumUpDwn_Cnfg_HtTemp.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Heater Temp TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_HtTemp_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_HtTemp.Value = CDec(TrckBr_Cnfg_HtTemp.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Start Number NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_StrtNum_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_StrtNum.Value = CInt(NumUpDwn_Cnfg_StrtNum.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Start Number TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_StrtNum_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_StrtNum.Value = CDec(TrckBr_Cnfg_StrtNum.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Battery Voltage Fail Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The alarm box NumUpDwn_Cnfg_VFlTmr_Bat is kept equal to this one. Its range must cover
        ' this box's range, since an out-of-range Value throws.
        TrckBr_Cnfg_BatVltFail_Tmr.Value = CInt(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
    End Sub

    'This Function Handles The Scroll Changed Event For The Battery Voltage Fail Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_BatVltFail_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' Setting the box here raises its ValueChanged, which already copies the value to the
        ' alarm box. The copy below writes the same number again.
        NumUpDwn_Cnfg_BatVltFail_Tmr.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_VFlTmr_Bat.Value = CDec(TrckBr_Cnfg_BatVltFail_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Rpm Fail Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The alarm box NumUpDwn_Cnfg_FlTmr_Rpm is kept equal to this one, so its range must cover
        ' this box's range.
        TrckBr_Cnfg_RpmFail_Tmr.Value = CInt(NumUpDwn_Cnfg_RpmFail_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
    End Sub

    'This Function Handles The Scroll Changed Event For The Rpm Fail Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_RpmFail_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The box's own ValueChanged already copies to the alarm box; the copy below repeats it
        ' with the same number.
        NumUpDwn_Cnfg_RpmFail_Tmr.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_FlTmr_Rpm.Value = CDec(TrckBr_Cnfg_RpmFail_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Fl Wait Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_FlWait_Tmr.Value = CInt(NumUpDwn_Cnfg_FlWait_Tmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Fl Wait Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_FlWait_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_FlWait_Tmr.Value = CDec(TrckBr_Cnfg_FlWait_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Prht Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_Prht_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_Prht_Tmr.Value = CInt(NumUpDwn_Cnfg_Prht_Tmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Prht Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_Prht_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_Prht_Tmr.Value = CDec(TrckBr_Cnfg_Prht_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Crnk Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The alarm box NumUpDwn_Cnfg_Tmr_Crnk is kept equal to this one, so its range must cover
        ' this box's range.
        TrckBr_Cnfg_Crnk_Tmr.Value = CInt(NumUpDwn_Cnfg_Crnk_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
    End Sub

    'This Function Handles The Scroll Changed Event For The Crnk Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_Crnk_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The box's ValueChanged already copies to the alarm box; the copy below repeats it with
        ' the same number.
        NumUpDwn_Cnfg_Crnk_Tmr.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_Tmr_Crnk.Value = CDec(TrckBr_Cnfg_Crnk_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Wt Sq Crnk Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The alarm box NumUpDwn_Cnfg_RestTmr_Crnk is kept equal to this one, so its range must
        ' cover this box's range.
        TrckBr_Cnfg_WtSqCrnk_Tmr.Value = CInt(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
    End Sub

    'This Function Handles The Scroll Changed Event For The Wt Sq Crnk Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_WtSqCrnk_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        ' The box's ValueChanged already copies to the alarm box; the copy below repeats it with
        ' the same number.
        NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)

        'Set The Corresponding Alarm Configuration Value
        NumUpDwn_Cnfg_RestTmr_Crnk.Value = CDec(TrckBr_Cnfg_WtSqCrnk_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Eng Ht Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_EngHt_Tmr.Value = CInt(NumUpDwn_Cnfg_EngHt_Tmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Eng Ht Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_EngHt_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_EngHt_Tmr.Value = CDec(TrckBr_Cnfg_EngHt_Tmr.Value)
    End Sub



    'This Function Handles The Valued Changed Event For The Col Dwn Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_ColDwn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Col Dwn Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_ColDwn_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_ColDwn_Tmr.Value = CDec(TrckBr_Cnfg_ColDwn_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Stop Solenoid Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_StpSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
    End Sub

    'This Function Handles The Scroll Changed Event For The Stop Solenoid Tmr TrackBar And Its Corresponding NumericUpDown Control
    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: TrckBr_Cnfg_StpSlnd_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        NumUpDwn_Cnfg_StpSlnd_Tmr.Value = CDec(TrckBr_Cnfg_StpSlnd_Tmr.Value)
    End Sub


    'This Function Handles The Valued Changed Event For The Check Tmr NumericUpDown Control And Its Scrollbar
    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
#If DEBUG Then
        Console.WriteLine(vbTab & "Subroutine: NumUpDwn_Cnfg_Chk_Tmr_ValueChanged")
#End If
        If AllEvntEnb = False Then Exit Sub

        TrckBr_Cnfg_Chk_Tmr.Value = CInt(NumUpDwn_Cnfg_Chk_Tmr.Value)
    End Sub


End Class
End Namespace
