' Shows and hides rows of labels, track bars, numeric boxes and combo boxes inside seven group
' boxes of the main form, according to a selected index, and lays out the visible rows. Each group
' box has three methods: a Chng method that takes the index, an Unvisible method that hides every
' control the group manages, and a Height method that puts each control back on its default row,
' starting at a given top and stepping 35 pixels per row. In every handled case the Chng method
' first calls the hide method, then the reset method with 65, then turns on the controls for that
' case. It moves some rows up into a free slot so no gap is left, and finally passes a new group
' box length to SetGrpBxLength. Index 0 leaves every managed control hidden, while negative
' indexes and indexes without a Case change nothing. The controls are form fields shared by these
' methods, so a later call undoes what an earlier one showed or moved.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Synchro voltage Function"
    ''' <summary>
    ''' Maps the selected index for GroupBox86 to a row layout: 0 shows no rows, 1 shows the first
    ''' two rows (default tops 65 and 100), and 2 shows the first row plus the third row moved up
    ''' into the second slot. Any other index leaves the box as the previous call left it.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqB_GrpBx3(ByVal slctFncIdx As Integer)

        Try
            ' A negative index skips all changes, leaving visibility, positions and box length as
            ' they were.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        ' Hiding comes before the reset and the showing below, so controls shown
                        ' by an earlier case do not stay visible when the index changes.
                        Call AllCompUnderFreqB_GrpBx3_Unvisible()
                        ' Restores every row to its default top, undoing the move that case 2
                        ' makes, before the case below sets any new tops.
                        Call SetAllCompUnderFrequencyB_GrpBx3_Height(65)
                        ' With no rows visible, the box gets the base length 80.
                        Call SetGrpBxLength(GroupBox86, 80)
                    Case 1
                        Call AllCompUnderFreqB_GrpBx3_Unvisible()
                        Call SetAllCompUnderFrequencyB_GrpBx3_Height(65)

                        ' cnt counts the rows already placed; a row is placed at cnt * 35 + 65, so
                        ' the first row is at 65 and the next is at 100.
                        Dim cnt As Integer = 0
                        Label679.Visible = True
                        TrackBar274.Visible = True
                        NumericUpDown275.Visible = True
                        Label677.Visible = True
                        cnt = cnt + 1
                        Label681.Visible = True
                        TrackBar276.Visible = True
                        NumericUpDown276.Visible = True
                        Label678.Visible = True
                        ' The length grows by 160 per counted row after the first: with cnt = 1
                        ' this passes 80 + 1 * 160 = 240.
                        Call SetGrpBxLength(GroupBox86, 80 + (cnt) * 160)
                    Case 2
                        Call AllCompUnderFreqB_GrpBx3_Unvisible()
                        Call SetAllCompUnderFrequencyB_GrpBx3_Height(65)

                        Dim cnt As Integer = 0
                        Label679.Visible = True
                        TrackBar274.Visible = True
                        NumericUpDown275.Visible = True
                        Label677.Visible = True
                        cnt = cnt + 1
                        Label680.Visible = True
                        ' The third-row controls, whose default top is 65 + 70 = 135, are moved up
                        ' to 1 * 35 + 65 = 100 so they take the empty second-row slot.
                        Label680.Top = cnt * 35 + (65)
                        TrackBar275.Visible = True
                        TrackBar275.Top = cnt * 35 + (65)
                        NumericUpDown274.Visible = True
                        NumericUpDown274.Top = cnt * 35 + (65)

                        Call SetGrpBxLength(GroupBox86, 80 + (cnt) * 160)
                End Select

            End If

        Catch ex As Exception
            ' An exception stops the remaining steps and is caught here; the condition is the
            ' literal False, so no message is shown and the caller never sees the error.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqB_GrpBx3()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides all eleven controls of the three rows, so each Chng case can start from an empty box
    ''' and turn on only its own rows.
    ''' </summary>
    Private Sub AllCompUnderFreqB_GrpBx3_Unvisible()

        Try

            Label679.Visible = False
            TrackBar274.Visible = False
            NumericUpDown275.Visible = False
            Label677.Visible = False
            Label681.Visible = False
            TrackBar276.Visible = False
            NumericUpDown276.Visible = False
            Label678.Visible = False

            Label680.Visible = False
            TrackBar275.Visible = False
            NumericUpDown274.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqB_GrpBx3_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Places the three rows at topValue, topValue + 35 and topValue + 70; with 65 they land at 65,
    ''' 100 and 135. Only positions change here, not visibility.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyB_GrpBx3_Height(ByVal topValue As Integer)

        Try

            Label679.Top = topValue
            TrackBar274.Top = topValue
            NumericUpDown275.Top = topValue
            Label677.Top = topValue
            Label681.Top = topValue + 35
            TrackBar276.Top = topValue + 35
            NumericUpDown276.Top = topValue + 35
            Label678.Top = topValue + 35

            Label680.Top = topValue + 70
            TrackBar275.Top = topValue + 70
            NumericUpDown274.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyB_GrpBx3_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Aux-Volt"
    ''' <summary>
    ''' Follows the same pattern for GroupBox85, but with only two rows and only indexes 0 and 1
    ''' handled. Index 2 or higher falls through the Select Case without touching the controls, so
    ''' the previous layout stays.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqB_GrpBx4(ByVal slctFncIdx As Integer)

        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompUnderFreqB_GrpBx4_Unvisible()
                        ' No control in this group is ever moved, so the reset only keeps the rows
                        ' on their default slots 65 and 100.
                        Call SetAllCompUnderFrequencyB_GrpBx4_Height(65)
                        Call SetGrpBxLength(GroupBox85, 80)
                    Case 1
                        Call AllCompUnderFreqB_GrpBx4_Unvisible()
                        Call SetAllCompUnderFrequencyB_GrpBx4_Height(65)

                        Dim cnt As Integer = 0
                        Label674.Visible = True
                        TrackBar271.Visible = True
                        NumericUpDown270.Visible = True
                        Label670.Visible = True
                        cnt = cnt + 1
                        Label675.Visible = True
                        TrackBar273.Visible = True
                        NumericUpDown273.Visible = True
                        Label673.Visible = True
                        ' cnt is 1 after the second row, so the length passed is 240, as in the
                        ' other two-row layouts.
                        Call SetGrpBxLength(GroupBox85, 80 + (cnt) * 160)

                End Select

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqB_GrpBx4()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the eight controls of both rows of GroupBox85.
    ''' </summary>
    Private Sub AllCompUnderFreqB_GrpBx4_Unvisible()

        Try


            Label674.Visible = False
            TrackBar271.Visible = False
            NumericUpDown270.Visible = False
            Label670.Visible = False
            Label675.Visible = False
            TrackBar273.Visible = False
            NumericUpDown273.Visible = False
            Label673.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqB_GrpBx4_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' There are only two rows here: topValue and topValue + 35.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyB_GrpBx4_Height(ByVal topValue As Integer)

        Try

            Label674.Top = topValue
            TrackBar271.Top = topValue
            NumericUpDown270.Top = topValue
            Label670.Top = topValue
            Label675.Top = topValue + 35
            TrackBar273.Top = topValue + 35
            NumericUpDown273.Top = topValue + 35
            Label673.Top = topValue + 35

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyB_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Aux_Volt 2"
    ''' <summary>
    ''' Handles GroupBox54, whose controls fill four default slots at 65, 100, 135 and 170; the last
    ''' slot holds a label and ComboBox108. Indexes 1 and 2 each show three rows: the first row,
    ''' then either the TrackBar206 row or the TrackBar205 row, then the combo row.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqC_GrpBx1(ByVal slctFncIdx As Integer)

        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompUnderFreqC_GrpBx1_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx1_Height(65)
                        Call SetGrpBxLength(GroupBox54, 80)
                    Case 1
                        Call AllCompUnderFreqC_GrpBx1_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx1_Height(65)

                        Dim cnt As Integer = 0
                        Label402.Visible = True
                        TrackBar204.Visible = True
                        NumericUpDown204.Visible = True
                        Label400.Visible = True
                        cnt = cnt + 1
                        Label405.Visible = True
                        TrackBar206.Visible = True
                        NumericUpDown206.Visible = True
                        Label401.Visible = True
                        cnt = cnt + 1
                        Label403.Visible = True
                        ' After two rows cnt is 2, so the combo row moves from its default 65 +
                        ' 105 = 170 up to 2 * 35 + 65 = 135, directly under the second row.
                        Label403.Top = cnt * 35 + (65)
                        ComboBox108.Visible = True
                        ComboBox108.Top = cnt * 35 + (65)
                        ' The length here is the constant 240, not derived from cnt.
                        Call SetGrpBxLength(GroupBox54, 240)
                    Case 2
                        Call AllCompUnderFreqC_GrpBx1_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx1_Height(65)

                        Dim cnt As Integer = 0
                        Label402.Visible = True
                        TrackBar204.Visible = True
                        NumericUpDown204.Visible = True
                        Label400.Visible = True
                        cnt = cnt + 1
                        Label404.Visible = True
                        ' The TrackBar205 row, default top 135, moves to 100 into the slot left by
                        ' the hidden TrackBar206 row.
                        Label404.Top = cnt * 35 + (65)
                        TrackBar205.Visible = True
                        TrackBar205.Top = cnt * 35 + (65)
                        NumericUpDown205.Visible = True
                        NumericUpDown205.Top = cnt * 35 + (65)
                        cnt = cnt + 1
                        Label403.Visible = True
                        ' cnt is 2 again, so the combo row lands at 135, the same place as in case
                        ' 1.
                        Label403.Top = cnt * 35 + (65)
                        ComboBox108.Visible = True
                        ComboBox108.Top = cnt * 35 + (65)

                        Call SetGrpBxLength(GroupBox54, 240)
                End Select

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqC_GrpBx1()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides all thirteen controls of GroupBox54, including both alternative second rows and the
    ''' combo row.
    ''' </summary>
    Private Sub AllCompUnderFreqC_GrpBx1_Unvisible()

        Try
            Label402.Visible = False
            TrackBar204.Visible = False
            NumericUpDown204.Visible = False
            Label400.Visible = False
            Label405.Visible = False
            TrackBar206.Visible = False
            NumericUpDown206.Visible = False
            Label401.Visible = False
            Label404.Visible = False
            TrackBar205.Visible = False
            NumericUpDown205.Visible = False
            Label403.Visible = False
            ComboBox108.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqC_GrpBx1_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The default slots are topValue plus 0, 35, 70 and 105; called with 65, this leaves the combo
    ''' row at 170 until a Chng case moves it.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyC_GrpBx1_Height(ByVal topValue As Integer)

        Try

            Label402.Top = topValue
            TrackBar204.Top = topValue
            NumericUpDown204.Top = topValue
            Label400.Top = topValue
            Label405.Top = topValue + 35
            TrackBar206.Top = topValue + 35
            NumericUpDown206.Top = topValue + 35
            Label401.Top = topValue + 35
            Label404.Top = topValue + 70
            TrackBar205.Top = topValue + 70
            NumericUpDown205.Top = topValue + 70
            Label403.Top = topValue + 105
            ComboBox108.Top = topValue + 105

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyC_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Aux_Volt2"
    ''' <summary>
    ''' Handles GroupBox53, which has two track bar rows and a combo row; only indexes 0 and 1 are
    ''' handled, so any higher index leaves the box as it was.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqC_GrpBx2(ByVal slctFncIdx As Integer)

        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompUnderFreqC_GrpBx2_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx2_Height(65)
                        Call SetGrpBxLength(GroupBox53, 80)
                    Case 1
                        Call AllCompUnderFreqC_GrpBx2_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx2_Height(65)

                        Dim cnt As Integer = 0
                        Label395.Visible = True
                        TrackBar202.Visible = True
                        NumericUpDown202.Visible = True
                        Label398.Visible = True
                        cnt = cnt + 1
                        Label397.Visible = True
                        TrackBar203.Visible = True
                        NumericUpDown203.Visible = True
                        Label394.Visible = True
                        cnt = cnt + 1
                        Label396.Visible = True
                        ' Here cnt is 2, and 2 * 35 + 65 = 135 matches the default 65 + 70 from
                        ' the reset, so the combo row stays where the reset put it.
                        Label396.Top = cnt * 35 + (65)
                        ComboBox106.Visible = True
                        ComboBox106.Top = cnt * 35 + (65)
                        ' A fixed length of 240 is used for the three visible rows.
                        Call SetGrpBxLength(GroupBox53, 240)

                End Select

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqC_GrpBx2()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the ten controls of GroupBox53.
    ''' </summary>
    Private Sub AllCompUnderFreqC_GrpBx2_Unvisible()

        Try
            Label395.Visible = False
            TrackBar202.Visible = False
            NumericUpDown202.Visible = False
            Label398.Visible = False
            Label397.Visible = False
            TrackBar203.Visible = False
            NumericUpDown203.Visible = False
            Label394.Visible = False
            Label396.Visible = False
            ComboBox106.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqC_GrpBx2_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' There are three slots, topValue, +35 and +70, which come to 65, 100 and 135 when called with
    ''' 65.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyC_GrpBx2_Height(ByVal topValue As Integer)

        Try

            Label395.Top = topValue
            TrackBar202.Top = topValue
            NumericUpDown202.Top = topValue
            Label398.Top = topValue
            Label397.Top = topValue + 35
            TrackBar203.Top = topValue + 35
            NumericUpDown203.Top = topValue + 35
            Label394.Top = topValue + 35
            Label396.Top = topValue + 70
            ComboBox106.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyC_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Opp"
    ''' <summary>
    ''' Uses the same three-row layout as the GroupBox86 method, for GroupBox88: index 1 shows the
    ''' first two rows, and index 2 shows the first row plus the TrackBar280 row moved up to 100.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqC_GrpBx3(ByVal slctFncIdx As Integer)

        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompUnderFreqC_GrpBx3_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx3_Height(65)
                        Call SetGrpBxLength(GroupBox88, 80)
                    Case 1
                        Call AllCompUnderFreqC_GrpBx3_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx3_Height(65)

                        Dim cnt As Integer = 0
                        Label690.Visible = True
                        TrackBar279.Visible = True
                        NumericUpDown280.Visible = True
                        Label688.Visible = True
                        cnt = cnt + 1
                        Label692.Visible = True
                        TrackBar281.Visible = True
                        NumericUpDown281.Visible = True
                        Label689.Visible = True

                        ' cnt = 1, so 240 is passed; case 2 below arrives at the same length.
                        Call SetGrpBxLength(GroupBox88, 80 + (cnt) * 160)
                    Case 2
                        Call AllCompUnderFreqC_GrpBx3_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx3_Height(65)

                        Dim cnt As Integer = 0
                        Label690.Visible = True
                        TrackBar279.Visible = True
                        NumericUpDown280.Visible = True
                        Label688.Visible = True
                        cnt = cnt + 1
                        Label691.Visible = True
                        ' Moves the TrackBar280 row from its default 135 to 100, so case 1 and
                        ' case 2 both show two adjacent rows.
                        Label691.Top = cnt * 35 + (65)
                        TrackBar280.Visible = True
                        TrackBar280.Top = cnt * 35 + (65)
                        NumericUpDown279.Visible = True
                        NumericUpDown279.Top = cnt * 35 + (65)

                        Call SetGrpBxLength(GroupBox88, 80 + (cnt) * 160)
                End Select

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqC_GrpBx3()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the eleven controls of GroupBox88, including the TrackBar280 row that only case 2
    ''' shows.
    ''' </summary>
    Private Sub AllCompUnderFreqC_GrpBx3_Unvisible()

        Try

            Label690.Visible = False
            TrackBar279.Visible = False
            NumericUpDown280.Visible = False
            Label688.Visible = False
            Label692.Visible = False
            TrackBar281.Visible = False
            NumericUpDown281.Visible = False
            Label689.Visible = False

            Label691.Visible = False
            TrackBar280.Visible = False
            NumericUpDown279.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqC_GrpBx3_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Rows go at topValue, +35 and +70; the third row's default position is overridden only in
    ''' case 2.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyC_GrpBx3_Height(ByVal topValue As Integer)

        Try

            Label690.Top = topValue
            TrackBar279.Top = topValue
            NumericUpDown280.Top = topValue
            Label688.Top = topValue
            Label692.Top = topValue + 35
            TrackBar281.Top = topValue + 35
            NumericUpDown281.Top = topValue + 35
            Label689.Top = topValue + 35

            Label691.Top = topValue + 70
            TrackBar280.Top = topValue + 70
            NumericUpDown279.Top = topValue + 70

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyC_GrpBx3_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Aux-Volt 2"
    ''' <summary>
    ''' This two-row variant for GroupBox87 matches the GroupBox85 method: index 0 hides both rows,
    ''' index 1 shows both, and other indexes leave the box unchanged.
    ''' </summary>
    Private Sub ChngEnableCompUnderFeqC_GrpBx4(ByVal slctFncIdx As Integer)

        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompUnderFreqC_GrpBx4_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx4_Height(65)
                        Call SetGrpBxLength(GroupBox87, 80)
                    Case 1
                        Call AllCompUnderFreqC_GrpBx4_Unvisible()
                        Call SetAllCompUnderFrequencyC_GrpBx4_Height(65)

                        Dim cnt As Integer = 0
                        Label685.Visible = True
                        TrackBar277.Visible = True
                        NumericUpDown277.Visible = True
                        Label683.Visible = True
                        cnt = cnt + 1
                        Label686.Visible = True
                        TrackBar278.Visible = True
                        NumericUpDown278.Visible = True
                        Label684.Visible = True

                        ' The length is 240 for the two visible rows, from 80 + 1 * 160.
                        Call SetGrpBxLength(GroupBox87, 80 + (cnt) * 160)

                End Select

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeqC_GrpBx4()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the eight controls of GroupBox87.
    ''' </summary>
    Private Sub AllCompUnderFreqC_GrpBx4_Unvisible()

        Try


            Label685.Visible = False
            TrackBar277.Visible = False
            NumericUpDown277.Visible = False
            Label683.Visible = False
            Label686.Visible = False
            TrackBar278.Visible = False
            NumericUpDown278.Visible = False
            Label684.Visible = False

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompUnderFreqC_GrpBx4_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' There are only two slots, topValue and topValue + 35.
    ''' </summary>
    Private Sub SetAllCompUnderFrequencyC_GrpBx4_Height(ByVal topValue As Integer)

        Try


            Label685.Top = topValue
            TrackBar277.Top = topValue
            NumericUpDown277.Top = topValue
            Label683.Top = topValue
            Label686.Top = topValue + 35
            TrackBar278.Top = topValue + 35
            NumericUpDown278.Top = topValue + 35
            Label684.Top = topValue + 35

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompUnderFrequencyC_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Opp_Thermal A"
    ''' <summary>
    ''' Handles GroupBox58, the largest group: six default slots from 65 to 240, the last three each
    ''' a label and a combo box. Indexes 1 and 2 both show five rows, taking either the TrackBar218
    ''' row or the TrackBar217 row as the second, and shift the three combo rows up by one slot to
    ''' close the gap.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtec_GrpBx1(ByVal slctFncIdx As Integer)

        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0
                        Call AllCompVoltProtec_GrpBx1_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx1_Height(65)
                        Call SetGrpBxLength(GroupBox58, 80)

                    Case 1
                        Call AllCompVoltProtec_GrpBx1_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx1_Height(65)

                        Dim cnt As Integer = 0
                        Label427.Visible = True
                        TrackBar216.Visible = True
                        NumericUpDown216.Visible = True
                        Label425.Visible = True
                        cnt = cnt + 1
                        Label430.Visible = True
                        TrackBar218.Visible = True
                        NumericUpDown218.Visible = True
                        Label426.Visible = True
                        cnt = cnt + 1
                        Label428.Visible = True
                        ' Each combo row is placed from the running cnt: 2, 3 and 4 give tops 135,
                        ' 170 and 205, one slot above their defaults of 170, 205 and 240.
                        Label428.Top = cnt * 35 + (65)
                        ComboBox113.Visible = True
                        ComboBox113.Top = cnt * 35 + (65)
                        cnt = cnt + 1
                        Label451.Visible = True
                        Label451.Top = cnt * 35 + (65)
                        ComboBox121.Visible = True
                        ComboBox121.Top = cnt * 35 + (65)
                        cnt = cnt + 1
                        Label452.Visible = True
                        Label452.Top = cnt * 35 + (65)
                        ComboBox122.Visible = True
                        ComboBox122.Top = cnt * 35 + (65)

                        ' A fixed length of 260 is used for five visible rows, not computed from
                        ' cnt.
                        Call SetGrpBxLength(GroupBox58, 260)
                    Case 2
                        Call AllCompVoltProtec_GrpBx1_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx1_Height(65)

                        Dim cnt As Integer = 0
                        Label427.Visible = True
                        TrackBar216.Visible = True
                        NumericUpDown216.Visible = True
                        Label425.Visible = True
                        cnt = cnt + 1
                        Label429.Visible = True
                        ' Moves the TrackBar217 row from its default 65 + 70 = 135 to 100, into
                        ' the slot of the hidden TrackBar218 row; the combo rows then follow at
                        ' the same tops as in case 1.
                        Label429.Top = cnt * 35 + (65)
                        TrackBar217.Visible = True
                        TrackBar217.Top = cnt * 35 + (65)
                        NumericUpDown217.Visible = True
                        NumericUpDown217.Top = cnt * 35 + (65)
                        cnt = cnt + 1
                        Label428.Visible = True
                        Label428.Top = cnt * 35 + (65)
                        ComboBox113.Visible = True
                        ComboBox113.Top = cnt * 35 + (65)
                        cnt = cnt + 1
                        Label451.Visible = True
                        Label451.Top = cnt * 35 + (65)
                        ComboBox121.Visible = True
                        ComboBox121.Top = cnt * 35 + (65)
                        cnt = cnt + 1
                        Label452.Visible = True
                        Label452.Top = cnt * 35 + (65)
                        ComboBox122.Visible = True
                        ComboBox122.Top = cnt * 35 + (65)

                        ' Both cases end with the same 260 length, since both show five rows.
                        Call SetGrpBxLength(GroupBox58, 260)
                End Select

            End If

        Catch ex As Exception
            ' As in the other methods, an error here ends the method quietly, with the controls
            ' left partway through the change.
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx1()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Hides all seventeen controls of GroupBox58 so each case starts from an empty box.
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
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtec_GrpBx1_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The default slots are topValue plus 0, 35, 70, 105, 140 and 175; called with 65, this puts
    ''' the last combo row at 240, but cases 1 and 2 both move it to 205 before showing it.
    ''' </summary>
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
            Label428.Top = topValue + 105
            ComboBox113.Top = topValue + 105

            Label451.Top = topValue + 140
            ComboBox121.Top = topValue + 140

            Label452.Top = topValue + 175
            ComboBox122.Top = topValue + 175

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtec_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region


End Class
End Namespace
