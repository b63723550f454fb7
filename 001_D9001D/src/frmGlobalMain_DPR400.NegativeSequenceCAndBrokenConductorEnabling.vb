' Shows or hides the setting controls inside several group boxes of the main form according to the
' selected function index. Each routine first hides every control of its box through a matching
' hide helper and then calls a matching helper with a base value. It then turns on only the label,
' track bar, numeric box and combo box rows that the chosen index needs, and finally calls
' SetGrpBxLength with a size for that layout. The first routine also stacks its optional rows 35
' pixels apart from an offset of 65. The other four only toggle visibility, so their rows keep the
' Top values they already have.
Imports System.IO.Ports
Imports D9001D.General
Imports D9001D.MathGeneral

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "fNC"

    ' #############################################################################
    ' #####################    Change of Function  ################################
    ' #############################################################################

    Private Sub ChngEnableCompNegSeqOvCurrC_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        ' Lays out GroupBox18 for function indexes 0 to 10, a negative index or any other value.
        ' Every case runs the same steps in order: hide all, call the height helper with 65, show
        ' the chosen rows, place them, then set the box length. Hiding first matters, because a
        ' row shown for the previous index would otherwise stay visible after switching to an
        ' index that does not use it.
        Try
            ' A negative index, such as the -1 a combo box reports with nothing selected, goes to
            ' the Else branch below instead of the Select.
            If slctFncIdx > -1 Then
                ' Indexes above 10 match no Case, so nothing is hidden, moved or resized and the
                ' box keeps its previous layout.
                Select Case slctFncIdx
                    Case 0
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        ' The 65 passed here is the same base offset used below when computing
                        ' each row's Top.
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        ' Index 0 shows no optional rows, so only the smallest length is applied.
                        SetGrpBxLength(GroupBox18, 100)

                    Case 1
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        ' yPos counts the rows already shown, and each placed row's Top is yPos *
                        ' 35 + 65.
                        Dim yPos As Integer = 0

                        ' The first two rows always appear and only advance yPos, so their Top is
                        ' left as it already is.
                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        ' This row is counted in yPos but gets no new Top here, which leaves room
                        ' for it before the last row.
                        Label141.Visible = True : TrackBar76.Visible = True : NumericUpDown76.Visible = True : Label142.Visible = True : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        ' After three rows yPos is 3, so the Label135 row lands at 3 * 35 + 65 =
                        ' 170.
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        ' Four visible rows in this case need 240, against 100 for index 0.
                        SetGrpBxLength(GroupBox18, 240)

                    ' Indexes 2 through 6 produce the same five-row layout. Editing one of these
                    ' cases without the others makes those indexes diverge.
                    Case 2
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label140.Visible = True : TrackBar75.Visible = True : NumericUpDown75.Visible = True
                        ' With yPos at 2, this row's Top is 2 * 35 + 65 = 135. yPos then becomes
                        ' 3, so the Label138 row goes to 170.
                        Label140.Top = (yPos * 35) + 65 : TrackBar75.Top = (yPos * 35) + 65 : NumericUpDown75.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        ' yPos is 4 here, so the last row sits at 4 * 35 + 65 = 205.
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        ' Five rows need 300.
                        SetGrpBxLength(GroupBox18, 300)

                    Case 3
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label140.Visible = True : TrackBar75.Visible = True : NumericUpDown75.Visible = True
                        Label140.Top = (yPos * 35) + 65 : TrackBar75.Top = (yPos * 35) + 65 : NumericUpDown75.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        SetGrpBxLength(GroupBox18, 300)

                    Case 4
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label140.Visible = True : TrackBar75.Visible = True : NumericUpDown75.Visible = True
                        Label140.Top = (yPos * 35) + 65 : TrackBar75.Top = (yPos * 35) + 65 : NumericUpDown75.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        SetGrpBxLength(GroupBox18, 300)

                    Case 5
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label140.Visible = True : TrackBar75.Visible = True : NumericUpDown75.Visible = True
                        Label140.Top = (yPos * 35) + 65 : TrackBar75.Top = (yPos * 35) + 65 : NumericUpDown75.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        SetGrpBxLength(GroupBox18, 300)

                    Case 6
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label140.Visible = True : TrackBar75.Visible = True : NumericUpDown75.Visible = True
                        Label140.Top = (yPos * 35) + 65 : TrackBar75.Top = (yPos * 35) + 65 : NumericUpDown75.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        SetGrpBxLength(GroupBox18, 300)

                    ' Index 7 skips the middle rows, so the Label135 row moves up to 2 * 35 + 65 =
                    ' 135.
                    Case 7
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        ' Three visible rows need 220.
                        SetGrpBxLength(GroupBox18, 220)

                    ' Indexes 8 through 10 share the largest layout of six rows. It uses the
                    ' Label139 row instead of the Label140 row and adds a combo box row.
                    Case 8
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label139.Visible = True : TrackBar74.Visible = True : NumericUpDown74.Visible = True
                        Label139.Top = (yPos * 35) + 65 : TrackBar74.Top = (yPos * 35) + 65 : NumericUpDown74.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        ' The combo box row has no track bar or numeric box. Its Top is 4 * 35 +
                        ' 65 = 205, and yPos advances to 5.
                        Label137.Visible = True : ComboBox44.Visible = True : Label137.Top = (yPos * 35) + 65 : ComboBox44.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        ' The last row is placed at 5 * 35 + 65 = 240.
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        ' Six rows need 330, the largest length set for GroupBox18.
                        SetGrpBxLength(GroupBox18, 330)

                    Case 9
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label139.Visible = True : TrackBar74.Visible = True : NumericUpDown74.Visible = True
                        Label139.Top = (yPos * 35) + 65 : TrackBar74.Top = (yPos * 35) + 65 : NumericUpDown74.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label137.Visible = True : ComboBox44.Visible = True : Label137.Top = (yPos * 35) + 65 : ComboBox44.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        SetGrpBxLength(GroupBox18, 330)

                    Case 10
                        AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx1_Height(65)
                        Dim yPos As Integer = 0

                        Label143.Visible = True : ComboBox45.Visible = True : yPos += 1
                        Label145.Visible = True : TrackBar77.Visible = True : NumericUpDown77.Visible = True : yPos += 1
                        Label139.Visible = True : TrackBar74.Visible = True : NumericUpDown74.Visible = True
                        Label139.Top = (yPos * 35) + 65 : TrackBar74.Top = (yPos * 35) + 65 : NumericUpDown74.Top = (yPos * 35) + 65 : yPos += 1
                        Label138.Visible = True : TrackBar73.Visible = True : NumericUpDown73.Visible = True
                        Label138.Top = (yPos * 35) + 65 : TrackBar73.Top = (yPos * 35) + 65 : NumericUpDown73.Top = (yPos * 35) + 65 : yPos += 1
                        Label137.Visible = True : ComboBox44.Visible = True : Label137.Top = (yPos * 35) + 65 : ComboBox44.Top = (yPos * 35) + 65 : yPos += 1
                        Label135.Visible = True : TrackBar72.Visible = True : NumericUpDown72.Visible = True : Label136.Visible = True
                        Label135.Top = (yPos * 35) + 65 : TrackBar72.Top = (yPos * 35) + 65 : NumericUpDown72.Top = (yPos * 35) + 65 : Label136.Top = (yPos * 35) + 65
                        SetGrpBxLength(GroupBox18, 330)

                End Select
            Else
                ' With no function selected, every optional row is hidden. Only this routine
                ' handles the negative case; the routines below leave their boxes untouched.
                AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
                ' The helper gets 100 here instead of the 65 used by every selected case.
                SetAllCompNegSeqOvCurrC_GrpBx1_Height(100)
                SetGrpBxLength(GroupBox18, 100)
            End If
        Catch ex As Exception
            ' Because 1 = 0 is always False, an exception raised while laying out the controls is
            ' caught here silently. The caller gets no message box and no rethrown error, and any
            ' layout steps after the failing one are skipped.
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurrC_GrpBx1_Fnc()" & _
                                                    vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox17 for index 0 or 1 using the same hide, height helper, show and resize
    ''' order as above. No rows are repositioned, because the visible set is either nothing or all
    ''' of its optional rows.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurrC_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        Try
            ' Negative indexes and indexes above 1 fall through without hiding anything, so the
            ' previous layout remains.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        AllCompNegSeqOvCurrC_GrpBx2_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox17, 80)

                    Case 1
                        AllCompNegSeqOvCurrC_GrpBx2_UnVisible()
                        SetAllCompNegSeqOvCurrC_GrpBx2_Height(65)
                        ' Both rows of index 1 are made visible in one step without Top
                        ' assignments, so their positions come from wherever they already sit.
                        Label131.Visible = True : ComboBox41.Visible = True : Label133.Visible = True : TrackBar71.Visible = True : NumericUpDown71.Visible = True
                        Label129.Visible = True : TrackBar70.Visible = True : NumericUpDown70.Visible = True : Label130.Visible = True
                        ' Showing the two rows raises the length from 80 to 170.
                        SetGrpBxLength(GroupBox17, 170)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurrC_GrpBx2_Fnc()" & _
                                                    vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox19 in the same way as GroupBox17: index 0 hides the optional rows and index
    ''' 1 shows a track bar row and a track bar row with an extra label.
    ''' </summary>
    Private Sub ChngEnableCompBrokenCond_GrpBx1(ByVal slctFncIdx As Integer)
        Try
            ' Any index outside 0 and 1, negative ones included, leaves GroupBox19 unchanged.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        AllCompBrokenCond_GrpBx1_UnVisible()
                        SetAllCompBrokenCond_GrpBx1_Height(65)
                        SetGrpBxLength(GroupBox19, 80)

                    Case 1
                        AllCompBrokenCond_GrpBx1_UnVisible()
                        SetAllCompBrokenCond_GrpBx1_Height(65)
                        ' The rows are shown in place; their Top values are not recomputed here.
                        Label156.Visible = True : TrackBar79.Visible = True : NumericUpDown79.Visible = True
                        Label152.Visible = True : TrackBar78.Visible = True : NumericUpDown78.Visible = True : Label153.Visible = True
                        ' The two visible rows need 135, against 80 when they are hidden.
                        SetGrpBxLength(GroupBox19, 135)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompBrokenCond_GrpBx1()" & _
                                                    vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same two-state pattern to GroupBox20, using its own hide and height helpers and
    ''' its own set of labels, track bars and numeric boxes.
    ''' </summary>
    Private Sub ChngEnableCompBrokenCondB_GrpBx1(ByVal slctFncIdx As Integer)
        Try
            ' A negative or out-of-range index changes nothing in GroupBox20.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        AllCompBrokenCondB_GrpBx1_UnVisible()
                        SetAllCompBrokenCondB_GrpBx1_Height(65)
                        SetGrpBxLength(GroupBox20, 80)

                    Case 1
                        AllCompBrokenCondB_GrpBx1_UnVisible()
                        SetAllCompBrokenCondB_GrpBx1_Height(65)
                        ' The index 1 rows keep their existing Top values, so their order on
                        ' screen does not depend on the order of these statements.
                        Label159.Visible = True : TrackBar81.Visible = True : NumericUpDown81.Visible = True
                        Label154.Visible = True : TrackBar80.Visible = True : NumericUpDown80.Visible = True : Label157.Visible = True
                        ' The lengths 80 and 135 match the ones used for GroupBox19, so the boxes
                        ' line up when both are in the same state.
                        SetGrpBxLength(GroupBox20, 135)
                End Select
            End If
        Catch ex As Exception
            ' Exceptions are absorbed here in the same way as in the routines above.
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompBrokenCondB_GrpBx1()" & _
                                                    vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same two-state pattern to GroupBox21, with its own helpers and controls.
    ''' </summary>
    Private Sub ChngEnableCompBrokenCondC_GrpBx1(ByVal slctFncIdx As Integer)
        Try
            ' Only indexes 0 and 1 have an effect; any other value keeps the current layout of
            ' GroupBox21.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        AllCompBrokenCondC_GrpBx1_UnVisible()
                        SetAllCompBrokenCondC_GrpBx1_Height(65)
                        SetGrpBxLength(GroupBox21, 80)

                    Case 1
                        AllCompBrokenCondC_GrpBx1_UnVisible()
                        SetAllCompBrokenCondC_GrpBx1_Height(65)
                        ' Index 1 shows both rows as they are positioned and resizes the box
                        ' afterwards, so the box length is set only after the rows it must contain
                        ' are visible.
                        Label163.Visible = True : TrackBar83.Visible = True : NumericUpDown83.Visible = True
                        Label160.Visible = True : TrackBar82.Visible = True : NumericUpDown82.Visible = True : Label161.Visible = True
                        ' The same 135 length as the other two boxes of this kind.
                        SetGrpBxLength(GroupBox21, 135)
                End Select
            End If
        Catch ex As Exception
            ' Layout errors stop here without reaching the caller or showing a dialog.
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompBrokenCondC_GrpBx1()" & _
                                                    vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
