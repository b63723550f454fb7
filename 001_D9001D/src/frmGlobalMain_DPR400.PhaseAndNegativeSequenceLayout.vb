' Hides and re-stacks fixed sets of the form's labels, combo boxes, track bars and numeric up-down
' boxes, with one pair of methods per set. Each *_UnVisible method sets Visible to False on its
' set. Its matching Set*_Height method touches exactly the same controls and moves them
' vertically, assigning each Top from one starting value plus a multiple of 35 pixels. The two
' halves share no state beyond the controls, so they can run in either order: hiding leaves Top
' alone and positioning leaves Visible alone. Every method catches any exception and returns
' normally, so a failure part-way keeps the assignments already made.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region " Prog Functions "

    ''' <summary>
    ''' Hides the nine controls that SetAllCompPhsOvCurrB_GrpBx4_Height lays out. The first row is a
    ''' label and combo box. Two rows of label, track bar and numeric up-down follow, and the last
    ''' of them carries one more label. Only Visible changes, so a later positioning call still
    ''' places these controls correctly if they are shown again.
    ''' </summary>
    Private Sub AllCompPhsOvCurrB_GrpBx4_UnVisible()
        Try

            Label29.Visible = False
            ComboBox9.Visible = False
            Label31.Visible = False
            TrackBar19.Visible = False
            NumericUpDown19.Visible = False
            Label27.Visible = False
            TrackBar18.Visible = False
            NumericUpDown18.Visible = False
            Label28.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrB_GrpBx4_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stacks the same nine controls in three rows 35 pixels apart. Each Top comes from topValue,
    ''' not from the control's current position, so repeated calls with one value give one layout.
    ''' With topValue = 12, the combo row sits at 12, the first slider row at 47 and the second
    ''' slider row, with its trailing label, at 82. Top is measured from the top of each control's
    ''' container.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrB_GrpBx4_Height(ByVal topValue As Integer)
        Try

            Label29.Top = topValue
            ComboBox9.Top = topValue

            ' The label, track bar and numeric up-down of a row share one Top so they line up
            ' horizontally. Only vertical position is set, and Left stays as designed.
            Label31.Top = topValue + 35
            TrackBar19.Top = topValue + 35
            NumericUpDown19.Top = topValue + 35
            ' The trailing Label28 shares this row's Top, so it sits level with the slider it
            ' follows.
            Label27.Top = topValue + 70
            TrackBar18.Top = topValue + 70
            NumericUpDown18.Top = topValue + 70
            Label28.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrB_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 27 controls placed by SetAllCompPhsOvCurrC_GrpBx1_Height, working through its
    ''' eight rows in the same top-to-bottom order. An exception on one control leaves every later
    ''' control in the list still visible, because the catch ends the method.
    ''' </summary>
    Private Sub AllCompPhsOvCurrC_GrpBx1_UnVisible()
        Try

            Label92.Visible = False
            ComboBox27.Visible = False
            Label94.Visible = False
            TrackBar53.Visible = False
            NumericUpDown53.Visible = False
            Label90.Visible = False
            TrackBar52.Visible = False
            NumericUpDown52.Visible = False
            Label91.Visible = False
            Label89.Visible = False
            TrackBar51.Visible = False
            NumericUpDown51.Visible = False
            Label88.Visible = False
            TrackBar50.Visible = False
            NumericUpDown50.Visible = False
            Label87.Visible = False
            TrackBar49.Visible = False
            NumericUpDown49.Visible = False
            Label86.Visible = False
            TrackBar48.Visible = False
            NumericUpDown48.Visible = False
            Label85.Visible = False
            ComboBox26.Visible = False
            Label83.Visible = False
            TrackBar47.Visible = False
            NumericUpDown47.Visible = False
            Label84.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrC_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out 27 controls in eight rows at topValue plus 0, 35, 70 and so on up to 280. The rows
    ''' at offsets 0 and 245 hold a label and combo box. Every other row holds a label, track bar
    ''' and numeric up-down, and the rows at 70 and 280 also carry a trailing label. Example:
    ''' topValue = 20 puts ComboBox27 at 20, ComboBox26 at 265 and NumericUpDown47 at 300. The block
    ''' ends 280 pixels plus one row's height below topValue.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrC_GrpBx1_Height(ByVal topValue As Integer)
        Try

            Label92.Top = topValue
            ComboBox27.Top = topValue

            Label94.Top = topValue + 35
            TrackBar53.Top = topValue + 35
            NumericUpDown53.Top = topValue + 35
            Label90.Top = topValue + 70
            TrackBar52.Top = topValue + 70
            NumericUpDown52.Top = topValue + 70
            Label91.Top = topValue + 70
            ' The four rows from offset 105 to 210 have no trailing label. Each is a single label,
            ' track bar and numeric up-down at one Top.
            Label89.Top = topValue + 105
            TrackBar51.Top = topValue + 105
            NumericUpDown51.Top = topValue + 105
            Label88.Top = topValue + 140
            TrackBar50.Top = topValue + 140
            NumericUpDown50.Top = topValue + 140
            Label87.Top = topValue + 175
            TrackBar49.Top = topValue + 175
            NumericUpDown49.Top = topValue + 175
            Label86.Top = topValue + 210
            TrackBar48.Top = topValue + 210
            NumericUpDown48.Top = topValue + 210
            ' The second combo row breaks the run of sliders but keeps the 35-pixel step.
            ' Inserting a row anywhere above means raising every later offset by 35.
            Label85.Top = topValue + 245
            ComboBox26.Top = topValue + 245
            Label83.Top = topValue + 280
            TrackBar47.Top = topValue + 280
            NumericUpDown47.Top = topValue + 280
            Label84.Top = topValue + 280

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrC_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 27 controls that SetAllCompPhsOvCurrC_GrpBx2_Height positions. The set has the
    ''' same eight-row shape as the GrpBx1 set above but uses different controls, so the two can be
    ''' hidden independently.
    ''' </summary>
    Private Sub AllCompPhsOvCurrC_GrpBx2_UnVisible()
        Try

            Label75.Visible = False
            ComboBox22.Visible = False
            Label77.Visible = False
            TrackBar44.Visible = False
            NumericUpDown44.Visible = False
            Label73.Visible = False
            TrackBar43.Visible = False
            NumericUpDown43.Visible = False
            Label74.Visible = False
            Label72.Visible = False
            TrackBar42.Visible = False
            NumericUpDown42.Visible = False
            Label71.Visible = False
            TrackBar41.Visible = False
            NumericUpDown41.Visible = False
            Label70.Visible = False
            TrackBar40.Visible = False
            NumericUpDown40.Visible = False
            Label69.Visible = False
            TrackBar39.Visible = False
            NumericUpDown39.Visible = False
            Label68.Visible = False
            ComboBox21.Visible = False
            Label66.Visible = False
            TrackBar38.Visible = False
            NumericUpDown38.Visible = False
            Label67.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrC_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same offsets as SetAllCompPhsOvCurrC_GrpBx1_Height: combo rows at 0 and 245, slider
    ''' rows elsewhere, and trailing labels at 70 and 280. With topValue = 0, ComboBox22 sits at 0,
    ''' ComboBox21 at 245 and Label67 at 280. A very large topValue makes the addition overflow,
    ''' which Visual Basic reports as an exception. The catch then ends the method, leaving later
    ''' controls where they were.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrC_GrpBx2_Height(ByVal topValue As Integer)
        Try

            Label75.Top = topValue
            ComboBox22.Top = topValue

            Label77.Top = topValue + 35
            TrackBar44.Top = topValue + 35
            NumericUpDown44.Top = topValue + 35
            Label73.Top = topValue + 70
            TrackBar43.Top = topValue + 70
            NumericUpDown43.Top = topValue + 70
            Label74.Top = topValue + 70
            Label72.Top = topValue + 105
            TrackBar42.Top = topValue + 105
            NumericUpDown42.Top = topValue + 105
            Label71.Top = topValue + 140
            TrackBar41.Top = topValue + 140
            NumericUpDown41.Top = topValue + 140
            Label70.Top = topValue + 175
            TrackBar40.Top = topValue + 175
            NumericUpDown40.Top = topValue + 175
            Label69.Top = topValue + 210
            TrackBar39.Top = topValue + 210
            NumericUpDown39.Top = topValue + 210
            ' Second combo row of this set, one 35-pixel step below the slider row at 210.
            Label68.Top = topValue + 245
            ComboBox21.Top = topValue + 245
            Label66.Top = topValue + 280
            TrackBar38.Top = topValue + 280
            NumericUpDown38.Top = topValue + 280
            Label67.Top = topValue + 280

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrC_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls of a three-row set: one combo row and two slider rows, the last with
    ''' an extra label.
    ''' </summary>
    Private Sub AllCompPhsOvCurrC_GrpBx3_UnVisible()
        Try

            Label80.Visible = False
            ComboBox24.Visible = False
            Label82.Visible = False
            TrackBar46.Visible = False
            NumericUpDown46.Visible = False
            Label78.Visible = False
            TrackBar45.Visible = False
            NumericUpDown45.Visible = False
            Label79.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrC_GrpBx3_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Places the nine controls at topValue, topValue + 35 and topValue + 70. For example, topValue
    ''' = 100 gives rows at 100, 135 and 170, with Label79 level with NumericUpDown45 on the last
    ''' row.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrC_GrpBx3_Height(ByVal topValue As Integer)
        Try

            Label80.Top = topValue
            ComboBox24.Top = topValue

            Label82.Top = topValue + 35
            TrackBar46.Top = topValue + 35
            NumericUpDown46.Top = topValue + 35
            Label78.Top = topValue + 70
            TrackBar45.Top = topValue + 70
            NumericUpDown45.Top = topValue + 70
            Label79.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrC_GrpBx3_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls that SetAllCompPhsOvCurrC_GrpBx4_Height positions. Its list follows
    ''' the same row order as that method.
    ''' </summary>
    Private Sub AllCompPhsOvCurrC_GrpBx4_UnVisible()
        Try

            Label63.Visible = False
            ComboBox19.Visible = False
            Label65.Visible = False
            TrackBar37.Visible = False
            NumericUpDown37.Visible = False
            Label61.Visible = False
            TrackBar36.Visible = False
            NumericUpDown36.Visible = False
            Label62.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrC_GrpBx4_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same three-row pattern as the other nine-control sets. The combo row is at topValue, the
    ''' sliders at +35 and +70, and Label62 shares the last row's Top.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrC_GrpBx4_Height(ByVal topValue As Integer)
        Try

            Label63.Top = topValue
            ComboBox19.Top = topValue

            Label65.Top = topValue + 35
            TrackBar37.Top = topValue + 35
            NumericUpDown37.Top = topValue + 35
            Label61.Top = topValue + 70
            TrackBar36.Top = topValue + 70
            NumericUpDown36.Top = topValue + 70
            Label62.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrC_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 24 controls of a seven-row set. It is one slider row shorter than the 27-control
    ''' sets above, and no trailing label follows the removed row.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurr_GrpBx1_UnVisible()
        Try

            Label110.Visible = False
            ComboBox31.Visible = False
            Label112.Visible = False
            TrackBar60.Visible = False
            NumericUpDown60.Visible = False
            Label108.Visible = False
            TrackBar59.Visible = False
            NumericUpDown59.Visible = False
            Label109.Visible = False
            Label107.Visible = False
            TrackBar58.Visible = False
            NumericUpDown58.Visible = False
            Label106.Visible = False
            TrackBar57.Visible = False
            NumericUpDown57.Visible = False
            Label104.Visible = False
            TrackBar55.Visible = False
            NumericUpDown55.Visible = False
            Label103.Visible = False
            ComboBox30.Visible = False
            Label101.Visible = False
            TrackBar54.Visible = False
            NumericUpDown54.Visible = False
            Label102.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurr_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out 24 controls in seven rows at offsets 0 through 245. The combo rows are at 0 and
    ''' 210, and the trailing labels are Label109 at 70 and Label102 at 245. Example: topValue = 15
    ''' puts ComboBox31 at 15, ComboBox30 at 225 and the last row at 260.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurr_GrpBx1_Height(ByVal topValue As Integer)
        Try

            Label110.Top = topValue
            ComboBox31.Top = topValue

            Label112.Top = topValue + 35
            TrackBar60.Top = topValue + 35
            NumericUpDown60.Top = topValue + 35
            Label108.Top = topValue + 70
            TrackBar59.Top = topValue + 70
            NumericUpDown59.Top = topValue + 70
            Label109.Top = topValue + 70
            Label107.Top = topValue + 105
            TrackBar58.Top = topValue + 105
            NumericUpDown58.Top = topValue + 105
            Label106.Top = topValue + 140
            TrackBar57.Top = topValue + 140
            NumericUpDown57.Top = topValue + 140
            ' The fifth row uses TrackBar55 and NumericUpDown55 after the row with the 57 pair.
            ' Row order comes from these offsets, not from the numbers in the control names.
            Label104.Top = topValue + 175
            TrackBar55.Top = topValue + 175
            NumericUpDown55.Top = topValue + 175
            Label103.Top = topValue + 210
            ComboBox30.Top = topValue + 210
            Label101.Top = topValue + 245
            TrackBar54.Top = topValue + 245
            NumericUpDown54.Top = topValue + 245
            Label102.Top = topValue + 245

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurr_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls of this set. Here TrackBar56 and NumericUpDown56 form the last
    ''' slider row beside Label113 and Label114.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurr_GrpBx2_UnVisible()
        Try

            Label115.Visible = False
            ComboBox34.Visible = False
            Label117.Visible = False
            TrackBar61.Visible = False
            NumericUpDown61.Visible = False
            Label113.Visible = False
            TrackBar56.Visible = False
            NumericUpDown56.Visible = False
            Label114.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurr_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rows fall at topValue, +35 and +70. With topValue = 50, ComboBox34 is at 50, TrackBar61 at
    ''' 85 and TrackBar56 with Label114 at 120.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurr_GrpBx2_Height(ByVal topValue As Integer)
        Try

            Label115.Top = topValue
            ComboBox34.Top = topValue

            Label117.Top = topValue + 35
            TrackBar61.Top = topValue + 35
            NumericUpDown61.Top = topValue + 35
            Label113.Top = topValue + 70
            TrackBar56.Top = topValue + 70
            NumericUpDown56.Top = topValue + 70
            Label114.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurr_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 24 controls that SetAllCompNegSeqOvCurrB_GrpBx1_Height arranges, listed in the
    ''' order of its seven rows.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurrB_GrpBx1_UnVisible()
        Try

            Label126.Visible = False
            ComboBox39.Visible = False
            Label128.Visible = False
            TrackBar69.Visible = False
            NumericUpDown69.Visible = False
            Label124.Visible = False
            TrackBar68.Visible = False
            NumericUpDown68.Visible = False
            Label125.Visible = False
            Label123.Visible = False
            TrackBar67.Visible = False
            NumericUpDown67.Visible = False
            Label122.Visible = False
            TrackBar66.Visible = False
            NumericUpDown66.Visible = False
            Label121.Visible = False
            TrackBar65.Visible = False
            NumericUpDown65.Visible = False
            Label120.Visible = False
            ComboBox38.Visible = False
            Label118.Visible = False
            TrackBar64.Visible = False
            NumericUpDown64.Visible = False
            Label119.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurrB_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same seven-row offsets as SetAllCompNegSeqOvCurr_GrpBx1_Height, so both blocks have
    ''' equal height for a given topValue. The combo rows are at 0 (ComboBox39) and 210
    ''' (ComboBox38), and the trailing labels are at 70 and 245.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurrB_GrpBx1_Height(ByVal topValue As Integer)
        Try

            Label126.Top = topValue
            ComboBox39.Top = topValue

            Label128.Top = topValue + 35
            TrackBar69.Top = topValue + 35
            NumericUpDown69.Top = topValue + 35
            Label124.Top = topValue + 70
            TrackBar68.Top = topValue + 70
            NumericUpDown68.Top = topValue + 70
            Label125.Top = topValue + 70
            Label123.Top = topValue + 105
            TrackBar67.Top = topValue + 105
            NumericUpDown67.Top = topValue + 105
            Label122.Top = topValue + 140
            TrackBar66.Top = topValue + 140
            NumericUpDown66.Top = topValue + 140
            Label121.Top = topValue + 175
            TrackBar65.Top = topValue + 175
            NumericUpDown65.Top = topValue + 175
            ' Second combo row. The last slider row, with Label119 trailing it, comes one 35-pixel
            ' step below.
            Label120.Top = topValue + 210
            ComboBox38.Top = topValue + 210
            Label118.Top = topValue + 245
            TrackBar64.Top = topValue + 245
            NumericUpDown64.Top = topValue + 245
            Label119.Top = topValue + 245

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurrB_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides this nine-control set: a combo row and two slider rows, the second with a trailing
    ''' label.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurrB_GrpBx2_UnVisible()
        Try

            Label97.Visible = False
            ComboBox29.Visible = False
            Label99.Visible = False
            TrackBar63.Visible = False
            NumericUpDown63.Visible = False
            Label95.Visible = False
            TrackBar62.Visible = False
            NumericUpDown62.Visible = False
            Label96.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurrB_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Positions the nine controls in three rows. With topValue = 30, they sit at 30, 65 and 95,
    ''' and Label96 sits beside NumericUpDown62 on the last row.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurrB_GrpBx2_Height(ByVal topValue As Integer)
        Try

            Label97.Top = topValue
            ComboBox29.Top = topValue

            Label99.Top = topValue + 35
            TrackBar63.Top = topValue + 35
            NumericUpDown63.Top = topValue + 35
            Label95.Top = topValue + 70
            TrackBar62.Top = topValue + 70
            NumericUpDown62.Top = topValue + 70
            Label96.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurrB_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 24 controls of the seven-row set that SetAllCompNegSeqOvCurrC_GrpBx1_Height
    ''' positions.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurrC_GrpBx1_UnVisible()
        Try

            Label143.Visible = False
            ComboBox45.Visible = False
            Label145.Visible = False
            TrackBar77.Visible = False
            NumericUpDown77.Visible = False
            Label141.Visible = False
            TrackBar76.Visible = False
            NumericUpDown76.Visible = False
            Label142.Visible = False
            Label140.Visible = False
            TrackBar75.Visible = False
            NumericUpDown75.Visible = False
            Label139.Visible = False
            TrackBar74.Visible = False
            NumericUpDown74.Visible = False
            Label138.Visible = False
            TrackBar73.Visible = False
            NumericUpDown73.Visible = False
            Label137.Visible = False
            ComboBox44.Visible = False
            Label135.Visible = False
            TrackBar72.Visible = False
            NumericUpDown72.Visible = False
            Label136.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurrC_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same offsets as the other seven-row sets: 0 and 210 for the combo rows, and 245 for the
    ''' final slider with Label136 trailing it. With topValue = 10, ComboBox44 lands at 220 and
    ''' NumericUpDown72 at 255.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurrC_GrpBx1_Height(ByVal topValue As Integer)
        Try

            Label143.Top = topValue
            ComboBox45.Top = topValue

            Label145.Top = topValue + 35
            TrackBar77.Top = topValue + 35
            NumericUpDown77.Top = topValue + 35
            Label141.Top = topValue + 70
            TrackBar76.Top = topValue + 70
            NumericUpDown76.Top = topValue + 70
            Label142.Top = topValue + 70
            Label140.Top = topValue + 105
            TrackBar75.Top = topValue + 105
            NumericUpDown75.Top = topValue + 105
            Label139.Top = topValue + 140
            TrackBar74.Top = topValue + 140
            NumericUpDown74.Top = topValue + 140
            Label138.Top = topValue + 175
            TrackBar73.Top = topValue + 175
            NumericUpDown73.Top = topValue + 175
            Label137.Top = topValue + 210
            ComboBox44.Top = topValue + 210
            Label135.Top = topValue + 245
            TrackBar72.Top = topValue + 245
            NumericUpDown72.Top = topValue + 245
            Label136.Top = topValue + 245

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurrC_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls of the three-row set placed by
    ''' SetAllCompNegSeqOvCurrC_GrpBx2_Height.
    ''' </summary>
    Private Sub AllCompNegSeqOvCurrC_GrpBx2_UnVisible()
        Try

            Label131.Visible = False
            ComboBox41.Visible = False
            Label133.Visible = False
            TrackBar71.Visible = False
            NumericUpDown71.Visible = False
            Label129.Visible = False
            TrackBar70.Visible = False
            NumericUpDown70.Visible = False
            Label130.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqOvCurrC_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Three rows 35 pixels apart. The combo row is at topValue, and TrackBar70 and NumericUpDown70
    ''' share the last row with Label130 at topValue + 70.
    ''' </summary>
    Private Sub SetAllCompNegSeqOvCurrC_GrpBx2_Height(ByVal topValue As Integer)
        Try

            Label131.Top = topValue
            ComboBox41.Top = topValue

            Label133.Top = topValue + 35
            TrackBar71.Top = topValue + 35
            NumericUpDown71.Top = topValue + 35
            Label129.Top = topValue + 70
            TrackBar70.Top = topValue + 70
            NumericUpDown70.Top = topValue + 70
            Label130.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurrC_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides seven controls in two slider rows. Unlike every other set here, this one has no combo
    ''' box, so its first row is already a label, track bar and numeric up-down.
    ''' </summary>
    Private Sub AllCompBrokenCond_GrpBx1_UnVisible()
        Try

            Label156.Visible = False
            TrackBar79.Visible = False
            NumericUpDown79.Visible = False
            Label152.Visible = False
            TrackBar78.Visible = False
            NumericUpDown78.Visible = False
            Label153.Visible = False
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompBrokenCond_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' With no combo row, the two slider rows start at topValue itself and the set spans only one
    ''' 35-pixel step. With topValue = 40, TrackBar79 is at 40 and TrackBar78 with Label153 at 75.
    ''' </summary>
    Private Sub SetAllCompBrokenCond_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label156.Top = topValue
            TrackBar79.Top = topValue
            NumericUpDown79.Top = topValue
            ' The second row carries the trailing Label153 at the same Top as its slider, matching
            ' the last-row layout of the other sets.
            Label152.Top = topValue + 35
            TrackBar78.Top = topValue + 35
            NumericUpDown78.Top = topValue + 35
            Label153.Top = topValue + 35
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqOvCurr_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
