' Lays out GroupBox1 for one of thirteen index values by choosing which rows of labels, trackbars,
' numeric boxes and combo boxes to show and where to place them. The index values map onto five
' distinct layouts: index 0 shows no rows, index 1 and index 7 each have their own layout, indexes
' 2 to 6 share one layout, and indexes 8 to 12 share another. Each branch runs in the same order.
' It first calls AllCompPhsOvCurr_GrpBx1_UnVisible and SetAllCompPhsOvCurr_GrpBx1_Height(65), then
' sets Visible to True on its rows, stacks the later rows 35 pixels apart from a base of 65, and
' finally sizes the box through SetGrpBxLength. No branch sets Visible to False, so the reset
' calls must stay ahead of the rows a branch turns on. Indexes below 0 or above 12 leave every
' control as it was.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "Procedures and Subs"
#End Region

#Region "Functions and Arithmetics"


    ''' <summary>
    ''' Applies the layout for slctFncIdx to GroupBox1. A row is a label together with its input
    ''' controls, and all controls in a row get the same Top, so the row lines up. The Top is offset
    ''' * 35 + 65, where offset counts the rows already placed above it. Each call begins with the
    ''' same two reset calls rather than adjusting whatever layout the previous call left behind.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx1(ByVal slctFncIdx As Integer)
        ' Everything, including the helper calls, runs inside this Try, so an exception from any
        ' step ends the layout partway through instead of reaching the caller.
        Try
            ' A negative index skips the whole layout step. An index above 12 passes this test but
            ' matches no Case, and there is no Case Else, so it also changes nothing.
            If slctFncIdx > -1 Then
                Dim GrpBx_MaxLen As Integer


                ' Branches 2 to 6 are line-for-line the same, and so are branches 8 to 12. A
                ' change to one of those layouts has to be repeated in every branch of its group,
                ' or the indexes in that group will stop producing matching layouts.
                Select Case slctFncIdx
                    Case 0
                        ' The empty layout needs only the two reset calls and a short box. No
                        ' Visible = True line follows, so after this branch no row in the group
                        ' has been turned on here.
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()

                        ' The 65 passed here is the same base that the later Top formula adds, so
                        ' the first row placed by offset lines up with this starting height.
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        ' 80 is the smallest length used. It covers the 65-pixel base plus a small
                        ' margin, because no rows are stacked below it.
                        Call SetGrpBxLength(GroupBox1, 80)
                    ' Index 1 shows four rows: Drct, CurrIn, TmDly and the Label13 row. Only the
                    ' last row gets an explicit Top.
                    Case 1
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        ' vrtclOffst is the row slot counter. It starts at 0 for the first row and
                        ' goes up by one after each row, whether or not that row's Top is set, so
                        ' later rows keep clear of the slots above them.
                        Dim vrtclOffst As Integer = 0

                        ' The Drct row gets no Top assignment in any branch. It keeps the position
                        ' it already had and takes slot 0.
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        ' The CurrIn row also keeps its existing position; its increment below
                        ' still reserves slot 1 so nothing placed later overlaps it.
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        ' In this layout the TmDly row (TrackBar1, NumericUpDown1) is shown
                        ' without a Top assignment, so it relies on its existing position to
                        ' occupy slot 2.
                        Lbl_PF_PhsOvCurr_TmDly_A.Visible = True
                        TrackBar1.Visible = True
                        NumericUpDown1.Visible = True
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' The counter is 3 here, so the Label13 row is placed at 3 * 35 + 65 =
                        ' 170.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65
                        ' A length of 240 leaves 70 pixels below the last row, which starts at
                        ' 170.
                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Indexes 2 to 6 show five rows: Drct, CurrIn, TMS, DTAdder and Label13. The
                    ' last three are positioned explicitly at 135, 170 and 205.
                    Case 2
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        ' Each Case declares its own vrtclOffst. In VB a Dim inside a Case block
                        ' is scoped to that block, so the repeated declarations do not clash.
                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' Slot 2 gives 2 * 35 + 65 = 135 for the TMS row. TMS takes the slot that
                        ' TmDly had in the index 1 layout, but its Top is set explicitly here.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = vrtclOffst * 35 + 65
                        TrackBar2.Top = vrtclOffst * 35 + 65
                        NumericUpDown2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        ' Slot 3 puts the DTAdder row at 170.
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' With four rows above it, the Label13 row drops to 4 * 35 + 65 = 205, one
                        ' slot lower than in the index 1 layout.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        ' The length stays at 240 even though this layout has one more row than
                        ' index 1. That leaves 35 pixels under the row at 205, one row pitch.
                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Same layout as index 2: TMS at 135, DTAdder at 170, Label13 row at 205, box
                    ' length 240.
                    Case 3
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' Same slot arithmetic as index 2: 2 * 35 + 65 = 135.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = vrtclOffst * 35 + 65
                        TrackBar2.Top = vrtclOffst * 35 + 65
                        NumericUpDown2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Slot 4 again, so 205.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Index 4 repeats the index 2 layout exactly.
                    Case 4
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' TMS row at 135, as in the other branches of this group.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = vrtclOffst * 35 + 65
                        TrackBar2.Top = vrtclOffst * 35 + 65
                        NumericUpDown2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Label13 row at 205; the box length of 240 below keeps one row pitch
                        ' beneath it.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Index 5 repeats the index 2 layout exactly.
                    Case 5
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' TMS row at slot 2, Top 135.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = vrtclOffst * 35 + 65
                        TrackBar2.Top = vrtclOffst * 35 + 65
                        NumericUpDown2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        ' This increment moves the counter from 3 to 4, which is where the Label13
                        ' row is placed next.
                        vrtclOffst += 1


                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' 4 * 35 + 65 = 205, matching the rest of this group.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Index 6 is the last branch of the index 2 to 6 group and repeats that layout
                    ' exactly.
                    Case 6
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' TMS row at 135.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = vrtclOffst * 35 + 65
                        TrackBar2.Top = vrtclOffst * 35 + 65
                        NumericUpDown2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Label13 row at 205, as in indexes 2 to 5.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Index 7 shows four rows: Drct, CurrIn, KRI and Label13. The KRI row, with
                    ' TrackBar4 and NumericUpDown4, is used only by this index.
                    Case 7
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_KRI_A.Visible = True
                        TrackBar4.Visible = True
                        NumericUpDown4.Visible = True
                        ' The KRI row takes slot 2, so its Top is 135, the same spot TMS uses in
                        ' indexes 2 to 6.
                        Lbl_PF_PhsOvCurr_KRI_A.Top = vrtclOffst * 35 + 65
                        TrackBar4.Top = vrtclOffst * 35 + 65
                        NumericUpDown4.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Only one row sits between CurrIn and Label13 here, so the Label13 row is
                        ' at slot 3, Top 170, one slot higher than in indexes 2 to 6.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        ' The box keeps length 240 with its last row at 170, leaving 70 pixels
                        ' below, the same spacing as the index 1 layout.
                        Call SetGrpBxLength(GroupBox1, 240)

                    ' Indexes 8 to 12 show six rows: Drct, CurrIn, TDial, DTAdder, the Label12
                    ' combo row and Label13. This is the tallest layout.
                    Case 8
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        ' The TDial row (TrackBar3, NumericUpDown3) takes slot 2, Top 135, the
                        ' spot used by TMS or KRI in the other layouts.
                        Lbl_PF_PhsOvCurr_TDial_A.Top = vrtclOffst * 35 + 65
                        TrackBar3.Top = vrtclOffst * 35 + 65
                        NumericUpDown3.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        ' DTAdder sits at slot 3, Top 170, the same place it has in indexes 2 to
                        ' 6.
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        ' This row has only two controls, Label12 and ComboBox2, with no trackbar
                        ' or numeric box, so only two Top assignments follow.
                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Slot 4 gives 4 * 35 + 65 = 205 for the combo row.
                        Label12.Top = vrtclOffst * 35 + 65
                        ComboBox2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' With five rows above it, the Label13 row moves to slot 5, Top 5 * 35 +
                        ' 65 = 240.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        ' The length rises to 280 because the last row now starts at 240. That
                        ' keeps 40 pixels below it; with 240, that row would start at the box's
                        ' stated length.
                        Call SetGrpBxLength(GroupBox1, 280)

                    ' Index 9 repeats the index 8 layout exactly.
                    Case 9
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        ' TDial row at slot 2, Top 135.
                        Lbl_PF_PhsOvCurr_TDial_A.Top = vrtclOffst * 35 + 65
                        TrackBar3.Top = vrtclOffst * 35 + 65
                        NumericUpDown3.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Combo row at slot 4, Top 205.
                        Label12.Top = vrtclOffst * 35 + 65
                        ComboBox2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Label13 row at slot 5, Top 240, which is why this branch also needs
                        ' length 280.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 280)

                    ' Index 10 repeats the index 8 layout exactly.
                    Case 10
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        ' TDial row at 135.
                        Lbl_PF_PhsOvCurr_TDial_A.Top = vrtclOffst * 35 + 65
                        TrackBar3.Top = vrtclOffst * 35 + 65
                        NumericUpDown3.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Label12 and ComboBox2 at 205.
                        Label12.Top = vrtclOffst * 35 + 65
                        ComboBox2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Label13 row at 240.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 280)

                    ' Index 11 repeats the index 8 layout exactly.
                    Case 11
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        ' TDial row at 135, as in the rest of this group.
                        Lbl_PF_PhsOvCurr_TDial_A.Top = vrtclOffst * 35 + 65
                        TrackBar3.Top = vrtclOffst * 35 + 65
                        NumericUpDown3.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label12.Visible = True
                        ComboBox2.Visible = True
                        Label12.Top = vrtclOffst * 35 + 65
                        ComboBox2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Label13 row at slot 5, Top 240.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        Call SetGrpBxLength(GroupBox1, 280)

                    ' Index 12 is the highest handled value and repeats the index 8 layout; higher
                    ' values fall through the Select Case with no effect.
                    Case 12
                        Call AllCompPhsOvCurr_GrpBx1_UnVisible()
                        Call SetAllCompPhsOvCurr_GrpBx1_Height(65)

                        Dim vrtclOffst As Integer = 0

                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        ' TDial row at 135.
                        Lbl_PF_PhsOvCurr_TDial_A.Top = vrtclOffst * 35 + 65
                        TrackBar3.Top = vrtclOffst * 35 + 65
                        NumericUpDown3.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = vrtclOffst * 35 + 65
                        TrackBar5.Top = vrtclOffst * 35 + 65
                        NumericUpDown5.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Combo row at 205.
                        Label12.Top = vrtclOffst * 35 + 65
                        ComboBox2.Top = vrtclOffst * 35 + 65
                        vrtclOffst += 1

                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Label13 row at 240, the lowest Top set anywhere in this method.
                        Label13.Top = vrtclOffst * 35 + 65
                        TrackBar6.Top = vrtclOffst * 35 + 65
                        NumericUpDown6.Top = vrtclOffst * 35 + 65

                        ' 280 is the largest length used here, matching the six-row layout.
                        Call SetGrpBxLength(GroupBox1, 280)

                End Select
            End If
        Catch ex As Exception
            ' The condition is the constant False, so this message box is never shown. Any
            ' exception is dropped and the controls stay in whatever state they had reached before
            ' it was thrown.
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompPhsOvCurr_GrpBx1()" + vbCrLf + ex.Message, _
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
End Namespace
