' Reshapes the form's earth-fault settings panels to match a selected function or status index.
' The two group-box handlers follow the same sequence: call the reset and height helpers, set only
' the chosen rows visible, stack each extra row 35 pixels below the previous one starting from 65,
' then pass a size for the whole box to SetGrpBxLength. The third handler shows or hides a single
' label and combo box pair. Every handler wraps its work in a Try with an empty Catch, so an
' exception ends the layout quietly at whatever point it was raised.
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "Private Fault Enable control structure group boxes"
#Region "Private GroupBox22 Function"
    ''' <summary>
    ''' Lays out GroupBox22 for the function chosen at slctFncIdx (0 to 12). Each case draws from
    ''' one shared set of rows: Label175/TrackBar90/NumericUpDown90 always comes first, and the
    ''' Label164/TrackBar84/NumericUpDown84/Label165 row appears in every case except 0. Row k gets
    ''' Top = k * 35 + 65. The size passed to SetGrpBxLength grows with the number of rows, from 80
    ''' for none to 280 for five.
    ''' </summary>
    Private Sub ChngEnableCompEarthFault_GrpBx1(ByVal slctFncIdx As Integer)

        ' If any control access throws, the empty Catch drops the exception, and every change made
        ' before that point stays. The box can then show only some of its rows, with no error
        ' reported.
        Try
            ' A negative index, such as -1, skips the whole Select and leaves the current layout
            ' unchanged.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    ' Case 0 shows no rows and only shrinks the box to 80, so a caller that picks
                    ' function 0 gets an empty panel apart from whatever the helpers leave
                    ' visible.
                    Case 0
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        ' The value 65 is what the row formula gives for yPosAdd = 0. The first
                        ' row (Label175, TrackBar90, NumericUpDown90) never gets a Top in this
                        ' method, so its position depends on this call.
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        ' This size is tied to the row count. Adding or removing a row in a case
                        ' without changing this number would clip the rows or leave empty space.
                        SetGrpBxLength(GroupBox22, 80)
                    ' Case 1 has three rows: the first row at 65,
                    ' Label171/TrackBar89/NumericUpDown89 at 1 * 35 + 65 = 100, and the Label164
                    ' row at 2 * 35 + 65 = 135. The box size is 220.
                    Case 1
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        ' yPosAdd counts rows already placed below the first one. Each block
                        ' increments it before assigning Top, so the order of the blocks sets the
                        ' on-screen order. It is declared inside each Case, so every case starts
                        ' again from zero.
                        Dim yPosAdd As Integer = 0

                        ' The first row is only made visible here and never repositioned. It stays
                        ' at the baseline set by the height helper above.
                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        ' Visibility is set before Top in each block. The two are independent, so
                        ' swapping them would not change the final layout.
                        yPosAdd = yPosAdd + 1
                        Label171.Visible = True
                        TrackBar89.Visible = True
                        NumericUpDown89.Visible = True

                        ' The label, track bar and numeric box of one row all get the same Top, so
                        ' they line up horizontally. Giving any one of them a different formula
                        ' would shift it out of its row.
                        Label171.Top = yPosAdd * 35 + 65
                        TrackBar89.Top = yPosAdd * 35 + 65
                        NumericUpDown89.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        ' Label165 sits on the same row as Label164, TrackBar84 and
                        ' NumericUpDown84. It has no input of its own and is moved together with
                        ' them.
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        ' 220 is the size for this three-row layout, smaller than the 260 that the
                        ' four-row cases 2 to 5 use.
                        SetGrpBxLength(GroupBox22, 220)
                    ' Case 2 stacks four rows: the first row at 65,
                    ' Label170/TrackBar88/NumericUpDown88 at 100,
                    ' Label167/TrackBar85/NumericUpDown85 at 135, and the Label164 row at 3 * 35 +
                    ' 65 = 170.
                    Case 2
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True

                        Label170.Top = yPosAdd * 35 + 65
                        TrackBar88.Top = yPosAdd * 35 + 65
                        NumericUpDown88.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        ' The Label164 row is placed last in this case, so it ends up as the
                        ' bottom row at 170.
                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        ' Four rows with the last at 170 fit in a box size of 260.
                        SetGrpBxLength(GroupBox22, 260)
                    ' Cases 3, 4 and 5 repeat case 2 line for line, so functions 2 to 5 share one
                    ' layout. A change meant for all of them has to be copied into each case.
                    Case 3
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True

                        Label170.Top = yPosAdd * 35 + 65
                        TrackBar88.Top = yPosAdd * 35 + 65
                        NumericUpDown88.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)
                    Case 4
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True

                        Label170.Top = yPosAdd * 35 + 65
                        TrackBar88.Top = yPosAdd * 35 + 65
                        NumericUpDown88.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)
                    Case 5
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label170.Visible = True
                        TrackBar88.Visible = True
                        NumericUpDown88.Visible = True

                        Label170.Top = yPosAdd * 35 + 65
                        TrackBar88.Top = yPosAdd * 35 + 65
                        NumericUpDown88.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)
                    ' Case 6 uses three rows: the first row at 65,
                    ' Label168/TrackBar86/NumericUpDown86 at 100, and the Label164 row at 135. It
                    ' still passes 260, the size the four-row cases use, so it leaves more space
                    ' below its last row than case 1 does.
                    Case 6
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label168.Visible = True
                        TrackBar86.Visible = True
                        NumericUpDown86.Visible = True

                        Label168.Top = yPosAdd * 35 + 65
                        TrackBar86.Top = yPosAdd * 35 + 65
                        NumericUpDown86.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 260)
                    ' Case 7 has five rows: the first row at 65,
                    ' Label169/TrackBar87/NumericUpDown87 at 100,
                    ' Label167/TrackBar85/NumericUpDown85 at 135, Label166 with ComboBox51 at 170,
                    ' and the Label164 row at 4 * 35 + 65 = 205.
                    Case 7
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True

                        Label169.Top = yPosAdd * 35 + 65
                        TrackBar87.Top = yPosAdd * 35 + 65
                        NumericUpDown87.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        ' This row holds a combo box instead of a track bar and numeric pair. It
                        ' takes the same 35-pixel step as the other rows.
                        yPosAdd = yPosAdd + 1
                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = yPosAdd * 35 + 65
                        ComboBox51.Top = yPosAdd * 35 + 65

                        ' Placing the Label164 row after the combo row pushes it down to 205, the
                        ' lowest row of any case in this method.
                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        ' Five rows with the last at 205 need the largest size used here, 280.
                        SetGrpBxLength(GroupBox22, 280)
                    ' Cases 8, 9, 10 and 11 copy case 7 exactly, so functions 7 to 11 show the
                    ' same five rows in the same positions.
                    Case 8
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True

                        Label169.Top = yPosAdd * 35 + 65
                        TrackBar87.Top = yPosAdd * 35 + 65
                        NumericUpDown87.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = yPosAdd * 35 + 65
                        ComboBox51.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)
                    Case 9
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True

                        Label169.Top = yPosAdd * 35 + 65
                        TrackBar87.Top = yPosAdd * 35 + 65
                        NumericUpDown87.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = yPosAdd * 35 + 65
                        ComboBox51.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)
                    Case 10
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True

                        Label169.Top = yPosAdd * 35 + 65
                        TrackBar87.Top = yPosAdd * 35 + 65
                        NumericUpDown87.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True

                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label166.Visible = True
                        ComboBox51.Visible = True

                        Label166.Top = yPosAdd * 35 + 65
                        ComboBox51.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)
                    Case 11
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        yPosAdd = yPosAdd + 1
                        Label169.Visible = True
                        TrackBar87.Visible = True
                        NumericUpDown87.Visible = True

                        Label169.Top = yPosAdd * 35 + 65
                        TrackBar87.Top = yPosAdd * 35 + 65
                        NumericUpDown87.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label167.Visible = True
                        TrackBar85.Visible = True
                        NumericUpDown85.Visible = True
                        Label167.Top = yPosAdd * 35 + 65
                        TrackBar85.Top = yPosAdd * 35 + 65
                        NumericUpDown85.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label166.Visible = True
                        ComboBox51.Visible = True
                        Label166.Top = yPosAdd * 35 + 65
                        ComboBox51.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True
                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        SetGrpBxLength(GroupBox22, 280)
                    ' Case 12 changes the order: the Label164 row comes second at 100 instead of
                    ' last. Below it are Label177/TrackBar92/NumericUpDown92 at 135 and
                    ' Label176/TrackBar91/NumericUpDown91 at 170.
                    Case 12
                        AllCompEarthFlt_GrpBx1_UnVisible()
                        SetAllCompEarthFlt_GrpBx1_Height(65)
                        Dim yPosAdd As Integer = 0

                        Label175.Visible = True
                        TrackBar90.Visible = True
                        NumericUpDown90.Visible = True

                        ' This is the only case where the Label164 row is not the bottom row. Code
                        ' that assumes that row is always last would misplace controls for
                        ' function 12.
                        yPosAdd = yPosAdd + 1
                        Label164.Visible = True
                        TrackBar84.Visible = True
                        NumericUpDown84.Visible = True
                        Label165.Visible = True

                        Label164.Top = yPosAdd * 35 + 65
                        TrackBar84.Top = yPosAdd * 35 + 65
                        NumericUpDown84.Top = yPosAdd * 35 + 65
                        Label165.Top = yPosAdd * 35 + 65

                        ' TrackBar92 and TrackBar91 appear only in this case, so functions 0 to 11
                        ' show them only if something outside this method makes them visible.
                        yPosAdd = yPosAdd + 1
                        Label177.Visible = True
                        TrackBar92.Visible = True
                        NumericUpDown92.Visible = True

                        Label177.Top = yPosAdd * 35 + 65
                        TrackBar92.Top = yPosAdd * 35 + 65
                        NumericUpDown92.Top = yPosAdd * 35 + 65

                        yPosAdd = yPosAdd + 1
                        Label176.Visible = True
                        TrackBar91.Visible = True
                        NumericUpDown91.Visible = True

                        Label176.Top = yPosAdd * 35 + 65
                        TrackBar91.Top = yPosAdd * 35 + 65
                        NumericUpDown91.Top = yPosAdd * 35 + 65

                        ' Four rows with the last at 170 would fit the 260 used by cases 2 to 5,
                        ' but this case passes 280, leaving extra space at the bottom.
                        SetGrpBxLength(GroupBox22, 280)
                    ' Indices above 12 match no case. The helpers are not called either, so the
                    ' previous layout stays on screen.
                    Case Else
                        ' Do Nothing
                End Select
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region
#Region "Private GroupBox23 Function"
    ''' <summary>
    ''' Lays out GroupBox23 for two possible functions using the same reset-then-show sequence as
    ''' the GroupBox22 handler, with its own helpers. Unlike that handler, it never assigns Top to
    ''' any control.
    ''' </summary>
    Private Sub ChngEnableCompEarthFault_GrpBx2(ByVal slctFncIdx As Integer)

        ' An exception here is also swallowed silently, possibly after the helpers have run but
        ' before the chosen rows are shown.
        Try
            ' As in the GroupBox22 handler, a negative index leaves GroupBox23 as it was.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    ' Function 0 shows no rows and shrinks the box to 80, the same size case 0
                    ' uses for GroupBox22.
                    Case 0
                        AllCompEarthFlt_GrpBx2_UnVisible()
                        SetAllCompEarthFlt_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox23, 80)
                    ' Function 1 shows two rows, but neither gets a Top here. Their vertical
                    ' positions come from the designer or from SetAllCompEarthFlt_GrpBx2_Height,
                    ' and the box size 170 assumes those positions.
                    Case 1
                        AllCompEarthFlt_GrpBx2_UnVisible()
                        SetAllCompEarthFlt_GrpBx2_Height(65)
                        ' Label182, TrackBar94 and NumericUpDown94 form the upper row, following
                        ' the same label, track bar, numeric box pattern as GroupBox22.
                        Label182.Visible = True
                        TrackBar94.Visible = True
                        NumericUpDown94.Visible = True

                        ' Label178, TrackBar93 and NumericUpDown93 form the second row. Because no
                        ' Top is set, moving this row requires changing its design-time position
                        ' or the height helper, not this method.
                        Label178.Visible = True
                        TrackBar93.Visible = True
                        NumericUpDown93.Visible = True
                        ' 170 leaves room for two rows, compared with 80 for none.
                        SetGrpBxLength(GroupBox23, 170)
                    ' Indices of 2 or more are ignored, leaving the previous GroupBox23 layout in
                    ' place.
                    Case Else
                        ' Do Nothing
                End Select
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Shows or hides Label338 together with ComboBox83 based on a status index. The two controls
    ''' always change together, so the label never appears without its combo box.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx1_Sta(ByVal slctStaIdx As Integer)

        Try
            ' Unlike the two group-box handlers, a negative index here still has an effect: it
            ' falls to the Else branch and hides the pair.
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    ' Status 0 hides the pair, the same result as a negative index.
                    Case 0
                        Label338.Visible = False
                        ComboBox83.Visible = False
                    ' Status 1 is the only value that makes the pair visible.
                    Case 1
                        Label338.Visible = True
                        ComboBox83.Visible = True
                    ' Status values of 2 or more match nothing and keep whatever visibility the
                    ' pair already had, so the on-screen result depends on the previous call.
                    Case Else
                        ' Do Nothing
                End Select
            Else
                ' This branch repeats the status 0 outcome for negative input, so nothing is left
                ' visible when the index is below zero.
                Label338.Visible = False
                ComboBox83.Visible = False
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
End Namespace
