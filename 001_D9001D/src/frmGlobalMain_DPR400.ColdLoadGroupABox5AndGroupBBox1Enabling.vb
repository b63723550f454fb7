Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "SELECT STATE ON/OFF"


#Region "COMP COLD LOAD CH1 (PORT1)"

#Region "GroupBox41 : COMPRESSOR COLD LOAD TEST (CH1) GROUP BOX SUB (B)"

#Region "Mode Selection"

    'Sets the enable or disable binding text as per the state selected of COMP COLD LOAD TEST CH1 GROUP BOX A FOR acsrVerEnComprColdLoadTestA_grpBx4Chkd_u16 Variable State ON/OFF
    '                                                                                                                  acsrVerEnComprColdLoadTestA_grpBx5Chkd_u16    
    Private Sub ChngEnableCompColdLoadA_GrpBx4_Fnc(ByVal slctFncIdx As Integer)
        ' 1 shows two track-bar rows and the Label298 row for GroupBox37. 0 or any negative value
        ' hides them and collapses the box. A value above 1 matches no case and leaves the layout
        ' as it was. Visibility and heights are reset before anything is shown, since case 1 only
        ' sets Visible to True.
        Try
            If (slctFncIdx > -1) Then
                Select Case (slctFncIdx)
                    Case 0
                        'Diasble all binding 
                        AllCompColdLoadA_GrpBx4_UnVisible()
                        'To set the height of the all container and control
                        SetAllCompColdLoadA_GrpBx4_Height(acsIniDesnHghtTmpSns_u16)
                        SetGrpBxLength(GroupBox37, acsIniDesnHghtTmpSns_u16)
                    Case 1
                        'Diasble all binding 
                        AllCompColdLoadA_GrpBx4_UnVisible()
                        'To set the height of the all container and control
                        SetAllCompColdLoadA_GrpBx4_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        '1st row (label,track bar, numeric up down)
                        Label294.Visible = True
                        TrackBar152.Visible = True
                        NumericUpDown152.Visible = True
                        '2nd row (label, track bar, numeric up down)
                        Label297.Visible = True
                        TrackBar153.Visible = True
                        NumericUpDown153.Visible = True
                        '3rd row (label)
                        Label298.Visible = True
                        ' One row height is added for each of the two track-bar rows, so with a
                        ' base of 40 and a row height of 30 the box becomes 100. Label298 adds no
                        ' height. This method sets no Top, so all three rows keep the position
                        ' they already have.
                        SetGrpBxLength(GroupBox37, acsIniDesnHghtTmpSns_u16 + (2 * acsIniDesnHghtLblTrckBr_u16))
                End Select
            Else
                'Diasble all binding 
                AllCompColdLoadA_GrpBx4_UnVisible()
                'To set the height of the all container and control
                SetAllCompColdLoadA_GrpBx4_Height(acsIniDesnHghtTmpSns_u16)
                ' A negative index is treated like case 0: nothing is visible and GroupBox37 is at
                ' base height.
                SetGrpBxLength(GroupBox37, acsIniDesnHghtTmpSns_u16)
            End If
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx4_Fnc()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Sets the enable or disable binding text as per the state selected of COMP COLD LOAD TEST CH1 GROUP BOX A FOR acsrVerEnComprColdLoadTestA_grpBx5_stat_u16 Variable State INT
    Private Sub ChngEnableCompColdLoadA_GrpBx5_Sta(ByVal slctStaIdx As Integer)
        ' 1 shows Label630 and ComboBox129. 0 or a negative value hides them. A value above 1
        ' matches no case and changes nothing. No group box is resized here, so GroupBox77 keeps
        ' its current height.
        Try
            If (slctStaIdx > -1) Then
                Select Case (slctStaIdx)
                    Case 0 'Disabled
                        'Disable the line interference label, combobox
                        Label630.Visible = False
                        ComboBox129.Visible = False
                    Case 1 'enabled
                        'Enable the line interference label, combobox
                        Label630.Visible = True
                        ComboBox129.Visible = True
                End Select
            Else
                'Disable the line interference label, combobox
                Label630.Visible = False
                ComboBox129.Visible = False
            End If
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx5_Sta()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Sets the enable or disable binding text as per the state selected of COMP COLD LOAD TEST CH1 GROUP BOX A FOR acsrVerEnComprColdLoadTestA_grpBx5_fnc_u16 Variable State INT
    Private Sub ChngEnableCompColdLoadA_GrpBx5_Fnc(ByVal slctFncIdx As Integer)
        ' Same pattern for GroupBox77. 1 shows the Label632 and Label633 rows plus Label634. 0 or
        ' a negative value hides them and collapses the box. A value above 1 matches no case and
        ' changes nothing. The reset runs before anything is shown because case 1 only sets
        ' Visible to True.
        Try
            If (slctFncIdx > -1) Then
                Dim rowCntr As Integer
                Select Case (slctFncIdx)
                    Case 0 'Function test combobox, test status, begin test text, test finish cond, fancy image is set to invisible
                        'Diasble all binding 
                        AllCompColdLoadA_GrpBx5_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadA_GrpBx5_Height(acsIniDesnHghtTmpSns_u16)
                        SetGrpBxLength(GroupBox77, acsIniDesnHghtTmpSns_u16)
                    Case 1 '3rd Row position(label, numeric updown1), 4th row position(track bar1), 5th row postion(label2, numeric up down2)
                        'Diasble all binding 
                        AllCompColdLoadA_GrpBx5_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadA_GrpBx5_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr = 1
                        '1st row (label, track bar, numeric updown)
                        Label632.Visible = True
                        TrackBar255.Visible = True
                        NumericUpDown255.Visible = True
                        '2nd row (label, track bar, numeric up down)
                        rowCntr += 1
                        Label633.Visible = True
                        TrackBar256.Visible = True
                        NumericUpDown256.Visible = True
                        '3rd row (label)
                        Label634.Visible = True
                        ' Only the two track-bar rows add a row height, so with a base of 40 and a
                        ' row height of 30 the box becomes 100. No Top is set here, so the three
                        ' rows keep their existing positions.
                        SetGrpBxLength(GroupBox77, acsIniDesnHghtTmpSns_u16 + (2 * acsIniDesnHghtLblTrckBr_u16))
                End Select
            Else
                'Diasble all binding 
                AllCompColdLoadA_GrpBx5_UnVisible()
                'To set the height of the all container and controls
                SetAllCompColdLoadA_GrpBx5_Height(acsIniDesnHghtTmpSns_u16)
                ' A negative index is treated like case 0: nothing is visible and GroupBox77 is at
                ' base height.
                SetGrpBxLength(GroupBox77, acsIniDesnHghtTmpSns_u16)
            End If
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadA_GrpBx5_Fnc()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

