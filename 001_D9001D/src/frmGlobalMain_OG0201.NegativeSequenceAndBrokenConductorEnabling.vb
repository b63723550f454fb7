' Shows, hides and restacks the rows of setting controls in three group boxes (GroupBox13,
' GroupBox14 and GroupBox19) according to a selected function index, then passes each box a new
' length through SetGrpBxLength. Each method first calls its box's own pair of reset helpers, one
' that hides all of the box's controls and one that takes a height value, and only then makes the
' rows for the chosen index visible. Only the GroupBox13 method moves rows: it places them on a
' 35-pixel grid starting at 65. The three methods share nothing but the form's controls and the
' DebugMode flag. Each method catches its own exceptions and shows them only in debug mode.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds GroupBox13 for the given index: a negative index goes to the Else reset, 0 clears
    ''' the box, and 1 to 10 each pick a row layout. Any index above 10 matches no Case, so nothing
    ''' at all happens and the box keeps its previous rows. Every Case calls the two reset helpers
    ''' first, so each one starts from the same base and only has to turn its own rows on.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        'Change enable status of components at a group box

        Dim loopIdx As Integer

        ' Any exception from a helper or a control update jumps to the Catch below. Whatever was
        ' already hidden or shown before the failure stays that way.
        Try

            ' Only non-negative indices reach the Select; a negative one takes the Else branch,
            ' which passes 100 instead of 65 to the height helper.
            If slctFncIdx > -1 Then

                Select Case slctFncIdx

                    ' Index 0 shows no rows: the box is only cleared and given length 100, the
                    ' same length the negative branch uses, but the height helper gets 65 here.
                    Case 0
                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Call SetGrpBxLength(GroupBox13, 100)

                    ' Four rows: the ComboBox31 selector, the TrackBar60 slider row, the
                    ' TrackBar59 slider row with trailing Label109, and the Label101 row. The box
                    ' ends at length 240.
                    Case 1
                        ' Two Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        ' loopIdx is the zero-based row number of the stage being laid out. A
                        ' moved row's Top is loopIdx * 35 + 65, so rows sit 35 apart from 65 down.
                        ' It is bumped after every stage, including stages whose controls are not
                        ' moved.
                        loopIdx = 0

                        'Stage 1

                        Label110.Visible = True

                        ' Stages 1 and 2 are only made visible. This method never sets their Top,
                        ' so in every case they keep the position they already have.
                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label108.Visible = True

                        ' In this case the stage 3 controls get no Top assignment, unlike every
                        ' stage 3 in the later cases. They stay where they already are even though
                        ' loopIdx is 2 here.
                        TrackBar59.Visible = True

                        NumericUpDown59.Visible = True

                        Label109.Visible = True

                        loopIdx += 1

                        'Stage 4

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        ' loopIdx is 3 here, so the Label101 row lands at 3 * 35 + 65 = 170.
                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        ' The length of 240 is specific to this four-row layout.
                        Call SetGrpBxLength(GroupBox13, 240)
                    ' Cases 2 through 6 run the same statements: five rows, with the Label107 row
                    ' at 135, the Label104 row at 170 and the Label101 row at 205, in a box of
                    ' length 300. Each case is a separate copy, so editing one does not change the
                    ' others.
                    Case 2

                        ' Three Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label107.Visible = True

                        TrackBar58.Visible = True

                        NumericUpDown58.Visible = True

                        ' loopIdx is 2, so Top = 2 * 35 + 65 = 135.
                        Label107.Top = (loopIdx * 35) + 65
                        TrackBar58.Top = (loopIdx * 35) + 65
                        NumericUpDown58.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        ' loopIdx is 3, so Top = 3 * 35 + 65 = 170.
                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        ' loopIdx is 4, so Top = 4 * 35 + 65 = 205. This is the last row of the
                        ' layout.
                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        ' Length 300 is shared by cases 2 through 6.
                        Call SetGrpBxLength(GroupBox13, 300)

                    ' Same statements as case 2.
                    Case 3

                        ' Four Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label107.Visible = True

                        TrackBar58.Visible = True

                        NumericUpDown58.Visible = True

                        ' Same 135 position as in case 2, taken from loopIdx = 2.
                        Label107.Top = (loopIdx * 35) + 65
                        TrackBar58.Top = (loopIdx * 35) + 65
                        NumericUpDown58.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        Call SetGrpBxLength(GroupBox13, 300)
                    ' Same statements as case 2.
                    Case 4

                        ' Five Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label107.Visible = True

                        TrackBar58.Visible = True

                        NumericUpDown58.Visible = True

                        Label107.Top = (loopIdx * 35) + 65
                        TrackBar58.Top = (loopIdx * 35) + 65
                        NumericUpDown58.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        ' loopIdx is 4, so the Label101 row again sits at 205.
                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        Call SetGrpBxLength(GroupBox13, 300)

                    ' Same statements as case 2.
                    Case 5

                        ' Six Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label107.Visible = True

                        TrackBar58.Visible = True

                        NumericUpDown58.Visible = True

                        Label107.Top = (loopIdx * 35) + 65
                        TrackBar58.Top = (loopIdx * 35) + 65
                        NumericUpDown58.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        Call SetGrpBxLength(GroupBox13, 300)

                    ' Same statements as case 2.
                    Case 6

                        ' Seven Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label107.Visible = True

                        TrackBar58.Visible = True

                        NumericUpDown58.Visible = True

                        Label107.Top = (loopIdx * 35) + 65
                        TrackBar58.Top = (loopIdx * 35) + 65
                        NumericUpDown58.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        ' Last row at 4 * 35 + 65 = 205, as in cases 2 to 5.
                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        Call SetGrpBxLength(GroupBox13, 300)

                    ' Only three rows: the Label101 row moves up into stage 3 at 2 * 35 + 65 =
                    ' 135, and the box shrinks to 220. Every case that shows Label101 reassigns
                    ' its Top, so switching to or from this case moves that row instead of leaving
                    ' it at an old position.
                    Case 7

                        ' Eight Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        ' loopIdx is 2 here, not 4 as in cases 2 to 6, which is what pulls the row
                        ' up to 135.
                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        Call SetGrpBxLength(GroupBox13, 220)

                   ' Cases 8 through 10 run the same statements: six rows. The Label106/TrackBar57
                   ' row replaces the Label107 row in stage 3, and a Label103/ComboBox30 selector
                   ' row is added as stage 5. This pushes the Label101 row down to 240 and the box
                   ' to length 330.
                   Case 8

                        ' Nine Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label106.Visible = True

                        TrackBar57.Visible = True

                        NumericUpDown57.Visible = True

                        ' loopIdx is 2, so Top = 135.
                        Label106.Top = (loopIdx * 35) + 65
                        TrackBar57.Top = (loopIdx * 35) + 65
                        NumericUpDown57.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        ' loopIdx is 3, so Top = 170.
                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label103.Visible = True

                        ComboBox30.Visible = True

                        ' loopIdx is 4, so the ComboBox30 selector row sits at 4 * 35 + 65 = 205.
                        Label103.Top = (loopIdx * 35) + 65
                        ComboBox30.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 6

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        ' loopIdx is 5, so Top = 5 * 35 + 65 = 240, the lowest row any case
                        ' produces.
                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        ' Length 330 is the largest value the method uses, matching the six-row
                        ' layouts.
                        Call SetGrpBxLength(GroupBox13, 330)

                   ' Same statements as case 8.
                   Case 9

                        ' Ten Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label106.Visible = True

                        TrackBar57.Visible = True

                        NumericUpDown57.Visible = True

                        Label106.Top = (loopIdx * 35) + 65
                        TrackBar57.Top = (loopIdx * 35) + 65
                        NumericUpDown57.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label103.Visible = True

                        ComboBox30.Visible = True

                        ' Selector row at 205, as in case 8.
                        Label103.Top = (loopIdx * 35) + 65
                        ComboBox30.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 6

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        Call SetGrpBxLength(GroupBox13, 330)

                   ' Same statements as case 8.
                   Case 10

                        ' Eleven Comp

                        Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx1_Height(65)

                        loopIdx = 0

                        ' Stage 1

                        Label110.Visible = True

                        ComboBox31.Visible = True

                        loopIdx += 1

                        'Stage 2

                        Label112.Visible = True

                        TrackBar60.Visible = True

                        NumericUpDown60.Visible = True

                        loopIdx += 1

                        'Stage 3

                        Label106.Visible = True

                        TrackBar57.Visible = True

                        NumericUpDown57.Visible = True

                        Label106.Top = (loopIdx * 35) + 65
                        TrackBar57.Top = (loopIdx * 35) + 65
                        NumericUpDown57.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 4

                        Label104.Visible = True

                        TrackBar55.Visible = True

                        NumericUpDown55.Visible = True

                        Label104.Top = (loopIdx * 35) + 65
                        TrackBar55.Top = (loopIdx * 35) + 65
                        NumericUpDown55.Top = (loopIdx * 35) + 65

                        loopIdx += 1


                        'Stage 5

                        Label103.Visible = True

                        ComboBox30.Visible = True

                        ' loopIdx is 4, so the selector row is at 205.
                        Label103.Top = (loopIdx * 35) + 65
                        ComboBox30.Top = (loopIdx * 35) + 65

                        loopIdx += 1

                        'Stage 6

                        Label101.Visible = True

                        TrackBar54.Visible = True

                        NumericUpDown54.Visible = True

                        Label102.Visible = True

                        Label101.Top = (loopIdx * 35) + 65
                        TrackBar54.Top = (loopIdx * 35) + 65
                        NumericUpDown54.Top = (loopIdx * 35) + 65
                        Label102.Top = (loopIdx * 35) + 65

                        ' This is the last case. Indices above 10 fall through the Select without
                        ' any reset or resize.
                        Call SetGrpBxLength(GroupBox13, 330)
                End Select

            Else

                ' With no selection the box is cleared as for index 0, but the height helper
                ' receives 100. The length is 100 in both paths.
                Call AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                Call SetAllCompNegSeqOvCurr_GrpBx1_Height(100)
                Call SetGrpBxLength(GroupBox13, 100)
            End If

        Catch ex As Exception
            ' The error is shown only when DebugMode is True. Otherwise it is dropped and the
            ' method returns normally, so the caller gets no sign of the failure.
            If DebugMode = True Then
                ' The text starts with the form and method name so the message box shows where the
                ' error came from.
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc()" & _
                                ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Two-state counterpart for GroupBox14: index 0 clears the box to length 80, and index 1 shows
    ''' one selector row and two slider rows and sets length 170. There is no Else branch, so a
    ''' negative index, like any index above 1, leaves the box untouched.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurr_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        'Change enable status of components at a group box

        Dim loopIdx As Integer

        Try

            ' A negative index skips everything here, unlike the first method, which resets its
            ' box in that case.
            If slctFncIdx > -1 Then

                Select Case slctFncIdx

                    Case 0
                        ' Clearing calls the GroupBox14 helpers with 65, the same value the first
                        ' method uses for index 0.
                        Call AllCompNegSeqOvCurr_GrpBx2_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx2_Height(65)
                        Call SetGrpBxLength(GroupBox14, 80)

                    Case 1

                        Call AllCompNegSeqOvCurr_GrpBx2_UnVisible()
                        Call SetAllCompNegSeqOvCurr_GrpBx2_Height(65)

                        ' None of these controls gets a Top assignment, so they appear wherever
                        ' they already sit. No reflow happens in this box.
                        Label115.Visible = True

                        ComboBox34.Visible = True

                        Label117.Visible = True

                        TrackBar61.Visible = True

                        NumericUpDown61.Visible = True

                        Label113.Visible = True

                        TrackBar56.Visible = True

                        NumericUpDown56.Visible = True

                        Label114.Visible = True

                        ' 170 fits the ComboBox34 row plus the TrackBar61 and TrackBar56 rows.
                        Call SetGrpBxLength(GroupBox14, 170)

                End Select
            End If

        Catch ex As Exception
            ' Same debug-only reporting as the first method, labelled with this method's name.
            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurr_GrpBx2_Fnc()" & _
                                ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same two-state pattern for GroupBox19 with its own reset helpers. Index 0 clears the box to
    ''' length 80. Index 1 shows two slider rows, Label156/TrackBar79/NumericUpDown79 and
    ''' Label152/TrackBar78/NumericUpDown78 with Label153, and lengthens it to 135. Negative or
    ''' larger indices change nothing.
    ''' </summary>
    Private Sub ChngEnableCompBrokenCond_GrpBx1(ByVal slctFncIdx As Integer)
        'Change enable status of components at a group box

        Dim loopIdx As Integer

        Try

            ' As in the GroupBox14 method, a negative index is ignored rather than treated as a
            ' reset.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx

                    Case 0
                        ' The reset helpers run first so that index 0 leaves the box empty.
                        Call AllCompBrokenCond_GrpBx1_UnVisible()
                        Call SetAllCompBrokenCond_GrpBx1_Height(65)
                        Call SetGrpBxLength(GroupBox19, 80)

                    Case 1
                        Call AllCompBrokenCond_GrpBx1_UnVisible()
                        Call SetAllCompBrokenCond_GrpBx1_Height(65)

                        ' These rows keep their existing Top positions; only visibility changes.
                        Label156.Visible = True

                        TrackBar79.Visible = True

                        NumericUpDown79.Visible = True

                        Label152.Visible = True

                        TrackBar78.Visible = True

                        NumericUpDown78.Visible = True

                        Label153.Visible = True

                        ' 135 is this box's length with both slider rows shown.
                        Call SetGrpBxLength(GroupBox19, 135)
                End Select
            End If

        Catch ex As Exception
            ' Errors appear only in debug mode; otherwise the box may be left partly updated
            ' without any notice.
            If DebugMode = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompBrokenCond_GrpBx1()" & _
                                ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
