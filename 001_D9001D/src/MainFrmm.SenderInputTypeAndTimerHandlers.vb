' Keeps the main form's sender and device configuration controls consistent with each other. For
' senders 5 to 8, choosing a sender type enables or disables that sender's controls and refills
' its input-type list from one of three string lists (pressure, temperature or percent). It then
' stores the category code 0, 1 or 2 in objSenderChart_Glb.SndTypIx at the zero-based sender index
' and refreshes that sender's value label. Choosing an input type for any of senders 1 to 8 passes
' the selected text and sender index to FindIndexSetSenderTable and then to SetMaxValSndCntrl. The
' configuration handlers copy each NumericUpDown value into its TrackBar and back, and some also
' copy it into a second numeric box. Every handler first checks the shared AllEvntEnb flag and
' does nothing while it is False.
Imports System.Drawing.Drawing2D

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Event cMenus"

#Region "Event cMenu Sensors"


#Region "Event cMenu Sensor 5"
    ''' <summary>
    ''' Runs when the sender type of sender 5 changes. Index 0 means no sender and disables the
    ''' dependent controls. Any other index enables them and picks a category: 1, 2 and 13 take the
    ''' pressure list; 3, 4, 7 to 12 and 14 take the temperature list; 5, 6 and 15 take the percent
    ''' list. An index above 15 matches none of the branches, so the input list and SndTypIx keep
    ''' their earlier contents, but the value label is still refreshed.
    ''' </summary>
    Private Sub CmbBx_Snd5_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd5.SelectedIndexChanged
        Dim intNumSnd As Integer
        Dim intIx As Integer

        ' AllEvntEnb gates every handler in this file. While it is False, code can write values
        ' into these controls without any of the syncing below reacting.
        If AllEvntEnb = True Then
            ' Zero-based sender index: sender 5 is stored at position 4 of SndTypIx and is passed
            ' as 4 to the helpers.
            intNumSnd = 4                                                       'Which Sender is being called
            ' SelectedIndex is -1 when nothing is selected. That value falls into Case Else and,
            ' because it is below 3, into the pressure branch.
            intIx = CmbBx_SndTyp_Snd5.SelectedIndex

            Select Case intIx
                ' Clearing the input-type items leaves nothing to pick. The input type has no list
                ' again until a nonzero sender type is chosen.
                Case 0                                                      'if ''No Sender Selected set enable false '
                    GrpBx_Alrm_Snd5.Enabled = False
                    GrpBx_Str_Snd5.Enabled = False
                    GrpBx_AlrmLvl_Snd5.Enabled = False
                    MskdTxtBx_SndName_Snd5.Enabled = False
                    Btn_GrphEdit_Snd5.Enabled = False
                    CmbBx_InpTyp_Snd5.Enabled = False
                    CmbBx_InpTyp_Snd5.Items.Clear()

                Case Else                                               'if sender selected set enable True
                    GrpBx_Alrm_Snd5.Enabled = True
                    GrpBx_Str_Snd5.Enabled = True
                    GrpBx_AlrmLvl_Snd5.Enabled = True
                    ' Only indices 13 and up unlock the name box. For example, index 7 leaves it
                    ' disabled and index 14 enables it.
                    If intIx >= 13 Then
                        MskdTxtBx_SndName_Snd5.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd5.Enabled = False
                    End If
                    Btn_GrphEdit_Snd5.Enabled = True
                    CmbBx_InpTyp_Snd5.Enabled = True

                    ' VB evaluates And before Or, so this test and the ElseIf tests below read as
                    ' ranges joined by Or. Index 0 is handled above, so this branch takes 1, 2 and
                    ' 13, and also -1.
                    If intIx < 3 Or intIx = 13 Then

                        ' The list is cleared before AddRange so that entries from a previously
                        ' chosen category do not remain ahead of the new ones.
                        CmbBx_InpTyp_Snd5.Items.Clear()
                        CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)
                        ' Selecting entry 0 of the refilled list raises this sender's input-type
                        ' SelectedIndexChanged handler, which runs before the next line stores the
                        ' category. The source list needs at least one entry, because index 0
                        ' cannot be set on an empty list.
                        CmbBx_InpTyp_Snd5.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 0  'if = 0 then the type is a Pressure
                    ElseIf intIx < 5 And intIx > 2 Or intIx > 6 And intIx < 13 Or intIx = 14 Then

                        ' Temperature branch, read as (3 or 4) Or (7 to 12) Or 14. For example,
                        ' index 9 satisfies intIx > 6 And intIx < 13 and stores category 1.
                        CmbBx_InpTyp_Snd5.Items.Clear()
                        CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd5.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 1  'if = 1 then the type is a Temperate
                    ElseIf intIx < 7 And intIx > 4 Or intIx = 15 Then

                        ' Percent branch: index 5 or 6 through the And pair, or index 15.
                        CmbBx_InpTyp_Snd5.Items.Clear()
                        CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd5.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 2  'if = 2 then the type is a Percent 
                    End If
                    ' Runs for every nonzero index, including indices that matched none of the
                    ' category branches.
                    Rfrsh_Snd5_ValLbl()
            End Select
        End If
    End Sub
#End Region

#Region "Event cMenu Sensor 6"
    ''' <summary>
    ''' Same steps as sender 5, with the same index-to-category mapping, applied to sender 6's
    ''' controls. It writes SndTypIx position 5.
    ''' </summary>
    Private Sub CmbBx_Snd6_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd6.SelectedIndexChanged
        Dim intNumSnd As Integer
        Dim intIx As Integer

        If AllEvntEnb = True Then
            intNumSnd = 5                                                       'Which Sender is being called
            intIx = CmbBx_SndTyp_Snd6.SelectedIndex

            Select Case intIx
                Case 0                                                      'if ''No Sender Selected set enable false '
                    GrpBx_Alrm_Snd6.Enabled = False
                    GrpBx_Str_Snd6.Enabled = False
                    GrpBx_AlrmLvl_Snd6.Enabled = False
                    MskdTxtBx_SndName_Snd6.Enabled = False
                    Btn_GrphEdit_Snd6.Enabled = False
                    CmbBx_InpTyp_Snd6.Enabled = False
                    CmbBx_InpTyp_Snd6.Items.Clear()

                Case Else                                               'if sender selected set enable True
                    GrpBx_Alrm_Snd6.Enabled = True
                    GrpBx_Str_Snd6.Enabled = True
                    GrpBx_AlrmLvl_Snd6.Enabled = True
                    ' As for sender 5, only indices 13 and above enable the name box.
                    If intIx >= 13 Then
                        MskdTxtBx_SndName_Snd6.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd6.Enabled = False
                    End If
                    Btn_GrphEdit_Snd6.Enabled = True
                    CmbBx_InpTyp_Snd6.Enabled = True

                    ' Pressure for 1, 2 and 13 (and -1). The lists are refilled and category codes
                    ' are stored exactly as for sender 5.
                    If intIx < 3 Or intIx = 13 Then

                        CmbBx_InpTyp_Snd6.Items.Clear()
                        CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd6.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 0  'if = 0 then the type is a Pressure
                    ElseIf intIx < 5 And intIx > 2 Or intIx > 6 And intIx < 13 Or intIx = 14 Then

                        CmbBx_InpTyp_Snd6.Items.Clear()
                        CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd6.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 1  'if = 1 then the type is a Temperate
                    ElseIf intIx < 7 And intIx > 4 Or intIx = 15 Then

                        CmbBx_InpTyp_Snd6.Items.Clear()
                        CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd6.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 2  'if = 2 then the type is a Percent 
                    End If
                    ' Refreshes sender 6's value label after any nonzero selection.
                    Rfrsh_Snd6_ValLbl()
            End Select
        End If
    End Sub
#End Region

#Region "Event cMenu Sensor 7"
    ''' <summary>
    ''' Sender 7 version of the same handler; it writes SndTypIx position 6.
    ''' </summary>
    Private Sub CmbBx_Snd7_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd7.SelectedIndexChanged
        Dim intNumSnd As Integer
        Dim intIx As Integer

        If AllEvntEnb = True Then
            intNumSnd = 6                                                       'Which Sender is being called
            intIx = CmbBx_SndTyp_Snd7.SelectedIndex

            Select Case intIx
                Case 0                                                      'if ''No Sender Selected set enable false 
                    GrpBx_Alrm_Snd7.Enabled = False
                    GrpBx_Str_Snd7.Enabled = False
                    GrpBx_AlrmLvl_Snd7.Enabled = False
                    MskdTxtBx_SndName_Snd7.Enabled = False
                    Btn_GrphEdit_Snd7.Enabled = False
                    CmbBx_InpTyp_Snd7.Enabled = False
                    CmbBx_InpTyp_Snd7.Items.Clear()

                Case Else                                               'if sender selected set enable True
                    GrpBx_Alrm_Snd7.Enabled = True
                    GrpBx_Str_Snd7.Enabled = True
                    GrpBx_AlrmLvl_Snd7.Enabled = True
                    If intIx >= 13 Then
                        MskdTxtBx_SndName_Snd7.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd7.Enabled = False
                    End If
                    Btn_GrphEdit_Snd7.Enabled = True
                    CmbBx_InpTyp_Snd7.Enabled = True

                    ' Same And-before-Or grouping as for sender 5, so each index 1 to 15 falls
                    ' into exactly one category.
                    If intIx < 3 Or intIx = 13 Then

                        CmbBx_InpTyp_Snd7.Items.Clear()
                        CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd7.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 0  'if = 0 then the type is a Pressure
                    ElseIf intIx < 5 And intIx > 2 Or intIx > 6 And intIx < 13 Or intIx = 14 Then

                        CmbBx_InpTyp_Snd7.Items.Clear()
                        CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd7.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 1  'if = 1 then the type is a Temperate
                    ElseIf intIx < 7 And intIx > 4 Or intIx = 15 Then

                        CmbBx_InpTyp_Snd7.Items.Clear()
                        CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd7.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 2  'if = 2 then the type is a Percent 
                    End If
                    Rfrsh_Snd7_ValLbl()
            End Select
        End If

    End Sub
