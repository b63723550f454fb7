' Rebuilds the rows of two parameter group boxes on the form from a selected function index:
' GroupBox22 for the first stage and GroupBox23 for the second. Each handled index first calls
' that box's two helpers. It then turns on the label, slider, spin box or combo box rows that
' belong to the index, and passes a fixed height for the box to SetGrpBxLength. In the first stage
' a running counter moves rows into 35-pixel slots that start from 65; the second stage moves
' nothing. The only state is the form's own controls, so what one call sets stays on screen until
' a later call with a handled index replaces it.
Imports System
Imports System.IO.Ports
Imports System.Drawing.Imaging
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only the parameter rows for the method chosen for the first stage and stacks them 35
    ''' pixels apart. Row Top is offset * 35 + 65, so offset 2 is at 135, 3 at 170, 4 at 205 and 5
    ''' at 240. A negative index or one above 12 changes nothing, and the controls keep whatever the
    ''' previous call left visible.
    ''' </summary>
    Private Sub ChngEnableCompEarthFault_GrpBx1(ByVal slctFncIdx As Integer)

        ' An Integer local starts at 0. Each case that stacks rows also sets it to 0 before use.
        Dim ChngEnCmptEarthFault_GrpBx1_Offset As Integer
        ' Every step below sits in one Try. If any step throws, the Catch keeps the exception from
        ' reaching the caller. Controls already changed before the failing step stay as they were
        ' left, so a layout can end up partly applied.
        Try

            ' A negative index skips everything, including the helper calls, so the layout already
            ' on screen stays as it is.
            If slctFncIdx > -1 Then

                ' Each index from 0 to 12 has its own complete block. A VB Select Case runs only
                ' the first matching Case, so no block falls into the next. Indices that share a
                ' layout repeat the same statements instead of listing several values on one Case.
                Select Case slctFncIdx
                    Case 0
                        'V Comp Earth Fault
                        'A> Ven 

                        AllCompEarthFlt_GrpBx1_UnVisible()
                        ' Index 0 turns on no rows of its own. The box gets 80, the smallest
                        ' height used here.
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        ' The heights passed for GroupBox22 are 80 for index 0, 220 for index 1,
                        ' 260 for indices 2 to 6 and 280 for indices 7 to 12.
                        SetGrpBxLength(GroupBox22, 80)

                    ' Index 1 shows four rows: the Label173/ComboBox52 row, the TrackBar90 row,
                    ' the TrackBar89 row at 135 and the TrackBar84 row at 170. The TrackBar89 row
                    ' is turned on by no other case.
                    Case 1
                        'V Comp Earth Fault
                        'AB> VPh AB
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        ' Every case calls these two helpers first and only then turns on and
                        ' moves its own rows. Anything set below therefore overrides what the
                        ' helpers did, so keep this order when adding a case. The 65 passed here
                        ' is the same value as the base of the Top formula.
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ' Reset in every case that stacks rows. Case 0 never reads it.
                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        ' This row takes slot 0. The formula would put slot 0 at 0 * 35 + 65 = 65,
                        ' so the rows stacked below line up evenly with it only if it already sits
                        ' there.
                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ' The row is counted even though its Top is not set here.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Slot 1, which the formula would place at 100. Like the row above, every
                        ' case from 1 to 12 shows this row and none moves it, so its Top is
                        ' wherever it was before this method ran.
                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ' The counter is now 2, so the next row moved by the formula starts at 2 *
                        ' 35 + 65 = 135.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' The TrackBar89 row is turned on only by index 1.
                        Label171.Visible = True
                        TrackBar89.Visible = True
                        NumericUpDown89.Visible = True
                        ' The first two rows are never moved in this method, but the offset still
                        ' counts them. This third row therefore lands at 2 * 35 + 65 = 135, while
                        ' Label173/ComboBox52 and the TrackBar90 row keep whatever Top they
                        ' already have. Moving either of those two rows does not shift the rows
                        ' stacked below them.
                        Label171.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' All controls of one row take the same Top so that they stay on one line.
                        ' The 35 and 65 are written out on every such line, so changing the
                        ' spacing or the base means changing every one of them.
                        TrackBar89.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown89.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' The counter becomes 3, which gives 3 * 35 + 65 = 170 for the TrackBar84
                        ' row below.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Every case from 1 to 12 both shows and moves the TrackBar84 row, but its
                        ' slot differs by index: 170 for indices 1 and 6, 205 for 2 to 5, 240 for
                        ' 7 to 11 and 135 for 12.
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' Label165 shares one row with Label164, TrackBar84 and NumericUpDown84.
                        ' It must get the same Top whenever that row moves.
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        ' The box height is a fixed number for each case and is not computed from
                        ' the row count. Here the last row starts at 170 and the box gets 220.
                        ' Adding or removing a row in any case means changing this number by hand.
                        SetGrpBxLength(GroupBox22, 220)

                    ' Indices 2 to 5 show the Label173/ComboBox52 and TrackBar90 rows, then the
                    ' TrackBar88 row at 135, the TrackBar85 row at 170 and the TrackBar84 row at
                    ' 205.
                    Case 2
                        'V Comp Earth Fault
                        'PPh VA
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ' Counter 1: the TrackBar90 row is counted as slot 1 without being moved.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Only indices 2 to 5 turn on the TrackBar88 row. It sits in slot 2, so 2
                        ' * 35 + 65 = 135.
                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True
                        Label170.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' The TrackBar85 row goes to 3 * 35 + 65 = 170. Indices 7 to 11 put it at
                        ' 170 as well, so it stays in place when the index moves between those two
                        ' groups.
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' The TrackBar84 row takes slot 4: 4 * 35 + 65 = 205, which is 55 above
                        ' the box height of 260 passed below.
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        ' Cases 2 to 5 turn on the same four rows in the same order, with the last
                        ' at 205 and a box of 260. A change to one of these cases has to be
                        ' repeated in the other three to keep them alike.
                        SetGrpBxLength(GroupBox22, 260)

                    ' The statements match index 2 line for line, so switching between indices 2
                    ' and 3 changes no visible control and no position.
                    Case 3
                        'V Comp Earth Fault
                        'PPh VB
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True
                        Label170.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)

                    Case 4
                        'V Comp Earth Fault
                        'PPHvc
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ' Slots used here: 0 and 1 unmoved, then 2, 3 and 4 at 135, 170 and 205,
                        ' the same as indices 2, 3 and 5.
                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True
                        Label170.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)

                    ' This is the last of the four matching blocks. Index 6 below drops the
                    ' TrackBar85 row and uses the TrackBar86 row in place of the TrackBar88 row.
                    Case 5
                        'V Comp Earth Fault
                        'NPH
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True
                        Label170.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown88.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)

                    ' Index 6 shows the Label173/ComboBox52 and TrackBar90 rows, the TrackBar86
                    ' row at 135 and the TrackBar84 row at 170. It is the only case that turns on
                    ' the TrackBar86 row.
                    Case 6
                        'V Comp Earth Fault
                        'PQH
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Slot 2, at 135. Going from any index between 2 and 5 to index 6 puts
                        ' this row where the TrackBar88 row sat.
                        Label168.Visible = True
                        TrackBar86.Visible = True
                        NumericUpDown86.Visible = True
                        Label168.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar86.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown86.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Here the TrackBar84 row is in slot 3. Going from indices 2 to 5 to index
                        ' 6 therefore moves it up from 205 to 170.
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        ' The last row here starts at 170, yet the box gets 260. That is the same
                        ' height as cases 2 to 5, which show one more row.
                        SetGrpBxLength(GroupBox22, 260)

                    ' Indices 7 to 11 show, in order, the Label173/ComboBox52 and TrackBar90 rows,
                    ' the TrackBar87 row at 135, the TrackBar85 row at 170, the
                    ' Label166/ComboBox51 row at 205 and the TrackBar84 row at 240.
                    Case 7
                        'V Comp Earth Fault
                        'UB2
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Only indices 7 to 11 turn on the TrackBar87 row. It goes to slot 2 at
                        ' 135.
                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True
                        Label169.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Slot 3 at 170, the same Top the TrackBar85 row gets for indices 2 to 5.
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Slot 4: 4 * 35 + 65 = 205. This row has only a label and a combo box,
                        ' with no spin box, and both take the same Top.
                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ComboBox51.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' The Label166/ComboBox51 row appears only for indices 7 to 11. It sits
                        ' between the TrackBar85 row and the TrackBar84 row.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        ' Slot 5: 5 * 35 + 65 = 240, the lowest Top that any case sets. It is 40
                        ' above the 280 passed below.
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        ' Cases 7 to 11 turn on the same five rows, with the last at 240 and a box
                        ' of 280. They differ only by index.
                        SetGrpBxLength(GroupBox22, 280)

                    ' These statements match index 7 line for line, so the rows, their positions
                    ' and the 280 height are the same.
                    Case 8
                        'V Comp Earth Fault
                        'U2I2
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True
                        Label169.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ComboBox51.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' The counter goes from 4 to 5 so that the TrackBar84 row below lands at
                        ' 240, under the combo box row. Without this step both rows would share
                        ' the 205 slot.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)

                    ' These statements match indices 7 and 8, so the same rows show at the same
                    ' Tops with the same 280 height.
                    Case 9
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True
                        Label169.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ComboBox51.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)

                    ' Any change to the rows of index 10 has to be repeated in indices 7, 8, 9 and
                    ' 11 for the five blocks to stay alike.
                    Case 10
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True
                        Label169.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ComboBox51.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)

                    ' This is the last of the five matching blocks. Of its rows, index 12 keeps
                    ' only the first two and the TrackBar84 row.
                    Case 11
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True
                        Label169.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown87.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown85.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ComboBox51.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)

                    ' Index 12 shows the Label173/ComboBox52 and TrackBar90 rows, then the
                    ' TrackBar84 row at 135, the TrackBar92 row at 170 and the TrackBar91 row at
                    ' 205. It is the only case that turns on the TrackBar92 and TrackBar91 rows.
                    Case 12
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)

                        ChngEnCmptEarthFault_GrpBx1_Offset = 0

                        Label173.Visible = True
                        ComboBox52.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        ' Unlike every other case, the TrackBar84 row comes third here instead of
                        ' last, at 135. Two more rows follow it at 170 and 205.
                        Label164.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown84.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        Label165.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' The counter becomes 3, so the TrackBar92 row lands at 3 * 35 + 65 = 170.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label177.Visible = True
                        TrackBar92.Visible = True
                        NumericUpDown92.Visible = True
                        Label177.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar92.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown92.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        ' The counter becomes 4, which gives 4 * 35 + 65 = 205 for the TrackBar91
                        ' row.
                        ChngEnCmptEarthFault_GrpBx1_Offset = ChngEnCmptEarthFault_GrpBx1_Offset + 1

                        Label176.Visible = True
                        TrackBar91.Visible = True
                        NumericUpDown91.Visible = True
                        ' The counter is not advanced after this row because nothing reads it
                        ' afterwards. A row added below here needs that increment first, or it
                        ' would share the 205 slot.
                        Label176.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        TrackBar91.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65
                        NumericUpDown91.Top = ChngEnCmptEarthFault_GrpBx1_Offset * 35 + 65

                        ' The last row starts at 205, but the box gets 280, the same height as
                        ' cases 7 to 11.
                        SetGrpBxLength(GroupBox22, 280)

                    ' Any index above 12 changes nothing, not even the helper calls.
                    Case Else

                End Select

            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompEarthFault_GrpBx1()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Second-stage counterpart that handles only indices 0 and 1. It sets no Top values, so the
    ''' three rows shown for index 1 stay where they already are, and the box gets a fixed 170. Any
    ''' other index leaves the previous layout on screen.
    ''' </summary>
    Private Sub ChngEnableCompEarthFault_GrpBx2(ByVal slctFncIdx As Integer)

        ' As in the first stage, the Catch keeps any exception from the caller, and controls
        ' already changed before the failure stay changed.
        Try

            ' A negative index again leaves GroupBox23 and its rows untouched.
            If slctFncIdx > -1 Then

                ' Only two values are handled. Indices 2 to 12, which the first stage lays out,
                ' leave GroupBox23 as the last handled index set it.
                Select Case slctFncIdx
                    Case 0
                        'V Comp Earth Fault
                        'A> Ven 
                        AllCompEarthFlt_GrpBx2_UnVisible()
                        ' Index 0 shows no rows and sets the box to 80, as in the first stage.
                        SetAllCompEarthFlt_GrpBx2_Height(65)
                        ' This is the same 80 that GroupBox22 gets for index 0.
                        SetGrpBxLength(GroupBox23, 80)

                    ' For index 1 this stage shows three rows where the first stage shows four. It
                    ' keeps no counter, so there are no slots to work out.
                    Case 1
                        'V Comp Earth Fault
                        'AB> VPh AB
                        AllCompEarthFlt_GrpBx2_UnVisible()
                        ' Same order as in the first stage: the helper calls come first, so the
                        ' rows turned on below stay visible.
                        SetAllCompEarthFlt_GrpBx2_Height(65)

                        ' The first row is a label with a combo box, in the same place in the
                        ' order as the Label173/ComboBox52 row of the first stage.
                        Label180.Visible = True
                        ComboBox54.Visible = True


                        ' The second row has a label, a slider and a spin box, like the TrackBar90
                        ' row of the first stage.
                        Label182.Visible = True
                        TrackBar94.Visible = True
                        NumericUpDown94.Visible = True

                        ' Third row. The first stage moves its third row for index 1 to 135, but
                        ' this one keeps its existing Top.
                        Label178.Visible = True
                        TrackBar93.Visible = True
                        NumericUpDown93.Visible = True

                        ' No row is moved in this method, so this fixed 170 has to fit wherever
                        ' Label180, Label182 and Label178 already sit.
                        SetGrpBxLength(GroupBox23, 170)

                    ' Indices above 1 change nothing here.
                    Case Else

                End Select

            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompEarthFault_GrpBx2()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub


End Class
End Namespace
