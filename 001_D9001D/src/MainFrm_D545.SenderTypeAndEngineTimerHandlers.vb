' Keeps the form's controls in step while the user edits them. The sender-type combos for senders
' 5 to 8 enable or disable that sender's controls, refill its input-type list and record a group
' number in objSenderChart_Glb.SndTypIx. The input-type combos for senders 1 to 8 pass the chosen
' item to FindIndexSetSenderTable and then call SetMaxValSndCntrl. Most numeric boxes are paired
' with a track bar, and a few also copy their value into a second box. Every handler first checks
' the shared flag AllEvntEnb and does nothing while it is False, so other code can load values
' into the controls without starting these chains. Order matters in the sender-type path: setting
' the input-type combo's SelectedIndex runs that combo's handler before the new group number is
' stored.
Option Strict On

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region " Set Sender Contrl"

    ''' <summary>
    ''' Reacts to a new sender type for sender 5. Index 0 switches that sender's controls off and
    ''' empties its input-type list. Any other index switches them on and, for the indices grouped
    ''' below, reloads the input-type list and stores a group number. Sender 5 writes slot 4 because
    ''' the slots count from zero.
    ''' </summary>
    Private Sub CmbBx_Snd5_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd5.SelectedIndexChanged

        Dim TmpSndTypSelInx As Int32
        Dim TmpSnd As Int32

        ' While AllEvntEnb is False the whole handler is skipped. Code that fills this combo
        ' during loading therefore neither rebuilds the input list nor touches SndTypIx.
        If (AllEvntEnb = True) Then

            ' This is the SndTypIx slot for sender 5. The Snd6, Snd7 and Snd8 handlers use slots
            ' 5, 6 and 7.
            TmpSnd = 4

            ' SelectedIndex is -1 when nothing is selected. Because -1 is not 0, it takes the
            ' enabling branch, and because it is below 3 it falls into the first list group.
            TmpSndTypSelInx = CmbBx_SndTyp_Snd5.SelectedIndex

            ' Index 0 disables the alarm, Str and alarm-level groups, the name box, the graph edit
            ' button and the input-type combo, and empties the list. SndTypIx and the value label
            ' keep their previous state.
            If (TmpSndTypSelInx = 0) Then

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
                ' The name box is editable only for index 13 and above. For example, index 12
                ' disables it and index 14 enables it.
                If (TmpSndTypSelInx >= 13) Then
                    MskdTxtBx_SndName_Snd5.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd5.Enabled = False
                End If
                Btn_GrphEdit_Snd5.Enabled = True
                CmbBx_InpTyp_Snd5.Enabled = True

                ' The three tests split indices 1 to 15 into groups. Indices 1, 2 and 13 load
                ' SndPresTypeStrXML and store 0. Indices 3, 4, 7 to 12 and 14 load
                ' SndTempTypeStrXML and store 1. Indices 5, 6 and 15 load SndPercTypeStrXML and
                ' store 2. An index above 15 matches no test, so the input list keeps its old
                ' items and SndTypIx keeps its old value, even though the controls above were
                ' enabled.
                If (TmpSndTypSelInx < 3 Or TmpSndTypSelInx = 13) Then
                    ' Clearing the list leaves SelectedIndex at -1. The assignment of 0 below is
                    ' therefore always a change, so it always raises the input-type handler.
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Index 0 can only be selected if the XML list holds at least one item;
                    ' otherwise SelectedIndex throws ArgumentOutOfRangeException. The assignment
                    ' at once raises CmbBx_Snd5_InpTyp_SelectedIndexChanged, which calls
                    ' FindIndexSetSenderTable and SetMaxValSndCntrl for slot 4 before the next
                    ' line runs.
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    ' Group 0 is stored only after the input-type handler has finished. Anything
                    ' that handler reads from SndTypIx(4) still holds the previous group.
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 0
                ElseIf ((TmpSndTypSelInx < 5 And TmpSndTypSelInx > 2) Or (TmpSndTypSelInx > 6 And TmpSndTypSelInx < 13) Or TmpSndTypSelInx = 14) Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 1
                ElseIf ((TmpSndTypSelInx < 7 And TmpSndTypSelInx > 4) Or TmpSndTypSelInx = 15) Then
                    CmbBx_InpTyp_Snd5.Items.Clear()
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 2
                End If

                ' This runs for every non-zero index after SndTypIx has been set, including
                ' indices above 15 that changed no list.
                Rfrsh_Snd5_ValLbl()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as the sender 5 handler, but for the Snd6 controls and slot 5. Any
    ''' change to the index grouping has to be made alike in all four sender-type handlers.
    ''' </summary>
    Private Sub CmbBx_Snd6_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd6.SelectedIndexChanged

        Dim TmpSndTypSelInx As Int32
        Dim TmpSnd As Int32

        If (AllEvntEnb = True) Then

            ' This is the slot written to SndTypIx and implied for the sender 6 input-type handler
            ' raised below.
            TmpSnd = 5

            TmpSndTypSelInx = CmbBx_SndTyp_Snd6.SelectedIndex

            ' Index 0 disables sender 6's controls and empties its list without calling
            ' Rfrsh_Snd6_ValLbl.
            If (TmpSndTypSelInx = 0) Then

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
                ' Index 13 and above make the sender 6 name box editable; lower indices lock it.
                If (TmpSndTypSelInx >= 13) Then
                    MskdTxtBx_SndName_Snd6.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd6.Enabled = False
                End If
                Btn_GrphEdit_Snd6.Enabled = True
                CmbBx_InpTyp_Snd6.Enabled = True

                ' The grouping matches sender 5: indices 1, 2 and 13 store 0; indices 3, 4, 7 to
                ' 12 and 14 store 1; indices 5, 6 and 15 store 2.
                If (TmpSndTypSelInx < 3 Or TmpSndTypSelInx = 13) Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' This raises the sender 6 input-type handler for slot 5 before SndTypIx(5) is
                    ' written on the next line.
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 0
                ElseIf ((TmpSndTypSelInx < 5 And TmpSndTypSelInx > 2) Or (TmpSndTypSelInx > 6 And TmpSndTypSelInx < 13) Or TmpSndTypSelInx = 14) Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 1
                ElseIf ((TmpSndTypSelInx < 7 And TmpSndTypSelInx > 4) Or TmpSndTypSelInx = 15) Then
                    CmbBx_InpTyp_Snd6.Items.Clear()
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 2
                End If

                ' The value label is refreshed after the new group, if any, has been stored.
                Rfrsh_Snd6_ValLbl()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the same logic to sender 7, writing SndTypIx(6) and refreshing through
    ''' Rfrsh_Snd7_ValLbl.
    ''' </summary>
    Private Sub CmbBx_Snd7_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd7.SelectedIndexChanged

        Dim TmpSndTypSelInx As Int32
        Dim TmpSnd As Int32

        If (AllEvntEnb = True) Then

            TmpSnd = 6

            TmpSndTypSelInx = CmbBx_SndTyp_Snd7.SelectedIndex

            ' Turning sender 7 off leaves SndTypIx(6) at whatever group it last held.
            If (TmpSndTypSelInx = 0) Then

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
                ' The sender 7 name box follows the same threshold: it is editable from index 13
                ' upward.
                If (TmpSndTypSelInx >= 13) Then
                    MskdTxtBx_SndName_Snd7.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd7.Enabled = False
                End If
                Btn_GrphEdit_Snd7.Enabled = True
                CmbBx_InpTyp_Snd7.Enabled = True

                If (TmpSndTypSelInx < 3 Or TmpSndTypSelInx = 13) Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Selecting the first item runs CmbBx_Snd7_InpTyp_SelectedIndexChanged with
                    ' slot 6 before the group number is stored.
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 0
                ElseIf ((TmpSndTypSelInx < 5 And TmpSndTypSelInx > 2) Or (TmpSndTypSelInx > 6 And TmpSndTypSelInx < 13) Or TmpSndTypSelInx = 14) Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 1
                ElseIf ((TmpSndTypSelInx < 7 And TmpSndTypSelInx > 4) Or TmpSndTypSelInx = 15) Then
                    CmbBx_InpTyp_Snd7.Items.Clear()
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 2
                End If

                Rfrsh_Snd7_ValLbl()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the same logic to sender 8, using slot 7, the highest slot that these handlers
    ''' write.
    ''' </summary>
    Private Sub CmbBx_Snd8_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_SndTyp_Snd8.SelectedIndexChanged

        Dim TmpSndTypSelInx As Int32
        Dim TmpSnd As Int32

        If (AllEvntEnb = True) Then

            TmpSnd = 7

            TmpSndTypSelInx = CmbBx_SndTyp_Snd8.SelectedIndex

            ' Index 0 disables every sender 8 control listed below and clears its input-type list.
            If (TmpSndTypSelInx = 0) Then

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
                If (TmpSndTypSelInx >= 13) Then
                    MskdTxtBx_SndName_Snd8.Enabled = True
                Else
                    MskdTxtBx_SndName_Snd8.Enabled = False
                End If
                Btn_GrphEdit_Snd8.Enabled = True
                CmbBx_InpTyp_Snd8.Enabled = True

                If (TmpSndTypSelInx < 3 Or TmpSndTypSelInx = 13) Then
                    CmbBx_InpTyp_Snd8.Items.Clear()
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                    ' Selecting the first item runs CmbBx_Snd8_InpTyp_SelectedIndexChanged with
                    ' slot 7 before SndTypIx(7) is written.
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 0
                ElseIf ((TmpSndTypSelInx < 5 And TmpSndTypSelInx > 2) Or (TmpSndTypSelInx > 6 And TmpSndTypSelInx < 13) Or TmpSndTypSelInx = 14) Then
                    CmbBx_InpTyp_Snd8.Items.Clear()
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 1
                ElseIf ((TmpSndTypSelInx < 7 And TmpSndTypSelInx > 4) Or TmpSndTypSelInx = 15) Then
                    CmbBx_InpTyp_Snd8.Items.Clear()
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0
                    objSenderChart_Glb.SndTypIx(TmpSnd) = 2
                End If

                ' Like the other three handlers, this refresh is skipped when index 0 was chosen.
                Rfrsh_Snd8_ValLbl()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Passes sender 1's chosen input type, with slot 0, to FindIndexSetSenderTable, then calls
    ''' SetMaxValSndCntrl for that slot whether or not the lookup ran.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 0

            ' An item reading "---" skips the table lookup but still reaches SetMaxValSndCntrl. A
            ' selected item must exist here, because ToString is called on SelectedItem.
            If (CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 2 the same way, with slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 1

            ' A "---" item skips only the lookup; the call after the If still runs.
            If (CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 3 the same way, with slot 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 2

            If (CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 4 the same way, with slot 3.
    ''' </summary>
    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 3

            If (CmbBx_InpTyp_Snd4.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 5 with slot 4. This also fires from CmbBx_Snd5_SndTyp_SelectedIndexChanged
    ''' when that handler selects index 0, so the first item of a freshly loaded list is looked up
    ''' at once.
    ''' </summary>
    Private Sub CmbBx_Snd5_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd5.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 4

            ' The first item of a reloaded list goes through this same check before it is passed
            ' to FindIndexSetSenderTable.
            If (CmbBx_InpTyp_Snd5.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd5.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 6 with slot 5. It also runs when the sender 6 type handler reloads the list.
    ''' </summary>
    Private Sub CmbBx_Snd6_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd6.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 5

            If (CmbBx_InpTyp_Snd6.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd6.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 7 with slot 6, whether triggered by the user or by the sender 7 type handler.
    ''' </summary>
    Private Sub CmbBx_Snd7_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd7.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 6

            If (CmbBx_InpTyp_Snd7.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd7.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

    ''' <summary>
    ''' Handles sender 8 with slot 7, whether triggered by the user or by the sender 8 type handler.
    ''' </summary>
    Private Sub CmbBx_Snd8_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_InpTyp_Snd8.SelectedIndexChanged

        Dim NewSnd As Int32

        If (AllEvntEnb = True) Then
            NewSnd = 7

            If (CmbBx_InpTyp_Snd8.SelectedItem.ToString <> "---") Then
                FindIndexSetSenderTable(CmbBx_InpTyp_Snd8.SelectedItem.ToString, NewSnd)
            End If

            SetMaxValSndCntrl(NewSnd)

        End If

    End Sub

#End Region

#Region " LCD Backlight "

    ''' <summary>
    ''' Copies the box value to the track bar. Convert.ToInt32 rounds a fractional Decimal to the
    ''' nearest whole number, with halves going to the even number (2.5 becomes 2). The result must
    ''' lie within the bar's Minimum and Maximum, or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LcdCntrst.Value = Convert.ToInt32(NumUpDwn_Cnfg_LcdCntrst.Value)
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised only when the user moves the bar. The box's ValueChanged handler that
    ''' follows then sets the bar to the value it already has, so no further event is raised.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub

    ''' <summary>
    ''' This uses the same one-to-one pairing for the screen scroll timer box and bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ScrnScrlTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' Changing the box here runs the handler above, which writes back the bar's own value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This uses the same pairing for the backlight-off timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_BckLghOffTmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_BckLghOffTmr.Value)
        End If
    End Sub

    ''' <summary>
    ''' This writes the bar's whole number into the box; the box's handler then finds the bar
    ''' already matching.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

#End Region

    ''' <summary>
    ''' This uses the same one-to-one pairing for RtcCoef. The box and bar ranges have to agree for
    ''' either copy to succeed.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_RtcCoef.Value = Convert.ToInt32(NumUpDwn_Cnfg_RtcCoef.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FltHldOf.Value = Convert.ToInt32(NumUpDwn_Cnfg_FltHldOf.Value)
        End If
    End Sub

    ''' <summary>
    ''' Unlike most bars here, this handler is bound to ValueChanged rather than Scroll, so it also
    ''' runs when the box handler sets the bar. The round trip stops once the box is given the value
    ''' it already holds. For example, box 7 sets bar 7, the bar sets box 7, nothing changes, and no
    ''' further event is raised.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub

    ''' <summary>
    ''' The box-to-bar half of the AlrmRly pair uses the same rounding as the other pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_AlrmRly.Value = Convert.ToInt32(NumUpDwn_Cnfg_AlrmRly.Value)
        End If
    End Sub

    ''' <summary>
    ''' This is also bound to the bar's ValueChanged, so every box edit passes back through it once.
    ''' The chain then stops because the value is already equal.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub

    ''' <summary>
    ''' When the user leaves the box, its value is passed to ClmpValue with 5D and 0 and the result
    ''' is written back. If that changes the value, the ValueChanged handler below moves the bar to
    ''' match.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5D, 0)
        End If
    End Sub

    ''' <summary>
    ''' The bar counts in steps of five: the box value is divided by 5 and rounded. For example, 25
    ''' gives 5, and 23 gives 4.6, which rounds to 5.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlshRlyOn.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlshRlyOn.Value / 5D)
        End If
    End Sub

    ''' <summary>
    ''' Bound to ValueChanged, so it also runs when the line above moves the bar, and it writes the
    ''' bar value times five back. Typing 27 while the bar sits at 4 moves the bar to 5, and the box
    ''' snaps to 25. If the bar was already at 5, nothing is raised and 27 stays until the Leave
    ''' handler runs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub

    ''' <summary>
    ''' This applies the same Leave step to the flash relay off box, passing 5D and 0 to ClmpValue.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5D, 0)
        End If
    End Sub

    ''' <summary>
    ''' This scales by five in the same way as the on pair. For example, 40 puts the bar at 8.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlshRlyOff.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlshRlyOff.Value / 5D)
        End If
    End Sub

    ''' <summary>
    ''' This writes the bar value times five back into the box. For example, bar 3 gives 15, and the
    ''' box's handler then sets the bar to 3 again, which is no change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub

#Region " Engine Settings "

    ''' <summary>
    ''' After syncing the bar, this calls EngRpmLimLblSet with 255, the same argument that all six
    ''' Rpm handlers pass.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Rpm1.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm1.Value)
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' Setting the box raises its ValueChanged handler, which already calls EngRpmLimLblSet(255).
    ''' This line then calls it again, so one scroll step that changes the value calls it twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' Rpm2 follows the same pattern as Rpm1, so editing any of the three limits calls
    ''' EngRpmLimLblSet.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Rpm2.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm2.Value)
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' As with Rpm1, a value-changing scroll calls EngRpmLimLblSet twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' Rpm3 follows the same pattern, with the same argument 255.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Rpm3.Value = Convert.ToInt32(NumUpDwn_Cnfg_Rpm3.Value)
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' As with Rpm1, a value-changing scroll calls EngRpmLimLblSet twice.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_HtTemp.Value = Convert.ToInt32(NumUpDwn_Cnfg_HtTemp.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StrtNum.Value = Convert.ToInt32(NumUpDwn_Cnfg_StrtNum.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides its own bar, the value is copied into NumUpDwn_Cnfg_VFlTmr_Bat, so that box follows
    ''' this one while AllEvntEnb is True.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This writes VFlTmr_Bat directly as well. When the box value changes, its ValueChanged
    ''' handler has already copied the same value, so this second write then changes nothing.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the value into NumUpDwn_Cnfg_FlTmr_Rpm as well as into the bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The second box receives the bar value here and, through the box handler, from the line
    ''' above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FlWait_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Prht_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Prht_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the value into NumUpDwn_Cnfg_Tmr_Crnk, so that box also has to accept the same
    ''' range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Crnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_Tmr.Value)
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This updates both boxes from the bar; Tmr_Crnk ends with the bar's value either way.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the value into NumUpDwn_Cnfg_RestTmr_Crnk, so that box also has to accept the
    ''' same range.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This updates RestTmr_Crnk from the bar, in step with the main box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_EngHt_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This is a plain one-to-one box and bar pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Chk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Chk_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' This copies the box to its bar with the same rounding and range rule as the other timer
    ''' pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub

#End Region

End Class
End Namespace
