' Rearranges the controls inside several setting group boxes of the main form when a function or
' state selection changes. Each ChngEnable method takes a selected index and resets its group
' first: it hides every control through the group's hide helper and puts the rows back at fixed
' tops through its height helper. It then shows only the rows the chosen case needs, moving lower
' rows up so no blank gap is left. Finally it passes a group box length to SetGrpBxLength. The
' hide call and the height call must run before any row is shown or moved, because both overwrite
' Visible or Top for the whole group. Every method traps its own exceptions, so a failure leaves
' the group partly updated without reaching the caller.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Enable Function"

#Region " - Comp Cold - "

#Region " - Comp Cold Startup - "

#End Region 'Comp Cold Startup

#Region " - Comp Cold Load Change - "

    ''' <summary>
    ''' Lays out group box 42 of the cold load change settings for the selected function index.
    ''' Index 0 and any negative index end in the same reset layout with length 100. Index 1 resets
    ''' the same way, then reveals two slider rows (each a label, track bar and numeric box) plus
    ''' Label317, and passes length 170. An index above 1 matches no case, so the controls keep
    ''' whatever state they had.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx4_Fnc(ByVal slctFncIdx As Integer)
        Try
            ' A negative index takes the Else branch below, which repeats the index 0 layout, so a
            ' cleared index collapses the group just as index 0 does.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompColdLoadC_GrpBx4_UnVisible()
                        SetAllCompColdLoadC_GrpBx4_Height(100)
                        SetGrpBxLength(GroupBox42, 100)
                    ' Case 1 begins with the same two reset calls as Case 0, so rows left visible
                    ' by an earlier selection are cleared before this index turns its own rows on;
                    ' the rows appear at whatever tops the height call set from the base of 100.
                    Case 1 'Argmt Setpt
                        '-- "not" function class
                        AllCompColdLoadC_GrpBx4_UnVisible()
                        SetAllCompColdLoadC_GrpBx4_Height(100)
                        '--
                        Label315.Visible = True
                        TrackBar169.Visible = True
                        NumericUpDown169.Visible = True
                        '--
                        Label316.Visible = True
                        TrackBar170.Visible = True
                        NumericUpDown170.Visible = True
                        '--
                        Label317.Visible = True
                        ' The length passed rises from 100 to 170 only in this case, where the
                        ' extra rows are visible.
                        SetGrpBxLength(GroupBox42, 170)
                End Select
            Else
                ' Same three calls as Case 0, so a negative index and index 0 give identical
                ' results.
                AllCompColdLoadC_GrpBx4_UnVisible()
                SetAllCompColdLoadC_GrpBx4_Height(100)
                SetGrpBxLength(GroupBox42, 100)
            End If
        Catch ex As Exception
            ' Exceptions are swallowed unless EXCEPTION_DBG_MSG_EN is true, in which case the
            ' method name and the exception message are shown in an error box titled with
            ' MsgBxPrgTitleStr; either way, controls changed before the failure stay changed.
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx4_Fnc()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the Label640 and ComboBox150 pair from a state index: 1 shows them, and 0 or
    ''' any negative index hides them. Any other value leaves them untouched because the Select has
    ''' no Case Else. Unlike the Fnc methods, this one moves and resizes nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx5_Sta(ByVal slctStaIdx As Integer)
        Try
            ' The Else branch below hides the pair for a negative index, so a cleared index
            ' behaves like index 0.
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        '--
                        Label640.Visible = False
                        ComboBox150.Visible = False
                        '--
                    Case 1
                        '--
                        Label640.Visible = True
                        ComboBox150.Visible = True
                        '--
                End Select
            Else
                '--
                Label640.Visible = False
                ComboBox150.Visible = False
                '--
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx5_Sta()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the group box 4 method, applied to group box 79 with the GrpBx5 hide and
    ''' height helpers. Index 0 and negative indices give length 100. Index 1 shows two slider rows
    ''' plus Label644 and passes length 170. Indices above 1 change nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx5_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompColdLoadC_GrpBx5_UnVisible()
                        SetAllCompColdLoadC_GrpBx5_Height(100)
                        SetGrpBxLength(GroupBox79, 100)
                    Case 1 'Argmt Setpt
                        '-- "not" function class
                        AllCompColdLoadC_GrpBx5_UnVisible()
                        SetAllCompColdLoadC_GrpBx5_Height(100)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 1
                        '--
                        Label642.Visible = True
                        ' These rows are only made visible, not moved, so they rely on the tops
                        ' the GrpBx5 height helper just set from the base of 100.
                        TrackBar259.Visible = True
                        NumericUpDown259.Visible = True
                        '--
                        dynIdx += 1
                        Label643.Visible = True
                        TrackBar260.Visible = True
                        NumericUpDown260.Visible = True
                        '--
                        Label644.Visible = True
                        SetGrpBxLength(GroupBox79, 170)
                End Select
            Else
                ' A negative index gets the same reset and length as index 0.
                AllCompColdLoadC_GrpBx5_UnVisible()
                SetAllCompColdLoadC_GrpBx5_Height(100)
                SetGrpBxLength(GroupBox79, 100)
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx5_Fnc()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

