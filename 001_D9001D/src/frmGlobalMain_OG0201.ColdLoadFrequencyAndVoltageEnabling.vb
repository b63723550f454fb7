' Shows, hides and stacks the setting rows inside several group boxes of the main form, according
' to an index passed in for each box. Each Chng routine first calls the box's hide routine and its
' reset routine, which puts every row back at a base Top with 35-pixel steps. It then turns on the
' rows that apply to the chosen index and, where a middle row is skipped, moves the later rows up
' to close the gap. It ends by calling SetGrpBxLength with the box and a fixed number for that
' case. Every routine wraps its work in a Try whose empty Catch discards any exception.
Imports D9001D.D9001D
Imports D9001D.clsLanguage
Imports D9001D.MBVariable
Imports D9001D.SubVariable
Imports D9001D.MiscFunc
Imports D9001D.ucControls
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "  ================================================================ Control Change Handle ========================================================================"

#Region "  ================================================================ ACTIVE FILTER CONFIGURATION ========================================================================"
    ''' <summary>
    ''' Index 0 and any negative index both leave the slider rows hidden and pass 100 to
    ''' SetGrpBxLength. Index 1 shows two slider rows plus Label298 and passes 170. An index above 1
    ''' passes the outer Case but matches no inner Case, so nothing changes.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx4_Fnc(ByVal slctFncIdx As Integer)
        ' An exception from any step ends the remaining steps and is dropped by the empty Catch,
        ' so the caller sees no error and the box may be left partly laid out.
        Try
            ' The outer Select only splits negative from non-negative indexes; the inner Select
            ' picks the layout for each non-negative value it names.
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            ' The hide and reset calls run in every branch before any control is
                            ' made visible, so what ends up shown depends only on the current
                            ' index.
                            Call AllCompColdLoadA_GrpBx4_UnVisible()
                            Call SetAllCompColdLoadA_GrpBx4_Height(100)
                            ' SetGrpBxLength gets 100 here and for a negative index, and 170 when
                            ' the two slider rows are shown.
                            Call SetGrpBxLength(GroupBox37, 100)
                        Case 1
                            Call AllCompColdLoadA_GrpBx4_UnVisible()
                            Call SetAllCompColdLoadA_GrpBx4_Height(100)

                            ' No Top values are set in this branch, so the shown rows keep
                            ' whatever positions the reset call with base 100 gave them.
                            Label294.Visible = True
                            TrackBar152.Visible = True
                            NumericUpDown152.Visible = True
                            Label297.Visible = True
                            TrackBar153.Visible = True
                            NumericUpDown153.Visible = True
                            Label298.Visible = True

                            Call SetGrpBxLength(GroupBox37, 170)
                    End Select
                Case Else
                    ' A negative index is handled exactly like index 0.
                    Call AllCompColdLoadA_GrpBx4_UnVisible()
                    Call SetAllCompColdLoadA_GrpBx4_Height(100)
                    Call SetGrpBxLength(GroupBox37, 100)
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only Label630 and ComboBox129 depend on this index. 1 shows them, 0 or any negative index
    ''' hides them, and an index above 1 leaves them as they were. No Top value and no group box
    ''' length is touched here.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx5_Sta(ByVal slctStaIdx As Integer)
        Try
            Select Case slctStaIdx
                Case Is > -1
                    Select Case slctStaIdx
                        Case 0
                            Label630.Visible = False
                            ComboBox129.Visible = False
                        Case 1
                            Label630.Visible = True
                            ComboBox129.Visible = True
                    End Select
                Case Else
                    Label630.Visible = False
                    ComboBox129.Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same shape as the GrpBx4 routine, applied to GroupBox77. A 0 or negative index
    ''' hides the rows and passes 100. Index 1 shows the TrackBar255 and TrackBar256 rows with their
    ''' labels and passes 170. Higher indexes change nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx5_Fnc(ByVal slctFncIdx As Integer)
        Dim intQty As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompColdLoadA_GrpBx5_UnVisible()
                            Call SetAllCompColdLoadA_GrpBx5_Height(100)
                            Call SetGrpBxLength(GroupBox77, 100)
                        Case 1
                            Call AllCompColdLoadA_GrpBx5_UnVisible()
                            Call SetAllCompColdLoadA_GrpBx5_Height(100)

                            intQty = 1
                            Label632.Visible = True
                            TrackBar255.Visible = True
                            NumericUpDown255.Visible = True
                            intQty += 1
                            Label633.Visible = True
                            TrackBar256.Visible = True
                            NumericUpDown256.Visible = True
                            Label634.Visible = True

                            ' No Top is set in this branch, so the two rows and Label634 stay at
                            ' the positions from the reset call with base 100.
                            Call SetGrpBxLength(GroupBox77, 170)
                    End Select
                Case Else
                    Call AllCompColdLoadA_GrpBx5_UnVisible()
                    Call SetAllCompColdLoadA_GrpBx5_Height(100)
                    Call SetGrpBxLength(GroupBox77, 100)
            End Select
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "  ================================================================ COMPENSATION CONFIGURATION ========================================================================"

