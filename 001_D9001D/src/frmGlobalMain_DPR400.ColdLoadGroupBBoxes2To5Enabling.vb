' Shows or hides rows of inputs inside several group boxes of the main form, and resizes those
' boxes, according to a selected list index. There are two kinds of method. The Sta methods switch
' one label and combo box pair on or off. The Fnc methods first call a reset helper and a height
' helper for their box, then show the rows that the chosen index needs, move some rows down with a
' fixed spacing formula, and finally call SetGrpBxLength so the box fits those rows. Each method
' is standalone and touches only its own controls. A caller drives them by passing the current
' selection index, where -1 means nothing is selected.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "設定Enable"
    ''' <summary>
    ''' Maps the selected function index to a layout of GroupBox40. Index 0 or -1 leaves no rows.
    ''' Index 7 shows only the TrackBar159 row. Index 1 shows the 159 and 162 rows plus Label303.
    ''' Indices 2–6 show the 159 and 161 rows. Indices 8–12 show the 159 and 160 rows. Any index
    ''' above 12 matches no Case, so nothing is reset or resized and the previous layout stays on
    ''' screen.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        ' The Catch block is empty, so an exception thrown partway through a branch is discarded.
        ' Controls changed before the failure keep their new state, and the box length may not be
        ' updated.
        Try
            ' A negative index, as a list reports when nothing is selected, goes to the Else
            ' branch, which does exactly what Case 0 does.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        ' Each branch calls the reset and height helpers before setting anything
                        ' to visible. Because of this order, the Visible = True lines that follow
                        ' decide the final state, whatever the previous selection left showing.
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)
                        ' A length of 100 is used whenever no rows are shown: for Case 0 and for a
                        ' negative index.
                        Call SetGrpBxLength(GroupBox40, 100)
                    Case 1
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        ' For this index, the second row is TrackBar162 together with Label303.
                        ' Unlike cases 2–12, this branch does not set any Top value, so these
                        ' controls keep whatever position they already have.
                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label302.Visible = True
                        TrackBar162.Visible = True
                        NumericUpDown162.Visible = True
                        Label303.Visible = True
                        ' Two visible rows give a box length of 200. One row (Case 7) gives 150
                        ' and no rows give 100, so each row adds 50.
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 2
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        ' Here cnt counts the rows shown so far, and the second row is placed from
                        ' it.
                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label301.Visible = True
                        TrackBar161.Visible = True
                        NumericUpDown161.Visible = True
                        ' The row Top comes from cnt * 35 + 65. With cnt = 2 this is 2 * 35 + 65 =
                        ' 135, so the 161 row is moved to 135 and lines up with the second-row
                        ' slot, whatever its designer position is.
                        Label301.Top = (cnt * 35) + 65
                        TrackBar161.Top = (cnt * 35) + 65
                        NumericUpDown161.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    ' Cases 2 through 6 run identical statements. Changing the layout for one of
                    ' these indices therefore means editing only that Case.
                    Case 3
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label301.Visible = True
                        TrackBar161.Visible = True
                        NumericUpDown161.Visible = True
                        Label301.Top = (cnt * 35) + 65
                        TrackBar161.Top = (cnt * 35) + 65
                        NumericUpDown161.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 4
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label301.Visible = True
                        TrackBar161.Visible = True
                        NumericUpDown161.Visible = True
                        Label301.Top = (cnt * 35) + 65
                        TrackBar161.Top = (cnt * 35) + 65
                        NumericUpDown161.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 5
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label301.Visible = True
                        TrackBar161.Visible = True
                        NumericUpDown161.Visible = True
                        Label301.Top = (cnt * 35) + 65
                        TrackBar161.Top = (cnt * 35) + 65
                        NumericUpDown161.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 6
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label301.Visible = True
                        TrackBar161.Visible = True
                        NumericUpDown161.Visible = True
                        Label301.Top = (cnt * 35) + 65
                        TrackBar161.Top = (cnt * 35) + 65
                        NumericUpDown161.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 7
                        ' Only the first row is shown, so no Top is set and the box is sized to
                        ' 150, one row's height.
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        Call SetGrpBxLength(GroupBox40, 150)
                    ' Cases 8 through 12 repeat the same steps. They show the TrackBar160 row in
                    ' place of the 161 row and move it to Top 135 using the same cnt formula.
                    Case 8
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label300.Visible = True
                        TrackBar160.Visible = True
                        NumericUpDown160.Visible = True
                        Label300.Top = (cnt * 35) + 65
                        TrackBar160.Top = (cnt * 35) + 65
                        NumericUpDown160.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    ' The steps are the same as Case 8. A separate Case keeps a later edit to this
                    ' index from affecting the others.
                    Case 9
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label300.Visible = True
                        TrackBar160.Visible = True
                        NumericUpDown160.Visible = True
                        Label300.Top = (cnt * 35) + 65
                        TrackBar160.Top = (cnt * 35) + 65
                        NumericUpDown160.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 10
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label300.Visible = True
                        TrackBar160.Visible = True
                        NumericUpDown160.Visible = True
                        Label300.Top = (cnt * 35) + 65
                        TrackBar160.Top = (cnt * 35) + 65
                        NumericUpDown160.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 11
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label300.Visible = True
                        TrackBar160.Visible = True
                        NumericUpDown160.Visible = True
                        Label300.Top = (cnt * 35) + 65
                        TrackBar160.Top = (cnt * 35) + 65
                        NumericUpDown160.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                    Case 12
                        Call AllCompColdLoadB_GrpBx2_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx2_Height(100)

                        Dim cnt As Integer = 1
                        Label299.Visible = True
                        TrackBar159.Visible = True
                        NumericUpDown159.Visible = True
                        cnt += 1
                        Label300.Visible = True
                        TrackBar160.Visible = True
                        NumericUpDown160.Visible = True
                        Label300.Top = (cnt * 35) + 65
                        TrackBar160.Top = (cnt * 35) + 65
                        NumericUpDown160.Top = (cnt * 35) + 65
                        Call SetGrpBxLength(GroupBox40, 200)
                End Select
            Else
                ' This is the no-selection path. It leaves the box in the same empty, 100-length
                ' state as Case 0.
                Call AllCompColdLoadB_GrpBx2_UnVisible()
                Call SetAllCompColdLoadB_GrpBx2_Height(100)
                Call SetGrpBxLength(GroupBox40, 100)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows Label345 and ComboBox90 only when the state index is 1. Index 0 or -1 hides them. Any
    ''' other value matches no Case and leaves their visibility unchanged.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx3_Sta(ByVal slctStaIdx As Integer)
        Try
            If slctStaIdx > -1 Then
                ' Only 0 and 1 are handled, so this combo pair acts as a two-way switch on the
                ' selection.
                Select Case slctStaIdx
                    Case 0
                        Label345.Visible = False
                        ComboBox90.Visible = False
                    Case 1
                        Label345.Visible = True
                        ComboBox90.Visible = True
                End Select
            Else
                ' A negative index hides the pair, exactly as index 0 does.
                Label345.Visible = False
                ComboBox90.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox39 for a two-way function selection. Index 0 or -1 resets it to empty at
    ''' length 100. Index 1 shows the 157 and 158 rows plus Label273. Higher indices change nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx3_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompColdLoadB_GrpBx3_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx3_Height(100)
                        Call SetGrpBxLength(GroupBox39, 100)
                    Case 1
                        Call AllCompColdLoadB_GrpBx3_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx3_Height(100)

                        ' The cnt value is incremented, but no Top is computed here, so both rows
                        ' stay where they are already placed.
                        Dim cnt As Integer = 1
                        Label271.Visible = True
                        TrackBar157.Visible = True
                        NumericUpDown157.Visible = True
                        cnt += 1
                        Label272.Visible = True
                        TrackBar158.Visible = True
                        NumericUpDown158.Visible = True
                        Label273.Visible = True
                        ' This box uses 170 for its two-row layout, not the 200 used for
                        ' GroupBox40. The length value is chosen per box, not taken from a shared
                        ' row formula.
                        Call SetGrpBxLength(GroupBox39, 170)
                End Select
            Else
                Call AllCompColdLoadB_GrpBx3_UnVisible()
                Call SetAllCompColdLoadB_GrpBx3_Height(100)
                Call SetGrpBxLength(GroupBox39, 100)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same switch as the other Sta methods, applied to Label348 and ComboBox93: shown for 1,
    ''' hidden for 0 or a negative index, untouched for any other value.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx4_Sta(ByVal slctStaIdx As Integer)
        Try
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        Label348.Visible = False
                        ComboBox93.Visible = False
                    Case 1
                        Label348.Visible = True
                        ComboBox93.Visible = True
                End Select
            Else
                Label348.Visible = False
                ComboBox93.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox38. Index 0 or -1 gives an empty box of length 100. Index 1 shows the 155
    ''' and 156 rows plus Label269 at length 170. Other indices leave the box as it is.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx4_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompColdLoadB_GrpBx4_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx4_Height(100)
                        Call SetGrpBxLength(GroupBox38, 100)
                    Case 1
                        Call AllCompColdLoadB_GrpBx4_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx4_Height(100)

                        ' This branch has no counter and sets no Top, so the rows appear at their
                        ' existing positions, the same result as in the GroupBox39 method.
                        Label267.Visible = True
                        TrackBar155.Visible = True
                        NumericUpDown155.Visible = True
                        Label268.Visible = True
                        TrackBar156.Visible = True
                        NumericUpDown156.Visible = True
                        Label269.Visible = True
                        ' The length of 170 matches the other two-row boxes that show a trailing
                        ' label.
                        Call SetGrpBxLength(GroupBox38, 170)
                End Select
            Else
                Call AllCompColdLoadB_GrpBx4_UnVisible()
                Call SetAllCompColdLoadB_GrpBx4_Height(100)
                Call SetGrpBxLength(GroupBox38, 100)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches Label635 and ComboBox141: shown for index 1, hidden for 0 or a negative index. Any
    ''' other value leaves them unchanged.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx5_Sta(ByVal slctStaIdx As Integer)
        Try
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        Label635.Visible = False
                        ComboBox141.Visible = False
                    Case 1
                        Label635.Visible = True
                        ComboBox141.Visible = True
                End Select
            Else
                Label635.Visible = False
                ComboBox141.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox78 using the same pattern as GroupBox39 and GroupBox38. Index 1 shows the
    ''' 257 and 258 rows plus Label639, and 0 or -1 returns the box to empty.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadB_GrpBx5_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompColdLoadB_GrpBx5_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx5_Height(100)
                        Call SetGrpBxLength(GroupBox78, 100)
                    Case 1
                        Call AllCompColdLoadB_GrpBx5_UnVisible()
                        Call SetAllCompColdLoadB_GrpBx5_Height(100)

                        Dim cnt As Integer = 1
                        Label637.Visible = True
                        TrackBar257.Visible = True
                        NumericUpDown257.Visible = True
                        cnt += 1
                        Label638.Visible = True
                        TrackBar258.Visible = True
                        NumericUpDown258.Visible = True
                        Label639.Visible = True
                        ' The length of 170 fits the two rows and the label made visible just
                        ' above.
                        Call SetGrpBxLength(GroupBox78, 170)
                End Select
            Else
                ' With no selection, the box is reset and given the same 100 length as index 0.
                Call AllCompColdLoadB_GrpBx5_UnVisible()
                Call SetAllCompColdLoadB_GrpBx5_Height(100)
                Call SetGrpBxLength(GroupBox78, 100)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "設定Enable - カテゴリ変更時"
    ''' <summary>
    ''' Switches Label340 and ComboBox85 by a state index in the same way as the B-group Sta
    ''' methods. Only 0, 1 and negative values have any effect.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadC_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        Try
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        Label340.Visible = False
                        ComboBox85.Visible = False
                    Case 1
                        Label340.Visible = True
                        ComboBox85.Visible = True
                End Select
            Else
                ' A negative index hides the pair, so the combo is never left showing when nothing
                ' is selected.
                Label340.Visible = False
                ComboBox85.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
End Namespace
