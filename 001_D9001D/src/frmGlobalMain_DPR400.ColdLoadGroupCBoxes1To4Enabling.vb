Option Strict Off
Option Explicit On
Imports D9001D.MBVariable
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows and places the parameter rows of GroupBox45 for the chosen function index, then sets
    ''' the group length. Rows sit 35 pixels apart, with Top = i * 35 + 65: slot 2 = 135, slot 3 =
    ''' 170, slot 4 = 205. Index 0 and negative indices hide every row and set the length to 100.
    ''' Indices above 12 match no inner case, so visibility, positions and length stay as they were.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        Dim i As Integer

        ' If an exception occurs partway through, the visibility and Top changes already made stay
        ' in place, and the caller is not told.
        Try
            Select Case slctFncIdx
                ' Only indices of 0 and above reach the inner Select. The upper bound is set by
                ' the inner cases, not by this test.
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0

                            ' Every case first hides all rows, so controls shown for the previous
                            ' index do not stay visible. Each case then turns on only its own
                            ' rows. These Visible = True lines must stay after this call, or the
                            ' call would hide them again.
                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)
                            ' Case 0 makes the same three calls as Case Else, so index 0 and any
                            ' negative index both leave an empty group of length 100.
                            SetGrpBxLength(GroupBox45, 100)
                        Case 1

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            ' The first row (i = 1) never gets a Top value in any case, so it
                            ' keeps its current position. The formula would give it 1 * 35 + 65 =
                            ' 100.
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//FLIP FALOP Reversed
                            i += 1
                            ' This second row (the Label335 set) gets no Top here, so it keeps its
                            ' current position. The i += 1 above still counts it, so the next row
                            ' lands in slot 3. Cases 2 to 6 differ here: they place their second
                            ' row at 135.
                            Label335.Visible = True 'Component Trainer Cold Load Change Group Box 5 Reversed Current Variable Check Box
                            TrackBar181.Visible = True 'Component Trainer Cold Load Change Group Box 5 Reversed Current Parameter Trackbar 2
                            NumericUpDown181.Visible = True 'Component Trainer Cold Load Change Group Box 5 Reversed Current Minimum Limit
                            Label336.Visible = True 'Component Trainer Cold Load Change Group Box 5 Reversed Current Parameter Check Box

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            ' All controls of one row get the same Top so they line up across the
                            ' row. Here i = 3, so 3 * 35 + 65 = 170.
                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            ' Slot 4 is at 4 * 35 + 65 = 205. The group length of 240 set after
                            ' this row is 205 + 35, one row pitch below this row's top.
                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        ' Cases 2 to 6 are identical: the Label332 set in slot 1, the Label334 set
                        ' at 135, the Label337 set at 170 and the Label329 set at 205, with group
                        ' length 240.
                        Case 2

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//FLIP FALOP Reversed
                            i += 1
                            ' From Case 2 on, the second row is the Label334 set. It is placed at
                            ' 2 * 35 + 65 = 135, unlike the second row in Case 1, which is not
                            ' moved.
                            Label334.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label334.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 3

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//FLIP FALOP Reversed
                            i += 1
                            Label334.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label334.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 4

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//FLIP FALOP Reversed
                            i += 1
                            Label334.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label334.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 5

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//FLIP FALOP Reversed
                            i += 1
                            Label334.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label334.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 6

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//FLIP FALOP Reversed
                            i += 1
                            Label334.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label334.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown180.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        ' Case 7 shows three rows, not four. The Label337 set moves up to slot 2
                        ' (135) and the Label329 set to slot 3 (170). The group is sized for three
                        ' rows.
                        Case 7

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 205)
                        ' Cases 8 to 12 are identical: the Label332 set in slot 1, the Label333
                        ' set at 135, the Label337 set at 170 and the Label329 set at 205, with
                        ' group length 240.
                        Case 8

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            i += 1
                            Label333.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label333.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 9

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            i += 1
                            Label333.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label333.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 10

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            i += 1
                            Label333.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label333.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 11

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            i += 1
                            Label333.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label333.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                        Case 12

                            AllCompColdLoadC_GrpBx1_UnVisible()
                            SetAllCompColdLoadC_GrpBx1_Height(100)

                            '//FLIP FALOP Forward
                            i = 1
                            Label332.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown178.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            i += 1
                            Label333.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label333.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown179.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            i += 1
                            Label337.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Visible = True 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            Label337.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Variable Check Box
                            TrackBar182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Trackbar 2
                            NumericUpDown182.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Minimum Limit
                            Label331.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 6 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: START
                            i += 1
                            Label329.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            Label329.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown177.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label328.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            '//LOAD MACHINE COMMAND: END
                            SetGrpBxLength(GroupBox45, 240)
                    End Select
                ' Any negative index, such as -1, hides every row and sets the length to 100, the
                ' same as index 0.
                Case Else
                    AllCompColdLoadC_GrpBx1_UnVisible()
                    SetAllCompColdLoadC_GrpBx1_Height(100)
                    SetGrpBxLength(GroupBox45, 100)
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx1_Fnc()" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the Label343 and ComboBox88 pair only for index 1. Index 0 and negative indices hide
    ''' the pair. Indices above 1 match no inner case, so the pair keeps whatever visibility it had.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx2_Sta(ByVal slctStaIdx As Integer)
        Try
            Select Case slctStaIdx
                Case Is > -1
                    Select Case slctStaIdx
                        Case 0
                            Label343.Visible = False 'Component Trainer Cold Load Change Group Box 2 Reversed Current Status Check Box
                            ComboBox88.Visible = False 'Component Trainer Cold Load Change Group Box 2 Reversed Current Status Check Box
                        Case 1
                            Label343.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Status Check Box
                            ComboBox88.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Status Check Box
                    End Select
                Case Else
                    Label343.Visible = False 'Component Trainer Cold Load Change Group Box 2 Reversed Current Status Check Box
                    ComboBox88.Visible = False 'Component Trainer Cold Load Change Group Box 2 Reversed Current Status Check Box
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx2_Sta()" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows and places the parameter rows of GroupBox44 for the chosen function index. There are
    ''' at most two rows, and the second uses the same formula: 2 * 35 + 65 = 135. Every index from
    ''' 1 to 12 sets the group length to 200, except 7 (one row), which sets 150. Index 0 and
    ''' negative indices set it to 100. Indices above 12 change nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        Dim i As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0

                            ' Hiding every row first keeps rows from the previous index from
                            ' staying visible. The Visible = True lines below must stay after this
                            ' call.
                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            SetGrpBxLength(GroupBox44, 100)
                        Case 1

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//DI ODE Forward
                            i += 1
                            ' In Case 1 the second row (the Label326 set) gets no Top, so it keeps
                            ' its current position. i reaches 2 but nothing reads it, and the
                            ' group length is 200 as in the other two-row cases.
                            Label326.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Variable Check Box
                            TrackBar176.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Trackbar 2
                            NumericUpDown176.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Minimum Limit
                            Label327.Visible = True 'Component Trainer Cold Load Change Group Box 4 Forward Current Parameter Check Box

                            SetGrpBxLength(GroupBox44, 200)
                        Case 2

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NOT GATE Forward
                            i += 1
                            ' Cases 2 to 6 are identical: the Label323 set in slot 1 and the
                            ' Label325 set at 2 * 35 + 65 = 135.
                            Label325.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label325.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 3

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NOT GATE Forward
                            i += 1
                            Label325.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label325.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 4

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NOT GATE Forward
                            i += 1
                            Label325.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label325.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 5

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NOT GATE Forward
                            i += 1
                            Label325.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label325.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 6

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NOT GATE Forward
                            i += 1
                            Label325.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Visible = True 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            Label325.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Variable Check Box
                            TrackBar175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Parameter Trackbar 2
                            NumericUpDown175.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 3 Forward Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        ' Case 7 shows only the first row, so the group is sized for one row.
                        Case 7

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 150)
                        ' Cases 8 to 12 are identical: the Label323 set in slot 1 and the Label324
                        ' set at 2 * 35 + 65 = 135.
                        Case 8

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NAND GATE Reversed
                            i += 1
                            Label324.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label324.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 9

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NAND GATE Reversed
                            i += 1
                            Label324.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label324.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 10

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NAND GATE Reversed
                            i += 1
                            Label324.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label324.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 11

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NAND GATE Reversed
                            i += 1
                            Label324.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label324.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                        Case 12

                            AllCompColdLoadC_GrpBx2_UnVisible()
                            SetAllCompColdLoadC_GrpBx2_Height(100)

                            '//OR GATE Forward
                            i = 1
                            Label323.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            TrackBar173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown173.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//NAND GATE Reversed
                            i += 1
                            Label324.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            Label324.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown174.Top = (i * 35) + 65 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            SetGrpBxLength(GroupBox44, 200)
                    End Select
                Case Else
                    AllCompColdLoadC_GrpBx2_UnVisible()
                    SetAllCompColdLoadC_GrpBx2_Height(100)
                    SetGrpBxLength(GroupBox44, 100)
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx2_Fnc()" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the Label346 and ComboBox91 pair only for index 1. Index 0 and negative indices hide
    ''' the pair. Indices above 1 leave it as it was.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx3_Sta(ByVal slctStaIdx As Integer)
        Try
            Select Case slctStaIdx
                Case Is > -1
                    Select Case slctStaIdx
                        Case 0
                            Label346.Visible = False 'Component Trainer Cold Load Change Group Box 3 Reversed Current Status Check Box
                            ComboBox91.Visible = False 'Component Trainer Cold Load Change Group Box 3 Reversed Current Status Check Box
                        Case 1
                            Label346.Visible = True 'Component Trainer Cold Load Change Group Box 3 Reversed Current Status Check Box
                            ComboBox91.Visible = True 'Component Trainer Cold Load Change Group Box 3 Reversed Current Status Check Box
                    End Select
                Case Else
                    Label346.Visible = False 'Component Trainer Cold Load Change Group Box 3 Reversed Current Status Check Box
                    ComboBox91.Visible = False 'Component Trainer Cold Load Change Group Box 3 Reversed Current Status Check Box
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx3_Sta()" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the rows of GroupBox43 for the chosen function index. Only indices 0 and 1 have a
    ''' case. Index 1 sets the group length to 170, while 0 and negative indices hide everything and
    ''' set it to 100. Indices of 2 and above leave the group as it was.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx3_Fnc(ByVal slctFncIdx As Integer)

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0

                            ' Hiding every row first keeps rows from the previous index from
                            ' staying visible.
                            AllCompColdLoadC_GrpBx3_UnVisible()
                            SetAllCompColdLoadC_GrpBx3_Height(100)
                            SetGrpBxLength(GroupBox43, 100)
                        Case 1

                            AllCompColdLoadC_GrpBx3_UnVisible()
                            SetAllCompColdLoadC_GrpBx3_Height(100)

                            '//DI ODE Forward
                            Label319.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Variable Check Box
                            ' No row in this method gets a Top value, so every shown control keeps
                            ' its current position. That is why this method has no row counter.
                            ' Shown for index 1: the Label319 set, the Label320 set, and Label321
                            ' on its own.
                            TrackBar171.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Parameter Trackbar 2
                            NumericUpDown171.Visible = True 'Component Trainer Cold Load Change Group Box 1 Forward Current Minimum Limit

                            '//DI ODE Reversed
                            Label320.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Variable Check Box
                            TrackBar172.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Parameter Trackbar 2
                            NumericUpDown172.Visible = True 'Component Trainer Cold Load Change Group Box 2 Reversed Current Minimum Limit

                            '//END
                            Label321.Visible = True 'Component Trainer Cold Load Change Group Box 5 Forward Current Variable Check Box

                            SetGrpBxLength(GroupBox43, 170)
                    End Select
                Case Else
                    AllCompColdLoadC_GrpBx3_UnVisible()
                    SetAllCompColdLoadC_GrpBx3_Height(100)
                    SetGrpBxLength(GroupBox43, 100)
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx3_Fnc()" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the Label349 and ComboBox94 pair only for index 1. Index 0 and negative indices hide
    ''' the pair. Indices above 1 leave it as it was.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx4_Sta(ByVal slctStaIdx As Integer)
        Try
            Select Case slctStaIdx
                Case Is > -1
                    Select Case slctStaIdx
                        Case 0
                            Label349.Visible = False 'Component Trainer Cold Load Change Group Box 4 Reversed Current Status Check Box
                            ComboBox94.Visible = False 'Component Trainer Cold Load Change Group Box 4 Reversed Current Status Check Box
                        Case 1
                            Label349.Visible = True 'Component Trainer Cold Load Change Group Box 4 Reversed Current Status Check Box
                            ComboBox94.Visible = True 'Component Trainer Cold Load Change Group Box 4 Reversed Current Status Check Box
                    End Select
                Case Else
                    Label349.Visible = False 'Component Trainer Cold Load Change Group Box 4 Reversed Current Status Check Box
                    ComboBox94.Visible = False 'Component Trainer Cold Load Change Group Box 4 Reversed Current Status Check Box
            End Select
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadC_GrpBx4_Sta()" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
