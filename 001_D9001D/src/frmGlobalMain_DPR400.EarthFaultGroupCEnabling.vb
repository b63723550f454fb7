' Lays out the earth-fault panels and a cold-load pair on the main form according to an index
' picked elsewhere. Both earth-fault methods follow one order: hide every control in the group
' through a helper, reset heights through a second helper, make the chosen rows visible and give
' them Top values from a row counter, then set the group box length. The third method switches one
' label and combo box pair on or off. All three share nothing but the form's controls, whose
' visibility and Top values carry over from one call to the next. Every exception is caught and
' dropped.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only the rows for the selected earth-fault function index and stacks them inside
    ''' GroupBox27. Rows are 35 pixels apart, starting at Top 65. Negative indexes and indexes above
    ''' 12 change nothing, so the previous layout stays on screen.
    ''' </summary>
    Private Sub ChngEnableCompEarthFaultC_GrpBx1(ByVal slctFncIdx As Integer)
        ' Any exception, whether from a helper or from a property assignment, jumps to the Catch
        ' at the end. Controls already changed before the failure are not restored.
        Try
            ' Any negative index leaves every control as it is.
            If slctFncIdx > -1 Then

                ' There is no Case Else, so an index of 13 or more matches no case and skips even
                ' the hide step.
                Select Case slctFncIdx
                    ' Index 0 shows no parameter rows, only the collapsed 80-pixel group box.
                    Case 0
                        ' Every case hides all rows first, so controls from the previously
                        ' selected function never stay visible. Only the rows made visible below
                        ' remain.
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        ' This runs before any Top is assigned, so the row positions set below are
                        ' the ones that remain.
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        ' Each case passes a literal length rather than computing it from the row
                        ' counter. Adding or removing a row therefore also means editing the
                        ' number given to SetGrpBxLength in that case.
                        SetGrpBxLength(GroupBox27, 80)
                    ' In this method, index 1 is the only case that shows the Label210 /
                    ' TrackBar115 / NumericUpDown115 row, together with Label211.
                    Case 1
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        ' Row counter: each visible row takes one unit, and Top = units * 35 + 65.
                        ' Row 0 is at 65, row 1 at 100, row 2 at 135, row 3 at 170, row 4 at 205
                        ' and row 5 at 240.
                        Dim mvOfstUnts As Integer = 0

                        ' Rows 0 and 1 are made visible but get no Top here. The counter is only
                        ' advanced, so the next row starts at unit 2.
                        Label212.Visible = True
                        ' Row 0 pairs a label with a combo box and has no NumericUpDown. Every
                        ' case from 1 to 12 shows this row first.
                        ComboBox63.Visible = True
                        ' Advancing the counter without assigning Top still reserves the slot.
                        ' After the two increments the counter is 2, so the first row that does
                        ' get a Top lands at 2 * 35 + 65 = 135.
                        mvOfstUnts += 1

                        ' Row 1 (Label214, TrackBar116, NumericUpDown116) is the second row in
                        ' every case from 1 to 12, and it also takes no Top here.
                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        ' For index 1, the third row is the TrackBar115 row, where indexes 2 to 5
                        ' use TrackBar114.
                        Label210.Visible = True
                        TrackBar115.Visible = True
                        NumericUpDown115.Visible = True
                        ' Label211 belongs to the TrackBar115 row and is shown only for index 1.
                        Label211.Visible = True
                        ' Unit 2 gives Top 135. All controls of a row share the same Top so they
                        ' line up horizontally.
                        Label210.Top = mvOfstUnts * 35 + 65
                        TrackBar115.Top = mvOfstUnts * 35 + 65
                        NumericUpDown115.Top = mvOfstUnts * 35 + 65
                        Label211.Top = mvOfstUnts * 35 + 65
                        ' The counter becomes 3, so the Label203 row below is placed at 3 * 35 +
                        ' 65 = 170.
                        mvOfstUnts += 1

                        ' The Label203 row is the one row positioned in every case from 1 to 12.
                        ' Its Top depends on how many rows come before it: 170 for indexes 1 and
                        ' 6, 205 for 2 to 5, 240 for 7 to 11 and 135 for 12.
                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        ' Label204 goes on the same row as Label203, TrackBar110 and
                        ' NumericUpDown110. Every case that shows the Label203 row shows it too.
                        Label204.Visible = True
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        ' The counter is not advanced after the last row because nothing reads it
                        ' again before the length is set.
                        Label204.Top = mvOfstUnts * 35 + 65
                        ' Four rows, with the last at Top 170, and a group box length of 220.
                        SetGrpBxLength(GroupBox27, 220)
                    ' Indexes 2 to 5 build the same five rows and differ only in the index that
                    ' selects them.
                    Case 2
                        ' Cases 2 to 5 share one body, so a change made to only one of them makes
                        ' that index lay out differently from the other three.
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        ' Unit 2 (Top 135) holds the TrackBar114 row here, so the Label203 row
                        ' ends up at unit 4 (Top 205).
                        Label209.Visible = True
                        ' In this method, the TrackBar114 row (Label209, TrackBar114,
                        ' NumericUpDown114) appears only for indexes 2 to 5.
                        TrackBar114.Visible = True
                        NumericUpDown114.Visible = True
                        ' Counter 2 gives 2 * 35 + 65 = 135 for all three controls of the
                        ' TrackBar114 row.
                        Label209.Top = mvOfstUnts * 35 + 65
                        TrackBar114.Top = mvOfstUnts * 35 + 65
                        NumericUpDown114.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        ' The TrackBar111 row appears for indexes 2 to 5 and 7 to 11. Indexes 1, 6
                        ' and 12 leave it hidden after the hide step.
                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        ' Counter 3 gives 3 * 35 + 65 = 170.
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        ' The counter becomes 4 for the Label203 row.
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 4 gives 4 * 35 + 65 = 205, one row lower than in case 1 because
                        ' the TrackBar114 and TrackBar111 rows both come first.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        ' Five rows, with the last at Top 205, and a length of 260.
                        SetGrpBxLength(GroupBox27, 260)
                    ' Same body as case 2: rows at 135, 170 and 205 and a length of 260.
                    Case 3
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label209.Visible = True
                        TrackBar114.Visible = True
                        NumericUpDown114.Visible = True
                        ' Counter 2, so 135, as in case 2.
                        Label209.Top = mvOfstUnts * 35 + 65
                        TrackBar114.Top = mvOfstUnts * 35 + 65
                        NumericUpDown114.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 4, so 205.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 260)
                    ' Same body as case 2.
                    Case 4
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label209.Visible = True
                        TrackBar114.Visible = True
                        NumericUpDown114.Visible = True
                        ' Counter 2, so 135.
                        Label209.Top = mvOfstUnts * 35 + 65
                        TrackBar114.Top = mvOfstUnts * 35 + 65
                        NumericUpDown114.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 4, so 205.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 260)
                    ' Same body as case 2.
                    Case 5
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label209.Visible = True
                        TrackBar114.Visible = True
                        NumericUpDown114.Visible = True
                        ' Counter 2, so 135.
                        Label209.Top = mvOfstUnts * 35 + 65
                        TrackBar114.Top = mvOfstUnts * 35 + 65
                        NumericUpDown114.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 4, so 205.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 260)
                    ' Index 6 uses the TrackBar112 row in place of TrackBar114 and leaves out the
                    ' TrackBar111 row. The Label203 row therefore sits at unit 3 (Top 170), while
                    ' the length stays 260.
                    Case 6
                        ' Only four rows are shown here, yet the length passed is the same 260
                        ' that cases 2 to 5 use for five rows.
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        ' In this method, the TrackBar112 row (Label207, TrackBar112,
                        ' NumericUpDown112) appears only for index 6.
                        Label207.Visible = True
                        TrackBar112.Visible = True
                        NumericUpDown112.Visible = True
                        ' Counter 2 gives 135.
                        Label207.Top = mvOfstUnts * 35 + 65
                        TrackBar112.Top = mvOfstUnts * 35 + 65
                        NumericUpDown112.Top = mvOfstUnts * 35 + 65
                        ' The counter becomes 3, which is one step less than in cases 2 to 5
                        ' because there is no TrackBar111 row.
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 3 gives 3 * 35 + 65 = 170, the same Top as in case 1.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 260)
                    ' Indexes 7 to 11 build the same six rows, the most any case shows. The
                    ' TrackBar113 row takes unit 2 here.
                    Case 7
                        ' Cases 7 to 11 share one body, so each of them must be edited together to
                        ' keep the five indexes identical.
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        ' The TrackBar113 row (Label208, TrackBar113, NumericUpDown113) appears
                        ' only for indexes 7 to 11.
                        Label208.Visible = True
                        TrackBar113.Visible = True
                        NumericUpDown113.Visible = True
                        ' Counter 2 gives 135.
                        Label208.Top = mvOfstUnts * 35 + 65
                        TrackBar113.Top = mvOfstUnts * 35 + 65
                        NumericUpDown113.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        ' Counter 3 gives 170 for the TrackBar111 row, the same position it has in
                        ' cases 2 to 5.
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        ' The ComboBox62 row goes in at unit 4 (Top 205) and pushes the Label203
                        ' row down to unit 5 (Top 240).
                        Label205.Visible = True
                        ' Like row 0, the ComboBox62 row is a label and a combo box with no track
                        ' bar. Only indexes 7 to 11 show it.
                        ComboBox62.Visible = True
                        ' Counter 4 gives 4 * 35 + 65 = 205.
                        Label205.Top = mvOfstUnts * 35 + 65
                        ComboBox62.Top = mvOfstUnts * 35 + 65
                        ' The counter becomes 5.
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 5 gives 5 * 35 + 65 = 240, the lowest Top any row gets in this
                        ' method.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        ' Six rows, with the last at Top 240, and a length of 280.
                        SetGrpBxLength(GroupBox27, 280)
                    ' Same body as case 7: rows at 135, 170, 205 and 240 and a length of 280.
                    Case 8
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label208.Visible = True
                        TrackBar113.Visible = True
                        NumericUpDown113.Visible = True
                        ' Counter 2, so 135.
                        Label208.Top = mvOfstUnts * 35 + 65
                        TrackBar113.Top = mvOfstUnts * 35 + 65
                        NumericUpDown113.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label205.Visible = True
                        ComboBox62.Visible = True
                        Label205.Top = mvOfstUnts * 35 + 65
                        ComboBox62.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 5, so 240.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 280)
                    ' Same body as case 7.
                    Case 9
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label208.Visible = True
                        TrackBar113.Visible = True
                        NumericUpDown113.Visible = True
                        ' Counter 2, so 135.
                        Label208.Top = mvOfstUnts * 35 + 65
                        TrackBar113.Top = mvOfstUnts * 35 + 65
                        NumericUpDown113.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label205.Visible = True
                        ComboBox62.Visible = True
                        Label205.Top = mvOfstUnts * 35 + 65
                        ComboBox62.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 5, so 240.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 280)
                    ' Same body as case 7.
                    Case 10
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label208.Visible = True
                        TrackBar113.Visible = True
                        NumericUpDown113.Visible = True
                        ' Counter 2, so 135.
                        Label208.Top = mvOfstUnts * 35 + 65
                        TrackBar113.Top = mvOfstUnts * 35 + 65
                        NumericUpDown113.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label205.Visible = True
                        ComboBox62.Visible = True
                        Label205.Top = mvOfstUnts * 35 + 65
                        ComboBox62.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 5, so 240.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 280)
                    ' Same body as case 7.
                    Case 11
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label208.Visible = True
                        TrackBar113.Visible = True
                        NumericUpDown113.Visible = True
                        ' Counter 2, so 135.
                        Label208.Top = mvOfstUnts * 35 + 65
                        TrackBar113.Top = mvOfstUnts * 35 + 65
                        NumericUpDown113.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label206.Visible = True
                        TrackBar111.Visible = True
                        NumericUpDown111.Visible = True
                        Label206.Top = mvOfstUnts * 35 + 65
                        TrackBar111.Top = mvOfstUnts * 35 + 65
                        NumericUpDown111.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label205.Visible = True
                        ComboBox62.Visible = True
                        Label205.Top = mvOfstUnts * 35 + 65
                        ComboBox62.Top = mvOfstUnts * 35 + 65
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 5, so 240.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        SetGrpBxLength(GroupBox27, 280)
                    ' Index 12 moves the Label203 row up to unit 2 (Top 135). The TrackBar108 row
                    ' follows at 170 and the TrackBar109 row at 205.
                    Case 12
                        ' This is the only case that places rows after the Label203 row, so here
                        ' its counter increment matters.
                        AllCompEarthFltC_GrpBx1_UnVisible()
                        SetAllCompEarthFltC_GrpBx1_Height(65)
                        Dim mvOfstUnts As Integer = 0

                        Label212.Visible = True
                        ComboBox63.Visible = True
                        mvOfstUnts += 1

                        Label214.Visible = True
                        TrackBar116.Visible = True
                        NumericUpDown116.Visible = True
                        mvOfstUnts += 1

                        Label203.Visible = True
                        TrackBar110.Visible = True
                        NumericUpDown110.Visible = True
                        Label204.Visible = True
                        ' Counter 2 gives 2 * 35 + 65 = 135, the highest Top the Label203 row gets
                        ' in any case.
                        Label203.Top = mvOfstUnts * 35 + 65
                        TrackBar110.Top = mvOfstUnts * 35 + 65
                        NumericUpDown110.Top = mvOfstUnts * 35 + 65
                        Label204.Top = mvOfstUnts * 35 + 65
                        ' The counter becomes 3 for the TrackBar108 row.
                        mvOfstUnts += 1

                        ' The TrackBar108 row (Label201, TrackBar108, NumericUpDown108) and the
                        ' TrackBar109 row below it appear only for index 12.
                        Label201.Visible = True
                        TrackBar108.Visible = True
                        NumericUpDown108.Visible = True
                        ' Counter 3 gives 170.
                        Label201.Top = mvOfstUnts * 35 + 65
                        TrackBar108.Top = mvOfstUnts * 35 + 65
                        NumericUpDown108.Top = mvOfstUnts * 35 + 65
                        ' The counter becomes 4.
                        mvOfstUnts += 1

                        Label202.Visible = True
                        TrackBar109.Visible = True
                        NumericUpDown109.Visible = True
                        ' Counter 4 gives 4 * 35 + 65 = 205 for the TrackBar109 row.
                        Label202.Top = mvOfstUnts * 35 + 65
                        TrackBar109.Top = mvOfstUnts * 35 + 65
                        NumericUpDown109.Top = mvOfstUnts * 35 + 65
                        ' Five rows, with the last at Top 205, and a length of 280.
                        SetGrpBxLength(GroupBox27, 280)
                End Select
            End If
        Catch Err As Exception
            ' MsgBoxErr is always False, so the message box never appears. An exception ends the
            ' method quietly and leaves whatever visibility and Top values were already set.
            Dim MsgBoxErr As Boolean = False
            ' Only if MsgBoxErr were True would this show the method name and the exception text
            ' in an error box with an OK button, titled by MBVariable.MsgBxPrgTitleStr.
            If MsgBoxErr Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompEarthFaultC_GrpBx1()" & vbCrLf & Err.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the second earth-fault group's controls for index 1 and collapses GroupBox26 for index
    ''' 0. Other indexes change nothing.
    ''' </summary>
    Private Sub ChngEnableCompEarthFaultC_GrpBx2(ByVal slctFncIdx As Integer)
        ' Same pattern as the first method: a failure part-way leaves GroupBox26 half updated,
        ' with no message.
        Try
            ' A negative index skips the Select entirely and leaves GroupBox26 as it was.
            If slctFncIdx > -1 Then
                ' Without a Case Else, an index of 2 or more also leaves every control and the
                ' length unchanged.
                Select Case slctFncIdx
                    Case 0
                        ' Hiding everything first means that a switch from index 1 to index 0
                        ' removes the rows shown for index 1.
                        AllCompEarthFltC_GrpBx2_UnVisible()
                        SetAllCompEarthFltC_GrpBx2_Height(65)
                        ' Index 0 collapses the group box to 80, the same length GroupBox27 gets
                        ' for its index 0.
                        SetGrpBxLength(GroupBox26, 80)
                    Case 1
                        AllCompEarthFltC_GrpBx2_UnVisible()
                        ' No Top values are assigned here. The controls keep their existing
                        ' positions, and only visibility and the group box length change.
                        SetAllCompEarthFltC_GrpBx2_Height(65)

                        ' Row-style group of a label and a combo box, the counterpart of Label212
                        ' and ComboBox63 in the first method.
                        Label198.Visible = True
                        ComboBox60.Visible = True

                        ' A label, track bar and numeric box shown together, as in the rows of the
                        ' first method.
                        Label200.Visible = True
                        TrackBar107.Visible = True
                        NumericUpDown107.Visible = True

                        ' A second label, track bar and numeric box group.
                        Label196.Visible = True
                        TrackBar106.Visible = True
                        NumericUpDown106.Visible = True

                        ' Label197 is made visible on its own, with no partner control and no Top.
                        Label197.Visible = True
                        ' The length is 170 pixels for index 1, against 80 for index 0.
                        SetGrpBxLength(GroupBox26, 170)
                End Select
            End If

        Catch Err As Exception
            ' As in ChngEnableCompEarthFaultC_GrpBx1, the message is never shown and the exception
            ' is dropped.
            Dim MsgBoxErr As Boolean = False
            ' A failure here is dropped the same way as in ChngEnableCompEarthFaultC_GrpBx2 and
            ' its sibling.
            If MsgBoxErr Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompEarthFaultC_GrpBx2()" & vbCrLf & Err.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles Label338 and ComboBox83 as a pair for the cold-load state index. Index 0 or any
    ''' negative index hides them, 1 shows them, and any index above 1 leaves them as they are.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        ' The two Visible assignments in each branch are the whole effect, so an exception could
        ' at most leave the label and the combo box out of step.
        Try
            ' Zero and positive indexes go to the Select. The Else below handles the rest.
            If slctStaIdx > -1 Then
                ' There is no Case Else, so an index of 2 or more leaves the pair as it was.
                Select Case slctStaIdx
                    Case 0
                        ' The label and the combo box are hidden together, so the label is never
                        ' left showing without its combo box.
                        Label338.Visible = False
                        ComboBox83.Visible = False
                    Case 1
                        ' Both controls are shown together for index 1.
                        Label338.Visible = True
                        ComboBox83.Visible = True
                End Select
            Else
                ' Unlike the earth-fault methods, a negative index here hides the pair instead of
                ' leaving it unchanged.
                Label338.Visible = False
                ComboBox83.Visible = False
            End If
        Catch Err As Exception
            ' MsgBoxErr is always False, so a failure here is also silent.
            Dim MsgBoxErr As Boolean = False
            ' Same silent handling as the earth-fault methods, and only the method name in the
            ' text differs.
            If MsgBoxErr Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx1_Sta()" & vbCrLf & Err.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
