' Sets up the setting rows of GroupBox8 for one selected function index by choosing which labels,
' trackbars, numeric boxes and combo boxes are shown and how far down each sits. Every handled
' index calls the same two helpers first. It then shows the rows it needs in a fixed order while
' an integer counter tracks the next slot, and last sets the box length. Rows that take a slot but
' are never moved keep their designer position, so the counter and the designer layout have to
' agree. Any exception raised along the way is caught inside the method and stops the remaining
' steps.
Option Explicit On


Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the setting rows needed by function index slctFncIdx (0 to 12) and stacks them in
    ''' order. The stacking formula is Top = row * 35 + 65, and GroupBox8 is then sized to 80, 240
    ''' or 280 to fit.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrB_GrpBx1(ByVal slctFncIdx As Integer)
        ' tmpDef is the row counter. It starts at 0 (the Integer default), and every case except 0
        ' resets it before use.
        Dim tmpDef As Integer
        ' The Try spans the whole selection. A failure in any helper call or property set inside a
        ' case stops the rest of that case instead of reaching the caller.
        Try

            ' A negative index skips every step, so all controls keep whatever state they already
            ' had.
            If slctFncIdx > -1 Then

                ' There is no Case Else, so an index above 12 also changes nothing.
                Select Case slctFncIdx
                    ' Case 0 calls the same two helpers as the other cases, but it sets no Visible
                    ' or Top value and never touches tmpDef.
                    Case 0   ' Not used
                        ' Index 0 shows no rows and gives GroupBox8 its smallest length, 80.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        ' The argument 65 is the same base term that the Top formula adds in every
                        ' other case.
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        ' Since tmpDef is never advanced here, no row position is computed and the
                        ' box only receives the fixed length.
                        SetGrpBxLength(GroupBox8, 80)

                    ' Case 1 is the only case that shows the Label56 row. It moves just the
                    ' Label49 row and never sets the Label55, Label52, Label53, Label54 or Label51
                    ' rows visible.
                    Case 1
                        ' Every non-zero case calls these two helpers first. All Visible and Top
                        ' settings below are applied after them.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        ' The row counter gives Top = tmpDef * 35 + 65, so rows 0 to 5 sit at 65,
                        ' 100, 135, 170, 205 and 240.
                        tmpDef = 0
                        ' The Label58 and Label60 rows are never given a Top in this method, so
                        ' they keep their designer position. They are still counted, which puts
                        ' the first moved row at index 2, Top 135.
                        Label58.Visible = True
                        ' This first row pairs Label58 with ComboBox17. It appears in every
                        ' non-zero case, always ahead of the Label60 row.
                        ComboBox17.Visible = True
                        ' After this increment tmpDef is 1, the slot the Label60 row fills.
                        tmpDef = tmpDef + 1

                        ' The Label60 row with TrackBar35 and NumericUpDown35 is shown in every
                        ' non-zero case and always occupies slot 1 without being moved.
                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        ' tmpDef is now 2. Case 1 only uses it to step past the Label56 row, while
                        ' other cases place their first moved row at this value.
                        tmpDef = tmpDef + 1

                        ' The Label56 row is counted as row 2 but is not moved, so it relies on
                        ' its designer Top.
                        Label56.Visible = True
                        TrackBar34.Visible = True
                        NumericUpDown34.Visible = True
                        ' After this increment tmpDef is 3, the only value it reaches in case 1
                        ' before a Top is set.
                        tmpDef = tmpDef + 1

                        ' The Label49 row is shown in every non-zero case and is always the last
                        ' row placed, so its Top shows how many slots a case uses: 170, 205 or
                        ' 240.
                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        ' Label50 belongs to the Label49 row and receives the same Top, so it
                        ' stays level with TrackBar29 and NumericUpDown29.
                        Label50.Visible = True

                        ' tmpDef is 3 here, so the Label49 row lands at 3 * 35 + 65 = 170,
                        ' directly after the Label56 slot.
                        Label49.Top = tmpDef * 35 + 65
                        ' Each control recomputes the same expression. tmpDef does not change
                        ' between these lines, so all four get 170.
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        ' No increment follows the last row in any case, because nothing reads
                        ' tmpDef after the final Top is set.
                        Label50.Top = tmpDef * 35 + 65

                        ' 240 is the length used whenever at most row index 4 (Top 205) is
                        ' occupied.
                        SetGrpBxLength(GroupBox8, 240)

                    ' Case 2 places three moved rows, Label55, Label52 and Label49, at 135, 170
                    ' and 205 below the two fixed rows.
                    Case 2
                        ' Cases 2 to 6 run identical steps. A change to this layout has to be
                        ' repeated in each of them, or the variants will drift apart.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        ' The Label55 row with TrackBar33 and NumericUpDown33 is shown only by
                        ' cases 2 to 6, and it takes slot 2 there.
                        Label55.Visible = True
                        TrackBar33.Visible = True
                        NumericUpDown33.Visible = True

                        ' tmpDef is 2, so Top = 2 * 35 + 65 = 135.
                        Label55.Top = tmpDef * 35 + 65
                        TrackBar33.Top = tmpDef * 35 + 65
                        NumericUpDown33.Top = tmpDef * 35 + 65
                        ' The counter moves on only after the row is placed. If the increment ran
                        ' first, this row would land one slot (35) lower.
                        tmpDef = tmpDef + 1

                        ' The Label52 row with TrackBar30 and NumericUpDown30 appears in cases 2
                        ' to 6 and 8 to 12. It always lands in slot 3 because exactly one moved
                        ' row comes before it.
                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        ' tmpDef is 3, so Top = 170.
                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        ' tmpDef is 4, so the Label49 row sits at 205, the lowest row these
                        ' variants use.
                        Label49.Top = tmpDef * 35 + 65
                        ' TrackBar29, NumericUpDown29 and Label50 follow Label49 to the same 205,
                        ' so the row stays aligned.
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' A box length of 240 leaves room below the Label49 row at Top 205.
                        SetGrpBxLength(GroupBox8, 240)

                    ' Case 3 repeats case 2 step for step, giving Label55 at 135, Label52 at 170,
                    ' Label49 at 205 and a length of 240.
                    Case 3
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label55.Visible = True
                        TrackBar33.Visible = True
                        NumericUpDown33.Visible = True

                        ' tmpDef is 2 after the two unmoved rows, so 2 * 35 + 65 = 135.
                        Label55.Top = tmpDef * 35 + 65
                        TrackBar33.Top = tmpDef * 35 + 65
                        NumericUpDown33.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        ' tmpDef is 3, so 3 * 35 + 65 = 170.
                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        ' tmpDef is 4, so 4 * 35 + 65 = 205.
                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' A length of 240 leaves 35 below the Label49 row's Top of 205.
                        SetGrpBxLength(GroupBox8, 240)



                    ' Case 4 gives the same layout as cases 2 and 3, with slots 2, 3 and 4 holding
                    ' the Label55, Label52 and Label49 rows.
                    Case 4
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label55.Visible = True
                        TrackBar33.Visible = True
                        NumericUpDown33.Visible = True

                        ' All three controls take their Top from one counter value, which keeps
                        ' the label and both inputs of the Label55 row level at 135.
                        Label55.Top = tmpDef * 35 + 65
                        TrackBar33.Top = tmpDef * 35 + 65
                        NumericUpDown33.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        ' This increment moves the counter from 3 to 4 for the Label49 row.
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        SetGrpBxLength(GroupBox8, 240)


                    ' Case 5 produces the same three moved rows and the same 240 length as case 4.
                    Case 5
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label55.Visible = True
                        TrackBar33.Visible = True
                        NumericUpDown33.Visible = True

                        Label55.Top = tmpDef * 35 + 65
                        TrackBar33.Top = tmpDef * 35 + 65
                        NumericUpDown33.Top = tmpDef * 35 + 65
                        ' The counter goes from 2 to 3 only after the Label55 row has been placed.
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        ' The Label49 row again ends at 4 * 35 + 65 = 205.
                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        SetGrpBxLength(GroupBox8, 240)

                    ' Case 6 is the last case of the identical group, and its Label49 row ends at
                    ' 205 as in cases 2 to 5.
                    Case 6
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label55.Visible = True
                        TrackBar33.Visible = True
                        NumericUpDown33.Visible = True

                        Label55.Top = tmpDef * 35 + 65
                        TrackBar33.Top = tmpDef * 35 + 65
                        NumericUpDown33.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' Case 6 gives GroupBox8 the same 240 as case 1, although the last moved
                        ' row in case 1 sits one slot higher, at 170.
                        SetGrpBxLength(GroupBox8, 240)


                    ' Case 7 is the only case that shows the Label53 row with TrackBar31 and
                    ' NumericUpDown31, and it never sets the Label52 row visible.
                    Case 7
                        ' Index 7 moves only two rows: the Label53 row and then the Label49 row.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        ' The Label53 row takes the slot that Label55 uses in cases 2 to 6 and
                        ' Label54 uses in cases 8 to 12.
                        Label53.Visible = True
                        TrackBar31.Visible = True
                        NumericUpDown31.Visible = True

                        ' tmpDef is 2, so Top = 135.
                        Label53.Top = tmpDef * 35 + 65
                        TrackBar31.Top = tmpDef * 35 + 65
                        NumericUpDown31.Top = tmpDef * 35 + 65
                        ' tmpDef goes from 2 to 3, so the Label49 row follows directly after the
                        ' Label53 row with no gap.
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        ' tmpDef is 3, so the Label49 row sits at 170. The box still gets the 240
                        ' length used by cases 1 to 6.
                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' A length of 240 leaves 70 below the Label49 row's Top of 170.
                        SetGrpBxLength(GroupBox8, 240)

                    ' Case 8 shows four moved rows, Label54, Label52, Label51 and Label49, at 135,
                    ' 170, 205 and 240.
                    Case 8
                        ' Cases 8 to 12 run identical steps and use one more moved row than cases
                        ' 2 to 6. A layout change has to be repeated in each of them.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        ' The Label54 row with TrackBar32 and NumericUpDown32 appears only in
                        ' cases 8 to 12, in slot 2.
                        Label54.Visible = True
                        TrackBar32.Visible = True
                        NumericUpDown32.Visible = True

                        ' tmpDef is 2, so Top = 135.
                        Label54.Top = tmpDef * 35 + 65
                        TrackBar32.Top = tmpDef * 35 + 65
                        NumericUpDown32.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        ' tmpDef is 3, so Top = 170.
                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        ' This row has a ComboBox instead of a TrackBar and NumericUpDown. It
                        ' takes a full 35-unit slot like the others.
                        Label51.Visible = True
                        ComboBox16.Visible = True
                        ' tmpDef is 4, so Label51 and ComboBox16 sit at 205.
                        Label51.Top = tmpDef * 35 + 65
                        ComboBox16.Top = tmpDef * 35 + 65
                        ' tmpDef goes from 4 to 5. Only cases 8 to 12 bring the counter to 5.
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        ' tmpDef is 5, so the Label49 row is pushed down to 240 by the extra
                        ' ComboBox16 row.
                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' 280 is 40 more than the 240 used by the shorter variants, leaving room
                        ' for the Label49 row at Top 240.
                        SetGrpBxLength(GroupBox8, 280)

                    ' Same steps as case 8.
                    Case 9
                        ' As in case 8, the counter is 2, 3, 4 and 5 when the Label54, Label52,
                        ' Label51 and Label49 rows are placed.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label54.Visible = True
                        TrackBar32.Visible = True
                        NumericUpDown32.Visible = True

                        Label54.Top = tmpDef * 35 + 65
                        TrackBar32.Top = tmpDef * 35 + 65
                        NumericUpDown32.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label51.Visible = True
                        ComboBox16.Visible = True
                        ' Label51 and ComboBox16 both get 4 * 35 + 65 = 205.
                        Label51.Top = tmpDef * 35 + 65
                        ComboBox16.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' 280 minus the Label49 row's Top of 240 leaves 40 below it, 5 more than
                        ' the 35 that cases 2 to 6 leave below 205.
                        SetGrpBxLength(GroupBox8, 280)

                    ' Same steps as case 8.
                    Case 10
                        ' The counter trace matches case 8, stepping through 0, 1, 2, 3, 4 and 5
                        ' as each row is passed.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label54.Visible = True
                        TrackBar32.Visible = True
                        NumericUpDown32.Visible = True

                        Label54.Top = tmpDef * 35 + 65
                        TrackBar32.Top = tmpDef * 35 + 65
                        NumericUpDown32.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label51.Visible = True
                        ComboBox16.Visible = True
                        Label51.Top = tmpDef * 35 + 65
                        ComboBox16.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        ' The Label49 row is placed at 5 * 35 + 65 = 240.
                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        SetGrpBxLength(GroupBox8, 280)

                    ' Same steps as case 8.
                    Case 11
                        ' Case 11 gives the same four moved rows and the same 280 length as case
                        ' 8.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label54.Visible = True
                        TrackBar32.Visible = True
                        NumericUpDown32.Visible = True

                        Label54.Top = tmpDef * 35 + 65
                        TrackBar32.Top = tmpDef * 35 + 65
                        NumericUpDown32.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        ' Label51 and ComboBox16 are shown only by cases 8 to 12, and only these
                        ' cases fill slot 4 before the Label49 row.
                        Label51.Visible = True
                        ComboBox16.Visible = True
                        Label51.Top = tmpDef * 35 + 65
                        ComboBox16.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        SetGrpBxLength(GroupBox8, 280)


                    ' Same steps as case 8.
                    Case 12
                        ' Case 12 is the highest handled index and repeats case 8 step for step.
                        AllCompPhsOvCurrB_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx1_Height(65)
                        tmpDef = 0
                        Label58.Visible = True
                        ComboBox17.Visible = True
                        tmpDef = tmpDef + 1

                        Label60.Visible = True
                        TrackBar35.Visible = True
                        NumericUpDown35.Visible = True
                        tmpDef = tmpDef + 1

                        Label54.Visible = True
                        TrackBar32.Visible = True
                        NumericUpDown32.Visible = True

                        ' The Label54 row is placed at 135, as in cases 8 to 11.
                        Label54.Top = tmpDef * 35 + 65
                        TrackBar32.Top = tmpDef * 35 + 65
                        NumericUpDown32.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label52.Visible = True
                        TrackBar30.Visible = True
                        NumericUpDown30.Visible = True

                        Label52.Top = tmpDef * 35 + 65
                        TrackBar30.Top = tmpDef * 35 + 65
                        NumericUpDown30.Top = tmpDef * 35 + 65
                        tmpDef = tmpDef + 1

                        Label51.Visible = True
                        ComboBox16.Visible = True
                        Label51.Top = tmpDef * 35 + 65
                        ComboBox16.Top = tmpDef * 35 + 65
                        ' This last increment before the Label49 row brings tmpDef to 5.
                        tmpDef = tmpDef + 1

                        Label49.Visible = True
                        TrackBar29.Visible = True
                        NumericUpDown29.Visible = True
                        Label50.Visible = True

                        Label49.Top = tmpDef * 35 + 65
                        TrackBar29.Top = tmpDef * 35 + 65
                        NumericUpDown29.Top = tmpDef * 35 + 65
                        Label50.Top = tmpDef * 35 + 65

                        ' After this call the method returns normally. The Catch below runs only
                        ' if one of the steps above throws.
                        SetGrpBxLength(GroupBox8, 280)

                End Select

            End If

        Catch ex As Exception
            ' The constant 0 converts to False, so this message box never shows. Any exception
            ' ends the method silently, and controls already made visible or moved before the
            ' failure keep their new state.
            If 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompPhsOvCurrB_GrpBx1()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
End Namespace
