' Switches which settings rows are visible in three group boxes of the form according to a
' selected function index, and toggles one label and combo box pair according to a status index.
' Each group-box routine first calls its own hide-all helper and its height helper with 65, then
' turns on the rows that apply to the index, and ends by passing a length to SetGrpBxLength. Each
' case therefore starts from whatever those helpers leave, not from the previous selection's
' layout. In GroupBox2, rows are stacked by a counter so that a placed row's Top is idx * 35 + 65.
' The routines share no state beyond the form's controls, and an index with no matching Case
' leaves those controls unchanged.
Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out GroupBox2 for function index slctFncIdx, from 0 to 12. Every case first runs the
    ''' same two helpers. Cases 1 to 12 always show the Label18/ComboBox3 row and the
    ''' Label22/TrackBar13/NumericUpDown13 row, and end with the Label1/TrackBar7/NumericUpDown7
    ''' row. Case 0 shows none of them.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx2(ByVal slctFncIdx As Integer)
        ' Any exception raised while the controls are changed is caught and discarded, so the
        ' caller never sees it, and rows changed before the failing statement keep their new
        ' state.
        Try

            ' A negative index skips all layout work. An index above 12 passes this test but
            ' matches no Case, so in both situations GroupBox2 keeps its current layout.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx

                    ' Index 0 shows no settings rows: only the two helpers run, and the box gets
                    ' the smallest length used in this routine, 80.
                    Case 0
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox2, 80)

                    ' Index 1 shows four rows, but only the Label1 row gets a new Top. The
                    ' ComboBox3, TrackBar13 and TrackBar12 rows keep the position they have after
                    ' the helpers.
                    Case 1
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        ' idx counts the rows already shown, starting at 0 for the ComboBox3 row.
                        ' A row that is placed explicitly gets Top = idx * 35 + 65, so consecutive
                        ' slots are 35 units apart below a 65 offset.
                        Dim idx As Integer = 0

                        ' The first two rows never get a Top assignment in any case, yet idx still
                        ' advances past them, so the first row placed by the formula always sits
                        ' in slot 2, at 2 * 35 + 65 = 135.
                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label16.Visible = True : TrackBar12.Visible = True : NumericUpDown12.Visible = True
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        ' Here idx is 3, so the Label1 row lands at 3 * 35 + 65 = 170. The length
                        ' passed afterwards is 240.
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    ' Index 2 shows five rows: the TrackBar11 row at idx 2 (Top 135), the
                    ' TrackBar8 row at idx 3 (Top 170) and the Label1 row at idx 4 (Top 205), with
                    ' length 240. Cases 3 to 6 repeat these statements exactly, so a change to
                    ' this layout has to be made in all five cases.
                    Case 2
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label15.Visible = True : TrackBar11.Visible = True : NumericUpDown11.Visible = True
                        Label15.Top = idx * 35 + 65 : TrackBar11.Top = idx * 35 + 65 : NumericUpDown11.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    ' Indexes 3, 4, 5 and 6 produce the same rows, positions and length as index
                    ' 2, statement for statement.
                    Case 3
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label15.Visible = True : TrackBar11.Visible = True : NumericUpDown11.Visible = True
                        Label15.Top = idx * 35 + 65 : TrackBar11.Top = idx * 35 + 65 : NumericUpDown11.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    Case 4
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label15.Visible = True : TrackBar11.Visible = True : NumericUpDown11.Visible = True
                        Label15.Top = idx * 35 + 65 : TrackBar11.Top = idx * 35 + 65 : NumericUpDown11.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    Case 5
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label15.Visible = True : TrackBar11.Visible = True : NumericUpDown11.Visible = True
                        Label15.Top = idx * 35 + 65 : TrackBar11.Top = idx * 35 + 65 : NumericUpDown11.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    Case 6
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label15.Visible = True : TrackBar11.Visible = True : NumericUpDown11.Visible = True
                        Label15.Top = idx * 35 + 65 : TrackBar11.Top = idx * 35 + 65 : NumericUpDown11.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    ' Index 7 swaps the TrackBar11 and TrackBar8 rows for a single TrackBar9 row,
                    ' so the Label1 row moves up one slot. The Label8 row sits at idx 2 (Top 135)
                    ' and the Label1 row at idx 3 (Top 170), and the length stays 240.
                    Case 7
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label8.Visible = True : TrackBar9.Visible = True : NumericUpDown9.Visible = True
                        Label8.Top = idx * 35 + 65 : TrackBar9.Top = idx * 35 + 65 : NumericUpDown9.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65

                        SetGrpBxLength(GroupBox2, 240)

                    ' Indexes 8 to 12 share this six-row layout, the longest in GroupBox2: the
                    ' TrackBar10 row at 135, the TrackBar8 row at 170, the Label4/ComboBox1 row at
                    ' 205, and the Label1 row at idx 5, which is 5 * 35 + 65 = 240. The length
                    ' passed rises to 280.
                    Case 8
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label10.Visible = True : TrackBar10.Visible = True : NumericUpDown10.Visible = True
                        Label10.Top = idx * 35 + 65 : TrackBar10.Top = idx * 35 + 65 : NumericUpDown10.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        ' This row has only Label4 and ComboBox1, with no track bar or numeric
                        ' box, but it still takes a full 35-unit slot because idx advances after
                        ' it.
                        Label4.Visible = True : ComboBox1.Visible = True
                        Label4.Top = idx * 35 + 65 : ComboBox1.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65
                        SetGrpBxLength(GroupBox2, 280)

                    ' Same rows, positions and length as index 8. Cases 9 to 12 repeat that case
                    ' statement for statement.
                    Case 9
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label10.Visible = True : TrackBar10.Visible = True : NumericUpDown10.Visible = True
                        Label10.Top = idx * 35 + 65 : TrackBar10.Top = idx * 35 + 65 : NumericUpDown10.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label4.Visible = True : ComboBox1.Visible = True
                        Label4.Top = idx * 35 + 65 : ComboBox1.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65
                        SetGrpBxLength(GroupBox2, 280)

                    Case 10
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label10.Visible = True : TrackBar10.Visible = True : NumericUpDown10.Visible = True
                        Label10.Top = idx * 35 + 65 : TrackBar10.Top = idx * 35 + 65 : NumericUpDown10.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label4.Visible = True : ComboBox1.Visible = True
                        Label4.Top = idx * 35 + 65 : ComboBox1.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65
                        SetGrpBxLength(GroupBox2, 280)

                    Case 11
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label10.Visible = True : TrackBar10.Visible = True : NumericUpDown10.Visible = True
                        Label10.Top = idx * 35 + 65 : TrackBar10.Top = idx * 35 + 65 : NumericUpDown10.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label4.Visible = True : ComboBox1.Visible = True
                        Label4.Top = idx * 35 + 65 : ComboBox1.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65
                        SetGrpBxLength(GroupBox2, 280)

                    Case 12
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim idx As Integer = 0

                        Label18.Visible = True : ComboBox3.Visible = True
                        idx += 1
                        Label22.Visible = True : TrackBar13.Visible = True : NumericUpDown13.Visible = True
                        idx += 1
                        Label10.Visible = True : TrackBar10.Visible = True : NumericUpDown10.Visible = True
                        Label10.Top = idx * 35 + 65 : TrackBar10.Top = idx * 35 + 65 : NumericUpDown10.Top = idx * 35 + 65
                        idx += 1
                        Label6.Visible = True : TrackBar8.Visible = True : NumericUpDown8.Visible = True
                        Label6.Top = idx * 35 + 65 : TrackBar8.Top = idx * 35 + 65 : NumericUpDown8.Top = idx * 35 + 65
                        idx += 1
                        Label4.Visible = True : ComboBox1.Visible = True
                        Label4.Top = idx * 35 + 65 : ComboBox1.Top = idx * 35 + 65
                        idx += 1
                        Label1.Visible = True : TrackBar7.Visible = True : NumericUpDown7.Visible = True
                        Label1.Top = idx * 35 + 65 : TrackBar7.Top = idx * 35 + 65 : NumericUpDown7.Top = idx * 35 + 65
                        SetGrpBxLength(GroupBox2, 280)

                End Select
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lays out GroupBox3 for index 0 or 1. Unlike the GroupBox2 routine, it has no Try block, so
    ''' an exception from the helpers or the controls reaches the caller. It also sets no Top
    ''' values, so shown rows keep the positions they have after
    ''' SetAllCompPhsOvCurr_GrpBx3_Height(65). Any index other than 0 or 1 changes nothing.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx3(ByVal slctFncIdx As Integer)
        If slctFncIdx > -1 Then
            Select Case slctFncIdx
                Case 0
                    AllCompPhsOvCurr_GrpBx3_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx3_Height(65)

                    ' With nothing shown, the box gets length 80, the same value the other two
                    ' routines use for index 0.
                    SetGrpBxLength(GroupBox3, 80)

                Case 1
                    AllCompPhsOvCurr_GrpBx3_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx3_Height(65)

                    ' Index 1 shows the ComboBox6 row, the TrackBar15 and TrackBar14 rows, and
                    ' Label7 on its own with no paired control, then passes length 170 instead of
                    ' 80.
                    Label9.Visible = True : ComboBox6.Visible = True
                    Label19.Visible = True : TrackBar15.Visible = True : NumericUpDown15.Visible = True
                    Label5.Visible = True : TrackBar14.Visible = True : NumericUpDown14.Visible = True
                    Label7.Visible = True

                    SetGrpBxLength(GroupBox3, 170)

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Follows the GroupBox3 routine for GroupBox4, using its own helper pair and controls. Index 0
    ''' leaves all rows unshown with length 80; index 1 shows the ComboBox5 row, the TrackBar17 and
    ''' TrackBar16 rows and Label23, with length 170; other indexes change nothing. Like the
    ''' GroupBox3 routine, it has no Try block and sets no Top values.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx4(ByVal slctFncIdx As Integer)
        If slctFncIdx > -1 Then
            Select Case slctFncIdx
                Case 0
                    AllCompPhsOvCurr_GrpBx4_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx4_Height(65)

                    SetGrpBxLength(GroupBox4, 80)

                Case 1
                    AllCompPhsOvCurr_GrpBx4_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx4_Height(65)

                    Label24.Visible = True : ComboBox5.Visible = True
                    Label26.Visible = True : TrackBar17.Visible = True : NumericUpDown17.Visible = True
                    Label21.Visible = True : TrackBar16.Visible = True : NumericUpDown16.Visible = True
                    Label23.Visible = True

                    SetGrpBxLength(GroupBox4, 170)

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides only the Label111/ComboBox32 pair according to a status index. A value of 1
    ''' shows the pair, while 0 or any negative value hides it. An index above 1 matches no Case and
    ''' leaves the pair as it was, so its visibility then depends on the previous call.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurr_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        ' As in the GroupBox2 routine, any exception is caught and ignored, so a failure here does
        ' not reach the caller.
        Try

            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        Label111.Visible = False : ComboBox32.Visible = False
                    Case 1
                        Label111.Visible = True : ComboBox32.Visible = True
                End Select
            Else
                ' A negative index gets the same result as index 0, so the pair is hidden when no
                ' valid status is given.
                Label111.Visible = False : ComboBox32.Visible = False
            End If

        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