#End Region

#Region "Event cMenu Sensor 8"
    ''' <summary>
    ''' Sender 8 version of the same handler; it writes SndTypIx position 7.
    ''' </summary>
    Private Sub CmbBx_Snd8_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd8.SelectedIndexChanged
        Dim intNumSnd As Integer
        Dim intIx As Integer

        If AllEvntEnb = True Then
            intNumSnd = 7                                                       'Which Sender is being called
            intIx = CmbBx_SndTyp_Snd8.SelectedIndex

            Select Case intIx
                Case 0                                                      'if ''No Sender Selected set enable false '
                    GrpBx_Alrm_Snd8.Enabled = False
                    GrpBx_Str_Snd8.Enabled = False
                    GrpBx_AlrmLvl_Snd8.Enabled = False
                    MskdTxtBx_SndName_Snd8.Enabled = False
                    Btn_GrphEdit_Snd8.Enabled = False
                    CmbBx_InpTyp_Snd8.Enabled = False
                    CmbBx_InpTyp_Snd8.Items.Clear()

                Case Else                                               'if sender selected set enable True
                    GrpBx_Alrm_Snd8.Enabled = True
                    GrpBx_Str_Snd8.Enabled = True
                    GrpBx_AlrmLvl_Snd8.Enabled = True
                    If intIx >= 13 Then
                        MskdTxtBx_SndName_Snd8.Enabled = True
                    Else
                        MskdTxtBx_SndName_Snd8.Enabled = False
                    End If
                    Btn_GrphEdit_Snd8.Enabled = True
                    CmbBx_InpTyp_Snd8.Enabled = True

                    ' Pressure branch. Selecting entry 0 below again triggers sender 8's
                    ' input-type handler before SndTypIx is written.
                    If intIx < 3 Or intIx = 13 Then

                        CmbBx_InpTyp_Snd8.Items.Clear()
                        CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd8.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 0  'if = 0 then the type is a Pressure

                    ElseIf intIx < 5 And intIx > 2 Or intIx > 6 And intIx < 13 Or intIx = 14 Then

                        CmbBx_InpTyp_Snd8.Items.Clear()
                        CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd8.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 1  'if = 1 then the type is a Temperate

                    ElseIf intIx < 7 And intIx > 4 Or intIx = 15 Then

                        CmbBx_InpTyp_Snd8.Items.Clear()
                        CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)
                        CmbBx_InpTyp_Snd8.SelectedIndex = 0
                        objSenderChart_Glb.SndTypIx(intNumSnd) = 2  'if = 2 then the type is a Percent 
                    End If
                    ' Refreshes sender 8's value label after any nonzero selection.
                    Rfrsh_Snd8_ValLbl()
            End Select
        End If
    End Sub
#End Region

#End Region

#Region "Event cMenu Inputs"

#Region "Event cMenu Input 1"
    ''' <summary>
    ''' Runs when sender 1's input type changes. It hands the selected text and zero-based index 0
    ''' to FindIndexSetSenderTable, then always calls SetMaxValSndCntrl for the same index.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 0                                                       'Which Sender is being called

            ' The "---" entry is left out of the table lookup, but SetMaxValSndCntrl below still
            ' runs for it. The line reads SelectedItem.ToString, so it relies on an item being
            ' selected when the event fires.
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, intNumSnd)
            ' Runs whether or not the lookup above ran.
            SetMaxValSndCntrl(intNumSnd)
        End If
    End Sub
