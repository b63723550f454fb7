' Shows or hides the phase overcurrent controls inside GroupBox1 according to a selected index
' from 0 to 12, and stacks the visible ones in rows 35 pixels apart. Every case follows one fixed
' order: hide the whole set, call the height helper with 65, turn on the rows that the index
' needs, then pass a new length for GroupBox1 to SetGrpBxLength. Each row's Top comes from a local
' row counter through the formula counter × 35 + 65. The counter starts at 0 in each case and is
' raised once per row, so later rows move down as rows are added above them. Cases 2 to 6 produce
' the same layout, and so do cases 8 to 12.
Imports System
Imports System.IO.Ports
Imports System.Drawing.Imaging


Imports System.Data.OleDb


Imports system.ComponentModel

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form


    ''****************************************************************************************************************
    ''****************************************************************************************************************
    Private Sub ChngEnableCompPhsOvCurr_GrpBx1(ByVal slctFncIdx As Integer)
        ' Row counter for the current case. It is 0 at the direction row and goes up by one before
        ' each later row, so a control's Top is always _idx * 35 + 65 for the row it belongs to.
        ' Because it is local and reset to 0 at the start of each case, no layout carries over
        ' from an earlier call.
        Dim _idx As Integer

        ' Any exception thrown while the layout is changing is caught and dropped without a trace.
        ' If a control access fails partway through a case, the rows set before the failure stay
        ' as they are and the rest keep their previous state.
        Try
            ' A negative index skips the whole Select. A value of -1, for instance, leaves every
            ' control exactly as the previous call left it, including any rows that call made
            ' visible.
            If (slctFncIdx > -1) Then

                ' Only the values 0 to 12 have a Case, and there is no Case Else. An index of 13
                ' or more therefore also changes nothing, just like a negative one.
                Select Case (slctFncIdx)
                    ' Index 0 shows no rows at all. It only hides the set and gives the group box
                    ' its smallest length, 80, so just the box's frame area remains.
                    Case 0
                        ' Every case starts with this call because the cases below only ever set
                        ' Visible to True. Without hiding first, rows switched on by an earlier
                        ' selection, such as the Label12/ComboBox2 row from cases 8 to 12, would
                        ' stay on screen under a layout that doesn't place them.
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        ' Every case passes the same constant 65. That value is also the vertical
                        ' offset of row 0 in the Top formula used below.
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        ' With no rows shown, 80 is the only length this method uses for case 0.
                        SetGrpBxLength(GroupBox1, 80)
                    ' Index 1 builds four rows: direction, input current, the TmDly row and the
                    ' Label13 row.
                    Case 1
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        ' Rows 0 and 1 (direction and input current) are made visible in every
                        ' case from 1 to 12, but their Top is never set in this method. They keep
                        ' whatever position they already have, and only rows 2 and later are
                        ' placed by the formula.
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        ' In this case the TmDly label, TrackBar1 and NumericUpDown1 are shown but
                        ' given no Top, unlike the other rows from row 2 on. They stay at their
                        ' existing position.
                        Lbl_PF_PhsOvCurr_TmDly_A.Visible = True
                        TrackBar1.Visible = True
                        NumericUpDown1.Visible = True
                        ' The counter becomes 3 here even though row 2's Top was never set, so the
                        ' Label13 row is still placed as the fourth row.
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 3: 3 * 35 + 65 = 170, so Label13, TrackBar6 and NumericUpDown6 share
                        ' Top 170.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        ' The length for this four-row layout is 240.
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 2 builds five rows: direction, input current, TMS (TrackBar2), DTAdder
                    ' (TrackBar5) and the Label13 row. Cases 3 to 6 repeat these steps exactly.
                    Case 2
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        ' From this row on, each shown row sets the Top of its label and both
                        ' value controls together, so the three stay aligned on one horizontal
                        ' line.
                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' Row 2: 2 * 35 + 65 = 135.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = _idx * 35 + 65
                        TrackBar2.Top = _idx * 35 + 65
                        NumericUpDown2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        ' Row 3: 3 * 35 + 65 = 170.
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        ' The Label13/TrackBar6/NumericUpDown6 row always comes last, whatever the
                        ' index. Its Top therefore depends on how many rows come before it.
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 4: 4 * 35 + 65 = 205. The bottom row of this layout sits lower than
                        ' in case 1, where it is at 170.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        ' The length is 240 again, the same as the four-row case 1, even though
                        ' this layout has five rows.
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 3 runs the same steps as case 2, giving rows at 135, 170 and 205 and a
                    ' length of 240.
                    Case 3
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' Same TMS placement as case 2: row 2, Top 135.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = _idx * 35 + 65
                        TrackBar2.Top = _idx * 35 + 65
                        NumericUpDown2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 4 again, Top 205.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 4 is another exact repeat of the case 2 layout.
                    Case 4
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        ' Row 2, Top 135, for the TMS controls.
                        Lbl_PF_PhsOvCurr_TMS_A.Top = _idx * 35 + 65
                        TrackBar2.Top = _idx * 35 + 65
                        NumericUpDown2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 4, Top 205, for the Label13 row.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 5 repeats the case 2 layout with no differences.
                    Case 5
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        Lbl_PF_PhsOvCurr_TMS_A.Top = _idx * 35 + 65
                        TrackBar2.Top = _idx * 35 + 65
                        NumericUpDown2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        ' Row 3, Top 170, for the DTAdder controls.
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 6 is the last of the cases that match case 2.
                    Case 6
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TMS_A.Visible = True
                        TrackBar2.Visible = True
                        NumericUpDown2.Visible = True
                        Lbl_PF_PhsOvCurr_TMS_A.Top = _idx * 35 + 65
                        TrackBar2.Top = _idx * 35 + 65
                        NumericUpDown2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 4, Top 205.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 7 builds four rows: direction, input current, KRI (TrackBar4) and the
                    ' Label13 row. It has no DTAdder row.
                    Case 7
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_KRI_A.Visible = True
                        TrackBar4.Visible = True
                        NumericUpDown4.Visible = True
                        ' Row 2: 2 * 35 + 65 = 135 for the KRI label, TrackBar4 and
                        ' NumericUpDown4.
                        Lbl_PF_PhsOvCurr_KRI_A.Top = _idx * 35 + 65
                        TrackBar4.Top = _idx * 35 + 65
                        NumericUpDown4.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 3: 3 * 35 + 65 = 170, the same bottom-row position as in case 1.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        ' The length is 240, the same as case 1, which also has four rows.
                        SetGrpBxLength(GroupBox1, 240)
                    ' Index 8 builds the longest layout, six rows: direction, input current, TDial
                    ' (TrackBar3), DTAdder, the Label12/ComboBox2 row and the Label13 row. Cases 9
                    ' to 12 repeat these steps exactly.
                    Case 8
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        ' Row 2: Top 135 for the TDial label, TrackBar3 and NumericUpDown3.
                        Lbl_PF_PhsOvCurr_TDial_A.Top = _idx * 35 + 65
                        TrackBar3.Top = _idx * 35 + 65
                        NumericUpDown3.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        ' Row 3: Top 170 for the DTAdder controls.
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        ' This row has only a label and a combo box, with no track bar or numeric
                        ' box, so only two Top values are set for it.
                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Row 4: 4 * 35 + 65 = 205.
                        Label12.Top = _idx * 35 + 65
                        ComboBox2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 5: 5 * 35 + 65 = 240. This is the lowest row that any case places.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        ' Only the six-row cases 8 to 12 use the larger length of 280.
                        SetGrpBxLength(GroupBox1, 280)
                    ' Index 9 repeats the case 8 layout: rows at 135, 170, 205 and 240, with a
                    ' length of 280.
                    Case 9
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        Lbl_PF_PhsOvCurr_TDial_A.Top = _idx * 35 + 65
                        TrackBar3.Top = _idx * 35 + 65
                        NumericUpDown3.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Label12 and ComboBox2 go to row 4, Top 205.
                        Label12.Top = _idx * 35 + 65
                        ComboBox2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 280)
                    ' Index 10 is the same six-row layout as case 8.
                    Case 10
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        Lbl_PF_PhsOvCurr_TDial_A.Top = _idx * 35 + 65
                        TrackBar3.Top = _idx * 35 + 65
                        NumericUpDown3.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label12.Visible = True
                        ComboBox2.Visible = True
                        ' Row 4, Top 205, for the Label12/ComboBox2 row.
                        Label12.Top = _idx * 35 + 65
                        ComboBox2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 280)
                    ' Index 11 is the same six-row layout as case 8.
                    Case 11
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        Lbl_PF_PhsOvCurr_TDial_A.Top = _idx * 35 + 65
                        TrackBar3.Top = _idx * 35 + 65
                        NumericUpDown3.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label12.Visible = True
                        ComboBox2.Visible = True
                        Label12.Top = _idx * 35 + 65
                        ComboBox2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 5, Top 240, for the Label13 row.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        SetGrpBxLength(GroupBox1, 280)
                    ' Index 12 is the highest index handled. Its layout matches case 8, and
                    ' anything above 12 falls through the Select with no change.
                    Case 12
                        AllCompPhsOvCurr_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx1_Height(65)
                        _idx = 0
                        Lbl_PF_PhsOvCurr_Drct_A.Visible = True
                        CmbBx_PF_PhsOvCurr_Drct_A.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_CurrIn_A.Visible = True
                        TrckBr_PhO_CurrIN.Visible = True
                        NumUpDwn_PhO_CurrIN.Visible = True
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_TDial_A.Visible = True
                        TrackBar3.Visible = True
                        NumericUpDown3.Visible = True
                        Lbl_PF_PhsOvCurr_TDial_A.Top = _idx * 35 + 65
                        TrackBar3.Top = _idx * 35 + 65
                        NumericUpDown3.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Lbl_PF_PhsOvCurr_DTAdder_A.Visible = True
                        TrackBar5.Visible = True
                        NumericUpDown5.Visible = True
                        Lbl_PF_PhsOvCurr_DTAdder_A.Top = _idx * 35 + 65
                        TrackBar5.Top = _idx * 35 + 65
                        NumericUpDown5.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label12.Visible = True
                        ComboBox2.Visible = True
                        Label12.Top = _idx * 35 + 65
                        ComboBox2.Top = _idx * 35 + 65
                        _idx = _idx + 1
                        Label13.Visible = True
                        TrackBar6.Visible = True
                        NumericUpDown6.Visible = True
                        ' Row 5: 5 * 35 + 65 = 240, which places the Label13 row last.
                        Label13.Top = _idx * 35 + 65
                        TrackBar6.Top = _idx * 35 + 65
                        NumericUpDown6.Top = _idx * 35 + 65
                        ' The length of 280 fits the six-row layout that ends at Top 240.
                        SetGrpBxLength(GroupBox1, 280)
                End Select

            End If
        Catch ex As Exception
        End Try

    End Sub
    ''****************************************************************************************************************
    ''****************************************************************************************************************

End Class
End Namespace
