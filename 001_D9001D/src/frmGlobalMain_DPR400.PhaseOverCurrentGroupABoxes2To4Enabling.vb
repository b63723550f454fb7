' Reconfigures three group boxes on the main form so that each shows only the rows of controls
' that belong to the function chosen by an index. Each method handles one box and follows the same
' pattern: run two helpers for that box, turn on the label, track bar, numeric box or combo box
' rows for the chosen index, and then call SetGrpBxLength with the box and a fixed length. Only
' the GroupBox2 method repositions rows. It uses a row counter so that rows stack 35 units apart,
' starting 65 units down. An index outside a method's handled cases leaves its box unchanged.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out GroupBox2 for indexes 0 to 12. Several index groups share the same layout: 2 to 6
    ''' match each other, and 8 to 12 match each other. Row 0 (Label18, ComboBox3) and row 1
    ''' (Label22, TrackBar13, NumericUpDown13) appear for every index except 0 and are never moved
    ''' here, so they keep whatever Top they already have.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx2(ByVal slctFncIdx As Integer)

        ' Any exception raised while changing the layout is caught and discarded, so the caller
        ' never sees a failure and the box can be left partly updated.
        Try
            ' A negative index, such as -1, leaves GroupBox2 exactly as it was.
            If (slctFncIdx > -1) Then

                ' There is no Case Else, so an index above 12 also changes nothing.
                Select Case slctFncIdx
                    ' Index 0 shows no rows of its own and gives the box the shortest length used
                    ' in this method, 80.
                    Case 0
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)


                        SetGrpBxLength(GroupBox2, 80)

                    Case 1


                        ' Every case makes these two helper calls first, so the Visible and Top
                        ' values that follow are set after them and are the ones the method leaves
                        ' in place.
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)


                        ' qty is the number of rows placed above the current row. A row's Top is
                        ' qty * 35 + 65, so row 0 sits at 65, row 2 at 135 and row 4 at 205.
                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1


                        ' The Label16/TrackBar12 row is made visible but not repositioned, unlike
                        ' the later rows. Index 1 is the only case that shows it.
                        Label16.Visible = True
                        TrackBar12.Visible = True
                        NumericUpDown12.Visible = True

                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        ' At this point qty is 3, so the Label1 row is placed at 3 * 35 + 65 =
                        ' 170, directly after the three rows above it.
                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65

                        ' Four rows are shown for index 1, and the box gets length 240, the same
                        ' as for indexes 2 to 7.
                        SetGrpBxLength(GroupBox2, 240)


                    ' Indexes 2 and 3 add the Label15 and Label6 rows between the fixed first two
                    ' rows and the closing Label1 row, giving five rows in total.
                    Case 2, 3
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1

                        Label15.Visible = True
                        TrackBar11.Visible = True
                        NumericUpDown11.Visible = True

                        ' qty is 2 here, so this row lands at 135. The Label6 row then lands at
                        ' 170 and the Label1 row at 205.
                        Label15.Top = (qty * 35) + 65
                        TrackBar11.Top = (qty * 35) + 65
                        NumericUpDown11.Top = (qty * 35) + 65

                        qty += 1

                        Label6.Visible = True
                        TrackBar8.Visible = True
                        NumericUpDown8.Visible = True

                        Label6.Top = (qty * 35) + 65
                        TrackBar8.Top = (qty * 35) + 65
                        NumericUpDown8.Top = (qty * 35) + 65

                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65

                        SetGrpBxLength(GroupBox2, 240)

                    ' The controls and positions set for index 4 are identical to those for
                    ' indexes 2 and 3.
                    Case 4
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1


                        Label15.Visible = True
                        TrackBar11.Visible = True
                        NumericUpDown11.Visible = True

                        Label15.Top = (qty * 35) + 65
                        TrackBar11.Top = (qty * 35) + 65
                        NumericUpDown11.Top = (qty * 35) + 65


                        qty += 1


                        Label6.Visible = True
                        TrackBar8.Visible = True
                        NumericUpDown8.Visible = True

                        Label6.Top = (qty * 35) + 65
                        TrackBar8.Top = (qty * 35) + 65
                        NumericUpDown8.Top = (qty * 35) + 65


                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65


                        SetGrpBxLength(GroupBox2, 240)

                    ' Indexes 5 and 6 repeat the index 4 layout unchanged: Label15 at 135, Label6
                    ' at 170 and Label1 at 205, with length 240.
                    Case 5, 6
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1


                        Label15.Visible = True
                        TrackBar11.Visible = True
                        NumericUpDown11.Visible = True

                        Label15.Top = (qty * 35) + 65
                        TrackBar11.Top = (qty * 35) + 65
                        NumericUpDown11.Top = (qty * 35) + 65


                        qty += 1


                        Label6.Visible = True
                        TrackBar8.Visible = True
                        NumericUpDown8.Visible = True

                        Label6.Top = (qty * 35) + 65
                        TrackBar8.Top = (qty * 35) + 65
                        NumericUpDown8.Top = (qty * 35) + 65


                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65


                        SetGrpBxLength(GroupBox2, 240)
                    ' Index 7 replaces the Label15 and Label6 rows with a single Label8/TrackBar9
                    ' row, giving four rows in total.
                    Case 7
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)

                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1


                        Label8.Visible = True
                        TrackBar9.Visible = True
                        NumericUpDown9.Visible = True

                        ' With qty at 2, this row is placed at 135, and the Label1 row that
                        ' follows is placed at 170.
                        Label8.Top = (qty * 35) + 65
                        TrackBar9.Top = (qty * 35) + 65
                        NumericUpDown9.Top = (qty * 35) + 65


                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65

                        SetGrpBxLength(GroupBox2, 240)

                    ' Indexes 8 and 9 show six rows, the most of any case: the fixed two, then the
                    ' Label10, Label6 and Label4/ComboBox1 rows, and last the Label1 row.
                    Case 8, 9

                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)


                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1


                        Label10.Visible = True
                        TrackBar10.Visible = True
                        NumericUpDown10.Visible = True

                        Label10.Top = (qty * 35) + 65
                        TrackBar10.Top = (qty * 35) + 65
                        NumericUpDown10.Top = (qty * 35) + 65


                        qty += 1


                        Label6.Visible = True
                        TrackBar8.Visible = True
                        NumericUpDown8.Visible = True

                        Label6.Top = (qty * 35) + 65
                        TrackBar8.Top = (qty * 35) + 65
                        NumericUpDown8.Top = (qty * 35) + 65

                        qty += 1

                        ' This row has no track bar or numeric box, so only the label and
                        ' ComboBox1 are positioned. With qty at 4, both go to 205.
                        Label4.Visible = True
                        ComboBox1.Visible = True

                        Label4.Top = (qty * 35) + 65
                        ComboBox1.Top = (qty * 35) + 65


                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        ' qty has reached 5, so the Label1 row sits at 5 * 35 + 65 = 240. In every
                        ' case from 1 to 12 this row is placed last.
                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65

                        ' The extra row is why this box gets length 280, compared with 240 for
                        ' indexes 1 to 7.
                        SetGrpBxLength(GroupBox2, 280)

                    ' Indexes 10 to 12 set exactly the same controls and positions as indexes 8
                    ' and 9.
                    Case 10, 11, 12
                        AllCompPhsOvCurr_GrpBx2_UnVisible()
                        SetAllCompPhsOvCurr_GrpBx2_Height(65)


                        Dim qty = 0

                        Label18.Visible = True
                        ComboBox3.Visible = True

                        qty += 1

                        Label22.Visible = True
                        TrackBar13.Visible = True
                        NumericUpDown13.Visible = True

                        qty += 1


                        Label10.Visible = True
                        TrackBar10.Visible = True
                        NumericUpDown10.Visible = True

                        Label10.Top = (qty * 35) + 65
                        TrackBar10.Top = (qty * 35) + 65
                        NumericUpDown10.Top = (qty * 35) + 65


                        qty += 1


                        Label6.Visible = True
                        TrackBar8.Visible = True
                        NumericUpDown8.Visible = True

                        Label6.Top = (qty * 35) + 65
                        TrackBar8.Top = (qty * 35) + 65
                        NumericUpDown8.Top = (qty * 35) + 65

                        qty += 1

                        Label4.Visible = True
                        ComboBox1.Visible = True

                        Label4.Top = (qty * 35) + 65
                        ComboBox1.Top = (qty * 35) + 65


                        qty += 1

                        Label1.Visible = True
                        TrackBar7.Visible = True
                        NumericUpDown7.Visible = True

                        Label1.Top = (qty * 35) + 65
                        TrackBar7.Top = (qty * 35) + 65
                        NumericUpDown7.Top = (qty * 35) + 65

                        SetGrpBxLength(GroupBox2, 280)

                End Select



            End If


        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Lays out GroupBox3 for index 0 or 1 only. Unlike the GroupBox2 method, this one has no
    ''' exception handler and sets no Top values, so shown controls keep their existing positions.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx3(ByVal slctFncIdx As Integer)

        ' A negative index, or any index above 1, leaves GroupBox3 unchanged.
        If (slctFncIdx > -1) Then


            Select Case slctFncIdx
                Case 0
                    AllCompPhsOvCurr_GrpBx3_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx3_Height(65)

                    ' Index 0 shows nothing of its own and sets the length to 80, matching the
                    ' empty GroupBox2 case.
                    SetGrpBxLength(GroupBox3, 80)
                Case 1
                    AllCompPhsOvCurr_GrpBx3_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx3_Height(65)

                    ' Index 1 shows a combo box row, two label, track bar and numeric box rows,
                    ' and one further label.
                    Label9.Visible = True
                    ComboBox6.Visible = True

                    Label19.Visible = True
                    TrackBar15.Visible = True
                    NumericUpDown15.Visible = True


                    Label5.Visible = True
                    TrackBar14.Visible = True
                    NumericUpDown14.Visible = True

                    ' Label7 is made visible without any paired input control.
                    Label7.Visible = True


                    ' With these rows shown, the box gets length 170, which lies between the 80
                    ' used for index 0 and the 240 used for GroupBox2's four-row layouts.
                    SetGrpBxLength(GroupBox3, 170)

            End Select


        End If

    End Sub

    ''' <summary>
    ''' Lays out GroupBox4 for index 0 or 1. It follows the same steps as the GroupBox3 method,
    ''' using its own set of controls and the GroupBox4 helpers.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurr_GrpBx4(ByVal slctFncIdx As Integer)

        ' As with GroupBox3, an index below 0 or above 1 leaves GroupBox4 unchanged, and no
        ' exceptions are caught here.
        If (slctFncIdx > -1) Then


            Select Case slctFncIdx
                Case 0
                    AllCompPhsOvCurr_GrpBx4_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx4_Height(65)

                    SetGrpBxLength(GroupBox4, 80)
                Case 1
                    AllCompPhsOvCurr_GrpBx4_UnVisible()
                    SetAllCompPhsOvCurr_GrpBx4_Height(65)

                    ' Index 1 shows a combo box row with Label24, the Label26 and Label21 slider
                    ' rows, and then a lone Label23. None of them are repositioned.
                    Label24.Visible = True
                    ComboBox5.Visible = True

                    Label26.Visible = True
                    TrackBar17.Visible = True
                    NumericUpDown17.Visible = True


                    Label21.Visible = True
                    TrackBar16.Visible = True
                    NumericUpDown16.Visible = True

                    Label23.Visible = True


                    ' The lengths match those of GroupBox3: 170 when the controls are shown, and
                    ' 80 for index 0.
                    SetGrpBxLength(GroupBox4, 170)

            End Select


        End If

    End Sub


End Class
End Namespace