#End Region

#Region "Event cMenu Input 2"
    ''' <summary>
    ''' Sender 2, index 1; same two steps as sender 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 1                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)
        End If
    End Sub
#End Region

#Region "Event cMenu Input 3"
    ''' <summary>
    ''' Sender 3, index 2; same two steps.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 2                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)
        End If
    End Sub
#End Region

#Region "Event cMenu Input 4"
    ''' <summary>
    ''' Sender 4, index 3; same two steps.
    ''' </summary>
    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 3                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd4.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)
        End If
    End Sub
#End Region

#Region "Event cMenu Input 5"
    ''' <summary>
    ''' Sender 5, index 4. Its sender-type handler also triggers this handler when it selects entry
    ''' 0 of a refilled list.
    ''' </summary>
    Private Sub CmbBx_Snd5_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd5.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 4                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd5.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd5.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)

        End If
    End Sub
#End Region

#Region "Event cMenu Input 6"
    ''' <summary>
    ''' Sender 6, index 5; same two steps. Also reached from sender 6's type handler.
    ''' </summary>
    Private Sub CmbBx_Snd6_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd6.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 5                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd6.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd6.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)

        End If
    End Sub
#End Region

#Region "Event cMenu Input 7"
    ''' <summary>
    ''' Sender 7, index 6; same two steps.
    ''' </summary>
    Private Sub CmbBx_Snd7_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd7.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 6                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd7.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd7.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)

        End If
    End Sub
#End Region

#Region "Event cMenu Input 8"
    ''' <summary>
    ''' Sender 8, index 7; same two steps.
    ''' </summary>
    Private Sub CmbBx_Snd8_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd8.SelectedIndexChanged
        Dim intNumSnd As Integer
        If AllEvntEnb = True Then
            intNumSnd = 7                                                       'Which Sender is being called

            If CmbBx_InpTyp_Snd8.SelectedItem.ToString <> "---" Then FindIndexSetSenderTable(CmbBx_InpTyp_Snd8.SelectedItem.ToString, intNumSnd)
            SetMaxValSndCntrl(intNumSnd)
        End If
    End Sub
