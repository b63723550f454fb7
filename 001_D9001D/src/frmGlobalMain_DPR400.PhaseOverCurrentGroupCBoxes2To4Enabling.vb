' Turns an index into a visible layout for three group boxes, GroupBox10, GroupBox11 and
' GroupBox9, and into a shown or hidden state for the Label111 and ComboBox32 pair. Each group box
' method works in a fixed order. It calls a hide-all helper for that box, then a height helper
' with 65, then makes the Visible and Top assignments of the chosen case, and last calls
' SetGrpBxLength with the box and a length. Rows in GroupBox10 are stacked by a counter that
' restarts on every call, so the same control can land at different heights for different indices.
' The methods share only the form's controls, and each one swallows exceptions, so a failure shows
' up only as an incomplete layout.
Option Strict On

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the rows of GroupBox10 that match the selected index and sizes the box to fit them.
    ''' Indices 0 to 12 are handled. Any other non-negative index matches no Case and leaves the
    ''' current layout as it is.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrC_GrpBx2(ByVal slctFncIdx As Integer)
        ' Any exception is swallowed. The steps before the failure stay applied, so the box can be
        ' left partly shown or with some rows moved.
        Try
            ' A negative index changes nothing, not even hiding. The previous layout stays on
            ' screen.
            If slctFncIdx > -1 Then
                ' Because the If above already filters out negative values, a Case Else added to
                ' this Select would run only for indices above 12, never for -1.
                Select Case slctFncIdx
                    Case 0
                        ' With no rows shown, the box shrinks to length 80.
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        ' The height helper gets the same 65 here as in every other case. Case 0
                        ' therefore runs exactly the first two steps that cases 1 to 12 start
                        ' with, and simply shows nothing after them.
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)
                        ' 80 is the smallest length this method passes. The other cases pass 240
                        ' or 280.
                        Call SetGrpBxLength(GroupBox10, 80)
                    ' Case 1 is the only index that shows the TrackBar43 row with Label73 and
                    ' Label74. It uses that row in place of the TrackBar42 and TrackBar39 rows of
                    ' cases 2 to 6, so only four rows appear.
                    Case 1
                        ' Every case first hides all controls, then shows its own. Without this,
                        ' rows from the previous selection would stay visible next to the new
                        ' ones.
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        ' Counts the row slots used so far. A repositioned row gets Top = slot *
                        ' 35 + 65, which is a 35 pixel pitch from the same 65 passed to the height
                        ' call above. Slot 1 is at 100, slot 2 at 135, slot 3 at 170, slot 4 at
                        ' 205 and slot 5 at 240.
                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ' This row is counted as slot 0 but its Top is not set here, so it keeps
                        ' whatever position it already has. The same holds in every case.
                        ComboBox22.Visible = True
                        ' The counter is advanced once per row whether or not that row is moved.
                        ' Rows that keep their own Top still reserve a 35 pixel slot in the count.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        ' The TrackBar44 row is slot 1 and is not moved either. It is counted so
                        ' the rows below it start at slot 2.
                        NumericUpDown44.Visible = True
                        ' The counter is 2 from this point in every case. That is why the first
                        ' row a case repositions lands at 2 * 35 + 65 = 135.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label73.Visible = True
                        ' In case 1 this third row is shown and counted as slot 2 but not moved.
                        ' The rows after it begin at slot 3.
                        TrackBar43.Visible = True
                        NumericUpDown43.Visible = True
                        ' Label74 is shown with the TrackBar43 row and, like the rest of that row,
                        ' keeps its existing Top.
                        Label74.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        ' The TrackBar38 row with Label66 and Label67 closes every non-zero case.
                        ' Only its slot changes: 170 in cases 1 and 7, 205 in cases 2 to 6 and 240
                        ' in cases 8 to 12.
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        ' AllObjUp is 3 here, so this row sits at 3 * 35 + 65 = 170. The counter
                        ' is not increased after the last row of a case.
                        Label66.Top = AllObjUp * 35 + 65
                        ' This row's Top differs from case to case, so each case that shows it has
                        ' to set all four Tops. Leaving one out would keep that control at the
                        ' position from whichever index was chosen before.
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' A length of 240 leaves 70 below the last row's Top of 170 in case 1.
                        Call SetGrpBxLength(GroupBox10, 240)
                    ' Cases 2 to 6 build the same five rows with the same positions and length.
                    ' Any layout change has to be made in all five cases, or the indices will
                    ' differ.
                    Case 2
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        ' Each Case declares its own AllObjUp. Visual Basic allows this because
                        ' every Case section is a separate block, and the counter starts again at
                        ' 0 on each call.
                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        ' The ComboBox22 row with Label75 is shown first in every non-zero case,
                        ' so slot 0 is always taken by it.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        ' The TrackBar44 row with Label77 and NumericUpDown44 is the second row in
                        ' every non-zero case. Like the first row, it is never given a Top by this
                        ' method.
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label72.Visible = True
                        ' Cases 2 to 6 are the only indices that show the TrackBar42 row with
                        ' Label72.
                        TrackBar42.Visible = True
                        NumericUpDown42.Visible = True
                        ' Slot 2 gives 2 * 35 + 65 = 135. The label, track bar and numeric box of
                        ' a row are given the same Top so they line up.
                        Label72.Top = AllObjUp * 35 + 65
                        TrackBar42.Top = AllObjUp * 35 + 65
                        NumericUpDown42.Top = AllObjUp * 35 + 65
                        ' The counter goes from 2 to 3, so the TrackBar39 row lands one 35 pixel
                        ' pitch below this one.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        ' The TrackBar39 row takes slot 3 in cases 2 to 6 and in cases 8 to 12, so
                        ' whenever this method shows it, its Top ends up at 170.
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        ' Slot 3 puts the TrackBar39 row at 170.
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        ' After this increment AllObjUp is 4, the value the last row of cases 2 to
                        ' 6 reads.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        ' Slot 4 puts the TrackBar38 row at 205. Label67 shares the row as a
                        ' fourth control.
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' A length of 240 leaves 35 below the last row at 205, which is one row
                        ' pitch.
                        Call SetGrpBxLength(GroupBox10, 240)
                    Case 3
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label72.Visible = True
                        TrackBar42.Visible = True
                        NumericUpDown42.Visible = True
                        Label72.Top = AllObjUp * 35 + 65
                        TrackBar42.Top = AllObjUp * 35 + 65
                        NumericUpDown42.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        ' Each control in a row reads the counter before the increment that
                        ' follows the row, so all of them get the same value. Moving the increment
                        ' up between these lines would split one row across two slots.
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        ' Label67 is moved together with Label66, TrackBar38 and NumericUpDown38.
                        ' If it were left out, it would stay at the Top left by an earlier call,
                        ' which can be 170, 205 or 240.
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' The length is a fixed value, not computed from AllObjUp, so adding a row
                        ' here means raising this number by hand. Cases 8 to 12 already use 280
                        ' for a last row at 240.
                        Call SetGrpBxLength(GroupBox10, 240)
                    Case 4
                        ' Control.Top is an Integer in pixels, measured from the top of the client
                        ' area of each control's parent. The values set below are positions inside
                        ' whatever container holds each row.
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label72.Visible = True
                        TrackBar42.Visible = True
                        NumericUpDown42.Visible = True
                        ' The expression is worked out again for each control. With AllObjUp at
                        ' most 5, the largest Top this method writes is 5 * 35 + 65 = 240.
                        Label72.Top = AllObjUp * 35 + 65
                        TrackBar42.Top = AllObjUp * 35 + 65
                        NumericUpDown42.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        Call SetGrpBxLength(GroupBox10, 240)
                    Case 5
                        ' Windows Forms lets a hidden control's Top be changed. The order of
                        ' Visible and Top within a row is not what places the row, because both
                        ' are set before the method returns.
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label72.Visible = True
                        TrackBar42.Visible = True
                        NumericUpDown42.Visible = True
                        Label72.Top = AllObjUp * 35 + 65
                        TrackBar42.Top = AllObjUp * 35 + 65
                        NumericUpDown42.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        ' Inserting one more counted row above would move this row to 5 * 35 + 65
                        ' = 240. That equals the length passed below, so the length would have to
                        ' grow, as cases 8 to 12 do with 280.
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        Call SetGrpBxLength(GroupBox10, 240)
                    Case 6
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label72.Visible = True
                        TrackBar42.Visible = True
                        NumericUpDown42.Visible = True
                        Label72.Top = AllObjUp * 35 + 65
                        TrackBar42.Top = AllObjUp * 35 + 65
                        NumericUpDown42.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' All of cases 2 to 6 end with this same call, so for these indices the
                        ' box length does not depend on which index was selected before.
                        Call SetGrpBxLength(GroupBox10, 240)
                    ' Case 7 has only four rows. The TrackBar40 row takes slot 2 at 135, and the
                    ' TrackBar38 row moves up to slot 3 at 170.
                    Case 7
                        ' Case 7 drops both the TrackBar42 and TrackBar39 rows and shows the
                        ' TrackBar40 row instead. It is the only index that does so.
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label70.Visible = True
                        TrackBar40.Visible = True
                        NumericUpDown40.Visible = True
                        ' At a counter of 2 the TrackBar40 row gets 135, the same Top that
                        ' TrackBar42 and TrackBar41 take in other cases. Each case shows at most
                        ' one of these three rows, so they never overlap at that height.
                        Label70.Top = AllObjUp * 35 + 65
                        TrackBar40.Top = AllObjUp * 35 + 65
                        NumericUpDown40.Top = AllObjUp * 35 + 65
                        ' This increment brings AllObjUp to 3, one less than in cases 2 to 6,
                        ' which is why the TrackBar38 row rises to 170.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' The length stays 240 even though the last row here is at 170.
                        Call SetGrpBxLength(GroupBox10, 240)
                    ' Cases 8 to 12 build the same six rows: ComboBox22, TrackBar44, TrackBar41 at
                    ' 135, TrackBar39 at 170, ComboBox21 at 205 and TrackBar38 at 240.
                    Case 8
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label71.Visible = True
                        ' Cases 8 to 12 are the only indices that show the TrackBar41 row with
                        ' Label71. It takes the slot and Top that the TrackBar42 row has in cases
                        ' 2 to 6.
                        TrackBar41.Visible = True
                        NumericUpDown41.Visible = True
                        Label71.Top = AllObjUp * 35 + 65
                        TrackBar41.Top = AllObjUp * 35 + 65
                        NumericUpDown41.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label68.Visible = True
                        ' The ComboBox21 row has just two controls, Label68 and ComboBox21, and
                        ' this method shows it only in cases 8 to 12.
                        ComboBox21.Visible = True
                        Label68.Top = AllObjUp * 35 + 65
                        ComboBox21.Top = AllObjUp * 35 + 65
                        ' This increment takes AllObjUp from 4 to 5, the highest value it reaches
                        ' in any case.
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        ' The extra ComboBox21 row pushes the TrackBar38 row to slot 5 at 240.
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' A length of 280 leaves 40 below the last row at 240.
                        Call SetGrpBxLength(GroupBox10, 280)
                    Case 9
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label71.Visible = True
                        TrackBar41.Visible = True
                        NumericUpDown41.Visible = True
                        Label71.Top = AllObjUp * 35 + 65
                        TrackBar41.Top = AllObjUp * 35 + 65
                        NumericUpDown41.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label68.Visible = True
                        ComboBox21.Visible = True
                        Label68.Top = AllObjUp * 35 + 65
                        ComboBox21.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        Call SetGrpBxLength(GroupBox10, 280)
                    Case 10
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label71.Visible = True
                        TrackBar41.Visible = True
                        NumericUpDown41.Visible = True
                        Label71.Top = AllObjUp * 35 + 65
                        TrackBar41.Top = AllObjUp * 35 + 65
                        NumericUpDown41.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label68.Visible = True
                        ComboBox21.Visible = True
                        Label68.Top = AllObjUp * 35 + 65
                        ComboBox21.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        Call SetGrpBxLength(GroupBox10, 280)
                    Case 11
                        ' Index 11 yields exactly the controls and positions of index 8. Switching
                        ' among indices 8 to 12 therefore leaves the layout looking the same, even
                        ' though the reset and every reassignment still run.
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label71.Visible = True
                        TrackBar41.Visible = True
                        NumericUpDown41.Visible = True
                        Label71.Top = AllObjUp * 35 + 65
                        TrackBar41.Top = AllObjUp * 35 + 65
                        NumericUpDown41.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label68.Visible = True
                        ComboBox21.Visible = True
                        Label68.Top = AllObjUp * 35 + 65
                        ComboBox21.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        Call SetGrpBxLength(GroupBox10, 280)
                    Case 12
                        AllCompPhsOvCurrC_GrpBx2_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx2_Height(65)

                        Dim AllObjUp As Integer = 0

                        '-------------------------
                        Label75.Visible = True
                        ComboBox22.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label77.Visible = True
                        TrackBar44.Visible = True
                        NumericUpDown44.Visible = True
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label71.Visible = True
                        TrackBar41.Visible = True
                        NumericUpDown41.Visible = True
                        Label71.Top = AllObjUp * 35 + 65
                        TrackBar41.Top = AllObjUp * 35 + 65
                        NumericUpDown41.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label69.Visible = True
                        TrackBar39.Visible = True
                        NumericUpDown39.Visible = True
                        Label69.Top = AllObjUp * 35 + 65
                        TrackBar39.Top = AllObjUp * 35 + 65
                        NumericUpDown39.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label68.Visible = True
                        ComboBox21.Visible = True
                        ' With the counter at 4, Label68 and ComboBox21 both get 4 * 35 + 65 =
                        ' 205. ComboBox21 is the only combo box in this method that is given a
                        ' Top.
                        Label68.Top = AllObjUp * 35 + 65
                        ComboBox21.Top = AllObjUp * 35 + 65
                        AllObjUp = AllObjUp + 1
                        '-------------------------
                        Label66.Visible = True
                        TrackBar38.Visible = True
                        NumericUpDown38.Visible = True
                        Label67.Visible = True
                        Label66.Top = AllObjUp * 35 + 65
                        TrackBar38.Top = AllObjUp * 35 + 65
                        NumericUpDown38.Top = AllObjUp * 35 + 65
                        Label67.Top = AllObjUp * 35 + 65

                        ' If any assignment or helper call in the chosen case throws, control
                        ' jumps to the empty Catch. The remaining rows and this length call are
                        ' skipped, and the box keeps the length from the previous call.
                        Call SetGrpBxLength(GroupBox10, 280)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the GroupBox11 controls for index 0 or 1. Other non-negative indices match no
    ''' Case and change nothing.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrC_GrpBx3(ByVal slctFncIdx As Integer)
        ' As in the GroupBox10 method, the Try wraps the whole body, so a failure in the hide-all
        ' or height helper also skips every later step.
        Try
            ' A negative index leaves the current visibility and length unchanged.
            If slctFncIdx > -1 Then
                ' Only indices 0 and 1 have cases here, so through this method the box is either
                ' fully hidden or shows its one fixed set of controls.
                Select Case slctFncIdx
                    Case 0
                        AllCompPhsOvCurrC_GrpBx3_UnVisible()
                        ' Index 0 hides everything and shrinks the box to length 80.
                        Call SetAllCompPhsOvCurrC_GrpBx3_Height(65)
                        ' Case 0 uses the same 65 and 80 as case 0 of the GroupBox10 method, so
                        ' both boxes are passed the same collapsed length.
                        Call SetGrpBxLength(GroupBox11, 80)
                    Case 1
                        ' Hiding comes first, as in the other methods, so the visible set always
                        ' matches the index.
                        AllCompPhsOvCurrC_GrpBx3_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx3_Height(65)

                        '-------------------------
                        Label80.Visible = True
                        ComboBox24.Visible = True
                        Label82.Visible = True
                        TrackBar46.Visible = True
                        NumericUpDown46.Visible = True
                        Label78.Visible = True
                        TrackBar45.Visible = True
                        NumericUpDown45.Visible = True
                        Label79.Visible = True
                        ' A length of 170 holds the controls shown above at their current
                        ' positions.
                        Call SetGrpBxLength(GroupBox11, 170)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the GroupBox9 controls for index 0 or 1. It follows the same pattern as the
    ''' GroupBox11 method.
    ''' </summary>
    Private Sub ChngEnableCompPhsOvCurrC_GrpBx4(ByVal slctFncIdx As Integer)
        Try
            ' A negative index or one above 1 changes nothing.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        AllCompPhsOvCurrC_GrpBx4_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx4_Height(65)
                        ' Both cases call the hide-all and height helpers before anything else.
                        ' Switching from 1 to 0 goes through the same reset that case 1 starts
                        ' with, then passes the shorter length.
                        Call SetGrpBxLength(GroupBox9, 80)
                    Case 1
                        AllCompPhsOvCurrC_GrpBx4_UnVisible()
                        Call SetAllCompPhsOvCurrC_GrpBx4_Height(65)

                        '-------------------------
                        Label63.Visible = True
                        ' As in the GroupBox11 method, nine controls are made visible and none is
                        ' moved. Label63 and ComboBox19 come first, then the TrackBar37 group,
                        ' then the TrackBar36 group with Label62.
                        ComboBox19.Visible = True
                        Label65.Visible = True
                        TrackBar37.Visible = True
                        NumericUpDown37.Visible = True
                        Label61.Visible = True
                        TrackBar36.Visible = True
                        NumericUpDown36.Visible = True
                        Label62.Visible = True
                        ' The length is 170 when shown and 80 when hidden.
                        Call SetGrpBxLength(GroupBox9, 170)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the Label111 and ComboBox32 pair by state index. Unlike the methods above, it does
    ''' not hide other controls or resize a group box.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurr_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        ' This method never calls a hide-all helper, a height helper or SetGrpBxLength. Its only
        ' effect is the Visible state of Label111 and ComboBox32.
        Try
            ' Here a negative index hides the pair. ComboBox.SelectedIndex reports -1 when nothing
            ' is selected. The methods above instead leave the layout unchanged for a negative
            ' index.
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    ' Index 0 hides the pair and index 1 shows it. Any index above 1 leaves them
                    ' as they were.
                    Case 0
                        ' Both properties are always set as a pair in this method. A hidden
                        ' ComboBox32 cannot be used, and its label is hidden with it.
                        Label111.Visible = False
                        ComboBox32.Visible = False
                    Case 1
                        ' Case 1 sets both controls together, so through this method the label
                        ' never shows without its combo box.
                        Label111.Visible = True
                        ComboBox32.Visible = True
                End Select
            Else
                ' This branch sets the same hidden state as Case 0.
                Label111.Visible = False
                ComboBox32.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
