' Shows, hides and stacks the slider rows of the cold-load A group boxes (GroupBox34, GroupBox35,
' GroupBox36) and toggles their extra label and combo box pairs, according to a selected function
' or status index. Each Fnc method first hides every row of its box through a shared helper and
' runs a reset helper with 100. It then turns on only the rows the chosen function uses, places
' each row after the first at a Top of row number * 35 + 65, and passes SetGrpBxLength a box
' length that grows with the number of rows shown. Each Sta method works on one label and combo
' box pair: index 1 shows it, and 0 or any negative index hides it. Indexes above the handled
' cases match nothing in the Select, so the controls keep the layout left by the previous call.
' Each method wraps its work in a Try whose Catch shows nothing, so an exception ends the layout
' part way without any message.
Imports System.Management
Imports System.IO.Ports

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting


Imports D9001D.clsProcessor
Imports D9001D.clsRegister
Imports D9001D.clsParaMeter
Imports D9001D.clsPublic
Imports D9001D.clsMainSetup
Imports D9001D.clsCANBUS
Imports D9001D.clsPLC
Imports D9001D.clsLogFile
Imports D9001D.clsNVRam
Imports D9001D.clsLIN
Imports D9001D.clsCmprHighPrVlvHiSdCnst
Imports D9001D.clsCmprLowPrVlvLoSdCnst


Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Function"

#Region "Initialization Control List"

#End Region