#End Region

#End Region

#Region "Event cMenu Screen"
    '###################################################LCD#####################################
#Region "LCD Sensor 5"

#Region "LCD Sensor 5 Name"
#End Region

#Region "LCD Sensor 5 Type"
#End Region

#End Region

#Region "LCD Sensor 6"

#Region "LCD Sensor 6 Name"
#End Region

#Region "LCD Sensor 6 Type"
#End Region

#End Region

#Region "LCD Sensor 7"

#Region "LCD Sensor 7 Name"
#End Region

#Region "LCD Sensor 7 Type"
#End Region

#End Region

#Region "LCD Sensor 8"

#Region "LCD Sensor 8 Name"
#End Region

#Region "LCD Sensor 8 Type"
#End Region

#End Region

#End Region


    '################################################Config Menu############################
#Region "Event cMenu Config"


#Region "Lcd Contrast"
    ''' <summary>
    ''' The LCD contrast numeric box and track bar mirror each other. Setting the track bar's Value
    ''' from code raises no Scroll event, because Scroll comes only from user moves, so the pair
    ''' does not bounce back. The numeric box's range must lie within the track bar's Minimum and
    ''' Maximum, or the assignment throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If

    End Sub

    ''' <summary>
    ''' A user drag writes the numeric box. Its ValueChanged handler then sets the track bar to the
    ''' value it already holds, which ends the chain.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If

    End Sub
#End Region    'Lcd Contrast
#Region "Screen Scroll Timer"
    ''' <summary>
    ''' Screen scroll timer; same two-way mirroring and the same range rule.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If

    End Sub

    ''' <summary>
    ''' Drag path for the screen scroll timer pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If

    End Sub