#Region "  COMPENSATION SETTING 1"
    ''' <summary>
    ''' Lays out GroupBox49 for index 0, 1 or 2; negative indexes and indexes above 2 match no Case
    ''' and leave the box unchanged. Index 1 shows rows one and two plus the combo row, and index 2
    ''' shows rows one and three plus the combo row. Both pass 240 to SetGrpBxLength; index 0 passes
    ''' 80.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx1(ByVal slctFncIdx As Integer)
        Dim intYAxisQty As Integer
        Dim intFocusedYAxis As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompUnderFreq_GrpBx1_Unvisible()
                            ' The reset must run before the Top moves below, because it puts every
                            ' row back at its base slot; the later assignments only pull rows
                            ' upward from there.
                            Call SetAllCompUnderFrequency_GrpBx1_Height(65)

                            Call SetGrpBxLength(GroupBox49, 80)
                        Case 1
                            Call AllCompUnderFreq_GrpBx1_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx1_Height(65)
                            ' intYAxisQty counts the rows placed below the first one, and a moved
                            ' row's Top is intYAxisQty * 35 + 65. The 65 matches the base passed
                            ' to the reset call, so the two numbers must change together.
                            intYAxisQty = 0

                            Label368.Visible = True
                            TrackBar192.Visible = True
                            NumericUpDown192.Visible = True

                            Label376.Visible = True

                            ' Row two stays in its reset slot at 65 + 35 = 100, which already
                            ' equals 1 * 35 + 65, so it needs no move.
                            intYAxisQty += 1
                            Label375.Visible = True
                            TrackBar197.Visible = True
                            NumericUpDown197.Visible = True
                            Label372.Visible = True

                            intYAxisQty += 1
                            Label370.Visible = True
                            ' With intYAxisQty at 2 the combo row goes to 2 * 35 + 65 = 135, up
                            ' from its reset Top of 65 + 105 = 170, which fills the slot of the
                            ' hidden third row.
                            Label370.Top = intYAxisQty * 35 + 65
                            ComboBox98.Visible = True
                            ComboBox98.Top = intYAxisQty * 35 + 65
                            Call SetGrpBxLength(GroupBox49, 240)
                        Case 2
                            Call AllCompUnderFreq_GrpBx1_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx1_Height(65)
                            ' Uses the same counter idea under another name. Here the Label375 row
                            ' stays hidden, so the Label374 row is pulled up into its slot.
                            intFocusedYAxis = 0

                            Label368.Visible = True
                            TrackBar192.Visible = True
                            NumericUpDown192.Visible = True

                            Label376.Visible = True

                            intFocusedYAxis += 1
                            Label374.Visible = True
                            ' 1 * 35 + 65 = 100 moves the Label374 row up from its reset Top of
                            ' 135 into the second slot.
                            Label374.Top = intFocusedYAxis * 35 + 65
                            TrackBar196.Visible = True
                            TrackBar196.Top = intFocusedYAxis * 35 + 65
                            NumericUpDown196.Visible = True
                            NumericUpDown196.Top = intFocusedYAxis * 35 + 65

                            intFocusedYAxis += 1
                            ' The combo row lands at 135 again, so it ends at the same position
                            ' under index 1 and index 2.
                            Label370.Visible = True
                            Label370.Top = intFocusedYAxis * 35 + 65
                            ComboBox98.Visible = True
                            ComboBox98.Top = intFocusedYAxis * 35 + 65
                            Call SetGrpBxLength(GroupBox49, 240)
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hides every control of all four rows in GroupBox49, including the rows only index 1 or only
    ''' index 2 shows, so switching between indexes never leaves an earlier row visible.
    ''' </summary>
    Private Sub AllCompUnderFreq_GrpBx1_Unvisible()
        Try
            Label368.Visible = False
            TrackBar192.Visible = False
            NumericUpDown192.Visible = False
            Label376.Visible = False

            Label375.Visible = False
            TrackBar197.Visible = False
            NumericUpDown197.Visible = False
            Label372.Visible = False

            Label374.Visible = False
            TrackBar196.Visible = False
            NumericUpDown196.Visible = False

            Label370.Visible = False
            ComboBox98.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Places the rows 35 pixels apart from topValue; with 65 they sit at 65, 100, 135 and 170.
    ''' These are the slots the Chng routine's own formula assumes when it moves rows up.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label368.Top = topValue
            TrackBar192.Top = topValue
            NumericUpDown192.Top = topValue
            Label376.Top = topValue

            Label375.Top = topValue + 35
            TrackBar197.Top = topValue + 35
            NumericUpDown197.Top = topValue + 35
            Label372.Top = topValue + 35

            Label374.Top = topValue + 70
            TrackBar196.Top = topValue + 70
            NumericUpDown196.Top = topValue + 70

            ' The combo row starts at +105. Indexes 1 and 2 each move it up to +70, because under
            ' either index one of the two middle rows is hidden.
            Label370.Top = topValue + 105
            ComboBox98.Top = topValue + 105
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "  COMPENSATION SETTING 2"
    ''' <summary>
    ''' GroupBox50 only handles index 0 and 1; any other value changes nothing. Index 1 shows all
    ''' three rows, so no slot is skipped.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx2(ByVal slctFncIdx As Integer)
        Dim intYAxisQty As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompUnderFreq_GrpBx2_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx2_Height(65)

                            Call SetGrpBxLength(GroupBox50, 80)
                        Case 1
                            Call AllCompUnderFreq_GrpBx2_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx2_Height(65)
                            intYAxisQty = 0

                            Label369.Visible = True
                            TrackBar193.Visible = True
                            NumericUpDown193.Visible = True
                            Label377.Visible = True

                            intYAxisQty += 1
                            Label373.Visible = True
                            TrackBar195.Visible = True
                            NumericUpDown195.Visible = True
                            Label380.Visible = True

                            intYAxisQty += 1
                            Label371.Visible = True
                            ' 2 * 35 + 65 = 135 equals the reset Top of 65 + 70, so this
                            ' assignment leaves the combo row where the reset put it.
                            Label371.Top = intYAxisQty * 35 + 65
                            ComboBox99.Visible = True
                            ComboBox99.Top = intYAxisQty * 35 + 65

                            ' Passes 240 for index 1 and 80 for index 0, the same numbers as
                            ' GroupBox49, even though this box has one row fewer.
                            Call SetGrpBxLength(GroupBox50, 240)
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AllCompUnderFreq_GrpBx2_Unvisible()
        Try
            Label369.Visible = False
            TrackBar193.Visible = False
            NumericUpDown193.Visible = False
            Label377.Visible = False

            Label373.Visible = False
            TrackBar195.Visible = False
            NumericUpDown195.Visible = False
            Label380.Visible = False

            Label371.Visible = False
            ComboBox99.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Three rows at topValue, +35 and +70; with 65 that gives 65, 100 and 135.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label369.Top = topValue
            TrackBar193.Top = topValue
            NumericUpDown193.Top = topValue
            Label377.Top = topValue

            Label373.Top = topValue + 35
            TrackBar195.Top = topValue + 35
            NumericUpDown195.Top = topValue + 35
            Label380.Top = topValue + 35

            Label371.Top = topValue + 70
            ComboBox99.Top = topValue + 70
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "  COMPENSATION SETTING 3"
    ''' <summary>
    ''' GroupBox83 follows the GroupBox49 pattern but has no combo row. Index 1 shows rows one and
    ''' two in place. Index 2 shows rows one and three and moves row three up. Both pass 240, and
    ''' index 0 passes 80.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx3(ByVal slctFncIdx As Integer)
        Dim intYAxisQty As Integer
        Dim intFocusedYAxis As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompUnderFreq_GrpBx3_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx3_Height(65)

                            Call SetGrpBxLength(GroupBox83, 80)
                        Case 1
                            Call AllCompUnderFreq_GrpBx3_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx3_Height(65)
                            intYAxisQty = 0

                            ' In this box NumericUpDown268 belongs to the TrackBar267 row and
                            ' NumericUpDown267 to the TrackBar268 row. The hide and reset routines
                            ' pair them the same way, so keep that pairing when editing.
                            Label659.Visible = True
                            TrackBar267.Visible = True
                            NumericUpDown268.Visible = True

                            Label657.Visible = True

                            intYAxisQty += 1
                            Label666.Visible = True
                            TrackBar269.Visible = True
                            NumericUpDown269.Visible = True
                            Label658.Visible = True

                            Call SetGrpBxLength(GroupBox83, 240)
                        Case 2
                            Call AllCompUnderFreq_GrpBx3_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx3_Height(65)
                            intFocusedYAxis = 0

                            Label659.Visible = True
                            TrackBar267.Visible = True
                            NumericUpDown268.Visible = True

                            Label657.Visible = True

                            intFocusedYAxis += 1
                            Label664.Visible = True
                            ' 1 * 35 + 65 = 100 lifts the Label664 row from its reset Top of 135
                            ' into the slot of the hidden Label666 row.
                            Label664.Top = intFocusedYAxis * 35 + 65
                            TrackBar268.Visible = True
                            TrackBar268.Top = intFocusedYAxis * 35 + 65
                            NumericUpDown267.Visible = True
                            NumericUpDown267.Top = intFocusedYAxis * 35 + 65

                            Call SetGrpBxLength(GroupBox83, 240)
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AllCompUnderFreq_GrpBx3_Unvisible()
        Try
            Label659.Visible = False
            TrackBar267.Visible = False
            NumericUpDown268.Visible = False
            Label657.Visible = False

            Label666.Visible = False
            TrackBar269.Visible = False
            NumericUpDown269.Visible = False
            Label658.Visible = False

            Label664.Visible = False
            TrackBar268.Visible = False
            NumericUpDown267.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Three rows at topValue, +35 and +70. The third slot, 135 with base 65, is where index 2
    ''' moves the Label664 row up from.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label659.Top = topValue
            TrackBar267.Top = topValue
            NumericUpDown268.Top = topValue
            Label657.Top = topValue

            Label666.Top = topValue + 35
            TrackBar269.Top = topValue + 35
            NumericUpDown269.Top = topValue + 35
            Label658.Top = topValue + 35

            Label664.Top = topValue + 70
            TrackBar268.Top = topValue + 70
            NumericUpDown267.Top = topValue + 70
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "  COMPENSATION SETTING 4"
    ''' <summary>
    ''' GroupBox84 has two rows and only handles index 0 and 1. Index 1 shows both rows at their
    ''' reset positions 65 and 100, so no Top is set here.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeq_GrpBx4(ByVal slctFncIdx As Integer)
        Dim intYAxisQty As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompUnderFreq_GrpBx4_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx4_Height(65)

                            Call SetGrpBxLength(GroupBox84, 80)
                        Case 1
                            Call AllCompUnderFreq_GrpBx4_Unvisible()
                            Call SetAllCompUnderFrequency_GrpBx4_Height(65)
                            intYAxisQty = 0

                            Label669.Visible = True
                            TrackBar270.Visible = True
                            NumericUpDown271.Visible = True
                            Label663.Visible = True

                            intYAxisQty += 1
                            Label671.Visible = True
                            TrackBar272.Visible = True
                            NumericUpDown272.Visible = True
                            Label668.Visible = True

                            Call SetGrpBxLength(GroupBox84, 240)
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AllCompUnderFreq_GrpBx4_Unvisible()
        Try
            Label669.Visible = False
            TrackBar270.Visible = False
            NumericUpDown271.Visible = False
            Label663.Visible = False

            Label671.Visible = False
            TrackBar272.Visible = False
            NumericUpDown272.Visible = False
            Label668.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Two rows, at topValue and at topValue + 35.
    ''' </summary>
    Private Sub SetAllCompUnderFrequency_GrpBx4_Height(ByVal topValue As Integer)
        Try
            Label669.Top = topValue
            TrackBar270.Top = topValue
            NumericUpDown271.Top = topValue
            Label663.Top = topValue

            Label671.Top = topValue + 35
            TrackBar272.Top = topValue + 35
            NumericUpDown272.Top = topValue + 35
            Label668.Top = topValue + 35
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "  COMPENSATION SETTING 5"
    ''' <summary>
    ''' After the reset, GroupBox58 has six row slots: 65, 100, 135, 170, 205 and 240. Index 1 shows
    ''' rows one and two, and index 2 shows rows one and three. Both then show the three combo rows,
    ''' each moved up one slot, and pass 260; index 0 passes 80.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtec_GrpBx1(ByVal slctFncIdx As Integer)
        Dim intYAxisQty As Integer
        Dim intFocusedYAxis As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompVoltProtec_GrpBx1_Unvisible()
                            Call SetAllCompVoltProtec_GrpBx1_Height(65)

                            Call SetGrpBxLength(GroupBox58, 80)
                        Case 1
                            Call AllCompVoltProtec_GrpBx1_Unvisible()
                            Call SetAllCompVoltProtec_GrpBx1_Height(65)
                            intYAxisQty = 0

                            Label427.Visible = True
                            TrackBar216.Visible = True
                            NumericUpDown216.Visible = True

                            Label425.Visible = True

                            intYAxisQty += 1
                            Label430.Visible = True
                            TrackBar218.Visible = True
                            NumericUpDown218.Visible = True
                            Label426.Visible = True

                            intYAxisQty += 1
                            Label428.Visible = True
                            ' The combo rows are moved in order as the counter rises. Values 2, 3
                            ' and 4 give 135, 170 and 205, each 35 above its reset Top of 170, 205
                            ' and 240.
                            Label428.Top = intYAxisQty * 35 + 65
                            ComboBox113.Visible = True
                            ComboBox113.Top = intYAxisQty * 35 + 65

                            intYAxisQty += 1
                            Label451.Visible = True
                            Label451.Top = intYAxisQty * 35 + 65
                            ComboBox121.Visible = True
                            ComboBox121.Top = intYAxisQty * 35 + 65

                            intYAxisQty += 1
                            Label452.Visible = True
                            Label452.Top = intYAxisQty * 35 + 65
                            ComboBox122.Visible = True
                            ComboBox122.Top = intYAxisQty * 35 + 65
                            ' 260 is passed under both index 1 and index 2, since each shows the
                            ' same number of rows.
                            Call SetGrpBxLength(GroupBox58, 260)

                        Case 2
                            Call AllCompVoltProtec_GrpBx1_Unvisible()
                            Call SetAllCompVoltProtec_GrpBx1_Height(65)
                            intFocusedYAxis = 0

                            Label427.Visible = True
                            TrackBar216.Visible = True
                            NumericUpDown216.Visible = True

                            Label425.Visible = True

                            intFocusedYAxis += 1
                            Label429.Visible = True
                            ' 1 * 35 + 65 = 100 lifts the Label429 row from 135 into the slot of
                            ' the hidden Label430 row.
                            Label429.Top = intFocusedYAxis * 35 + 65
                            TrackBar217.Visible = True
                            TrackBar217.Top = intFocusedYAxis * 35 + 65
                            NumericUpDown217.Visible = True
                            NumericUpDown217.Top = intFocusedYAxis * 35 + 65

                            intFocusedYAxis += 1
                            ' From here the combo rows get the same Tops as under index 1, because
                            ' the counter reaches the same values.
                            Label428.Visible = True
                            Label428.Top = intFocusedYAxis * 35 + 65
                            ComboBox113.Visible = True
                            ComboBox113.Top = intFocusedYAxis * 35 + 65

                            intFocusedYAxis += 1
                            Label451.Visible = True
                            Label451.Top = intFocusedYAxis * 35 + 65
                            ComboBox121.Visible = True
                            ComboBox121.Top = intFocusedYAxis * 35 + 65

                            intFocusedYAxis += 1
                            Label452.Visible = True
                            Label452.Top = intFocusedYAxis * 35 + 65
                            ComboBox122.Visible = True
                            ComboBox122.Top = intFocusedYAxis * 35 + 65
                            Call SetGrpBxLength(GroupBox58, 260)
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hides the controls of both alternative second rows and all three combo rows, so index 1 and
    ''' index 2 can each turn on just their own set.
    ''' </summary>
    Private Sub AllCompVoltProtec_GrpBx1_Unvisible()
        Try
            Label427.Visible = False
            TrackBar216.Visible = False
            NumericUpDown216.Visible = False
            Label425.Visible = False

            Label430.Visible = False
            TrackBar218.Visible = False
            NumericUpDown218.Visible = False
            Label426.Visible = False

            Label429.Visible = False
            TrackBar217.Visible = False
            NumericUpDown217.Visible = False
            Label428.Visible = False
            ComboBox113.Visible = False

            Label451.Visible = False
            ComboBox121.Visible = False

            Label452.Visible = False
            ComboBox122.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SetAllCompVoltProtec_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label427.Top = topValue
            TrackBar216.Top = topValue
            NumericUpDown216.Top = topValue
            Label425.Top = topValue

            Label430.Top = topValue + 35
            TrackBar218.Top = topValue + 35
            NumericUpDown218.Top = topValue + 35
            Label426.Top = topValue + 35

            Label429.Top = topValue + 70
            TrackBar217.Top = topValue + 70
            NumericUpDown217.Top = topValue + 70
            ' The combo rows continue the 35-pixel step at +105, +140 and +175, so with base 65
            ' the bottom combo row starts at 240.
            Label428.Top = topValue + 105
            ComboBox113.Top = topValue + 105

            Label451.Top = topValue + 140
            ComboBox121.Top = topValue + 140

            Label452.Top = topValue + 175
            ComboBox122.Top = topValue + 175
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "  COMPENSATION SETTING 6"
    ''' <summary>
    ''' GroupBox59 only handles index 0 and 1. Index 1 shows all three rows, and the combo row keeps
    ''' its reset Top of 65 + 70 = 135, so no Top is set. It passes 260 for index 1 and 80 for index
    ''' 0.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtec_GrpBx2(ByVal slctFncIdx As Integer)
        Dim intYAxisQty As Integer

        Try
            Select Case slctFncIdx
                Case Is > -1
                    Select Case slctFncIdx
                        Case 0
                            Call AllCompVoltProtec_GrpBx2_Unvisible()
                            Call SetAllCompVoltProtec_GrpBx2_Height(65)

                            Call SetGrpBxLength(GroupBox59, 80)
                        Case 1
                            Call AllCompVoltProtec_GrpBx2_Unvisible()
                            Call SetAllCompVoltProtec_GrpBx2_Height(65)
                            intYAxisQty = 0

                            Label433.Visible = True
                            TrackBar219.Visible = True
                            NumericUpDown219.Visible = True
                            Label436.Visible = True

                            intYAxisQty += 1
                            Label435.Visible = True
                            TrackBar220.Visible = True
                            NumericUpDown220.Visible = True
                            Label432.Visible = True

                            intYAxisQty += 1
                            Label434.Visible = True
                            ComboBox115.Visible = True

                            Call SetGrpBxLength(GroupBox59, 260)
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AllCompVoltProtec_GrpBx2_Unvisible()
        Try
            Label433.Visible = False
            TrackBar219.Visible = False
            NumericUpDown219.Visible = False
            Label436.Visible = False

            Label435.Visible = False
            TrackBar220.Visible = False
            NumericUpDown220.Visible = False
            Label432.Visible = False

            Label434.Visible = False
            ComboBox115.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Three rows at topValue, +35 and +70. With no skipped row in index 1, these reset slots are
    ''' the final layout.
    ''' </summary>
    Private Sub SetAllCompVoltProtec_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label433.Top = topValue
            TrackBar219.Top = topValue
            NumericUpDown219.Top = topValue
            Label436.Top = topValue

            Label435.Top = topValue + 35
            TrackBar220.Top = topValue + 35
            NumericUpDown220.Top = topValue + 35
            Label432.Top = topValue + 35

            Label434.Top = topValue + 70
            ComboBox115.Top = topValue + 70
        Catch ex As Exception
        End Try
    End Sub
#End Region

#End Region

#End Region

End Class
End Namespace
