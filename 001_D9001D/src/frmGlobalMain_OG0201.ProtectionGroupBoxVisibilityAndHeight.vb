' Private methods on the main form come in pairs that hide or stack the controls of the setting
' rows inside several group boxes. Each "_UnVisible" method sets Visible to False on a fixed set
' of labels, combo boxes, track bars and numeric up-downs. The "Set..._Height" method with the
' same group name moves those same controls. It takes one topValue and sets Top, not Height, so
' the controls fall into rows 35 pixels apart, and every control in a row shares one Top. The
' methods keep no state of their own; they change only the controls' Visible and Top properties.
' Each body is wrapped in Try, and an exception is reported only when DEBUGmode is true.
Option Explicit On
Imports System.Management

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stacks three rows at topValue, topValue + 35 and topValue + 70, so topValue 20 puts them at
    ''' 20, 55 and 90. Label23 joins Label21's track bar row as a fourth control on that row.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx4_Height(ByVal topValue As Integer)

        ' If any Top assignment throws, the rest of the block is skipped but earlier moves stay
        ' applied, so the layout can end up half moved. When DEBUGmode is false this happens with
        ' no message at all.
        Try
            Label24.Top = topValue
            ComboBox5.Top = topValue

            Label26.Top = topValue + 35
            TrackBar17.Top = topValue + 35
            NumericUpDown17.Top = topValue + 35

            Label21.Top = topValue + 70
            TrackBar16.Top = topValue + 70
            NumericUpDown16.Top = topValue + 70
            Label23.Top = topValue + 70

        Catch ex As Exception
            ' The message box names the form and the method, then shows the exception text, using
            ' the shared program title from MBVariable.
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    'V3.10.25.0 Add AllCompNegSeqOvCurr_GrpBx
    Private Sub AllCompNegSeqOvCurr_GrpBx1_UnVisible()
        ' Hides exactly the controls that SetAllCompNegSeqOvCurr_GrpBx1_Height positions. It
        ' touches only Visible and leaves Top unchanged. Nothing in this class sets Visible back
        ' to True, so showing the rows again depends on other form code.
        Try
            Label110.Visible = False
            ComboBox31.Visible = False
            Label112.Visible = False
            TrackBar60.Visible = False
            NumericUpDown60.Visible = False
            'Line-4
            Label108.Visible = False
            TrackBar59.Visible = False
            NumericUpDown59.Visible = False
            Label109.Visible = False
            'Line-5
            Label107.Visible = False
            TrackBar58.Visible = False
            NumericUpDown58.Visible = False
            'Line-6
            Label106.Visible = False
            TrackBar57.Visible = False
            NumericUpDown57.Visible = False
            'Line-7
            Label104.Visible = False
            TrackBar55.Visible = False
            NumericUpDown55.Visible = False
            'Line-8
            Label103.Visible = False
            ComboBox30.Visible = False
            Label101.Visible = False
            TrackBar54.Visible = False
            NumericUpDown54.Visible = False
            Label102.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurr_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds eight rows at steps of 35, from topValue to topValue + 245. For example, topValue 10
    ''' puts the first row at 10 and the last at 255. A control added to this group needs the next
    ''' free offset here and a matching line in AllCompNegSeqOvCurr_GrpBx1_UnVisible.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurr_GrpBx1_Height(ByVal topValue As Integer)
        Try
            ' The first row pairs a label with a combo box, and no track bar sits on it.
            Label110.Top = topValue
            ComboBox31.Top = topValue

            ' The second row follows the usual label, track bar and numeric up-down pattern, with
            ' each control's Top equal to topValue + 35.
            Label112.Top = topValue + 35
            TrackBar60.Top = topValue + 35
            NumericUpDown60.Top = topValue + 35

            'Line-4
            Label108.Top = topValue + 70
            TrackBar59.Top = topValue + 70
            NumericUpDown59.Top = topValue + 70
            Label109.Top = topValue + 70

            'Line-5
            Label107.Top = topValue + 105
            TrackBar58.Top = topValue + 105
            NumericUpDown58.Top = topValue + 105
            'Line-6
            Label106.Top = topValue + 140
            TrackBar57.Top = topValue + 140
            NumericUpDown57.Top = topValue + 140
            'Line-7
            Label104.Top = topValue + 175
            TrackBar55.Top = topValue + 175
            NumericUpDown55.Top = topValue + 175
            'Line-8
            Label103.Top = topValue + 210
            ComboBox30.Top = topValue + 210
            ' Label101, TrackBar54, NumericUpDown54 and Label102 start a new row 35 pixels below
            ' that combo box.
            Label101.Top = topValue + 245
            TrackBar54.Top = topValue + 245
            NumericUpDown54.Top = topValue + 245
            Label102.Top = topValue + 245

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurr_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Hides the controls that SetAllCompNegSeqOvCurr_GrpBx2_Height stacks: a combo box row and two
    ''' slider rows.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurr_GrpBx2_UnVisible()
        Try
            Label115.Visible = False
            ComboBox34.Visible = False
            Label117.Visible = False
            TrackBar61.Visible = False
            NumericUpDown61.Visible = False
            'Line-7
            Label113.Visible = False
            TrackBar56.Visible = False
            NumericUpDown56.Visible = False
            Label114.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurr_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out three rows from topValue, one combo box row and then two slider rows. For example,
    ''' topValue 25 gives rows at 25, 60 and 95.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurr_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label115.Top = topValue
            ComboBox34.Top = topValue
            Label117.Top = topValue + 35
            TrackBar61.Top = topValue + 35
            NumericUpDown61.Top = topValue + 35
            'Line-7
            Label113.Top = topValue + 70
            TrackBar56.Top = topValue + 70
            NumericUpDown56.Top = topValue + 70
            Label114.Top = topValue + 70

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurr_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'V3.10.25.0------------------------


    'V3.10.26.0
    Private Sub AllCompBrokenCond_GrpBx1_UnVisible()
        ' The broken-conductor group has no combo box. Its first row is a label, a track bar and a
        ' numeric up-down.
        Try
            Label156.Visible = False
            TrackBar79.Visible = False
            NumericUpDown79.Visible = False

            Label152.Visible = False
            TrackBar78.Visible = False
            NumericUpDown78.Visible = False
            Label153.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompBrokenCond_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Places two rows, at topValue and topValue + 35. Label153 is an extra label that sits on the
    ''' second row.
    ''' </summary>
    Private Sub SetAllCompBrokenCond_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label156.Top = topValue
            TrackBar79.Top = topValue
            NumericUpDown79.Top = topValue

            Label152.Top = topValue + 35
            TrackBar78.Top = topValue + 35
            NumericUpDown78.Top = topValue + 35
            Label153.Top = topValue + 35
            'V3.10.26.0------------------------
        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurr_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'V3.10.26.0------------------------

    'V3.10.27.0
    Private Sub AllCompEarthFlt_GrpBx1_UnVisible()
        ' Hides every control that SetAllCompEarthFlt_GrpBx1_Height stacks, listed in the same row
        ' order. The Label176, TrackBar91 and NumericUpDown91 group is placed after the Line-6
        ' group in both methods, so changes to the row order must be made in both.
        Try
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
            'Line-4
            Label170.Visible = False
            TrackBar88.Visible = False
            NumericUpDown88.Visible = False
            'Line-5
            Label169.Visible = False
            TrackBar87.Visible = False
            NumericUpDown87.Visible = False
            'Line-6
            Label168.Visible = False
            TrackBar86.Visible = False
            NumericUpDown86.Visible = False

            Label176.Visible = False
            TrackBar91.Visible = False
            NumericUpDown91.Visible = False
            'Line-7
            Label167.Visible = False
            TrackBar85.Visible = False
            NumericUpDown85.Visible = False
            'Line-8
            Label166.Visible = False
            ComboBox51.Visible = False
            Label164.Visible = False
            TrackBar84.Visible = False
            NumericUpDown84.Visible = False
            Label165.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompEarthFlt_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stacks ten rows, from topValue to topValue + 315 in steps of 35. For example, topValue 30
    ''' puts the first row at 30 and the last at 345, so the group box needs room for that much
    ''' height below topValue.
    ''' </summary>
    Private Sub SetAllCompEarthFlt_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label175.Top = topValue
            TrackBar90.Top = topValue
            NumericUpDown90.Top = topValue

            Label177.Top = topValue + 35
            TrackBar92.Top = topValue + 35
            NumericUpDown92.Top = topValue + 35

            Label171.Top = topValue + 70
            TrackBar89.Top = topValue + 70
            NumericUpDown89.Top = topValue + 70
            Label172.Top = topValue + 70
            'Line-4
            Label170.Top = topValue + 105
            TrackBar88.Top = topValue + 105
            NumericUpDown88.Top = topValue + 105
            'Line-5
            Label169.Top = topValue + 140
            TrackBar87.Top = topValue + 140
            NumericUpDown87.Top = topValue + 140
            'Line-6
            Label168.Top = topValue + 175
            TrackBar86.Top = topValue + 175
            NumericUpDown86.Top = topValue + 175
            'Line-7
            Label176.Top = topValue + 210
            TrackBar91.Top = topValue + 210
            NumericUpDown91.Top = topValue + 210
            'Line-8
            Label167.Top = topValue + 245
            TrackBar85.Top = topValue + 245
            NumericUpDown85.Top = topValue + 245

            ' The combo box row sits at topValue + 280, and its slider row follows at topValue +
            ' 315, in the same way as the last two rows of the negative sequence group.
            Label166.Top = topValue + 280
            ComboBox51.Top = topValue + 280
            Label164.Top = topValue + 315
            TrackBar84.Top = topValue + 315
            NumericUpDown84.Top = topValue + 315
            Label165.Top = topValue + 315

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompEarthFlt_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Hides the two slider rows that SetAllCompEarthFlt_GrpBx2_Height places.
    ''' </summary>
    Private Sub AllCompEarthFlt_GrpBx2_UnVisible()
        Try
            Label182.Visible = False
            TrackBar94.Visible = False
            NumericUpDown94.Visible = False

            Label178.Visible = False
            TrackBar93.Visible = False
            NumericUpDown93.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompEarthFlt_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The rows go at topValue and topValue + 35. With topValue 40 they land at 40 and 75.
    ''' </summary>
    Private Sub SetAllCompEarthFlt_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label182.Top = topValue
            TrackBar94.Top = topValue
            NumericUpDown94.Top = topValue

            Label178.Top = topValue + 35
            TrackBar93.Top = topValue + 35
            NumericUpDown93.Top = topValue + 35

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompEarthFlt_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'V3.10.27.0------------------------

    'V3.10.28.0
    Private Sub AllCompColdLoadA_GrpBx1_UnVisible()
        ' TrackBar146 and NumericUpDown146 have no label of their own in this list. In the layout
        ' method they share a row with Label282, so hiding that row takes Label282 here as well.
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
            'Line-4
            TrackBar146.Visible = False
            NumericUpDown146.Visible = False
            'Line-5
            Label288.Visible = False
            TrackBar149.Visible = False
            NumericUpDown149.Visible = False
            Label278.Visible = False

            Label275.Visible = False
            TrackBar141.Visible = False
            NumericUpDown141.Visible = False
            Label276.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadA_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out six rows from topValue to topValue + 175. For example, topValue 15 gives 15, 50,
    ''' 85, 120, 155 and 190.
    ''' </summary>
    Private Sub SetAllCompColdLoadA_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label281.Top = topValue
            TrackBar145.Top = topValue
            NumericUpDown145.Top = topValue

            Label284.Top = topValue + 35
            TrackBar148.Top = topValue + 35
            NumericUpDown148.Top = topValue + 35
            Label285.Top = topValue + 35

            ' The third row holds only Label283, TrackBar147 and NumericUpDown147. Label282 is
            ' listed next to them but does not go on this row.
            Label283.Top = topValue + 70
            TrackBar147.Top = topValue + 70
            NumericUpDown147.Top = topValue + 70
            ' Label282 goes to topValue + 105 and not + 70, so it sits with TrackBar146 and
            ' NumericUpDown146 as the fourth row instead of joining the third row.
            Label282.Top = topValue + 105
            'line-4
            TrackBar146.Top = topValue + 105
            NumericUpDown146.Top = topValue + 105

            'Line-5
            Label288.Top = topValue + 140
            TrackBar149.Top = topValue + 140
            NumericUpDown149.Top = topValue + 140
            Label278.Top = topValue + 140

            ' The last row sits at topValue + 175 and ends with the extra Label276.
            Label275.Top = topValue + 175
            TrackBar141.Top = topValue + 175
            NumericUpDown141.Top = topValue + 175
            Label276.Top = topValue + 175

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadA_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the four slider rows that SetAllCompColdLoadA_GrpBx2_Height stacks. Two of the line
    ''' markers here both read Line-3.
    ''' </summary>
    Private Sub AllCompColdLoadA_GrpBx2_UnVisible()
        Try
            Label289.Visible = False
            TrackBar143.Visible = False
            NumericUpDown143.Visible = False
            'Line-2
            Label292.Visible = False
            TrackBar151.Visible = False
            NumericUpDown151.Visible = False
            Label293.Visible = False
            'Line-3
            Label291.Visible = False
            TrackBar150.Visible = False
            NumericUpDown150.Visible = False
            'Line-3
            Label290.Visible = False
            TrackBar144.Visible = False
            NumericUpDown144.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadA_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stacks four rows at 0, 35, 70 and 105 pixels below topValue. With topValue 20 they land at
    ''' 20, 55, 90 and 125.
    ''' </summary>
    Private Sub SetAllCompColdLoadA_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label289.Top = topValue
            TrackBar143.Top = topValue
            NumericUpDown143.Top = topValue
            'Line-2
            Label292.Top = topValue + 35
            TrackBar151.Top = topValue + 35
            NumericUpDown151.Top = topValue + 35
            Label293.Top = topValue + 35
            'Line-3
            Label291.Top = topValue + 70
            TrackBar150.Top = topValue + 70
            NumericUpDown150.Top = topValue + 70
            'Line-3
            Label290.Top = topValue + 105
            TrackBar144.Top = topValue + 105
            NumericUpDown144.Top = topValue + 105

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadA_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides both rows of the third cold-load group, which are the same controls that
    ''' SetAllCompColdLoadA_GrpBx3_Height moves.
    ''' </summary>
    Private Sub AllCompColdLoadA_GrpBx3_UnVisible()
        Try
            Label279.Visible = False
            TrackBar142.Visible = False
            NumericUpDown142.Visible = False
            'Line-2
            Label295.Visible = False
            TrackBar154.Visible = False
            NumericUpDown154.Visible = False
            Label296.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadA_GrpBx3_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Places two rows 35 pixels apart. The second row has the extra Label296 alongside its track
    ''' bar and numeric up-down.
    ''' </summary>
    Private Sub SetAllCompColdLoadA_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label279.Top = topValue
            TrackBar142.Top = topValue
            NumericUpDown142.Top = topValue
            'Line-2
            Label295.Top = topValue + 35
            TrackBar154.Top = topValue + 35
            NumericUpDown154.Top = topValue + 35
            Label296.Top = topValue + 35

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadA_GrpBx3_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Hides the two rows of the fourth cold-load group. The controls match
    ''' SetAllCompColdLoadA_GrpBx4_Height one for one.
    ''' </summary>
    Private Sub AllCompColdLoadA_GrpBx4_UnVisible()
        Try
            'Line-1
            Label294.Visible = False
            TrackBar152.Visible = False
            NumericUpDown152.Visible = False
            'Line-2
            Label297.Visible = False
            TrackBar153.Visible = False
            NumericUpDown153.Visible = False
            Label298.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadA_GrpBx4_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The first row sits at topValue, and the second row, with its extra Label298, sits at
    ''' topValue + 35.
    ''' </summary>
    Private Sub SetAllCompColdLoadA_GrpBx4_Height(ByVal topValue As Integer)
        Try
            'Line-1
            Label294.Top = topValue
            TrackBar152.Top = topValue
            NumericUpDown152.Top = topValue
            'Line-2
            Label297.Top = topValue + 35
            TrackBar153.Top = topValue + 35
            NumericUpDown153.Top = topValue + 35
            Label298.Top = topValue + 35

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadA_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the two rows of the fifth cold-load group. Its controls use higher numbers than the
    ''' other groups but follow the same pattern of a label, a track bar and a numeric up-down.
    ''' </summary>
    Private Sub AllCompColdLoadA_GrpBx5_UnVisible()
        Try
            Label632.Visible = False
            TrackBar255.Visible = False
            NumericUpDown255.Visible = False
            'Line-2
            Label633.Visible = False
            TrackBar256.Visible = False
            NumericUpDown256.Visible = False
            Label634.Visible = False

        Catch ex As Exception
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadA_GrpBx5_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Places the rows at topValue and topValue + 35. With topValue 60 they land at 60 and 95, and
    ''' Label634 shares the second row.
    ''' </summary>
    Private Sub SetAllCompColdLoadA_GrpBx5_Height(ByVal topValue As Integer)
        Try
            Label632.Top = topValue
            TrackBar255.Top = topValue
            NumericUpDown255.Top = topValue
            'Line-2
            Label633.Top = topValue + 35
            TrackBar256.Top = topValue + 35
            NumericUpDown256.Top = topValue + 35
            Label634.Top = topValue + 35

        Catch ex As Exception
            ' As in every method here, an error is shown only in DEBUGmode. Otherwise it is
            ' ignored, and the controls moved before the failure keep their new Top.
            If DEBUGmode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadA_GrpBx5_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