#End Region 'Screen Scroll Timer
#Region "Backlight OffTimer"
    ''' <summary>
    ''' Backlight off timer; same two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BckLghOffTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_BckLghOffTmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_BckLghOffTmr.Value = NumUpDwn_Cnfg_BckLghOffTmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_BckLghOffTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_BckLghOffTmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_BckLghOffTmr.Value = TrckBr_Cnfg_BckLghOffTmr.Value
        End If
    End Sub
#End Region 'Backlight OffTimer
#Region "Rtc Coefficent"
    ''' <summary>
    ''' RTC coefficient pair. The numeric box holds a Decimal and the track bar an Integer, so any
    ''' fractional part is rounded when it reaches the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RtcCoef_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RtcCoef.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_RtcCoef.Value = NumUpDwn_Cnfg_RtcCoef.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_RtcCoef_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RtcCoef.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RtcCoef.Value = TrckBr_Cnfg_RtcCoef.Value
        End If

    End Sub
#End Region 'Rtc Coefficent
#Region "Fault Hold Off"
    ''' <summary>
    ''' Fault hold off pair; numeric box to track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If

    End Sub

    ''' <summary>
    ''' Wired to the track bar's ValueChanged rather than Scroll, so it also fires when the handler
    ''' above sets the track bar. The round trip stops because assigning an unchanged Value raises
    ''' no further event.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If

    End Sub
#End Region 'Fault Hold Off
#Region "Alarm Relay"
    ''' <summary>
    ''' Alarm relay pair; same pattern as fault hold off.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If

    End Sub

    ''' <summary>
    ''' Also on ValueChanged; the same round-trip reasoning as fault hold off applies.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If

    End Sub
#End Region 'Alarm Relay
#Region "Flash Relay On"
    ''' <summary>
    ''' When focus leaves the flash-relay-on box, its value is passed to ClmpValue with the
    ''' arguments 5 and 0 and the result is written back. If the result differs, that write raises
    ''' ValueChanged below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged

        If AllEvntEnb = True Then
            ' The track bar counts in steps of 5 numeric units. The Decimal quotient is rounded to
            ' a whole step on assignment: 15 gives 3, and 13 gives 2.6, which becomes 3.
            TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged

        If AllEvntEnb = True Then
            ' Fires on ValueChanged, so a step change made above comes back multiplied by 5.
            ' Typing 13 moves the track bar from 2 to 3, and this sets the box to 15. Typing 12
            ' after 10 keeps step 2, raises no event, and leaves 12 in the box.
            NumUpDwn_Cnfg_FlshRlyOn.Value = (TrckBr_Cnfg_FlshRlyOn.Value * 5)
        End If

    End Sub 'Flash Relay On
#End Region
#Region "Flash Relay Off"
    ''' <summary>
    ''' Flash relay off; the same ClmpValue write-back on leaving the box as for flash relay on.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged

        If AllEvntEnb = True Then
            ' Same divide-by-5 step mapping as flash relay on; for example, 20 gives step 4.
            TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged

        If AllEvntEnb = True Then
            ' The written-back value is always a multiple of 5. It reaches the box only when the
            ' step actually changes.
            NumUpDwn_Cnfg_FlshRlyOff.Value = (TrckBr_Cnfg_FlshRlyOff.Value * 5)
        End If

    End Sub 'Flash Relay Off
#End Region
#Region "Engine RPM1 Limit"
    ''' <summary>
    ''' Besides mirroring, each RPM1 change calls EngRpmLimLblSet with the fixed argument 255.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If

    End Sub

    ''' <summary>
    ''' On a drag that changes the value, the numeric box's ValueChanged above calls EngRpmLimLblSet
    ''' first, then this line calls it again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(255)
        End If

    End Sub
#End Region 'Engine RPM1 Limit
#Region "Engine RPM2 Limit"
    ''' <summary>
    ''' RPM2 limit; same mirroring and label call as the RPM1 pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(sender As System.Object, e As System.EventArgs)

        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Track bar side of the RPM2 pair; also passes 255 to EngRpmLimLblSet.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(sender As System.Object, e As System.EventArgs)

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(255)
        End If

    End Sub
