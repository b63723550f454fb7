' Keeps the enable state of several settings group boxes in step with their selector combo boxes,
' links numeric boxes to paired track bars, and stacks or hides the rows of the phase over-current
' group boxes. Selection changes pass a combo's SelectedIndex straight to a per-group ChngEnable
' routine. Visibility changes of a second set of combos pass either 0 or the current index to the
' matching _Fnc routine. Each numeric box and track bar form a pair: a user scroll writes the box,
' and the box's ValueChanged writes the bar back, gated by AllEvntEnb. Layout helpers place rows
' at a fixed 35-pixel pitch from a caller-given top, and for groups 1 to 3 the hide helper turns
' off the same controls that the layout helper positions.
Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ComboBox83.Visible reads False when the combo or any of its parents is hidden. Group 1's
    ''' _Fnc routine therefore gets 0 in both of those cases, whatever item is selected.
    ''' </summary>
    Private Sub ComboBox83_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox83.VisibleChanged
        ' The Try keeps an exception thrown by the ChngEnable routine from leaving this event
        ' handler.
        Try
            If ComboBox83.Visible = False Then
                '当该变量控件不可见时，如下控件禁用
                ChngEnableCompColdLoadA_GrpBx1_Fnc(0)
            Else
                ' When the combo is shown, its current selection drives group 1. SelectedIndex is
                ' -1 if no item is selected, and that -1 is passed on unchanged.
                ChngEnableCompColdLoadA_GrpBx1_Fnc(ComboBox83.SelectedIndex)
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox83_VisibleChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Within each numbered group two different combos are involved. ComboBox72's selection feeds
    ''' GrpBx2_Sta, while ComboBox86's visibility feeds GrpBx2_Fnc.
    ''' </summary>
    Private Sub ComboBox72_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox72.SelectedIndexChanged
        Try
            ' The -1 start value is overwritten on the next line. The callee sees -1 only when
            ' SelectedIndex itself is -1, meaning nothing is selected.
            Dim index As Integer = -1
            index = ComboBox72.SelectedIndex
            ' SelectedIndexChanged also fires when code assigns SelectedIndex or changes the item
            ' list. This call therefore runs during programmatic setup as well as for user picks.
            ChngEnableCompColdLoadA_GrpBx2_Sta(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox72_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' This is the visibility half of group 2. A hidden ComboBox86 forces index 0 into GrpBx2_Fnc,
    ''' however it is hidden.
    ''' </summary>
    Private Sub ComboBox86_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox86.VisibleChanged
        Try
            If ComboBox86.Visible = False Then
                '当该变量控件不可见时，如下控件禁用
                ChngEnableCompColdLoadA_GrpBx2_Fnc(0)
            Else
                ' When the combo becomes visible again, the live selection is re-applied. This
                ' restores whatever state the 0 above had overridden.
                ChngEnableCompColdLoadA_GrpBx2_Fnc(ComboBox86.SelectedIndex)
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox86_VisibleChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group 3's selection half is driven by ComboBox73, paired with ComboBox89 below for the _Fnc
    ''' side.
    ''' </summary>
    Private Sub ComboBox73_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox73.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox73.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx3_Sta(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox73_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' This is the visibility half of group 3. It follows the same rule: 0 when hidden, the current
    ''' SelectedIndex when shown.
    ''' </summary>
    Private Sub ComboBox89_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox89.VisibleChanged
        Try
            If ComboBox89.Visible = False Then
                '当该变量控件不可见时，如下控件禁用
                ChngEnableCompColdLoadA_GrpBx3_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx3_Fnc(ComboBox89.SelectedIndex)
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox89_VisibleChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group 4's selection half is driven by ComboBox75, paired with ComboBox92 for the _Fnc side.
    ''' </summary>
    Private Sub ComboBox75_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox75.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox75.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx4_Sta(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox75_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' This is the visibility half of group 4, fed by ComboBox92.
    ''' </summary>
    Private Sub ComboBox92_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox92.VisibleChanged
        Try
            If ComboBox92.Visible = False Then
                '当该变量控件不可见时，如下控件禁用
                ChngEnableCompColdLoadA_GrpBx4_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx4_Fnc(ComboBox92.SelectedIndex)
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox92_VisibleChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group 5's selection half is driven by ComboBox137. Its visibility partner, ComboBox129, has
    ''' a lower number, so control numbers do not follow group order.
    ''' </summary>
    Private Sub ComboBox137_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox137.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox137.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx5_Sta(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox137_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' This is the visibility half of group 5. A hidden ComboBox129 passes 0; a visible one passes
    ''' its SelectedIndex, which may be -1.
    ''' </summary>
    Private Sub ComboBox129_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox129.VisibleChanged
        Try
            If ComboBox129.Visible = False Then
                '当该变量控件不可见时，如下控件禁用
                ChngEnableCompColdLoadA_GrpBx5_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx5_Fnc(ComboBox129.SelectedIndex)
            End If
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox129_VisibleChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The ChngEnableCompUnderFeq routines take only the selection, with no visibility handler
    ''' here. ComboBox100 drives group 1.
    ''' </summary>
    Private Sub ComboBox100_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox100.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox100.SelectedIndex
            ChngEnableCompUnderFeq_GrpBx1(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox100_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox101 drives group 2 of the ChngEnableCompUnderFeq routines.
    ''' </summary>
    Private Sub ComboBox101_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox101.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox101.SelectedIndex
            ChngEnableCompUnderFeq_GrpBx2(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox101_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox153 drives group 3, while ComboBox152 below drives group 4. The control numbering
    ''' runs opposite to the group numbering.
    ''' </summary>
    Private Sub ComboBox153_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox153.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox153.SelectedIndex
            ChngEnableCompUnderFeq_GrpBx3(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox153_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox152 drives group 4 of the ChngEnableCompUnderFeq routines.
    ''' </summary>
    Private Sub ComboBox152_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox152.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox152.SelectedIndex
            ChngEnableCompUnderFeq_GrpBx4(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox152_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The ChngEnableCompVoltProtec groups 1 to 4 are driven by ComboBox114, 116, 118 and 120 in
    ''' that order. This handler covers group 1.
    ''' </summary>
    Private Sub ComboBox114_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox114.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox114.SelectedIndex
            ChngEnableCompVoltProtec_GrpBx1(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox114_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox116 drives group 2 of the ChngEnableCompVoltProtec routines.
    ''' </summary>
    Private Sub ComboBox116_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox116.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox116.SelectedIndex
            ChngEnableCompVoltProtec_GrpBx2(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox116_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox118 drives group 3 of the ChngEnableCompVoltProtec routines.
    ''' </summary>
    Private Sub ComboBox118_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox118.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox118.SelectedIndex
            ChngEnableCompVoltProtec_GrpBx3(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox118_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox120 drives group 4 of the ChngEnableCompVoltProtec routines.
    ''' </summary>
    Private Sub ComboBox120_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox120.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox120.SelectedIndex
            ChngEnableCompVoltProtec_GrpBx4(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox120_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox117 sits between the VoltProtec combos in numbering but feeds a separate routine
    ''' with only one group.
    ''' </summary>
    Private Sub ComboBox117_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox117.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox117.SelectedIndex
            ChngEnableCompNegativeSeqOverVoltage_GrpBx1(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox117_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox9 and ComboBox10 feed groups 1 and 2 of the ChngEnableIEF routines.
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox9.SelectedIndex
            ChngEnableIEF_GrpBx1(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox9_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox10 feeds group 2 of the ChngEnableIEF routines.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        Try
            Dim index As Integer = -1
            index = ComboBox10.SelectedIndex
            ChngEnableIEF_GrpBx2(index)
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/ComboBox10_SelectedIndexChanged()" & vbCrLf &
                                          ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' ValueChanged fires for user edits and for code assignments alike. With AllEvntEnb False the
    ''' bar keeps its old position, so a box filled while the flag is off can disagree with its bar.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_CA2_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_IEC104_CA2.ValueChanged
        ' CInt rounds the Decimal to the nearest integer with ties going to even, so 2.5 gives 2
        ' and 3.5 gives 4. Assigning a result outside the bar's Minimum..Maximum throws
        ' ArgumentOutOfRangeException, and this handler has no Try.
        If AllEvntEnb Then TrckBr_IEC104_CA2.Value = CInt(NumUpDwn_IEC104_CA2.Value)
    End Sub

    ''' <summary>
    ''' Scroll is raised only by mouse or keyboard movement of the bar, not by assigning Value, so
    ''' the box's write-back cannot re-enter here. For example, a drag to 7 sets the box to 7, its
    ''' ValueChanged sets the bar to 7, and no further Scroll follows.
    ''' </summary>
    Private Sub TrckBr_IEC104_CA2_Scroll(sender As Object, e As EventArgs) Handles TrckBr_IEC104_CA2.Scroll
        ' The Integer widens to Decimal. The assignment throws if the bar can reach a value
        ' outside the box's range, so the two controls' ranges must agree.
        NumUpDwn_IEC104_CA2.Value = TrckBr_IEC104_CA2.Value
    End Sub

    ''' <summary>
    ''' This is the same two-way link for the CA1 pair, with the bar updated only while AllEvntEnb
    ''' is True.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_CA1_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_IEC104_CA1.ValueChanged
        If AllEvntEnb Then TrckBr_IEC104_CA1.Value = CInt(NumUpDwn_IEC104_CA1.Value)
    End Sub

    Private Sub TrckBr_IEC104_CA1_Scroll(sender As Object, e As EventArgs) Handles TrckBr_IEC104_CA1.Scroll
        NumUpDwn_IEC104_CA1.Value = TrckBr_IEC104_CA1.Value
    End Sub

    ''' <summary>
    ''' This is the same two-way link for the IOA3 pair.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_IOA3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_IEC104_IOA3.ValueChanged
        If AllEvntEnb Then TrckBr_IEC104_IOA3.Value = CInt(NumUpDwn_IEC104_IOA3.Value)
    End Sub

    Private Sub TrckBr_IEC104_IOA3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_IEC104_IOA3.Scroll
        NumUpDwn_IEC104_IOA3.Value = TrckBr_IEC104_IOA3.Value
    End Sub

    ''' <summary>
    ''' This is the same two-way link for the Period pair. Fractional box values are rounded by CInt
    ''' before they reach the bar.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_Period_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_IEC104_Period.ValueChanged
        If AllEvntEnb Then TrckBr_IEC104_Period.Value = CInt(NumUpDwn_IEC104_Period.Value)
    End Sub

    Private Sub TrckBr_IEC104_Period_Scroll(sender As Object, e As EventArgs) Handles TrckBr_IEC104_Period.Scroll
        NumUpDwn_IEC104_Period.Value = TrckBr_IEC104_Period.Value
    End Sub

    ''' <summary>
    ''' This is the same two-way link for the DeadBand pair.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_DeadBand_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_IEC104_DeadBand.ValueChanged
        If AllEvntEnb Then TrckBr_IEC104_DeadBand.Value = CInt(NumUpDwn_IEC104_DeadBand.Value)
    End Sub

    Private Sub TrckBr_IEC104_DeadBand_Scroll(sender As Object, e As EventArgs) Handles TrckBr_IEC104_DeadBand.Scroll
        NumUpDwn_IEC104_DeadBand.Value = TrckBr_IEC104_DeadBand.Value
    End Sub

    ''' <summary>
    ''' This is the same two-way link for the SboTimeout pair.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_SboTimeout_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_IEC104_SboTimeout.ValueChanged
        If AllEvntEnb Then TrckBr_IEC104_SboTimeout.Value = CInt(NumUpDwn_IEC104_SboTimeout.Value)
    End Sub

    Private Sub TrckBr_IEC104_SboTimeout_Scroll(sender As Object, e As EventArgs) Handles TrckBr_IEC104_SboTimeout.Scroll
        NumUpDwn_IEC104_SboTimeout.Value = TrckBr_IEC104_SboTimeout.Value
    End Sub
    ''' <summary>
    ''' Only sets Visible to False, leaving Top and values untouched. A later call to
    ''' SetAllCompPhsOvCurr_GrpBx1_Height still places these controls correctly.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx1_UnVisible()
        Try
            ' Controls are hidden in the same row order in which SetAllCompPhsOvCurr_GrpBx1_Height
            ' stacks them. All statements share one Try, so an exception on one line leaves every
            ' control after it visible.
            Lbl_PF_PhsOvCurr_Drct_A.Visible = False
            CmbBx_PF_PhsOvCurr_Drct_A.Visible = False
            Lbl_PF_PhsOvCurr_CurrIn_A.Visible = False
            TrckBr_PhO_CurrIN.Visible = False
            NumUpDwn_PhO_CurrIN.Visible = False
            Lbl_PF_PhsOvCurr_TmDly_A.Visible = False
            TrackBar1.Visible = False
            NumericUpDown1.Visible = False
            Label3.Visible = False
            Lbl_PF_PhsOvCurr_TMS_A.Visible = False
            TrackBar2.Visible = False
            NumericUpDown2.Visible = False
            Lbl_PF_PhsOvCurr_TDial_A.Visible = False
            TrackBar3.Visible = False
            NumericUpDown3.Visible = False
            Lbl_PF_PhsOvCurr_KRI_A.Visible = False
            TrackBar4.Visible = False
            NumericUpDown4.Visible = False
            Lbl_PF_PhsOvCurr_DTAdder_A.Visible = False
            TrackBar5.Visible = False
            NumericUpDown5.Visible = False
            Label12.Visible = False
            ComboBox2.Visible = False
            Label13.Visible = False
            TrackBar6.Visible = False
            NumericUpDown6.Visible = False
            Label14.Visible = False
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx1_UnVisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Changes only the GroupBox's Height; child controls keep their Top values. Children lying
    ''' below the new height are clipped by the box rather than moved.
    ''' </summary>
    Private Sub SetGrpBxLength(argGrpbx As GroupBox, len As Integer)
        Try
            ' A Nothing argGrpbx raises NullReferenceException here, which the Catch below
            ' absorbs.
            argGrpbx.Height = len
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetGrpBxLength()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sets each control's Top, not any height, stacking nine rows 35 pixels apart from topValue.
    ''' For example, topValue 20 puts the rows at 20, 55, 90, 125, 160, 195, 230, 265 and 300.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx1_Height(topValue As Integer)
        Try
            ' The first row holds only a label and a combo. Every later row adds 35 to topValue,
            ' so shifting the whole block means changing just the argument.
            Lbl_PF_PhsOvCurr_Drct_A.Top = topValue
            CmbBx_PF_PhsOvCurr_Drct_A.Top = topValue
            Lbl_PF_PhsOvCurr_CurrIn_A.Top = topValue + 35
            TrckBr_PhO_CurrIN.Top = topValue + 35
            NumUpDwn_PhO_CurrIN.Top = topValue + 35
            ' This row carries four controls: the label, TrackBar1, NumericUpDown1 and Label3 all
            ' share topValue + 70.
            Lbl_PF_PhsOvCurr_TmDly_A.Top = topValue + 70
            TrackBar1.Top = topValue + 70
            NumericUpDown1.Top = topValue + 70
            Label3.Top = topValue + 70
            Lbl_PF_PhsOvCurr_TMS_A.Top = topValue + 105
            TrackBar2.Top = topValue + 105
            NumericUpDown2.Top = topValue + 105
            Lbl_PF_PhsOvCurr_TDial_A.Top = topValue + 140
            TrackBar3.Top = topValue + 140
            NumericUpDown3.Top = topValue + 140
            Lbl_PF_PhsOvCurr_KRI_A.Top = topValue + 175
            TrackBar4.Top = topValue + 175
            NumericUpDown4.Top = topValue + 175
            Lbl_PF_PhsOvCurr_DTAdder_A.Top = topValue + 210
            TrackBar5.Top = topValue + 210
            NumericUpDown5.Top = topValue + 210
            ' The +245 row is another label and combo row, like the first row, with no track bar.
            Label12.Top = topValue + 245
            ComboBox2.Top = topValue + 245
            ' The last row sits at topValue + 280. The group box must be taller than that plus
            ' this row's control height, or SetGrpBxLength will clip the row.
            Label13.Top = topValue + 280
            TrackBar6.Top = topValue + 280
            NumericUpDown6.Top = topValue + 280
            Label14.Top = topValue + 280
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx1_Height()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group 2 follows the same row pattern as group 1: a combo row, track bar rows, a second combo
    ''' row and a final row with an extra label. Every control hidden here is also placed by
    ''' SetAllCompPhsOvCurr_GrpBx2_Height.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx2_UnVisible()
        Try
            ' The hiding order matches group 2's layout rows, top to bottom.
            Label18.Visible = False
            ComboBox3.Visible = False
            Label22.Visible = False
            TrackBar13.Visible = False
            NumericUpDown13.Visible = False
            Label16.Visible = False
            TrackBar12.Visible = False
            NumericUpDown12.Visible = False
            Label17.Visible = False
            Label15.Visible = False
            TrackBar11.Visible = False
            NumericUpDown11.Visible = False
            Label10.Visible = False
            TrackBar10.Visible = False
            NumericUpDown10.Visible = False
            Label8.Visible = False
            TrackBar9.Visible = False
            NumericUpDown9.Visible = False
            Label6.Visible = False
            TrackBar8.Visible = False
            NumericUpDown8.Visible = False
            Label4.Visible = False
            ComboBox1.Visible = False
            Label1.Visible = False
            TrackBar7.Visible = False
            NumericUpDown7.Visible = False
            Label2.Visible = False
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx2_UnVisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Offsets match group 1 one-for-one, 0 through 280 in steps of 35. For example, topValue 0
    ''' puts group 2's last row at 280.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx2_Height(topValue As Integer)
        Try
            Label18.Top = topValue
            ComboBox3.Top = topValue
            Label22.Top = topValue + 35
            TrackBar13.Top = topValue + 35
            NumericUpDown13.Top = topValue + 35
            Label16.Top = topValue + 70
            TrackBar12.Top = topValue + 70
            NumericUpDown12.Top = topValue + 70
            ' Label17 shares the +70 row with TrackBar12 and NumericUpDown12, like Label3 in group
            ' 1.
            Label17.Top = topValue + 70
            Label15.Top = topValue + 105
            TrackBar11.Top = topValue + 105
            NumericUpDown11.Top = topValue + 105
            Label10.Top = topValue + 140
            TrackBar10.Top = topValue + 140
            NumericUpDown10.Top = topValue + 140
            Label8.Top = topValue + 175
            TrackBar9.Top = topValue + 175
            NumericUpDown9.Top = topValue + 175
            Label6.Top = topValue + 210
            TrackBar8.Top = topValue + 210
            NumericUpDown8.Top = topValue + 210
            ' The +245 row holds Label4 and ComboBox1 without a track bar, matching group 1's
            ' ComboBox2 row.
            Label4.Top = topValue + 245
            ComboBox1.Top = topValue + 245
            Label1.Top = topValue + 280
            TrackBar7.Top = topValue + 280
            NumericUpDown7.Top = topValue + 280
            Label2.Top = topValue + 280
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx2_Height()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group 3 has three rows: label and combo, then two track bar rows. Label7 is the extra
    ''' control on the second of those rows.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx3_UnVisible()
        Try
            Label9.Visible = False
            ComboBox6.Visible = False
            Label19.Visible = False
            TrackBar15.Visible = False
            NumericUpDown15.Visible = False
            Label5.Visible = False
            TrackBar14.Visible = False
            NumericUpDown14.Visible = False
            Label7.Visible = False
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx3_UnVisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Only three rows are placed. For example, topValue 15 gives 15, 50 and 85, so group 3 needs
    ''' far less height than groups 1 and 2.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx3_Height(topValue As Integer)
        Try
            Label9.Top = topValue
            ComboBox6.Top = topValue
            Label19.Top = topValue + 35
            TrackBar15.Top = topValue + 35
            NumericUpDown15.Top = topValue + 35
            Label5.Top = topValue + 70
            TrackBar14.Top = topValue + 70
            NumericUpDown14.Top = topValue + 70
            ' Label7 shares the +70 row with TrackBar14 and NumericUpDown14.
            Label7.Top = topValue + 70
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx3_Height()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Group 4 has the same shape as group 3: a label and ComboBox5, two track bar rows, and
    ''' Label23 as a trailing label. Each control is hidden in that order.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx4_UnVisible()
        Try
            ' Like the other hide helpers, this sets only Visible, so Top positions and entered
            ' values survive.
            Label24.Visible = False
            ComboBox5.Visible = False
            Label26.Visible = False
            TrackBar17.Visible = False
            NumericUpDown17.Visible = False
            Label21.Visible = False
            TrackBar16.Visible = False
            NumericUpDown16.Visible = False
            Label23.Visible = False
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx4_UnVisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
