' Shows, hides and stacks the setting controls of two group boxes on the form according to a
' selected index, and toggles one label and combo box pair from another index. The first routine
' clears GroupBox13 with its reset calls, makes visible only the rows the chosen index needs,
' places rows after the first two at 35-pixel steps below offset 65, and sizes the box to fit. The
' second does the same for GroupBox14 with two fixed blocks of rows. The third only flips Label127
' and ComboBox40. All three catch every exception and report none of them, so a failing control
' call leaves the layout partly updated.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out GroupBox13 for slctFncIdx. Any negative value gives the empty layout with height
    ''' 100, and 0 to 10 each pick a fixed set of rows. A value above 10 matches no Case, so the
    ''' controls and the box keep whatever state the previous call left. Every branch starts with
    ''' AllCompNegSeqOvCurr_GrpBx1_UnVisible and SetAllCompNegSeqOvCurr_GrpBx1_Height. Those calls
    ''' must stay ahead of the Visible and Top assignments so that the assignments made afterwards
    ''' are the ones that last.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    ' Index 0 shows no parameter rows at all. After the reset the box is cut to
                    ' length 100, the same length as the negative branch, but with height 65
                    ' instead of 100.
                    Case 0
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        ' Every branch that shows rows, and index 0, passes 65 here; only the
                        ' negative branch passes 100.
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        SetGrpBxLength(GroupBox13, 100)
                    Case 1 'Four Curve Normal Inv. and IDMT with a separate S factor
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        ' ElPosCounter counts the rows already placed, and a row's Top is
                        ' ElPosCounter * 35 + 65. The first two rows are Label110 with ComboBox31,
                        ' and Label112 with TrackBar60 and NumericUpDown60. They are made visible
                        ' without a Top here, so they stay where the form or the reset call put
                        ' them, and the counter simply reaches 2 after them.
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        ' The Tk2 row (Label108, TrackBar59, NumericUpDown59, Label109) is shown
                        ' without setting Top, so it keeps its existing position. It still
                        ' advances the counter to 3, so the reset row below lands under it.
                        Label108.Visible = True  '4. Tk2
                        TrackBar59.Visible = True
                        NumericUpDown59.Visible = True
                        Label109.Visible = True
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        ' With the counter at 3, the reset row goes to 3 * 35 + 65 = 170. The box
                        ' length of 240 is a fixed number and does not follow from the counter, so
                        ' adding or removing a row means changing both.
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 240)
                    ' Cases 2 to 6 contain the same statements line for line. A change to this
                    ' layout has to be copied into all five branches to keep the five indexes
                    ' looking alike.
                    Case 2 'Four Curve Normal Inv. and IDMT with an equal S factor
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label107.Visible = True '3. S
                        TrackBar58.Visible = True
                        NumericUpDown58.Visible = True
                        ' The S row is the third row, so with the counter at 2 it sits at 2 * 35 +
                        ' 65 = 135. All three of its controls get the same Top so they line up
                        ' across the box.
                        Label107.Top = ElPosCounter * 35 + 65
                        TrackBar58.Top = ElPosCounter * 35 + 65
                        NumericUpDown58.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        ' The k row follows at counter 3, giving Top 3 * 35 + 65 = 170.
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        ' At counter 4 the reset row lands at Top 205, and the box length of 300
                        ' leaves room beneath it. Label102 moves with the row's other three
                        ' controls so both labels stay aligned with the trackbar and numeric box.
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 300)
                    ' Same layout as index 2: rows at 135, 170 and 205, and a box length of 300.
                    Case 3  'ANSI Ext. Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label107.Visible = True '3. S
                        TrackBar58.Visible = True
                        NumericUpDown58.Visible = True
                        Label107.Top = ElPosCounter * 35 + 65
                        TrackBar58.Top = ElPosCounter * 35 + 65
                        NumericUpDown58.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 300)
                    ' Same layout as index 2, row for row.
                    Case 4  'ANSI Very Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label107.Visible = True '3. S
                        TrackBar58.Visible = True
                        NumericUpDown58.Visible = True
                        Label107.Top = ElPosCounter * 35 + 65
                        TrackBar58.Top = ElPosCounter * 35 + 65
                        NumericUpDown58.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 300)
                    ' Same layout as index 2, row for row.
                    Case 5  'ANSI Normal Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label107.Visible = True '3. S
                        TrackBar58.Visible = True
                        NumericUpDown58.Visible = True
                        Label107.Top = ElPosCounter * 35 + 65
                        TrackBar58.Top = ElPosCounter * 35 + 65
                        NumericUpDown58.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 300)
                    ' Index 6 shares the layout of indexes 2 to 5, with S, k and reset rows at
                    ' 135, 170 and 205.
                    Case 6
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label107.Visible = True '3. S
                        TrackBar58.Visible = True
                        NumericUpDown58.Visible = True
                        Label107.Top = ElPosCounter * 35 + 65
                        TrackBar58.Top = ElPosCounter * 35 + 65
                        NumericUpDown58.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 300)
                    ' Index 7 shows only the first two rows and the reset row, so the counter is 2
                    ' when the reset row is placed.
                    Case 7  'ANSI Long Time Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        ' The reset row goes to 2 * 35 + 65 = 135, directly below the second row.
                        ' The box shrinks to 220, the shortest length among the layouts that show
                        ' rows.
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 220)
                    ' Indexes 8 to 10 share one five-row layout. L takes the third row where
                    ' indexes 2 to 6 put S, and a combo row for es is inserted before the reset
                    ' row.
                    Case 8 'IEC Ext. Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label106.Visible = True  '3. L
                        TrackBar57.Visible = True
                        NumericUpDown57.Visible = True
                        ' The L row sits at counter 2, Top 135. It uses TrackBar57 and
                        ' NumericUpDown57 at the same height where indexes 2 to 6 show TrackBar58
                        ' and NumericUpDown58.
                        Label106.Top = ElPosCounter * 35 + 65
                        TrackBar57.Top = ElPosCounter * 35 + 65
                        NumericUpDown57.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label103.Visible = True  '6. es
                        ComboBox30.Visible = True
                        ' The es row has only a label and ComboBox30, with no trackbar. It is
                        ' placed at counter 4, Top 4 * 35 + 65 = 205.
                        Label103.Top = ElPosCounter * 35 + 65
                        ComboBox30.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        ' The extra row pushes the reset row to counter 5, Top 5 * 35 + 65 = 240,
                        ' and the box grows to 330 to hold it.
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 330)
                    ' Same statements as index 8: L at 135, k at 170, es at 205, reset at 240,
                    ' length 330.
                    Case 9 'IEC Norm. Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label106.Visible = True  '3. L
                        TrackBar57.Visible = True
                        NumericUpDown57.Visible = True
                        Label106.Top = ElPosCounter * 35 + 65
                        TrackBar57.Top = ElPosCounter * 35 + 65
                        NumericUpDown57.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label103.Visible = True  '6. es
                        ComboBox30.Visible = True
                        Label103.Top = ElPosCounter * 35 + 65
                        ComboBox30.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 330)
                    ' Same statements as indexes 8 and 9.
                    Case 10 'IEC Long Time Inv.
                        AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx1_Height(65)
                        Dim ElPosCounter As Integer = 0
                        Label110.Visible = True  '1. Char No.
                        ComboBox31.Visible = True
                        ElPosCounter += 1
                        Label112.Visible = True  '2. Tk1
                        TrackBar60.Visible = True
                        NumericUpDown60.Visible = True
                        ElPosCounter += 1
                        Label106.Visible = True  '3. L
                        TrackBar57.Visible = True
                        NumericUpDown57.Visible = True
                        Label106.Top = ElPosCounter * 35 + 65
                        TrackBar57.Top = ElPosCounter * 35 + 65
                        NumericUpDown57.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label104.Visible = True  '4. k
                        TrackBar55.Visible = True
                        NumericUpDown55.Visible = True
                        Label104.Top = ElPosCounter * 35 + 65
                        TrackBar55.Top = ElPosCounter * 35 + 65
                        NumericUpDown55.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label103.Visible = True  '6. es
                        ComboBox30.Visible = True
                        Label103.Top = ElPosCounter * 35 + 65
                        ComboBox30.Top = ElPosCounter * 35 + 65
                        ElPosCounter += 1
                        Label101.Visible = True  '9. TmsReset
                        TrackBar54.Visible = True
                        NumericUpDown54.Visible = True
                        Label102.Visible = True
                        Label101.Top = ElPosCounter * 35 + 65
                        TrackBar54.Top = ElPosCounter * 35 + 65
                        NumericUpDown54.Top = ElPosCounter * 35 + 65
                        Label102.Top = ElPosCounter * 35 + 65
                        'Adjust GrpBx Length
                        SetGrpBxLength(GroupBox13, 330)
                End Select
            Else
                ' A negative index shows no rows. It passes height 100 rather than the 65 used by
                ' every index from 0 to 10, while its box length of 100 matches index 0.
                AllCompNegSeqOvCurr_GrpBx1_UnVisible()
                SetAllCompNegSeqOvCurr_GrpBx1_Height(100)
                SetGrpBxLength(GroupBox13, 100)
            End If
        Catch ex As Exception
            ' The condition 1 = 0 is always False, so the message box is never shown. Any
            ' exception raised while laying out the rows ends the routine quietly, and the
            ' controls handled before it stay changed.
            If 1 = 0 Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox14 for slctFncIdx: index 0 gives the reset state with length 80, and index
    ''' 1 adds two blocks of rows with length 170. Unlike the GroupBox13 routine there is no Else
    ''' branch. A negative index, like any index above 1, changes nothing, and the box keeps its
    ''' previous layout.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurr_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        AllCompNegSeqOvCurr_GrpBx2_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox14, 80)
                    ' Neither block below gets a Top here, so both appear wherever they sit after
                    ' the reset and height calls. Only visibility and box length vary with the
                    ' index.
                    Case 1
                        AllCompNegSeqOvCurr_GrpBx2_UnVisible()
                        SetAllCompNegSeqOvCurr_GrpBx2_Height(65)
                        'Adaptive
                        Label115.Visible = True
                        ' The adaptive block shows its combo box together with a trackbar, a
                        ' numeric box and two labels, so all five controls switch on as one unit.
                        ComboBox34.Visible = True
                        Label117.Visible = True
                        TrackBar61.Visible = True
                        NumericUpDown61.Visible = True
                        '2. Tcap
                        Label113.Visible = True
                        ' The Tcap block is a trackbar and numeric box with Label113 and Label114
                        ' on either side, shown together.
                        TrackBar56.Visible = True
                        NumericUpDown56.Visible = True
                        Label114.Visible = True

                        ' Length 170, against 80 for index 0, makes room for the two blocks just
                        ' shown.
                        SetGrpBxLength(GroupBox14, 170)
                End Select
            End If
        Catch ex As Exception
            ' Always False, as in the GroupBox13 routine, so exceptions here are also absorbed
            ' without any message.
            If 1 = 0 Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurr_GrpBx2_Fnc()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Toggles Label127 and ComboBox40 together from slctStaIdx. They are visible only for index 1,
    ''' and hidden for 0 and for any negative index. An index of 2 or more matches no Case and
    ''' leaves them as they were. No group box length changes here, unlike the two layout routines.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurrB_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        Try
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        Label127.Visible = False
                        ComboBox40.Visible = False
                    Case 1
                        Label127.Visible = True
                        ComboBox40.Visible = True
                End Select
            Else
                ' A negative index is handled exactly like index 0, hiding both controls.
                Label127.Visible = False
                ComboBox40.Visible = False
            End If
        Catch ex As Exception
            ' The False condition means a failure while toggling the pair passes without notice.
            If 1 = 0 Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurrB_GrpBx1_Sta()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub
End Class
End Namespace
