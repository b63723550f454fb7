' Hides and repositions rows of setting controls inside group boxes on the main form. Each group
' box has one pair of methods except the last, which only has a hiding method. A hiding method
' sets Visible to False on a fixed list of labels, track bars, numeric spinners and combo boxes.
' Its paired positioning method moves those same controls by assigning Top from one starting value
' plus a 35-pixel step per row, and controls on one row get the same Top. The methods share no
' state beyond the form's controls, and each body sits in a Try with an empty Catch, so a failure
' silently stops the remaining assignments.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing


Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Set/Reset Indication & Fault Messages"

    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompBrokenCondB_GrpBx1_UnVisible()

        ' Two rows, seven controls: the label, track bar and spinner numbered 81 form the first
        ' row, and the 80 set plus Label157 form the second. Only Visible changes here, so Top
        ' values set by SetAllCompBrokenCondB_GrpBx1_Height are kept while the controls are
        ' hidden.
        Try

            ' Assignments run in list order inside the Try; if one throws, the empty Catch
            ' discards it and every control after that point keeps its current visibility.
            Label159.Visible = False
            TrackBar81.Visible = False
            NumericUpDown81.Visible = False
            Label154.Visible = False
            TrackBar80.Visible = False
            NumericUpDown80.Visible = False
            Label157.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompBrokenCondB_GrpBx1_Height(ByVal topValue As Integer)

        ' Lays the two rows out from topValue: the first row at topValue, the second 35 pixels
        ' lower. For example, topValue 12 puts Label159, TrackBar81 and NumericUpDown81 at 12 and
        ' the four row-two controls at 47. Only Top is written; Left, Height and Visible are left
        ' as they are.
        Try

            Label159.Top = topValue
            TrackBar81.Top = topValue
            NumericUpDown81.Top = topValue
            ' Label157 takes the same offset as the 80 controls, so it shares that row's Top
            ' rather than getting a line of its own.
            Label154.Top = topValue + 35
            TrackBar80.Top = topValue + 35
            NumericUpDown80.Top = topValue + 35
            Label157.Top = topValue + 35


        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompBrokenCondC_GrpBx1_UnVisible()

        ' Same shape as the condition B pair but over the 83 and 82 controls. Row one is Label163
        ' with TrackBar83 and NumericUpDown83, and row two is Label160, TrackBar82,
        ' NumericUpDown82 and Label161.
        Try

            Label163.Visible = False
            TrackBar83.Visible = False
            NumericUpDown83.Visible = False
            Label160.Visible = False
            TrackBar82.Visible = False
            NumericUpDown82.Visible = False
            Label161.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompBrokenCondC_GrpBx1_Height(ByVal topValue As Integer)

        ' Places row one at topValue and row two at topValue + 35; with topValue 0 the second row
        ' lands at 35. Because both offsets are relative, a larger start shifts the whole block
        ' down without changing the gap.
        Try

            Label163.Top = topValue
            TrackBar83.Top = topValue
            NumericUpDown83.Top = topValue
            Label160.Top = topValue + 35
            TrackBar82.Top = topValue + 35
            NumericUpDown82.Top = topValue + 35
            Label161.Top = topValue + 35


        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompEarthFlt_GrpBx1_UnVisible()

        ' Hides all eleven rows of this group box, 33 controls in total, including the combo boxes
        ' on the first and tenth rows. The order matches the row order in
        ' SetAllCompEarthFlt_GrpBx1_Height, which makes it easier to check that both lists cover
        ' the same controls when a row is added.
        Try

            ' ComboBox52 and ComboBox51 each share a row only with a label; those rows have no
            ' track bar or spinner.
            Label173.Visible = False
            ComboBox52.Visible = False
            Label175.Visible = False
            TrackBar90.Visible = False
            NumericUpDown90.Visible = False
            Label177.Visible = False
            TrackBar92.Visible = False
            NumericUpDown92.Visible = False
            Label171.Visible = False
            TrackBar89.Visible = False
            NumericUpDown89.Visible = False
            Label172.Visible = False
            Label170.Visible = False
            TrackBar88.Visible = False
            NumericUpDown88.Visible = False
            Label169.Visible = False
            TrackBar87.Visible = False
            NumericUpDown87.Visible = False
            Label168.Visible = False
            TrackBar86.Visible = False
            NumericUpDown86.Visible = False
            Label176.Visible = False
            TrackBar91.Visible = False
            NumericUpDown91.Visible = False
            Label167.Visible = False
            TrackBar85.Visible = False
            NumericUpDown85.Visible = False
            Label166.Visible = False
            ComboBox51.Visible = False
            Label164.Visible = False
            TrackBar84.Visible = False
            NumericUpDown84.Visible = False
            Label165.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompEarthFlt_GrpBx1_Height(ByVal topValue As Integer)

        ' Stacks eleven rows at offsets 0, 35, 70 … 350 from topValue, so the last row's Top is
        ' 350 pixels below the first. For example, topValue 20 gives row tops 20, 55, 90, 125,
        ' 160, 195, 230, 265, 300, 335 and 370. Each offset is a literal, so changing the row step
        ' means editing every line here.
        Try

            Label173.Top = topValue
            ComboBox52.Top = topValue
            Label175.Top = topValue + 35
            TrackBar90.Top = topValue + 35
            NumericUpDown90.Top = topValue + 35
            Label177.Top = topValue + 70
            TrackBar92.Top = topValue + 70
            NumericUpDown92.Top = topValue + 70
            Label171.Top = topValue + 105
            TrackBar89.Top = topValue + 105
            NumericUpDown89.Top = topValue + 105
            ' Label172 shares the fourth row with the 89 controls, giving that row four items.
            Label172.Top = topValue + 105
            Label170.Top = topValue + 140
            TrackBar88.Top = topValue + 140
            NumericUpDown88.Top = topValue + 140
            Label169.Top = topValue + 175
            TrackBar87.Top = topValue + 175
            NumericUpDown87.Top = topValue + 175
            Label168.Top = topValue + 210
            TrackBar86.Top = topValue + 210
            NumericUpDown86.Top = topValue + 210
            Label176.Top = topValue + 245
            TrackBar91.Top = topValue + 245
            NumericUpDown91.Top = topValue + 245
            Label167.Top = topValue + 280
            TrackBar85.Top = topValue + 280
            NumericUpDown85.Top = topValue + 280
            ' Label166 and ComboBox51 make up the tenth row at topValue + 315, one step below the
            ' 85 row.
            Label166.Top = topValue + 315
            ComboBox51.Top = topValue + 315
            ' The last row, at topValue + 350, carries the 84 controls plus Label165, the second
            ' extra label in this box.
            Label164.Top = topValue + 350
            TrackBar84.Top = topValue + 350
            NumericUpDown84.Top = topValue + 350
            Label165.Top = topValue + 350

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompEarthFlt_GrpBx2_UnVisible()

        ' Three rows: a label with ComboBox54, then the 94 slider row, then the 93 slider row.
        ' These eight controls are the same eight moved by SetAllCompEarthFlt_GrpBx2_Height.
        Try

            Label180.Visible = False
            ComboBox54.Visible = False
            Label182.Visible = False
            TrackBar94.Visible = False
            NumericUpDown94.Visible = False
            Label178.Visible = False
            TrackBar93.Visible = False
            NumericUpDown93.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompEarthFlt_GrpBx2_Height(ByVal topValue As Integer)

        ' Offsets 0, 35 and 70: topValue 40 places the combo row at 40, the 94 row at 75 and the
        ' 93 row at 110.
        Try

            Label180.Top = topValue
            ComboBox54.Top = topValue
            Label182.Top = topValue + 35
            TrackBar94.Top = topValue + 35
            NumericUpDown94.Top = topValue + 35
            Label178.Top = topValue + 70
            TrackBar93.Top = topValue + 70
            NumericUpDown93.Top = topValue + 70

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompEarthFltB_GrpBx1_UnVisible()

        ' Hides the eleven-row block for set B. Its layout mirrors the first earth fault box, with
        ' ComboBox58 on the first row and ComboBox57 on the tenth. Label192 and Label185 are the
        ' extra labels on the fourth and last rows.
        Try

            Label193.Visible = False
            ComboBox58.Visible = False
            Label195.Visible = False
            TrackBar105.Visible = False
            NumericUpDown105.Visible = False
            Label151.Visible = False
            TrackBar97.Visible = False
            NumericUpDown97.Visible = False
            Label191.Visible = False
            TrackBar104.Visible = False
            NumericUpDown104.Visible = False
            Label192.Visible = False
            Label190.Visible = False
            TrackBar103.Visible = False
            NumericUpDown103.Visible = False
            Label189.Visible = False
            TrackBar102.Visible = False
            NumericUpDown102.Visible = False
            Label188.Visible = False
            TrackBar101.Visible = False
            NumericUpDown101.Visible = False
            Label183.Visible = False
            TrackBar98.Visible = False
            NumericUpDown98.Visible = False
            Label187.Visible = False
            TrackBar100.Visible = False
            NumericUpDown100.Visible = False
            Label186.Visible = False
            ComboBox57.Visible = False
            Label184.Visible = False
            TrackBar99.Visible = False
            NumericUpDown99.Visible = False
            Label185.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompEarthFltB_GrpBx1_Height(ByVal topValue As Integer)

        Try

            ' The blank lines split this list into groups, but the offsets keep the same 35-pixel
            ' step throughout, so the grouping has no effect on placement.
            Label193.Top = topValue
            ComboBox58.Top = topValue
            Label195.Top = topValue + 35
            TrackBar105.Top = topValue + 35
            NumericUpDown105.Top = topValue + 35

            ' Label151 and the 97 controls form the third row; placement follows these
            ' assignments, not the numbering of the controls.
            Label151.Top = topValue + 70
            TrackBar97.Top = topValue + 70
            NumericUpDown97.Top = topValue + 70

            Label191.Top = topValue + 105
            TrackBar104.Top = topValue + 105
            NumericUpDown104.Top = topValue + 105
            Label192.Top = topValue + 105

            Label190.Top = topValue + 140
            TrackBar103.Top = topValue + 140
            NumericUpDown103.Top = topValue + 140
            Label189.Top = topValue + 175
            TrackBar102.Top = topValue + 175
            NumericUpDown102.Top = topValue + 175
            Label188.Top = topValue + 210
            TrackBar101.Top = topValue + 210
            NumericUpDown101.Top = topValue + 210
            ' Row eight uses the 98 controls and row nine the 100 controls, so the numbering runs
            ' out of order; TrackBar99 lands on the last row at topValue + 350.
            Label183.Top = topValue + 245
            TrackBar98.Top = topValue + 245
            NumericUpDown98.Top = topValue + 245
            Label187.Top = topValue + 280
            TrackBar100.Top = topValue + 280
            NumericUpDown100.Top = topValue + 280
            Label186.Top = topValue + 315
            ComboBox57.Top = topValue + 315
            Label184.Top = topValue + 350
            TrackBar99.Top = topValue + 350
            NumericUpDown99.Top = topValue + 350
            Label185.Top = topValue + 350

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompEarthFltB_GrpBx2_UnVisible()

        ' Three rows headed by Label148 and ComboBox47, followed by the 96 and 95 slider rows. The
        ' same eight controls are moved by SetAllCompEarthFltB_GrpBx2_Height.
        Try

            Label148.Visible = False
            ComboBox47.Visible = False
            Label150.Visible = False
            TrackBar96.Visible = False
            NumericUpDown96.Visible = False
            Label146.Visible = False
            TrackBar95.Visible = False
            NumericUpDown95.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompEarthFltB_GrpBx2_Height(ByVal topValue As Integer)

        Try

            ' With topValue 15, row tops come out at 15, 50 and 85.
            Label148.Top = topValue
            ComboBox47.Top = topValue
            Label150.Top = topValue + 35
            TrackBar96.Top = topValue + 35
            NumericUpDown96.Top = topValue + 35
            Label146.Top = topValue + 70
            TrackBar95.Top = topValue + 70
            NumericUpDown95.Top = topValue + 70


        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompEarthFltC_GrpBx1_UnVisible()

        ' Hides the eleven-row block for set C, laid out like the other two eleven-row boxes.
        ' ComboBox63 is on the first row and ComboBox62 on the tenth, and Label211 and Label204
        ' are the extra labels on the fourth and last rows.
        Try

            Label212.Visible = False
            ComboBox63.Visible = False
            Label214.Visible = False
            TrackBar116.Visible = False
            NumericUpDown116.Visible = False
            Label201.Visible = False
            TrackBar108.Visible = False
            NumericUpDown108.Visible = False
            Label210.Visible = False
            TrackBar115.Visible = False
            NumericUpDown115.Visible = False
            Label211.Visible = False
            Label209.Visible = False
            TrackBar114.Visible = False
            NumericUpDown114.Visible = False
            Label208.Visible = False
            TrackBar113.Visible = False
            NumericUpDown113.Visible = False
            Label207.Visible = False
            TrackBar112.Visible = False
            NumericUpDown112.Visible = False
            Label202.Visible = False
            TrackBar109.Visible = False
            NumericUpDown109.Visible = False
            Label206.Visible = False
            TrackBar111.Visible = False
            NumericUpDown111.Visible = False
            Label205.Visible = False
            ComboBox62.Visible = False
            Label203.Visible = False
            TrackBar110.Visible = False
            NumericUpDown110.Visible = False
            Label204.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompEarthFltC_GrpBx1_Height(ByVal topValue As Integer)

        Try

            ' Offsets mirror SetAllCompEarthFlt_GrpBx1_Height and
            ' SetAllCompEarthFltB_GrpBx1_Height row for row, so the three eleven-row boxes get
            ' matching row tops when given the same topValue.
            Label212.Top = topValue
            ComboBox63.Top = topValue
            Label214.Top = topValue + 35
            TrackBar116.Top = topValue + 35
            NumericUpDown116.Top = topValue + 35
            Label201.Top = topValue + 70
            TrackBar108.Top = topValue + 70
            NumericUpDown108.Top = topValue + 70
            Label210.Top = topValue + 105
            TrackBar115.Top = topValue + 105
            NumericUpDown115.Top = topValue + 105
            Label211.Top = topValue + 105
            Label209.Top = topValue + 140
            TrackBar114.Top = topValue + 140
            NumericUpDown114.Top = topValue + 140
            Label208.Top = topValue + 175
            TrackBar113.Top = topValue + 175
            NumericUpDown113.Top = topValue + 175
            Label207.Top = topValue + 210
            TrackBar112.Top = topValue + 210
            NumericUpDown112.Top = topValue + 210
            Label202.Top = topValue + 245
            TrackBar109.Top = topValue + 245
            NumericUpDown109.Top = topValue + 245
            Label206.Top = topValue + 280
            TrackBar111.Top = topValue + 280
            NumericUpDown111.Top = topValue + 280
            Label205.Top = topValue + 315
            ComboBox62.Top = topValue + 315
            Label203.Top = topValue + 350
            TrackBar110.Top = topValue + 350
            NumericUpDown110.Top = topValue + 350
            Label204.Top = topValue + 350

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompEarthFltC_GrpBx2_UnVisible()

        ' Unlike the other two three-row boxes, this one has a ninth control, Label197, on the
        ' third row.
        Try
            Label198.Visible = False
            ComboBox60.Visible = False
            Label200.Visible = False
            TrackBar107.Visible = False
            NumericUpDown107.Visible = False
            Label196.Visible = False
            TrackBar106.Visible = False
            NumericUpDown106.Visible = False
            Label197.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompEarthFltC_GrpBx2_Height(ByVal topValue As Integer)

        Try

            ' Label197 is placed at topValue + 70 with the 106 controls, so the third row carries
            ' four items; topValue 0 gives tops 0, 35 and 70.
            Label198.Top = topValue
            ComboBox60.Top = topValue
            Label200.Top = topValue + 35
            TrackBar107.Top = topValue + 35
            NumericUpDown107.Top = topValue + 35
            Label196.Top = topValue + 70
            TrackBar106.Top = topValue + 70
            NumericUpDown106.Top = topValue + 70
            Label197.Top = topValue + 70

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompColdLoadA_GrpBx1_UnVisible()

        ' Six rows. Rows two, five and six each carry an extra label (Label285, Label278,
        ' Label276) after the spinner, for 21 controls in all.
        Try

            Label281.Visible = False
            TrackBar145.Visible = False
            NumericUpDown145.Visible = False
            Label284.Visible = False
            TrackBar148.Visible = False
            NumericUpDown148.Visible = False
            Label285.Visible = False
            Label283.Visible = False
            TrackBar147.Visible = False
            NumericUpDown147.Visible = False
            Label282.Visible = False
            TrackBar146.Visible = False
            NumericUpDown146.Visible = False
            Label288.Visible = False
            TrackBar149.Visible = False
            NumericUpDown149.Visible = False
            Label278.Visible = False
            Label275.Visible = False
            TrackBar141.Visible = False
            NumericUpDown141.Visible = False
            Label276.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompColdLoadA_GrpBx1_Height(ByVal topValue As Integer)

        Try

            ' Rows sit at topValue + 0, 35, 70, 105, 140 and 175. For example, topValue 25 gives
            ' 25, 60, 95, 130, 165 and 200.
            Label281.Top = topValue
            TrackBar145.Top = topValue
            NumericUpDown145.Top = topValue

            Label284.Top = topValue + 35
            TrackBar148.Top = topValue + 35
            NumericUpDown148.Top = topValue + 35
            Label285.Top = topValue + 35

            Label283.Top = topValue + 70
            TrackBar147.Top = topValue + 70
            NumericUpDown147.Top = topValue + 70

            Label282.Top = topValue + 105
            TrackBar146.Top = topValue + 105
            NumericUpDown146.Top = topValue + 105

            Label288.Top = topValue + 140
            TrackBar149.Top = topValue + 140
            NumericUpDown149.Top = topValue + 140
            Label278.Top = topValue + 140

            Label275.Top = topValue + 175
            TrackBar141.Top = topValue + 175
            NumericUpDown141.Top = topValue + 175
            Label276.Top = topValue + 175

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompColdLoadA_GrpBx2_UnVisible()

        ' Four rows, thirteen controls: the 143, 151, 150 and 144 slider rows, with Label293 as
        ' the extra label on row two.
        Try

            Label289.Visible = False
            TrackBar143.Visible = False
            NumericUpDown143.Visible = False
            Label292.Visible = False
            TrackBar151.Visible = False
            NumericUpDown151.Visible = False
            Label293.Visible = False
            Label291.Visible = False
            TrackBar150.Visible = False
            NumericUpDown150.Visible = False
            Label290.Visible = False
            TrackBar144.Visible = False
            NumericUpDown144.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompColdLoadA_GrpBx2_Height(ByVal topValue As Integer)

        Try

            ' topValue 10 yields row tops 10, 45, 80 and 115.
            Label289.Top = topValue
            TrackBar143.Top = topValue
            NumericUpDown143.Top = topValue
            Label292.Top = topValue + 35
            TrackBar151.Top = topValue + 35
            NumericUpDown151.Top = topValue + 35
            Label293.Top = topValue + 35
            Label291.Top = topValue + 70
            TrackBar150.Top = topValue + 70
            NumericUpDown150.Top = topValue + 70
            Label290.Top = topValue + 105
            TrackBar144.Top = topValue + 105
            NumericUpDown144.Top = topValue + 105

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompColdLoadA_GrpBx3_UnVisible()

        ' Two rows: the 142 row, then the 154 row with Label296 on it.
        Try

            Label279.Visible = False
            TrackBar142.Visible = False
            NumericUpDown142.Visible = False
            Label295.Visible = False
            TrackBar154.Visible = False
            NumericUpDown154.Visible = False
            Label296.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompColdLoadA_GrpBx3_Height(ByVal topValue As Integer)

        ' Same two-row pattern as the condition B box, with offsets 0 and 35 and the extra label
        ' Label296 on the lower row.
        Try

            Label279.Top = topValue
            TrackBar142.Top = topValue
            NumericUpDown142.Top = topValue
            Label295.Top = topValue + 35
            TrackBar154.Top = topValue + 35
            NumericUpDown154.Top = topValue + 35
            Label296.Top = topValue + 35

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompColdLoadA_GrpBx4_UnVisible()

        ' Two rows: the 152 row, then the 153 row with Label298 on it. These are the same controls
        ' moved by SetAllCompColdLoadA_GrpBx4_Height.
        Try

            Label294.Visible = False
            TrackBar152.Visible = False
            NumericUpDown152.Visible = False
            Label297.Visible = False
            TrackBar153.Visible = False
            NumericUpDown153.Visible = False
            Label298.Visible = False

        Catch ex As Exception
        End Try

    End Sub
    '**********************************************************************
    Private Sub SetAllCompColdLoadA_GrpBx4_Height(ByVal topValue As Integer)

        Try

            ' topValue 100 gives 100 for the 152 row and 135 for the 153 row and Label298.
            Label294.Top = topValue
            TrackBar152.Top = topValue
            NumericUpDown152.Top = topValue
            Label297.Top = topValue + 35
            TrackBar153.Top = topValue + 35
            NumericUpDown153.Top = topValue + 35
            Label298.Top = topValue + 35

        Catch ex As Exception
        End Try

    End Sub
    '*******************************************************************************************************
    '*******************************************************************************************************
    Private Sub AllCompColdLoadA_GrpBx5_UnVisible()

        ' Hides seven controls: Label632, Label633 and Label634 together with the 255 and 256
        ' track bars and spinners. Only Visible is written, so the Top of each control stays as it
        ' was.
        Try

            Label632.Visible = False
            TrackBar255.Visible = False
            NumericUpDown255.Visible = False
            Label633.Visible = False
            TrackBar256.Visible = False
            NumericUpDown256.Visible = False
            Label634.Visible = False

        Catch ex As Exception
        End Try

    End Sub



#End Region



End Class
End Namespace
