' Rebuilds the layout of three settings group boxes on the main form whenever a function index is
' chosen for each of them: for a given index, a method hides every control in its box, shows the
' rows that function uses and resizes the box. GroupBox6 has thirteen handled indices and stacks
' its rows by a counter so that the box's height matches the number of rows shown. GroupBox7 and
' GroupBox5 handle just an idle index and one active index. Each method swallows any exception and
' ignores negative indices, so a bad call leaves the box as it was.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out GroupBox6 for the chosen function index. Each handled case starts from a blank
    ''' state by hiding every control in the box, then turns rows back on one at a time. From the
    ''' third row on, each row's Top is moved to (row number × 35) + 65, so rows sit 35 pixels apart
    ''' from a base of 65. It finishes by setting the box length to fit the rows shown: 80 for idle,
    ''' 240 for up to four rows and 280 for five.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrB_GrpBx2(slctFncIdx As Integer)
        ' Any exception from the helpers or the control updates is caught and discarded with no
        ' logging, so a failure part way through can leave some rows shown and the box at its old
        ' size.
        Try
            ' Negative indices skip the whole Select and leave the current layout untouched.
            If slctFncIdx > -1 Then
                ' Indices above 12 match no Case and also leave the layout as it was; only 0 to 12
                ' change anything.
                Select Case slctFncIdx
                    ' Idle shows no rows: everything is hidden and the box shrinks to 80.
                    Case 0 'Idle
                        ' Hiding everything first is needed because rows left over from the
                        ' previous selection would stay visible otherwise; each case then makes
                        ' visible just the rows it needs.
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        ' The argument 65 is the same base offset that the Top formula adds to
                        ' each row below.
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox6, 80)
                    ' Function 1 shows four rows: combo row, Label43 row, Label39 row and Label32
                    ' row.
                    Case 1
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        ' LblCount is the zero-based row number of the row being placed; it is
                        ' raised before each row after the first, so the nth row shown gets the
                        ' value n-1.
                        Dim LblCount As Integer = 0

                        ' Row 0, the Label41 / ComboBox12 pair, is made visible without a Top
                        ' assignment and keeps its current position.
                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        ' Row 1 is also shown without a Top assignment, so the rows moved by the
                        ' formula start at row 2.
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True


                        ' The Label39 row takes row number 2, but no Top is set for it, so it
                        ' stays wherever it already sits while the Label32 row is placed after it.
                        LblCount += 1
                        'Labels
                        Label39.Visible = True : TrackBar25.Visible = True : NumericUpDown25.Visible = True : Label40.Visible = True

                        ' Label32 row is row 3: Top = 3 × 35 + 65 = 170.
                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        ' All four controls of the row get the same Top so the label, slider,
                        ' numeric box and trailing label line up horizontally.
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        ' Box length 240 covers the row placed at 170 plus its height.
                        SetGrpBxLength(GroupBox6, 240)
                    ' Functions 2 to 6 produce the same layout: combo row, Label43 row, then the
                    ' Label38, Label35 and Label32 rows stacked at 135, 170 and 205.
                    Case 2
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        ' Declared inside the Case, so each case starts its own counter at zero.
                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        ' Label38 row is row 2: Top = 2 × 35 + 65 = 135.
                        LblCount += 1
                        'Labels
                        Label38.Visible = True : TrackBar24.Visible = True : NumericUpDown24.Visible = True
                        Label38.Top = (LblCount * 35) + 65
                        TrackBar24.Top = (LblCount * 35) + 65
                        NumericUpDown24.Top = (LblCount * 35) + 65

                        ' Label35 row is row 3: Top = 170.
                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        ' Label32 row is row 4: Top = 4 × 35 + 65 = 205, one row lower than in
                        ' function 1.
                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        ' The length stays 240 here even though this layout has one more row than
                        ' function 1.
                        SetGrpBxLength(GroupBox6, 240)
                    ' Same rows and positions as function 2.
                    Case 3
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label38.Visible = True : TrackBar24.Visible = True : NumericUpDown24.Visible = True
                        Label38.Top = (LblCount * 35) + 65
                        TrackBar24.Top = (LblCount * 35) + 65
                        NumericUpDown24.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 240)
                    ' Same rows and positions as function 2.
                    Case 4
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label38.Visible = True : TrackBar24.Visible = True : NumericUpDown24.Visible = True
                        Label38.Top = (LblCount * 35) + 65
                        TrackBar24.Top = (LblCount * 35) + 65
                        NumericUpDown24.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 240)
                    ' Same rows and positions as function 2.
                    Case 5
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label38.Visible = True : TrackBar24.Visible = True : NumericUpDown24.Visible = True
                        Label38.Top = (LblCount * 35) + 65
                        TrackBar24.Top = (LblCount * 35) + 65
                        NumericUpDown24.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 240)
                    ' Same rows and positions as function 2.
                    Case 6
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label38.Visible = True : TrackBar24.Visible = True : NumericUpDown24.Visible = True
                        Label38.Top = (LblCount * 35) + 65
                        TrackBar24.Top = (LblCount * 35) + 65
                        NumericUpDown24.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 240)
                    ' Function 7 has four rows: the Label36 row replaces the Label38 and Label35
                    ' rows, and Label32 moves up to row 3.
                    Case 7
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        ' Label36 row is row 2: Top = 135.
                        LblCount += 1
                        'Labels
                        Label36.Visible = True : TrackBar22.Visible = True : NumericUpDown22.Visible = True
                        Label36.Top = (LblCount * 35) + 65
                        TrackBar22.Top = (LblCount * 35) + 65
                        NumericUpDown22.Top = (LblCount * 35) + 65

                        ' Label32 row is row 3 here: Top = 3 × 35 + 65 = 170.
                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        ' Length 240, the same as the other four-row layouts.
                        SetGrpBxLength(GroupBox6, 240)
                    ' Functions 8 to 12 show five rows: combo row, Label43 row, then the Label37,
                    ' Label35, Label34 and Label32 rows at 135, 170, 205 and 240.
                    Case 8
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        ' Label37 row is row 2: Top = 135.
                        LblCount += 1
                        'Labels
                        Label37.Visible = True : TrackBar23.Visible = True : NumericUpDown23.Visible = True
                        Label37.Top = (LblCount * 35) + 65
                        TrackBar23.Top = (LblCount * 35) + 65
                        NumericUpDown23.Top = (LblCount * 35) + 65

                        ' Label35 row is row 3: Top = 170.
                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        ' Label34 / ComboBox11 row is row 4: Top = 4 × 35 + 65 = 205. It has no
                        ' slider, so just the two controls are moved.
                        LblCount += 1
                        'Labels
                        Label34.Visible = True : ComboBox11.Visible = True
                        Label34.Top = (LblCount * 35) + 65
                        ComboBox11.Top = (LblCount * 35) + 65

                        ' Label32 row becomes row 5 because of the extra combo row: Top = 5 × 35 +
                        ' 65 = 240.
                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        ' The length grows from 240 to 280 so that the fifth row at 240 still fits
                        ' inside the box.
                        SetGrpBxLength(GroupBox6, 280)
                    ' Same rows and positions as function 8.
                    Case 9
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label37.Visible = True : TrackBar23.Visible = True : NumericUpDown23.Visible = True
                        Label37.Top = (LblCount * 35) + 65
                        TrackBar23.Top = (LblCount * 35) + 65
                        NumericUpDown23.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label34.Visible = True : ComboBox11.Visible = True
                        Label34.Top = (LblCount * 35) + 65
                        ComboBox11.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 280)
                    ' Same rows and positions as function 8.
                    Case 10
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label37.Visible = True : TrackBar23.Visible = True : NumericUpDown23.Visible = True
                        Label37.Top = (LblCount * 35) + 65
                        TrackBar23.Top = (LblCount * 35) + 65
                        NumericUpDown23.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label34.Visible = True : ComboBox11.Visible = True
                        Label34.Top = (LblCount * 35) + 65
                        ComboBox11.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 280)
                    ' Same rows and positions as function 8.
                    Case 11
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label37.Visible = True : TrackBar23.Visible = True : NumericUpDown23.Visible = True
                        Label37.Top = (LblCount * 35) + 65
                        TrackBar23.Top = (LblCount * 35) + 65
                        NumericUpDown23.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label34.Visible = True : ComboBox11.Visible = True
                        Label34.Top = (LblCount * 35) + 65
                        ComboBox11.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        SetGrpBxLength(GroupBox6, 280)
                    ' Same rows and positions as function 8.
                    Case 12
                        AllCompPhsOvCurrB_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurrB_GrpBx2_Height(65)

                        Dim LblCount As Integer = 0

                        Label41.Visible = True : ComboBox12.Visible = True
                        LblCount += 1
                        Label43.Visible = True : TrackBar26.Visible = True : NumericUpDown26.Visible = True

                        LblCount += 1
                        'Labels
                        Label37.Visible = True : TrackBar23.Visible = True : NumericUpDown23.Visible = True
                        Label37.Top = (LblCount * 35) + 65
                        TrackBar23.Top = (LblCount * 35) + 65
                        NumericUpDown23.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label35.Visible = True : TrackBar21.Visible = True : NumericUpDown21.Visible = True
                        Label35.Top = (LblCount * 35) + 65
                        TrackBar21.Top = (LblCount * 35) + 65
                        NumericUpDown21.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label34.Visible = True : ComboBox11.Visible = True
                        Label34.Top = (LblCount * 35) + 65
                        ComboBox11.Top = (LblCount * 35) + 65

                        LblCount += 1
                        'Labels
                        Label32.Visible = True : TrackBar20.Visible = True : NumericUpDown20.Visible = True : Label33.Visible = True
                        'Label 32
                        Label32.Top = (LblCount * 35) + 65
                        TrackBar20.Top = (LblCount * 35) + 65
                        NumericUpDown20.Top = (LblCount * 35) + 65
                        Label33.Top = (LblCount * 35) + 65

                        ' Last handled index; anything higher falls out of the Select with no
                        ' change.
                        SetGrpBxLength(GroupBox6, 280)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox7 for the chosen function index. Just two indices are handled: 0 hides
    ''' every row and shrinks the box to 80, and 1 shows three rows and sets the length to 170. No
    ''' Top values are assigned here, so the rows appear at whatever positions they already have.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrB_GrpBx3(slctFncIdx As Integer)
        ' Exceptions are caught and dropped silently, as in the GroupBox6 method.
        Try
            ' Negative indices leave the box unchanged.
            If slctFncIdx > -1 Then
                ' Any index other than 0 or 1 matches no Case and changes nothing.
                Select Case slctFncIdx
                    Case 0 'Idle
                        ' Here the height helper runs before the hide step, which is the reverse
                        ' of the order used for GroupBox6; both run before any row is shown again.
                        SetAllCompPhsOvCurrB_GrpBx3_Height(65)
                        AllCompPhsOvCurrB_GrpBx3_UnVisible()
                        SetGrpBxLength(GroupBox7, 80)
                    Case 1
                        SetAllCompPhsOvCurrB_GrpBx3_Height(65)
                        AllCompPhsOvCurrB_GrpBx3_UnVisible()
                        ' The three rows (Label46 combo row, Label48 slider row, Label44 slider
                        ' row with its trailing Label45) are made visible with no repositioning.
                        Label46.Visible = True : ComboBox14.Visible = True
                        Label48.Visible = True : TrackBar28.Visible = True : NumericUpDown28.Visible = True
                        Label44.Visible = True : TrackBar27.Visible = True : NumericUpDown27.Visible = True : Label45.Visible = True

                        ' Length 170 gives room for the three rows, compared with 80 when idle.
                        SetGrpBxLength(GroupBox7, 170)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox5 in the same way as the GroupBox7 method: index 0 hides everything and
    ''' sets length 80, and index 1 shows three rows at their existing positions and sets length
    ''' 170. Other indices, negative ones included, change nothing, and exceptions are swallowed.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrB_GrpBx4(slctFncIdx As Integer)
        Try
            ' Negative indices skip the layout change entirely.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0 'Idle
                        ' As with GroupBox7, the height helper is called with 65 before the hide
                        ' step.
                        SetAllCompPhsOvCurrB_GrpBx4_Height(65)
                        AllCompPhsOvCurrB_GrpBx4_UnVisible()
                        SetGrpBxLength(GroupBox5, 80)
                    Case 1
                        SetAllCompPhsOvCurrB_GrpBx4_Height(65)
                        AllCompPhsOvCurrB_GrpBx4_UnVisible()
                        ' Label29 / ComboBox9 row, Label31 slider row and Label27 slider row with
                        ' its trailing Label28 are shown; no Top is set for any of them.
                        Label29.Visible = True : ComboBox9.Visible = True
                        Label31.Visible = True : TrackBar19.Visible = True : NumericUpDown19.Visible = True
                        Label27.Visible = True : TrackBar18.Visible = True : NumericUpDown18.Visible = True : Label28.Visible = True

                        ' Length 170 fits the three visible rows.
                        SetGrpBxLength(GroupBox5, 170)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
