' Shows, hides and stacks the setting rows of two group boxes on the main form according to a
' selected function index, and shows or hides one label and combo pair according to a status
' index. Each function case first calls the shared reset helpers, then makes its rows visible,
' then places some of them at 35-pixel steps below a 65-pixel origin, and finally passes
' GroupBox16 or GroupBox15 and a size to SetGrpBxLength. That order matters: the reset runs first
' so the case's own Visible and Top assignments are applied on top of it. Exceptions are caught
' and dropped without any message.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "CommonControlFunc"

#Region "Change Enable, Visible, TAb"

#Region "CompNegSeqOvCurrBInstBGrpBx"

#Region "CompNegSeqOvCurrBInstBGrpBxEnable"

    ''' <summary>
    ''' Lays out GroupBox16 for function index slctFncIdx. A negative index takes the Else branch, 0
    ''' to 10 take a case, and any index above 10 matches no case, so nothing is changed. Each case
    ''' keeps a row counter l and sets a control's Top to l * 35 + 65, so each later row sits 35
    ''' pixels below the one before. The last value handed to SetGrpBxLength gets larger as the
    ''' lowest placed row moves down.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurrB_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        Try
            ' Negative indexes, such as the -1 a list gives when nothing is selected, go to the
            ' Else branch. It resets with a height of 100 instead of 65 and sizes the box to 100.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    ' Index 0 runs only the reset helpers and makes no row visible. It then sizes
                    ' the box to 100, the same value the negative branch uses.
                    Case 0
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)

                        ' No rows are shown in this case, so a fixed value of 100 is enough.
                        SetGrpBxLength(GroupBox16, 100)

                    ' Index 1 shows four rows. The first two keep whatever Top they already have,
                    ' and only the last row is moved.
                    Case 1
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        ' The first row uses slot l = 0 and is never moved, so it stays at its
                        ' current Top in every case.
                        Label126.Visible = True
                        ComboBox39.Visible = True

                        ' l is raised for this row although no Top is set for it. This reserves
                        ' slot 1 so that rows placed later leave room for it.
                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True


                        ' Reserves slot 2 in the same way. Label125 has no Top assignment, so it
                        ' keeps its current position next to this row.
                        l = l + 1
                        Label124.Visible = True
                        TrackBar68.Visible = True
                        NumericUpDown68.Visible = True
                        Label125.Visible = True

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        ' With l = 3 this row lands at 3 * 35 + 65 = 170. Every control in the row
                        ' gets the same Top so that they stay lined up.
                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65


                        ' Lowest row at 170, so the box is sized to 240.
                        SetGrpBxLength(GroupBox16, 240)
                    ' Index 2 shows five rows and moves the last three, at slots 2, 3 and 4.
                    Case 2
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True

                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True


                        l = l + 1
                        Label123.Visible = True
                        TrackBar67.Visible = True
                        NumericUpDown67.Visible = True

                        ' Slot 2 gives 2 * 35 + 65 = 135.
                        Label123.Top = l * 35 + 65
                        TrackBar67.Top = l * 35 + 65
                        NumericUpDown67.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        ' Slot 3 gives 170.
                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        ' Slot 4 gives 4 * 35 + 65 = 205, the lowest row in this layout.
                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65


                        ' Lowest row at 205, so the size becomes 300.
                        SetGrpBxLength(GroupBox16, 300)
                    ' Indexes 3, 4, 5 and 6 repeat the statements of index 2 exactly. They produce
                    ' the same rows at 135, 170 and 205 and the same size of 300. A change to one
                    ' of these layouts has to be copied to all five cases to keep them matching.
                    Case 3
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True

                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True


                        l = l + 1
                        Label123.Visible = True
                        TrackBar67.Visible = True
                        NumericUpDown67.Visible = True

                        Label123.Top = l * 35 + 65
                        TrackBar67.Top = l * 35 + 65
                        NumericUpDown67.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65


                        SetGrpBxLength(GroupBox16, 300)
                    ' Same layout as index 2.
                    Case 4
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True

                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True


                        l = l + 1
                        Label123.Visible = True
                        TrackBar67.Visible = True
                        NumericUpDown67.Visible = True

                        Label123.Top = l * 35 + 65
                        TrackBar67.Top = l * 35 + 65
                        NumericUpDown67.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65


                        SetGrpBxLength(GroupBox16, 300)
                    ' Same layout as index 2.
                    Case 5
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True

                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True


                        l = l + 1
                        Label123.Visible = True
                        TrackBar67.Visible = True
                        NumericUpDown67.Visible = True

                        Label123.Top = l * 35 + 65
                        TrackBar67.Top = l * 35 + 65
                        NumericUpDown67.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65


                        SetGrpBxLength(GroupBox16, 300)
                    ' Same layout as index 2.
                    Case 6
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True

                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True


                        l = l + 1
                        Label123.Visible = True
                        TrackBar67.Visible = True
                        NumericUpDown67.Visible = True

                        Label123.Top = l * 35 + 65
                        TrackBar67.Top = l * 35 + 65
                        NumericUpDown67.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65


                        SetGrpBxLength(GroupBox16, 300)
                    ' Index 7 leaves out the rows at slots 2 and 3. The Label118 row therefore
                    ' moves up to slot 2 instead of 4, and the box is sized smaller.
                    Case 7
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True
                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        ' Slot 2 gives 135 here, compared with 205 in cases 2 to 6.
                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65

                        ' Lowest row at 135, so the size becomes 220.
                        SetGrpBxLength(GroupBox16, 220)
                    ' Index 8 shows the most rows. It uses the TrackBar66 row at slot 2 in place
                    ' of TrackBar67, adds a combo row at slot 4, and pushes the Label118 row down
                    ' to slot 5.
                    Case 8
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True
                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True

                        l = l + 1
                        Label122.Visible = True
                        TrackBar66.Visible = True
                        NumericUpDown66.Visible = True

                        ' Slot 2 gives 135.
                        Label122.Top = l * 35 + 65
                        TrackBar66.Top = l * 35 + 65
                        NumericUpDown66.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label120.Visible = True
                        ComboBox38.Visible = True

                        ' The combo row has no track bar or numeric box, so only its label and
                        ' combo box are moved. Slot 4 gives 205.
                        Label120.Top = l * 35 + 65
                        ComboBox38.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        ' Slot 5 gives 5 * 35 + 65 = 240, the lowest position any case uses.
                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65

                        ' Lowest row at 240, so the size becomes 330, the largest in this method.
                        SetGrpBxLength(GroupBox16, 330)
                    ' Same statements and result as index 8.
                    Case 9
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True
                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True

                        l = l + 1
                        Label122.Visible = True
                        TrackBar66.Visible = True
                        NumericUpDown66.Visible = True

                        Label122.Top = l * 35 + 65
                        TrackBar66.Top = l * 35 + 65
                        NumericUpDown66.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label120.Visible = True
                        ComboBox38.Visible = True

                        Label120.Top = l * 35 + 65
                        ComboBox38.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65

                        SetGrpBxLength(GroupBox16, 330)
                    ' Same statements and result as index 8.
                    Case 10
                        'All Unvisible
                        AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx1_Height(65)
                        'Controls
                        Dim l As Integer = 0
                        Label126.Visible = True
                        ComboBox39.Visible = True
                        l = l + 1
                        Label128.Visible = True
                        TrackBar69.Visible = True
                        NumericUpDown69.Visible = True

                        l = l + 1
                        Label122.Visible = True
                        TrackBar66.Visible = True
                        NumericUpDown66.Visible = True

                        Label122.Top = l * 35 + 65
                        TrackBar66.Top = l * 35 + 65
                        NumericUpDown66.Top = l * 35 + 65

                        l = l + 1
                        Label121.Visible = True
                        TrackBar65.Visible = True
                        NumericUpDown65.Visible = True

                        Label121.Top = l * 35 + 65
                        TrackBar65.Top = l * 35 + 65
                        NumericUpDown65.Top = l * 35 + 65

                        l = l + 1
                        Label120.Visible = True
                        ComboBox38.Visible = True

                        Label120.Top = l * 35 + 65
                        ComboBox38.Top = l * 35 + 65

                        l = l + 1
                        Label118.Visible = True
                        TrackBar64.Visible = True
                        NumericUpDown64.Visible = True
                        Label119.Visible = True

                        Label118.Top = l * 35 + 65
                        TrackBar64.Top = l * 35 + 65
                        NumericUpDown64.Top = l * 35 + 65
                        Label119.Top = l * 35 + 65

                        SetGrpBxLength(GroupBox16, 330)
                End Select
            Else
                'All Unvisible
                AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
                'Set Height
                SetAllCompNegSeqOvCurrB_GrpBx1_Height(100)

                ' The box gets the same size as index 0, but the reset height passed just above is
                ' 100 rather than 65.
                SetGrpBxLength(GroupBox16, 100)

            End If

        Catch ex As Exception
            ' The condition is the constant False, so the message never shows. An exception
            ' partway through a case is swallowed, and controls already changed before it keep
            ' their new state.
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurrB_GrpBx1_Fnc()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox15 for a function index that has only two cases. Unlike the GroupBox16
    ''' method, a negative index or an index above 1 changes nothing at all. No reset is run and no
    ''' size is set, so the box keeps its previous layout.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurrB_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        Try
            ' There is no Else branch here, so a negative index leaves every control as it was.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    ' Index 0 resets the box and shows no rows, then sizes GroupBox15 to 80.
                    Case 0
                        'Set AllProt UnVisible
                        AllCompNegSeqOvCurrB_GrpBx2_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx2_Height(65)
                        SetGrpBxLength(GroupBox15, 80)
                    ' Index 1 makes three rows visible without setting any Top. Their positions
                    ' are whatever they had after the reset helpers ran, and no row counter is
                    ' needed.
                    Case 1
                        'Set AllProt UnVisible
                        AllCompNegSeqOvCurrB_GrpBx2_UnVisible()
                        'Set Height
                        SetAllCompNegSeqOvCurrB_GrpBx2_Height(65)
                        'Controls
                        Label97.Visible = True
                        ' Label97 above is the row's label, shown together with this combo box.
                        ComboBox29.Visible = True
                        Label99.Visible = True
                        TrackBar63.Visible = True
                        NumericUpDown63.Visible = True
                        Label95.Visible = True
                        TrackBar62.Visible = True
                        NumericUpDown62.Visible = True
                        Label96.Visible = True

                        ' With the three rows visible, the size becomes 170.
                        SetGrpBxLength(GroupBox15, 170)
                End Select
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurrB_GrpBx2_Fnc()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "CompNegSeqOvCurrBInstCGrpBx"

#Region "CompNegSeqOvCurrBInstCGrpBxEnable"

    ''' <summary>
    ''' Shows the Label144 and ComboBox46 pair only when the status index is 1. Index 0 and any
    ''' negative index hide the pair. An index above 1 matches no case and leaves the pair
    ''' unchanged. No reset helper or size call is made, so the surrounding box layout is not
    ''' touched.
    ''' </summary>
    Private Sub ChngEnableCompNegSeqOvCurrC_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        Try
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        Label144.Visible = False
                        ComboBox46.Visible = False
                    Case 1
                        Label144.Visible = True
                        ComboBox46.Visible = True

                End Select
            Else

                ' A negative status index hides the pair, the same as index 0.
                Label144.Visible = False
                ComboBox46.Visible = False
            End If
        Catch ex As Exception
            ' As in the other methods, the message is disabled, so failures here are silent.
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegSeqOvCurrC_GrpBx1_Sta()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#End Region


#End Region

#End Region

#End Region

End Class
End Namespace