#End Region

    ''' <summary>
    ''' Lays out GroupBox34 for the function index slctFncIdx, with up to four slider rows. Indexes
    ''' 1 to 12 always show row 1 (Label281, TrackBar145, NumericUpDown145) and, except for function
    ''' 7, a second-row slider that depends on the index. Each of those indexes also shows the
    ''' Label288 and Label275 rows below it. Index 0 and any negative index leave the box empty at
    ''' length 100, while indexes 13 and above match no case and change nothing at all.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        Try
            ' A negative index, such as -1 for no selection, skips the Select and goes to the Else
            ' branch, which gives the same empty box as index 0.
            If slctFncIdx > -1 Then

                ' Each case is self-contained and repeats the full hide, show, place and size
                ' sequence. A change to one function's layout therefore touches only its own case,
                ' and every copy has to be edited if all functions should change.
                Select Case slctFncIdx

                    ' Index 0 shows no rows, so the box gets 100, the smallest length this method
                    ' passes.
                    Case 0

                        ' Hiding every row first means controls turned on by the previous
                        ' selection never carry over into this one. Each case below starts from
                        ' this cleared state and then turns on only the rows it needs.
                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        ' The reset helper runs before any Top is assigned in the case, so the Top
                        ' values set further down are the last ones written for the rows this case
                        ' places.
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        ' The same length of 100 is used by the Else branch, so index 0 and a
                        ' negative index end with identical boxes.
                        Call SetGrpBxLength(Me.GroupBox34, 100)

                    ' Function 1 uses its own second row (Label284, TrackBar148, NumericUpDown148,
                    ' plus Label285) instead of the Label283 or Label282 slider the other
                    ' functions show. It also sets no Top for those controls, so they stay
                    ' wherever they already are.
                    Case 1

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        ' intLop1 holds the current row number. It starts at 1 for the first row
                        ' and is raised before each following row, so every Top below comes from
                        ' that row's own number.
                        Dim intLop1 As Integer = 1

                        ' Row 1 gets no Top assignment in any case, so it keeps its existing
                        ' position. The 35-pixel formula only applies from row 2 on.
                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        ' The counter moves to 2 for the second row even though this case leaves
                        ' that row's position alone. That step is what pushes the Label288 row to
                        ' row 3 and the Label275 row to row 4.
                        intLop1 += 1

                        Me.Label284.Visible = True
                        Me.TrackBar148.Visible = True
                        Me.NumericUpDown148.Visible = True

                        Me.Label285.Visible = True

                        intLop1 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        ' Label278 goes with the Label288 row, and Label276 goes with the Label275
                        ' row. Each of those rows is four controls that are shown together and
                        ' moved to a single shared Top.
                        Me.Label278.Visible = True

                        ' intLop1 is 3 here, so Top = 3 * 35 + 65 = 170, and all four controls of
                        ' the row line up at that height.
                        Me.Label288.Top = (intLop1 * 35) + 65
                        Me.TrackBar149.Top = (intLop1 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop1 * 35) + 65
                        Me.Label278.Top = (intLop1 * 35) + 65

                        ' Raising the counter before the next row is what puts the Label275 row
                        ' exactly one 35-pixel step below the Label288 row.
                        intLop1 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        ' intLop1 is now 4, giving Top = 4 * 35 + 65 = 205.
                        Me.Label275.Top = (intLop1 * 35) + 65
                        Me.TrackBar141.Top = (intLop1 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop1 * 35) + 65
                        Me.Label276.Top = (intLop1 * 35) + 65

                        ' 240 is passed whenever this box shows four rows (205 for function 7's
                        ' three), against 100 when it shows none. Adding a fifth row would need a
                        ' larger value here and in every case.
                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Functions 2 to 6 run identical steps. Row 2 is the Label283 slider at 135,
                    ' row 3 is the Label288 row at 170 and row 4 is the Label275 row at 205, with
                    ' the box length at 240.
                    Case 2

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)


                        ' intLop2 follows the same counting as intLop1, starting at 1 and ending
                        ' at 4 after the last row.
                        Dim intLop2 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop2 += 1

                        ' This case has no extra text label on row 2, unlike function 1, where
                        ' Label285 is shown next to the second slider.
                        Me.Label283.Visible = True
                        Me.TrackBar147.Visible = True
                        Me.NumericUpDown147.Visible = True

                        ' intLop2 is 2 here, so Top = 2 * 35 + 65 = 135, directly below row 1.
                        Me.Label283.Top = (intLop2 * 35) + 65
                        Me.TrackBar147.Top = (intLop2 * 35) + 65
                        Me.NumericUpDown147.Top = (intLop2 * 35) + 65

                        intLop2 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        ' intLop2 is 3 here, so the Label288 row goes to 170.
                        Me.Label288.Top = (intLop2 * 35) + 65
                        Me.TrackBar149.Top = (intLop2 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop2 * 35) + 65
                        Me.Label278.Top = (intLop2 * 35) + 65

                        intLop2 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        ' intLop2 is 4 here, so the Label275 row goes to 205.
                        Me.Label275.Top = (intLop2 * 35) + 65
                        Me.TrackBar141.Top = (intLop2 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop2 * 35) + 65
                        Me.Label276.Top = (intLop2 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 3 repeats function 2 control for control, giving rows at 135, 170
                    ' and 205 and a box of 240.
                    Case 3

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop3 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop3 += 1

                        Me.Label283.Visible = True
                        Me.TrackBar147.Visible = True
                        Me.NumericUpDown147.Visible = True

                        Me.Label283.Top = (intLop3 * 35) + 65
                        Me.TrackBar147.Top = (intLop3 * 35) + 65
                        Me.NumericUpDown147.Top = (intLop3 * 35) + 65

                        intLop3 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop3 * 35) + 65
                        Me.TrackBar149.Top = (intLop3 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop3 * 35) + 65
                        Me.Label278.Top = (intLop3 * 35) + 65

                        intLop3 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop3 * 35) + 65
                        Me.TrackBar141.Top = (intLop3 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop3 * 35) + 65
                        Me.Label276.Top = (intLop3 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 4 produces the same four-row layout as functions 2 and 3.
                    Case 4

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop4 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop4 += 1

                        Me.Label283.Visible = True
                        Me.TrackBar147.Visible = True
                        Me.NumericUpDown147.Visible = True

                        ' With intLop4 at 2, the Label283 row goes to 135, just as in the other
                        ' functions that show this slider.
                        Me.Label283.Top = (intLop4 * 35) + 65
                        Me.TrackBar147.Top = (intLop4 * 35) + 65
                        Me.NumericUpDown147.Top = (intLop4 * 35) + 65

                        intLop4 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop4 * 35) + 65
                        Me.TrackBar149.Top = (intLop4 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop4 * 35) + 65
                        Me.Label278.Top = (intLop4 * 35) + 65

                        intLop4 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop4 * 35) + 65
                        Me.TrackBar141.Top = (intLop4 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop4 * 35) + 65
                        Me.Label276.Top = (intLop4 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 5 is another copy of the function 2 layout.
                    Case 5

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop5 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop5 += 1

                        Me.Label283.Visible = True
                        Me.TrackBar147.Visible = True
                        Me.NumericUpDown147.Visible = True

                        Me.Label283.Top = (intLop5 * 35) + 65
                        Me.TrackBar147.Top = (intLop5 * 35) + 65
                        Me.NumericUpDown147.Top = (intLop5 * 35) + 65

                        intLop5 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop5 * 35) + 65
                        Me.TrackBar149.Top = (intLop5 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop5 * 35) + 65
                        Me.Label278.Top = (intLop5 * 35) + 65

                        intLop5 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop5 * 35) + 65
                        Me.TrackBar141.Top = (intLop5 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop5 * 35) + 65
                        Me.Label276.Top = (intLop5 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 6 is the last function that shows the Label283 slider on row 2, and
                    ' it uses the same positions as function 2.
                    Case 6

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop6 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop6 += 1

                        Me.Label283.Visible = True
                        Me.TrackBar147.Visible = True
                        Me.NumericUpDown147.Visible = True

                        Me.Label283.Top = (intLop6 * 35) + 65
                        Me.TrackBar147.Top = (intLop6 * 35) + 65
                        Me.NumericUpDown147.Top = (intLop6 * 35) + 65

                        intLop6 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop6 * 35) + 65
                        Me.TrackBar149.Top = (intLop6 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop6 * 35) + 65
                        Me.Label278.Top = (intLop6 * 35) + 65

                        intLop6 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop6 * 35) + 65
                        Me.TrackBar141.Top = (intLop6 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop6 * 35) + 65
                        Me.Label276.Top = (intLop6 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 7 has no second-row slider, so the Label288 row moves up to row 2
                    ' (135) and the Label275 row to row 3 (170). The box is sized for three rows.
                    Case 7

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop7 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        ' Only one increment comes before the Label288 row, so intLop7 is 2 and
                        ' that row takes the 135 slot that other functions give to the second-row
                        ' slider.
                        intLop7 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop7 * 35) + 65
                        Me.TrackBar149.Top = (intLop7 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop7 * 35) + 65
                        Me.Label278.Top = (intLop7 * 35) + 65

                        ' intLop7 becomes 3, so the Label275 row goes to 170.
                        intLop7 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop7 * 35) + 65
                        Me.TrackBar141.Top = (intLop7 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop7 * 35) + 65
                        Me.Label276.Top = (intLop7 * 35) + 65

                        ' The length is 35 less than the four-row 240, which is exactly one row
                        ' spacing.
                        Call SetGrpBxLength(Me.GroupBox34, 205)

                    ' Functions 8 to 12 run identical steps, with the Label282, TrackBar146,
                    ' NumericUpDown146 slider as row 2 in place of the Label283 row. Rows 3 and 4
                    ' and the 240 length are the same as for functions 2 to 6.
                    Case 8

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop8 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop8 += 1

                        Me.Label282.Visible = True
                        Me.TrackBar146.Visible = True
                        Me.NumericUpDown146.Visible = True

                        ' intLop8 is 2 here, so Top = 135 for the Label282 row.
                        Me.Label282.Top = (intLop8 * 35) + 65
                        Me.TrackBar146.Top = (intLop8 * 35) + 65
                        Me.NumericUpDown146.Top = (intLop8 * 35) + 65

                        intLop8 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        ' intLop8 is 3 here, so the Label288 row goes to 170.
                        Me.Label288.Top = (intLop8 * 35) + 65
                        Me.TrackBar149.Top = (intLop8 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop8 * 35) + 65
                        Me.Label278.Top = (intLop8 * 35) + 65

                        intLop8 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        ' intLop8 is 4 here, so the Label275 row goes to 205.
                        Me.Label275.Top = (intLop8 * 35) + 65
                        Me.TrackBar141.Top = (intLop8 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop8 * 35) + 65
                        Me.Label276.Top = (intLop8 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 9 repeats function 8, with Label282 at 135, Label288 at 170 and
                    ' Label275 at 205.
                    Case 9

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop9 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop9 += 1

                        Me.Label282.Visible = True
                        Me.TrackBar146.Visible = True
                        Me.NumericUpDown146.Visible = True

                        Me.Label282.Top = (intLop9 * 35) + 65
                        Me.TrackBar146.Top = (intLop9 * 35) + 65
                        Me.NumericUpDown146.Top = (intLop9 * 35) + 65

                        intLop9 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop9 * 35) + 65
                        Me.TrackBar149.Top = (intLop9 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop9 * 35) + 65
                        Me.Label278.Top = (intLop9 * 35) + 65

                        intLop9 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop9 * 35) + 65
                        Me.TrackBar141.Top = (intLop9 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop9 * 35) + 65
                        Me.Label276.Top = (intLop9 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 10 is another copy of the function 8 layout.
                    Case 10

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop10 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop10 += 1

                        Me.Label282.Visible = True
                        Me.TrackBar146.Visible = True
                        Me.NumericUpDown146.Visible = True

                        Me.Label282.Top = (intLop10 * 35) + 65
                        Me.TrackBar146.Top = (intLop10 * 35) + 65
                        Me.NumericUpDown146.Top = (intLop10 * 35) + 65

                        intLop10 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop10 * 35) + 65
                        Me.TrackBar149.Top = (intLop10 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop10 * 35) + 65
                        Me.Label278.Top = (intLop10 * 35) + 65

                        intLop10 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop10 * 35) + 65
                        Me.TrackBar141.Top = (intLop10 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop10 * 35) + 65
                        Me.Label276.Top = (intLop10 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 11 is another copy of the function 8 layout.
                    Case 11

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop11 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop11 += 1

                        Me.Label282.Visible = True
                        Me.TrackBar146.Visible = True
                        Me.NumericUpDown146.Visible = True

                        Me.Label282.Top = (intLop11 * 35) + 65
                        Me.TrackBar146.Top = (intLop11 * 35) + 65
                        Me.NumericUpDown146.Top = (intLop11 * 35) + 65

                        intLop11 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop11 * 35) + 65
                        Me.TrackBar149.Top = (intLop11 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop11 * 35) + 65
                        Me.Label278.Top = (intLop11 * 35) + 65

                        intLop11 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop11 * 35) + 65
                        Me.TrackBar141.Top = (intLop11 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop11 * 35) + 65
                        Me.Label276.Top = (intLop11 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                    ' Function 12 is the highest index this method handles, and it repeats
                    ' function 8. Index 13 or higher would fall past this case and leave the box
                    ' unchanged.
                    Case 12

                        Call AllCompColdLoadA_GrpBx1_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx1_Height(100)

                        Dim intLop12 As Integer = 1

                        Me.Label281.Visible = True
                        Me.TrackBar145.Visible = True
                        Me.NumericUpDown145.Visible = True

                        intLop12 += 1

                        Me.Label282.Visible = True
                        Me.TrackBar146.Visible = True
                        Me.NumericUpDown146.Visible = True

                        Me.Label282.Top = (intLop12 * 35) + 65
                        Me.TrackBar146.Top = (intLop12 * 35) + 65
                        Me.NumericUpDown146.Top = (intLop12 * 35) + 65

                        intLop12 += 1

                        Me.Label288.Visible = True
                        Me.TrackBar149.Visible = True
                        Me.NumericUpDown149.Visible = True
                        Me.Label278.Visible = True

                        Me.Label288.Top = (intLop12 * 35) + 65
                        Me.TrackBar149.Top = (intLop12 * 35) + 65
                        Me.NumericUpDown149.Top = (intLop12 * 35) + 65
                        Me.Label278.Top = (intLop12 * 35) + 65

                        intLop12 += 1

                        Me.Label275.Visible = True
                        Me.TrackBar141.Visible = True
                        Me.NumericUpDown141.Visible = True
                        Me.Label276.Visible = True

                        Me.Label275.Top = (intLop12 * 35) + 65
                        Me.TrackBar141.Top = (intLop12 * 35) + 65
                        Me.NumericUpDown141.Top = (intLop12 * 35) + 65
                        Me.Label276.Top = (intLop12 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox34, 240)

                End Select

            Else

                ' Every negative index ends here and gets the same cleared rows and 100 length as
                ' index 0.
                Call AllCompColdLoadA_GrpBx1_UnVisible()
                Call SetAllCompColdLoadA_GrpBx1_Height(100)

                Call SetGrpBxLength(Me.GroupBox34, 100)

            End If 'If slctFncIdx > -1 Then

        Catch ex As Exception
            ' The condition is the constant False, so the message box never runs. An exception
            ' ends the method quietly, and some rows may already be shown or moved by then.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx1_Fnc()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "Comp Cold Load A"

    ''' <summary>
    ''' Status switch for GroupBox35's extra pair. Index 1 shows Label341 and ComboBox86, while
    ''' index 0 or any negative index hides them. Indexes 2 and above match no case, so the pair
    ''' keeps its current visibility.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx2_Sta(ByVal slctStaIdx As Integer)
        Try

            If slctStaIdx > -1 Then

                Select Case slctStaIdx

                    Case 0

                        Me.Label341.Visible = False
                        Me.ComboBox86.Visible = False

                    Case 1

                        Me.Label341.Visible = True
                        Me.ComboBox86.Visible = True

                End Select

            Else

                ' A negative index hides the pair, giving the same result as index 0.
                Me.Label341.Visible = False
                Me.ComboBox86.Visible = False

            End If 'If slctStaIdx > -1 Then

        Catch ex As Exception
            ' This is the same constant-False guard, so a failure in this method is not reported.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx2_Sta()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox35 for the function index slctFncIdx, with at most two slider rows. Indexes
    ''' 1 to 12 show row 1 (Label289, TrackBar143, NumericUpDown143) at its existing position. When
    ''' a second row is shown it sits at 2 * 35 + 65 = 135. The box length is 100 with no rows, 150
    ''' with one row and 200 with two, and indexes above 12 change nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then

                Select Case slctFncIdx

                    ' Index 0 empties the box and passes the 100 length, the same as the
                    ' negative-index branch.
                    Case 0

                        ' Hiding all rows first stops a second row left by an earlier function
                        ' from staying visible when the new function shows fewer rows.
                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Call SetGrpBxLength(Me.GroupBox35, 100)

                    ' As in GroupBox34, function 1 uses its own second row (Label292, TrackBar151,
                    ' NumericUpDown151, plus Label293) and sets no Top for it. Those controls stay
                    ' where they already are while the box grows to 200.
                    Case 1

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop1 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop1 += 1

                        Me.Label292.Visible = True
                        Me.TrackBar151.Visible = True
                        Me.NumericUpDown151.Visible = True

                        Me.Label293.Visible = True

                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Functions 2 to 6 show the Label291 slider as row 2 and use a box length of
                    ' 200.
                    Case 2

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop2 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop2 += 1

                        Me.Label291.Visible = True
                        Me.TrackBar150.Visible = True
                        Me.NumericUpDown150.Visible = True

                        ' intLop2 is 2 here, so the Label291 row goes to 135, one 35-pixel step
                        ' below where row 1 sits in GroupBox34's formula.
                        Me.Label291.Top = (intLop2 * 35) + 65
                        Me.TrackBar150.Top = (intLop2 * 35) + 65
                        Me.NumericUpDown150.Top = (intLop2 * 35) + 65


                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 3 repeats function 2, with Label291 at 135 and a length of 200.
                    Case 3

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop3 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop3 += 1

                        Me.Label291.Visible = True
                        Me.TrackBar150.Visible = True
                        Me.NumericUpDown150.Visible = True

                        Me.Label291.Top = (intLop3 * 35) + 65
                        Me.TrackBar150.Top = (intLop3 * 35) + 65
                        Me.NumericUpDown150.Top = (intLop3 * 35) + 65


                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 4 repeats function 2.
                    Case 4

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop4 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop4 += 1

                        Me.Label291.Visible = True
                        Me.TrackBar150.Visible = True
                        Me.NumericUpDown150.Visible = True

                        Me.Label291.Top = (intLop4 * 35) + 65
                        Me.TrackBar150.Top = (intLop4 * 35) + 65
                        Me.NumericUpDown150.Top = (intLop4 * 35) + 65


                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 5 repeats function 2.
                    Case 5
                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop5 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop5 += 1

                        Me.Label291.Visible = True
                        Me.TrackBar150.Visible = True
                        Me.NumericUpDown150.Visible = True

                        Me.Label291.Top = (intLop5 * 35) + 65
                        Me.TrackBar150.Top = (intLop5 * 35) + 65
                        Me.NumericUpDown150.Top = (intLop5 * 35) + 65


                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 6 repeats function 2 and is the last function that uses the
                    ' Label291 row.
                    Case 6

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop6 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop6 += 1

                        Me.Label291.Visible = True
                        Me.TrackBar150.Visible = True
                        Me.NumericUpDown150.Visible = True

                        Me.Label291.Top = (intLop6 * 35) + 65
                        Me.TrackBar150.Top = (intLop6 * 35) + 65
                        Me.NumericUpDown150.Top = (intLop6 * 35) + 65


                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 7 shows only row 1, just as it leaves out the second-row slider in
                    ' GroupBox34. Because only one row is shown, the box length is 150.
                    Case 7

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop7 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        ' 150 is 50 less than the two-row 200, so the step per row in this box
                        ' differs from the 35 used between GroupBox34's three-row and four-row
                        ' lengths.
                        Call SetGrpBxLength(Me.GroupBox35, 150)

                    ' Functions 8 to 12 show the Label290 slider as row 2, again at 135, with a
                    ' box length of 200.
                    Case 8

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop8 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop8 += 1

                        Me.Label290.Visible = True
                        Me.TrackBar144.Visible = True
                        Me.NumericUpDown144.Visible = True

                        ' intLop8 is 2 here, so Top = 2 * 35 + 65 = 135.
                        Me.Label290.Top = (intLop8 * 35) + 65
                        Me.TrackBar144.Top = (intLop8 * 35) + 65
                        Me.NumericUpDown144.Top = (intLop8 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 9 repeats function 8.
                    Case 9

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop9 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop9 += 1

                        Me.Label290.Visible = True
                        Me.TrackBar144.Visible = True
                        Me.NumericUpDown144.Visible = True

                        Me.Label290.Top = (intLop9 * 35) + 65
                        Me.TrackBar144.Top = (intLop9 * 35) + 65
                        Me.NumericUpDown144.Top = (intLop9 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 10 repeats function 8.
                    Case 10

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop10 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop10 += 1

                        Me.Label290.Visible = True
                        Me.TrackBar144.Visible = True
                        Me.NumericUpDown144.Visible = True

                        Me.Label290.Top = (intLop10 * 35) + 65
                        Me.TrackBar144.Top = (intLop10 * 35) + 65
                        Me.NumericUpDown144.Top = (intLop10 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 11 repeats function 8.
                    Case 11

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop11 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop11 += 1

                        Me.Label290.Visible = True
                        Me.TrackBar144.Visible = True
                        Me.NumericUpDown144.Visible = True

                        Me.Label290.Top = (intLop11 * 35) + 65
                        Me.TrackBar144.Top = (intLop11 * 35) + 65
                        Me.NumericUpDown144.Top = (intLop11 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox35, 200)

                    ' Function 12 repeats function 8 and is the highest index handled for this
                    ' box.
                    Case 12

                        Call AllCompColdLoadA_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx2_Height(100)

                        Dim intLop12 As Integer = 1

                        Me.Label289.Visible = True
                        Me.TrackBar143.Visible = True
                        Me.NumericUpDown143.Visible = True

                        intLop12 += 1

                        Me.Label290.Visible = True
                        Me.TrackBar144.Visible = True
                        Me.NumericUpDown144.Visible = True

                        Me.Label290.Top = (intLop12 * 35) + 65
                        Me.TrackBar144.Top = (intLop12 * 35) + 65
                        Me.NumericUpDown144.Top = (intLop12 * 35) + 65

                        Call SetGrpBxLength(Me.GroupBox35, 200)

                End Select

            Else

                ' A negative index gives the empty, 100-length box, the same result as index 0.
                Call AllCompColdLoadA_GrpBx2_UnVisible()
                Call SetAllCompColdLoadA_GrpBx2_Height(100)

                Call SetGrpBxLength(Me.GroupBox35, 100)

            End If

        Catch ex As Exception
            ' The message box is never shown because the condition is the constant False.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx2_Fnc()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Status switch for GroupBox36's extra pair, Label344 and ComboBox89, following the same rule
    ''' as the GroupBox35 switch. Index 1 shows the pair, index 0 or any negative index hides it,
    ''' and index 2 or higher leaves it unchanged.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx3_Sta(ByVal slctStaIdx As Integer)
        Try

            If slctStaIdx > -1 Then

                Select Case slctStaIdx

                    Case 0

                        Me.Label344.Visible = False
                        Me.ComboBox89.Visible = False

                    Case 1

                        Me.Label344.Visible = True
                        Me.ComboBox89.Visible = True

                End Select

            Else

                ' A negative index hides Label344 and ComboBox89.
                Me.Label344.Visible = False
                Me.ComboBox89.Visible = False

            End If 'If slctStaIdx > -1 Then

        Catch ex As Exception
            ' Exceptions here are also swallowed without a message.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx3_Sta()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox36, which handles only function indexes 0 and 1. Index 1 shows two slider
    ''' rows and sizes the box to 170, while index 0 or any negative index empties it to 100.
    ''' Indexes 2 and above match no case, so the controls and the box length stay as the previous
    ''' call left them.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx3_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then

                Select Case slctFncIdx

                    Case 0

                        ' As in the other boxes, clearing comes first so that only the rows turned
                        ' on below end up visible.
                        Call AllCompColdLoadA_GrpBx3_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx3_Height(100)
                        Call SetGrpBxLength(Me.GroupBox36, 100)

                    Case 1

                        Call AllCompColdLoadA_GrpBx3_UnVisible()
                        Call SetAllCompColdLoadA_GrpBx3_Height(100)
                        Dim intLop1 As Integer = 1

                        Me.Label279.Visible = True
                        Me.TrackBar142.Visible = True
                        Me.NumericUpDown142.Visible = True

                        intLop1 += 1

                        ' No Top is assigned in this case, so both rows keep their current
                        ' positions and only their visibility and the box length change.
                        Me.Label295.Visible = True
                        Me.TrackBar154.Visible = True
                        Me.NumericUpDown154.Visible = True

                        ' Label296 is shown together with the second slider row, in the same way
                        ' as Label285 and Label293 in the other boxes' function 1.
                        Me.Label296.Visible = True

                        ' 170 is a fixed value for this box's two-row layout and is not computed
                        ' from the 35-pixel row spacing. GroupBox35 uses 200 for two rows.
                        Call SetGrpBxLength(Me.GroupBox36, 170)

                End Select

            Else

                ' A negative index clears the rows and sets the length to 100, the same as index
                ' 0.
                Call AllCompColdLoadA_GrpBx3_UnVisible()
                Call SetAllCompColdLoadA_GrpBx3_Height(100)
                Call SetGrpBxLength(Me.GroupBox36, 100)

            End If 'If slctFncIdx > -1 Then

        Catch ex As Exception
            ' A failure in this method is not reported, because the message box line never runs.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx3_Fnc()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Status switch for Label347 and ComboBox92, following the same rule as the other status
    ''' switches. Index 1 shows the pair, index 0 or any negative index hides it, and index 2 or
    ''' higher leaves it as it is.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx4_Sta(ByVal slctStaIdx As Integer)
        Try

            If slctStaIdx > -1 Then

                Select Case slctStaIdx

                    Case 0

                        Me.Label347.Visible = False
                        Me.ComboBox92.Visible = False

                    Case 1

                        Me.Label347.Visible = True
                        Me.ComboBox92.Visible = True

                End Select

            Else

                ' A negative index hides Label347 and ComboBox92.
                Me.Label347.Visible = False
                Me.ComboBox92.Visible = False

            End If 'If slctStaIdx > -1 Then

        Catch ex As Exception
            ' This is the same constant-False guard, so an exception ends the method with no
            ' message.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx4_Sta()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Comp Cold Load B"

#End Region

#Region "Comp Cold Load C"

#End Region

End Class
End Namespace
