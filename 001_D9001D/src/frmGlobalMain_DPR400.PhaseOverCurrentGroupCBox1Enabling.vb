' Shows and arranges the rows of GroupBox12 according to which entry is picked in a combobox. The
' index is passed in as slctFncIdx, and each layout is chosen by a Select Case on it. Every branch
' first makes the same reset call with a height of 65. It then turns on its own rows and stacks
' them with a running row counter at 35-pixel spacing, starting from 65. Last, it passes a length
' for GroupBox12 to SetGrpBxLength. Indexes 2 to 6 share one layout and 8 to 12 share another, so
' each of those cases repeats the same steps.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Change Enable edit groupbox if some information are selected in combobox or not
    ''' </summary>
    ''' <param name="slctFncIdx">
    ''' Index of selected information in combobox
    '''</param>
    Private Sub ChngEnableCompPhsOvCurrC_GrpBx1(ByVal slctFncIdx As Integer)
        ' Any exception from the layout calls below is caught and dropped. The caller never sees
        ' an error, and any controls already shown or moved before the failure stay as they are.
        Try
            ' A ComboBox reports -1 as its SelectedIndex when nothing is selected, so that value
            ' leaves the group box untouched. Indexes above 12 also match no Case below and change
            ' nothing, not even the reset.
            If slctFncIdx > -1 Then
                ' Layouts by index: 0 has no rows after the reset; 1 and 7 have four rows; 2 to 6
                ' have five; 8 to 12 have six. The cases inside each group are line-for-line
                ' copies, so a change to one must be made to all of them.
                Select Case slctFncIdx
                    ' Index 0 only runs the reset and sets the length, so no rows are turned on by
                    ' this method for it.
                    Case 0
                        ' Each branch opens with this reset and the height value 65. Every layout
                        ' is therefore built from the same starting point, whatever index was
                        ' shown before.
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)
                        ' 80 is the smallest length passed in this method and matches the layout
                        ' with no rows added.
                        SetGrpBxLength(GroupBox12, 80)
                    Case 1
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        ' i is the row counter. A row placed at counter i gets Top = i * 35 + 65,
                        ' so row 0 sits at 65 and each following row is 35 lower.
                        Dim i As Integer = 0

                        ' Row 0 (Label92 with ComboBox27) is only made visible; its Top is not
                        ' assigned here, so it keeps its current position. The counter still
                        ' advances so that later rows are placed below it.
                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        ' Row 1 (Label94, TrackBar53, NumericUpDown53) is also only shown and not
                        ' moved. The counter becomes 2 after it.
                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' Third row for index 1. Its Top is not assigned in this branch, so it
                        ' stays wherever it already sits. Setting Label90.Visible a second time
                        ' has no further effect.
                        Label90.Visible = True
                        TrackBar52.Visible = True
                        NumericUpDown52.Visible = True
                        Label90.Visible = True
                        i += 1

                        ' The Label83 row is always the last row in every layout except index 0.
                        ' Here the counter is 3, so Top = 3 * 35 + 65 = 170. Label84 is moved with
                        ' it and shares the same line.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        ' 240 is passed for this four-row layout. Index 7 uses the same value, and
                        ' the five-row layout of indexes 2 to 6 does too.
                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 2 builds five rows: the two fixed top rows, then the Label89, Label86
                    ' and Label83 rows.
                    Case 2
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        ' The counter restarts at 0 in every branch, so no position carries over
                        ' from a previous call.
                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The counter is 2 here, so the Label89 row goes to 2 * 35 + 65 = 135,
                        ' directly below row 1.
                        Label89.Visible = True
                        TrackBar51.Visible = True
                        NumericUpDown51.Visible = True
                        Label89.Top = (i * 35) + 65
                        TrackBar51.Top = (i * 35) + 65
                        NumericUpDown51.Top = (i * 35) + 65
                        i += 1

                        ' The counter is 3, so the Label86 row goes to 170.
                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The counter is 4, so the closing Label83 row moves down to 4 * 35 + 65 =
                        ' 205. In index 1 the same row sat at 170.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        ' The five-row layout still passes 240. Only the six-row layouts pass a
                        ' larger value.
                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 3 repeats index 2 exactly: Label89 at 135, Label86 at 170, Label83 at
                    ' 205, length 240.
                    Case 3
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' Same placement as in index 2: the counter is 2, giving 135.
                        Label89.Visible = True
                        TrackBar51.Visible = True
                        NumericUpDown51.Visible = True
                        Label89.Top = (i * 35) + 65
                        TrackBar51.Top = (i * 35) + 65
                        NumericUpDown51.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The closing row lands at 205 because four rows come before it.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 4 is another copy of the index 2 layout, with the same rows, positions
                    ' and length.
                    Case 4
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' Same counter values as in index 2 give the same Top of 135 for the
                        ' Label89 row.
                        Label89.Visible = True
                        TrackBar51.Visible = True
                        NumericUpDown51.Visible = True
                        Label89.Top = (i * 35) + 65
                        TrackBar51.Top = (i * 35) + 65
                        NumericUpDown51.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The counter is 4 here as well, so Label83 and Label84 sit at 205.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 5 also reproduces the index 2 layout unchanged.
                    Case 5
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The Label89 row at counter 2 gives Top 135.
                        Label89.Visible = True
                        TrackBar51.Visible = True
                        NumericUpDown51.Visible = True
                        Label89.Top = (i * 35) + 65
                        TrackBar51.Top = (i * 35) + 65
                        NumericUpDown51.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The closing row again lands at 205.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 6 is the last of the five-row group and matches index 2 line for line.
                    Case 6
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The counter is 2, so the Label89 row is at 135.
                        Label89.Visible = True
                        TrackBar51.Visible = True
                        NumericUpDown51.Visible = True
                        Label89.Top = (i * 35) + 65
                        TrackBar51.Top = (i * 35) + 65
                        NumericUpDown51.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The counter is 4, so the Label83 row is at 205.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 7 has four rows, like index 1. Its third row is the Label87 row
                    ' instead of the Label90 row, and unlike index 1 that row is positioned
                    ' explicitly.
                    Case 7
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The counter is 2, so the Label87 row goes to 135.
                        Label87.Visible = True
                        TrackBar49.Visible = True
                        NumericUpDown49.Visible = True
                        Label87.Top = (i * 35) + 65
                        TrackBar49.Top = (i * 35) + 65
                        NumericUpDown49.Top = (i * 35) + 65
                        i += 1

                        ' Only one row comes after the top two here, so the closing row sits at 3
                        ' * 35 + 65 = 170.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        ' The four-row layout passes 240, as index 1 does.
                        SetGrpBxLength(GroupBox12, 240)
                    ' Index 8 builds the tallest layout, with six rows. After the top two come the
                    ' Label88, Label86, Label85 and Label83 rows. Indexes 9 to 12 copy it exactly.
                    Case 8
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The counter is 2, so the Label88 row is placed at 135.
                        Label88.Visible = True
                        TrackBar50.Visible = True
                        NumericUpDown50.Visible = True
                        Label88.Top = (i * 35) + 65
                        TrackBar50.Top = (i * 35) + 65
                        NumericUpDown50.Top = (i * 35) + 65
                        i += 1

                        ' The counter is 3, so the Label86 row is at 170.
                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The Label85 row pairs a label with ComboBox26 instead of a trackbar and
                        ' number box. At counter 4 its Top is 205.
                        Label85.Visible = True
                        ComboBox26.Visible = True
                        Label85.Top = (i * 35) + 65
                        ComboBox26.Top = (i * 35) + 65
                        i += 1

                        ' With five rows above it, the closing row is at 5 * 35 + 65 = 240. This
                        ' is the lowest Top set anywhere in this method.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        ' 280 is passed for the six-row layout, 40 more than the value used for
                        ' four or five rows.
                        SetGrpBxLength(GroupBox12, 280)
                    ' Index 9 repeats the index 8 layout unchanged.
                    Case 9
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The Label88 row at counter 2 gives 135.
                        Label88.Visible = True
                        TrackBar50.Visible = True
                        NumericUpDown50.Visible = True
                        Label88.Top = (i * 35) + 65
                        TrackBar50.Top = (i * 35) + 65
                        NumericUpDown50.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The Label85 and ComboBox26 row at counter 4 gives 205.
                        Label85.Visible = True
                        ComboBox26.Visible = True
                        Label85.Top = (i * 35) + 65
                        ComboBox26.Top = (i * 35) + 65
                        i += 1

                        ' The closing row at counter 5 gives 240.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 280)
                    ' Index 10 is another copy of the index 8 layout.
                    Case 10
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The Label88 row is placed at 135, the same as in index 8.
                        Label88.Visible = True
                        TrackBar50.Visible = True
                        NumericUpDown50.Visible = True
                        Label88.Top = (i * 35) + 65
                        TrackBar50.Top = (i * 35) + 65
                        NumericUpDown50.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        Label85.Visible = True
                        ComboBox26.Visible = True
                        Label85.Top = (i * 35) + 65
                        ComboBox26.Top = (i * 35) + 65
                        i += 1

                        ' The Label83 row ends at 240 after five rows.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 280)
                    ' Index 11 repeats the six-row layout from index 8.
                    Case 11
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The counter is 2, so the Label88 row is at 135.
                        Label88.Visible = True
                        TrackBar50.Visible = True
                        NumericUpDown50.Visible = True
                        Label88.Top = (i * 35) + 65
                        TrackBar50.Top = (i * 35) + 65
                        NumericUpDown50.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        Label85.Visible = True
                        ComboBox26.Visible = True
                        Label85.Top = (i * 35) + 65
                        ComboBox26.Top = (i * 35) + 65
                        i += 1

                        ' The closing row is at 240, as in the other six-row cases.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        SetGrpBxLength(GroupBox12, 280)
                    ' Index 12 is the highest index handled. It matches index 8, and anything
                    ' larger falls through the Select with no change.
                    Case 12
                        AllCompPhsOvCurrC_GrpBx1_UnVisible()
                        SetAllCompPhsOvCurrC_GrpBx1_Height(65)

                        Dim i As Integer = 0

                        Label92.Visible = True
                        ComboBox27.Visible = True
                        i += 1

                        Label94.Visible = True
                        TrackBar53.Visible = True
                        NumericUpDown53.Visible = True
                        i += 1

                        ' The Label88 row is placed at 135 from counter 2.
                        Label88.Visible = True
                        TrackBar50.Visible = True
                        NumericUpDown50.Visible = True
                        Label88.Top = (i * 35) + 65
                        TrackBar50.Top = (i * 35) + 65
                        NumericUpDown50.Top = (i * 35) + 65
                        i += 1

                        Label86.Visible = True
                        TrackBar48.Visible = True
                        NumericUpDown48.Visible = True
                        Label86.Top = (i * 35) + 65
                        TrackBar48.Top = (i * 35) + 65
                        NumericUpDown48.Top = (i * 35) + 65
                        i += 1

                        ' The Label85 row is at 205 from counter 4.
                        Label85.Visible = True
                        ComboBox26.Visible = True
                        Label85.Top = (i * 35) + 65
                        ComboBox26.Top = (i * 35) + 65
                        i += 1

                        ' The last row is at 240 from counter 5.
                        Label83.Visible = True
                        TrackBar47.Visible = True
                        NumericUpDown47.Visible = True
                        Label84.Visible = True
                        Label83.Top = (i * 35) + 65
                        TrackBar47.Top = (i * 35) + 65
                        NumericUpDown47.Top = (i * 35) + 65
                        Label84.Top = (i * 35) + 65

                        ' The six-row length of 280 closes the highest handled index.
                        SetGrpBxLength(GroupBox12, 280)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
