Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form


#Region "   CONTROL EVENTS"

    ''' <summary>
    ''' This handles the type choice for sender 5, whose slot in objSenderChart_Glb.SndTypIx is 4.
    ''' Index 0 turns the sender off. Any other index turns its settings on and loads the input
    ''' types of its group: pressure for 1, 2 and 13 (SndTypIx 0), temperature for 3, 4, 7 to 12 and
    ''' 14 (SndTypIx 1), and percentage for 5, 6 and 15 (SndTypIx 2).
    ''' </summary>
    Private Sub CmbBx_Snd5_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd5.SelectedIndexChanged

        Dim ComBoxCntrlSenderIndex As Integer                           ' Sender array index
        Dim ComBoxCntrlIndex As Integer                                 ' Selected sender type index

        ' While AllEvntEnb is False the change is ignored, so selections made in code neither
        ' rebuild the input list nor touch SndTypIx.
        If AllEvntEnb = True Then                                       ' Check for master event enable

            ComBoxCntrlSenderIndex = 4                                  ' Initialize the sender array index

            ComBoxCntrlIndex = CmbBx_SndTyp_Snd5.SelectedIndex          ' Get the Sender type index

            If ComBoxCntrlIndex = 0 Then                                ' Case Sender is disabled

                GrpBx_Alrm_Snd5.Enabled = False                         ' Sender alarm disabled
                GrpBx_Str_Snd5.Enabled = False                          ' Start seq disabled
                GrpBx_AlrmLvl_Snd5.Enabled = False                      ' Alarm level config disabled
                MskdTxtBx_SndName_Snd5.Enabled = False                  ' Sender name text-box disabled
                Btn_GrphEdit_Snd5.Enabled = False                       ' Sender Edit Btn disabled
                CmbBx_InpTyp_Snd5.Enabled = False                       ' Sender Input Type disabled
                ' Turning the sender off clears its input list but leaves its SndTypIx entry as it
                ' was.
                CmbBx_InpTyp_Snd5.Items.Clear()                         ' Sender input type cleared

            Else                                                        ' Case Sender is enabled

                GrpBx_Alrm_Snd5.Enabled = True                          ' Sender alarm enabled
                GrpBx_Str_Snd5.Enabled = True                           ' Start seq enabled
                GrpBx_AlrmLvl_Snd5.Enabled = True                       ' Alarm level config enabled

                ' Indexes 13, 14 and 15 are the custom entries of the pressure, temperature and
                ' percentage groups, and only these take a typed sender name.
                If ComBoxCntrlIndex >= 13 Then                          ' Sender name editable only for custom sender types
                    MskdTxtBx_SndName_Snd5.Enabled = True               ' Sender name text-box enabled
                Else                                                    ' Sender name not editable for non-custom types
                    MskdTxtBx_SndName_Snd5.Enabled = False              ' Disable text-box
                End If

                Btn_GrphEdit_Snd5.Enabled = True                        ' Sender Edit Btn enabled
                CmbBx_InpTyp_Snd5.Enabled = True                        ' Sender Input Type enabled

                ' Index 0 was already handled above, so this branch only ever takes 1, 2 and 13.
                If ComBoxCntrlIndex < 3 Or ComBoxCntrlIndex = 13 Then   ' Case Pressure sender type selected

                    CmbBx_InpTyp_Snd5.Items.Clear()                     ' Sender input type cleared
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPresTypeStrXML.ToArray)      ' Extract Defined Sender input type from Database
                    ' The input type list must hold at least one entry, or setting SelectedIndex
                    ' to 0 throws ArgumentOutOfRangeException. The assignment raises the
                    ' SelectedIndexChanged of CmbBx_InpTyp_Snd5 at once, so the first input type's
                    ' table is applied before SndTypIx is written on the next line.
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0                 ' Select Default Item Index
                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 0

                ElseIf ComBoxCntrlIndex < 5 And ComBoxCntrlIndex > 2 Or ComBoxCntrlIndex > 6 And ComBoxCntrlIndex < 13 Or ComBoxCntrlIndex = 14 Then
                    'case Temperature sender type selected

                    CmbBx_InpTyp_Snd5.Items.Clear()                     ' Sender input type cleared

                    ' And binds tighter than Or, so the temperature condition above reads (3 to 4)
                    ' or (7 to 12) or 14.
                    CmbBx_InpTyp_Snd5.Items.AddRange(SndTempTypeStrXML.ToArray) ' Extract Defined Temperature sender input type from Database
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 1   ' Refresh Sender Type

                ElseIf (ComBoxCntrlIndex < 7 And ComBoxCntrlIndex > 4) Or ComBoxCntrlIndex = 15 Then
                    'case Percentage sender type selected

                    CmbBx_InpTyp_Snd5.Items.Clear()                     ' Sender input type cleared

                    CmbBx_InpTyp_Snd5.Items.AddRange(SndPercTypeStrXML.ToArray)  ' Extract Defined Percentage sender input type from Database
                    CmbBx_InpTyp_Snd5.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 2 ' Refresh Sender Type

                End If

                ' This runs for every nonzero index. That includes an index above 15, which
                ' matches no group and leaves the input list and SndTypIx as they were.
                Rfrsh_Snd5_ValLbl()                                      ' Refresh Value Unit

            End If

        End If

    End Sub
    ''' <summary>
    ''' This uses the same type-to-group mapping as sender 5; this sender's SndTypIx slot is 5.
    ''' </summary>
    Private Sub CmbBx_Snd6_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd6.SelectedIndexChanged

        Dim ComBoxCntrlSenderIndex As Integer                           ' Sender array index
        Dim ComBoxCntrlIndex As Integer                                 ' Selected sender type index

        If AllEvntEnb = True Then                                       ' Check for master event enable

            ComBoxCntrlSenderIndex = 5                                  ' Initialize the sender array index

            ComBoxCntrlIndex = CmbBx_SndTyp_Snd6.SelectedIndex          ' Get the Sender type index

            If ComBoxCntrlIndex = 0 Then                                ' Case Sender is disabled

                GrpBx_Alrm_Snd6.Enabled = False                         ' Sender alarm disabled
                GrpBx_Str_Snd6.Enabled = False                          ' Start seq disabled
                GrpBx_AlrmLvl_Snd6.Enabled = False                      ' Alarm level config disabled
                MskdTxtBx_SndName_Snd6.Enabled = False                  ' Sender name text-box disabled
                Btn_GrphEdit_Snd6.Enabled = False                       ' Sender Edit Btn disabled
                CmbBx_InpTyp_Snd6.Enabled = False                       ' Sender Input Type disabled
                CmbBx_InpTyp_Snd6.Items.Clear()                         ' Sender input type cleared

            Else                                                        ' Case Sender is enabled

                GrpBx_Alrm_Snd6.Enabled = True                          ' Sender alarm enabled
                GrpBx_Str_Snd6.Enabled = True                           ' Start seq enabled
                GrpBx_AlrmLvl_Snd6.Enabled = True                       ' Alarm level config enabled

                If ComBoxCntrlIndex >= 13 Then                          ' Sender name editable only for custom sender types
                    MskdTxtBx_SndName_Snd6.Enabled = True               ' Sender name text-box enabled
                Else                                                    ' Sender name not editable for non-custom types
                    MskdTxtBx_SndName_Snd6.Enabled = False              ' Disable text-box
                End If

                Btn_GrphEdit_Snd6.Enabled = True                        ' Sender Edit Btn enabled
                CmbBx_InpTyp_Snd6.Enabled = True                        ' Sender Input Type enabled

                If ComBoxCntrlIndex < 3 Or ComBoxCntrlIndex = 13 Then   ' Case Pressure sender type selected

                    CmbBx_InpTyp_Snd6.Items.Clear()                     ' Sender input type cleared
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPresTypeStrXML.ToArray)      ' Extract Defined Sender input type from Database
                    ' The list must not be empty here. The assignment applies the first input
                    ' type's table through the input type handler before SndTypIx is written.
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0                 ' Select Default Item Index
                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 0

                ElseIf ComBoxCntrlIndex < 5 And ComBoxCntrlIndex > 2 Or ComBoxCntrlIndex > 6 And ComBoxCntrlIndex < 13 Or ComBoxCntrlIndex = 14 Then
                    'case Temperature sender type selected

                    CmbBx_InpTyp_Snd6.Items.Clear()                     ' Sender input type cleared

                    ' This is the temperature group: 3, 4, 7 to 12 and 14, since And is evaluated
                    ' before Or in the condition above.
                    CmbBx_InpTyp_Snd6.Items.AddRange(SndTempTypeStrXML.ToArray) ' Extract Defined Temperature sender input type from Database
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 1  ' Refresh Sender Type

                ElseIf (ComBoxCntrlIndex < 7 And ComBoxCntrlIndex > 4) Or ComBoxCntrlIndex = 15 Then
                    'case Percentage sender type selected

                    CmbBx_InpTyp_Snd6.Items.Clear()                     ' Sender input type cleared

                    CmbBx_InpTyp_Snd6.Items.AddRange(SndPercTypeStrXML.ToArray)  ' Extract Defined Percentage sender input type from Database
                    CmbBx_InpTyp_Snd6.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 2 ' Refresh Sender Type

                End If

                ' This is reached for every nonzero index, after whichever branch matched.
                Rfrsh_Snd6_ValLbl()                                      ' Refresh Value Unit

            End If

        End If

    End Sub
    ''' <summary>
    ''' This uses the same type-to-group mapping as sender 5; this sender's SndTypIx slot is 6.
    ''' </summary>
    Private Sub CmbBx_Snd7_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd7.SelectedIndexChanged

        Dim ComBoxCntrlSenderIndex As Integer                           ' Sender array index
        Dim ComBoxCntrlIndex As Integer                                 ' Selected sender type index

        If AllEvntEnb = True Then                                       ' Check for master event enable

            ComBoxCntrlSenderIndex = 6                                  ' Initialize the sender array index

            ComBoxCntrlIndex = CmbBx_SndTyp_Snd7.SelectedIndex          ' Get the Sender type index

            If ComBoxCntrlIndex = 0 Then                                ' Case Sender is disabled

                GrpBx_Alrm_Snd7.Enabled = False                         ' Sender alarm disabled
                GrpBx_Str_Snd7.Enabled = False                          ' Start seq disabled
                GrpBx_AlrmLvl_Snd7.Enabled = False                      ' Alarm level config disabled
                MskdTxtBx_SndName_Snd7.Enabled = False                  ' Sender name text-box disabled
                Btn_GrphEdit_Snd7.Enabled = False                       ' Sender Edit Btn disabled
                CmbBx_InpTyp_Snd7.Enabled = False                       ' Sender Input Type disabled
                CmbBx_InpTyp_Snd7.Items.Clear()                         ' Sender input type cleared

            Else                                                        ' Case Sender is enabled

                GrpBx_Alrm_Snd7.Enabled = True                          ' Sender alarm enabled
                GrpBx_Str_Snd7.Enabled = True                           ' Start seq enabled
                GrpBx_AlrmLvl_Snd7.Enabled = True                       ' Alarm level config enabled

                If ComBoxCntrlIndex >= 13 Then                          ' Sender name editable only for custom sender types
                    MskdTxtBx_SndName_Snd7.Enabled = True               ' Sender name text-box enabled
                Else                                                    ' Sender name not editable for non-custom types
                    MskdTxtBx_SndName_Snd7.Enabled = False              ' Disable text-box
                End If

                Btn_GrphEdit_Snd7.Enabled = True                        ' Sender Edit Btn enabled
                CmbBx_InpTyp_Snd7.Enabled = True                        ' Sender Input Type enabled

                If ComBoxCntrlIndex < 3 Or ComBoxCntrlIndex = 13 Then   ' Case Pressure sender type selected

                    CmbBx_InpTyp_Snd7.Items.Clear()                     ' Sender input type cleared
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPresTypeStrXML.ToArray)      ' Extract Defined Sender input type from Database
                    ' The list must not be empty here. Selecting item 0 raises the input type
                    ' handler before SndTypIx is written.
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0                 ' Select Default Item Index
                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 0

                ElseIf ComBoxCntrlIndex < 5 And ComBoxCntrlIndex > 2 Or ComBoxCntrlIndex > 6 And ComBoxCntrlIndex < 13 Or ComBoxCntrlIndex = 14 Then
                    'case Temperature sender type selected

                    CmbBx_InpTyp_Snd7.Items.Clear()                     ' Sender input type cleared

                    ' This is the temperature group: 3, 4, 7 to 12 and 14.
                    CmbBx_InpTyp_Snd7.Items.AddRange(SndTempTypeStrXML.ToArray) ' Extract Defined Temperature sender input type from Database
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 1  ' Refresh Sender Type

                ElseIf (ComBoxCntrlIndex < 7 And ComBoxCntrlIndex > 4) Or ComBoxCntrlIndex = 15 Then
                    'case Percentage sender type selected

                    CmbBx_InpTyp_Snd7.Items.Clear()                     ' Sender input type cleared

                    CmbBx_InpTyp_Snd7.Items.AddRange(SndPercTypeStrXML.ToArray)  ' Extract Defined Percentage sender input type from Database
                    CmbBx_InpTyp_Snd7.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 2 ' Refresh Sender Type

                End If

                Rfrsh_Snd7_ValLbl()                                      ' Refresh Value Unit

            End If

        End If

    End Sub
    ''' <summary>
    ''' This uses the same type-to-group mapping as sender 5; this sender's SndTypIx slot is 7.
    ''' </summary>
    Private Sub CmbBx_Snd8_SndTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_SndTyp_Snd8.SelectedIndexChanged

        Dim ComBoxCntrlSenderIndex As Integer                           ' Sender array index
        Dim ComBoxCntrlIndex As Integer                                 ' Selected sender type index

        If AllEvntEnb = True Then                                       ' Check for master event enable

            ComBoxCntrlSenderIndex = 7                                  ' Initialize the sender array index

            ComBoxCntrlIndex = CmbBx_SndTyp_Snd8.SelectedIndex          ' Get the Sender type index

            If ComBoxCntrlIndex = 0 Then                                ' Case Sender is disabled

                GrpBx_Alrm_Snd8.Enabled = False                         ' Sender alarm disabled
                GrpBx_Str_Snd8.Enabled = False                          ' Start seq disabled
                GrpBx_AlrmLvl_Snd8.Enabled = False                      ' Alarm level config disabled
                MskdTxtBx_SndName_Snd8.Enabled = False                  ' Sender name text-box disabled
                Btn_GrphEdit_Snd8.Enabled = False                       ' Sender Edit Btn disabled
                CmbBx_InpTyp_Snd8.Enabled = False                       ' Sender Input Type disabled
                CmbBx_InpTyp_Snd8.Items.Clear()                         ' Sender input type cleared

            Else                                                        ' Case Sender is enabled

                GrpBx_Alrm_Snd8.Enabled = True                          ' Sender alarm enabled
                GrpBx_Str_Snd8.Enabled = True                           ' Start seq enabled
                GrpBx_AlrmLvl_Snd8.Enabled = True                       ' Alarm level config enabled

                If ComBoxCntrlIndex >= 13 Then                          ' Sender name editable only for custom sender types
                    MskdTxtBx_SndName_Snd8.Enabled = True               ' Sender name text-box enabled
                Else                                                    ' Sender name not editable for non-custom types
                    MskdTxtBx_SndName_Snd8.Enabled = False              ' Disable text-box
                End If

                Btn_GrphEdit_Snd8.Enabled = True                        ' Sender Edit Btn enabled
                CmbBx_InpTyp_Snd8.Enabled = True                        ' Sender Input Type enabled

                If ComBoxCntrlIndex < 3 Or ComBoxCntrlIndex = 13 Then   ' Case Pressure sender type selected

                    CmbBx_InpTyp_Snd8.Items.Clear()                     ' Sender input type cleared
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndPresTypeStrXML.ToArray)      ' Extract Defined Sender input type from Database
                    ' The list must not be empty here. Selecting item 0 raises the input type
                    ' handler before SndTypIx is written.
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0                 ' Select Default Item Index
                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 0

                ElseIf ComBoxCntrlIndex < 5 And ComBoxCntrlIndex > 2 Or ComBoxCntrlIndex > 6 And ComBoxCntrlIndex < 13 Or ComBoxCntrlIndex = 14 Then
                    'case Temperature sender type selected

                    CmbBx_InpTyp_Snd8.Items.Clear()                     ' Sender input type cleared

                    ' This is the temperature group: 3, 4, 7 to 12 and 14.
                    CmbBx_InpTyp_Snd8.Items.AddRange(SndTempTypeStrXML.ToArray) ' Extract Defined Temperature sender input type from Database
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 1  ' Refresh Sender Type

                ElseIf (ComBoxCntrlIndex < 7 And ComBoxCntrlIndex > 4) Or ComBoxCntrlIndex = 15 Then
                    'case Percentage sender type selected

                    CmbBx_InpTyp_Snd8.Items.Clear()                     ' Sender input type cleared

                    CmbBx_InpTyp_Snd8.Items.AddRange(SndPercTypeStrXML.ToArray)  ' Extract Defined Percentage sender input type from Database
                    CmbBx_InpTyp_Snd8.SelectedIndex = 0                 ' Select Default Item Index

                    objSenderChart_Glb.SndTypIx(ComBoxCntrlSenderIndex) = 2 ' Refresh Sender Type

                End If

                Rfrsh_Snd8_ValLbl()                                      ' Refresh Value Unit

            End If

        End If

    End Sub
    ''' <summary>
    ''' This applies the characteristic table of the chosen input type to sender 1, which is slot 0.
    ''' The "---" entry skips the table lookup, but SetMaxValSndCntrl still runs for the slot.
    ''' </summary>
    Private Sub CmbBx_Snd1_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd1.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 0                                  ' Get the Control Index

            ' Only a real input type name is passed to FindIndexSetSenderTable; "---" is never
            ' looked up.
            If CmbBx_InpTyp_Snd1.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd1.SelectedItem.ToString, ComBoxCntrlIndex)

            End If


            ' This runs whether or not a table was applied above.
            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If


    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 2 in slot 1.
    ''' </summary>
    Private Sub CmbBx_Snd2_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd2.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 1                                  ' Get the Control Index

            If CmbBx_InpTyp_Snd2.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd2.SelectedItem.ToString, ComBoxCntrlIndex)

            End If

            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If

    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 3 in slot 2.
    ''' </summary>
    Private Sub CmbBx_Snd3_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd3.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 2                                  ' Get the Control Index

            If CmbBx_InpTyp_Snd3.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd3.SelectedItem.ToString, ComBoxCntrlIndex)

            End If


            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If

    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 4 in slot 3.
    ''' </summary>
    Private Sub CmbBx_Snd4_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd4.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 3                                  ' Get the Control Index

            If CmbBx_InpTyp_Snd4.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd4.SelectedItem.ToString, ComBoxCntrlIndex)

            End If


            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If

    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 5 in slot 4. It is also raised by the sender type
    ''' handler when that handler selects item 0 after reloading the list.
    ''' </summary>
    Private Sub CmbBx_Snd5_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd5.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 4                                  ' Get the Control Index

            If CmbBx_InpTyp_Snd5.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd5.SelectedItem.ToString, ComBoxCntrlIndex)

            End If
            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If

    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 6 in slot 5. The sender type handler also raises it
    ''' when it reloads the list.
    ''' </summary>
    Private Sub CmbBx_Snd6_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd6.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 5                                  ' Get the Control Index

            If CmbBx_InpTyp_Snd6.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd6.SelectedItem.ToString, ComBoxCntrlIndex)

            End If

            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If


    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 7 in slot 6. The sender type handler also raises it
    ''' when it reloads the list.
    ''' </summary>
    Private Sub CmbBx_Snd7_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd7.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 6                                  ' Get the control index


            If CmbBx_InpTyp_Snd7.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd7.SelectedItem.ToString, ComBoxCntrlIndex)

            End If
            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If

    End Sub
    ''' <summary>
    ''' This is the same as sender 1, for sender 8 in slot 7. The sender type handler also raises it
    ''' when it reloads the list.
    ''' </summary>
    Private Sub CmbBx_Snd8_InpTyp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_InpTyp_Snd8.SelectedIndexChanged

        Dim ComBoxCntrlIndex As Integer                           ' Sender control index

        If AllEvntEnb = True Then

            ComBoxCntrlIndex = 7                                  ' Get the Control Index

            If CmbBx_InpTyp_Snd8.SelectedItem.ToString <> "---" Then

                FindIndexSetSenderTable(CmbBx_InpTyp_Snd8.SelectedItem.ToString, ComBoxCntrlIndex)

            End If

            SetMaxValSndCntrl(ComBoxCntrlIndex)

        End If

    End Sub
    ''' <summary>
    ''' Each box and slider pair in this region mirrors values only while AllEvntEnb is True, so
    ''' values loaded in code are not copied across.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LcdCntrst_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LcdCntrst.ValueChanged
        If AllEvntEnb = True Then
            ' TrackBar.Value throws ArgumentOutOfRangeException outside Minimum to Maximum, so the
            ' box range must lie inside the track bar range. Setting the value in code does not
            ' raise Scroll, so the handler below is not re-entered.
            TrckBr_Cnfg_LcdCntrst.Value = NumUpDwn_Cnfg_LcdCntrst.Value
        End If
    End Sub
    ''' <summary>
    ''' This is bound to Scroll, which is raised only by user movement of the slider, not by the
    ''' assignment in the handler above.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LcdCntrst_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LcdCntrst.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_LcdCntrst.Value = TrckBr_Cnfg_LcdCntrst.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_ScrnScrlTmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ScrnScrlTmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_ScrnScrlTmr.Value = NumUpDwn_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ScrnScrlTmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ScrnScrlTmr.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_ScrnScrlTmr.Value = TrckBr_Cnfg_ScrnScrlTmr.Value
        End If
    End Sub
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
    Private Sub NumUpDwn_Cnfg_FltHldOf_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_FltHldOf.Value = NumUpDwn_Cnfg_FltHldOf.Value
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this is bound to ValueChanged, so every value set from the box echoes back
    ''' here. The echo writes the value the box already holds, and NumericUpDown raises ValueChanged
    ''' only on a real change, which ends the round trip.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FltHldOf_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FltHldOf.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FltHldOf.Value = TrckBr_Cnfg_FltHldOf.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_AlrmRly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_AlrmRly.Value = NumUpDwn_Cnfg_AlrmRly.Value
        End If
    End Sub
    ''' <summary>
    ''' This has the same ValueChanged binding as FltHldOf: the track bar and the box write each
    ''' other once more, then stop when neither value changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_AlrmRly_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_AlrmRly.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_AlrmRly.Value = TrckBr_Cnfg_AlrmRly.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_Leave(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.Leave
        If AllEvntEnb = True Then
            ' This runs when focus leaves the box, separately from the per-change snapping done
            ' through the track bar. Its result feeds back through ValueChanged like any other
            ' value written to the box.
            NumUpDwn_Cnfg_FlshRlyOn.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOn.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb = True Then
            ' The quotient is a Decimal, and assigning it to the Integer track value rounds it,
            ' with halves going to even. For example, 13 / 5 = 2.6 gives 3 and 12 / 5 = 2.4 gives
            ' 2. The track handler below is bound to ValueChanged, so it then writes 3 * 5 = 15
            ' back into the box, which snaps the box to a multiple of 5. The round trip stops once
            ' the box value no longer changes.
            TrckBr_Cnfg_FlshRlyOn.Value = NumUpDwn_Cnfg_FlshRlyOn.Value / 5
        End If
    End Sub
    ''' <summary>
    ''' This handler is bound to ValueChanged, not Scroll, so it also runs when the box handler
    ''' above sets the track value in code. The box always ends at the track value times 5; for
    ''' example, track 4 gives 20.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOn.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOn.Value = TrckBr_Cnfg_FlshRlyOn.Value * 5
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_Leave(sender As Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.Leave
        If AllEvntEnb = True Then
            ' The same leave-time ClmpValue pass as for FlshRlyOn is applied to the off time.
            NumUpDwn_Cnfg_FlshRlyOff.Value = ClmpValue(NumUpDwn_Cnfg_FlshRlyOff.Value, 5, 0)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FlshRlyOff_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then
            ' This snaps the same way as FlshRlyOn: 17 / 5 = 3.4 rounds to 3, and the track
            ' handler writes 15 back into the box.
            TrckBr_Cnfg_FlshRlyOff.Value = NumUpDwn_Cnfg_FlshRlyOff.Value / 5
        End If
    End Sub
    ''' <summary>
    ''' This is bound to ValueChanged, and each track step stands for 5 units in the box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_FlshRlyOff_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FlshRlyOff.ValueChanged
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_FlshRlyOff.Value = TrckBr_Cnfg_FlshRlyOff.Value * 5
        End If
    End Sub
    ''' <summary>
    ''' Whether a speed limit changes from the box or the slider, EngRpmLimLblSet is called with the
    ''' same argument after the pair is brought into step.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Rpm1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm1.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm1.Value = NumUpDwn_Cnfg_Rpm1.Value
            ' This is called after the track value is set, so both controls already hold the new
            ' limit.
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub
    ''' <summary>
    ''' Scroll is not raised when the box handler sets the track value, so the label refresh runs
    ''' once per user change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Rpm1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm1.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm1.Value = TrckBr_Cnfg_Rpm1.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm2.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm2.Value = NumUpDwn_Cnfg_Rpm2.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm2.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm2.Value = TrckBr_Cnfg_Rpm2.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Rpm3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Rpm3.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Rpm3.Value = NumUpDwn_Cnfg_Rpm3.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Rpm3_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Rpm3.Scroll
        If AllEvntEnb = True Then
            NumUpDwn_Cnfg_Rpm3.Value = TrckBr_Cnfg_Rpm3.Value
            EngRpmLimLblSet(&HFFS)
        End If
    End Sub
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
    ''' <summary>
    ''' The box value is also copied to NumUpDwn_Cnfg_VFlTmr_Bat. That box must accept this box's
    ''' full range, because NumericUpDown.Value throws outside its Minimum to Maximum.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb = True Then
            ' Setting this box raises its ValueChanged, which already copies the value to
            ' NumUpDwn_Cnfg_VFlTmr_Bat. The next line writes the same value again.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' The box value is also copied to NumUpDwn_Cnfg_FlTmr_Rpm, whose range must accept every value
    ''' this box can hold.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_RpmFail_Tmr.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb = True Then
            ' Setting this box runs its own handler, which copies the same value to
            ' NumUpDwn_Cnfg_FlTmr_Rpm before the next line does.
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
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
    ''' <summary>
    ''' The cranking time is also copied to NumUpDwn_Cnfg_Tmr_Crnk, whose range must accept every
    ''' value this box can hold.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_Crnk_Tmr.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb = True Then
            ' Setting this box runs its own handler first, which writes the same value to
            ' NumUpDwn_Cnfg_Tmr_Crnk.
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' This value is also copied to NumUpDwn_Cnfg_RestTmr_Crnk, whose range must accept every value
    ''' this box can hold.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb = True Then
            ' Setting this box runs its own handler first, which writes the same value to
            ' NumUpDwn_Cnfg_RestTmr_Crnk.
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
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
    ''' <summary>
    ''' The box range must lie inside the track bar's Minimum to Maximum, or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb = True Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

#End Region

End Class
End Namespace