#Region "COMP COLD LOAD CH2 (PORT2)"

#Region "GroupBox41 : COMPRESSOR COLD LOAD TEST (CH2) GROUP BOX SUB (B)"

#Region "Mode Selection"

    'Sets the enable or disable binding text as per the state selected of COMP COLD LOAD TEST CH2 GROUP BOX B FOR acsrVerEnComprColdLoadTestB_grpBx1Chkd_u16 Variable State INT
    Private Sub ChngEnableCompColdLoadB_GrpBx1_Sta(ByVal slctStaIdx As Integer)
        ' 1 shows Label339 and ComboBox84. 0 or any negative value hides them and sets GroupBox41
        ' to base height. A value above 1 matches no case and changes nothing.
        Try
            If (slctStaIdx > -1) Then
                Select Case (slctStaIdx)
                    Case 0 'Diasble Heating pilot vlv status
                        'Disable the heating pilot valve status label, combobox
                        Label339.Visible = False
                        ComboBox84.Visible = False
                        ' GroupBox41 is also sized by ChngEnableCompColdLoadB_GrpBx1_Fnc, up to
                        ' base plus four row heights. Hiding the status sets it back to base
                        ' height whatever rows that method has left visible. Whichever of the two
                        ' methods runs last therefore decides the height.
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16)
                    ' Showing the status does not resize GroupBox41. It keeps the height last set
                    ' by this method or by ChngEnableCompColdLoadB_GrpBx1_Fnc.
                    Case 1 'Enable Heating pilot vlv status
                        'Enable the heating pilot valve status label, combobox
                        Label339.Visible = True
                        ComboBox84.Visible = True
                End Select
            Else
                'Disable the heating pilot valve status label, combobox
                Label339.Visible = False
                ComboBox84.Visible = False
                ' A negative index is treated like case 0, including the reset of GroupBox41 to
                ' base height.
                SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16)
            End If
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadB_GrpBx1_Sta()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Sets the enable or disable binding text as per the state selected of COMP COLD LOAD TEST CH2 GROUP BOX B FOR acsrVerEnComprColdLoadTestB_grpBx1Chkd_u16 Variable State ON/OFF
    Private Sub ChngEnableCompColdLoadB_GrpBx1_Fnc(ByVal slctFncIdx As Integer)
        ' Indices 0 to 12 each select a layout for GroupBox41. A negative index ends in the same
        ' state as case 0. An index above 12 matches no case, so visibility, Top values and the
        ' box height stay as the previous call left them. Every case first calls
        ' AllCompColdLoadB_GrpBx1_UnVisible and SetAllCompColdLoadB_GrpBx1_Height because the case
        ' bodies only ever set Visible to True. Without that reset, rows from the previous
        ' selection would stay on screen.
        Try
            If (slctFncIdx > -1) Then
                ' Each case sets its own counter to 1 before using it, so no row position depends
                ' on an earlier case or an earlier call.
                Dim rowCntr1, rowCntr2, rowCntr3, rowCntr4, rowCntr5, rowCntr6, rowCntr7, rowCntr8, rowCntr9, rowCntr10,
                    rowCntr11, rowCntr12 As Integer
                Select Case (slctFncIdx)
                    ' Case 0 and a negative index end in the same state: every GroupBox41 row is
                    ' hidden and the box is at base height.
                    Case 0 '1st Row position (pilot,main,sec min, sec max, pilot status), 2nd row position(label, numeric updown), 3rd row position(track bar2)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and control
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16)
                    ' Case 1 is the only case that shows the
                    ' Label311/TrackBar167/NumericUpDown167/Label312 row. That row (counter 2) and
                    ' the Label308 row (counter 1) get no Top in this method. Only the rows at
                    ' counters 3 and 4 are moved.
                    Case 1 '3rd Row position(label, numeric updown1), 4th row position(track bar1), 5th row postion(label2, numeric up down2)
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr1 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '4th row (label, numeric up down)
                        rowCntr1 += 1
                        Label311.Visible = True
                        TrackBar167.Visible = True
                        NumericUpDown167.Visible = True
                        Label312.Visible = True
                        '5th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr1 += 1
                        ' The Label313/TrackBar168/NumericUpDown168/Label307 row is shown in every
                        ' case from 1 to 12. Label307 always receives the row's Top, so it has to
                        ' move whenever the row moves.
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label313.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '6th row (label, track bar, numeric updown)
                        rowCntr1 += 1
                        ' In every case from 1 to 12 the
                        ' Label305/TrackBar163/NumericUpDown163/Label304 row is the last one
                        ' placed, at that case's highest counter.
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label305.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr1 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        ' GroupBox41 grows by four row heights, matching the counter of the last
                        ' row placed. With a base of 40 and a row height of 30 that gives 160.
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))

                    ' Cases 2 to 6 each carry an identical copy of the same body. The Label308 row
                    ' is shown unmoved at counter 1, the Label310 row goes to 2, the Label313 row
                    ' to 3 and the Label305 row to 4. Because each case has its own copy, a change
                    ' to one of them does not reach the others.
                    Case 2 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Sec Max(text1, numeric up down1), Pilot coil power sec max(comboBox),7th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr2 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr2 += 1
                        Label310.Visible = True
                        TrackBar166.Visible = True
                        NumericUpDown166.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label310.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar166.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown166.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr2 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr2 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr2 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))

                    Case 3 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),7th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr3 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr3 += 1
                        Label310.Visible = True
                        TrackBar166.Visible = True
                        NumericUpDown166.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label310.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar166.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown166.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr3 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr3 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr3 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 4 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr4 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr4 += 1
                        Label310.Visible = True
                        TrackBar166.Visible = True
                        NumericUpDown166.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label310.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar166.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown166.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr4 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr4 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr4 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 5 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr5 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr5 += 1
                        Label310.Visible = True
                        TrackBar166.Visible = True
                        NumericUpDown166.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label310.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar166.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown166.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr5 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr5 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr5 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 6 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr6 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr6 += 1
                        Label310.Visible = True
                        TrackBar166.Visible = True
                        NumericUpDown166.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label310.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar166.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown166.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr6 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr6 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr6 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    ' Case 7 shows three rows instead of four. There is no Label310 or Label309
                    ' row, so the Label313 row moves up to counter 2 and the Label305 row to
                    ' counter 3. In cases 1 to 6 and 8 to 12 the same rows sit at counters 3 and
                    ' 4. That is why every case that shows them sets their Top itself instead of
                    ' relying on where the previous selection left them.
                    Case 7 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr7 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr7 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label313.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr7 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label305.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr7 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (3 * acsIniDesnHghtLblTrckBr_u16))
                    ' Cases 8 to 12 match cases 2 to 6 except for the counter-2 row, which is
                    ' Label309/TrackBar165/NumericUpDown165 instead of the Label310 row. Each of
                    ' the five cases again has its own copy of the body.
                    Case 8 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr8 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr8 += 1
                        Label309.Visible = True
                        TrackBar165.Visible = True
                        NumericUpDown165.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label309.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar165.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown165.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr8 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr8 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr8 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 9 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr9 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr9 += 1
                        Label309.Visible = True
                        TrackBar165.Visible = True
                        NumericUpDown165.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label309.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar165.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown165.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr9 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr9 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr9 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 10 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr10 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr10 += 1
                        Label309.Visible = True
                        TrackBar165.Visible = True
                        NumericUpDown165.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label309.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar165.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown165.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr10 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr10 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr10 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 11 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr11 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr11 += 1
                        Label309.Visible = True
                        TrackBar165.Visible = True
                        NumericUpDown165.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label309.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar165.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown165.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr11 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr11 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr11 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                    Case 12 '3rd row position(label, track bar, numeric update),5th row position (pilot coil sec min label, numeric upd),
                        'Pilot coil power sec max(comboBox),9th row position(label 2, track bar, numeric up down)'
                        'Diasble all binding 
                        AllCompColdLoadB_GrpBx1_UnVisible()
                        'To set the height of the all container and controls
                        SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                        'To set the location and height of the "Cold Load Solenoid Heating Pilot Valve input valtage for compr 9001D"
                        rowCntr12 = 1
                        '3rd row (label, track bar, numeric updown)
                        Label308.Visible = True
                        TrackBar164.Visible = True
                        NumericUpDown164.Visible = True
                        '5th row (label, numeric updown)
                        rowCntr12 += 1
                        Label309.Visible = True
                        TrackBar165.Visible = True
                        NumericUpDown165.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 1 (compressor)
                        Label309.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar165.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown165.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '7th row (label1, numeric updown1, label 2, numeric updown 2)
                        rowCntr12 += 1
                        Label313.Visible = True
                        TrackBar168.Visible = True
                        NumericUpDown168.Visible = True
                        Label307.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 2 (compressor)
                        Label313.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar168.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown168.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label307.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        '9th row (label, track bar, numeric updown)
                        rowCntr12 += 1
                        Label305.Visible = True
                        TrackBar163.Visible = True
                        NumericUpDown163.Visible = True
                        Label304.Visible = True
                        'To set the label, track bar,numeric up down on the location of coll Load pilot Valve Power test 3 (compressor)
                        Label305.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        TrackBar163.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        NumericUpDown163.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        Label304.Top = (rowCntr12 * acsIniDesnHghtLblTrckBr_u16) + acsIniDesnTopLabel3_u16
                        SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16 + (4 * acsIniDesnHghtLblTrckBr_u16))
                End Select
            Else
                'Diasble all binding 
                AllCompColdLoadB_GrpBx1_UnVisible()
                'To set the height of the all container and controls
                SetAllCompColdLoadB_GrpBx1_Height(acsIniDesnHghtTmpSns_u16)
                'Reset group box width of coll load for CH2
                SetGrpBxLength(GroupBox41, acsIniDesnHghtTmpSns_u16)
            End If
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadB_GrpBx1_Fnc()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Sets the enable or disable binding text as per the state selected of COMP COLD LOAD TEST CH2 GROUP BOX B FOR acsrVerEnComprColdLoadTestB_grpBx2_stat_u16 Variable State INT
    Private Sub ChngEnableCompColdLoadB_GrpBx2_Sta(ByVal slctStaIdx As Integer)
        ' 1 shows Label342 and ComboBox87. 0 or a negative value hides them. A value above 1
        ' matches no case and changes nothing. No group box is resized here.
        Try
            If (slctStaIdx > -1) Then
                Select Case (slctStaIdx)
                    Case 0 'Diasble the line interference text, combobox
                        'Disable the cold load pressure test channel 1 status label, combobox
                        Label342.Visible = False
                        ComboBox87.Visible = False
                    Case 1 'Enable the line interference text, combobox
                        'Enable the cold load pressure test channel 1 status label, combobox
                        Label342.Visible = True
                        ComboBox87.Visible = True
                End Select
            Else
                'Disable the cold load pressure test channel 1 status label, combobox
                Label342.Visible = False
                ComboBox87.Visible = False
            End If
        Catch ex As Exception
            If (False) Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompColdLoadB_GrpBx2_Sta()" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
