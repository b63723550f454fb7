' Drives the cold-load section of the main form: each method takes a selected index and shows,
' hides and stacks rows of label, track bar and numeric box controls inside GroupBox34, GroupBox35
' and GroupBox36, or switches a single label and combo box pair on or off. Every branch of the
' _Fnc methods follows one sequence: hide all controls of the group, call the group's height
' helper with 100, reveal the rows the index asks for, set each moved row's Top from a running row
' counter as counter * 35 + 65, and finally set the group box length to fit. The _Sta methods only
' change the visibility of one label and one combo box. A negative index is treated the same as
' index 0. An index with no matching Case changes nothing. Any exception is swallowed unless
' EXCEPTION_MSG_PERMISSION is set, in which case it is shown in a message box titled with
' MBVariable.MsgBxPrgTitleStr.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Management
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "ComponentMain - ColdLoadA"

    ''' <summary>
    ''' Lays out GroupBox34 for slctFncIdx. Cases 1 to 12 build three or four rows. The first row
    ''' (Label281, TrackBar145, NumericUpDown145) keeps its existing Top. An optional second row
    ''' depends on the case, and two shared rows follow it at 35-pixel steps. Index 0 and any
    ''' negative index leave everything hidden and the group at length 100. An index above 12
    ''' matches no Case, so the layout from the previous call stays on screen.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        Try
            ' An index of -1 or lower takes the Else branch, so an empty selection still produces
            ' the Off layout instead of leaving earlier rows visible.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        'Off
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        ' Every branch calls this reset after hiding and before showing or moving
                        ' anything. Any Top values assigned later in the branch override whatever
                        ' this call leaves on those controls.
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        ' Length 100 is the collapsed size. It is used by every Off path of this
                        ' group, including the negative-index branch.
                        SetGrpBxLength(GroupBox34, 100)
                    Case 1
                        'CtrVld & PrsDcy & Eps
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        ' NbrOfTrackBar counts the rows placed so far and starts at 1 for the
                        ' first row. Because the Dim sits inside the Case block, each case gets
                        ' its own fresh counter starting at 1.
                        Dim NbrOfTrackBar As Integer = 1
                        ' This method never assigns the first row's Top, so that row stays
                        ' wherever it already is. Only the rows after it are stacked from the
                        ' counter.
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        ' The counter moves to 2 for the second row. In this case the second row
                        ' is Label284, TrackBar148 and NumericUpDown148, and their Top is not
                        ' assigned here, so they keep their current position.
                        NbrOfTrackBar += 1
                        Label284.Visible() = True
                        TrackBar148.Visible() = True
                        NumericUpDown148.Visible() = True

                        'Both PctTme & PctDcy
                        Label285.Visible() = True
                        ' The counter becomes 3, which gives Top = 3 * 35 + 65 = 170 for the
                        ' Label288, TrackBar149 and NumericUpDown149 row.
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        ' Label278 is revealed together with the Label288 row and moved to the
                        ' same Top of 170, so it sits on that row beside the numeric box.
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        ' The counter is now 4, so this last row lands at 4 * 35 + 65 = 205. The
                        ' group length of 240 set below leaves 35 pixels beneath that Top.
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65
                        ' Same value in every case with four rows (205 for case 7's three).
                        SetGrpBxLength(GroupBox34, 240)
                    ' Case 2 shows the first row, then Label283, TrackBar147 and NumericUpDown147
                    ' as the second row, then the two shared rows. Cases 3 to 6 repeat exactly
                    ' these controls and positions, so a change to one of these branches has to be
                    ' copied to the other four to keep them alike.
                    Case 2
                        'CtrVld & PrsDcy
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        ' A fresh counter for this case, starting at 1 for the first row.
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        ' The counter becomes 2, so the second row's Top is 2 * 35 + 65 = 135.
                        ' That is one 35-pixel step above the shared row at 170.
                        NbrOfTrackBar += 1
                        Label283.Visible() = True
                        TrackBar147.Visible() = True
                        NumericUpDown147.Visible() = True
                        Label283.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar147.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown147.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        ' The shared Label288 row is placed third: counter 3, Top 170.
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        ' The shared Label275 row with Label276 is placed fourth: counter 4, Top
                        ' 205.
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        ' A length of 240 fits the fourth row at Top 205 plus one 35-pixel step.
                        SetGrpBxLength(GroupBox34, 240)
                    ' Same controls, Top values and length as case 2. Only the selection index
                    ' differs.
                    Case 3
                        'CtrVld & NrmDcy
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        ' Second row at counter 2: Top 135.
                        NbrOfTrackBar += 1
                        Label283.Visible() = True
                        TrackBar147.Visible() = True
                        NumericUpDown147.Visible() = True
                        Label283.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar147.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown147.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' Identical to case 2 in controls, Tops (135, 170, 205) and the final length
                    ' of 240.
                    Case 4
                        'CtrVld & PrsDcy & EpsFdb
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label283.Visible() = True
                        TrackBar147.Visible() = True
                        NumericUpDown147.Visible() = True
                        Label283.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar147.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown147.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' Identical to cases 2 to 4: the Label283 row is placed second at Top 135, and
                    ' the shared rows are placed at 170 and 205.
                    Case 5
                        'CtrVld & PctTme & Eps
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label283.Visible() = True
                        TrackBar147.Visible() = True
                        NumericUpDown147.Visible() = True
                        Label283.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar147.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown147.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' This is the last case that uses Label283 as the second row. Case 7 drops the
                    ' second row, and cases 8 to 12 switch to Label282.
                    Case 6
                        'CtrVld & PctTme & PrsDcy
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label283.Visible() = True
                        TrackBar147.Visible() = True
                        NumericUpDown147.Visible() = True
                        Label283.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar147.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown147.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' Case 7 has only three rows. With no second row, the two shared rows move up
                    ' one step, to Tops 135 and 170, and the group ends at 205 instead of 240.
                    Case 7
                        'CtrVld & Eps
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        ' The counter is 2 here, not 3, so this row takes Top 2 * 35 + 65 = 135.
                        ' That is the slot the second row occupies in the other cases.
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        ' This is the last row in this case, at 3 * 35 + 65 = 170. The group is
                        ' sized for three rows.
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 205)
                    ' Cases 8 to 12 use Label282, TrackBar146 and NumericUpDown146 as the second
                    ' row. Apart from that control set they match cases 2 to 6, with the same Tops
                    ' of 135, 170 and 205 and the same length of 240.
                    Case 8
                        'CtrVld & EpsFdb
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label282.Visible() = True
                        TrackBar146.Visible() = True
                        NumericUpDown146.Visible() = True
                        ' Counter 2 gives Top 135 for all three controls of the Label282 row.
                        Label282.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar146.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown146.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        ' Third row at counter 3, Top 170, with Label278 aligned on the same line.
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        ' Fourth row at counter 4, Top 205.
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        ' A length of 240, as in the other four-row cases.
                        SetGrpBxLength(GroupBox34, 240)
                    ' Same controls and positions as case 8.
                    Case 9
                        'CtrVld & NrmDcy & EpsFdb
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label282.Visible() = True
                        TrackBar146.Visible() = True
                        NumericUpDown146.Visible() = True
                        Label282.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar146.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown146.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' Same controls and positions as cases 8 and 9.
                    Case 10
                        'CtrVld & PrsDcy & EpsFdb
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label282.Visible() = True
                        TrackBar146.Visible() = True
                        NumericUpDown146.Visible() = True
                        Label282.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar146.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown146.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' Same controls and positions as cases 8 to 10.
                    Case 11
                        'CtrVld & PctTme & EpsFdb
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label282.Visible() = True
                        TrackBar146.Visible() = True
                        NumericUpDown146.Visible() = True
                        Label282.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar146.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown146.Top = (NbrOfTrackBar * 35) + 65
                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                    ' This is the last handled index. Any value from 13 upward skips the Select
                    ' entirely and leaves the group exactly as the previous call left it.
                    Case 12
                        'CtrVld & PctTme & PrsDcy
                        AllCompColdLoadA_GrpBx1_UnVisible()
                        SetAllCompColdLoadA_GrpBx1_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label281.Visible() = True
                        TrackBar145.Visible() = True
                        NumericUpDown145.Visible() = True
                        NbrOfTrackBar += 1
                        Label282.Visible() = True
                        TrackBar146.Visible() = True
                        NumericUpDown146.Visible() = True
                        Label282.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar146.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown146.Top = (NbrOfTrackBar * 35) + 65

                        'Both PctTme & PctDcy
                        NbrOfTrackBar += 1
                        Label288.Visible() = True
                        TrackBar149.Visible() = True
                        NumericUpDown149.Visible() = True
                        Label278.Visible() = True
                        Label288.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar149.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown149.Top = (NbrOfTrackBar * 35) + 65
                        Label278.Top = (NbrOfTrackBar * 35) + 65

                        'PctEps
                        NbrOfTrackBar += 1
                        Label275.Visible() = True
                        TrackBar141.Visible() = True
                        NumericUpDown141.Visible() = True
                        Label276.Visible() = True
                        Label275.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar141.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown141.Top = (NbrOfTrackBar * 35) + 65
                        Label276.Top = (NbrOfTrackBar * 35) + 65

                        SetGrpBxLength(GroupBox34, 240)
                End Select
            Else
                'Off
                AllCompColdLoadA_GrpBx1_UnVisible()
                SetAllCompColdLoadA_GrpBx1_Height(100)
                SetGrpBxLength(GroupBox34, 100)
            End If
        Catch ex As Exception
            ' The exception is swallowed unless EXCEPTION_MSG_PERMISSION is set. In that case the
            ' form and method name are shown above ex.Message. Controls changed before the
            ' exception keep their new state, so a failure midway can leave a partial layout.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx1_Fnc()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the Label341 and ComboBox86 pair. Index 1 shows them, while 0 or any negative
    ''' index hides them. Any other value matches no Case, so their visibility is left unchanged.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx2_Sta(ByVal slctStaIdx As Integer)
        Try
            ' A negative index falls to the Else branch and hides the pair, the same as index 0.
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        'Off
                        Label341.Visible() = False
                        ComboBox86.Visible() = False
                    Case 1
                        'On
                        Label341.Visible() = True
                        ComboBox86.Visible() = True
                End Select
            Else
                'Off
                Label341.Visible() = False
                ComboBox86.Visible() = False
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx2_Sta()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox35 for slctFncIdx with at most two rows. Every case from 1 to 12 shows the
    ''' first row (Label289, TrackBar143, NumericUpDown143) and never repositions it here. When a
    ''' second row is present, it is one of three control sets depending on the index. The group is
    ''' then sized to 200, or to 150 when only the first row is shown.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx2_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        'Off
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        ' Length 100 is the collapsed size, and the negative-index branch uses it
                        ' too.
                        SetGrpBxLength(GroupBox35, 100)
                    Case 1
                        'PctTme
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        ' This case assigns no Top, so the Label292, TrackBar151 and
                        ' NumericUpDown151 row and Label293 keep whatever positions they already
                        ' have.
                        Label292.Visible() = True
                        TrackBar151.Visible() = True
                        NumericUpDown151.Visible() = True
                        Label293.Visible() = True
                        ' The same length of 200 as the two-row cases that do reposition their
                        ' second row.
                        SetGrpBxLength(GroupBox35, 200)
                    ' Cases 2 to 6 all show Label291, TrackBar150 and NumericUpDown150 as the
                    ' second row at Top 2 * 35 + 65 = 135, with length 200. These branches differ
                    ' only in the index that selects them.
                    Case 2
                        'PctTme & PctDcy
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label291.Visible() = True
                        TrackBar150.Visible() = True
                        NumericUpDown150.Visible() = True
                        ' Counter 2 gives Top 135 for each of the three second-row controls.
                        Label291.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar150.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown150.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Same controls, Top and length as case 2.
                    Case 3
                        'PctTme & NrmDcy
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label291.Visible() = True
                        TrackBar150.Visible() = True
                        NumericUpDown150.Visible() = True
                        Label291.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar150.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown150.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Same controls, Top and length as cases 2 and 3.
                    Case 4
                        'PrsDcy
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label291.Visible() = True
                        TrackBar150.Visible() = True
                        NumericUpDown150.Visible() = True
                        Label291.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar150.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown150.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Same controls, Top and length as cases 2 to 4.
                    Case 5
                        'PctTme & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label291.Visible() = True
                        TrackBar150.Visible() = True
                        NumericUpDown150.Visible() = True
                        Label291.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar150.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown150.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' This is the last case that uses the Label291 row. Case 7 shows a single row,
                    ' and cases 8 to 12 switch to Label290.
                    Case 6
                        'PrsDcy & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label291.Visible() = True
                        TrackBar150.Visible() = True
                        NumericUpDown150.Visible() = True
                        Label291.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar150.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown150.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Only the first row is shown and the counter is not advanced. The group is
                    ' sized to 150, between the collapsed 100 and the two-row 200.
                    Case 7
                        'EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        SetGrpBxLength(GroupBox35, 150)
                    ' Cases 8 to 12 show Label290, TrackBar144 and NumericUpDown144 as the second
                    ' row, again at Top 135 with length 200.
                    Case 8
                        'PctTme & NrmDcy & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label290.Visible() = True
                        TrackBar144.Visible() = True
                        NumericUpDown144.Visible() = True
                        ' With the counter at 2, Top = 2 * 35 + 65 = 135.
                        Label290.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar144.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown144.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Same controls and positions as case 8.
                    Case 9
                        'PrsDcy & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label290.Visible() = True
                        TrackBar144.Visible() = True
                        NumericUpDown144.Visible() = True
                        Label290.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar144.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown144.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Same controls and positions as cases 8 and 9.
                    Case 10
                        'PctTme & PrsDcy & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label290.Visible() = True
                        TrackBar144.Visible() = True
                        NumericUpDown144.Visible() = True
                        Label290.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar144.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown144.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' Same controls and positions as cases 8 to 10.
                    Case 11
                        'PctTme & NrmDcy & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label290.Visible() = True
                        TrackBar144.Visible() = True
                        NumericUpDown144.Visible() = True
                        Label290.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar144.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown144.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                    ' This is the last handled index. A value of 13 or more leaves GroupBox35
                    ' untouched.
                    Case 12
                        'PctTme & PrsDcy & EpsFdb
                        AllCompColdLoadA_GrpBx2_UnVisible()
                        SetAllCompColdLoadA_GrpBx2_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        Label289.Visible() = True
                        TrackBar143.Visible() = True
                        NumericUpDown143.Visible() = True
                        NbrOfTrackBar += 1
                        Label290.Visible() = True
                        TrackBar144.Visible() = True
                        NumericUpDown144.Visible() = True
                        Label290.Top = (NbrOfTrackBar * 35) + 65
                        TrackBar144.Top = (NbrOfTrackBar * 35) + 65
                        NumericUpDown144.Top = (NbrOfTrackBar * 35) + 65
                        SetGrpBxLength(GroupBox35, 200)
                End Select
            Else
                'Off
                AllCompColdLoadA_GrpBx2_UnVisible()
                ' For a negative index the reset and collapse to 100 mirror Case 0.
                SetAllCompColdLoadA_GrpBx2_Height(100)
                SetGrpBxLength(GroupBox35, 100)
            End If
        Catch ex As Exception
            ' The exception is swallowed unless EXCEPTION_MSG_PERMISSION is set. Changes made before
            ' the failure stay in place.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx2_Fnc()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the Label344 and ComboBox89 pair. Index 1 shows them, while 0 or any negative
    ''' index hides them. Other values change nothing.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx3_Sta(ByVal slctStaIdx As Integer)
        Try
            ' Index -1 and below are handled the same as 0.
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        'Off
                        Label344.Visible() = False
                        ComboBox89.Visible() = False
                    Case 1
                        'On
                        Label344.Visible() = True
                        ComboBox89.Visible() = True
                End Select
            Else
                'Off
                Label344.Visible() = False
                ComboBox89.Visible() = False
            End If
        Catch ex As Exception
            ' Errors are reported only when EXCEPTION_MSG_PERMISSION is set; otherwise they pass
            ' silently.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx3_Sta()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lays out GroupBox36. Only indices 0 and 1 have a Case. An index of 2 or more falls through
    ''' with no change, so whatever the previous call showed remains, while a negative index
    ''' collapses the group like 0.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx3_Fnc(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        'Off
                        AllCompColdLoadA_GrpBx3_UnVisible()
                        SetAllCompColdLoadA_GrpBx3_Height(100)
                        ' Length 100 is the collapsed size for this group, the same value the
                        ' other two groups use.
                        SetGrpBxLength(GroupBox36, 100)
                    Case 1
                        'PctTme
                        AllCompColdLoadA_GrpBx3_UnVisible()
                        SetAllCompColdLoadA_GrpBx3_Height(100)
                        Dim NbrOfTrackBar As Integer = 1
                        ' Case 1 reveals two rows: Label279, TrackBar142 and NumericUpDown142,
                        ' then Label295, TrackBar154 and NumericUpDown154 with Label296. No Top is
                        ' assigned here, so all of them keep their existing positions.
                        Label279.Visible() = True
                        TrackBar142.Visible() = True
                        NumericUpDown142.Visible() = True
                        NbrOfTrackBar += 1
                        Label295.Visible() = True
                        TrackBar154.Visible() = True
                        NumericUpDown154.Visible() = True
                        Label296.Visible() = True
                        ' 170 is this group's length for two rows, compared with 200 for two rows
                        ' in GroupBox35.
                        SetGrpBxLength(GroupBox36, 170)
                End Select
            Else
                'Off
                AllCompColdLoadA_GrpBx3_UnVisible()
                SetAllCompColdLoadA_GrpBx3_Height(100)
                SetGrpBxLength(GroupBox36, 100)
            End If
        Catch ex As Exception
            ' The exception is swallowed unless EXCEPTION_MSG_PERMISSION is set.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx3_Fnc()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the Label347 and ComboBox92 pair with the same rule as the other _Sta
    ''' methods. Index 1 shows them, while 0 or a negative index hides them. Any other value leaves
    ''' them as they are.
    ''' </summary>
    Private Sub ChngEnableCompColdLoadA_GrpBx4_Sta(ByVal slctStaIdx As Integer)
        Try
            ' A negative index takes the Else branch and hides the pair.
            If slctStaIdx > -1 Then
                Select Case slctStaIdx
                    Case 0
                        'Off
                        Label347.Visible() = False
                        ComboBox92.Visible() = False
                    Case 1
                        'On
                        Label347.Visible() = True
                        ComboBox92.Visible() = True
                End Select
            Else
                'Off
                Label347.Visible() = False
                ComboBox92.Visible() = False
            End If
        Catch ex As Exception
            ' Errors are reported only when EXCEPTION_MSG_PERMISSION is set; otherwise they pass
            ' silently.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx4_Sta()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


#End Region

End Class
End Namespace