#End Region 'Engine RPM2 Limit
#Region "Engine RPM3 Limit"
    ''' <summary>
    ''' RPM3 limit; same mirroring and label call as the RPM1 pair.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(sender As System.Object, e As System.EventArgs)

        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Track bar side of the RPM3 pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(sender As System.Object, e As System.EventArgs)

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(255)
        End If

    End Sub
#End Region
#Region "Heat Temperature"
    ''' <summary>
    ''' Heat temperature pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_HtTemp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_HtTemp.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_HtTemp.Value = NumUpDwn_Cnfg_HtTemp.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_HtTemp_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_HtTemp.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_HtTemp.Value = TrckBr_Cnfg_HtTemp.Value
        End If

    End Sub
#End Region 'Heat Temperature
#Region "Maximum Start Number"
    ''' <summary>
    ''' Maximum start number pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtNum_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtNum.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_StrtNum.Value = NumUpDwn_Cnfg_StrtNum.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_StrtNum_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StrtNum.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StrtNum.Value = TrckBr_Cnfg_StrtNum.Value
        End If

    End Sub
#End Region 'Maximum Start Number
#Region "Battery Voltage Failure Timer"
    ''' <summary>
    ''' The battery voltage failure timer value is also copied into NumUpDwn_Cnfg_VFlTmr_Bat, so two
    ''' numeric boxes show the same setting. That second box's range must allow every value of this
    ''' one, or the copy throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged


        If AllEvntEnb = True Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value

        End If


    End Sub

    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll


        If AllEvntEnb = True Then
            ' A drag writes both boxes directly. This box's ValueChanged handler then repeats the
            ' second copy with the same value.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value

        End If


    End Sub
#End Region 'Battery Voltage Failure Timer
#Region "RPM Failure Timer"
    ''' <summary>
    ''' The RPM failure timer is copied into NumUpDwn_Cnfg_FlTmr_Rpm as well as into the track bar;
    ''' the same range rule applies.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If

    End Sub

    ''' <summary>
    ''' Drag path; it sets both numeric boxes from the track bar value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If

    End Sub
#End Region 'RPM Failure Timer
#Region "Flash Wait"
    ''' <summary>
    ''' Flash wait pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_FlWait_Tmr.Value = NumUpDwn_Cnfg_FlWait_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlWait_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If

    End Sub
#End Region 'Flash Wait
#Region "Pre Heat Timer"
    ''' <summary>
    ''' Preheat timer pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Prht_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_Prht_Tmr.Value = NumUpDwn_Cnfg_Prht_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Prht_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If

    End Sub
#End Region 'Pre Heat Timer
#Region "Crank Timer"
    ''' <summary>
    ''' The crank timer is also copied into NumUpDwn_Cnfg_Tmr_Crnk, which keeps it in step with this
    ''' setting.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value

            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll

        If AllEvntEnb = True Then
            ' Drag path; it fills both crank timer boxes from the track bar.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value

            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If

    End Sub
#End Region 'Crank Timer
#Region "Wait Between Crank Timer"
    ''' <summary>
    ''' The wait-between-cranks timer is also copied into NumUpDwn_Cnfg_RestTmr_Crnk.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value

            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll

        If AllEvntEnb = True Then
            ' Drag path; it fills both wait-between-cranks boxes.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value

            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If

    End Sub
#End Region 'Wait Between Crank
#Region "Engine High Time"
    ''' <summary>
    ''' Engine high time pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_EngHt_Tmr.Value = NumUpDwn_Cnfg_EngHt_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If

    End Sub
#End Region 'Engine High Time
#Region "Cooldown Timer"
    ''' <summary>
    ''' Cooldown timer pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = NumUpDwn_Cnfg_ColDwn_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If

    End Sub
#End Region 'Cool Down Timer
#Region "Stop Solenoid Timer"
    ''' <summary>
    ''' Stop solenoid timer pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If

    End Sub
#End Region 'Stop Solenoid Timer
#Region "Check Timer"
    ''' <summary>
    ''' Check timer pair; plain two-way mirroring.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_Chk_Tmr.Value = NumUpDwn_Cnfg_Chk_Tmr.Value
        End If

    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll

        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If

    End Sub
#End Region 'Check Timer
#Region "Idle Speed Timer"
    ''' <summary>
    ''' In this region changes flow one way, from the numeric box into the track bar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged

        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
        End If

    End Sub

#End Region 'Idle Speed Timer


#End Region
#End Region
End Class
End Namespace
