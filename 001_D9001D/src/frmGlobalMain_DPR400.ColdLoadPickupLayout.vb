' Hides and lays out the rows of setting controls in this form's cold-load group boxes, for
' sections A, B and C. Each row is a Label, a TrackBar and a NumericUpDown with matching numbers,
' and some rows have one more label beside them. The UnVisible methods hide a group box's rows by
' setting Visible to False. The matching Set..._Height methods move the same controls by giving
' each row one shared Top, stacking the rows 35 pixels apart starting at topValue. Neither kind
' changes the property the other sets, so hiding and placing are separate steps that work in
' either order.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    ' Behövs inte några Nollställningar eller Boot då och objekten till vänster "inte" är processtyrd!!
    '----------------------------------------------------------------------

#Region "Subroutines - Att Göra 1"

#Region "SetAllCompColdLoadA_GrpBx5_Height(topValue)"
    ''' <summary>
    ''' Places the two rows of the A section's fifth group box, the first at topValue and the second
    ''' 35 pixels lower, so a topValue of 20 puts them at 20 and 55, measured from the top of their
    ''' container.
    ''' </summary>
    Private Sub SetAllCompColdLoadA_GrpBx5_Height(ByVal topValue As Integer)

        ' Only Top is set here; Left, size and Visible keep whatever they already were, so a row
        ' hidden earlier stays hidden after it moves.
        Try
            'Linjeskydd Backspolventil (matr1: 6.1 & 7.2) 
            '            Label632 ------- NumericUpDown255 ------ TrackBar255
            '            Label633 ------- NumericUpDown256 ------ TrackBar256

            'Main = 187, 372
            Label632.Top = topValue                         : TrackBar255.Top = topValue : NumericUpDown255.Top = topValue

            ' The second row uses the same 35-pixel step as every other row in these methods,
            ' which keeps the spacing equal across all the group boxes.
            Label633.Top = topValue + 35 : TrackBar256.Top = topValue + 35 : NumericUpDown256.Top = topValue + 35
            ' Label634 has no trackbar or spinner of its own, but it sits on the second row, so it
            ' has to move with it.
            Label634.Top = topValue + 35

        Catch ex As Exception
            ' An exception stops the method at the assignment that failed, and the controls after
            ' it keep their old Top. The error is shown only when SHOWDEVELOPERERRORMESSAGES is
            ' true; otherwise it is dropped without a trace.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadA_GrpBx5_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadB_GrpBx1_UnVisible"
    ''' <summary>
    ''' Hides all six rows of the B section's first group box, which are the same controls that
    ''' SetAllCompColdLoadB_GrpBx1_Height places; nothing in this method makes them visible again.
    ''' </summary>
    Private Sub AllCompColdLoadB_GrpBx1_UnVisible()

        ' The label, trackbar and spinner of each row are hidden together, so no slider is left
        ' showing without its caption.
        Try
            'Condensat pump 6.2
            Label308.Visible = False : TrackBar164.Visible = False : NumericUpDown164.Visible = False
            'Chlorine pump 5.2
            Label311.Visible = False : TrackBar167.Visible = False : NumericUpDown167.Visible = False
            ' Label312 is the extra label on the chlorine row and is hidden with it.
            Label312.Visible = False
            'Circulation pump 1.2
            Label310.Visible = False : TrackBar166.Visible = False : NumericUpDown166.Visible = False
            'Blower indoor 6.2
            Label309.Visible = False : TrackBar165.Visible = False : NumericUpDown165.Visible = False
            ' A separate fifth row with its own trackbar and spinner, which the height method
            ' places at offset 140; its extra Label307 is hidden on the next line.
            Label313.Visible = False : TrackBar168.Visible = False : NumericUpDown168.Visible = False
            Label307.Visible = False
            'Blower indoor 6.2
            Label305.Visible = False : TrackBar163.Visible = False : NumericUpDown163.Visible = False
            ' Label304 shares the last row's position and is hidden with it.
            Label304.Visible = False
        Catch ex As Exception
            ' If an assignment throws, the rows after it stay visible; the message box appears
            ' only in developer mode.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadB_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadB_GrpBx1_Height(topValue)"
    ''' <summary>
    ''' Stacks six rows at offsets 0, 35, 70, 105, 140 and 175 from topValue. A topValue of 20 puts
    ''' them at 20, 55, 90, 125, 160 and 195, so the block is 175 pixels plus one row's height tall.
    ''' </summary>
    Private Sub SetAllCompColdLoadB_GrpBx1_Height(ByVal topValue As Integer)

        ' Visibility is not changed, so rows hidden by AllCompColdLoadB_GrpBx1_UnVisible keep
        ' their slot and leave a gap instead of the rows below closing up.
        Try
            'Condensat pump 3.2
            Label308.Top = topValue : TrackBar164.Top = topValue : NumericUpDown164.Top = topValue
            'Chlorine pump 8.2
            Label311.Top = topValue + 35 : TrackBar167.Top = topValue + 35 : NumericUpDown167.Top = topValue + 35
            ' Label312 belongs to the chlorine row and takes its Top.
            Label312.Top = topValue + 35
            'Circulation pump 4.2
            Label310.Top = topValue + 70 : TrackBar166.Top = topValue + 70 : NumericUpDown166.Top = topValue + 70
            'Blower indoor 7.2
            Label309.Top = topValue + 105 : TrackBar165.Top = topValue + 105 : NumericUpDown165.Top = topValue + 105
            ' The fifth row, at offset 140, with its own trackbar and spinner.
            Label313.Top = topValue + 140 : TrackBar168.Top = topValue + 140 : NumericUpDown168.Top = topValue + 140
            ' Label307 lines up with the fifth row.
            Label307.Top = topValue + 140
            'Blower indoor 11.2
            Label305.Top = topValue + 175 : TrackBar163.Top = topValue + 175 : NumericUpDown163.Top = topValue + 175
            ' Label304 lines up with the last row at offset 175.
            Label304.Top = topValue + 175

        Catch ex As Exception
            ' A failure part way through leaves the rows after it unmoved; it is reported only
            ' when SHOWDEVELOPERERRORMESSAGES is set.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadB_GrpBx1_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadB_GrpBx2_UnVisible"
    ''' <summary>
    ''' Hides the four rows of the B section's second group box, matching
    ''' SetAllCompColdLoadB_GrpBx2_Height control for control.
    ''' </summary>
    Private Sub AllCompColdLoadB_GrpBx2_UnVisible()

        Try
            'Gas detection pump 7.1
            Label299.Visible = False : TrackBar159.Visible = False : NumericUpDown159.Visible = False
            'UV-lamp water 5.1
            Label302.Visible = False : TrackBar162.Visible = False : NumericUpDown162.Visible = False
            ' Label303 is the extra label of the UV-lamp row.
            Label303.Visible = False
            'Water pump hot 2.2
            Label301.Visible = False : TrackBar161.Visible = False : NumericUpDown161.Visible = False
            'Water pump cold 2.2
            Label300.Visible = False : TrackBar160.Visible = False : NumericUpDown160.Visible = False
        Catch ex As Exception
            ' Errors are swallowed unless developer messages are turned on.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadB_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadB_GrpBx2_Height(topValue)"
    ''' <summary>
    ''' Stacks four rows at offsets 0, 35, 70 and 105, so a topValue of 10 puts them at 10, 45, 80
    ''' and 115.
    ''' </summary>
    Private Sub SetAllCompColdLoadB_GrpBx2_Height(ByVal topValue As Integer)

        ' Both this method and AllCompColdLoadB_GrpBx2_UnVisible name these controls one by one,
        ' so adding or removing a row means changing both.
        Try
            'Gas detection pump 5.2
            Label299.Top = topValue : TrackBar159.Top = topValue : NumericUpDown159.Top = topValue
            'UV-lamp water 6.2
            Label302.Top = topValue + 35 : TrackBar162.Top = topValue + 35 : NumericUpDown162.Top = topValue + 35
            ' The UV-lamp row's extra label moves with it.
            Label303.Top = topValue + 35
            'Water pump hot 2.2
            Label301.Top = topValue + 70 : TrackBar161.Top = topValue + 70 : NumericUpDown161.Top = topValue + 70
            'Water pump cold 2.2
            Label300.Top = topValue + 105 : TrackBar160.Top = topValue + 105 : NumericUpDown160.Top = topValue + 105
        Catch ex As Exception
            ' An exception leaves the remaining rows where they were.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadB_GrpBx2_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadB_GrpBx3_UnVisible"
    ''' <summary>
    ''' Hides the two rows of the B section's third group box, including the second row's extra
    ''' Label273.
    ''' </summary>
    Private Sub AllCompColdLoadB_GrpBx3_UnVisible()

        Try
            'Venturi pump 6.1
            Label271.Visible = False : TrackBar157.Visible = False : NumericUpDown157.Visible = False
            'STRV pump 3.2
            Label272.Visible = False : TrackBar158.Visible = False : NumericUpDown158.Visible = False
            ' Label273 goes with the second row.
            Label273.Visible = False
        Catch ex As Exception
            ' Reported only in developer mode; otherwise the rest of the rows simply stay visible.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadB_GrpBx3_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadB_GrpBx3_Height(topValue)"
    ''' <summary>
    ''' Places two rows, one at topValue and one at topValue + 35.
    ''' </summary>
    Private Sub SetAllCompColdLoadB_GrpBx3_Height(ByVal topValue As Integer)

        Try
            'Venturi pump 6.1
            Label271.Top = topValue : TrackBar157.Top = topValue : NumericUpDown157.Top = topValue
            'STRV pump 3.2
            Label272.Top = topValue + 35 : TrackBar158.Top = topValue + 35 : NumericUpDown158.Top = topValue + 35
            ' Label273 is kept on the second row, the same grouping the matching UnVisible method
            ' hides.
            Label273.Top = topValue + 35
        Catch ex As Exception
            ' A failed assignment ends the layout early and is shown only when
            ' SHOWDEVELOPERERRORMESSAGES is true.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadB_GrpBx3_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadB_GrpBx4_UnVisible"
    ''' <summary>
    ''' Hides the two rows of the B section's fourth group box and the extra Label269.
    ''' </summary>
    Private Sub AllCompColdLoadB_GrpBx4_UnVisible()

        Try
            'Cooling fan 5.1
            Label267.Visible = False : TrackBar155.Visible = False : NumericUpDown155.Visible = False
            'Water pump RTSE 5.1
            Label268.Visible = False : TrackBar156.Visible = False : NumericUpDown156.Visible = False
            ' Label269 belongs to the second row.
            Label269.Visible = False
        Catch ex As Exception
            ' Errors are ignored unless developer messages are enabled.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadB_GrpBx4_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadB_GrpBx4_Height(topValue)"
    ''' <summary>
    ''' Uses the same two-row layout as the third group box, so a topValue of 5 puts the rows at 5
    ''' and 40.
    ''' </summary>
    Private Sub SetAllCompColdLoadB_GrpBx4_Height(ByVal topValue As Integer)

        Try
            'Cooling fan 5.1
            Label267.Top = topValue : TrackBar155.Top = topValue : NumericUpDown155.Top = topValue
            'Water pump RTSE 5.1
            Label268.Top = topValue + 35 : TrackBar156.Top = topValue + 35 : NumericUpDown156.Top = topValue + 35
            ' Label269 follows the second row.
            Label269.Top = topValue + 35
        Catch ex As Exception
            ' If this throws, the later controls keep their previous Top.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadB_GrpBx4_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadB_GrpBx5_UnVisible"
    ''' <summary>
    ''' Hides the two rows of the B section's fifth group box and the extra Label639.
    ''' </summary>
    Private Sub AllCompColdLoadB_GrpBx5_UnVisible()

        Try
            'Coffee brewer 4.2
            Label637.Visible = False : TrackBar257.Visible = False : NumericUpDown257.Visible = False
            'Portafilter motor 8.2
            Label638.Visible = False : TrackBar258.Visible = False : NumericUpDown258.Visible = False
            ' Label639 sits on the second row.
            Label639.Visible = False


        Catch ex As Exception
            ' Shown only in developer mode.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadB_GrpBx5_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadB_GrpBx5_Height(topValue)"
    ''' <summary>
    ''' Follows the same two-row pattern as SetAllCompColdLoadA_GrpBx5_Height, but for the controls
    ''' numbered 257 and 258 instead of 255 and 256.
    ''' </summary>
    Private Sub SetAllCompColdLoadB_GrpBx5_Height(ByVal topValue As Integer)

        Try
            'Coffee brewer 4.2
            Label637.Top = topValue : TrackBar257.Top = topValue : NumericUpDown257.Top = topValue
            'Portafilter motor 8.2
            Label638.Top = topValue + 35 : TrackBar258.Top = topValue + 35 : NumericUpDown258.Top = topValue + 35
            ' Label639 is aligned with the second row.
            Label639.Top = topValue + 35

        Catch ex As Exception
            ' A failure leaves any remaining controls unmoved.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadB_GrpBx5_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadC_GrpBx1_UnVisible"
    ''' <summary>
    ''' Hides the six rows of the C section's first group box, laid out like the B section's first
    ''' box but with controls 177 to 182 in place of 163 to 168.
    ''' </summary>
    Private Sub AllCompColdLoadC_GrpBx1_UnVisible()

        Try
            'Condenate pump 6.4
            Label332.Visible = False : TrackBar178.Visible = False : NumericUpDown178.Visible = False
            'Chlorine pump 9.4
            Label335.Visible = False : TrackBar181.Visible = False : NumericUpDown181.Visible = False
            ' Label336 is the chlorine row's extra label.
            Label336.Visible = False
            'Circulation pump 5.4
            Label334.Visible = False : TrackBar180.Visible = False : NumericUpDown180.Visible = False
            'Blower outdoor 8.4
            Label333.Visible = False : TrackBar179.Visible = False : NumericUpDown179.Visible = False
            ' The separate fifth row, hidden together with its extra Label331 on the next line.
            Label337.Visible = False : TrackBar182.Visible = False : NumericUpDown182.Visible = False
            ' Label331 sits on the fifth row.
            Label331.Visible = False
            'Blower indoor 6.4
            Label329.Visible = False : TrackBar177.Visible = False : NumericUpDown177.Visible = False
            ' Label328 sits on the last row.
            Label328.Visible = False

        Catch ex As Exception
            ' If an assignment throws, the rows after it are left visible.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadC_GrpBx1_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadC_GrpBx1_Height(topValue)"
    ''' <summary>
    ''' Uses the same six-row, 35-pixel pattern as SetAllCompColdLoadB_GrpBx1_Height, so a topValue
    ''' of 0 puts the rows at 0, 35, 70, 105, 140 and 175 from the container's top edge.
    ''' </summary>
    Private Sub SetAllCompColdLoadC_GrpBx1_Height(ByVal topValue As Integer)

        Try
            'Condenate pump 3.4
            Label332.Top = topValue : TrackBar178.Top = topValue : NumericUpDown178.Top = topValue
            'Chlorine pump 5.4
            Label335.Top = topValue + 35 : TrackBar181.Top = topValue + 35 : NumericUpDown181.Top = topValue + 35
            ' The chlorine row's extra label takes the same Top.
            Label336.Top = topValue + 35
            'Circulation pump 8.4
            Label334.Top = topValue + 70 : TrackBar180.Top = topValue + 70 : NumericUpDown180.Top = topValue + 70
            'Blower outdoor 11.4
            Label333.Top = topValue + 105 : TrackBar179.Top = topValue + 105 : NumericUpDown179.Top = topValue + 105
            ' The fifth row, at offset 140.
            Label337.Top = topValue + 140 : TrackBar182.Top = topValue + 140 : NumericUpDown182.Top = topValue + 140
            ' Label331 lines up with the fifth row.
            Label331.Top = topValue + 140
            'Blower indoor 9.4
            Label329.Top = topValue + 175 : TrackBar177.Top = topValue + 175 : NumericUpDown177.Top = topValue + 175
            ' Label328 lines up with the last row at offset 175.
            Label328.Top = topValue + 175

        Catch ex As Exception
            ' The error is reported only when SHOWDEVELOPERERRORMESSAGES is on.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadC_GrpBx1_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadC_GrpBx2_UnVisible"
    ''' <summary>
    ''' Hides the four rows of the C section's second group box, which are the controls
    ''' SetAllCompColdLoadC_GrpBx2_Height places.
    ''' </summary>
    Private Sub AllCompColdLoadC_GrpBx2_UnVisible()

        Try
            'Gas detection pump 6.3
            Label323.Visible = False : TrackBar173.Visible = False : NumericUpDown173.Visible = False
            'UV-lamp water 10.3
            Label326.Visible = False : TrackBar176.Visible = False : NumericUpDown176.Visible = False
            ' Label327 belongs to the UV-lamp row.
            Label327.Visible = False
            'Water pump hot 10.3
            Label325.Visible = False : TrackBar175.Visible = False : NumericUpDown175.Visible = False
            'Water pump cold 10.3
            Label324.Visible = False : TrackBar174.Visible = False : NumericUpDown174.Visible = False

        Catch ex As Exception
            ' Errors are dropped unless developer messages are enabled.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadC_GrpBx2_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadC_GrpBx2_Height(topValue)"
    ''' <summary>
    ''' Places four rows at offsets 0 to 105 in 35-pixel steps, the same pattern as the B section's
    ''' second box.
    ''' </summary>
    Private Sub SetAllCompColdLoadC_GrpBx2_Height(ByVal topValue As Integer)

        Try
            'Gas detection pump 6.3
            Label323.Top = topValue : TrackBar173.Top = topValue : NumericUpDown173.Top = topValue
            'UV-lamp water 10.3
            Label326.Top = topValue + 35 : TrackBar176.Top = topValue + 35 : NumericUpDown176.Top = topValue + 35
            ' The UV-lamp row's extra label moves with it.
            Label327.Top = topValue + 35
            'Water pump hot 10.3
            Label325.Top = topValue + 70 : TrackBar175.Top = topValue + 70 : NumericUpDown175.Top = topValue + 70
            'Water pump cold 10.3
            Label324.Top = topValue + 105 : TrackBar174.Top = topValue + 105 : NumericUpDown174.Top = topValue + 105

        Catch ex As Exception
            ' A failure leaves the remaining rows at their old positions.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadC_GrpBx2_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadC_GrpBx3_UnVisible"
    ''' <summary>
    ''' Hides the two rows of the C section's third group box and the extra Label321.
    ''' </summary>
    Private Sub AllCompColdLoadC_GrpBx3_UnVisible()

        Try
            'Venturi pump 4.3
            Label319.Visible = False : TrackBar171.Visible = False : NumericUpDown171.Visible = False
            'STRV pump 6.4
            Label320.Visible = False : TrackBar172.Visible = False : NumericUpDown172.Visible = False
            ' Label321 goes with the second row.
            Label321.Visible = False

        Catch ex As Exception
            ' Shown only in developer mode.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadC_GrpBx3_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadC_GrpBx3_Height(topValue)"
    ''' <summary>
    ''' Places two rows, at topValue and topValue + 35, like the B section's third box.
    ''' </summary>
    Private Sub SetAllCompColdLoadC_GrpBx3_Height(ByVal topValue As Integer)

        Try
            'Venturi pump 6.1
            Label319.Top = topValue : TrackBar171.Top = topValue : NumericUpDown171.Top = topValue
            'STRV pump 3.2
            Label320.Top = topValue + 35 : TrackBar172.Top = topValue + 35 : NumericUpDown172.Top = topValue + 35
            ' Label321 is aligned with the second row.
            Label321.Top = topValue + 35

        Catch ex As Exception
            ' If this throws, the later controls are not moved.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadC_GrpBx3_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadC_GrpBx4_UnVisible"
    ''' <summary>
    ''' Hides the two rows of the C section's fourth group box and the extra Label317.
    ''' </summary>
    Private Sub AllCompColdLoadC_GrpBx4_UnVisible()

        Try
            'Cooling fan 5.3
            Label315.Visible = False : TrackBar169.Visible = False : NumericUpDown169.Visible = False
            'Water pump RTSE 5.3
            Label316.Visible = False : TrackBar170.Visible = False : NumericUpDown170.Visible = False
            ' Label317 belongs to the second row.
            Label317.Visible = False

        Catch ex As Exception
            ' Errors are ignored unless SHOWDEVELOPERERRORMESSAGES is true.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadC_GrpBx4_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadC_GrpBx4_Height(topValue)"
    ''' <summary>
    ''' Places two rows, so a topValue of 100 puts them at 100 and 135.
    ''' </summary>
    Private Sub SetAllCompColdLoadC_GrpBx4_Height(ByVal topValue As Integer)

        Try
            'Cooling fan 5.3
            Label315.Top = topValue : TrackBar169.Top = topValue : NumericUpDown169.Top = topValue
            'Water pump RTSE 5.3
            Label316.Top = topValue + 35 : TrackBar170.Top = topValue + 35 : NumericUpDown170.Top = topValue + 35
            ' Label317 follows the second row.
            Label317.Top = topValue + 35

        Catch ex As Exception
            ' A failed assignment ends the layout early.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadC_GrpBx4_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "AllCompColdLoadC_GrpBx5_UnVisible"
    ''' <summary>
    ''' Hides the two rows of the C section's fifth group box and the extra Label644.
    ''' </summary>
    Private Sub AllCompColdLoadC_GrpBx5_UnVisible()

        Try
            'Coffee brewer 7.4
            Label642.Visible = False : TrackBar259.Visible = False : NumericUpDown259.Visible = False
            'Portafilter motor 12.4
            Label643.Visible = False : TrackBar260.Visible = False : NumericUpDown260.Visible = False
            ' Label644 sits on the second row.
            Label644.Visible = False

        Catch ex As Exception
            ' Reported only in developer mode.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/AllCompColdLoadC_GrpBx5_UnVisible()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SetAllCompColdLoadC_GrpBx5_Height(topValue)"
    ''' <summary>
    ''' Places the controls numbered 259 and 260 in two rows, 35 pixels apart, starting at topValue.
    ''' </summary>
    Private Sub SetAllCompColdLoadC_GrpBx5_Height(ByVal topValue As Integer)

        Try
            'Coffee brewer 7.4
            Label642.Top = topValue : TrackBar259.Top = topValue : NumericUpDown259.Top = topValue
            'Portafilter motor 12.4
            Label643.Top = topValue + 35 : TrackBar260.Top = topValue + 35 : NumericUpDown260.Top = topValue + 35
            ' Label644 is aligned with the second row.
            Label644.Top = topValue + 35

        Catch ex As Exception
            ' If an assignment throws, the controls after it keep their previous Top.
            If SHOWDEVELOPERERRORMESSAGES Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompColdLoadC_GrpBx5_Height()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
