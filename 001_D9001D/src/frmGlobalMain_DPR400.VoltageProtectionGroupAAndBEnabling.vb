Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the settings for the mode at slctFncIdx. Mode 0 hides everything. Mode 1 shows the
    ''' pickup, reset and trip rows at their default slots of 65, 100 and 135. Any other index, 2
    ''' included, leaves the controls as they are.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtec_GrpBx2(ByVal slctFncIdx As Integer)
        ' Any exception ends the method and is not passed to the caller. Controls after the
        ' failing line keep their earlier visibility and position.
        Try
            ' A negative index changes nothing; the controls keep whatever state the last call
            ' left them in.
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx2_Unvisible()
                        ' Positions are reset even though everything is now hidden, so the
                        ' disabled state always leaves the default layout behind, whichever mode
                        ' ran before.
                        Call SetAllCompVoltProtec_GrpBx2_Height(65)
                        ' Every group box here gets 80 when disabled and 260 in each enabled mode,
                        ' whatever the number of visible rows.
                        Call SetGrpBxLength(GroupBox59, 80)
                    Case 1  '//Enable
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx2_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx2_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label433.Visible = True                                     '//Label 'Pickup level'
                        TrackBar219.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown219.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label436.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label435.Visible = True                                     '//Label 'Reset level'
                        TrackBar220.Visible = True                                  '//TrackBar 'Reset level'
                        NumericUpDown220.Visible = True                             '//NumericUpDown 'Reset level'
                        Label432.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label434.Visible = True                                     '//Label 'Trip'
                        ComboBox115.Visible = True                                  '//ComboBox 'Trip'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox59, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx2()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtec_GrpBx2
    ''' <summary>
    ''' Hides all ten controls of this group box. Only visibility changes; positions come from
    ''' SetAllCompVoltProtec_GrpBx2_Height. A control added to a mode needs a line here too, or it
    ''' stays visible after switching to Disable.
    ''' </summary>
    Private Sub AllCompVoltProtec_GrpBx2_Unvisible()
        Try
            Label433.Visible = False                                        '//Label 'Pickup level'
            TrackBar219.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown219.Visible = False                                '//NumericUpDown 'Pickup level'
            Label436.Visible = False                                        '//Label 'Volt'
            Label435.Visible = False                                        '//Label 'Reset level'
            TrackBar220.Visible = False                                     '//TrackBar 'Reset level'
            NumericUpDown220.Visible = False                                '//NumericUpDown 'Reset level'
            Label432.Visible = False                                        '//Label 'Volt'
            Label434.Visible = False                                        '//Label 'Trip'
            ComboBox115.Visible = False                                     '//ComboBox 'Trip'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtec_GrpBx2_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtec_GrpBx2_Unvisible
    ''' <summary>
    ''' Places the three rows of this group box 35 apart from topValue: with 65 they sit at 65, 100
    ''' and 135. Only Top changes, so visibility and Left stay as they are.
    ''' </summary>
    Private Sub SetAllCompVoltProtec_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label433.Top = topValue                                         '//Label 'Pickup level'
            TrackBar219.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown219.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label436.Top = topValue                                         '//Label 'Volt'
            Label435.Top = topValue + 35                                    '//Label 'Reset level'
            TrackBar220.Top = topValue + 35                                 '//TrackBar 'Reset level'
            NumericUpDown220.Top = topValue + 35                            '//NumericUpDown 'Reset level'
            Label432.Top = topValue + 35                                    '//Label 'Volt'
            Label434.Top = topValue + 70                                    '//Label 'Trip'
            ComboBox115.Top = topValue + 70                                 '//ComboBox 'Trip'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtec_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtec_GrpBx2_Height
    ''' <summary>
    ''' Shows the settings for the mode at slctFncIdx. Mode 0 hides everything. Mode 1 shows the
    ''' pickup, time-delay and two ASDU rows. Mode 2 shows the pickup row, the Label442 row and the
    ''' two ASDU rows. Every case first hides everything and resets positions, so the result does
    ''' not depend on the mode shown before. An index below 0 or above 2 changes nothing.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtec_GrpBx3(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx3_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx3_Height(65)
                        Call SetGrpBxLength(GroupBox60, 80)
                    Case 1  '//Enable Union'//2018-04-25-->'Enable or Disable'
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx3_Unvisible()
                        ' This reset has to run before the Top assignments below. Run after them,
                        ' it would push the moved rows back to their default slots, for example
                        ' the ASDU rows back to 205 and 240.
                        Call SetAllCompVoltProtec_GrpBx3_Height(65)
                        ' Counts the rows already placed. A row moved by this code goes to count *
                        ' 35 + 65, the same spacing the reset method uses, so moved rows line up
                        ' with rows left at their default slots.
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label440.Visible = True                                     '//Label 'Pickup level'
                        TrackBar221.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown221.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label438.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        ' The time-delay row gets no Top of its own here. It relies on the reset
                        ' above having put it at 65 + 35 = 100, the slot the counter has just
                        ' moved past.
                        Label443.Visible = True                                     '//Label 'Time delay'
                        TrackBar223.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown223.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label439.Visible = True                                     '//Label 'sec'
                        grpBxLstIdxAILM += 1
                        Label454.Visible = True                                     '//Label 'ASDU'
                        ' The ASDU rows are moved up from their default slots. With the counter at
                        ' 2 this row goes to 2 * 35 + 65 = 135 instead of 205, and the next row to
                        ' 170 instead of 240. This leaves no gap where the hidden row 3 (135) and
                        ' the empty row 4 (170) would be.
                        Label454.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox124.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox124.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label453.Visible = True                                     '//Label 'ASDU'
                        Label453.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox123.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox123.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox60, 260)
                    Case 2  '//Enable                              '//2018-04-25-->'Pickup & Reset mode'
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx3_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx3_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label440.Visible = True                                     '//Label 'Pickup level'
                        TrackBar221.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown221.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label438.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label442.Visible = True                                     '//Label 'Time delay'
                        ' In this mode the Label442 row takes the time-delay row's place: with the
                        ' counter at 1 it goes to 1 * 35 + 65 = 100 instead of its default 135.
                        ' The time-delay row stays hidden in this mode, so the two rows never
                        ' overlap.
                        Label442.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'Reset level'
                        TrackBar222.Visible = True                                  '//TrackBar 'Reset level'
                        TrackBar222.Top = grpBxLstIdxAILM * 35 + 65                 '//TrackBar 'Reset level'
                        NumericUpDown222.Visible = True                             '//NumericUpDown
                        NumericUpDown222.Top = grpBxLstIdxAILM * 35 + 65            '//NumericUpDown
                        grpBxLstIdxAILM += 1
                        Label454.Visible = True                                     '//Label 'ASDU'
                        Label454.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox124.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox124.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label453.Visible = True                                     '//Label 'ASDU'
                        Label453.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox123.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox123.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox60, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx3()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtec_GrpBx3
    ''' <summary>
    ''' Hides every control the modes of this group box can show, including both alternative rows 2
    ''' and 3. Switching from mode 1 to mode 2 or back therefore never leaves a row from the
    ''' previous mode on screen.
    ''' </summary>
    Private Sub AllCompVoltProtec_GrpBx3_Unvisible()
        Try
            Label440.Visible = False                                        '//Label 'Pickup level'
            TrackBar221.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown221.Visible = False                                '//NumericUpDown 'Pickup level'
            Label438.Visible = False                                        '//Label 'Volt'

            Label443.Visible = False                                        '//Label 'Time delay'
            TrackBar223.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown223.Visible = False                                '//NumericUpDown 'Pickup level'
            Label439.Visible = False                                        '//Label 'sec'

            Label442.Visible = False                                        '//Label 'Time delay'
            TrackBar222.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown222.Visible = False                                '//NumericUpDown 'Pickup level'

            Label454.Visible = False                                        '//Label 'ASDU'
            ComboBox124.Visible = False                                     '//ComboBox 'ASDU'
            Label453.Visible = False                                        '//Label 'ASDU'
            ComboBox123.Visible = False                                     '//ComboBox 'ASDU'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtec_GrpBx3_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtec_GrpBx3_Unvisible
    ''' <summary>
    ''' Puts every control of this group box back on its default row, 35 apart from topValue. With
    ''' 65 the pickup row is at 65, the time-delay row at 100, the Label442 row at 135 and the ASDU
    ''' rows at 205 and 240. Visibility is not touched.
    ''' </summary>
    Private Sub SetAllCompVoltProtec_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label440.Top = topValue                                         '//Label 'Pickup level'
            TrackBar221.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown221.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label438.Top = topValue                                         '//Label 'Volt'

            Label443.Top = topValue + 35                                    '//Label 'Time delay'
            TrackBar223.Top = topValue + 35                                 '//TrackBar 'Pickup level'
            NumericUpDown223.Top = topValue + 35                            '//NumericUpDown 'Pickup level'
            Label439.Top = topValue + 35                                    '//Label 'sec'

            ' Rows 2 and 3 are alternatives: no shown mode makes the time-delay row and this row
            ' visible together, and whichever one is shown ends up at 100.
            Label442.Top = topValue + 70                                    '//Label 'Time delay'
            TrackBar222.Top = topValue + 70                                 '//TrackBar 'Pickup level'
            NumericUpDown222.Top = topValue + 70                            '//NumericUpDown 'Pickup level'

            ' The ASDU rows take row numbers 5 and 6, so with 65 they sit at 65 + 4 * 35 = 205 and
            ' 65 + 5 * 35 = 240. Row 4 (170) holds nothing in this group box, and the mode cases
            ' move these two rows up before showing them.
            Label454.Top = topValue + (5 - 1) * 35                          '//Label 'ASDU'
            ComboBox124.Top = topValue + (5 - 1) * 35                       '//ComboBox 'ASDU'
            Label453.Top = topValue + (6 - 1) * 35                          '//Label 'ASDU'
            ComboBox123.Top = topValue + (6 - 1) * 35                       '//ComboBox 'ASDU'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtec_GrpBx3_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtec_GrpBx3_Height
    ''' <summary>
    ''' Mode 0 hides everything. Mode 1 shows the pickup and time-delay rows at their default slots
    ''' of 65 and 100. Any other index, 2 included, leaves the controls as they are.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtec_GrpBx4(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx4_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx4_Height(65)
                        Call SetGrpBxLength(GroupBox61, 80)
                    Case 1  '//Enable
                        '//Unvisible all children
                        Call AllCompVoltProtec_GrpBx4_Unvisible()
                        Call SetAllCompVoltProtec_GrpBx4_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label446.Visible = True                                     '//Label 'Pickup level'
                        TrackBar224.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown224.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label449.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label448.Visible = True                                     '//Label 'Time delay'
                        TrackBar225.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown225.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label445.Visible = True                                     '//Label 'sec'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox61, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx4()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtec_GrpBx4
    ''' <summary>
    ''' Hides the eight controls of this group box; positions are left to
    ''' SetAllCompVoltProtec_GrpBx4_Height.
    ''' </summary>
    Private Sub AllCompVoltProtec_GrpBx4_Unvisible()
        Try
            Label446.Visible = False                                        '//Label 'Pickup level'
            TrackBar224.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown224.Visible = False                                '//NumericUpDown 'Pickup level'
            Label449.Visible = False                                        '//Label 'Volt'

            Label448.Visible = False                                        '//Label 'Time delay'
            TrackBar225.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown225.Visible = False                                '//NumericUpDown 'Pickup level'
            Label445.Visible = False                                        '//Label 'sec'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtec_GrpBx4_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtec_GrpBx4_Unvisible
    ''' <summary>
    ''' Two rows, at topValue and topValue + 35; with 65 they sit at 65 and 100.
    ''' </summary>
    Private Sub SetAllCompVoltProtec_GrpBx4_Height(ByVal topValue As Integer)
        Try
            Label446.Top = topValue                                         '//Label 'Pickup level'
            TrackBar224.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown224.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label449.Top = topValue                                         '//Label 'Volt'

            Label448.Top = topValue + 35                                    '//Label 'Time delay'
            TrackBar225.Top = topValue + 35                                 '//TrackBar 'Pickup level'
            NumericUpDown225.Top = topValue + 35                            '//NumericUpDown 'Pickup level'
            Label445.Top = topValue + 35                                    '//Label 'sec'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtec_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtec_GrpBx4_Height

    '//-----------------------------------------------------------//
    Private Sub ChngEnableCompVoltProtecB_GrpBx1(ByVal slctFncIdx As Integer)
        ' Same scheme as ChngEnableCompVoltProtec_GrpBx3, but with three ASDU rows. Mode 1 shows
        ' pickup, time delay and the ASDU rows at 135, 170 and 205. Mode 2 puts the Label482 row
        ' at 100 in place of the time-delay row. An index below 0 or above 2 changes nothing.
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx1_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx1_Height(65)
                        Call SetGrpBxLength(GroupBox65, 80)
                    Case 1  '//Enable Union
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx1_Unvisible()
                        ' This reset has to run before the Top assignments below, or the ASDU rows
                        ' would go back to 170, 205 and 240.
                        Call SetAllCompVoltProtecB_GrpBx1_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label480.Visible = True                                     '//Label 'Pickup level'
                        TrackBar233.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown233.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label478.Visible = True                                     '//Label '%Un'
                        grpBxLstIdxAILM += 1
                        ' The time-delay row keeps the 100 the reset above gave it, which is why
                        ' the counter is bumped to 2 before the first moved row.
                        Label483.Visible = True                                     '//Label 'Time delay'
                        TrackBar235.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown235.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label479.Visible = True                                     '//Label 'sec'
                        grpBxLstIdxAILM += 1
                        Label481.Visible = True                                     '//Label 'ASDU'
                        ' With the counter at 2, 3 and 4 the ASDU rows go to 135, 170 and 205.
                        ' That is one row higher than their defaults of 170, 205 and 240, closing
                        ' the gap left by the hidden row 3 at 135.
                        Label481.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox135.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox135.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label477.Visible = True                                     '//Label 'ASDU'
                        Label477.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox134.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox134.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label476.Visible = True                                     '//Label 'ASDU'
                        Label476.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox133.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox133.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox65, 260)
                    Case 2  '//Enable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx1_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx1_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label480.Visible = True                                     '//Label 'Pickup level'
                        TrackBar233.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown233.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label478.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label482.Visible = True                                     '//Label 'Time delay'
                        ' In this mode the Label482 row takes the time-delay row's place: with the
                        ' counter at 1 it goes to 1 * 35 + 65 = 100 instead of its default 135.
                        Label482.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'Reset level'
                        TrackBar234.Visible = True                                  '//TrackBar 'Reset level'
                        TrackBar234.Top = grpBxLstIdxAILM * 35 + 65                 '//TrackBar 'Reset level'
                        NumericUpDown234.Visible = True                             '//NumericUpDown
                        NumericUpDown234.Top = grpBxLstIdxAILM * 35 + 65            '//NumericUpDown
                        grpBxLstIdxAILM += 1
                        Label481.Visible = True                                     '//Label 'ASDU'
                        Label481.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox135.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox135.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label477.Visible = True                                     '//Label 'ASDU'
                        Label477.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox134.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox134.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label476.Visible = True                                     '//Label 'ASDU'
                        Label476.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox133.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox133.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox65, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecB_GrpBx1()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtecB_GrpBx1
    ''' <summary>
    ''' Hides every control the modes of this group box can show, including both alternative rows 2
    ''' and 3 and all three ASDU rows, so no row from a previous mode stays on screen.
    ''' </summary>
    Private Sub AllCompVoltProtecB_GrpBx1_Unvisible()
        Try
            Label480.Visible = False                                        '//Label 'Pickup level'
            TrackBar233.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown233.Visible = False                                '//NumericUpDown 'Pickup level'
            Label478.Visible = False                                        '//Label 'Volt'

            Label483.Visible = False                                        '//Label 'Time delay'
            TrackBar235.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown235.Visible = False                                '//NumericUpDown 'Pickup level'
            Label479.Visible = False                                        '//Label 'sec'

            Label482.Visible = False                                        '//Label 'Time delay'
            TrackBar234.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown234.Visible = False                                '//NumericUpDown 'Pickup level'

            Label481.Visible = False                                        '//Label 'ASDU'
            ComboBox135.Visible = False                                     '//ComboBox 'ASDU'

            Label477.Visible = False                                        '//Label 'ASDU'
            ComboBox134.Visible = False                                     '//ComboBox 'ASDU'

            Label476.Visible = False                                        '//Label 'ASDU'
            ComboBox133.Visible = False                                     '//ComboBox 'ASDU'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecB_GrpBx1_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtecB_GrpBx1_Unvisible
    ''' <summary>
    ''' Default layout for this group box, with rows 35 apart from topValue. With 65 they sit at 65,
    ''' 100, 135, 170, 205 and 240. Visibility is not touched.
    ''' </summary>
    Private Sub SetAllCompVoltProtecB_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label480.Top = topValue                                         '//Label 'Pickup level'
            TrackBar233.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown233.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label478.Top = topValue                                         '//Label 'Volt'

            Label483.Top = topValue + 35                                    '//Label 'Time delay'
            TrackBar235.Top = topValue + 35                                 '//TrackBar 'Pickup level'
            NumericUpDown235.Top = topValue + 35                            '//NumericUpDown 'Pickup level'
            Label479.Top = topValue + 35                                    '//Label 'sec'

            ' Rows 2 and 3 are alternatives: no shown mode makes both visible, and whichever one
            ' is shown ends up at 100.
            Label482.Top = topValue + 70                                    '//Label 'Time delay'
            TrackBar234.Top = topValue + 70                                 '//TrackBar 'Reset level'
            NumericUpDown234.Top = topValue + 70                            '//NumericUpDown 'Reset level'

            ' Here the ASDU rows use row numbers 4 to 6. With 65 they sit at 170, 205 and 240,
            ' directly below row 3 with no empty row between.
            Label481.Top = topValue + (4 - 1) * 35                          '//Label 'ASDU'
            ComboBox135.Top = topValue + (4 - 1) * 35                       '//ComboBox 'ASDU'

            Label477.Top = topValue + (5 - 1) * 35                          '//Label 'ASDU'
            ComboBox134.Top = topValue + (5 - 1) * 35                       '//ComboBox 'ASDU'

            Label476.Top = topValue + (6 - 1) * 35                          '//Label 'ASDU'
            ComboBox133.Top = topValue + (6 - 1) * 35                       '//ComboBox 'ASDU'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecB_GrpBx1_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtecB_GrpBx1_Height

    ''' <summary>
    ''' Mode 0 hides everything. Mode 1 shows the pickup, reset and trip rows at their default slots
    ''' of 65, 100 and 135. Any other index, 2 included, leaves the controls as they are.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtecB_GrpBx2(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx2_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx2_Height(65)
                        Call SetGrpBxLength(GroupBox64, 80)
                    Case 1  '//Enable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx2_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx2_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label471.Visible = True                                     '//Label 'Pickup level'
                        TrackBar231.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown231.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label474.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label473.Visible = True                                     '//Label 'Reset level'
                        TrackBar232.Visible = True                                  '//TrackBar 'Reset level'
                        NumericUpDown232.Visible = True                             '//NumericUpDown 'Reset level'
                        Label470.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label472.Visible = True                                     '//Label 'Trip'
                        ComboBox131.Visible = True                                  '//ComboBox 'Trip'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox64, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecB_GrpBx2()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtecB_GrpBx2
    ''' <summary>
    ''' Hides all ten controls of this group box; only visibility changes.
    ''' </summary>
    Private Sub AllCompVoltProtecB_GrpBx2_Unvisible()
        Try
            Label471.Visible = False                                        '//Label 'Pickup level'
            TrackBar231.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown231.Visible = False                                '//NumericUpDown 'Pickup level'
            Label474.Visible = False                                        '//Label 'Volt'
            Label473.Visible = False                                        '//Label 'Reset level'
            TrackBar232.Visible = False                                     '//TrackBar 'Reset level'
            NumericUpDown232.Visible = False                                '//NumericUpDown 'Reset level'
            Label470.Visible = False                                        '//Label 'Volt'
            Label472.Visible = False                                        '//Label 'Trip'
            ComboBox131.Visible = False                                     '//ComboBox 'Trip'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecB_GrpBx2_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtecB_GrpBx2_Unvisible
    ''' <summary>
    ''' Three rows 35 apart from topValue; with 65 they sit at 65, 100 and 135.
    ''' </summary>
    Private Sub SetAllCompVoltProtecB_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label471.Top = topValue                                         '//Label 'Pickup level'
            TrackBar231.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown231.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label474.Top = topValue                                         '//Label 'Volt'
            Label473.Top = topValue + 35                                    '//Label 'Reset level'
            TrackBar232.Top = topValue + 35                                 '//TrackBar 'Reset level'
            NumericUpDown232.Top = topValue + 35                            '//NumericUpDown 'Reset level'
            Label470.Top = topValue + 35                                    '//Label 'Volt'
            Label472.Top = topValue + 70                                    '//Label 'Trip'
            ComboBox131.Top = topValue + 70                                 '//ComboBox 'Trip'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecB_GrpBx2_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtecB_GrpBx2_Height
    ''' <summary>
    ''' Same scheme as ChngEnableCompVoltProtec_GrpBx3 for this group box. Mode 1 shows pickup, time
    ''' delay and two ASDU rows at 135 and 170. Mode 2 shows the Label467 row at 100 instead of the
    ''' time-delay row. An index below 0 or above 2 changes nothing.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtecB_GrpBx3(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx3_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx3_Height(65)
                        Call SetGrpBxLength(GroupBox63, 80)
                    Case 1  '//Enable Union'//2018-04-25-->'Enable or Disable'
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx3_Unvisible()
                        ' This reset has to run before the Top assignments below, or the moved
                        ' rows would go back to their default slots.
                        Call SetAllCompVoltProtecB_GrpBx3_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label465.Visible = True                                     '//Label 'Pickup level'
                        TrackBar228.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown228.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label461.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        ' The time-delay row keeps the 100 the reset above gave it.
                        Label468.Visible = True                                     '//Label 'Time delay'
                        TrackBar230.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown230.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label462.Visible = True                                     '//Label 'sec'
                        grpBxLstIdxAILM += 1
                        Label464.Visible = True                                     '//Label 'ASDU'
                        ' With the counter at 2 and 3 the ASDU rows go to 135 and 170 instead of
                        ' their defaults of 205 and 240, closing the hidden row 3 and the empty
                        ' row 4.
                        Label464.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox128.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox128.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label463.Visible = True                                     '//Label 'ASDU'
                        Label463.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox127.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox127.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox63, 260)
                    Case 2  '//Enable                              '//2018-04-25-->'Pickup & Reset mode'
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx3_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx3_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label465.Visible = True                                     '//Label 'Pickup level'
                        TrackBar228.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown228.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label461.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label467.Visible = True                                     '//Label 'Time delay'
                        ' In this mode the Label467 row takes the time-delay row's place at 1 * 35
                        ' + 65 = 100 instead of 135. The time-delay row stays hidden, so the two
                        ' rows never overlap.
                        Label467.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'Reset level'
                        TrackBar229.Visible = True                                  '//TrackBar 'Reset level'
                        TrackBar229.Top = grpBxLstIdxAILM * 35 + 65                 '//TrackBar 'Reset level'
                        NumericUpDown229.Visible = True                             '//NumericUpDown
                        NumericUpDown229.Top = grpBxLstIdxAILM * 35 + 65            '//NumericUpDown
                        grpBxLstIdxAILM += 1
                        Label464.Visible = True                                     '//Label 'ASDU'
                        Label464.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox128.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox128.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'
                        grpBxLstIdxAILM += 1
                        Label463.Visible = True                                     '//Label 'ASDU'
                        Label463.Top = grpBxLstIdxAILM * 35 + 65                    '//Label 'ASDU'
                        ComboBox127.Visible = True                                  '//ComboBox 'ASDU'
                        ComboBox127.Top = grpBxLstIdxAILM * 35 + 65                 '//Label 'ASDU'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox63, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecB_GrpBx3()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtecB_GrpBx3
    ''' <summary>
    ''' Hides every control the modes of this group box can show, including both alternative rows 2
    ''' and 3.
    ''' </summary>
    Private Sub AllCompVoltProtecB_GrpBx3_Unvisible()
        Try
            Label465.Visible = False                                        '//Label 'Pickup level'
            TrackBar228.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown228.Visible = False                                '//NumericUpDown 'Pickup level'
            Label461.Visible = False                                        '//Label 'Volt'
            Label468.Visible = False                                        '//Label 'Time delay'
            TrackBar230.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown230.Visible = False                                '//NumericUpDown 'Pickup level'
            Label462.Visible = False                                        '//Label 'sec'

            Label467.Visible = False                                        '//Label 'Time delay'
            TrackBar229.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown229.Visible = False                                '//NumericUpDown 'Pickup level'

            Label464.Visible = False                                        '//Label 'ASDU'
            ComboBox128.Visible = False                                     '//ComboBox 'ASDU'
            Label463.Visible = False                                        '//Label 'ASDU'
            ComboBox127.Visible = False                                     '//ComboBox 'ASDU'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecB_GrpBx3_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtecB_GrpBx3_Unvisible
    ''' <summary>
    ''' Default layout for this group box. With 65 the rows sit at 65, 100 and 135, the ASDU rows at
    ''' 205 and 240, and nothing at 170. Visibility is not touched.
    ''' </summary>
    Private Sub SetAllCompVoltProtecB_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label465.Top = topValue                                         '//Label 'Pickup level'
            TrackBar228.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown228.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label461.Top = topValue                                         '//Label 'Volt'

            Label468.Top = topValue + 35                                    '//Label 'Time delay'
            TrackBar230.Top = topValue + 35                                 '//TrackBar 'Pickup level'
            NumericUpDown230.Top = topValue + 35                            '//NumericUpDown 'Pickup level'
            Label462.Top = topValue + 35                                    '//Label 'sec'

            ' Rows 2 and 3 are alternatives, and whichever one a mode shows ends up at 100.
            Label467.Top = topValue + 70                                    '//Label 'Time delay'
            TrackBar229.Top = topValue + 70                                 '//TrackBar 'Pickup level'
            NumericUpDown229.Top = topValue + 70                            '//NumericUpDown 'Pickup level'

            ' The ASDU rows take row numbers 5 and 6, at 205 and 240 with 65. Row 4 (170) holds
            ' nothing in this group box.
            Label464.Top = topValue + (5 - 1) * 35                          '//Label 'ASDU'
            ComboBox128.Top = topValue + (5 - 1) * 35                       '//ComboBox 'ASDU'
            Label463.Top = topValue + (6 - 1) * 35                          '//Label 'ASDU'
            ComboBox127.Top = topValue + (6 - 1) * 35                       '//ComboBox 'ASDU'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecB_GrpBx3_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtecB_GrpBx3_Height
    ''' <summary>
    ''' Mode 0 hides everything. Mode 1 shows the pickup and time-delay rows at 65 and 100. Any
    ''' other index, 2 included, leaves the controls as they are.
    ''' </summary>
    Private Sub ChngEnableCompVoltProtecB_GrpBx4(ByVal slctFncIdx As Integer)
        Try
            If slctFncIdx > -1 Then
                Select Case slctFncIdx
                    Case 0  '//Disable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx4_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx4_Height(65)
                        Call SetGrpBxLength(GroupBox62, 80)
                    Case 1  '//Enable
                        '//Unvisible all children
                        Call AllCompVoltProtecB_GrpBx4_Unvisible()
                        Call SetAllCompVoltProtecB_GrpBx4_Height(65)
                        Dim grpBxLstIdxAILM As Integer = 0
                        Label456.Visible = True                                     '//Label 'Pickup level'
                        TrackBar226.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown226.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label459.Visible = True                                     '//Label 'Volt'
                        grpBxLstIdxAILM += 1
                        Label458.Visible = True                                     '//Label 'Time delay'
                        TrackBar227.Visible = True                                  '//TrackBar 'Pickup level'
                        NumericUpDown227.Visible = True                             '//NumericUpDown 'Pickup level'
                        Label455.Visible = True                                     '//Label 'sec'

                        '//Set group box size
                        Call SetGrpBxLength(GroupBox62, 260)
                End Select
            End If
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecB_GrpBx4()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'ChngEnableCompVoltProtecB_GrpBx4
    ''' <summary>
    ''' Hides the eight controls of this group box; positions are left to
    ''' SetAllCompVoltProtecB_GrpBx4_Height.
    ''' </summary>
    Private Sub AllCompVoltProtecB_GrpBx4_Unvisible()
        Try
            Label456.Visible = False                                        '//Label 'Pickup level'
            TrackBar226.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown226.Visible = False                                '//NumericUpDown 'Pickup level'
            Label459.Visible = False                                        '//Label 'Volt'
            Label458.Visible = False                                        '//Label 'Time delay'
            TrackBar227.Visible = False                                     '//TrackBar 'Pickup level'
            NumericUpDown227.Visible = False                                '//NumericUpDown 'Pickup level'
            Label455.Visible = False                                        '//Label 'sec'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecB_GrpBx4_Unvisible()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'AllCompVoltProtecB_GrpBx4_Unvisible
    ''' <summary>
    ''' Two rows, at topValue and topValue + 35; with 65 they sit at 65 and 100.
    ''' </summary>
    Private Sub SetAllCompVoltProtecB_GrpBx4_Height(ByVal topValue As Integer)
        Try
            Label456.Top = topValue                                         '//Label 'Pickup level'
            TrackBar226.Top = topValue                                      '//TrackBar 'Pickup level'
            NumericUpDown226.Top = topValue                                 '//NumericUpDown 'Pickup level'
            Label459.Top = topValue                                         '//Label 'Volt'
            Label458.Top = topValue + 35                                    '//Label 'Time delay'
            TrackBar227.Top = topValue + 35                                 '//TrackBar 'Pickup level'
            NumericUpDown227.Top = topValue + 35                            '//NumericUpDown 'Pickup level'
            Label455.Top = topValue + 35                                    '//Label 'sec'
        Catch ex As Exception
            If 1 = 0 Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecB_GrpBx4_Height()" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub 'SetAllCompVoltProtecB_GrpBx4_Height
End Class
End Namespace