#End Region 'Comp Cold Load Change

#Region " - Comp Cold Shutdown - "

#End Region 'Comp Cold Shutdown

#End Region 'Comp Cold

#Region " - Comp Under Frequency - "

#Region " - Comp Under Frequency Func. - "

    ''' <summary>
    ''' Lays out under-frequency group box 49 on a 35-pixel row grid that starts at top 65. Index 0
    ''' hides everything and passes length 80. Index 1 shows rows 0 and 1 and pulls the combo row up
    ''' into row 2. Index 2 shows row 0, lifts the TrackBar196 row into row 1 and the combo row into
    ''' row 2. Negative or unmatched indices change nothing, since there is neither an Else nor a
    ''' Case Else.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx1(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx1_Unvisible()
                        ' Restacks all four rows to their home tops 65, 100, 135 and 170 before
                        ' any case shows a subset, so each case starts from the same positions
                        ' whatever an earlier selection moved.
                        SetAllCompUnderFrequency_GrpBx1_Height(65)
                        ' With every row hidden, the collapsed length is 80 rather than the 240
                        ' used by both expanded cases.
                        SetGrpBxLength(GroupBox49, 80)
                        '--
                    Case 1
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx1_Unvisible()
                        ' The hide and height calls must come first in every case; without them,
                        ' controls shown or lifted by a previous index would stay visible or out
                        ' of place.
                        SetAllCompUnderFrequency_GrpBx1_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label368.Visible = True
                        ' Row 0 stays at its home top of 65; Label376 shares that row with the
                        ' slider.
                        TrackBar192.Visible = True
                        NumericUpDown192.Visible = True
                        '--
                        Label376.Visible = True
                        '--
                        dynIdx += 1
                        Label375.Visible = True
                        TrackBar197.Visible = True
                        NumericUpDown197.Visible = True
                        '--
                        Label372.Visible = True
                        '--
                        dynIdx += 1
                        ' Case 1 skips the TrackBar196 row, so dynIdx is 2 here and the combo row
                        ' lands at 2 * 35 + 65 = 135 instead of its home top of 170, closing the
                        ' gap left by the hidden row.
                        Label370.Visible = True
                        Label370.Top = dynIdx * (35) + (65)
                        ComboBox98.Visible = True
                        ComboBox98.Top = dynIdx * (35) + (65)
                        SetGrpBxLength(GroupBox49, 240)
                    ' Case 2 shows the TrackBar196 row in place of the TrackBar197 row, and
                    ' Label372, which sits beside the TrackBar197 row, stays hidden.
                    Case 2
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx1_Unvisible()
                        SetAllCompUnderFrequency_GrpBx1_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label368.Visible = True
                        TrackBar192.Visible = True
                        NumericUpDown192.Visible = True
                        '--
                        Label376.Visible = True
                        '--
                        dynIdx += 1
                        Label374.Visible = True
                        ' dynIdx is 1, so this row moves from its home top of 135 up to 1 * 35 +
                        ' 65 = 100, the slot the hidden TrackBar197 row would use.
                        Label374.Top = dynIdx * (35) + (65)
                        TrackBar196.Visible = True
                        TrackBar196.Top = dynIdx * (35) + (65)
                        NumericUpDown196.Visible = True
                        NumericUpDown196.Top = dynIdx * (35) + (65)
                        '--
                        dynIdx += 1
                        ' The combo row again ends at 2 * 35 + 65 = 135; the increment must stay
                        ' before these Top assignments, or the combo row would land at 100 on top
                        ' of the row above.
                        Label370.Visible = True
                        Label370.Top = dynIdx * (35) + (65)
                        ComboBox98.Visible = True
                        ComboBox98.Top = dynIdx * (35) + (65)
                        SetGrpBxLength(GroupBox49, 240)
                End Select
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx1()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Hides every control any case of this group can show, including both alternative middle rows
    ''' and the combo row, so the next case reveals only its own subset; Top values are left as they
    ''' are.
    ''' </summary>
    Private Sub AllCompUnderFreq_GrpBx1_Unvisible()
        Try
            Label368.Visible = False
            TrackBar192.Visible = False
            NumericUpDown192.Visible = False
            '--
            Label376.Visible = False
            '--
            Label375.Visible = False
            TrackBar197.Visible = False
            NumericUpDown197.Visible = False
            '--
            Label372.Visible = False
            '--
            Label374.Visible = False
            TrackBar196.Visible = False
            NumericUpDown196.Visible = False
            '--
            Label370.Visible = False
            ComboBox98.Visible = False
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreq_GrpBx1_Unvisible()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Sets home tops as offsets from topValue: row 0 at topValue, row 1 at +35, row 2 at +70 and
    ''' the combo row at +105. With the 65 passed by every caller, the rows sit at 65, 100, 135 and
    ''' 170. The 35-pixel step matches the dynIdx * 35 + 65 formula in the Fnc method, so a lifted
    ''' row lines up with a home slot.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label368.Top = topValue
            TrackBar192.Top = topValue
            NumericUpDown192.Top = topValue
            '--
            Label376.Top = topValue
            '--
            Label375.Top = topValue + (35)
            ' The TrackBar197 row and the TrackBar196 row below never show together, since each
            ' expanded case picks one of them.
            TrackBar197.Top = topValue + (35)
            NumericUpDown197.Top = topValue + (35)
            '--
            Label372.Top = topValue + (35)
            '--
            Label374.Top = topValue + (70)
            TrackBar196.Top = topValue + (70)
            NumericUpDown196.Top = topValue + (70)
            '--
            Label370.Top = topValue + (105)
            ' 65 + 105 = 170 is the combo row's home top, but both expanded cases move it up to
            ' 135 after this call.
            ComboBox98.Top = topValue + (105)
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequency_GrpBx1_Height()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Group box 50 counterpart with only three rows. Index 0 passes length 80. Index 1 shows both
    ''' slider rows and the combo row and passes 240. There is no index 2 case, so 2, any higher
    ''' index or a negative index leaves the layout unchanged.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx2(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx2_Unvisible()
                        ' Restacks the rows to 65, 100 and 135 before anything is shown.
                        SetAllCompUnderFrequency_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox50, 80)
                    Case 1
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx2_Unvisible()
                        SetAllCompUnderFrequency_GrpBx2_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label369.Visible = True
                        TrackBar193.Visible = True
                        NumericUpDown193.Visible = True
                        '--
                        Label377.Visible = True
                        '--
                        dynIdx += 1
                        ' This row is not moved, so it keeps the home top of 65 + 35 = 100 set by
                        ' the height helper.
                        Label373.Visible = True
                        TrackBar195.Visible = True
                        NumericUpDown195.Visible = True
                        '--
                        Label380.Visible = True
                        '--
                        dynIdx += 1
                        Label371.Visible = True
                        ' dynIdx is 2, giving 2 * 35 + 65 = 135, the same value the height helper
                        ' sets at topValue + 70, so with a base of 65 this assignment leaves the
                        ' combo row where it already is.
                        Label371.Top = dynIdx * (35) + (65)
                        ComboBox99.Visible = True
                        ComboBox99.Top = dynIdx * (35) + (65)
                        SetGrpBxLength(GroupBox50, 240)
                End Select
            End If
        Catch ex As Exception
            ' Same debug-only error box as the other methods; otherwise the exception is dropped.
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx2()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Hides the three rows of group box 50 and their side labels Label377 and Label380 without
    ''' touching Top values.
    ''' </summary>
    Private Sub AllCompUnderFreq_GrpBx2_Unvisible()
        Try
            Label369.Visible = False
            TrackBar193.Visible = False
            NumericUpDown193.Visible = False
            '--
            Label377.Visible = False
            '--
            Label373.Visible = False
            TrackBar195.Visible = False
            NumericUpDown195.Visible = False
            '--
            Label380.Visible = False
            '--
            Label371.Visible = False
            ComboBox99.Visible = False
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreq_GrpBx2_Unvisible()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Home tops for group box 50 are 65, 100 and 135 with the base of 65; the combo row sits at
    ''' +70 here, not +105 as in group box 49, because this group has no third slider row.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label369.Top = topValue
            TrackBar193.Top = topValue
            NumericUpDown193.Top = topValue
            '--
            Label377.Top = topValue
            '--
            Label373.Top = topValue + (35)
            TrackBar195.Top = topValue + (35)
            NumericUpDown195.Top = topValue + (35)
            '--
            Label380.Top = topValue + (35)
            '--
            Label371.Top = topValue + (70)
            ComboBox99.Top = topValue + (70)
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequency_GrpBx2_Height()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Group box 83 has no combo row. Index 1 shows rows 0 and 1 at their home tops. Index 2 shows
    ''' row 0 and lifts the TrackBar268 row from +70 into row 1 at top 100. Both expanded cases pass
    ''' length 240, index 0 passes 80, and any other index does nothing.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx3(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx3_Unvisible()
                        SetAllCompUnderFrequency_GrpBx3_Height(65)
                        SetGrpBxLength(GroupBox83, 80)
                    Case 1
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx3_Unvisible()
                        ' Row 0 pairs TrackBar267 with NumericUpDown268, and the alternative row
                        ' pairs TrackBar268 with NumericUpDown267; the hide and height helpers use
                        ' the same pairings, so edits must keep all three methods in step.
                        SetAllCompUnderFrequency_GrpBx3_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label659.Visible = True
                        TrackBar267.Visible = True
                        NumericUpDown268.Visible = True
                        '--
                        Label657.Visible = True
                        '--
                        dynIdx += 1
                        ' Row 1 keeps the home top of 100 from the height helper; Label658 shares
                        ' that row.
                        Label666.Visible = True
                        TrackBar269.Visible = True
                        NumericUpDown269.Visible = True
                        '--
                        Label658.Visible = True
                        '--
                        SetGrpBxLength(GroupBox83, 240)
                    ' Case 2 swaps the TrackBar269 row for the TrackBar268 row and leaves Label658
                    ' hidden.
                    Case 2
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx3_Unvisible()
                        SetAllCompUnderFrequency_GrpBx3_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label659.Visible = True
                        TrackBar267.Visible = True
                        NumericUpDown268.Visible = True
                        '--
                        Label657.Visible = True
                        '--
                        dynIdx += 1
                        Label664.Visible = True
                        ' dynIdx is 1, so the row moves to 1 * 35 + 65 = 100, the slot of the
                        ' hidden TrackBar269 row, instead of its home top of 135.
                        Label664.Top = dynIdx * (35) + (65)
                        TrackBar268.Visible = True
                        TrackBar268.Top = dynIdx * (35) + (65)
                        NumericUpDown267.Visible = True
                        NumericUpDown267.Top = dynIdx * (35) + (65)
                        '--
                        SetGrpBxLength(GroupBox83, 240)
                End Select
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx3()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Hides both alternative middle rows and row 0 so each case can show exactly its own subset.
    ''' </summary>
    Private Sub AllCompUnderFreq_GrpBx3_Unvisible()
        Try
            Label659.Visible = False
            TrackBar267.Visible = False
            NumericUpDown268.Visible = False
            '--
            Label657.Visible = False
            '--
            Label666.Visible = False
            TrackBar269.Visible = False
            NumericUpDown269.Visible = False
            '--
            Label658.Visible = False
            '--
            Label664.Visible = False
            TrackBar268.Visible = False
            NumericUpDown267.Visible = False
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreq_GrpBx3_Unvisible()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Home tops for group box 83: 65, 100 and 135 for the base of 65; only Case 2 later overrides
    ''' the third row's top.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label659.Top = topValue
            TrackBar267.Top = topValue
            NumericUpDown268.Top = topValue
            '--
            Label657.Top = topValue
            '--
            Label666.Top = topValue + (35)
            TrackBar269.Top = topValue + (35)
            NumericUpDown269.Top = topValue + (35)
            '--
            Label658.Top = topValue + (35)
            '--
            Label664.Top = topValue + (70)
            TrackBar268.Top = topValue + (70)
            NumericUpDown267.Top = topValue + (70)
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequency_GrpBx3_Height()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Group box 84 has two slider rows and no alternative. Index 0 collapses to length 80. Index 1
    ''' shows both rows at their home tops 65 and 100 and passes 240. Any other index, including a
    ''' negative one, leaves the group as it was.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx4(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx4_Unvisible()
                        SetAllCompUnderFrequency_GrpBx4_Height(65)
                        SetGrpBxLength(GroupBox84, 80)
                    Case 1
                        '-- "not" function class
                        AllCompUnderFreq_GrpBx4_Unvisible()
                        ' Both rows are shown without moving them, so their positions come
                        ' entirely from this height call.
                        SetAllCompUnderFrequency_GrpBx4_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label669.Visible = True
                        TrackBar270.Visible = True
                        NumericUpDown271.Visible = True
                        '--
                        Label663.Visible = True
                        '--
                        dynIdx += 1
                        Label671.Visible = True
                        TrackBar272.Visible = True
                        NumericUpDown272.Visible = True
                        '--
                        Label668.Visible = True
                        '--
                        SetGrpBxLength(GroupBox84, 240)
                End Select
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx4()" & vbCrLf & ex.Message, _
                                 MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Hides the two slider rows and their side labels Label663 and Label668.
    ''' </summary>
    Private Sub AllCompUnderFreq_GrpBx4_Unvisible()
        Try
            Label669.Visible = False
            TrackBar270.Visible = False
            NumericUpDown271.Visible = False
            '--
            Label663.Visible = False
            '--
            Label671.Visible = False
            TrackBar272.Visible = False
            NumericUpDown272.Visible = False
            '--
            Label668.Visible = False
            '--
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreq_GrpBx4_Unvisible()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Only two home rows exist here: topValue and topValue + 35, giving 65 and 100 for the base
    ''' every caller passes.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx4_Height(ByVal topValue As Integer)
        Try
            Label669.Top = topValue
            TrackBar270.Top = topValue
            NumericUpDown271.Top = topValue
            '--
            Label663.Top = topValue
            '--
            Label671.Top = topValue + (35)
            TrackBar272.Top = topValue + (35)
            NumericUpDown272.Top = topValue + (35)
            '--
            Label668.Top = topValue + (35)
            '--
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequency_GrpBx4_Height()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    '-- CompUnderFeqB

    Private Sub ChngEnableCompUnderFeqB_GrpBx1(ByVal slctFncIdx As Integer)
        ' Second under-frequency set, group box 52, laid out exactly like group box 49. The group
        ' is hidden and restacked first. Index 1 then shows two slider rows and lifts the combo
        ' row to 135. Index 2 swaps in the TrackBar200 row at 100 and puts the combo row at 135.
        ' Index 0 passes length 80, the expanded cases pass 240, and other indices change nothing.
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompUnderFreqB_GrpBx1_Unvisible()
                        ' Restacks the rows to 65, 100, 135 and 170 before any case shows a
                        ' subset.
                        SetAllCompUnderFrequencyB_GrpBx1_Height(65)
                        SetGrpBxLength(GroupBox52, 80)
                        '--
                    Case 1
                        '-- "not" function class
                        AllCompUnderFreqB_GrpBx1_Unvisible()
                        SetAllCompUnderFrequencyB_GrpBx1_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label389.Visible = True
                        TrackBar199.Visible = True
                        NumericUpDown199.Visible = True
                        '--
                        Label387.Visible = True
                        '--
                        dynIdx += 1
                        Label392.Visible = True
                        TrackBar201.Visible = True
                        NumericUpDown201.Visible = True
                        '--
                        Label388.Visible = True
                        '--
                        dynIdx += 1
                        Label390.Visible = True
                        ' dynIdx is 2 because the TrackBar200 row is skipped, so the combo row
                        ' moves from 170 to 2 * 35 + 65 = 135.
                        Label390.Top = dynIdx * (35) + (65)
                        ComboBox104.Visible = True
                        ComboBox104.Top = dynIdx * (35) + (65)
                        SetGrpBxLength(GroupBox52, 240)
                    ' Case 2 replaces the TrackBar201 row with the TrackBar200 row, leaving
                    ' Label388 hidden.
                    Case 2
                        '-- "not" function class
                        AllCompUnderFreqB_GrpBx1_Unvisible()
                        SetAllCompUnderFrequencyB_GrpBx1_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label389.Visible = True
                        TrackBar199.Visible = True
                        NumericUpDown199.Visible = True
                        '--
                        Label387.Visible = True
                        '--
                        dynIdx += 1
                        Label391.Visible = True
                        ' dynIdx is 1, lifting this row from its home top of 135 to 1 * 35 + 65 =
                        ' 100.
                        Label391.Top = dynIdx * (35) + (65)
                        TrackBar200.Visible = True
                        TrackBar200.Top = dynIdx * (35) + (65)
                        NumericUpDown200.Visible = True
                        NumericUpDown200.Top = dynIdx * (35) + (65)
                        '--
                        dynIdx += 1
                        Label390.Visible = True
                        ' After the second increment the combo row again sits at 135, directly
                        ' under the lifted row.
                        Label390.Top = dynIdx * (35) + (65)
                        ComboBox104.Visible = True
                        ComboBox104.Top = dynIdx * (35) + (65)
                        SetGrpBxLength(GroupBox52, 240)
                End Select
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqB_GrpBx1()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Hides every control the group box 52 cases can show so that switching from index 2 to index
    ''' 1 does not leave the TrackBar200 row visible.
    ''' </summary>
    Private Sub AllCompUnderFreqB_GrpBx1_Unvisible()
        Try
            Label389.Visible = False
            TrackBar199.Visible = False
            NumericUpDown199.Visible = False
            '--
            Label387.Visible = False
            '--
            Label392.Visible = False
            TrackBar201.Visible = False
            NumericUpDown201.Visible = False
            '--
            Label388.Visible = False
            '--
            Label391.Visible = False
            TrackBar200.Visible = False
            NumericUpDown200.Visible = False
            '--
            Label390.Visible = False
            ComboBox104.Visible = False
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqB_GrpBx1_Unvisible()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Home tops for group box 52 mirror group box 49: row offsets 0, 35, 70 and 105 from topValue.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyB_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label389.Top = topValue
            TrackBar199.Top = topValue
            NumericUpDown199.Top = topValue
            '--
            Label387.Top = topValue
            '--
            Label392.Top = topValue + (35)
            TrackBar201.Top = topValue + (35)
            NumericUpDown201.Top = topValue + (35)
            '--
            Label388.Top = topValue + (35)
            '--
            Label391.Top = topValue + (70)
            TrackBar200.Top = topValue + (70)
            NumericUpDown200.Top = topValue + (70)
            '--
            Label390.Top = topValue + (105)
            ' 65 + 105 = 170 is only a home slot; both expanded cases move the combo row to 135.
            ComboBox104.Top = topValue + (105)
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyB_GrpBx1_Height()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Group box 51 counterpart of group box 50: three rows, index 0 passes length 80, index 1
    ''' shows all three and passes 240, and there is no index 2 case.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqB_GrpBx2(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx '-- select case for function class ao available
                    Case 0 'Real Setpt
                        '-- "not" function class
                        AllCompUnderFreqB_GrpBx2_Unvisible()
                        SetAllCompUnderFrequencyB_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox51, 80)
                    Case 1
                        '-- "not" function class
                        AllCompUnderFreqB_GrpBx2_Unvisible()
                        ' Restacks the rows to 65, 100 and 135 before anything is shown.
                        SetAllCompUnderFrequencyB_GrpBx2_Height(65)
                        '-- dyn idx
                        Dim dynIdx As Int32 = 0
                        '--
                        Label382.Visible = True
                        TrackBar194.Visible = True
                        NumericUpDown194.Visible = True
                        '--
                        Label385.Visible = True
                        '--
                        dynIdx += 1
                        Label384.Visible = True
                        TrackBar198.Visible = True
                        NumericUpDown198.Visible = True
                        '--
                        Label381.Visible = True
                        '--
                        dynIdx += 1
                        Label383.Visible = True
                        ' dynIdx is 2, so 2 * 35 + 65 = 135, equal to the topValue + 70 the height
                        ' helper already gave the combo row.
                        Label383.Top = dynIdx * (35) + (65)
                        ComboBox102.Visible = True
                        ComboBox102.Top = dynIdx * (35) + (65)
                        SetGrpBxLength(GroupBox51, 240)
                End Select
            End If
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqB_GrpBx2()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Hides the rows of group box 51 and their side labels Label385 and Label381 without changing
    ''' Top values.
    ''' </summary>
    Private Sub AllCompUnderFreqB_GrpBx2_Unvisible()
        Try
            Label382.Visible = False
            TrackBar194.Visible = False
            NumericUpDown194.Visible = False
            '--
            Label385.Visible = False
            '--
            Label384.Visible = False
            TrackBar198.Visible = False
            NumericUpDown198.Visible = False
            '--
            Label381.Visible = False
            '--
            Label383.Visible = False
            ComboBox102.Visible = False
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqB_GrpBx2_Unvisible()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

    ''' <summary>
    ''' Home tops for group box 51: 65, 100 and 135 with the base of 65.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyB_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label382.Top = topValue
            TrackBar194.Top = topValue
            NumericUpDown194.Top = topValue
            '--
            Label385.Top = topValue
            '--
            Label384.Top = topValue + (35)
            TrackBar198.Top = topValue + (35)
            NumericUpDown198.Top = topValue + (35)
            '--
            Label381.Top = topValue + (35)
            '--
            Label383.Top = topValue + (70)
            ' The combo row sits at +70 here because this group has no alternative slider row
            ' between it and row 1.
            ComboBox102.Top = topValue + (70)
        Catch ex As Exception
            If EXCEPTION_DBG_MSG_EN Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyB_GrpBx2_Height()" & vbCrLf & ex.Message, _
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '-- else err here
        End Try
    End Sub

#End Region 'Comp Under Frequency Func.

#End Region 'Comp Under Frequency

#End Region 'Enable Function

#Region "Function"

#Region " - Set Gridview - "


#End Region 'Set Gridview

#End Region 'Function


End Class
End Namespace
